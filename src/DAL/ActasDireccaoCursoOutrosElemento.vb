' Maps one row of the M_ActasDireccaoCursoOutrosElementos table, in the dbo schema of the
' SubSonicProviderTelsaTra provider, onto a SubSonic ActiveRecord with eight typed properties.
' Every constructor first runs SetSQLProps, which builds the shared table schema on first use and
' registers it with the provider. The constructors then either mark a blank record as new or load
' an existing row into it. Properties read and write column values by the names held in the
' Columns structure, while the typed column accessors reach the same schema by position, so both
' depend on the column order set in GetTableSchema. Shared Insert and Update build a record from
' plain arguments and save it under the current user's name.
Imports System
Imports SubSonic
Imports System.Data
Imports System.Xml.Serialization

Namespace DAL
	''' <summary>
	''' This is an ActiveRecord class which wraps the M_ActasDireccaoCursoOutrosElementos table.
	''' </summary>
	<Serializable> _
	Public Class ActasDireccaoCursoOutrosElemento
		Inherits ActiveRecord(Of ActasDireccaoCursoOutrosElemento)
		#Region ".ctors and Default Settings"
		
		''' <summary>
		''' Blank record: the schema is ensured, SetDefaults applies the defaults, and MarkNew flags
		''' the record as new so a later Save inserts it.
		''' </summary>
		Public Sub New()
		  MyBase.New
		  SetSQLProps
		  InitSetDefaults
		  MarkNew
		End Sub
		
		''' <summary>
		''' Unlike the parameterless constructor, this one never calls SetDefaults; ForceDefaults
		''' runs only when useDatabaseDefaults is True, so with False the record is marked new with
		''' no defaults applied at all.
		''' </summary>
		Public Sub New(useDatabaseDefaults As Boolean)
			MyBase.New
			SetSQLProps
			If useDatabaseDefaults Then
				ForceDefaults
			End If
			MarkNew
		End Sub
		
		''' <summary>
		''' Single call point for SetDefaults, used by the three constructors that apply defaults.
		''' </summary>
		Private Sub InitSetDefaults()
			SetDefaults
		End Sub
		
		''' <summary>
		''' Loads the row whose primary key equals keyID, after the schema is ensured and the
		''' defaults are applied.
		''' </summary>
		Public Sub New(keyID As Object)
			MyBase.New
			SetSQLProps
			InitSetDefaults
			LoadByKey(keyID)
		End Sub
		
		''' <summary>
		''' Loads by matching columnName against columnValue; columnName is expected to be one of
		''' the names in the Columns structure, for example Columns.Professor.
		''' </summary>
		Public Sub New(columnName As String, columnValue As Object)
			MyBase.New
			SetSQLProps
			InitSetDefaults
			LoadByParam(columnName,columnValue)
		End Sub
		
		''' <summary>
		''' Ensures the shared schema exists; it runs at the start of each constructor and lazily
		''' from Schema, and returns at once when the schema is already initialized.
		''' </summary>
		Protected Shared Sub SetSQLProps()
			GetTableSchema
		End Sub
		
		#End Region
		
		#Region "Schema and Query Accessor"
		''' <summary>
		''' Lazy accessor: the first read that finds BaseSchema empty builds it, so shared members
		''' such as CreateQuery and the typed column properties work before any record has been
		''' constructed.
		''' </summary>
		Public Shared ReadOnly Property Schema() As TableSchema.Table
			Get
				If BaseSchema Is Nothing Then
					SetSQLProps
				End If
				Return BaseSchema
			End Get
		End Property
		
		Private Shared Sub GetTableSchema()
			' This guard makes the schema be built once per type; without it each constructor
			' would rebuild the column list and register it with the provider again.
			If Not IsSchemaInitialized Then
				'Schema declaration
				Dim schema As TableSchema.Table = New TableSchema.Table("M_ActasDireccaoCursoOutrosElementos", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
				schema.Columns = New TableSchema.TableColumnCollection()
				schema.SchemaName = "dbo"
				'columns
				
				Dim colvarPk_ActaDireccaoCursoOutrosElementos As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
				' The surrogate key is auto-incremented and not nullable, so an inserted record
				' need not set it; among this class's methods only Update assigns it.
				colvarPk_ActaDireccaoCursoOutrosElementos.ColumnName = "PK_ActaDireccaoCursoOutrosElementos"
				colvarPk_ActaDireccaoCursoOutrosElementos.DataType = DbType.Int32
				colvarPk_ActaDireccaoCursoOutrosElementos.MaxLength = 0
				colvarPk_ActaDireccaoCursoOutrosElementos.AutoIncrement = True
				colvarPk_ActaDireccaoCursoOutrosElementos.IsNullable = False
				colvarPk_ActaDireccaoCursoOutrosElementos.IsPrimaryKey = True
				colvarPk_ActaDireccaoCursoOutrosElementos.IsForeignKey = False
				colvarPk_ActaDireccaoCursoOutrosElementos.IsReadOnly = False
				
				schema.Columns.Add(colvarPk_ActaDireccaoCursoOutrosElementos)
				
				Dim colvarFk_ActaDireccaoCurso As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
				' FK_ActaDireccaoCurso is nullable and is not flagged as a foreign key in this
				' schema; the property layer below maps its NULL to 0.
				colvarFk_ActaDireccaoCurso.ColumnName = "FK_ActaDireccaoCurso"
				colvarFk_ActaDireccaoCurso.DataType = DbType.Int32
				colvarFk_ActaDireccaoCurso.MaxLength = 0
				colvarFk_ActaDireccaoCurso.AutoIncrement = False
				colvarFk_ActaDireccaoCurso.IsNullable = True
				colvarFk_ActaDireccaoCurso.IsPrimaryKey = False
				colvarFk_ActaDireccaoCurso.IsForeignKey = False
				colvarFk_ActaDireccaoCurso.IsReadOnly = False
				
				schema.Columns.Add(colvarFk_ActaDireccaoCurso)
				
				Dim colvarDisciplina As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
				colvarDisciplina.ColumnName = "Disciplina"
				' AnsiString is a non-Unicode string type, and 255 is recorded as the column's
				' maximum length, the same as for Professor.
				colvarDisciplina.DataType = DbType.AnsiString
				colvarDisciplina.MaxLength = 255
				colvarDisciplina.AutoIncrement = False
				colvarDisciplina.IsNullable = True
				colvarDisciplina.IsPrimaryKey = False
				colvarDisciplina.IsForeignKey = False
				colvarDisciplina.IsReadOnly = False
				
				schema.Columns.Add(colvarDisciplina)
				
				Dim colvarProfessor As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
				colvarProfessor.ColumnName = "Professor"
				colvarProfessor.DataType = DbType.AnsiString
				colvarProfessor.MaxLength = 255
				colvarProfessor.AutoIncrement = False
				colvarProfessor.IsNullable = True
				colvarProfessor.IsPrimaryKey = False
				colvarProfessor.IsForeignKey = False
				colvarProfessor.IsReadOnly = False
				
				schema.Columns.Add(colvarProfessor)
				
				Dim colvarCreatedOn As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
				colvarCreatedOn.ColumnName = "CreatedOn"
				' CreatedOn and ModifiedOn are nullable DateTime columns; the properties below
				' surface their NULLs as the fixed value DateTime(1900, 1, 1).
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
				colvarCreatedBy.DataType = DbType.AnsiString
				' CreatedBy and ModifiedBy are limited to 50 characters, shorter than the 255
				' allowed for Disciplina and Professor.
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
				
				' From here Schema returns this table; the order of the Add calls above fixes the
				' indexes 0 to 7 that the typed column properties rely on.
				BaseSchema = schema
				'add this schema to the provider
				'so we can query it later
				DataService.Providers("SubSonicProviderTelsaTra").AddSchema("M_ActasDireccaoCursoOutrosElementos",schema)
			End If
		End Sub
		
		''' <summary>
		''' Returns a fresh Query bound to this table, building the schema first through Schema when
		''' needed.
		''' </summary>
		Public Shared Function CreateQuery() As Query
			Return New Query(Schema)
		End Function
		#End Region
		
		#Region "Props"
		<XmlAttribute("Pk_ActaDireccaoCursoOutrosElementos")> _
		Public Property Pk_ActaDireccaoCursoOutrosElementos As Integer
			Get
				' Read as a plain Integer because the schema marks the key column as not nullable.
				Return GetColumnValue(Of Integer)(Columns.Pk_ActaDireccaoCursoOutrosElementos)
			End Get
			Set(value As Integer)
				SetColumnValue(Columns.Pk_ActaDireccaoCursoOutrosElementos, value)
			End Set
		End Property
		
		<XmlAttribute("Fk_ActaDireccaoCurso")> _
		Public Property Fk_ActaDireccaoCurso As Integer 
			Get
				' Read as Integer? so a NULL can be detected; NULL is returned as 0, so this
				' property cannot tell a stored 0 from NULL, and Fk_ActaDireccaoCursoHasValue is
				' the way to check.
				Dim current As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_ActaDireccaoCurso)
				If Not current.HasValue Then
					Return 0
				Else
					Return current.Value
				End If
			End Get
			Set(value As Integer)
  				' The setter takes a plain Integer, so it always writes a value; NULL can only be
  				' written by setting Fk_ActaDireccaoCursoHasValue to False.
  				SetColumnValue(Columns.Fk_ActaDireccaoCurso, value)
			End Set
		End Property
		
		''' <summary>
		''' XmlIgnore keeps this helper flag out of XML serialization; it reports whether the column
		''' currently holds a non-NULL value.
		''' </summary>
		<XmlIgnore()> _
		Public Property Fk_ActaDireccaoCursoHasValue As Boolean
			Get
				If GetColumnValue(Of Integer?)(Columns.Fk_ActaDireccaoCurso) Is Nothing Then
					Return False
				Else
					Return True
				End If
			End Get
			Set
				' False writes NULL; True writes 0 only when the column is NULL and leaves an
				' existing value alone, so a stored 42 stays 42.
				Dim current As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_ActaDireccaoCurso)
				If Value = False Then
				    SetColumnValue(Columns.Fk_ActaDireccaoCurso, Nothing)
				Else 
					If Value = True And Not current.HasValue Then
						SetColumnValue(Columns.Fk_ActaDireccaoCurso, 0)
					End If
				End If
			End Set
		End Property
		
		<XmlAttribute("Disciplina")> _
		Public Property Disciplina As String 
			Get
				Return GetColumnValue(Of String)(Columns.Disciplina)
			End Get
			Set(value As String)
  				SetColumnValue(Columns.Disciplina, value)
			End Set
		End Property
		
		<XmlAttribute("Professor")> _
		Public Property Professor As String 
			Get
				Return GetColumnValue(Of String)(Columns.Professor)
			End Get
			Set(value As String)
  				SetColumnValue(Columns.Professor, value)
			End Set
		End Property
		
		<XmlAttribute("CreatedOn")> _
		Public Property CreatedOn As DateTime 
			Get
				' NULL is returned as DateTime(1900, 1, 1), so a stored date equal to that value
				' and a NULL look the same here; CreatedOnHasValue tells them apart.
				Dim current As DateTime? = GetColumnValue(Of DateTime?)(Columns.CreatedOn)
				If Not current.HasValue Then
					Return New DateTime(1900, 1, 1)
				Else
					Return current.Value
				End If
			End Get
			Set(value As DateTime)
  				SetColumnValue(Columns.CreatedOn, value)
			End Set
		End Property
		
		<XmlIgnore()> _
		Public Property CreatedOnHasValue As Boolean
			Get
				If GetColumnValue(Of DateTime?)(Columns.CreatedOn) Is Nothing Then
					Return False
				Else
					Return True
				End If
			End Get
			Set
				' Same rules as the key flag: False writes NULL, True fills a NULL column with the
				' 1900 placeholder and leaves an existing date unchanged.
				Dim current As DateTime? = GetColumnValue(Of DateTime?)(Columns.CreatedOn)
				If Value = False Then
				    SetColumnValue(Columns.CreatedOn, Nothing)
				Else 
					If Value = True And Not current.HasValue Then
						SetColumnValue(Columns.CreatedOn, New DateTime(1900, 1, 1))
					End If
				End If
			End Set
		End Property
		
		<XmlAttribute("CreatedBy")> _
		Public Property CreatedBy As String 
			Get
				Return GetColumnValue(Of String)(Columns.CreatedBy)
			End Get
			Set(value As String)
  				SetColumnValue(Columns.CreatedBy, value)
			End Set
		End Property
		
		<XmlAttribute("ModifiedOn")> _
		Public Property ModifiedOn As DateTime 
			Get
				' Uses the same NULL-to-1900 mapping as CreatedOn.
				Dim current As DateTime? = GetColumnValue(Of DateTime?)(Columns.ModifiedOn)
				If Not current.HasValue Then
					Return New DateTime(1900, 1, 1)
				Else
					Return current.Value
				End If
			End Get
			Set(value As DateTime)
  				SetColumnValue(Columns.ModifiedOn, value)
			End Set
		End Property
		
		<XmlIgnore()> _
		Public Property ModifiedOnHasValue As Boolean
			Get
				If GetColumnValue(Of DateTime?)(Columns.ModifiedOn) Is Nothing Then
					Return False
				Else
					Return True
				End If
			End Get
			Set
				' False clears ModifiedOn to NULL; True only fills it with the 1900 placeholder
				' when it is currently NULL.
				Dim current As DateTime? = GetColumnValue(Of DateTime?)(Columns.ModifiedOn)
				If Value = False Then
				    SetColumnValue(Columns.ModifiedOn, Nothing)
				Else 
					If Value = True And Not current.HasValue Then
						SetColumnValue(Columns.ModifiedOn, New DateTime(1900, 1, 1))
					End If
				End If
			End Set
		End Property
		
		<XmlAttribute("ModifiedBy")> _
		Public Property ModifiedBy As String 
			Get
				Return GetColumnValue(Of String)(Columns.ModifiedBy)
			End Get
			Set(value As String)
  				SetColumnValue(Columns.ModifiedBy, value)
			End Set
		End Property
		
		#End Region
		
		#Region "Columns Struct"
		''' <summary>
		''' Column names used by GetColumnValue and SetColumnValue; each string must equal the
		''' ColumnName given in GetTableSchema for the property to reach that column.
		''' </summary>
		Public Structure Columns
		    ''' <summary>
		    ''' A Visual Basic Structure needs at least one instance member, and every other member
		    ''' here is Shared, so this field satisfies that rule.
		    ''' </summary>
		    Dim x As Integer
			Public Shared Pk_ActaDireccaoCursoOutrosElementos As String = "PK_ActaDireccaoCursoOutrosElementos"
			Public Shared Fk_ActaDireccaoCurso As String = "FK_ActaDireccaoCurso"
			Public Shared Disciplina As String = "Disciplina"
			Public Shared Professor As String = "Professor"
			Public Shared CreatedOn As String = "CreatedOn"
			Public Shared CreatedBy As String = "CreatedBy"
			Public Shared ModifiedOn As String = "ModifiedOn"
			Public Shared ModifiedBy As String = "ModifiedBy"
		End Structure
		
		#End Region
		
		#Region "Shared Insert"
		''' <summary>
		''' Creates a new record from the arguments and saves it as an insert, leaving the key to
		''' the database. All parameters are non-nullable, so this path never stores NULL in
		''' FK_ActaDireccaoCurso, CreatedOn or ModifiedOn; 0 or a date is always written.
		''' </summary>
		Public Shared Sub Insert(varFk_ActaDireccaoCurso As Integer, varDisciplina As String, varProfessor As String, varCreatedOn As DateTime, varCreatedBy As String, varModifiedOn As DateTime, varModifiedBy As String) 
			Dim newItem As New ActasDireccaoCursoOutrosElemento()
			newItem.Fk_ActaDireccaoCurso = varFk_ActaDireccaoCurso
			newItem.Disciplina = varDisciplina
			newItem.Professor = varProfessor
			newItem.CreatedOn = varCreatedOn
			newItem.CreatedBy = varCreatedBy
			newItem.ModifiedOn = varModifiedOn
			newItem.ModifiedBy = varModifiedBy
			' The user name passed to Save comes from the web request's user when an HTTP context
			' exists, and otherwise from the thread's current principal, so both web and non-web
			' callers are served.
			If System.Web.HttpContext.Current IsNot Nothing Then
			    newItem.Save(System.Web.HttpContext.Current.User.Identity.Name)
			Else
				newItem.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
			End If
		End Sub
		#End Region
		
		#Region "Shared Update"
		''' <summary>
		''' Builds an in-memory record without loading the stored row and sets all eight columns
		''' from the arguments, so none keeps its stored value, CreatedOn and CreatedBy included,
		''' unless the caller passes it back.
		''' </summary>
		Public Shared Sub Update(varPk_ActaDireccaoCursoOutrosElementos As Integer, varFk_ActaDireccaoCurso As Integer, varDisciplina As String, varProfessor As String, varCreatedOn As DateTime, varCreatedBy As String, varModifiedOn As DateTime, varModifiedBy As String)
			Dim newItem As New ActasDireccaoCursoOutrosElemento()
			newItem.Pk_ActaDireccaoCursoOutrosElementos = varPk_ActaDireccaoCursoOutrosElementos
			newItem.Fk_ActaDireccaoCurso = varFk_ActaDireccaoCurso
			newItem.Disciplina = varDisciplina
			newItem.Professor = varProfessor
			newItem.CreatedOn = varCreatedOn
			newItem.CreatedBy = varCreatedBy
			newItem.ModifiedOn = varModifiedOn
			newItem.ModifiedBy = varModifiedBy
			' Clearing IsNew after the constructor's MarkNew makes Save update the row whose key
			' is varPk_ActaDireccaoCursoOutrosElementos instead of inserting a new one.
			newItem.IsNew = False
			If System.Web.HttpContext.Current IsNot Nothing Then
			    newItem.Save(System.Web.HttpContext.Current.User.Identity.Name)
			Else
				newItem.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
			End If
		End Sub
		#End Region
		
		#Region "Typed Columns"
		
		''' <summary>
		''' Each typed accessor returns a column by position, so indexes 0 to 7 depend on the order
		''' of the Add calls in GetTableSchema; reordering those calls changes what these return.
		''' </summary>
		Public Shared ReadOnly Property Pk_ActaDireccaoCursoOutrosElementosColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(0)
			End Get
		End Property
		
		Public Shared ReadOnly Property Fk_ActaDireccaoCursoColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(1)
			End Get
		End Property
		
		Public Shared ReadOnly Property DisciplinaColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(2)
			End Get
		End Property
		
		Public Shared ReadOnly Property ProfessorColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(3)
			End Get
		End Property
		
		Public Shared ReadOnly Property CreatedOnColumn() As TableSchema.TableColumn
			Get
				' Index 4 is CreatedOn because it is the fifth column added to the schema.
				Return Schema.Columns(4)
			End Get
		End Property
		
		Public Shared ReadOnly Property CreatedByColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(5)
			End Get
		End Property
		
		Public Shared ReadOnly Property ModifiedOnColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(6)
			End Get
		End Property
		
		Public Shared ReadOnly Property ModifiedByColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(7)
			End Get
		End Property
		
		#End Region
		
	End Class
End Namespace
