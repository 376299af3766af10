' Maps rows of the D_Professor table to Professor objects through SubSonic's ActiveRecord base
' class, and ProfessorCollection holds lists of them. Any constructor, or the first read of the
' shared Schema property, builds the table schema once and registers it with the
' SubSonicProviderIdentificacao provider. Later queries and the typed column accessors then read
' that same cached BaseSchema. Each property reads or writes its column by a name from the Columns
' structure. Nullable value-type columns get a HasValue companion, because their getters return a
' default in place of a database null. The shared Insert and Update methods fill a fresh instance
' from parameters and save it under the current web or thread user's name.
Imports System
Imports System.Data
Imports System.Collections.Generic
Imports System.Data.Common

Imports SubSonic
Imports SubSonic.Utilities
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.Web

Namespace DALIDENT
	''' <summary>
	''' Strongly-typed collection for the Professor class.
	''' </summary>
    <Serializable()> _
	Public Class ProfessorCollection
        Inherits ActiveList(Of Professor, ProfessorCollection)
	    
	    Public Sub New()
        
        End Sub

        ''' <summary>
        ''' Removes items in place and returns this same collection, not a copy. An item is removed
        ''' when it fails any Equals clause in the wheres list kept by the ActiveList base class.
        ''' Clauses with any other comparison never remove an item, and with no clauses nothing is
        ''' removed. Example: with one clause Fk_Escola Equals 3, items whose Fk_Escola is 3 stay
        ''' and every other item is dropped.
        ''' </summary>
        Public Function Filter() As ProfessorCollection
            ' Walks from the last index down so that removing the item at i does not shift the
            ' items still to be visited. Walking upward would skip whichever element slides into
            ' the removed slot.
            For i As Integer = Me.Count - 1 To 0 Step -1
                Dim item As Professor = Me(i)
                For Each Where As SubSonic.Where In Me.wheres
                    ' Reset for every clause, so only the clause being tested decides removal.
                    Dim bRemove As Boolean = False
                    ' The clause's column name is looked up by reflection as a public property
                    ' name on the item, ignoring case. It must therefore match a Professor property
                    ' name.
                    Dim columnValue As Object = item.GetType().GetProperty(Where.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance).GetValue(item, Nothing)
                    ' Only the Equals case sets bRemove, so any other comparison leaves the item
                    ' in place.
                    Select Case Where.Comparison
                        Case SubSonic.Comparison.Equals
                            ' Object.Equals needs the same runtime type as well as the same value,
                            ' so a boxed Integer 3 is not equal to a Long 3. Because the lookup
                            ' ignores case, a clause on column FK_Escola reaches property
                            ' Fk_Escola. That property turns a null into 0, so a clause value of 0
                            ' also keeps rows whose column is null. Likewise a null CreatedOn
                            ' compares as 1 January 1900.
                            If Not Object.Equals(columnValue, Where.ParameterValue) Then
                                bRemove = True
                            End If
                    End Select
                    If bRemove Then
                        Me.Remove(item)
                        ' Stops testing clauses once the item is gone, so it is removed only once
                        ' and later clauses are not checked against an item no longer in the list.
                        Exit For
                    End If
                Next
            Next
            ' The same mutated instance is returned, which allows chaining.
            Return Me
        End Function
        
    End Class
	''' <summary>
	''' This is an ActiveRecord class which wraps the D_Professor table.
	''' </summary>
	<Serializable()> _
	Public Class Professor
        Inherits ActiveRecord(Of Professor)
		
		#Region ".ctors and Default Settings"
		
		''' <summary>
		''' Creates an unsaved record. The schema is ensured first so that column access works.
		''' SetDefaults then fills starting values, and MarkNew flags the record as new, the flag
		''' that Update clears with IsNew = False.
		''' </summary>
		Public Sub New()
		  SetSQLProps()
		  InitSetDefaults()
		  MarkNew()
		End Sub
		
		''' <summary>
		''' Unlike the parameterless constructor, this one never calls SetDefaults. Database
		''' defaults are applied through ForceDefaults only when useDatabaseDefaults is True, so
		''' New(False) leaves the columns as the base class starts them.
		''' </summary>
		Public Sub New(ByVal useDatabaseDefaults As Boolean)
		  SetSQLProps()
		  If useDatabaseDefaults Then
				ForceDefaults()
		  End If
		  MarkNew()
		End Sub
		
	    ''' <summary>
	    ''' Wrapper shared by the parameterless and the loading constructors, so all three apply
	    ''' defaults the same way.
	    ''' </summary>
	    Private Sub InitSetDefaults()
		  SetDefaults()
		End Sub
		
		''' <summary>
		''' Loads an existing row by its primary key value. Defaults are applied before loading, so
		''' every column the load fills replaces its default. MarkNew is not called on this path.
		''' </summary>
		Public Sub New(ByVal keyID As Object)
		 SetSQLProps()
		 InitSetDefaults()
         LoadByKey(keyID)
		End Sub
		
		''' <summary>
		''' Loads the row where columnName equals columnValue, with the same order of steps as the
		''' key constructor. columnName is a database column name such as those held in Columns.
		''' </summary>
		Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
		  SetSQLProps()
		  InitSetDefaults()
          LoadByParam(columnName, columnValue)
		End Sub
		
		''' <summary>
		''' Every constructor and the Schema property call this first. It only delegates to
		''' GetTableSchema, which does nothing once the schema has been initialized.
		''' </summary>
		Protected Shared Sub SetSQLProps()
		  GetTableSchema()
		End Sub
		
		#End Region
		
		#Region "Schema and Query Accessor"
	    ''' <summary>
	    ''' Lazily built: the first read builds and registers the schema, and later reads return the
	    ''' cached BaseSchema. CreateQuery and every typed column accessor go through here.
	    ''' </summary>
	    Public Shared ReadOnly Property Schema() As TableSchema.Table
            Get
                If BaseSchema Is Nothing Then
                    SetSQLProps()
                End If
                Return BaseSchema
            End Get
		End Property
		
		''' <summary>
		''' Builds the fifteen-column description of dbo.D_Professor, guarded by IsSchemaInitialized
		''' so the work runs once. The typed column properties below read columns by position, so
		''' adding, removing or reordering an Add here must be matched in their indexes, from
		''' PK_Professor at 0 to NumID at 14.
		''' </summary>
		Private Shared Sub GetTableSchema()
			If Not IsSchemaInitialized Then
                'Schema declaration
                Dim schema As TableSchema.Table = New TableSchema.Table("D_Professor", TableType.Table, DataService.GetInstance("SubSonicProviderIdentificacao"))
                schema.Columns = New TableSchema.TableColumnCollection()
                schema.SchemaName = "dbo"
                ' The key is an auto-incremented Int32 that cannot be null. Insert therefore never
                ' assigns it, while Update must supply it to pick the row.
                Dim colvarPk_Professor As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarPk_Professor.ColumnName = "PK_Professor"
                colvarPk_Professor.DataType = System.Data.DbType.Int32
                colvarPk_Professor.MaxLength = 0
                colvarPk_Professor.AutoIncrement = true
                colvarPk_Professor.IsNullable = False
                colvarPk_Professor.IsPrimaryKey = true
                colvarPk_Professor.IsForeignKey = false
                colvarPk_Professor.IsReadOnly = false
                schema.Columns.Add(colvarPk_Professor)
                ' Each ColumnName must equal the matching string in the Columns structure, because
                ' the properties read and write values by those names. MaxLength on text columns
                ' gives the declared width, for example 255 for Nome and 50 for NomeReduzido, and
                ' is 0 for non-text columns.
                Dim colvarNome As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarNome.ColumnName = "Nome"
                colvarNome.DataType = System.Data.DbType.AnsiString
                colvarNome.MaxLength = 255
                colvarNome.AutoIncrement = false
                colvarNome.IsNullable = true
                colvarNome.IsPrimaryKey = false
                colvarNome.IsForeignKey = false
                colvarNome.IsReadOnly = false
                schema.Columns.Add(colvarNome)
                Dim colvarNomeReduzido As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarNomeReduzido.ColumnName = "NomeReduzido"
                colvarNomeReduzido.DataType = System.Data.DbType.AnsiString
                colvarNomeReduzido.MaxLength = 50
                colvarNomeReduzido.AutoIncrement = false
                colvarNomeReduzido.IsNullable = true
                colvarNomeReduzido.IsPrimaryKey = false
                colvarNomeReduzido.IsForeignKey = false
                colvarNomeReduzido.IsReadOnly = false
                schema.Columns.Add(colvarNomeReduzido)
                Dim colvarNumeroContribuinte As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarNumeroContribuinte.ColumnName = "NumeroContribuinte"
                colvarNumeroContribuinte.DataType = System.Data.DbType.AnsiString
                colvarNumeroContribuinte.MaxLength = 50
                colvarNumeroContribuinte.AutoIncrement = false
                colvarNumeroContribuinte.IsNullable = true
                colvarNumeroContribuinte.IsPrimaryKey = false
                colvarNumeroContribuinte.IsForeignKey = false
                colvarNumeroContribuinte.IsReadOnly = false
                schema.Columns.Add(colvarNumeroContribuinte)
                Dim colvarEmail As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarEmail.ColumnName = "Email"
                colvarEmail.DataType = System.Data.DbType.AnsiString
                colvarEmail.MaxLength = 255
                colvarEmail.AutoIncrement = false
                colvarEmail.IsNullable = true
                colvarEmail.IsPrimaryKey = false
                colvarEmail.IsForeignKey = false
                colvarEmail.IsReadOnly = false
                schema.Columns.Add(colvarEmail)
                ' Nullable Boolean, Int32 and DateTime columns such as this one get a HasValue
                ' companion property below. Nullable text columns need none, since a String can
                ' already hold Nothing.
                Dim colvarApagado As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarApagado.ColumnName = "Apagado"
                colvarApagado.DataType = System.Data.DbType.Boolean
                colvarApagado.MaxLength = 0
                colvarApagado.AutoIncrement = false
                colvarApagado.IsNullable = true
                colvarApagado.IsPrimaryKey = false
                colvarApagado.IsForeignKey = false
                colvarApagado.IsReadOnly = false
                schema.Columns.Add(colvarApagado)
                Dim colvarTelefone As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarTelefone.ColumnName = "Telefone"
                colvarTelefone.DataType = System.Data.DbType.AnsiString
                colvarTelefone.MaxLength = 50
                colvarTelefone.AutoIncrement = false
                colvarTelefone.IsNullable = true
                colvarTelefone.IsPrimaryKey = false
                colvarTelefone.IsForeignKey = false
                colvarTelefone.IsReadOnly = false
                schema.Columns.Add(colvarTelefone)
                ' Declared here as a plain nullable Int32 with IsForeignKey = false, so the schema
                ' records no relation for this column.
                Dim colvarFk_Escola As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarFk_Escola.ColumnName = "FK_Escola"
                colvarFk_Escola.DataType = System.Data.DbType.Int32
                colvarFk_Escola.MaxLength = 0
                colvarFk_Escola.AutoIncrement = false
                colvarFk_Escola.IsNullable = true
                colvarFk_Escola.IsPrimaryKey = false
                colvarFk_Escola.IsForeignKey = false
                colvarFk_Escola.IsReadOnly = false
                schema.Columns.Add(colvarFk_Escola)
                Dim colvarCreatedOn As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarCreatedOn.ColumnName = "CreatedOn"
                colvarCreatedOn.DataType = System.Data.DbType.DateTime
                colvarCreatedOn.MaxLength = 0
                colvarCreatedOn.AutoIncrement = false
                colvarCreatedOn.IsNullable = true
                colvarCreatedOn.IsPrimaryKey = false
                colvarCreatedOn.IsForeignKey = false
                colvarCreatedOn.IsReadOnly = false
                schema.Columns.Add(colvarCreatedOn)
                Dim colvarCreatedBy As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarCreatedBy.ColumnName = "CreatedBy"
                colvarCreatedBy.DataType = System.Data.DbType.AnsiString
                colvarCreatedBy.MaxLength = 50
                colvarCreatedBy.AutoIncrement = false
                colvarCreatedBy.IsNullable = true
                colvarCreatedBy.IsPrimaryKey = false
                colvarCreatedBy.IsForeignKey = false
                colvarCreatedBy.IsReadOnly = false
                schema.Columns.Add(colvarCreatedBy)
                Dim colvarModifiedOn As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarModifiedOn.ColumnName = "ModifiedOn"
                colvarModifiedOn.DataType = System.Data.DbType.DateTime
                colvarModifiedOn.MaxLength = 0
                colvarModifiedOn.AutoIncrement = false
                colvarModifiedOn.IsNullable = true
                colvarModifiedOn.IsPrimaryKey = false
                colvarModifiedOn.IsForeignKey = false
                colvarModifiedOn.IsReadOnly = false
                schema.Columns.Add(colvarModifiedOn)
                Dim colvarModifiedBy As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarModifiedBy.ColumnName = "ModifiedBy"
                colvarModifiedBy.DataType = System.Data.DbType.AnsiString
                colvarModifiedBy.MaxLength = 50
                colvarModifiedBy.AutoIncrement = false
                colvarModifiedBy.IsNullable = true
                colvarModifiedBy.IsPrimaryKey = false
                colvarModifiedBy.IsForeignKey = false
                colvarModifiedBy.IsReadOnly = false
                schema.Columns.Add(colvarModifiedBy)
                Dim colvarFk_Pessoal As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarFk_Pessoal.ColumnName = "FK_Pessoal"
                colvarFk_Pessoal.DataType = System.Data.DbType.Int32
                colvarFk_Pessoal.MaxLength = 0
                colvarFk_Pessoal.AutoIncrement = false
                colvarFk_Pessoal.IsNullable = true
                colvarFk_Pessoal.IsPrimaryKey = false
                colvarFk_Pessoal.IsForeignKey = false
                colvarFk_Pessoal.IsReadOnly = false
                schema.Columns.Add(colvarFk_Pessoal)
                Dim colvarProfessorExternoEscola As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarProfessorExternoEscola.ColumnName = "ProfessorExternoEscola"
                colvarProfessorExternoEscola.DataType = System.Data.DbType.Boolean
                colvarProfessorExternoEscola.MaxLength = 0
                colvarProfessorExternoEscola.AutoIncrement = false
                colvarProfessorExternoEscola.IsNullable = true
                colvarProfessorExternoEscola.IsPrimaryKey = false
                colvarProfessorExternoEscola.IsForeignKey = false
                colvarProfessorExternoEscola.IsReadOnly = false
                schema.Columns.Add(colvarProfessorExternoEscola)
                Dim colvarNumID As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarNumID.ColumnName = "NumID"
                colvarNumID.DataType = System.Data.DbType.AnsiString
                colvarNumID.MaxLength = 255
                colvarNumID.AutoIncrement = false
                colvarNumID.IsNullable = true
                colvarNumID.IsPrimaryKey = false
                colvarNumID.IsForeignKey = false
                colvarNumID.IsReadOnly = false
                schema.Columns.Add(colvarNumID)
                
                ' Stores the finished schema in the shared BaseSchema, which the Schema property
                ' returns.
                BaseSchema = schema
                'add this schema to the provider
                'so we can query it later
                DataService.Providers("SubSonicProviderIdentificacao").AddSchema("D_Professor",schema)
            End If
		End Sub
		
		''' <summary>
		''' Starts a SubSonic Query on this table. Reading Schema makes sure the schema exists
		''' before the query is built.
		''' </summary>
		Public Shared Function CreateQuery() As Query
			Return New Query(Schema)
		End Function
		
		#End Region
		
		
  		
		#Region "Props"
		  
		''' <summary>
		''' Primary key. Insert leaves it unset because the database generates it, while Update
		''' assigns it to choose the row to change.
		''' </summary>
		<XmlAttribute("Pk_Professor")> _
        Public Property Pk_Professor() As Integer
			Get
                Return GetColumnValue(Of Integer)(Columns.Pk_Professor)
			End Get
			Set(ByVal value As Integer)
				SetColumnValue(Columns.Pk_Professor, value)
            End Set
		End Property
		  
		''' <summary>
		''' Text columns pass straight through GetColumnValue and SetColumnValue using the names in
		''' Columns. Unlike the nullable value-type columns, they have no HasValue companion.
		''' </summary>
		<XmlAttribute("Nome")> _
        Public Property Nome() As String
			Get
                Return GetColumnValue(Of String)(Columns.Nome)
			End Get
			Set(ByVal value As String)
				SetColumnValue(Columns.Nome, value)
            End Set
		End Property
		  
		<XmlAttribute("NomeReduzido")> _
        Public Property NomeReduzido() As String
			Get
                Return GetColumnValue(Of String)(Columns.NomeReduzido)
			End Get
			Set(ByVal value As String)
				SetColumnValue(Columns.NomeReduzido, value)
            End Set
		End Property
		  
		<XmlAttribute("NumeroContribuinte")> _
        Public Property NumeroContribuinte() As String
			Get
                Return GetColumnValue(Of String)(Columns.NumeroContribuinte)
			End Get
			Set(ByVal value As String)
				SetColumnValue(Columns.NumeroContribuinte, value)
            End Set
		End Property
		  
		<XmlAttribute("Email")> _
        Public Property Email() As String
			Get
                Return GetColumnValue(Of String)(Columns.Email)
			End Get
			Set(ByVal value As String)
				SetColumnValue(Columns.Email, value)
            End Set
		End Property
		  
		<XmlAttribute("Apagado")> _
		Public Property Apagado() As Boolean
			Get
				' A database null reads as False, the same as a stored False. Use ApagadoHasValue
				' to tell the two apart.
				Return GetColumnValue(Of Nullable(Of Boolean))(Columns.Apagado).GetValueOrDefault(False)
			End Get
            Set(ByVal value As Boolean)
				' Always stores a non-null Boolean. The column can be cleared to null only through
				' ApagadoHasValue = False.
				SetColumnValue(Columns.Apagado, value)
			End Set
		End Property
		
		<XmlIgnore()> _
		Public Property ApagadoHasValue() As Boolean
			Get
				' True whenever the column holds any value, including False.
				Return GetColumnValue(Of Nullable(Of Boolean))(Columns.Apagado) IsNot Nothing
			End Get
			Set(ByVal value As Boolean)	
				Dim current As Nullable(Of Boolean) = GetColumnValue(Of Nullable(Of Boolean))(Columns.Apagado)
				' Setting False clears the column to null. Setting True writes False only when the
				' column is currently null, and leaves an existing value untouched. Example: a
				' null column set True becomes False, while a stored True stays True.
				If Not value Then
					SetColumnValue(Columns.Apagado, Nothing)
				Else
					If value And Not current.HasValue Then
						SetColumnValue(Columns.Apagado, False)
					End If
				End If
			End Set
		End Property
			  
		<XmlAttribute("Telefone")> _
        Public Property Telefone() As String
			Get
                Return GetColumnValue(Of String)(Columns.Telefone)
			End Get
			Set(ByVal value As String)
				SetColumnValue(Columns.Telefone, value)
            End Set
		End Property
		  
		<XmlAttribute("Fk_Escola")> _
		Public Property Fk_Escola() As Integer
			Get
				' A null FK_Escola reads as 0, the same as a stored 0. Check Fk_EscolaHasValue to
				' distinguish them.
				Return GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Escola).GetValueOrDefault(0)
			End Get
            Set(ByVal value As Integer)
				SetColumnValue(Columns.Fk_Escola, value)
			End Set
		End Property
		
		<XmlIgnore()> _
		Public Property Fk_EscolaHasValue() As Boolean
			Get
				Return GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Escola) IsNot Nothing
			End Get
			Set(ByVal value As Boolean)	
				Dim current As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Escola)
				' Same rules as ApagadoHasValue, except that 0 is the value written when a null
				' column is switched on.
				If Not value Then
					SetColumnValue(Columns.Fk_Escola, Nothing)
				Else
					If value And Not current.HasValue Then
						SetColumnValue(Columns.Fk_Escola, 0)
					End If
				End If
			End Set
		End Property
			  
		<XmlAttribute("CreatedOn")> _
		Public Property CreatedOn() As DateTime
			Get
				' A null CreatedOn reads as 1 January 1900. CreatedOnHasValue = True writes that
				' same date into a null column, so afterwards the column is no longer null but
				' this getter returns the same date as before.
				Return GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn).GetValueOrDefault(New DateTime(1900, 1, 1))
			End Get
            Set(ByVal value As DateTime)
				SetColumnValue(Columns.CreatedOn, value)
			End Set
		End Property
		
		<XmlIgnore()> _
		Public Property CreatedOnHasValue() As Boolean
			Get
				Return GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn) IsNot Nothing
			End Get
			Set(ByVal value As Boolean)	
				Dim current As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn)
				If Not value Then
					SetColumnValue(Columns.CreatedOn, Nothing)
				Else
					If value And Not current.HasValue Then
						SetColumnValue(Columns.CreatedOn, New DateTime(1900, 1, 1))
					End If
				End If
			End Set
		End Property
			  
		<XmlAttribute("CreatedBy")> _
        Public Property CreatedBy() As String
			Get
                Return GetColumnValue(Of String)(Columns.CreatedBy)
			End Get
			Set(ByVal value As String)
				SetColumnValue(Columns.CreatedBy, value)
            End Set
		End Property
		  
		<XmlAttribute("ModifiedOn")> _
		Public Property ModifiedOn() As DateTime
			Get
				' Uses the same 1 January 1900 default as CreatedOn when the column is null.
				Return GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn).GetValueOrDefault(New DateTime(1900, 1, 1))
			End Get
            Set(ByVal value As DateTime)
				SetColumnValue(Columns.ModifiedOn, value)
			End Set
		End Property
		
		<XmlIgnore()> _
		Public Property ModifiedOnHasValue() As Boolean
			Get
				Return GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn) IsNot Nothing
			End Get
			Set(ByVal value As Boolean)	
				Dim current As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn)
				' Same rules as CreatedOnHasValue: False clears the column, and True fills a null
				' column with 1 January 1900.
				If Not value Then
					SetColumnValue(Columns.ModifiedOn, Nothing)
				Else
					If value And Not current.HasValue Then
						SetColumnValue(Columns.ModifiedOn, New DateTime(1900, 1, 1))
					End If
				End If
			End Set
		End Property
			  
		<XmlAttribute("ModifiedBy")> _
        Public Property ModifiedBy() As String
			Get
                Return GetColumnValue(Of String)(Columns.ModifiedBy)
			End Get
			Set(ByVal value As String)
				SetColumnValue(Columns.ModifiedBy, value)
            End Set
		End Property
		  
		<XmlAttribute("Fk_Pessoal")> _
		Public Property Fk_Pessoal() As Integer
			Get
				' A null FK_Pessoal reads as 0, so Fk_PessoalHasValue is the only way to tell it
				' from a stored 0.
				Return GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Pessoal).GetValueOrDefault(0)
			End Get
            Set(ByVal value As Integer)
				SetColumnValue(Columns.Fk_Pessoal, value)
			End Set
		End Property
		
		<XmlIgnore()> _
		Public Property Fk_PessoalHasValue() As Boolean
			Get
				Return GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Pessoal) IsNot Nothing
			End Get
			Set(ByVal value As Boolean)	
				Dim current As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Pessoal)
				' Same rules as Fk_EscolaHasValue, with 0 written when a null column is switched
				' on.
				If Not value Then
					SetColumnValue(Columns.Fk_Pessoal, Nothing)
				Else
					If value And Not current.HasValue Then
						SetColumnValue(Columns.Fk_Pessoal, 0)
					End If
				End If
			End Set
		End Property
			  
		<XmlAttribute("ProfessorExternoEscola")> _
		Public Property ProfessorExternoEscola() As Boolean
			Get
				' A null column reads as False. ProfessorExternoEscolaHasValue tells a null apart
				' from a stored False.
				Return GetColumnValue(Of Nullable(Of Boolean))(Columns.ProfessorExternoEscola).GetValueOrDefault(False)
			End Get
            Set(ByVal value As Boolean)
				SetColumnValue(Columns.ProfessorExternoEscola, value)
			End Set
		End Property
		
		<XmlIgnore()> _
		Public Property ProfessorExternoEscolaHasValue() As Boolean
			Get
				Return GetColumnValue(Of Nullable(Of Boolean))(Columns.ProfessorExternoEscola) IsNot Nothing
			End Get
			Set(ByVal value As Boolean)	
				Dim current As Nullable(Of Boolean) = GetColumnValue(Of Nullable(Of Boolean))(Columns.ProfessorExternoEscola)
				' Same rules as ApagadoHasValue: False clears the column, and True writes False
				' only into a null column.
				If Not value Then
					SetColumnValue(Columns.ProfessorExternoEscola, Nothing)
				Else
					If value And Not current.HasValue Then
						SetColumnValue(Columns.ProfessorExternoEscola, False)
					End If
				End If
			End Set
		End Property
			  
		<XmlAttribute("NumID")> _
        Public Property NumID() As String
			Get
                Return GetColumnValue(Of String)(Columns.NumID)
			End Get
			Set(ByVal value As String)
				SetColumnValue(Columns.NumID, value)
            End Set
		End Property
		
		#End Region
		
		
		#Region "ObjectDataSource support"
		
		''' <summary>
		''' Inserts a record, can be used with the Object Data Source
		''' </summary>
		Public Shared Sub Insert(ByVal varNome As String, ByVal varNomeReduzido As String, ByVal varNumeroContribuinte As String, ByVal varEmail As String, ByVal varApagado As Boolean, ByVal varTelefone As String, ByVal varFk_Escola As Integer, ByVal varCreatedOn As DateTime, ByVal varCreatedBy As String, ByVal varModifiedOn As DateTime, ByVal varModifiedBy As String, ByVal varFk_Pessoal As Integer, ByVal varProfessorExternoEscola As Boolean, ByVal varNumID As String)
			' The new instance gets defaults and is marked new, so Save inserts a row. The key is
			' left for the database to generate.
			Dim item As Professor = New Professor()
			' Every column is assigned, so the value-type parameters can never store null. For
			' example, passing 0 for varFk_Escola writes 0 rather than null, and constructor
			' defaults are overwritten by these values.
			item.Nome = varNome
			item.NomeReduzido = varNomeReduzido
			item.NumeroContribuinte = varNumeroContribuinte
			item.Email = varEmail
			item.Apagado = varApagado
			item.Telefone = varTelefone
			item.Fk_Escola = varFk_Escola
			item.CreatedOn = varCreatedOn
			item.CreatedBy = varCreatedBy
			item.ModifiedOn = varModifiedOn
			item.ModifiedBy = varModifiedBy
			item.Fk_Pessoal = varFk_Pessoal
			item.ProfessorExternoEscola = varProfessorExternoEscola
			item.NumID = varNumID
			' Inside a web request, the name passed to Save comes from the request's user. Outside
			' one, it comes from the current thread's principal.
			If HttpContext.Current IsNot Nothing Then
				item.Save(HttpContext.Current.User.Identity.Name)
			Else
				item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
			End If
		End Sub
		
		''' <summary>
		''' Updates a record, can be used with the Object Data Source
		''' </summary>
		Public Shared Sub Update(ByVal varPk_Professor As Integer, ByVal varNome As String, ByVal varNomeReduzido As String, ByVal varNumeroContribuinte As String, ByVal varEmail As String, ByVal varApagado As Boolean, ByVal varTelefone As String, ByVal varFk_Escola As Integer, ByVal varCreatedOn As DateTime, ByVal varCreatedBy As String, ByVal varModifiedOn As DateTime, ByVal varModifiedBy As String, ByVal varFk_Pessoal As Integer, ByVal varProfessorExternoEscola As Boolean, ByVal varNumID As String)
			' The row is not loaded first, so nothing is read from the database. Every column,
			' including CreatedOn and CreatedBy, is overwritten with the parameters.
			Dim item As Professor = New Professor()
			item.Pk_Professor = varPk_Professor
			item.Nome = varNome
			item.NomeReduzido = varNomeReduzido
			item.NumeroContribuinte = varNumeroContribuinte
			item.Email = varEmail
			item.Apagado = varApagado
			item.Telefone = varTelefone
			item.Fk_Escola = varFk_Escola
			item.CreatedOn = varCreatedOn
			item.CreatedBy = varCreatedBy
			item.ModifiedOn = varModifiedOn
			item.ModifiedBy = varModifiedBy
			item.Fk_Pessoal = varFk_Pessoal
			item.ProfessorExternoEscola = varProfessorExternoEscola
			item.NumID = varNumID
			' The parameterless constructor marked the item new. Clearing IsNew makes Save update
			' the row with varPk_Professor instead of inserting a new row.
			item.IsNew = False
			' The user name for Save is resolved the same way as in Insert.
			If HttpContext.Current IsNot Nothing Then
				item.Save(HttpContext.Current.User.Identity.Name)
			Else
				item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
			End If
		End Sub
		
		#End Region
		
		
		#Region "Typed Columns"
		
		''' <summary>
		''' These accessors return schema columns by position, matching the Add order in
		''' GetTableSchema. Each read goes through Schema, so the schema is built on first use.
		''' </summary>
		Public Shared ReadOnly Property Pk_ProfessorColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(0)
			End Get
		End Property
		
		Public Shared ReadOnly Property NomeColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(1)
			End Get
		End Property
		
		Public Shared ReadOnly Property NomeReduzidoColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(2)
			End Get
		End Property
		
		Public Shared ReadOnly Property NumeroContribuinteColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(3)
			End Get
		End Property
		
		Public Shared ReadOnly Property EmailColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(4)
			End Get
		End Property
		
		Public Shared ReadOnly Property ApagadoColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(5)
			End Get
		End Property
		
		Public Shared ReadOnly Property TelefoneColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(6)
			End Get
		End Property
		
		Public Shared ReadOnly Property Fk_EscolaColumn() As TableSchema.TableColumn
			Get
				' Index 7 is FK_Escola because it is the eighth column added in GetTableSchema.
				Return Schema.Columns(7)
			End Get
		End Property
		
		Public Shared ReadOnly Property CreatedOnColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(8)
			End Get
		End Property
		
		Public Shared ReadOnly Property CreatedByColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(9)
			End Get
		End Property
		
		Public Shared ReadOnly Property ModifiedOnColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(10)
			End Get
		End Property
		
		Public Shared ReadOnly Property ModifiedByColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(11)
			End Get
		End Property
		
		Public Shared ReadOnly Property Fk_PessoalColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(12)
			End Get
		End Property
		
		Public Shared ReadOnly Property ProfessorExternoEscolaColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(13)
			End Get
		End Property
		
		Public Shared ReadOnly Property NumIDColumn() As TableSchema.TableColumn
			Get
				' Index 14 is NumID, the last of the fifteen columns added.
				Return Schema.Columns(14)
			End Get
		End Property
		
		#End Region
	
	
		#Region "Inner classes"
		''' <summary>
		''' Struct to provide strongly typed column names
		''' </summary>
		Public Structure Columns
		    ''' <summary>
		    ''' A Visual Basic Structure must declare at least one instance member. This field meets
		    ''' that rule, and callers use only the shared names below.
		    ''' </summary>
		    Dim x As Integer
		    
			''' <summary>
			''' Each value is the database column name and keeps its casing, as in PK_Professor and
			''' FK_Escola, even where the property name is written differently. The properties above
			''' read and write columns through these strings.
			''' </summary>
			Public Shared Pk_Professor As String = "PK_Professor"
			Public Shared Nome As String = "Nome"
			Public Shared NomeReduzido As String = "NomeReduzido"
			Public Shared NumeroContribuinte As String = "NumeroContribuinte"
			Public Shared Email As String = "Email"
			Public Shared Apagado As String = "Apagado"
			Public Shared Telefone As String = "Telefone"
			Public Shared Fk_Escola As String = "FK_Escola"
			Public Shared CreatedOn As String = "CreatedOn"
			Public Shared CreatedBy As String = "CreatedBy"
			Public Shared ModifiedOn As String = "ModifiedOn"
			Public Shared ModifiedBy As String = "ModifiedBy"
			Public Shared Fk_Pessoal As String = "FK_Pessoal"
			Public Shared ProfessorExternoEscola As String = "ProfessorExternoEscola"
			Public Shared NumID As String = "NumID"
		   
		End Structure
		#End Region
    
    End Class
End Namespace
