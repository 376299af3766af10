' Maps the DocumentosAlunos table of the SubSonicProviderImagens data service onto a SubSonic
' ActiveRecord, so each instance is one row with an Int32 key, a student link, dates, text fields
' and a binary document, all read and written through typed properties. The table schema is built
' once, lazily, by GetTableSchema and is then shared by every instance, by CreateQuery and by the
' typed column accessors, which pick columns by their position in that schema. Nullable integer
' and date columns are exposed twice: a plain property that returns 0 or 1 January 1900 in place
' of null, and a HasValue companion that reports or clears the null. Shared Insert and Update
' methods let an ObjectDataSource save a row from loose arguments and pass the current user's name
' to Save. A strongly typed collection in the same file narrows its already loaded items in memory
' against its equality where-clauses.
Imports SubSonic
Imports SubSonic.Utilities
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Common
Imports System.Xml.Serialization

Namespace DALIMAGENS
''' <summary>
''' Strongly-typed collection for the DocumentosSumariosRecorrente class.
''' </summary>
<Serializable()> _
Public Class DocumentosSumariosRecorrenteCollection
	Inherits ActiveList(Of DocumentosSumariosRecorrente, DocumentosSumariosRecorrenteCollection)
	''' <summary>
	''' Creates an empty list; items are added by the ActiveList base, for example when it loads a
	''' query result.
	''' </summary>
	Public Sub New()
	End Sub
	''' <summary>
	''' Works only on rows already held in memory and sends no query. It removes every item that
	''' fails any Equals clause in the inherited wheres list, then returns this same list rather
	''' than a new one.
	''' </summary>
	Public Function Filter() As DocumentosSumariosRecorrenteCollection
        ' Walks backwards so that removing item i only shifts items that have already been
        ' checked. With three items and item 1 removed, index 0 is still read correctly next.
        For i As Integer = Me.Count - 1 To 0 Step -1
            Dim item As DocumentosSumariosRecorrente = Me(i)
			Dim remove As Boolean = False
			' An item is kept only if it passes every clause, so the clauses act as a logical AND.
			For Each where As Where In wheres
				' The flag is cleared for each clause, so only the clause being tested can mark
				' the item for removal.
				remove = False
				' The property is found by name without regard to case. A clause on "fk_aluno"
				' therefore matches a property spelled Fk_Aluno.
				Dim prop As System.Reflection.PropertyInfo = item.GetType().GetProperty(where.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
				
				If prop.CanRead Then
					' Only Comparison.Equals is evaluated here. A clause with any other comparison
					' leaves remove False, so it never drops an item.
					Select Case where.Comparison
						Case Comparison.Equals
							Dim val As Object = prop.GetValue(item, Nothing)
							' Object.Equals compares by value for boxed numbers and strings and
							' treats two Nothing values as equal. An Int32 column is not equal to
							' an Int64 parameter, even when both hold 5.
							If Not System.Object.Equals(val, where.ParameterValue) Then
								remove = True
							End If
							Exit Select
					End Select
				End If
				' Leaves the clause loop after the first failing clause, so an item is removed
				' once and is not tested again after it leaves the list.
				If remove Then
					Me.Remove(item)
					Exit For
				End If
			Next
        Next
        ' Returns the mutated list, so calls can be chained.
        Return Me
	End Function
End Class
''' <summary>
''' This is an ActiveRecord class which wraps the DocumentosAlunos table.
''' </summary>
<Serializable()> _
Public Class DocumentosAluno
	Inherits ActiveRecord(Of DocumentosAluno)
	#Region ".ctors and Default Settings"
	''' <summary>
	''' Builds a new, unsaved row with the defaults set in code. MarkNew makes the next Save issue
	''' an INSERT.
	''' </summary>
	Public Sub New()
		SetSQLProps()
		InitSetDefaults()
		MarkNew()
	End Sub
	
	''' <summary>
	''' Passing True applies the database column defaults through ForceDefaults instead of the
	''' defaults set in code. Passing False applies neither. The row is marked new either way.
	''' </summary>
	Public Sub New(ByVal useDatabaseDefaults As Boolean)
		SetSQLProps()
		If useDatabaseDefaults then
			ForceDefaults()
		End If
		MarkNew()
	End Sub
	
	''' <summary>
	''' Wraps SetDefaults so that the constructors share one call for the defaults set in code.
	''' </summary>
	Private Sub InitSetDefaults()
		SetDefaults()
	End Sub
	
	''' <summary>
	''' Sets defaults first and then loads the row whose primary key equals keyID, so the loaded
	''' values replace those defaults.
	''' </summary>
	Public Sub New(ByVal keyID As Object)
		SetSQLProps()
		InitSetDefaults()
		LoadByKey(keyID)
	End Sub
	
	''' <summary>
	''' Loads the row where the named column equals columnValue. The name should match a string from
	''' the Columns structure.
	''' </summary>
	Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
		SetSQLProps()
		InitSetDefaults()
		LoadByParam(columnName,columnValue)
	End Sub
	
	''' <summary>
	''' Makes sure the shared schema exists before any column value is read or written.
	''' </summary>
	Protected Shared Sub SetSQLProps()
		GetTableSchema()
	End Sub
	#End Region
	
	#Region "Schema and Query Accessor"
	''' <summary>
	''' Builds the schema on first access if no constructor has done so yet, so shared callers such
	''' as CreateQuery work before any instance exists.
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
	''' Runs its body only while IsSchemaInitialized is False. The finished schema is stored in
	''' BaseSchema and registered with the provider, so later calls do nothing.
	''' </summary>
	Private Shared Sub GetTableSchema()
		If Not IsSchemaInitialized Then
			'Schema declaration
			Dim schemaTable As TableSchema.Table = New TableSchema.Table("DocumentosAlunos", TableType.Table, DataService.GetInstance("SubSonicProviderImagens"))
			' Columns are added in a fixed order, and the typed column properties below read them
			' back by index (0 to 10). Reordering or inserting an Add call changes which column
			' each of those properties returns.
			schemaTable.Columns = new TableSchema.TableColumnCollection()
			schemaTable.SchemaName = "dbo"
			'columns
			
			Dim colvarPk_DocumentoAluno As New TableSchema.TableColumn(schemaTable)
			colvarPk_DocumentoAluno.ColumnName = "PK_DocumentoAluno"
			colvarPk_DocumentoAluno.DataType = DbType.Int32
			colvarPk_DocumentoAluno.MaxLength = 0
			' The key is generated by the database. A new row's Pk_DocumentoAluno keeps its
			' default value until Save runs.
			colvarPk_DocumentoAluno.AutoIncrement = True
			colvarPk_DocumentoAluno.IsNullable = False
			colvarPk_DocumentoAluno.IsPrimaryKey = True
			colvarPk_DocumentoAluno.IsForeignKey = False
			colvarPk_DocumentoAluno.IsReadOnly = False
			schemaTable.Columns.Add(colvarPk_DocumentoAluno)
			
			Dim colvarFk_Aluno As New TableSchema.TableColumn(schemaTable)
			colvarFk_Aluno.ColumnName = "FK_Aluno"
			colvarFk_Aluno.DataType = DbType.Int32
			colvarFk_Aluno.MaxLength = 0
			colvarFk_Aluno.AutoIncrement = False
			' FK_Aluno is nullable and is declared with IsForeignKey False, so no foreign-key
			' helper is generated for it.
			colvarFk_Aluno.IsNullable = True
			colvarFk_Aluno.IsPrimaryKey = False
			colvarFk_Aluno.IsForeignKey = False
			colvarFk_Aluno.IsReadOnly = False
			schemaTable.Columns.Add(colvarFk_Aluno)
			
			Dim colvarDataDocumento As New TableSchema.TableColumn(schemaTable)
			colvarDataDocumento.ColumnName = "DataDocumento"
			colvarDataDocumento.DataType = DbType.DateTime
			colvarDataDocumento.MaxLength = 0
			colvarDataDocumento.AutoIncrement = False
			colvarDataDocumento.IsNullable = True
			colvarDataDocumento.IsPrimaryKey = False
			colvarDataDocumento.IsForeignKey = False
			colvarDataDocumento.IsReadOnly = False
			schemaTable.Columns.Add(colvarDataDocumento)
			
			Dim colvarEntidade As New TableSchema.TableColumn(schemaTable)
			colvarEntidade.ColumnName = "Entidade"
			colvarEntidade.DataType = DbType.AnsiString
			' AnsiString with MaxLength 255 means a non-Unicode text column of at most 255
			' characters. Assunto below allows 500, and CreatedBy and ModifiedBy allow 50.
			colvarEntidade.MaxLength = 255
			colvarEntidade.AutoIncrement = False
			colvarEntidade.IsNullable = True
			colvarEntidade.IsPrimaryKey = False
			colvarEntidade.IsForeignKey = False
			colvarEntidade.IsReadOnly = False
			schemaTable.Columns.Add(colvarEntidade)
			
			Dim colvarAssunto As New TableSchema.TableColumn(schemaTable)
			colvarAssunto.ColumnName = "Assunto"
			colvarAssunto.DataType = DbType.AnsiString
			colvarAssunto.MaxLength = 500
			colvarAssunto.AutoIncrement = False
			colvarAssunto.IsNullable = True
			colvarAssunto.IsPrimaryKey = False
			colvarAssunto.IsForeignKey = False
			colvarAssunto.IsReadOnly = False
			schemaTable.Columns.Add(colvarAssunto)
			
			Dim colvarDocumento As New TableSchema.TableColumn(schemaTable)
			colvarDocumento.ColumnName = "Documento"
			colvarDocumento.DataType = DbType.Binary
			' Int32.MaxValue serves as the length limit for a large binary column that holds the
			' whole document.
			colvarDocumento.MaxLength = 2147483647
			colvarDocumento.AutoIncrement = False
			colvarDocumento.IsNullable = True
			colvarDocumento.IsPrimaryKey = False
			colvarDocumento.IsForeignKey = False
			colvarDocumento.IsReadOnly = False
			schemaTable.Columns.Add(colvarDocumento)
			
			Dim colvarNomeFicheiro As New TableSchema.TableColumn(schemaTable)
			colvarNomeFicheiro.ColumnName = "NomeFicheiro"
			colvarNomeFicheiro.DataType = DbType.AnsiString
			colvarNomeFicheiro.MaxLength = 255
			colvarNomeFicheiro.AutoIncrement = False
			colvarNomeFicheiro.IsNullable = True
			colvarNomeFicheiro.IsPrimaryKey = False
			colvarNomeFicheiro.IsForeignKey = False
			colvarNomeFicheiro.IsReadOnly = False
			schemaTable.Columns.Add(colvarNomeFicheiro)
			
			Dim colvarCreatedOn As New TableSchema.TableColumn(schemaTable)
			colvarCreatedOn.ColumnName = "CreatedOn"
			colvarCreatedOn.DataType = DbType.DateTime
			colvarCreatedOn.MaxLength = 0
			colvarCreatedOn.AutoIncrement = False
			colvarCreatedOn.IsNullable = True
			colvarCreatedOn.IsPrimaryKey = False
			colvarCreatedOn.IsForeignKey = False
			colvarCreatedOn.IsReadOnly = False
			schemaTable.Columns.Add(colvarCreatedOn)
			
			Dim colvarCreatedBy As New TableSchema.TableColumn(schemaTable)
			colvarCreatedBy.ColumnName = "CreatedBy"
			colvarCreatedBy.DataType = DbType.AnsiString
			colvarCreatedBy.MaxLength = 50
			colvarCreatedBy.AutoIncrement = False
			colvarCreatedBy.IsNullable = True
			colvarCreatedBy.IsPrimaryKey = False
			colvarCreatedBy.IsForeignKey = False
			colvarCreatedBy.IsReadOnly = False
			schemaTable.Columns.Add(colvarCreatedBy)
			
			Dim colvarModifiedOn As New TableSchema.TableColumn(schemaTable)
			colvarModifiedOn.ColumnName = "ModifiedOn"
			colvarModifiedOn.DataType = DbType.DateTime
			colvarModifiedOn.MaxLength = 0
			colvarModifiedOn.AutoIncrement = False
			colvarModifiedOn.IsNullable = True
			colvarModifiedOn.IsPrimaryKey = False
			colvarModifiedOn.IsForeignKey = False
			colvarModifiedOn.IsReadOnly = False
			schemaTable.Columns.Add(colvarModifiedOn)
			
			Dim colvarModifiedBy As New TableSchema.TableColumn(schemaTable)
			colvarModifiedBy.ColumnName = "ModifiedBy"
			colvarModifiedBy.DataType = DbType.AnsiString
			colvarModifiedBy.MaxLength = 50
			colvarModifiedBy.AutoIncrement = False
			colvarModifiedBy.IsNullable = True
			colvarModifiedBy.IsPrimaryKey = False
			colvarModifiedBy.IsForeignKey = False
			colvarModifiedBy.IsReadOnly = False
			schemaTable.Columns.Add(colvarModifiedBy)
			
			' BaseSchema must be set before the provider registration, because the Schema property
			' and the typed column accessors read it.
			BaseSchema = schemaTable
			'add this schema to the provider
			'so we can query it later
			DataService.Providers("SubSonicProviderImagens").AddSchema("DocumentosAlunos",schemaTable)
		End If
	End Sub
	
	''' <summary>
	''' Returns a SubSonic Query over this table built from the shared schema, creating that schema
	''' if needed.
	''' </summary>
	Public Shared Function CreateQuery() As Query
		Return New Query(Schema)
	End Function
	#End Region
	
	#Region "Props"
	
	<XmlAttribute("Pk_DocumentoAluno")> 
	Public Property Pk_DocumentoAluno As Integer
		Get
			' Reads the key as a plain Integer, since the column is not nullable.
			Return GetColumnValue(Of Integer)(Columns.Pk_DocumentoAluno)
		End Get
		Set
			SetColumnValue(Columns.Pk_DocumentoAluno, value)
		End Set
	End Property

	<XmlAttribute("Fk_Aluno")> 
	Public Property Fk_Aluno As Integer
		Get
			' A null FK_Aluno is returned as 0. Only Fk_AlunoHasValue can tell a stored 0 from
			' null.
			Dim temp As System.Nullable(Of Integer) = GetColumnValue(Of System.Nullable(Of Integer))(Columns.Fk_Aluno)
			If Not temp.HasValue Then
				Return 0
			Else
				Return temp.Value
			End If
		End Get
		Set
			SetColumnValue(Columns.Fk_Aluno, value)
		End Set
	End Property
	
	<XmlIgnore> 
	Public Property Fk_AlunoHasValue As Boolean
		get
			' Reports whether FK_Aluno holds a non-null value, which the Fk_Aluno getter hides.
			If Not GetColumnValue(Of System.Nullable(Of Integer))(Columns.Fk_Aluno).HasValue Then
				Return False
			Else
				Return True
			End If
		End Get
		Set (ByVal v As Boolean)
			' Setting False stores Nothing, which clears the column to null. Setting True writes 0
			' only when the column is null. Example: a row holding 42 keeps 42, while a null row
			' becomes 0.
			Dim existingValue As System.Nullable(Of Integer) = GetColumnValue(Of System.Nullable(Of Integer))(Columns.Fk_Aluno)
			If Not v Then ' they want to reset
				SetColumnValue(Columns.Fk_Aluno, Nothing)
			Else If v And Not existingValue.HasValue Then ' only reset if they DON'T have a value already
				SetColumnValue(Columns.Fk_Aluno, 0)
			End If
		End Set
	End Property

	<XmlAttribute("DataDocumento")> 
	Public Property DataDocumento As DateTime
		Get
	        Dim temp As System.Nullable(Of DateTime) = GetColumnValue(Of System.Nullable(Of DateTime))(Columns.DataDocumento)
	        If Not temp.HasValue Then
	            ' A null DataDocumento is returned as 1 January 1900, so callers see a real
	            ' DateTime and need DataDocumentoHasValue to detect null.
	            Dim tempVal As DateTime = New DateTime(1900, 1, 1)
	            Return tempVal
	        Else
	            Return temp.Value
	        End If
		End Get
		Set
			SetColumnValue(Columns.DataDocumento, value)
		End Set
	End Property
	
	<XmlIgnore> 
	Public Property DataDocumentoHasValue As Boolean
		get
			If Not GetColumnValue(Of System.Nullable(Of DateTime))(Columns.DataDocumento).HasValue Then
				Return False
			Else
				Return True
			End If
		End Get
		Set (ByVal v As Boolean)
			Dim existingValue As System.Nullable(Of DateTime) = GetColumnValue(Of System.Nullable(Of DateTime))(Columns.DataDocumento)
			If Not v Then ' they want to reset
				' Clears the date to null. Setting True on a null date writes 1 January 1900, the
				' same value the getter shows for null.
				SetColumnValue(Columns.DataDocumento, Nothing)
			Else If v And Not existingValue.HasValue Then ' only reset if they DON'T have a value already
				SetColumnValue(Columns.DataDocumento, New DateTime(1900, 1, 1))
			End If
		End Set
	End Property

	<XmlAttribute("Entidade")> 
	Public Property Entidade As String
		Get
			Return GetColumnValue(Of String)(Columns.Entidade)
		End Get
		Set
			SetColumnValue(Columns.Entidade, value)
		End Set
	End Property

	<XmlAttribute("Assunto")> 
	Public Property Assunto As String
		Get
			Return GetColumnValue(Of String)(Columns.Assunto)
		End Get
		Set
			SetColumnValue(Columns.Assunto, value)
		End Set
	End Property

	<XmlAttribute("Documento")> 
	Public Property Documento As Byte()
		Get
			' Returns the stored document bytes, or Nothing when the column is null.
			Return GetColumnValue(Of Byte())(Columns.Documento)
		End Get
		Set
			SetColumnValue(Columns.Documento, value)
		End Set
	End Property

	<XmlAttribute("NomeFicheiro")> 
	Public Property NomeFicheiro As String
		Get
			Return GetColumnValue(Of String)(Columns.NomeFicheiro)
		End Get
		Set
			SetColumnValue(Columns.NomeFicheiro, value)
		End Set
	End Property

	<XmlAttribute("CreatedOn")> 
	Public Property CreatedOn As DateTime
		Get
	        ' CreatedOn, like ModifiedOn below, uses 1 January 1900 in place of null, the same as
	        ' DataDocumento.
	        Dim temp As System.Nullable(Of DateTime) = GetColumnValue(Of System.Nullable(Of DateTime))(Columns.CreatedOn)
	        If Not temp.HasValue Then
	            Dim tempVal As DateTime = New DateTime(1900, 1, 1)
	            Return tempVal
	        Else
	            Return temp.Value
	        End If
		End Get
		Set
			SetColumnValue(Columns.CreatedOn, value)
		End Set
	End Property
	
	<XmlIgnore> 
	Public Property CreatedOnHasValue As Boolean
		get
			If Not GetColumnValue(Of System.Nullable(Of DateTime))(Columns.CreatedOn).HasValue Then
				Return False
			Else
				Return True
			End If
		End Get
		Set (ByVal v As Boolean)
			' Works the same way as DataDocumentoHasValue: False clears the column, and True fills
			' 1 January 1900 only into a null value.
			Dim existingValue As System.Nullable(Of DateTime) = GetColumnValue(Of System.Nullable(Of DateTime))(Columns.CreatedOn)
			If Not v Then ' they want to reset
				SetColumnValue(Columns.CreatedOn, Nothing)
			Else If v And Not existingValue.HasValue Then ' only reset if they DON'T have a value already
				SetColumnValue(Columns.CreatedOn, New DateTime(1900, 1, 1))
			End If
		End Set
	End Property

	<XmlAttribute("CreatedBy")> 
	Public Property CreatedBy As String
		Get
			Return GetColumnValue(Of String)(Columns.CreatedBy)
		End Get
		Set
			SetColumnValue(Columns.CreatedBy, value)
		End Set
	End Property

	<XmlAttribute("ModifiedOn")> 
	Public Property ModifiedOn As DateTime
		Get
	        Dim temp As System.Nullable(Of DateTime) = GetColumnValue(Of System.Nullable(Of DateTime))(Columns.ModifiedOn)
	        If Not temp.HasValue Then
	            Dim tempVal As DateTime = New DateTime(1900, 1, 1)
	            Return tempVal
	        Else
	            Return temp.Value
	        End If
		End Get
		Set
			SetColumnValue(Columns.ModifiedOn, value)
		End Set
	End Property
	
	<XmlIgnore> 
	Public Property ModifiedOnHasValue As Boolean
		get
			If Not GetColumnValue(Of System.Nullable(Of DateTime))(Columns.ModifiedOn).HasValue Then
				Return False
			Else
				Return True
			End If
		End Get
		Set (ByVal v As Boolean)
			Dim existingValue As System.Nullable(Of DateTime) = GetColumnValue(Of System.Nullable(Of DateTime))(Columns.ModifiedOn)
			If Not v Then ' they want to reset
				SetColumnValue(Columns.ModifiedOn, Nothing)
			Else If v And Not existingValue.HasValue Then ' only reset if they DON'T have a value already
				SetColumnValue(Columns.ModifiedOn, New DateTime(1900, 1, 1))
			End If
		End Set
	End Property

	<XmlAttribute("ModifiedBy")> 
	Public Property ModifiedBy As String
		Get
			Return GetColumnValue(Of String)(Columns.ModifiedBy)
		End Get
		Set
			SetColumnValue(Columns.ModifiedBy, value)
		End Set
	End Property
	
	
	
	#End Region
	
	#Region "ForeignKey Properties"
	#End Region
	
	#Region "Many To Many Helpers"
	#End Region
		
	#Region "ObjectDataSource support"
	
	''' <summary>
	''' Inserts a record, can be used with the Object Data Source
	''' </summary>
	Public Shared Sub Insert(varFk_Aluno As Integer,varDataDocumento As DateTime,varEntidade As String,varAssunto As String,varDocumento As Byte(),varNomeFicheiro As String,varCreatedOn As DateTime,varCreatedBy As String,varModifiedOn As DateTime,varModifiedBy As String)
		' The new instance is marked new, so the Save below inserts a row and the database assigns
		' the key.
		Dim item As New DocumentosAluno()
		
		
		item.Fk_Aluno = varFk_Aluno
		
			
		item.DataDocumento = varDataDocumento
		
			
		item.Entidade = varEntidade
		
			
		item.Assunto = varAssunto
		
			
		item.Documento = varDocumento
		
			
		item.NomeFicheiro = varNomeFicheiro
		
			
		item.CreatedOn = varCreatedOn
		
			
		item.CreatedBy = varCreatedBy
		
			
		item.ModifiedOn = varModifiedOn
		
			
		item.ModifiedBy = varModifiedBy
		
	
		' Passes the name of the web request's user when there is an HTTP context. Otherwise, for
		' example in a service or test, it uses the thread principal's name.
		If System.Web.HttpContext.Current IsNot Nothing Then
			item.Save(System.Web.HttpContext.Current.User.Identity.Name)
		Else
		    item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
		End If
	End Sub
	
	
	''' <summary>
	''' Updates a record, can be used with the Object Data Source
	''' </summary>
	Public Shared Sub Update(varPk_DocumentoAluno As Integer,varFk_Aluno As Integer,varDataDocumento As DateTime,varEntidade As String,varAssunto As String,varDocumento As Byte(),varNomeFicheiro As String,varCreatedOn As DateTime,varCreatedBy As String,varModifiedOn As DateTime,varModifiedBy As String)
		' Builds a fresh instance instead of loading the existing row, so every column is written
		' from the arguments. The plain getters turn null into 0 or 1900, so a null FK_Aluno read
		' and passed back here is saved as 0.
		Dim item As New DocumentosAluno()
		
		' The key picks which row the update changes, so it must be the key of an existing row.
		item.Pk_DocumentoAluno = varPk_DocumentoAluno
		
		
		item.Fk_Aluno = varFk_Aluno
		
		
		item.DataDocumento = varDataDocumento
		
		
		item.Entidade = varEntidade
		
		
		item.Assunto = varAssunto
		
		
		item.Documento = varDocumento
		
		
		item.NomeFicheiro = varNomeFicheiro
		
		
		item.CreatedOn = varCreatedOn
		
		
		item.CreatedBy = varCreatedBy
		
		
		item.ModifiedOn = varModifiedOn
		
		
		item.ModifiedBy = varModifiedBy
		
		' Clearing IsNew makes Save issue an UPDATE keyed on Pk_DocumentoAluno instead of an
		' INSERT.
		item.IsNew = false
		If System.Web.HttpContext.Current IsNot Nothing Then
		    item.Save(System.Web.HttpContext.Current.User.Identity.Name)
		Else
		    item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
		End If
	End Sub
	
	#End Region
	
	#Region "Typed Columns"
	
	''' <summary>
	''' Each accessor returns a column by its position in GetTableSchema. PK_DocumentoAluno is at 0
	''' because it was added first.
	''' </summary>
	Public Shared ReadOnly Property Pk_DocumentoAlunoColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(0)
		End Get
	End Property
	
	Public Shared ReadOnly Property Fk_AlunoColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(1)
		End Get
	End Property
	
	Public Shared ReadOnly Property DataDocumentoColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(2)
		End Get
	End Property
	
	Public Shared ReadOnly Property EntidadeColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(3)
		End Get
	End Property
	
	Public Shared ReadOnly Property AssuntoColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(4)
		End Get
	End Property
	
	Public Shared ReadOnly Property DocumentoColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(5)
		End Get
	End Property
	
	Public Shared ReadOnly Property NomeFicheiroColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(6)
		End Get
	End Property
	
	Public Shared ReadOnly Property CreatedOnColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(7)
		End Get
	End Property
	
	Public Shared ReadOnly Property CreatedByColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(8)
		End Get
	End Property
	
	Public Shared ReadOnly Property ModifiedOnColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(9)
		End Get
	End Property
	
	Public Shared ReadOnly Property ModifiedByColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(10)
		End Get
	End Property
	
	#End Region
		
	#Region "Columns Struct"
	Public Structure Columns
		
		''' <summary>
		''' A Visual Basic structure must declare at least one instance member, and x fills that
		''' role here. The column-name strings are all Shared.
		''' </summary>
		Dim x As Integer
		''' <summary>
		''' Each string matches the ColumnName set in GetTableSchema and is what the property
		''' accessors pass to GetColumnValue and SetColumnValue. These fields are Shared and not
		''' ReadOnly, so changing one at run time changes which column every instance reads.
		''' </summary>
		Public Shared Pk_DocumentoAluno As String = "PK_DocumentoAluno"
		Public Shared Fk_Aluno As String = "FK_Aluno"
		Public Shared DataDocumento As String = "DataDocumento"
		Public Shared Entidade As String = "Entidade"
		Public Shared Assunto As String = "Assunto"
		Public Shared Documento As String = "Documento"
		Public Shared NomeFicheiro As String = "NomeFicheiro"
		Public Shared CreatedOn As String = "CreatedOn"
		Public Shared CreatedBy As String = "CreatedBy"
		Public Shared ModifiedOn As String = "ModifiedOn"
		Public Shared ModifiedBy As String = "ModifiedBy"
	
	End Structure
	
	#End Region
	
End Class
End Namespace
