' Maps one row of the dbo table D_HabilitacoesRecorrente to an object through the SubSonic
' ActiveRecord base class, reaching the database through the provider named
' SubSonicProviderTelsaTra. The first constructor or Schema access builds the column schema once,
' stores it in the shared BaseSchema and registers it with the provider, so queries and saves can
' resolve the table by name. Typed properties read and write values kept by the base class, keyed
' by the names in the Columns structure. Nullable value columns map NULL to a fixed sentinel, and
' a companion HasValue flag exposes the real null state. The shared Insert and Update methods
' build a record from flat arguments and save it under the current user name.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports SubSonic
Imports SubSonic.Utilities
Imports System.Xml.Serialization

Namespace DAL
	''' <summary>
	''' ActiveRecord class for the D_HabilitacoesRecorrente table.
	''' </summary>
	<Serializable()> _
	Public Class HabilitacoesRecorrente
		Inherits ActiveRecord(Of HabilitacoesRecorrente)
		#Region ".ctors and Default Settings"

		''' <summary>
		''' Creates an empty record for insertion. The schema is loaded first so that defaults and
		''' later column access have column definitions to work against.
		''' </summary>
		Public Sub New()
			SetSQLProps()
			InitSetDefaults()
			' Marks the record as new, so a later Save inserts a row rather than updating one.
			MarkNew()
		End Sub

		''' <summary>
		''' Creates a new record and lets the caller choose the defaults. With True, ForceDefaults
		''' applies the database defaults; with False, no defaults are applied at all, because
		''' SetDefaults is not called on this path either.
		''' </summary>
		Public Sub New(ByVal useDatabaseDefaults As Boolean)
			SetSQLProps()
			If useDatabaseDefaults Then
				ForceDefaults()
			End If
			MarkNew()
		End Sub

		''' <summary>
		''' Wraps SetDefaults so the constructors share one call point for applying default column
		''' values.
		''' </summary>
		Private Sub InitSetDefaults()
			SetDefaults()
		End Sub

		''' <summary>
		''' Loads an existing row whose primary key equals keyID. Unlike the other constructors,
		''' this one does not call MarkNew, so the object reflects the loaded row.
		''' </summary>
		Public Sub New(ByVal keyID As Object)
			SetSQLProps()
			InitSetDefaults()
			' Defaults are set before loading, so any column the load fills in replaces its
			' default value.
			LoadByKey(keyID)
		End Sub

		''' <summary>
		''' Loads a row by matching columnName against columnValue; the Columns structure supplies
		''' valid names for columnName.
		''' </summary>
		Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
			SetSQLProps()
			InitSetDefaults()
			LoadByParam(columnName,columnValue)
		End Sub

		#End Region

		#Region "Schema and Query Accessor"

		''' <summary>
		''' Ensures the shared table schema exists before any instance touches column values; every
		''' constructor calls it first.
		''' </summary>
		Protected Shared Sub SetSQLProps()
			GetTableSchema()
		End Sub

		''' <summary>
		''' Lazily returns the shared schema, building it on first access. Static callers such as
		''' CreateQuery and the column accessors can therefore use it before any instance has been
		''' created.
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
		''' Builds the table definition once per process and publishes it. The order in which
		''' columns are added fixes their indexes, and the column accessor properties further down
		''' depend on those indexes.
		''' </summary>
		Private Shared Sub GetTableSchema()
			' Guard so that repeated constructor calls do not rebuild the schema or register it
			' twice with the provider.
			If Not IsSchemaInitialized Then
				'Schema declaration
				Dim schema As New TableSchema.Table("D_HabilitacoesRecorrente", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
				' Starts an empty collection. Each Columns.Add below appends at the next index, so
				' PK_HabilitacoesRecorrente becomes index 0 and Data becomes index 14.
				schema.Columns = New TableSchema.TableColumnCollection()
				schema.SchemaName = "dbo"
				'columns

				Dim colvarPk_HabilitacoesRecorrente As New TableSchema.TableColumn(schema)
				' Primary key, at index 0. It is the only column declared non-nullable.
				colvarPk_HabilitacoesRecorrente.ColumnName = "PK_HabilitacoesRecorrente"
				colvarPk_HabilitacoesRecorrente.DataType = DbType.Int32
				colvarPk_HabilitacoesRecorrente.MaxLength = 0
				' AutoIncrement means the database assigns the key on insert, which is why Insert
				' never sets Pk_HabilitacoesRecorrente.
				colvarPk_HabilitacoesRecorrente.AutoIncrement = True
				colvarPk_HabilitacoesRecorrente.IsNullable = False
				colvarPk_HabilitacoesRecorrente.IsPrimaryKey = True
				colvarPk_HabilitacoesRecorrente.IsForeignKey = False
				colvarPk_HabilitacoesRecorrente.IsReadOnly = False
				schema.Columns.Add(colvarPk_HabilitacoesRecorrente)

				' Integer reference to a course, at index 1. It is nullable, and the schema does
				' not flag it as a foreign key.
				Dim colvarFk_Curso As New TableSchema.TableColumn(schema)
				colvarFk_Curso.ColumnName = "FK_Curso"
				colvarFk_Curso.DataType = DbType.Int32
				colvarFk_Curso.MaxLength = 0
				colvarFk_Curso.AutoIncrement = False
				colvarFk_Curso.IsNullable = True
				colvarFk_Curso.IsPrimaryKey = False
				colvarFk_Curso.IsForeignKey = False
				colvarFk_Curso.IsReadOnly = False
				schema.Columns.Add(colvarFk_Curso)

				Dim colvarFk_Aluno As New TableSchema.TableColumn(schema)
				colvarFk_Aluno.ColumnName = "FK_Aluno"
				colvarFk_Aluno.DataType = DbType.Int32
				colvarFk_Aluno.MaxLength = 0
				colvarFk_Aluno.AutoIncrement = False
				colvarFk_Aluno.IsNullable = True
				colvarFk_Aluno.IsPrimaryKey = False
				colvarFk_Aluno.IsForeignKey = False
				colvarFk_Aluno.IsReadOnly = False
				schema.Columns.Add(colvarFk_Aluno)

				' MediaCurso is a floating-point column at index 3. MaxLength is 0 here, as on
				' every non-string column.
				Dim colvarMediaCurso As New TableSchema.TableColumn(schema)
				colvarMediaCurso.ColumnName = "MediaCurso"
				colvarMediaCurso.DataType = DbType.Double
				colvarMediaCurso.MaxLength = 0
				colvarMediaCurso.AutoIncrement = False
				colvarMediaCurso.IsNullable = True
				colvarMediaCurso.IsPrimaryKey = False
				colvarMediaCurso.IsForeignKey = False
				colvarMediaCurso.IsReadOnly = False
				schema.Columns.Add(colvarMediaCurso)

				Dim colvarDataCartaCurso As New TableSchema.TableColumn(schema)
				colvarDataCartaCurso.ColumnName = "DataCartaCurso"
				colvarDataCartaCurso.DataType = DbType.DateTime
				colvarDataCartaCurso.MaxLength = 0
				colvarDataCartaCurso.AutoIncrement = False
				colvarDataCartaCurso.IsNullable = True
				colvarDataCartaCurso.IsPrimaryKey = False
				colvarDataCartaCurso.IsForeignKey = False
				colvarDataCartaCurso.IsReadOnly = False
				schema.Columns.Add(colvarDataCartaCurso)

				Dim colvarMediaAcessoES As New TableSchema.TableColumn(schema)
				colvarMediaAcessoES.ColumnName = "MediaAcessoES"
				colvarMediaAcessoES.DataType = DbType.Double
				colvarMediaAcessoES.MaxLength = 0
				colvarMediaAcessoES.AutoIncrement = False
				colvarMediaAcessoES.IsNullable = True
				colvarMediaAcessoES.IsPrimaryKey = False
				colvarMediaAcessoES.IsForeignKey = False
				colvarMediaAcessoES.IsReadOnly = False
				schema.Columns.Add(colvarMediaAcessoES)

				Dim colvarTermoLivro As New TableSchema.TableColumn(schema)
				colvarTermoLivro.ColumnName = "TermoLivro"
				colvarTermoLivro.DataType = DbType.Int32
				colvarTermoLivro.MaxLength = 0
				colvarTermoLivro.AutoIncrement = False
				colvarTermoLivro.IsNullable = True
				colvarTermoLivro.IsPrimaryKey = False
				colvarTermoLivro.IsForeignKey = False
				colvarTermoLivro.IsReadOnly = False
				schema.Columns.Add(colvarTermoLivro)

				Dim colvarTermoFolha As New TableSchema.TableColumn(schema)
				colvarTermoFolha.ColumnName = "TermoFolha"
				colvarTermoFolha.DataType = DbType.Int32
				colvarTermoFolha.MaxLength = 0
				colvarTermoFolha.AutoIncrement = False
				colvarTermoFolha.IsNullable = True
				colvarTermoFolha.IsPrimaryKey = False
				colvarTermoFolha.IsForeignKey = False
				colvarTermoFolha.IsReadOnly = False
				schema.Columns.Add(colvarTermoFolha)

				' First of the string columns, at index 8. AnsiString maps to a non-Unicode string
				' type, and 250 is its declared maximum length.
				Dim colvarAnoLectivoConclusao As New TableSchema.TableColumn(schema)
				colvarAnoLectivoConclusao.ColumnName = "AnoLectivoConclusao"
				colvarAnoLectivoConclusao.DataType = DbType.AnsiString
				colvarAnoLectivoConclusao.MaxLength = 250
				colvarAnoLectivoConclusao.AutoIncrement = False
				colvarAnoLectivoConclusao.IsNullable = True
				colvarAnoLectivoConclusao.IsPrimaryKey = False
				colvarAnoLectivoConclusao.IsForeignKey = False
				colvarAnoLectivoConclusao.IsReadOnly = False
				schema.Columns.Add(colvarAnoLectivoConclusao)

				' NomeCurso allows up to 500 characters, the widest text column in this table.
				Dim colvarNomeCurso As New TableSchema.TableColumn(schema)
				colvarNomeCurso.ColumnName = "NomeCurso"
				colvarNomeCurso.DataType = DbType.AnsiString
				colvarNomeCurso.MaxLength = 500
				colvarNomeCurso.AutoIncrement = False
				colvarNomeCurso.IsNullable = True
				colvarNomeCurso.IsPrimaryKey = False
				colvarNomeCurso.IsForeignKey = False
				colvarNomeCurso.IsReadOnly = False
				schema.Columns.Add(colvarNomeCurso)

				' Indexes 10 to 13 hold the creation and modification stamps: two DateTime columns
				' and two 50-character name columns.
				Dim colvarCreatedOn As New TableSchema.TableColumn(schema)
				colvarCreatedOn.ColumnName = "CreatedOn"
				colvarCreatedOn.DataType = DbType.DateTime
				colvarCreatedOn.MaxLength = 0
				colvarCreatedOn.AutoIncrement = False
				colvarCreatedOn.IsNullable = True
				colvarCreatedOn.IsPrimaryKey = False
				colvarCreatedOn.IsForeignKey = False
				colvarCreatedOn.IsReadOnly = False
				schema.Columns.Add(colvarCreatedOn)

				Dim colvarCreatedBy As New TableSchema.TableColumn(schema)
				colvarCreatedBy.ColumnName = "CreatedBy"
				colvarCreatedBy.DataType = DbType.AnsiString
				colvarCreatedBy.MaxLength = 50
				colvarCreatedBy.AutoIncrement = False
				colvarCreatedBy.IsNullable = True
				colvarCreatedBy.IsPrimaryKey = False
				colvarCreatedBy.IsForeignKey = False
				colvarCreatedBy.IsReadOnly = False
				schema.Columns.Add(colvarCreatedBy)

				Dim colvarModifiedOn As New TableSchema.TableColumn(schema)
				colvarModifiedOn.ColumnName = "ModifiedOn"
				colvarModifiedOn.DataType = DbType.DateTime
				colvarModifiedOn.MaxLength = 0
				colvarModifiedOn.AutoIncrement = False
				colvarModifiedOn.IsNullable = True
				colvarModifiedOn.IsPrimaryKey = False
				colvarModifiedOn.IsForeignKey = False
				colvarModifiedOn.IsReadOnly = False
				schema.Columns.Add(colvarModifiedOn)

				Dim colvarModifiedBy As New TableSchema.TableColumn(schema)
				colvarModifiedBy.ColumnName = "ModifiedBy"
				colvarModifiedBy.DataType = DbType.AnsiString
				colvarModifiedBy.MaxLength = 50
				colvarModifiedBy.AutoIncrement = False
				colvarModifiedBy.IsNullable = True
				colvarModifiedBy.IsPrimaryKey = False
				colvarModifiedBy.IsForeignKey = False
				colvarModifiedBy.IsReadOnly = False
				schema.Columns.Add(colvarModifiedBy)

				' Data is the last column added, so it sits at index 14, which DataColumn reads.
				Dim colvarData As New TableSchema.TableColumn(schema)
				colvarData.ColumnName = "Data"
				colvarData.DataType = DbType.DateTime
				colvarData.MaxLength = 0
				colvarData.AutoIncrement = False
				colvarData.IsNullable = True
				colvarData.IsPrimaryKey = False
				colvarData.IsForeignKey = False
				colvarData.IsReadOnly = False
				schema.Columns.Add(colvarData)

				' Publishing to BaseSchema is what makes IsSchemaInitialized true on later calls,
				' and Schema returns this value.
				BaseSchema = schema
				'add this schema to the provider
				'so we can query it later
				DataService.Providers("SubSonicProviderTelsaTra").AddSchema("D_HabilitacoesRecorrente",schema)
			End If
		End Sub

		''' <summary>
		''' Returns a query bound to this table's schema. Going through Schema guarantees the schema
		''' is built before the query uses it.
		''' </summary>
		Public Shared Function CreateQuery() As Query
			Return New Query(Schema)
		End Function

		#End Region

		#Region "Props"

		''' <summary>
		''' Primary key accessor. It reads the value straight as Integer, because the column is
		''' non-nullable and has no HasValue flag.
		''' </summary>
		<XmlAttribute("Pk_HabilitacoesRecorrente")> _
		Public Property Pk_HabilitacoesRecorrente() As Integer
			Get
				Return GetColumnValue(Of Integer)(Columns.Pk_HabilitacoesRecorrente)
			End Get
			Set (ByVal value As Integer)
				SetColumnValue(Columns.Pk_HabilitacoesRecorrente, value)
			End Set
		End Property

		''' <summary>
		''' Exposes FK_Curso as a plain Integer. A NULL in the column reads back as 0, so a stored 0
		''' and a NULL look the same here; Fk_CursoHasValue tells them apart.
		''' </summary>
		<XmlAttribute("Fk_Curso")> _
		Public Property Fk_Curso() As Integer
			Get
				' The value is fetched as Nullable(Of Integer) so that a database NULL arrives as
				' Nothing instead of failing a direct Integer conversion.
				Dim val as Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Curso)
				If val Is Nothing Then
					Return 0
				Else
					Return CType(val, Integer)
				End If
			End Get
			Set (ByVal value As Integer)
				SetColumnValue(Columns.Fk_Curso, value)
			End Set
		End Property

		''' <summary>
		''' Reports whether FK_Curso holds a value. It is XmlIgnore'd, so it is left out when the
		''' record is serialized to XML.
		''' </summary>
		<XmlIgnore()> _
		Public Property Fk_CursoHasValue() As Boolean
			Get
				Dim val as Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Curso)
				If val Is Nothing Then
					Return false
				Else
						Return true
				End If
			End Get
			Set (ByVal value As Boolean)
				' Setting False writes NULL to the column. Setting True only fills in 0 when the
				' column is currently NULL, so an existing value such as 7 stays 7.
				Dim val As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Curso)
				If value = false Then
					SetColumnValue(Columns.Fk_Curso, Nothing)
				Else If value = true And val Is Nothing Then
					SetColumnValue(Columns.Fk_Curso, 0)
				End If
			End Set
		End Property

		''' <summary>
		''' Same NULL-to-0 mapping as Fk_Curso, applied to FK_Aluno. Fk_AlunoHasValue exposes the
		''' real null state.
		''' </summary>
		<XmlAttribute("Fk_Aluno")> _
		Public Property Fk_Aluno() As Integer
			Get
				Dim val as Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Aluno)
				If val Is Nothing Then
					Return 0
				Else
					Return CType(val, Integer)
				End If
			End Get
			Set (ByVal value As Integer)
				SetColumnValue(Columns.Fk_Aluno, value)
			End Set
		End Property

		<XmlIgnore()> _
		Public Property Fk_AlunoHasValue() As Boolean
			Get
				Dim val as Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Aluno)
				If val Is Nothing Then
					Return false
				Else
						Return true
				End If
			End Get
			Set (ByVal value As Boolean)
				Dim val As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Aluno)
				If value = false Then
					SetColumnValue(Columns.Fk_Aluno, Nothing)
				Else If value = true And val Is Nothing Then
					SetColumnValue(Columns.Fk_Aluno, 0)
				End If
			End Set
		End Property

		''' <summary>
		''' A NULL MediaCurso reads as 0.0. Because 0.0 can also be a real stored value, check
		''' MediaCursoHasValue before treating it as an actual grade.
		''' </summary>
		<XmlAttribute("MediaCurso")> _
		Public Property MediaCurso() As Double
			Get
				Dim val as Nullable(Of Double) = GetColumnValue(Of Nullable(Of Double))(Columns.MediaCurso)
				If val Is Nothing Then
					Return 0
				Else
					Return CType(val, Double)
				End If
			End Get
			Set (ByVal value As Double)
				SetColumnValue(Columns.MediaCurso, value)
			End Set
		End Property

		<XmlIgnore()> _
		Public Property MediaCursoHasValue() As Boolean
			Get
				Dim val as Nullable(Of Double) = GetColumnValue(Of Nullable(Of Double))(Columns.MediaCurso)
				If val Is Nothing Then
					Return false
				Else
						Return true
				End If
			End Get
			Set (ByVal value As Boolean)
				' False clears the column to NULL. True on a NULL column stores 0, which then
				' counts as a real value.
				Dim val As Nullable(Of Double) = GetColumnValue(Of Nullable(Of Double))(Columns.MediaCurso)
				If value = false Then
					SetColumnValue(Columns.MediaCurso, Nothing)
				Else If value = true And val Is Nothing Then
					SetColumnValue(Columns.MediaCurso, 0)
				End If
			End Set
		End Property

		''' <summary>
		''' A NULL date reads as 1 January 1900, the sentinel used by every DateTime property in
		''' this class.
		''' </summary>
		<XmlAttribute("DataCartaCurso")> _
		Public Property DataCartaCurso() As DateTime
			Get
				Dim val as Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.DataCartaCurso)
				If val Is Nothing Then
					Return New DateTime(1900, 1, 1)
				Else
					Return CType(val, DateTime)
				End If
			End Get
			Set (ByVal value As DateTime)
				SetColumnValue(Columns.DataCartaCurso, value)
			End Set
		End Property

		<XmlIgnore()> _
		Public Property DataCartaCursoHasValue() As Boolean
			Get
				Dim val as Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.DataCartaCurso)
				If val Is Nothing Then
					Return false
				Else
						Return true
				End If
			End Get
			Set (ByVal value As Boolean)
				Dim val As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.DataCartaCurso)
				If value = false Then
					SetColumnValue(Columns.DataCartaCurso, Nothing)
				Else If value = true And val Is Nothing Then
					' Turning the flag on for a NULL date stores the 1900-01-01 sentinel itself,
					' so from then on the column is genuinely non-null.
					SetColumnValue(Columns.DataCartaCurso, New DateTime(1900, 1, 1))
				End If
			End Set
		End Property

		''' <summary>
		''' Same pattern as MediaCurso: NULL reads as 0.0, and MediaAcessoESHasValue reports the
		''' real state.
		''' </summary>
		<XmlAttribute("MediaAcessoES")> _
		Public Property MediaAcessoES() As Double
			Get
				Dim val as Nullable(Of Double) = GetColumnValue(Of Nullable(Of Double))(Columns.MediaAcessoES)
				If val Is Nothing Then
					Return 0
				Else
					Return CType(val, Double)
				End If
			End Get
			Set (ByVal value As Double)
				SetColumnValue(Columns.MediaAcessoES, value)
			End Set
		End Property

		<XmlIgnore()> _
		Public Property MediaAcessoESHasValue() As Boolean
			Get
				Dim val as Nullable(Of Double) = GetColumnValue(Of Nullable(Of Double))(Columns.MediaAcessoES)
				If val Is Nothing Then
					Return false
				Else
						Return true
				End If
			End Get
			Set (ByVal value As Boolean)
				Dim val As Nullable(Of Double) = GetColumnValue(Of Nullable(Of Double))(Columns.MediaAcessoES)
				If value = false Then
					SetColumnValue(Columns.MediaAcessoES, Nothing)
				Else If value = true And val Is Nothing Then
					SetColumnValue(Columns.MediaAcessoES, 0)
				End If
			End Set
		End Property

		''' <summary>
		''' TermoLivro and TermoFolha below follow the Integer pattern, where NULL reads as 0.
		''' </summary>
		<XmlAttribute("TermoLivro")> _
		Public Property TermoLivro() As Integer
			Get
				Dim val as Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.TermoLivro)
				If val Is Nothing Then
					Return 0
				Else
					Return CType(val, Integer)
				End If
			End Get
			Set (ByVal value As Integer)
				SetColumnValue(Columns.TermoLivro, value)
			End Set
		End Property

		<XmlIgnore()> _
		Public Property TermoLivroHasValue() As Boolean
			Get
				Dim val as Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.TermoLivro)
				If val Is Nothing Then
					Return false
				Else
						Return true
				End If
			End Get
			Set (ByVal value As Boolean)
				Dim val As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.TermoLivro)
				If value = false Then
					SetColumnValue(Columns.TermoLivro, Nothing)
				Else If value = true And val Is Nothing Then
					SetColumnValue(Columns.TermoLivro, 0)
				End If
			End Set
		End Property

		''' <summary>
		''' Reads TermoFolha, mapping NULL to 0 like the other Integer columns.
		''' </summary>
		<XmlAttribute("TermoFolha")> _
		Public Property TermoFolha() As Integer
			Get
				Dim val as Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.TermoFolha)
				If val Is Nothing Then
					Return 0
				Else
					Return CType(val, Integer)
				End If
			End Get
			Set (ByVal value As Integer)
				SetColumnValue(Columns.TermoFolha, value)
			End Set
		End Property

		<XmlIgnore()> _
		Public Property TermoFolhaHasValue() As Boolean
			Get
				Dim val as Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.TermoFolha)
				If val Is Nothing Then
					Return false
				Else
						Return true
				End If
			End Get
			Set (ByVal value As Boolean)
				Dim val As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.TermoFolha)
				If value = false Then
					SetColumnValue(Columns.TermoFolha, Nothing)
				Else If value = true And val Is Nothing Then
					SetColumnValue(Columns.TermoFolha, 0)
				End If
			End Set
		End Property

		''' <summary>
		''' String columns have no HasValue companion. The value is passed through as returned by
		''' GetColumnValue, with no sentinel substitution.
		''' </summary>
		<XmlAttribute("AnoLectivoConclusao")> _
		Public Property AnoLectivoConclusao() As String
			Get
				Return GetColumnValue(Of String)(Columns.AnoLectivoConclusao)
			End Get
			Set (ByVal value As String)
				SetColumnValue(Columns.AnoLectivoConclusao, value)
			End Set
		End Property

		<XmlAttribute("NomeCurso")> _
		Public Property NomeCurso() As String
			Get
				Return GetColumnValue(Of String)(Columns.NomeCurso)
			End Get
			Set (ByVal value As String)
				SetColumnValue(Columns.NomeCurso, value)
			End Set
		End Property

		''' <summary>
		''' A NULL CreatedOn reads as 1900-01-01. CreatedOnHasValue distinguishes that sentinel from
		''' a stored date.
		''' </summary>
		<XmlAttribute("CreatedOn")> _
		Public Property CreatedOn() As DateTime
			Get
				Dim val as Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn)
				If val Is Nothing Then
					Return New DateTime(1900, 1, 1)
				Else
					Return CType(val, DateTime)
				End If
			End Get
			Set (ByVal value As DateTime)
				SetColumnValue(Columns.CreatedOn, value)
			End Set
		End Property

		<XmlIgnore()> _
		Public Property CreatedOnHasValue() As Boolean
			Get
				Dim val as Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn)
				If val Is Nothing Then
					Return false
				Else
						Return true
				End If
			End Get
			Set (ByVal value As Boolean)
				Dim val As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn)
				If value = false Then
					SetColumnValue(Columns.CreatedOn, Nothing)
				Else If value = true And val Is Nothing Then
					SetColumnValue(Columns.CreatedOn, New DateTime(1900, 1, 1))
				End If
			End Set
		End Property

		''' <summary>
		''' Plain string accessor for CreatedBy, limited to 50 characters by the schema.
		''' </summary>
		<XmlAttribute("CreatedBy")> _
		Public Property CreatedBy() As String
			Get
				Return GetColumnValue(Of String)(Columns.CreatedBy)
			End Get
			Set (ByVal value As String)
				SetColumnValue(Columns.CreatedBy, value)
			End Set
		End Property

		''' <summary>
		''' ModifiedOn uses the same 1900-01-01 sentinel for NULL as the other date columns.
		''' </summary>
		<XmlAttribute("ModifiedOn")> _
		Public Property ModifiedOn() As DateTime
			Get
				Dim val as Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn)
				If val Is Nothing Then
					Return New DateTime(1900, 1, 1)
				Else
					Return CType(val, DateTime)
				End If
			End Get
			Set (ByVal value As DateTime)
				SetColumnValue(Columns.ModifiedOn, value)
			End Set
		End Property

		<XmlIgnore()> _
		Public Property ModifiedOnHasValue() As Boolean
			Get
				Dim val as Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn)
				If val Is Nothing Then
					Return false
				Else
						Return true
				End If
			End Get
			Set (ByVal value As Boolean)
				Dim val As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn)
				If value = false Then
					SetColumnValue(Columns.ModifiedOn, Nothing)
				Else If value = true And val Is Nothing Then
					SetColumnValue(Columns.ModifiedOn, New DateTime(1900, 1, 1))
				End If
			End Set
		End Property

		''' <summary>
		''' Plain string accessor for ModifiedBy, limited to 50 characters by the schema.
		''' </summary>
		<XmlAttribute("ModifiedBy")> _
		Public Property ModifiedBy() As String
			Get
				Return GetColumnValue(Of String)(Columns.ModifiedBy)
			End Get
			Set (ByVal value As String)
				SetColumnValue(Columns.ModifiedBy, value)
			End Set
		End Property

		''' <summary>
		''' Data, the last column, also reads NULL as 1900-01-01.
		''' </summary>
		<XmlAttribute("Data")> _
		Public Property Data() As DateTime
			Get
				Dim val as Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.Data)
				If val Is Nothing Then
					Return New DateTime(1900, 1, 1)
				Else
					Return CType(val, DateTime)
				End If
			End Get
			Set (ByVal value As DateTime)
				SetColumnValue(Columns.Data, value)
			End Set
		End Property

		''' <summary>
		''' Flag for Data. Setting True on a NULL value stores 1900-01-01, and setting False writes
		''' NULL.
		''' </summary>
		<XmlIgnore()> _
		Public Property DataHasValue() As Boolean
			Get
				Dim val as Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.Data)
				If val Is Nothing Then
					Return false
				Else
						Return true
				End If
			End Get
			Set (ByVal value As Boolean)
				Dim val As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.Data)
				If value = false Then
					SetColumnValue(Columns.Data, Nothing)
				Else If value = true And val Is Nothing Then
					SetColumnValue(Columns.Data, New DateTime(1900, 1, 1))
				End If
			End Set
		End Property

		#End Region


		#Region "ActiveRecord Support Methods"

		''' <summary>
		''' Inserts a record, can be used with the Object Data Source
		''' </summary>
		Public Shared Sub Insert(varFk_Curso As Integer,varFk_Aluno As Integer,varMediaCurso As Double,varDataCartaCurso As DateTime,varMediaAcessoES As Double,varTermoLivro As Integer,varTermoFolha As Integer,varAnoLectivoConclusao As String,varNomeCurso As String,varCreatedOn As DateTime,varCreatedBy As String,varModifiedOn As DateTime,varModifiedBy As String,varData As DateTime)
			' The parameterless constructor marks the item new, so the Save below performs an
			' insert.
			Dim item As New HabilitacoesRecorrente()

			' Every column is assigned from a value-typed or string argument. Value columns
			' therefore cannot be left NULL through this method: passing 0 for varFk_Curso stores
			' 0, not NULL.
			item.Fk_Curso = varFk_Curso

			item.Fk_Aluno = varFk_Aluno

			item.MediaCurso = varMediaCurso

			item.DataCartaCurso = varDataCartaCurso

			item.MediaAcessoES = varMediaAcessoES

			item.TermoLivro = varTermoLivro

			item.TermoFolha = varTermoFolha

			item.AnoLectivoConclusao = varAnoLectivoConclusao

			item.NomeCurso = varNomeCurso

			item.CreatedOn = varCreatedOn

			item.CreatedBy = varCreatedBy

			item.ModifiedOn = varModifiedOn

			item.ModifiedBy = varModifiedBy

			item.Data = varData

			' Uses the web request's user name when a request context exists, such as under a page
			' or data source, and otherwise the current thread principal's name. Either way, Save
			' receives the name of whoever is running the call.
			If System.Web.HttpContext.Current IsNot Nothing Then
				item.Save(System.Web.HttpContext.Current.User.Identity.Name)
			Else
				item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
			End If
		End Sub

		''' <summary>
		''' Updates a record, can be used with the Object Data Source
		''' </summary>
		Public Shared Sub Update(varPk_HabilitacoesRecorrente As Integer,varFk_Curso As Integer,varFk_Aluno As Integer,varMediaCurso As Double,varDataCartaCurso As DateTime,varMediaAcessoES As Double,varTermoLivro As Integer,varTermoFolha As Integer,varAnoLectivoConclusao As String,varNomeCurso As String,varCreatedOn As DateTime,varCreatedBy As String,varModifiedOn As DateTime,varModifiedBy As String,varData As DateTime)
			' Builds a detached record from the arguments rather than loading the row first. Every
			' column is overwritten with the supplied values, including the creation fields.
			Dim item As New HabilitacoesRecorrente()

			' The key identifies which row Save will update, so it must match an existing
			' PK_HabilitacoesRecorrente.
			item.Pk_HabilitacoesRecorrente = varPk_HabilitacoesRecorrente

			item.Fk_Curso = varFk_Curso

			item.Fk_Aluno = varFk_Aluno

			item.MediaCurso = varMediaCurso

			item.DataCartaCurso = varDataCartaCurso

			item.MediaAcessoES = varMediaAcessoES

			item.TermoLivro = varTermoLivro

			item.TermoFolha = varTermoFolha

			item.AnoLectivoConclusao = varAnoLectivoConclusao

			item.NomeCurso = varNomeCurso

			item.CreatedOn = varCreatedOn

			item.CreatedBy = varCreatedBy

			item.ModifiedOn = varModifiedOn

			item.ModifiedBy = varModifiedBy

			item.Data = varData

			' The constructor marked the item new. Clearing IsNew makes Save issue an update for
			' the given key instead of inserting a fresh row.
			item.IsNew = False

			' Same user-name choice as Insert: the request user when running under a web request,
			' otherwise the thread principal.
			If System.Web.HttpContext.Current IsNot Nothing Then
				item.Save(System.Web.HttpContext.Current.User.Identity.Name)
			Else
				item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
			End If
		End Sub

		#End Region

		#Region "Columns Struct"
		''' <summary>
		''' Column accessors read by position, not by name. Index 0 is the first column added in
		''' GetTableSchema, so reordering the Columns.Add calls there would change what each
		''' accessor returns.
		''' </summary>
		Public Shared ReadOnly Property Pk_HabilitacoesRecorrenteColumn() As TableSchema.TableColumn
			Get
				' Going through Schema builds the table definition if it does not exist yet, so
				' these accessors work before any instance is created.
				Return Schema.Columns(0)
			End Get
		End Property

		Public Shared ReadOnly Property Fk_CursoColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(1)
			End Get
		End Property

		Public Shared ReadOnly Property Fk_AlunoColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(2)
			End Get
		End Property

		Public Shared ReadOnly Property MediaCursoColumn() As TableSchema.TableColumn
			Get
				' Index 3 resolves to MediaCurso, because it was the fourth column added: after
				' PK, FK_Curso and FK_Aluno.
				Return Schema.Columns(3)
			End Get
		End Property

		Public Shared ReadOnly Property DataCartaCursoColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(4)
			End Get
		End Property

		Public Shared ReadOnly Property MediaAcessoESColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(5)
			End Get
		End Property

		Public Shared ReadOnly Property TermoLivroColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(6)
			End Get
		End Property

		Public Shared ReadOnly Property TermoFolhaColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(7)
			End Get
		End Property

		Public Shared ReadOnly Property AnoLectivoConclusaoColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(8)
			End Get
		End Property

		Public Shared ReadOnly Property NomeCursoColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(9)
			End Get
		End Property

		Public Shared ReadOnly Property CreatedOnColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(10)
			End Get
		End Property

		Public Shared ReadOnly Property CreatedByColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(11)
			End Get
		End Property

		Public Shared ReadOnly Property ModifiedOnColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(12)
			End Get
		End Property

		Public Shared ReadOnly Property ModifiedByColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(13)
			End Get
		End Property

		Public Shared ReadOnly Property DataColumn() As TableSchema.TableColumn
			Get
				' Index 14 is the last of the fifteen columns added, which is Data.
				Return Schema.Columns(14)
			End Get
		End Property

		''' <summary>
		''' Holds the database column names as shared strings. Properties, ColumnHasValue logic and
		''' LoadByParam callers use these instead of literal names.
		''' </summary>
		Public Structure Columns
			 ''' <summary>
			 ''' A Visual Basic Structure must declare at least one instance member, and this field
			 ''' meets that rule; the useful members are all Shared.
			 ''' </summary>
			 Dim x As Integer
			 ''' <summary>
			 ''' Each property name keeps its own casing, while the value holds the column name as
			 ''' the schema spells it, so Pk_HabilitacoesRecorrente maps to
			 ''' PK_HabilitacoesRecorrente.
			 ''' </summary>
			 Public Shared Pk_HabilitacoesRecorrente As String = "PK_HabilitacoesRecorrente"
			 Public Shared Fk_Curso As String = "FK_Curso"
			 Public Shared Fk_Aluno As String = "FK_Aluno"
			 Public Shared MediaCurso As String = "MediaCurso"
			 Public Shared DataCartaCurso As String = "DataCartaCurso"
			 Public Shared MediaAcessoES As String = "MediaAcessoES"
			 Public Shared TermoLivro As String = "TermoLivro"
			 Public Shared TermoFolha As String = "TermoFolha"
			 Public Shared AnoLectivoConclusao As String = "AnoLectivoConclusao"
			 Public Shared NomeCurso As String = "NomeCurso"
			 Public Shared CreatedOn As String = "CreatedOn"
			 Public Shared CreatedBy As String = "CreatedBy"
			 Public Shared ModifiedOn As String = "ModifiedOn"
			 Public Shared ModifiedBy As String = "ModifiedBy"
			 Public Shared Data As String = "Data"

		End Structure

		#End Region

	End Class

End Namespace
