' Maps one row of the dbo.M_ProfessorExameRecuperacao table onto a SubSonic active record: a key,
' two nullable integer links and four nullable audit columns. Every constructor first calls
' SetSQLProps, which builds the column schema once and registers it with the
' SubSonicProviderTelsaTra provider, so defaults, loading and queries all rely on that shared
' schema. The typed properties read and write through GetColumnValue and SetColumnValue using the
' names in the Columns structure. A companion HasValue flag on each nullable non-string column
' tells a real null apart from the fallback value the getter returns. The shared Insert and Update
' helpers build a record from plain arguments and save it under the current user's name.
#Region "Imports statements"
Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Web
Imports System.Xml.Serialization
Imports SubSonic
Imports SubSonic.Utilities
#End Region
#Region "ProfessorExameRecuperacao class"

Namespace DAL

	''' <summary>
	''' Active-record mapping for the dbo.M_ProfessorExameRecuperacao table, which links a teacher
	''' to a make-up exam and keeps creation and modification audit columns. It reads and writes
	''' through the SubSonicProviderTelsaTra provider.
	''' </summary>
	<Serializable()> _
Public Class ProfessorExameRecuperacao
	Inherits ActiveRecord(Of ProfessorExameRecuperacao)
	#Region ".ctors and Default Settings"
	''' <summary>
	''' Use this constructor for a new row: the schema is built, the column defaults are applied,
	''' and the record is flagged new so that Save inserts it.
	''' </summary>
	Public Sub New()
		SetSQLProps()
		InitSetDefaults()
		MarkNew()
	End Sub

		''' <summary>
		''' Unlike the other constructors, this one never calls InitSetDefaults; it applies
		''' ForceDefaults only when useDatabaseDefaults is True, then flags the record new.
		''' </summary>
		Public Sub New(useDatabaseDefaults As Boolean)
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
	''' Looks the row up by its primary key value after the schema and defaults are in place.
	''' </summary>
	Public Sub New(keyID As Object)
		SetSQLProps()
		InitSetDefaults()
		LoadByKey(keyID)
	End Sub

	''' <summary>
	''' Loads by an arbitrary column; pass one of the Columns names so that the name matches the
	''' schema.
	''' </summary>
	Public Sub New(columnName As String, columnValue As Object)
		SetSQLProps()
		InitSetDefaults()
		LoadByParam(columnName, columnValue)
	End Sub

	''' <summary>
	''' Runs first in every constructor so that the schema exists before defaults are set or a row
	''' is loaded.
	''' </summary>
	Protected Overloads Shared Sub SetSQLProps()
		GetTableSchema()
	End Sub
#End Region

#Region "Schema and Query Accessor"

	''' <summary>
	''' Built lazily, so shared accessors such as CreateQuery and the column properties work before
	''' any instance has been created.
	''' </summary>
	Public Shared ReadOnly Property Schema() As TableSchema.Table
		Get
			If BaseSchema Is Nothing Then
				SetSQLProps()
			End If
			Return BaseSchema
		End Get
	End Property

	Private Shared Sub GetTableSchema()
		' The guard means the schema is built and registered with the provider once; later calls
		' return straight away.
		If Not IsSchemaInitialized Then
			'Schema declaration
			Dim schema As TableSchema.Table = New TableSchema.Table("M_ProfessorExameRecuperacao", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
			schema.Columns = New TableSchema.TableColumnCollection()
			schema.SchemaName = "dbo"
			'columns

			Dim colvarPkProfessorExameRecuperacao As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
			' The database generates this key on insert, so a new record's value is only
			' meaningful after Save.
			colvarPkProfessorExameRecuperacao.ColumnName = "PK_ProfessorExameRecuperacao"
			colvarPkProfessorExameRecuperacao.DataType = DbType.Int32
			colvarPkProfessorExameRecuperacao.MaxLength = 0
			colvarPkProfessorExameRecuperacao.AutoIncrement = True
			colvarPkProfessorExameRecuperacao.IsNullable = False
			colvarPkProfessorExameRecuperacao.IsPrimaryKey = True
			colvarPkProfessorExameRecuperacao.IsForeignKey = False
			colvarPkProfessorExameRecuperacao.IsReadOnly = False
			schema.Columns.Add(colvarPkProfessorExameRecuperacao)

			' Both link columns are nullable and carry no foreign-key flag, so the schema holds no
			' relationship metadata for them.
			Dim colvarFkExameRecuperacao As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
			colvarFkExameRecuperacao.ColumnName = "FK_ExameRecuperacao"
			colvarFkExameRecuperacao.DataType = DbType.Int32
			colvarFkExameRecuperacao.MaxLength = 0
			colvarFkExameRecuperacao.AutoIncrement = False
			colvarFkExameRecuperacao.IsNullable = True
			colvarFkExameRecuperacao.IsPrimaryKey = False
			colvarFkExameRecuperacao.IsForeignKey = False
			colvarFkExameRecuperacao.IsReadOnly = False
			schema.Columns.Add(colvarFkExameRecuperacao)

			Dim colvarFkProfessor As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
			colvarFkProfessor.ColumnName = "FK_Professor"
			colvarFkProfessor.DataType = DbType.Int32
			colvarFkProfessor.MaxLength = 0
			colvarFkProfessor.AutoIncrement = False
			colvarFkProfessor.IsNullable = True
			colvarFkProfessor.IsPrimaryKey = False
			colvarFkProfessor.IsForeignKey = False
			colvarFkProfessor.IsReadOnly = False
			schema.Columns.Add(colvarFkProfessor)

			Dim colvarCreatedOn As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
			colvarCreatedOn.ColumnName = "CreatedOn"
			colvarCreatedOn.DataType = DbType.DateTime
			colvarCreatedOn.MaxLength = 0
			colvarCreatedOn.AutoIncrement = False
			colvarCreatedOn.IsNullable = True
			colvarCreatedOn.IsPrimaryKey = False
			colvarCreatedOn.IsForeignKey = False
			colvarCreatedOn.IsReadOnly = False
			schema.Columns.Add(colvarCreatedOn)

			Dim colvarCreatedBy As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
			colvarCreatedBy.ColumnName = "CreatedBy"
			' The AnsiString type with MaxLength 50 describes a non-Unicode column of at most 50
			' characters; ModifiedBy is declared the same way.
			colvarCreatedBy.DataType = DbType.AnsiString
			colvarCreatedBy.MaxLength = 50
			colvarCreatedBy.AutoIncrement = False
			colvarCreatedBy.IsNullable = True
			colvarCreatedBy.IsPrimaryKey = False
			colvarCreatedBy.IsForeignKey = False
			colvarCreatedBy.IsReadOnly = False
			schema.Columns.Add(colvarCreatedBy)

			Dim colvarModifiedOn As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
			colvarModifiedOn.ColumnName = "ModifiedOn"
			colvarModifiedOn.DataType = DbType.DateTime
			colvarModifiedOn.MaxLength = 0
			colvarModifiedOn.AutoIncrement = False
			colvarModifiedOn.IsNullable = True
			colvarModifiedOn.IsPrimaryKey = False
			colvarModifiedOn.IsForeignKey = False
			colvarModifiedOn.IsReadOnly = False
			schema.Columns.Add(colvarModifiedOn)

			Dim colvarModifiedBy As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
			colvarModifiedBy.ColumnName = "ModifiedBy"
			colvarModifiedBy.DataType = DbType.AnsiString
			colvarModifiedBy.MaxLength = 50
			colvarModifiedBy.AutoIncrement = False
			colvarModifiedBy.IsNullable = True
			colvarModifiedBy.IsPrimaryKey = False
			colvarModifiedBy.IsForeignKey = False
			colvarModifiedBy.IsReadOnly = False
			schema.Columns.Add(colvarModifiedBy)

			' BaseSchema is assigned before the provider registration, so Schema returns this
			' table from here on.
			BaseSchema = schema
			'add this schema to the provider
			'so we can query it later
			DataService.Providers("SubSonicProviderTelsaTra").AddSchema("M_ProfessorExameRecuperacao", schema)
		End If
	End Sub

	''' <summary>
	''' Returns a Query bound to this table's schema, for ad-hoc selects that return no typed
	''' records.
	''' </summary>
	Public Shared Function CreateQuery() As Query
		Return New Query(Schema)
	End Function
#End Region

#Region "Props"
  
	<XmlAttribute("Pk_ProfessorExameRecuperacao")> _
	Public Property Pk_ProfessorExameRecuperacao() As Integer
		Get
			Return GetColumnValue(Of Integer)(Columns.Pk_ProfessorExameRecuperacao)
		End Get
		Set(value As Integer)
			SetColumnValue(Columns.Pk_ProfessorExameRecuperacao, value)
		End Set
	End Property
	  
	<XmlAttribute("Fk_ExameRecuperacao")> _
	Public Property Fk_ExameRecuperacao() As Integer
		Get
			' A null column reads as 0. For example, a row with FK_ExameRecuperacao null and a row
			' holding 0 both return 0, so check Fk_ExameRecuperacaoHasValue to tell them apart.
			Dim result As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_ExameRecuperacao)
			If result Is Nothing Then
				Return 0
			Else
				Return result
			End If
		End Get
		Set(value As Integer)
			SetColumnValue(Columns.Fk_ExameRecuperacao, value)
		End Set
	End Property

	<XmlIgnore()> _
	Public Property Fk_ExameRecuperacaoHasValue() As Boolean
		Get
			If GetColumnValue(Of Integer?)(Columns.Fk_ExameRecuperacao) Is Nothing Then
				Return False
			Else
				Return True
			End If
		End Get
		Set(value As Boolean)
			' False writes null. True writes 0 only when the column is currently null, so an
			' existing value such as 12 stays 12.
			Dim result As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_ExameRecuperacao)
			If value = False Then
				SetColumnValue(Columns.Fk_ExameRecuperacao, Nothing)
			ElseIf value AndAlso result Is Nothing Then
				SetColumnValue(Columns.Fk_ExameRecuperacao, 0)	
			End If
		End Set
	End Property

	  
	<XmlAttribute("Fk_Professor")> _
	Public Property Fk_Professor() As Integer
		Get
			' Same null-to-0 mapping as Fk_ExameRecuperacao; Fk_ProfessorHasValue is the only way
			' to detect a null here.
			Dim result As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_Professor)
			If result Is Nothing Then
				Return 0
			Else
				Return result
			End If
		End Get
		Set(value As Integer)
			SetColumnValue(Columns.Fk_Professor, value)
		End Set
	End Property

	<XmlIgnore()> _
	Public Property Fk_ProfessorHasValue() As Boolean
		Get
			If GetColumnValue(Of Integer?)(Columns.Fk_Professor) Is Nothing Then
				Return False
			Else
				Return True
			End If
		End Get
		Set(value As Boolean)
			Dim result As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_Professor)
			If value = False Then
				SetColumnValue(Columns.Fk_Professor, Nothing)
			ElseIf value AndAlso result Is Nothing Then
				SetColumnValue(Columns.Fk_Professor, 0)	
			End If
		End Set
	End Property

	  
	<XmlAttribute("CreatedOn")> _
	Public Property CreatedOn() As DateTime
		Get
			' A null CreatedOn reads as 1 January 1900, so compare against that date or use
			' CreatedOnHasValue.
			Dim result As DateTime? = GetColumnValue(Of DateTime?)(Columns.CreatedOn)
			If result Is Nothing Then
				Return New DateTime(1900, 1, 1)
			Else
				Return result
			End If
		End Get
		Set(value As DateTime)
			SetColumnValue(Columns.CreatedOn, value)
		End Set
	End Property

	<XmlIgnore()> _
	Public Property CreatedOnHasValue() As Boolean
		Get
			If GetColumnValue(Of DateTime?)(Columns.CreatedOn) Is Nothing Then
				Return False
			Else
				Return True
			End If
		End Get
		Set(value As Boolean)
			Dim result As DateTime? = GetColumnValue(Of DateTime?)(Columns.CreatedOn)
			If value = False Then
				SetColumnValue(Columns.CreatedOn, Nothing)
			ElseIf value AndAlso result Is Nothing Then
				' Setting True on a null column stores the same 1900-01-01 date that the getter
				' reports for null, which turns that placeholder into real data.
				SetColumnValue(Columns.CreatedOn, New DateTime(1900, 1, 1))		
			End If
		End Set
	End Property

	  
	<XmlAttribute("CreatedBy")> _
	Public Property CreatedBy() As String
		Get
			' Strings have no HasValue companion; a null column comes back as Nothing.
			Return GetColumnValue(Of String)(Columns.CreatedBy)
		End Get
		Set(value As String)
			SetColumnValue(Columns.CreatedBy, value)
		End Set
	End Property
	  
	<XmlAttribute("ModifiedOn")> _
	Public Property ModifiedOn() As DateTime
		Get
			' ModifiedOn follows the same 1900-01-01 fallback as CreatedOn.
			Dim result As DateTime? = GetColumnValue(Of DateTime?)(Columns.ModifiedOn)
			If result Is Nothing Then
				Return New DateTime(1900, 1, 1)
			Else
				Return result
			End If
		End Get
		Set(value As DateTime)
			SetColumnValue(Columns.ModifiedOn, value)
		End Set
	End Property

	<XmlIgnore()> _
	Public Property ModifiedOnHasValue() As Boolean
		Get
			If GetColumnValue(Of DateTime?)(Columns.ModifiedOn) Is Nothing Then
				Return False
			Else
				Return True
			End If
		End Get
		Set(value As Boolean)
			Dim result As DateTime? = GetColumnValue(Of DateTime?)(Columns.ModifiedOn)
			If value = False Then
				SetColumnValue(Columns.ModifiedOn, Nothing)
			ElseIf value AndAlso result Is Nothing Then
				SetColumnValue(Columns.ModifiedOn, New DateTime(1900, 1, 1))		
			End If
		End Set
	End Property

	  
	<XmlAttribute("ModifiedBy")> _
	Public Property ModifiedBy() As String
		Get
			Return GetColumnValue(Of String)(Columns.ModifiedBy)
		End Get
		Set(value As String)
			SetColumnValue(Columns.ModifiedBy, value)
		End Set
	End Property
	
#End Region

	#Region "Create and Update Methods"
	''' <summary>
	''' Inserts a record, can be used with the Object Data Source
	''' </summary>
	Public Shared Sub Insert(varFk_ExameRecuperacao As Integer,varFk_Professor As Integer,varCreatedOn As DateTime,varCreatedBy As String,varModifiedOn As DateTime,varModifiedBy As String)
		' A fresh record is flagged new, so the Save below inserts and the key is generated by the
		' database.
		Dim item As New ProfessorExameRecuperacao()
		
		' The setters take Integer and DateTime, so this helper always stores values; passing 0
		' stores 0 rather than null.
		item.Fk_ExameRecuperacao = varFk_ExameRecuperacao
		
		item.Fk_Professor = varFk_Professor
		
		item.CreatedOn = varCreatedOn
		
		item.CreatedBy = varCreatedBy
		
		item.ModifiedOn = varModifiedOn
		
		item.ModifiedBy = varModifiedBy

		' Outside a web request the thread principal supplies the user name passed to Save; inside
		' one, the request's user does.
		If System.Web.HttpContext.Current Is Nothing Then
		 item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
		Else
		 item.Save(System.Web.HttpContext.Current.User.Identity.Name)
		End If
	End Sub
	
	''' <summary>
	''' Updates a record, can be used with the Object Data Source
	''' </summary>
	Public Shared Sub Update(varPk_ProfessorExameRecuperacao As Integer,varFk_ExameRecuperacao As Integer,varFk_Professor As Integer,varCreatedOn As DateTime,varCreatedBy As String,varModifiedOn As DateTime,varModifiedBy As String)
		' The row is not loaded first. Every column is overwritten with the arguments, so the
		' caller must pass the full current state, including the audit values.
		Dim item As New ProfessorExameRecuperacao()
		
		item.Pk_ProfessorExameRecuperacao = varPk_ProfessorExameRecuperacao
		
		item.Fk_ExameRecuperacao = varFk_ExameRecuperacao
		
		item.Fk_Professor = varFk_Professor
		
		item.CreatedOn = varCreatedOn
		
		item.CreatedBy = varCreatedBy
		
		item.ModifiedOn = varModifiedOn
		
		item.ModifiedBy = varModifiedBy
		' Clearing IsNew makes Save issue an update keyed on the primary key set above instead of
		' an insert.
		item.IsNew = false
		If System.Web.HttpContext.Current Is Nothing Then
		 item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
		Else
		 item.Save(System.Web.HttpContext.Current.User.Identity.Name)
		End If
	End Sub
	
	#End Region
	

	#Region "Table Struct"
	Public Shared ReadOnly Property Pk_ProfessorExameRecuperacaoColumn() As TableSchema.TableColumn
		Get
			' Each index follows the order in which GetTableSchema adds the columns; reordering
			' those Add calls changes what each of these properties returns.
			Return Schema.Columns(0)
		End Get
	End Property
	
	Public Shared ReadOnly Property Fk_ExameRecuperacaoColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(1)
		End Get
	End Property
	
	Public Shared ReadOnly Property Fk_ProfessorColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(2)
		End Get
	End Property
	
	Public Shared ReadOnly Property CreatedOnColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(3)
		End Get
	End Property
	
	Public Shared ReadOnly Property CreatedByColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(4)
		End Get
	End Property
	
	Public Shared ReadOnly Property ModifiedOnColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(5)
		End Get
	End Property
	
	Public Shared ReadOnly Property ModifiedByColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(6)
		End Get
	End Property
	
	#End Region	

	#Region "Columns"
	''' <summary>
	''' Holds the database column names that the properties, the schema and LoadByParam share; each
	''' value matches a ColumnName set in GetTableSchema.
	''' </summary>
	Public Structure Columns
		 ''' <summary>
		 ''' Visual Basic requires a Structure to declare at least one instance member.
		 ''' </summary>
		 Dim x As Integer
		 Public Shared Pk_ProfessorExameRecuperacao As String = "PK_ProfessorExameRecuperacao"
		 Public Shared Fk_ExameRecuperacao As String = "FK_ExameRecuperacao"
		 Public Shared Fk_Professor As String = "FK_Professor"
		 Public Shared CreatedOn As String = "CreatedOn"
		 Public Shared CreatedBy As String = "CreatedBy"
		 Public Shared ModifiedOn As String = "ModifiedOn"
		 Public Shared ModifiedBy As String = "ModifiedBy"
	End Structure
	
	#End Region	
End Class
End Namespace
#End Region
