' Maps one row of the D_ApagouFaltaAluno table to an object whose values live in the ActiveRecord
' base class and are read and written by column name through GetColumnValue and SetColumnValue. A
' schema describing the twelve columns is built once for the type and registered with the data
' provider. Every constructor makes sure that schema exists before it touches any values, and the
' typed column accessors index into it by position. Nullable columns appear as non-nullable
' properties with a fallback value, each paired with a HasValue property that reveals or forces
' the underlying NULL. The shared Insert and Update methods fill a fresh instance and save it
' under the current user's name.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Xml.Serialization
Imports SubSonic
Imports SubSonic.Utilities

Namespace DAL
''' <summary>
''' This is an ActiveRecord class which wraps the D_ApagouFaltaAluno table.
''' </summary>
<Serializable()> _
Public Class ApagouFaltaAluno
	Inherits ActiveRecord(Of ApagouFaltaAluno)
	#Region ".ctors and Default Settings"
	
	''' <summary>
	''' Creates an unsaved record in a fixed order: the schema first, then the values from
	''' SetDefaults, then MarkNew so that a later Save inserts a row rather than updating one.
	''' </summary>
	Public Sub New()
		SetSQLProps()
		InitSetDefaults()
		MarkNew()
	End Sub
		
	''' <summary>
	''' When useDatabaseDefaults is True, ForceDefaults runs instead of SetDefaults. When it is
	''' False, neither default routine runs. Either way the instance is marked new.
	''' </summary>
	Public Sub New(ByVal useDatabaseDefaults As Boolean)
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
	''' Loads an existing row by its primary key value. SetSQLProps runs first so the schema is in
	''' place before LoadByKey uses it, and the defaults are applied before the loaded values
	''' arrive.
	''' </summary>
	Public Sub New(ByVal keyID As Object)
		SetSQLProps()
		InitSetDefaults()
		LoadByKey(keyID)
	End Sub
		 
	''' <summary>
	''' Loads the row whose columnName column equals columnValue. Pass one of the stored names held
	''' in Columns, such as Columns.Tempo, because these use the database spelling.
	''' </summary>
	Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
		SetSQLProps()
		InitSetDefaults()
		LoadByParam(columnName,columnValue)
	End Sub
	
	''' <summary>
	''' The constructors and the Schema property all go through this method, so the table
	''' description is built in one place only.
	''' </summary>
	Protected Shared Sub SetSQLProps()
		GetTableSchema()
	End Sub
		
	#End Region
	
	#Region "Schema and Query Accessor"
	''' <summary>
	''' Builds the schema on first access if BaseSchema is still Nothing. This lets shared callers
	''' such as CreateQuery and the typed column properties work without anyone constructing an
	''' instance first.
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
	''' The body runs only while IsSchemaInitialized is False, so later constructor calls reuse the
	''' existing schema instead of rebuilding it. Columns are added in a fixed order that the typed
	''' column properties depend on: index 0 is PK_ApagouFaltaAluno and index 11 is ModifiedBy.
	''' </summary>
	Private Shared Sub GetTableSchema()		
		If Not IsSchemaInitialized Then
			'Schema declaration
			Dim schemaTable As TableSchema.Table = New TableSchema.Table("D_ApagouFaltaAluno", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
			schemaTable.Columns = New TableSchema.TableColumnCollection()
			schemaTable.SchemaName = "dbo"
			' The key is an auto-incremented Int32 and is the only column marked non-nullable;
			' every column added after it allows NULL.
			Dim colvarPkApagouFaltaAluno As New TableSchema.TableColumn(schemaTable)
			colvarPkApagouFaltaAluno.ColumnName = "PK_ApagouFaltaAluno"
			colvarPkApagouFaltaAluno.DataType = DbType.Int32
			colvarPkApagouFaltaAluno.MaxLength = 0
			colvarPkApagouFaltaAluno.AutoIncrement = True
			colvarPkApagouFaltaAluno.IsNullable = False
			colvarPkApagouFaltaAluno.IsPrimaryKey = True
			colvarPkApagouFaltaAluno.IsForeignKey = False
			colvarPkApagouFaltaAluno.IsReadOnly = False
			schemaTable.Columns.Add(colvarPkApagouFaltaAluno)
			
			Dim colvarFkLinhaMatriculaFalta As New TableSchema.TableColumn(schemaTable)
			colvarFkLinhaMatriculaFalta.ColumnName = "FK_LinhaMatriculaFalta"
			colvarFkLinhaMatriculaFalta.DataType = DbType.Int32
			colvarFkLinhaMatriculaFalta.MaxLength = 0
			colvarFkLinhaMatriculaFalta.AutoIncrement = False
			colvarFkLinhaMatriculaFalta.IsNullable = True
			colvarFkLinhaMatriculaFalta.IsPrimaryKey = False
			colvarFkLinhaMatriculaFalta.IsForeignKey = False
			colvarFkLinhaMatriculaFalta.IsReadOnly = False
			schemaTable.Columns.Add(colvarFkLinhaMatriculaFalta)
			
			Dim colvarFkTempoTipoFalta As New TableSchema.TableColumn(schemaTable)
			colvarFkTempoTipoFalta.ColumnName = "FK_TempoTipoFalta"
			colvarFkTempoTipoFalta.DataType = DbType.Int32
			colvarFkTempoTipoFalta.MaxLength = 0
			colvarFkTempoTipoFalta.AutoIncrement = False
			colvarFkTempoTipoFalta.IsNullable = True
			colvarFkTempoTipoFalta.IsPrimaryKey = False
			colvarFkTempoTipoFalta.IsForeignKey = False
			colvarFkTempoTipoFalta.IsReadOnly = False
			schemaTable.Columns.Add(colvarFkTempoTipoFalta)
			
			Dim colvarFkTipoFalta As New TableSchema.TableColumn(schemaTable)
			colvarFkTipoFalta.ColumnName = "FK_TipoFalta"
			colvarFkTipoFalta.DataType = DbType.Int32
			colvarFkTipoFalta.MaxLength = 0
			colvarFkTipoFalta.AutoIncrement = False
			colvarFkTipoFalta.IsNullable = True
			colvarFkTipoFalta.IsPrimaryKey = False
			colvarFkTipoFalta.IsForeignKey = False
			colvarFkTipoFalta.IsReadOnly = False
			schemaTable.Columns.Add(colvarFkTipoFalta)
			
			Dim colvarTempo As New TableSchema.TableColumn(schemaTable)
			colvarTempo.ColumnName = "Tempo"
			colvarTempo.DataType = DbType.Int32
			colvarTempo.MaxLength = 0
			colvarTempo.AutoIncrement = False
			colvarTempo.IsNullable = True
			colvarTempo.IsPrimaryKey = False
			colvarTempo.IsForeignKey = False
			colvarTempo.IsReadOnly = False
			schemaTable.Columns.Add(colvarTempo)
			
			Dim colvarFkLinhaMatricula As New TableSchema.TableColumn(schemaTable)
			colvarFkLinhaMatricula.ColumnName = "FK_LinhaMatricula"
			colvarFkLinhaMatricula.DataType = DbType.Int32
			colvarFkLinhaMatricula.MaxLength = 0
			colvarFkLinhaMatricula.AutoIncrement = False
			colvarFkLinhaMatricula.IsNullable = True
			colvarFkLinhaMatricula.IsPrimaryKey = False
			colvarFkLinhaMatricula.IsForeignKey = False
			colvarFkLinhaMatricula.IsReadOnly = False
			schemaTable.Columns.Add(colvarFkLinhaMatricula)
			
			' DataFalta, CreatedOn and ModifiedOn are the three DateTime columns; their property
			' getters substitute a fixed fallback date when the stored value is NULL.
			Dim colvarDataFalta As New TableSchema.TableColumn(schemaTable)
			colvarDataFalta.ColumnName = "DataFalta"
			colvarDataFalta.DataType = DbType.DateTime
			colvarDataFalta.MaxLength = 0
			colvarDataFalta.AutoIncrement = False
			colvarDataFalta.IsNullable = True
			colvarDataFalta.IsPrimaryKey = False
			colvarDataFalta.IsForeignKey = False
			colvarDataFalta.IsReadOnly = False
			schemaTable.Columns.Add(colvarDataFalta)
			
			' AnsiString with MaxLength 255 describes a non-Unicode text column. CreatedBy and
			' ModifiedBy below use the same type with a limit of 50.
			Dim colvarTipoPrograma As New TableSchema.TableColumn(schemaTable)
			colvarTipoPrograma.ColumnName = "TipoPrograma"
			colvarTipoPrograma.DataType = DbType.AnsiString
			colvarTipoPrograma.MaxLength = 255
			colvarTipoPrograma.AutoIncrement = False
			colvarTipoPrograma.IsNullable = True
			colvarTipoPrograma.IsPrimaryKey = False
			colvarTipoPrograma.IsForeignKey = False
			colvarTipoPrograma.IsReadOnly = False
			schemaTable.Columns.Add(colvarTipoPrograma)
			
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
			
			' BaseSchema is assigned before the provider registration, so from here on Schema
			' returns this table without rebuilding it.
			BaseSchema = schemaTable
			'add this schema to the provider
			'so we can query it later
			DataService.Providers("SubSonicProviderTelsaTra").AddSchema("D_ApagouFaltaAluno",schemaTable)
		End If
	End Sub
	
	''' <summary>
	''' Starts a query against D_ApagouFaltaAluno from the shared schema, which is built first if
	''' needed.
	''' </summary>
	Public Shared Function CreateQuery() As Query
		Return New Query(Schema)
	End Function
	
	#End Region
	
	#Region "Props"
	''' <summary>
	''' Read as a plain Integer with no NULL handling, because the key column is the one
	''' non-nullable column.
	''' </summary>
	<XmlAttribute("Pk_ApagouFaltaAluno")> _
	Public Property Pk_ApagouFaltaAluno() As Integer
		Get
			Return GetColumnValue(Of Integer)(Columns.Pk_ApagouFaltaAluno)
		End Get
		Set(ByVal value As Integer)
			SetColumnValue(Columns.Pk_ApagouFaltaAluno, value)
		End Set
	End Property
	
	''' <summary>
	''' Returns 0 when the column holds NULL, so a stored 0 and a NULL look the same through this
	''' property; Fk_LinhaMatriculaFaltaHasValue tells them apart. The same pattern repeats for each
	''' nullable Integer column below.
	''' </summary>
	<XmlAttribute("Fk_LinhaMatriculaFalta")> _
	Public Property Fk_LinhaMatriculaFalta() As Integer
		Get
			Dim tmpval As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_LinhaMatriculaFalta)
			If tmpval Is Nothing Then
				Return 0
			else
				Return tmpval.Value
			end if
		End Get
		Set(ByVal value As Integer)
			SetColumnValue(Columns.Fk_LinhaMatriculaFalta, value)
		End Set
	End Property
	
	''' <summary>
	''' Setting False writes NULL. Setting True acts only when the column is currently NULL, and
	''' then writes 0; an existing value is kept. Example: on a row with NULL, this reads False and
	''' Fk_LinhaMatriculaFalta reads 0. After this is set to True, both the stored value and the
	''' property read 0, and this reads True.
	''' </summary>
	<XmlIgnore()> _
	Public Property Fk_LinhaMatriculaFaltaHasValue() As Boolean
		Get
			If Not GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_LinhaMatriculaFalta) Is Nothing Then
				Return True
			Else
				return False
			End If
		End Get
        Set(ByVal value As Boolean)
            Dim col = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_LinhaMatriculaFalta)
            If Not value Then
                SetColumnValue(Columns.Fk_LinhaMatriculaFalta, Nothing)
            ElseIf value And col Is Nothing Then
                SetColumnValue(Columns.Fk_LinhaMatriculaFalta, 0)
            End If
        End Set
	End Property
	
	''' <summary>
	''' Same NULL-to-0 reading as Fk_LinhaMatriculaFalta, paired with Fk_TempoTipoFaltaHasValue.
	''' </summary>
	<XmlAttribute("Fk_TempoTipoFalta")> _
	Public Property Fk_TempoTipoFalta() As Integer
		Get
			Dim tmpval As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_TempoTipoFalta)
			If tmpval Is Nothing Then
				Return 0
			else
				Return tmpval.Value
			end if
		End Get
		Set(ByVal value As Integer)
			SetColumnValue(Columns.Fk_TempoTipoFalta, value)
		End Set
	End Property
	
	''' <summary>
	''' Setting False clears the column to NULL, and setting True fills a NULL with 0, matching
	''' Fk_LinhaMatriculaFaltaHasValue.
	''' </summary>
	<XmlIgnore()> _
	Public Property Fk_TempoTipoFaltaHasValue() As Boolean
		Get
			If Not GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_TempoTipoFalta) Is Nothing Then
				Return True
			Else
				return False
			End If
		End Get
        Set(ByVal value As Boolean)
            Dim col = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_TempoTipoFalta)
            If Not value Then
                SetColumnValue(Columns.Fk_TempoTipoFalta, Nothing)
            ElseIf value And col Is Nothing Then
                SetColumnValue(Columns.Fk_TempoTipoFalta, 0)
            End If
        End Set
	End Property
	
	''' <summary>
	''' Returns 0 for NULL; use Fk_TipoFaltaHasValue to tell a stored 0 from a missing value.
	''' </summary>
	<XmlAttribute("Fk_TipoFalta")> _
	Public Property Fk_TipoFalta() As Integer
		Get
			Dim tmpval As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_TipoFalta)
			If tmpval Is Nothing Then
				Return 0
			else
				Return tmpval.Value
			end if
		End Get
		Set(ByVal value As Integer)
			SetColumnValue(Columns.Fk_TipoFalta, value)
		End Set
	End Property
	
	<XmlIgnore()> _
	Public Property Fk_TipoFaltaHasValue() As Boolean
		Get
			If Not GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_TipoFalta) Is Nothing Then
				Return True
			Else
				return False
			End If
		End Get
        Set(ByVal value As Boolean)
            Dim col = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_TipoFalta)
            If Not value Then
                SetColumnValue(Columns.Fk_TipoFalta, Nothing)
            ElseIf value And col Is Nothing Then
                SetColumnValue(Columns.Fk_TipoFalta, 0)
            End If
        End Set
	End Property
	
	''' <summary>
	''' A NULL Tempo reads as 0, so code that treats 0 as a real amount should check TempoHasValue
	''' first.
	''' </summary>
	<XmlAttribute("Tempo")> _
	Public Property Tempo() As Integer
		Get
			Dim tmpval As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Tempo)
			If tmpval Is Nothing Then
				Return 0
			else
				Return tmpval.Value
			end if
		End Get
		Set(ByVal value As Integer)
			SetColumnValue(Columns.Tempo, value)
		End Set
	End Property
	
	''' <summary>
	''' Example: on a row with NULL Tempo, setting this to True stores 0. Setting it to True again
	''' leaves the 0, or any other existing value, untouched.
	''' </summary>
	<XmlIgnore()> _
	Public Property TempoHasValue() As Boolean
		Get
			If Not GetColumnValue(Of Nullable(Of Integer))(Columns.Tempo) Is Nothing Then
				Return True
			Else
				return False
			End If
		End Get
        Set(ByVal value As Boolean)
            Dim col = GetColumnValue(Of Nullable(Of Integer))(Columns.Tempo)
            If Not value Then
                SetColumnValue(Columns.Tempo, Nothing)
            ElseIf value And col Is Nothing Then
                SetColumnValue(Columns.Tempo, 0)
            End If
        End Set
	End Property
	
	''' <summary>
	''' Returns 0 for NULL, like the other nullable Integer columns; Fk_LinhaMatriculaHasValue gives
	''' the NULL state.
	''' </summary>
	<XmlAttribute("Fk_LinhaMatricula")> _
	Public Property Fk_LinhaMatricula() As Integer
		Get
			Dim tmpval As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_LinhaMatricula)
			If tmpval Is Nothing Then
				Return 0
			else
				Return tmpval.Value
			end if
		End Get
		Set(ByVal value As Integer)
			SetColumnValue(Columns.Fk_LinhaMatricula, value)
		End Set
	End Property
	
	<XmlIgnore()> _
	Public Property Fk_LinhaMatriculaHasValue() As Boolean
		Get
			If Not GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_LinhaMatricula) Is Nothing Then
				Return True
			Else
				return False
			End If
		End Get
        Set(ByVal value As Boolean)
            Dim col = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_LinhaMatricula)
            If Not value Then
                SetColumnValue(Columns.Fk_LinhaMatricula, Nothing)
            ElseIf value And col Is Nothing Then
                SetColumnValue(Columns.Fk_LinhaMatricula, 0)
            End If
        End Set
	End Property
	
	''' <summary>
	''' For the DateTime columns, the NULL fallback is a fixed early DateTime literal rather than
	''' DateTime.MinValue, so callers comparing against MinValue will not detect a missing date.
	''' </summary>
	<XmlAttribute("DataFalta")> _
	Public Property DataFalta() As DateTime
		Get
			Dim tmpval As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.DataFalta)
			If tmpval Is Nothing Then
				Return New DateTime(1900,1,1)
			else
				Return tmpval.Value
			end if
		End Get
		Set(ByVal value As DateTime)
			SetColumnValue(Columns.DataFalta, value)
		End Set
	End Property
	
	''' <summary>
	''' Setting True on a NULL date stores the same fallback literal the getter returns. DataFalta
	''' therefore reads the same before and after, but this property changes from False to True.
	''' </summary>
	<XmlIgnore()> _
	Public Property DataFaltaHasValue() As Boolean
		Get
			If Not GetColumnValue(Of Nullable(Of DateTime))(Columns.DataFalta) Is Nothing Then
				Return True
			Else
				return False
			End If
		End Get
        Set(ByVal value As Boolean)
            Dim col = GetColumnValue(Of Nullable(Of DateTime))(Columns.DataFalta)
            If Not value Then
                SetColumnValue(Columns.DataFalta, Nothing)
            ElseIf value And col Is Nothing Then
                SetColumnValue(Columns.DataFalta, New DateTime(1900, 1, 1))
            End If
        End Set
	End Property
	
	''' <summary>
	''' The string columns have no fallback value and no HasValue companion: the getter returns
	''' whatever GetColumnValue(Of String) gives for the column, and the setter stores the string as
	''' passed.
	''' </summary>
	<XmlAttribute("TipoPrograma")> _
	Public Property TipoPrograma() As String
		Get
			Return GetColumnValue(Of String)(Columns.TipoPrograma)
		End Get
		Set(ByVal value As String)
			SetColumnValue(Columns.TipoPrograma, value)
		End Set
	End Property
	
	''' <summary>
	''' Read with the same fixed fallback as DataFalta when the column is NULL; CreatedOnHasValue
	''' gives the NULL state.
	''' </summary>
	<XmlAttribute("CreatedOn")> _
	Public Property CreatedOn() As DateTime
		Get
			Dim tmpval As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn)
			If tmpval Is Nothing Then
				Return New DateTime(1900,1,1)
			else
				Return tmpval.Value
			end if
		End Get
		Set(ByVal value As DateTime)
			SetColumnValue(Columns.CreatedOn, value)
		End Set
	End Property
	
	<XmlIgnore()> _
	Public Property CreatedOnHasValue() As Boolean
		Get
			If Not GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn) Is Nothing Then
				Return True
			Else
				return False
			End If
		End Get
        Set(ByVal value As Boolean)
            Dim col = GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn)
            If Not value Then
                SetColumnValue(Columns.CreatedOn, Nothing)
            ElseIf value And col Is Nothing Then
                SetColumnValue(Columns.CreatedOn, New DateTime(1900, 1, 1))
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
	
	''' <summary>
	''' Uses the same NULL fallback as CreatedOn. ModifiedOnHasValue reports the NULL state and can
	''' force it.
	''' </summary>
	<XmlAttribute("ModifiedOn")> _
	Public Property ModifiedOn() As DateTime
		Get
			Dim tmpval As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn)
			If tmpval Is Nothing Then
				Return New DateTime(1900,1,1)
			else
				Return tmpval.Value
			end if
		End Get
		Set(ByVal value As DateTime)
			SetColumnValue(Columns.ModifiedOn, value)
		End Set
	End Property
	
	<XmlIgnore()> _
	Public Property ModifiedOnHasValue() As Boolean
		Get
			If Not GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn) Is Nothing Then
				Return True
			Else
				return False
			End If
		End Get
        Set(ByVal value As Boolean)
            Dim col = GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn)
            If Not value Then
                SetColumnValue(Columns.ModifiedOn, Nothing)
            ElseIf value And col Is Nothing Then
                SetColumnValue(Columns.ModifiedOn, New DateTime(1900, 1, 1))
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
	
	#End Region
	
	#Region "ObjectDataSource support"
	
	''' <summary>
	''' Inserts a record, can be used with the Object Data Source
	''' </summary>
	Public Shared Sub Insert(ByVal varFk_LinhaMatriculaFalta As Integer, ByVal varFk_TempoTipoFalta As Integer, ByVal varFk_TipoFalta As Integer, ByVal varTempo As Integer, ByVal varFk_LinhaMatricula As Integer, ByVal varDataFalta As DateTime, ByVal varTipoPrograma As String, ByVal varCreatedOn As DateTime, ByVal varCreatedBy As String, ByVal varModifiedOn As DateTime, ByVal varModifiedBy As String)
		' Each parameter except the strings is a non-nullable type, so every Integer and DateTime
		' column is written with a concrete value; passing 0 stores 0, not NULL. The key is never
		' set here and is left to the auto-increment column.
		Dim item As ApagouFaltaAluno = New ApagouFaltaAluno()
		item.Fk_LinhaMatriculaFalta = varFk_LinhaMatriculaFalta
		item.Fk_TempoTipoFalta = varFk_TempoTipoFalta
		item.Fk_TipoFalta = varFk_TipoFalta
		item.Tempo = varTempo
		item.Fk_LinhaMatricula = varFk_LinhaMatricula
		item.DataFalta = varDataFalta
		item.TipoPrograma = varTipoPrograma
		item.CreatedOn = varCreatedOn
		item.CreatedBy = varCreatedBy
		item.ModifiedOn = varModifiedOn
		item.ModifiedBy = varModifiedBy
		' Inside an HTTP request, the request user's name is passed to Save. Otherwise the current
		' thread principal's name is used.
		If System.Web.HttpContext.Current IsNot Nothing Then
			item.Save(System.Web.HttpContext.Current.User.Identity.Name)
		Else
			item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
		End If
	End Sub
	
	''' <summary>
	''' Updates a record, can be used with the Object Data Source
	''' </summary>
	Public Shared Sub Update(ByVal varPk_ApagouFaltaAluno As Integer, ByVal varFk_LinhaMatriculaFalta As Integer, ByVal varFk_TempoTipoFalta As Integer, ByVal varFk_TipoFalta As Integer, ByVal varTempo As Integer, ByVal varFk_LinhaMatricula As Integer, ByVal varDataFalta As DateTime, ByVal varTipoPrograma As String, ByVal varCreatedOn As DateTime, ByVal varCreatedBy As String, ByVal varModifiedOn As DateTime, ByVal varModifiedBy As String)
		' Builds a fresh instance that is never loaded from the database and overwrites every
		' column with the arguments. The stored row is not read first, so each column ends up
		' exactly as passed, including CreatedOn and CreatedBy.
		Dim item As ApagouFaltaAluno = New ApagouFaltaAluno()
		item.Pk_ApagouFaltaAluno = varPk_ApagouFaltaAluno
		item.Fk_LinhaMatriculaFalta = varFk_LinhaMatriculaFalta
		item.Fk_TempoTipoFalta = varFk_TempoTipoFalta
		item.Fk_TipoFalta = varFk_TipoFalta
		item.Tempo = varTempo
		item.Fk_LinhaMatricula = varFk_LinhaMatricula
		item.DataFalta = varDataFalta
		item.TipoPrograma = varTipoPrograma
		item.CreatedOn = varCreatedOn
		item.CreatedBy = varCreatedBy
		item.ModifiedOn = varModifiedOn
		item.ModifiedBy = varModifiedBy
		' Marks the instance as an existing row, undoing the MarkNew from the constructor. Save
		' then updates the row identified by varPk_ApagouFaltaAluno instead of inserting a new
		' one.
		item.IsNew = False
		If System.Web.HttpContext.Current IsNot Nothing Then
			' Chooses the saving user's name the same way as Insert: the HTTP request user when
			' inside a request, otherwise the thread principal.
			item.Save(System.Web.HttpContext.Current.User.Identity.Name)
		Else
			item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
		End If
	End Sub
	
	#End Region
	
	#Region "Typed Columns"
	
	
	''' <summary>
	''' These accessors return columns by position, so they depend on the order used in
	''' GetTableSchema. Inserting or reordering a column there shifts every index from that point
	''' on.
	''' </summary>
	Public Shared ReadOnly Property Pk_ApagouFaltaAlunoColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(0)
		End Get
	End Property
	
	Public Shared ReadOnly Property Fk_LinhaMatriculaFaltaColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(1)
		End Get
	End Property
	
	Public Shared ReadOnly Property Fk_TempoTipoFaltaColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(2)
		End Get
	End Property
	
	Public Shared ReadOnly Property Fk_TipoFaltaColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(3)
		End Get
	End Property
	
	Public Shared ReadOnly Property TempoColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(4)
		End Get
	End Property
	
	Public Shared ReadOnly Property Fk_LinhaMatriculaColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(5)
		End Get
	End Property
	
	Public Shared ReadOnly Property DataFaltaColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(6)
		End Get
	End Property
	
	Public Shared ReadOnly Property TipoProgramaColumn() As TableSchema.TableColumn
		Get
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
	
	#End Region
	
	#Region "Columns Struct"
	''' <summary>
	''' Holds the stored column names that the properties pass to GetColumnValue and SetColumnValue.
	''' The casing follows the database, for example PK_ApagouFaltaAluno here against the property
	''' name Pk_ApagouFaltaAluno.
	''' </summary>
	Public Structure Columns
		 
		 Dim x As Integer
		 Public Shared Pk_ApagouFaltaAluno As String = "PK_ApagouFaltaAluno"
		 Public Shared Fk_LinhaMatriculaFalta As String = "FK_LinhaMatriculaFalta"
		 Public Shared Fk_TempoTipoFalta As String = "FK_TempoTipoFalta"
		 Public Shared Fk_TipoFalta As String = "FK_TipoFalta"
		 Public Shared Tempo As String = "Tempo"
		 Public Shared Fk_LinhaMatricula As String = "FK_LinhaMatricula"
		 Public Shared DataFalta As String = "DataFalta"
		 Public Shared TipoPrograma As String = "TipoPrograma"
		 Public Shared CreatedOn As String = "CreatedOn"
		 Public Shared CreatedBy As String = "CreatedBy"
		 Public Shared ModifiedOn As String = "ModifiedOn"
		 Public Shared ModifiedBy As String = "ModifiedBy"
			
	End Structure
	#End Region
	
End Class
End Namespace
