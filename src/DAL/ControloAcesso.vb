' Maps rows of the D_ControloAcessos table to objects and lists of objects, using SubSonic's
' ActiveRecord and ActiveList base classes. The table's schema is built once in code, column by
' column. It is then cached as the shared base schema and registered with the named provider.
' Every constructor and the Schema property go through SetSQLProps, so the schema exists before
' any column is read or written. Typed properties read and write values by the name strings in the
' Columns structure, while the typed column accessors reach the schema by position. The shared
' Insert and Update methods fill a fresh instance from their arguments and save it under the
' current identity name.
Option Strict On
Option Explicit On

Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections.Generic
Imports System.Web
Imports System.Xml.Serialization
Imports SubSonic

Namespace DAL
	''' <summary>
	''' Strongly-typed collection for the ControloAcesso class.
	''' </summary>
	<Serializable()> _
	Public Class ControloAcessoCollection
		Inherits ActiveList(Of ControloAcesso, ControloAcessoCollection)
		Public Sub New()
		End Sub
		
		''' <summary>
		''' Filters an existing collection based on the set criteria. This is an in-memory filter
		''' </summary>
		''' <returns>ControloAcessoCollection</returns>
		Public Function Filter() As ControloAcessoCollection
            ' Walking the indexes from the end means a removal never shifts positions still to be
            ' visited: with items at 0, 1 and 2, removing index 2 leaves 0 and 1 where the loop
            ' expects them.
            For i As Integer = Me.Count - 1 To 0 Step -1
                Dim item As ControloAcesso = Me(i)
                ' An item stays only if it satisfies every clause, so the clauses act as a logical
                ' AND over the loaded list.
                For Each clause As Where In Me.wheres
                    Dim removeItem As Boolean = False
                    ' The property is looked up by the clause's column name ignoring case, so
                    ' that name has to match a property name of this class apart from casing.
                    Dim property1 As System.Reflection.PropertyInfo = item.GetType().GetProperty(clause.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)

                    If property1.CanRead Then
                        Dim value As Object = property1.GetValue(item, Nothing)
                        ' Only equality is evaluated, so a clause with any other comparison never
                        ' marks an item for removal and lets every item through.
                        Select Case clause.Comparison
                            Case Comparison.Equals
                                ' Object.Equals compares boxed values together with their types,
                                ' so a clause value of 5 as Long does not equal a property value
                                ' of 5 as Integer, and that item is dropped.
                                If Not Object.Equals(value, clause.ParameterValue) Then
                                    removeItem = True
                                End If
                        End Select
                    End If

                    If removeItem Then
                        Me.Remove(item)
                        ' Once one clause fails the item is already gone, so the remaining clauses
                        ' are not tested against it.
                        Exit For
                    End If
                Next
            Next
            ' The list itself is changed and returned, so callers holding the same reference see
            ' the filtered contents.
            Return Me
		End Function
		
	End Class
	
	''' <summary>
	''' This is an ActiveRecord class which wraps the D_ControloAcessos table.
	''' </summary>
	<Serializable()> _
	Public Class ControloAcesso
		Inherits ActiveRecord(Of ControloAcesso)
		
		#Region ".ctors and Default Settings"
		
		''' <summary>
		''' A blank record: this builds or reuses the schema, applies SetDefaults, then marks the
		''' object new so that saving inserts it.
		''' </summary>
		Public Sub New()
			MyBase.New()
			SetSQLProps()
			InitSetDefaults()
			MarkNew()
		End Sub
		
		''' <summary>
		''' With True the record gets ForceDefaults instead of SetDefaults; with False neither runs,
		''' so every column starts unset before the record is marked new.
		''' </summary>
		Public Sub New(ByVal useDatabaseDefaults As Boolean)
			MyBase.New()		
			SetSQLProps()
			If useDatabaseDefaults Then
				ForceDefaults()
			End If
			MarkNew()
		End Sub	
		
		Private Sub InitSetDefaults()
			SetDefaults()
		End Sub
		
		''' <summary>
		''' Loads an existing row by primary key; unlike the two constructors above, it does not
		''' call MarkNew.
		''' </summary>
		Public Sub New(ByVal keyID As Object)
			MyBase.New()
			SetSQLProps() 
			InitSetDefaults()
			LoadByKey(keyID)
		End Sub
		
		''' <summary>
		''' Loads by a column name and value; the Columns structure holds the column names this
		''' class uses.
		''' </summary>
		Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
			SetSQLProps()
			InitSetDefaults()
			LoadByParam(columnName,columnValue)
		End Sub
	
	
		''' <summary>
		''' Shared, so the schema belongs to the type rather than to each instance; each constructor
		''' calls it first because the typed properties read columns through it.
		''' </summary>
		Protected Shared Sub SetSQLProps()
			GetTableSchema()
		End Sub
		
		#End Region
		
		#Region "Schema Accessor"
		Public Shared ReadOnly Property Schema() As TableSchema.Table
			Get
				' Builds the schema when it is read before any instance exists, for example when
				' CreateQuery or a typed column accessor is the first use of this class.
				If BaseSchema Is Nothing Then
					SetSQLProps()
				End If
				Return BaseSchema
			End Get
		End Property
		
		Private Shared Sub GetTableSchema()
			' IsSchemaInitialized stops repeated calls from rebuilding the columns and registering
			' the table a second time.
			If Not IsSchemaInitialized Then
				'Schema declaration
				Dim schemaTable As New TableSchema.Table("D_ControloAcessos", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
				schemaTable.Columns = New TableSchema.TableColumnCollection()
				schemaTable.SchemaName = "dbo"
				'columns
				
				Dim colvarPk_ControloAcesso As New TableSchema.TableColumn(schemaTable)
				colvarPk_ControloAcesso.ColumnName = "PK_ControloAcesso"
				colvarPk_ControloAcesso.DataType = DbType.Int32
				colvarPk_ControloAcesso.MaxLength = 0
				' The database generates the key, which is why Insert never assigns
				' Pk_ControloAcesso.
				colvarPk_ControloAcesso.AutoIncrement = true
				colvarPk_ControloAcesso.IsNullable = false
				colvarPk_ControloAcesso.IsPrimaryKey = true
				colvarPk_ControloAcesso.IsForeignKey = false
				colvarPk_ControloAcesso.IsReadOnly = false
				' The order of these Add calls fixes each column's index. The typed column
				' accessors further down read Schema.Columns by position, from 0 for the key to 9
				' for ModifiedBy, so inserting or reordering a column here shifts them.
				schemaTable.Columns.Add(colvarPk_ControloAcesso)
				
				Dim colvarFk_Utilizador As New TableSchema.TableColumn(schemaTable)
				colvarFk_Utilizador.ColumnName = "FK_Utilizador"
				colvarFk_Utilizador.DataType = DbType.Int32
				colvarFk_Utilizador.MaxLength = 0
				colvarFk_Utilizador.AutoIncrement = false
				colvarFk_Utilizador.IsNullable = true
				colvarFk_Utilizador.IsPrimaryKey = false
				colvarFk_Utilizador.IsForeignKey = false
				colvarFk_Utilizador.IsReadOnly = false
				schemaTable.Columns.Add(colvarFk_Utilizador)
				
				Dim colvarTipoUtilizador As New TableSchema.TableColumn(schemaTable)
				colvarTipoUtilizador.ColumnName = "TipoUtilizador"
				colvarTipoUtilizador.DataType = DbType.AnsiString
				' MaxLength is the column width the schema reports: 255 characters here, and 50
				' for EnderecoIP, CreatedBy and ModifiedBy.
				colvarTipoUtilizador.MaxLength = 255
				colvarTipoUtilizador.AutoIncrement = false
				colvarTipoUtilizador.IsNullable = true
				colvarTipoUtilizador.IsPrimaryKey = false
				colvarTipoUtilizador.IsForeignKey = false
				colvarTipoUtilizador.IsReadOnly = false
				schemaTable.Columns.Add(colvarTipoUtilizador)
				
				Dim colvarEnderecoIP As New TableSchema.TableColumn(schemaTable)
				colvarEnderecoIP.ColumnName = "EnderecoIP"
				colvarEnderecoIP.DataType = DbType.AnsiString
				colvarEnderecoIP.MaxLength = 50
				colvarEnderecoIP.AutoIncrement = false
				colvarEnderecoIP.IsNullable = true
				colvarEnderecoIP.IsPrimaryKey = false
				colvarEnderecoIP.IsForeignKey = false
				colvarEnderecoIP.IsReadOnly = false
				schemaTable.Columns.Add(colvarEnderecoIP)
				
				Dim colvarDataEntrada As New TableSchema.TableColumn(schemaTable)
				colvarDataEntrada.ColumnName = "DataEntrada"
				colvarDataEntrada.DataType = DbType.DateTime
				colvarDataEntrada.MaxLength = 0
				colvarDataEntrada.AutoIncrement = false
				colvarDataEntrada.IsNullable = true
				colvarDataEntrada.IsPrimaryKey = false
				colvarDataEntrada.IsForeignKey = false
				colvarDataEntrada.IsReadOnly = false
				schemaTable.Columns.Add(colvarDataEntrada)
				
				Dim colvarDataSaida As New TableSchema.TableColumn(schemaTable)
				colvarDataSaida.ColumnName = "DataSaida"
				colvarDataSaida.DataType = DbType.DateTime
				colvarDataSaida.MaxLength = 0
				colvarDataSaida.AutoIncrement = false
				colvarDataSaida.IsNullable = true
				colvarDataSaida.IsPrimaryKey = false
				colvarDataSaida.IsForeignKey = false
				colvarDataSaida.IsReadOnly = false
				schemaTable.Columns.Add(colvarDataSaida)
				
				Dim colvarCreatedOn As New TableSchema.TableColumn(schemaTable)
				colvarCreatedOn.ColumnName = "CreatedOn"
				colvarCreatedOn.DataType = DbType.DateTime
				colvarCreatedOn.MaxLength = 0
				colvarCreatedOn.AutoIncrement = false
				colvarCreatedOn.IsNullable = true
				colvarCreatedOn.IsPrimaryKey = false
				colvarCreatedOn.IsForeignKey = false
				colvarCreatedOn.IsReadOnly = false
				schemaTable.Columns.Add(colvarCreatedOn)
				
				Dim colvarCreatedBy As New TableSchema.TableColumn(schemaTable)
				colvarCreatedBy.ColumnName = "CreatedBy"
				colvarCreatedBy.DataType = DbType.AnsiString
				colvarCreatedBy.MaxLength = 50
				colvarCreatedBy.AutoIncrement = false
				colvarCreatedBy.IsNullable = true
				colvarCreatedBy.IsPrimaryKey = false
				colvarCreatedBy.IsForeignKey = false
				colvarCreatedBy.IsReadOnly = false
				schemaTable.Columns.Add(colvarCreatedBy)
				
				Dim colvarModifiedOn As New TableSchema.TableColumn(schemaTable)
				colvarModifiedOn.ColumnName = "ModifiedOn"
				colvarModifiedOn.DataType = DbType.DateTime
				colvarModifiedOn.MaxLength = 0
				colvarModifiedOn.AutoIncrement = false
				colvarModifiedOn.IsNullable = true
				colvarModifiedOn.IsPrimaryKey = false
				colvarModifiedOn.IsForeignKey = false
				colvarModifiedOn.IsReadOnly = false
				schemaTable.Columns.Add(colvarModifiedOn)
				
				Dim colvarModifiedBy As New TableSchema.TableColumn(schemaTable)
				colvarModifiedBy.ColumnName = "ModifiedBy"
				colvarModifiedBy.DataType = DbType.AnsiString
				colvarModifiedBy.MaxLength = 50
				colvarModifiedBy.AutoIncrement = false
				colvarModifiedBy.IsNullable = true
				colvarModifiedBy.IsPrimaryKey = false
				colvarModifiedBy.IsForeignKey = false
				colvarModifiedBy.IsReadOnly = false
				schemaTable.Columns.Add(colvarModifiedBy)
				
				' The schema is stored as the shared base schema and then added to the provider
				' under the table name, so it can be reached both through Schema and through the
				' provider.
				BaseSchema = schemaTable
				'add this schema to the provider
				'so we can query it later
				DataService.Providers("SubSonicProviderTelsaTra").AddSchema("D_ControloAcessos",schemaTable)
			End If
		End Sub
		
		#End Region	
    	
		#Region "Query Accessor"
		''' <summary>
		''' Going through Schema rather than BaseSchema ensures the table definition exists even if
		''' no instance has been created yet.
		''' </summary>
		Public Shared Function CreateQuery() As Query
			Return New Query(Schema)
		End Function
		#End Region
		
		#Region "Props"
		
		''' <summary>
		''' Property names differ from the database names only in case (Pk_ against PK_), which the
		''' collection's case-insensitive Filter lookup allows; reads and writes use the exact names
		''' in the Columns structure.
		''' </summary>
		<XmlAttribute("Pk_ControloAcesso")>
		Public Property Pk_ControloAcesso() As Integer
			Get
				Return GetColumnValue(Of Integer)(Columns.Pk_ControloAcesso)
			End Get
			Set(ByVal value As Integer)
				SetColumnValue(Columns.Pk_ControloAcesso, value)
			End Set
		End Property
		
		<XmlAttribute("Fk_Utilizador")>
		Public Property Fk_Utilizador() As Integer
		  Get
			' The column allows null, so it is read as a nullable integer first.
			Dim result As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Utilizador)
			If result.HasValue
				Return result.Value
			Else
			 ' Returning Nothing from an Integer property yields 0, so a null foreign key and a
			 ' stored 0 look the same here; Fk_UtilizadorHasValue tells them apart.
			 Return Nothing
			End If	
		  End Get
		  Set(ByVal value As Integer)
			 ' Assigning always stores a number, so this setter cannot return the column to null;
			 ' setting Fk_UtilizadorHasValue to False does that.
			 SetColumnValue(Columns.Fk_Utilizador, value)
		  End Set
		End Property
		
		''' <summary>
		''' Kept out of XML serialization, so only the value property is written as an attribute.
		''' </summary>
		<XmlIgnore()>
		Public Property Fk_UtilizadorHasValue() As Boolean
		  Get
		  	Dim result As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Utilizador)
		    Return (result.HasValue)
		  End Get
		  Set(ByVal value As Boolean)
			Dim result As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Utilizador)
			' False stores null whatever the current value. True stores 0 only when the column is
			' null and leaves an existing value, say 42, untouched.
			if Not value Then
				SetColumnValue(Columns.Fk_Utilizador, Nothing)
			ElseIf value And Not result.HasValue Then
				SetColumnValue(Columns.Fk_Utilizador, 0)
			end If
		  End Set
		End Property
		
		<XmlAttribute("TipoUtilizador")>
		Public Property TipoUtilizador() As String
			Get
				Return GetColumnValue(Of String)(Columns.TipoUtilizador)
			End Get
			Set(ByVal value As String)
				SetColumnValue(Columns.TipoUtilizador, value)
			End Set
		End Property
		
		<XmlAttribute("EnderecoIP")>
		Public Property EnderecoIP() As String
			Get
				Return GetColumnValue(Of String)(Columns.EnderecoIP)
			End Get
			Set(ByVal value As String)
				SetColumnValue(Columns.EnderecoIP, value)
			End Set
		End Property
		
		<XmlAttribute("DataEntrada")>
		Public Property DataEntrada() As Date
		  Get
			Dim result As Nullable(Of Date) = GetColumnValue(Of Nullable(Of Date))(Columns.DataEntrada)
			If result.HasValue
				Return result.Value
			Else
			 ' A null date reads as 1 January 1900, so a null and a stored value of that day can
			 ' only be told apart through DataEntradaHasValue.
			 Return New Date(1900,1,1)
			End If	
		  End Get
		  Set(ByVal value As Date)
			 SetColumnValue(Columns.DataEntrada, value)
		  End Set
		End Property
		
		<XmlIgnore()>
		Public Property DataEntradaHasValue() As Boolean
		  Get
		  	Dim result As Nullable(Of Date) = GetColumnValue(Of Nullable(Of Date))(Columns.DataEntrada)
		    Return (result.HasValue)
		  End Get
		  Set(ByVal value As Boolean)
			Dim result As Nullable(Of Date) = GetColumnValue(Of Nullable(Of Date))(Columns.DataEntrada)
			if Not value Then
				SetColumnValue(Columns.DataEntrada, Nothing)
			ElseIf value And Not result.HasValue Then
				' Switching a null date to having a value stores the same 1900-01-01 the getter
				' already reported, so the value read stays the same while DataEntradaHasValue
				' turns True.
				SetColumnValue(Columns.DataEntrada, New Date(1900,1,1))
			end If
		  End Set
		End Property
		
		<XmlAttribute("DataSaida")>
		Public Property DataSaida() As Date
		  Get
			' The same null-to-1900 rule and HasValue companion apply here and to CreatedOn and
			' ModifiedOn.
			Dim result As Nullable(Of Date) = GetColumnValue(Of Nullable(Of Date))(Columns.DataSaida)
			If result.HasValue
				Return result.Value
			Else
			 Return New Date(1900,1,1)
			End If	
		  End Get
		  Set(ByVal value As Date)
			 SetColumnValue(Columns.DataSaida, value)
		  End Set
		End Property
		
		<XmlIgnore()>
		Public Property DataSaidaHasValue() As Boolean
		  Get
		  	Dim result As Nullable(Of Date) = GetColumnValue(Of Nullable(Of Date))(Columns.DataSaida)
		    Return (result.HasValue)
		  End Get
		  Set(ByVal value As Boolean)
			Dim result As Nullable(Of Date) = GetColumnValue(Of Nullable(Of Date))(Columns.DataSaida)
			if Not value Then
				SetColumnValue(Columns.DataSaida, Nothing)
			ElseIf value And Not result.HasValue Then
				SetColumnValue(Columns.DataSaida, New Date(1900,1,1))
			end If
		  End Set
		End Property
		
		<XmlAttribute("CreatedOn")>
		Public Property CreatedOn() As Date
		  Get
			Dim result As Nullable(Of Date) = GetColumnValue(Of Nullable(Of Date))(Columns.CreatedOn)
			If result.HasValue
				Return result.Value
			Else
			 Return New Date(1900,1,1)
			End If	
		  End Get
		  Set(ByVal value As Date)
			 SetColumnValue(Columns.CreatedOn, value)
		  End Set
		End Property
		
		<XmlIgnore()>
		Public Property CreatedOnHasValue() As Boolean
		  Get
		  	Dim result As Nullable(Of Date) = GetColumnValue(Of Nullable(Of Date))(Columns.CreatedOn)
		    Return (result.HasValue)
		  End Get
		  Set(ByVal value As Boolean)
			Dim result As Nullable(Of Date) = GetColumnValue(Of Nullable(Of Date))(Columns.CreatedOn)
			if Not value Then
				SetColumnValue(Columns.CreatedOn, Nothing)
			ElseIf value And Not result.HasValue Then
				SetColumnValue(Columns.CreatedOn, New Date(1900,1,1))
			end If
		  End Set
		End Property
		
		<XmlAttribute("CreatedBy")>
		Public Property CreatedBy() As String
			Get
				Return GetColumnValue(Of String)(Columns.CreatedBy)
			End Get
			Set(ByVal value As String)
				SetColumnValue(Columns.CreatedBy, value)
			End Set
		End Property
		
		<XmlAttribute("ModifiedOn")>
		Public Property ModifiedOn() As Date
		  Get
			Dim result As Nullable(Of Date) = GetColumnValue(Of Nullable(Of Date))(Columns.ModifiedOn)
			If result.HasValue
				Return result.Value
			Else
			 Return New Date(1900,1,1)
			End If	
		  End Get
		  Set(ByVal value As Date)
			 SetColumnValue(Columns.ModifiedOn, value)
		  End Set
		End Property
		
		<XmlIgnore()>
		Public Property ModifiedOnHasValue() As Boolean
		  Get
		  	Dim result As Nullable(Of Date) = GetColumnValue(Of Nullable(Of Date))(Columns.ModifiedOn)
		    Return (result.HasValue)
		  End Get
		  Set(ByVal value As Boolean)
			Dim result As Nullable(Of Date) = GetColumnValue(Of Nullable(Of Date))(Columns.ModifiedOn)
			if Not value Then
				SetColumnValue(Columns.ModifiedOn, Nothing)
			ElseIf value And Not result.HasValue Then
				SetColumnValue(Columns.ModifiedOn, New Date(1900,1,1))
			end If
		  End Set
		End Property
		
		<XmlAttribute("ModifiedBy")>
		Public Property ModifiedBy() As String
			Get
				Return GetColumnValue(Of String)(Columns.ModifiedBy)
			End Get
			Set(ByVal value As String)
				SetColumnValue(Columns.ModifiedBy, value)
			End Set
		End Property
		
		#End Region
		
		#Region "Constraints Methods"
		
		#End Region
		
		
		#Region "ForeignKey Properties"
		
		
		#End Region
		
	'no ManyToMany tables defined (0)
		
		
		#Region "Custom Methods"
	
		''' <summary>
		''' Inserts a record, can be used with the Object Data Source
		''' </summary>
		Public Shared Sub Insert(varFk_Utilizador As Integer,varTipoUtilizador As String,varEnderecoIP As String,varDataEntrada As Date,varDataSaida As Date,varCreatedOn As Date,varCreatedBy As String,varModifiedOn As Date,varModifiedBy As String)
			' The parameterless constructor marks the record new, so Save inserts a row, and the
			' key is left for the database to generate.
			Dim item As New ControloAcesso()
			
			' Every nullable column receives a value, so this method cannot write null: an unused
			' Fk_Utilizador arrives as 0 and dates are stored exactly as passed.
			item.Fk_Utilizador = varFk_Utilizador
			
			item.TipoUtilizador = varTipoUtilizador
			
			item.EnderecoIP = varEnderecoIP
			
			item.DataEntrada = varDataEntrada
			
			item.DataSaida = varDataSaida
			
			item.CreatedOn = varCreatedOn
			
			item.CreatedBy = varCreatedBy
			
			item.ModifiedOn = varModifiedOn
			
			item.ModifiedBy = varModifiedBy
			
		
			' Inside a web request the user name comes from the request's user; outside one it
			' comes from the thread's current principal. That name is what is passed to Save.
			If HttpContext.Current IsNot Nothing Then
				item.Save(HttpContext.Current.User.Identity.Name)
			Else
				item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
			End If
		End Sub
		
		''' <summary>
		''' Updates a record, can be used with the Object Data Source
		''' </summary>
		Public Shared Sub Update(varPk_ControloAcesso As Integer,varFk_Utilizador As Integer,varTipoUtilizador As String,varEnderecoIP As String,varDataEntrada As Date,varDataSaida As Date,varCreatedOn As Date,varCreatedBy As String,varModifiedOn As Date,varModifiedBy As String)
			' The record is built from the arguments and not loaded first, so every column,
			' including CreatedOn and CreatedBy, is overwritten with what the caller passes.
			Dim item As New ControloAcesso()
			
				item.Pk_ControloAcesso = varPk_ControloAcesso
				
				item.Fk_Utilizador = varFk_Utilizador
				
				item.TipoUtilizador = varTipoUtilizador
				
				item.EnderecoIP = varEnderecoIP
				
				item.DataEntrada = varDataEntrada
				
				item.DataSaida = varDataSaida
				
				item.CreatedOn = varCreatedOn
				
				item.CreatedBy = varCreatedBy
				
				item.ModifiedOn = varModifiedOn
				
				item.ModifiedBy = varModifiedBy
				
			' Clearing IsNew after setting the key makes Save treat the object as the existing row
			' with that Pk_ControloAcesso instead of inserting a new one.
			item.IsNew = false
			
			If HttpContext.Current IsNot Nothing Then
				item.Save(HttpContext.Current.User.Identity.Name)
			Else
				item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
			End If
		End Sub
		
		#End Region
    	
	
		#Region "Typed Columns"
		
        
        ''' <summary>
        ''' Each accessor returns a column by its position in the schema built above, so these
        ''' indexes depend on the order of the Add calls there.
        ''' </summary>
        Public Shared ReadOnly Property Pk_ControloAcessoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(0)
            End Get
        End Property
        
        
        
        Public Shared ReadOnly Property Fk_UtilizadorColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(1)
            End Get
        End Property
        
        
        Public Shared ReadOnly Property TipoUtilizadorColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(2)
            End Get
        End Property
        
        
        Public Shared ReadOnly Property EnderecoIPColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(3)
            End Get
        End Property
        
        
        Public Shared ReadOnly Property DataEntradaColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(4)
            End Get
        End Property
        
        
        Public Shared ReadOnly Property DataSaidaColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(5)
            End Get
        End Property
        
        
        Public Shared ReadOnly Property CreatedOnColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(6)
            End Get
        End Property
        
        
        Public Shared ReadOnly Property CreatedByColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(7)
            End Get
        End Property
        
        
        Public Shared ReadOnly Property ModifiedOnColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(8)
            End Get
        End Property
        
        
        Public Shared ReadOnly Property ModifiedByColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(9)
            End Get
        End Property
        
		#End Region
		
		#Region "Columns Struct"
		''' <summary>
		''' Holds the database column names that every property getter and setter passes as its key.
		''' </summary>
		Public Structure Columns
			 ''' <summary>
			 ''' A Visual Basic structure must declare at least one instance member; this field is
			 ''' that member, and nothing in the class reads it.
			 ''' </summary>
			 Dim x As Integer
			 
			''' <summary>
			''' These strings are what the getters and setters pass to GetColumnValue and
			''' SetColumnValue, and they match the ColumnName values set in GetTableSchema.
			''' </summary>
			Public Shared Pk_ControloAcesso As String = "PK_ControloAcesso"
			Public Shared Fk_Utilizador As String = "FK_Utilizador"
			Public Shared TipoUtilizador As String = "TipoUtilizador"
			Public Shared EnderecoIP As String = "EnderecoIP"
			Public Shared DataEntrada As String = "DataEntrada"
			Public Shared DataSaida As String = "DataSaida"
			Public Shared CreatedOn As String = "CreatedOn"
			Public Shared CreatedBy As String = "CreatedBy"
			Public Shared ModifiedOn As String = "ModifiedOn"
			Public Shared ModifiedBy As String = "ModifiedBy"
			
			
		End Structure
		#End Region	
    End Class
End Namespace
