' Maps rows of the dbo.M_Habilitacao table, reached through the provider named
' "SubSonicProviderTelsaTra", to an active-record object built on SubSonic's ActiveRecord base.
' Every constructor first builds the table schema once and registers it with that provider. It
' then either applies defaults and marks the record new, or loads an existing row by key or by a
' column/value pair. Typed properties read and write column values through the names held in the
' Columns structure, and nullable columns get paired HasValue properties that expose and control
' their null state. Shared Insert and Update fill a fresh record and save it under the current web
' user's or thread principal's name. The typed column accessors index the schema's column list by
' the position in which GetTableSchema adds each column.
Imports System.Data.SqlClient
Imports System.Xml.Serialization
Imports SubSonic
Imports SubSonic.Utilities
Imports System.Threading
Imports System.Web

Namespace DAL

''' <summary>
''' Marked serializable, and each mapped property carries an XmlAttribute or XmlIgnore, so the
''' record can be binary-serialized and XML-serialized. Only the value properties go into XML, never
''' the HasValue flags.
''' </summary>
<Serializable()> _
Public Class Habilitacao
    Inherits ActiveRecord(Of Habilitacao)
#Region ".ctors and Default Settings"

    ''' <summary>
    ''' The schema must exist before defaults are applied, because SetDefaults works over the
    ''' schema's columns. MarkNew comes last so the record is flagged as new. Update below clears
    ''' IsNew explicitly to save an existing row instead.
    ''' </summary>
    Public Sub New()
        SetSQLProps()
        InitSetDefaults()
        MarkNew()
    End Sub


    ''' <summary>
    ''' With False, no defaults of any kind are applied and every column keeps whatever the base
    ''' class starts it with. With True, ForceDefaults is used instead of the SetDefaults path that
    ''' the parameterless constructor takes.
    ''' </summary>
    Public Sub New(ByVal useDatabaseDefaults As Boolean)
        SetSQLProps()
        If useDatabaseDefaults Then
            ForceDefaults()
        End If
        MarkNew()
    End Sub

    ''' <summary>
    ''' Indirection used by the loading constructors and the parameterless one, so all of them reach
    ''' SetDefaults the same way.
    ''' </summary>
    Private Sub InitSetDefaults()
        SetDefaults()
    End Sub

    ''' <summary>
    ''' Defaults are applied first and the loaded row then overwrites them. MarkNew is not called
    ''' here, so whether the record counts as new after loading is left entirely to LoadByKey.
    ''' </summary>
    Public Sub New(ByVal keyID As Object)
        SetSQLProps()
        InitSetDefaults()
        LoadByKey(keyID)
    End Sub

    ''' <summary>
    ''' columnName should be one of the database names in the Columns structure, such as
    ''' Columns.Fk_Matricula ("FK_Matricula"), not the property name. Defaults are set before the
    ''' load, as in the key constructor.
    ''' </summary>
    Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
        SetSQLProps()
        InitSetDefaults()
        LoadByParam(columnName, columnValue)
    End Sub

    ''' <summary>
    ''' Called by every constructor and by Schema. Because GetTableSchema checks
    ''' IsSchemaInitialized, only the first call builds anything, and later calls return at once.
    ''' </summary>
    Protected Shared Sub SetSQLProps()
        GetTableSchema()
    End Sub

#End Region

#Region "Schema and Query Accessors"
    ''' <summary>
    ''' Lazily builds the schema on first use. This way shared members such as CreateQuery and the
    ''' typed column accessors work even before any instance has been constructed.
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
    ''' Builds the column list in a fixed order: PK_Habilitacao is index 0 and AnoLectivoConclusao
    ''' is index 14. The typed column accessors below depend on these positions, so inserting or
    ''' reordering an Add here shifts every accessor after it.
    ''' </summary>
    Private Shared Sub GetTableSchema()

        If Not IsSchemaInitialized Then
            'Schema declaration
            Dim schema As TableSchema.Table = New TableSchema.Table("M_Habilitacao", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
            schema.Columns = New TableSchema.TableColumnCollection()
            schema.SchemaName = "dbo"
            'columns
            Dim colvarPk_Habilitacao As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarPk_Habilitacao.ColumnName = "PK_Habilitacao"
            colvarPk_Habilitacao.DataType = DbType.Int32
            colvarPk_Habilitacao.MaxLength = 0
            ' Auto-increment primary key: the database supplies the value on insert, so Insert
            ' never sets Pk_Habilitacao.
            colvarPk_Habilitacao.AutoIncrement = True
            colvarPk_Habilitacao.IsNullable = False
            colvarPk_Habilitacao.IsPrimaryKey = True
            colvarPk_Habilitacao.IsForeignKey = False
            colvarPk_Habilitacao.IsReadOnly = False
            schema.Columns.Add(colvarPk_Habilitacao)
            ' Declared as a nullable Int32 and, despite its name, with IsForeignKey set to False,
            ' so this schema describes no relation to another table.
            Dim colvarFk_Matricula As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarFk_Matricula.ColumnName = "FK_Matricula"
            colvarFk_Matricula.DataType = DbType.Int32
            colvarFk_Matricula.MaxLength = 0
            colvarFk_Matricula.AutoIncrement = False
            colvarFk_Matricula.IsNullable = True
            colvarFk_Matricula.IsPrimaryKey = False
            colvarFk_Matricula.IsForeignKey = False
            colvarFk_Matricula.IsReadOnly = False
            schema.Columns.Add(colvarFk_Matricula)
            Dim colvarPap As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarPap.ColumnName = "PAP"
            ' PAP and the columns that follow (FCT, MCD, MediaCurso, MediaAcessoES) are nullable
            ' Double columns. Their properties therefore return 0 when the column is null.
            colvarPap.DataType = DbType.Double
            colvarPap.MaxLength = 0
            colvarPap.AutoIncrement = False
            colvarPap.IsNullable = True
            colvarPap.IsPrimaryKey = False
            colvarPap.IsForeignKey = False
            colvarPap.IsReadOnly = False
            schema.Columns.Add(colvarPap)
            Dim colvarFct As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarFct.ColumnName = "FCT"
            colvarFct.DataType = DbType.Double
            colvarFct.MaxLength = 0
            colvarFct.AutoIncrement = False
            colvarFct.IsNullable = True
            colvarFct.IsPrimaryKey = False
            colvarFct.IsForeignKey = False
            colvarFct.IsReadOnly = False
            schema.Columns.Add(colvarFct)
            Dim colvarMcd As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarMcd.ColumnName = "MCD"
            colvarMcd.DataType = DbType.Double
            colvarMcd.MaxLength = 0
            colvarMcd.AutoIncrement = False
            colvarMcd.IsNullable = True
            colvarMcd.IsPrimaryKey = False
            colvarMcd.IsForeignKey = False
            colvarMcd.IsReadOnly = False
            schema.Columns.Add(colvarMcd)
            Dim colvarMediaCurso As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarMediaCurso.ColumnName = "MediaCurso"
            colvarMediaCurso.DataType = DbType.Double
            colvarMediaCurso.MaxLength = 0
            colvarMediaCurso.AutoIncrement = False
            colvarMediaCurso.IsNullable = True
            colvarMediaCurso.IsPrimaryKey = False
            colvarMediaCurso.IsForeignKey = False
            colvarMediaCurso.IsReadOnly = False
            schema.Columns.Add(colvarMediaCurso)
            Dim colvarDataCartaCurso As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarDataCartaCurso.ColumnName = "DataCartaCurso"
            ' Nullable DateTime. The DataCartaCurso property returns a fixed sentinel date instead
            ' of null.
            colvarDataCartaCurso.DataType = DbType.DateTime
            colvarDataCartaCurso.MaxLength = 0
            colvarDataCartaCurso.AutoIncrement = False
            colvarDataCartaCurso.IsNullable = True
            colvarDataCartaCurso.IsPrimaryKey = False
            colvarDataCartaCurso.IsForeignKey = False
            colvarDataCartaCurso.IsReadOnly = False
            schema.Columns.Add(colvarDataCartaCurso)
            Dim colvarMediaAcessoES As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarMediaAcessoES.ColumnName = "MediaAcessoES"
            colvarMediaAcessoES.DataType = DbType.Double
            colvarMediaAcessoES.MaxLength = 0
            colvarMediaAcessoES.AutoIncrement = False
            colvarMediaAcessoES.IsNullable = True
            colvarMediaAcessoES.IsPrimaryKey = False
            colvarMediaAcessoES.IsForeignKey = False
            colvarMediaAcessoES.IsReadOnly = False
            schema.Columns.Add(colvarMediaAcessoES)
            Dim colvarTermoLivro As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarTermoLivro.ColumnName = "TermoLivro"
            ' TermoLivro and TermoFolha are nullable Int32 columns whose properties read null as
            ' 0.
            colvarTermoLivro.DataType = DbType.Int32
            colvarTermoLivro.MaxLength = 0
            colvarTermoLivro.AutoIncrement = False
            colvarTermoLivro.IsNullable = True
            colvarTermoLivro.IsPrimaryKey = False
            colvarTermoLivro.IsForeignKey = False
            colvarTermoLivro.IsReadOnly = False
            schema.Columns.Add(colvarTermoLivro)
            Dim colvarTermoFolha As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarTermoFolha.ColumnName = "TermoFolha"
            colvarTermoFolha.DataType = DbType.Int32
            colvarTermoFolha.MaxLength = 0
            colvarTermoFolha.AutoIncrement = False
            colvarTermoFolha.IsNullable = True
            colvarTermoFolha.IsPrimaryKey = False
            colvarTermoFolha.IsForeignKey = False
            colvarTermoFolha.IsReadOnly = False
            schema.Columns.Add(colvarTermoFolha)
            Dim colvarCreatedOn As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarCreatedOn.ColumnName = "CreatedOn"
            colvarCreatedOn.DataType = DbType.DateTime
            colvarCreatedOn.MaxLength = 0
            colvarCreatedOn.AutoIncrement = False
            colvarCreatedOn.IsNullable = True
            colvarCreatedOn.IsPrimaryKey = False
            colvarCreatedOn.IsForeignKey = False
            colvarCreatedOn.IsReadOnly = False
            ' "(getdate())" is recorded as the column default setting, in SQL Server syntax.
            ' ModifiedOn carries the same setting further down.
            colvarCreatedOn.DefaultSetting = "(getdate())"
            schema.Columns.Add(colvarCreatedOn)
            Dim colvarCreatedBy As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarCreatedBy.ColumnName = "CreatedBy"
            ' Non-Unicode string of at most 50 characters. CreatedBy, ModifiedBy and
            ' AnoLectivoConclusao share this definition.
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
            colvarModifiedOn.DefaultSetting = "(getdate())"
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
            Dim colvarAnoLectivoConclusao As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarAnoLectivoConclusao.ColumnName = "AnoLectivoConclusao"
            colvarAnoLectivoConclusao.DataType = DbType.AnsiString
            colvarAnoLectivoConclusao.MaxLength = 50
            colvarAnoLectivoConclusao.AutoIncrement = False
            colvarAnoLectivoConclusao.IsNullable = True
            colvarAnoLectivoConclusao.IsPrimaryKey = False
            colvarAnoLectivoConclusao.IsForeignKey = False
            colvarAnoLectivoConclusao.IsReadOnly = False
            schema.Columns.Add(colvarAnoLectivoConclusao)

            ' BaseSchema is assigned before registration. The Schema property tests BaseSchema, so
            ' once this line runs it stops calling SetSQLProps.
            BaseSchema = schema
            'add this schema to the provider
            'so we can query it later
            DataService.Providers("SubSonicProviderTelsaTra").AddSchema("M_Habilitacao", schema)
        End If
    End Sub

    ''' <summary>
    ''' Going through Schema rather than BaseSchema makes sure the schema is built before the Query
    ''' is created.
    ''' </summary>
    Public Shared Function CreateQuery() As Query
        Return New Query(Schema)
    End Function
#End Region

#Region "Props"

    ''' <summary>
    ''' Primary key as a plain Integer. It is read without null handling, since the column is
    ''' declared not nullable.
    ''' </summary>
    <XmlAttribute("Pk_Habilitacao")> _
    Public Property Pk_Habilitacao() As Integer
        Get
            Return GetColumnValue(Of Integer)(Columns.Pk_Habilitacao)
        End Get
        Set(ByVal value As Integer)
            SetColumnValue(Columns.Pk_Habilitacao, value)
        End Set
    End Property

    <XmlAttribute("Fk_Matricula")> _
    Public Property Fk_Matricula() As Integer
        Get
            ' A null FK_Matricula is returned as 0, so a null column and a stored 0 look the same
            ' here. Fk_MatriculaHasValue tells them apart.
            Dim colvalue As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Matricula)
            Return If(colvalue Is Nothing, 0, CType(colvalue, Integer))
        End Get
        Set(ByVal value As Integer)
            SetColumnValue(Columns.Fk_Matricula, value)
        End Set
    End Property

    ''' <summary>
    ''' The getter reports whether FK_Matricula is non-null. Setting False writes Nothing to the
    ''' column. Setting True writes 0 only if the column is currently null, so a column holding 7
    ''' keeps 7.
    ''' </summary>
    <XmlIgnore()> _
    Public Property Fk_MatriculaHasValue() As Boolean
        Get
            If GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Matricula) IsNot Nothing Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            Dim nullable__Integer As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Matricula)
            If Not value Then
                SetColumnValue(Columns.Fk_Matricula, Nothing)
            ElseIf value And nullable__Integer Is Nothing Then
                SetColumnValue(Columns.Fk_Matricula, 0)
            End If
        End Set
    End Property

    <XmlAttribute("Pap")> _
    Public Property Pap() As Double
        Get
            ' Null PAP reads as 0.0. Writing through this setter always stores a number; only
            ' PapHasValue = False stores null.
            Dim colvalue As Nullable(Of [Double]) = GetColumnValue(Of Nullable(Of [Double]))(Columns.Pap)
            Return If(colvalue Is Nothing, CType(0, [Double]), CType(colvalue, [Double]))
        End Get
        Set(ByVal value As Double)
            SetColumnValue(Columns.Pap, value)
        End Set
    End Property

    <XmlIgnore()> _
    Public Property PapHasValue() As Boolean
        Get
            If GetColumnValue(Of Nullable(Of [Double]))(Columns.Pap) IsNot Nothing Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            ' The current value is read before any write, so the True branch can leave an existing
            ' number untouched.
            Dim nullable__Double As Nullable(Of [Double]) = GetColumnValue(Of Nullable(Of [Double]))(Columns.Pap)
            If Not value Then
                SetColumnValue(Columns.Pap, Nothing)
            ElseIf value And nullable__Double Is Nothing Then
                SetColumnValue(Columns.Pap, 0)
            End If
        End Set
    End Property

    <XmlAttribute("Fct")> _
    Public Property Fct() As Double
        Get
            ' Null FCT reads as 0.0. FctHasValue is the only way to see or set null.
            Dim colvalue As Nullable(Of [Double]) = GetColumnValue(Of Nullable(Of [Double]))(Columns.Fct)
            Return If(colvalue Is Nothing, CType(0, [Double]), CType(colvalue, [Double]))
        End Get
        Set(ByVal value As Double)
            SetColumnValue(Columns.Fct, value)
        End Set
    End Property

    <XmlIgnore()> _
    Public Property FctHasValue() As Boolean
        Get
            If GetColumnValue(Of Nullable(Of [Double]))(Columns.Fct) IsNot Nothing Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            ' Same rule as the other HasValue setters: False clears the column to null, and True
            ' fills in 0 only when it is null.
            Dim nullable__Double As Nullable(Of [Double]) = GetColumnValue(Of Nullable(Of [Double]))(Columns.Fct)
            If Not value Then
                SetColumnValue(Columns.Fct, Nothing)
            ElseIf value And nullable__Double Is Nothing Then
                SetColumnValue(Columns.Fct, 0)
            End If
        End Set
    End Property

    <XmlAttribute("Mcd")> _
    Public Property Mcd() As Double
        Get
            ' Null MCD reads as 0.0.
            Dim colvalue As Nullable(Of [Double]) = GetColumnValue(Of Nullable(Of [Double]))(Columns.Mcd)
            Return If(colvalue Is Nothing, CType(0, [Double]), CType(colvalue, [Double]))
        End Get
        Set(ByVal value As Double)
            SetColumnValue(Columns.Mcd, value)
        End Set
    End Property

    <XmlIgnore()> _
    Public Property McdHasValue() As Boolean
        Get
            If GetColumnValue(Of Nullable(Of [Double]))(Columns.Mcd) IsNot Nothing Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            ' The current MCD value is read first so an existing number survives setting True.
            Dim nullable__Double As Nullable(Of [Double]) = GetColumnValue(Of Nullable(Of [Double]))(Columns.Mcd)
            If Not value Then
                SetColumnValue(Columns.Mcd, Nothing)
            ElseIf value And nullable__Double Is Nothing Then
                SetColumnValue(Columns.Mcd, 0)
            End If
        End Set
    End Property

    <XmlAttribute("MediaCurso")> _
    Public Property MediaCurso() As Double
        Get
            ' Null MediaCurso reads as 0.0. A stored average of 0 and a missing one are told apart
            ' only through MediaCursoHasValue.
            Dim colvalue As Nullable(Of [Double]) = GetColumnValue(Of Nullable(Of [Double]))(Columns.MediaCurso)
            Return If(colvalue Is Nothing, CType(0, [Double]), CType(colvalue, [Double]))
        End Get
        Set(ByVal value As Double)
            SetColumnValue(Columns.MediaCurso, value)
        End Set
    End Property

    <XmlIgnore()> _
    Public Property MediaCursoHasValue() As Boolean
        Get
            If GetColumnValue(Of Nullable(Of [Double]))(Columns.MediaCurso) IsNot Nothing Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            ' False writes null. True writes 0 only over a null.
            Dim nullable__Double As Nullable(Of [Double]) = GetColumnValue(Of Nullable(Of [Double]))(Columns.MediaCurso)
            If Not value Then
                SetColumnValue(Columns.MediaCurso, Nothing)
            ElseIf value And nullable__Double Is Nothing Then
                SetColumnValue(Columns.MediaCurso, 0)
            End If
        End Set
    End Property

    <XmlAttribute("DataCartaCurso")> _
    Public Property DataCartaCurso() As DateTime
        Get
            Dim colvalue As Nullable(Of [DateTime]) = GetColumnValue(Of Nullable(Of [DateTime]))(Columns.DataCartaCurso)
            ' A null DataCartaCurso is returned as the fixed sentinel DateTime built here, not as
            ' DateTime.MinValue. Comparing against that sentinel is the only way to spot null
            ' without DataCartaCursoHasValue.
            Return If(colvalue Is Nothing, CType(New DateTime(1900, 1, 1), [DateTime]), CType(colvalue, [DateTime]))
        End Get
        Set(ByVal value As DateTime)
            SetColumnValue(Columns.DataCartaCurso, value)
        End Set
    End Property

    <XmlIgnore()> _
    Public Property DataCartaCursoHasValue() As Boolean
        Get
            If GetColumnValue(Of Nullable(Of [DateTime]))(Columns.DataCartaCurso) IsNot Nothing Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            ' Setting True on a null date writes the same sentinel the getter returns for null.
            ' After that, HasValue reports True even though the value reads the same as before.
            Dim nullable__DateTime As Nullable(Of [DateTime]) = GetColumnValue(Of Nullable(Of [DateTime]))(Columns.DataCartaCurso)
            If Not value Then
                SetColumnValue(Columns.DataCartaCurso, Nothing)
            ElseIf value And nullable__DateTime Is Nothing Then
                SetColumnValue(Columns.DataCartaCurso, New DateTime(1900, 1, 1))
            End If
        End Set
    End Property

    <XmlAttribute("MediaAcessoES")> _
    Public Property MediaAcessoES() As Double
        Get
            ' Null MediaAcessoES reads as 0.0.
            Dim colvalue As Nullable(Of [Double]) = GetColumnValue(Of Nullable(Of [Double]))(Columns.MediaAcessoES)
            Return If(colvalue Is Nothing, CType(0, [Double]), CType(colvalue, [Double]))
        End Get
        Set(ByVal value As Double)
            SetColumnValue(Columns.MediaAcessoES, value)
        End Set
    End Property

    <XmlIgnore()> _
    Public Property MediaAcessoESHasValue() As Boolean
        Get
            If GetColumnValue(Of Nullable(Of [Double]))(Columns.MediaAcessoES) IsNot Nothing Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            ' The current MediaAcessoES is read so that setting True keeps an existing number.
            Dim nullable__Double As Nullable(Of [Double]) = GetColumnValue(Of Nullable(Of [Double]))(Columns.MediaAcessoES)
            If Not value Then
                SetColumnValue(Columns.MediaAcessoES, Nothing)
            ElseIf value And nullable__Double Is Nothing Then
                SetColumnValue(Columns.MediaAcessoES, 0)
            End If
        End Set
    End Property

    <XmlAttribute("TermoLivro")> _
    Public Property TermoLivro() As Integer
        Get
            ' Null TermoLivro reads as 0.
            Dim colvalue As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.TermoLivro)
            Return If(colvalue Is Nothing, 0, CType(colvalue, Integer))
        End Get
        Set(ByVal value As Integer)
            SetColumnValue(Columns.TermoLivro, value)
        End Set
    End Property

    <XmlIgnore()> _
    Public Property TermoLivroHasValue() As Boolean
        Get
            If GetColumnValue(Of Nullable(Of Integer))(Columns.TermoLivro) IsNot Nothing Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            ' False writes null. True writes 0 only when TermoLivro is null.
            Dim nullable__Integer As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.TermoLivro)
            If Not value Then
                SetColumnValue(Columns.TermoLivro, Nothing)
            ElseIf value And nullable__Integer Is Nothing Then
                SetColumnValue(Columns.TermoLivro, 0)
            End If
        End Set
    End Property

    <XmlAttribute("TermoFolha")> _
    Public Property TermoFolha() As Integer
        Get
            ' Null TermoFolha reads as 0.
            Dim colvalue As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.TermoFolha)
            Return If(colvalue Is Nothing, 0, CType(colvalue, Integer))
        End Get
        Set(ByVal value As Integer)
            SetColumnValue(Columns.TermoFolha, value)
        End Set
    End Property

    <XmlIgnore()> _
    Public Property TermoFolhaHasValue() As Boolean
        Get
            If GetColumnValue(Of Nullable(Of Integer))(Columns.TermoFolha) IsNot Nothing Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            ' False writes null. True writes 0 only when TermoFolha is null.
            Dim nullable__Integer As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.TermoFolha)
            If Not value Then
                SetColumnValue(Columns.TermoFolha, Nothing)
            ElseIf value And nullable__Integer Is Nothing Then
                SetColumnValue(Columns.TermoFolha, 0)
            End If
        End Set
    End Property

    <XmlAttribute("CreatedOn")> _
    Public Property CreatedOn() As DateTime
        Get
            ' Null CreatedOn is returned as the same sentinel date used by the other DateTime
            ' properties.
            Dim colvalue As Nullable(Of [DateTime]) = GetColumnValue(Of Nullable(Of [DateTime]))(Columns.CreatedOn)
            Return If(colvalue Is Nothing, CType(New DateTime(1900, 1, 1), [DateTime]), CType(colvalue, [DateTime]))
        End Get
        Set(ByVal value As DateTime)
            SetColumnValue(Columns.CreatedOn, value)
        End Set
    End Property

    <XmlIgnore()> _
    Public Property CreatedOnHasValue() As Boolean
        Get
            If GetColumnValue(Of Nullable(Of [DateTime]))(Columns.CreatedOn) IsNot Nothing Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            ' Setting True on a null CreatedOn stores the sentinel date, not the current time.
            Dim nullable__DateTime As Nullable(Of [DateTime]) = GetColumnValue(Of Nullable(Of [DateTime]))(Columns.CreatedOn)
            If Not value Then
                SetColumnValue(Columns.CreatedOn, Nothing)
            ElseIf value And nullable__DateTime Is Nothing Then
                SetColumnValue(Columns.CreatedOn, New DateTime(1900, 1, 1))
            End If
        End Set
    End Property

    <XmlAttribute("CreatedBy")> _
    Public Property CreatedBy() As String
        Get
            ' No null substitution for string columns: a null CreatedBy comes back as whatever
            ' GetColumnValue yields for a missing value.
            Return GetColumnValue(Of [String])(Columns.CreatedBy)
        End Get
        Set(ByVal value As String)
            SetColumnValue(Columns.CreatedBy, value)
        End Set
    End Property

    <XmlAttribute("ModifiedOn")> _
    Public Property ModifiedOn() As DateTime
        Get
            ' Null ModifiedOn reads as the sentinel date.
            Dim colvalue As Nullable(Of [DateTime]) = GetColumnValue(Of Nullable(Of [DateTime]))(Columns.ModifiedOn)
            Return If(colvalue Is Nothing, CType(New DateTime(1900, 1, 1), [DateTime]), CType(colvalue, [DateTime]))
        End Get
        Set(ByVal value As DateTime)
            SetColumnValue(Columns.ModifiedOn, value)
        End Set
    End Property

    <XmlIgnore()> _
    Public Property ModifiedOnHasValue() As Boolean
        Get
            If GetColumnValue(Of Nullable(Of [DateTime]))(Columns.ModifiedOn) IsNot Nothing Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            ' Setting True on a null ModifiedOn stores the sentinel date.
            Dim nullable__DateTime As Nullable(Of [DateTime]) = GetColumnValue(Of Nullable(Of [DateTime]))(Columns.ModifiedOn)
            If Not value Then
                SetColumnValue(Columns.ModifiedOn, Nothing)
            ElseIf value And nullable__DateTime Is Nothing Then
                SetColumnValue(Columns.ModifiedOn, New DateTime(1900, 1, 1))
            End If
        End Set
    End Property

    <XmlAttribute("ModifiedBy")> _
    Public Property ModifiedBy() As String
        Get
            ' Returned as stored, with no substitution for null.
            Return GetColumnValue(Of [String])(Columns.ModifiedBy)
        End Get
        Set(ByVal value As String)
            SetColumnValue(Columns.ModifiedBy, value)
        End Set
    End Property

    <XmlAttribute("AnoLectivoConclusao")> _
    Public Property AnoLectivoConclusao() As String
        Get
            ' Free-form string of up to 50 characters, returned as stored.
            Return GetColumnValue(Of [String])(Columns.AnoLectivoConclusao)
        End Get
        Set(ByVal value As String)
            SetColumnValue(Columns.AnoLectivoConclusao, value)
        End Set
    End Property

#End Region

#Region "Shared Methods"
    ''' <summary>
    ''' Every parameter is a non-nullable value or a string, so each nullable numeric or date column
    ''' is written with a concrete value. For example, passing 0 for varPap stores 0, not null. The
    ''' primary key is left for the database to generate. CreatedOn and ModifiedOn are set from the
    ''' arguments and do not rely on the column default.
    ''' </summary>
    Public Shared Sub Insert(ByVal varFk_Matricula As Integer, ByVal varPap As Double, ByVal varFct As Double, ByVal varMcd As Double, ByVal varMediaCurso As Double, ByVal varDataCartaCurso As DateTime, ByVal varMediaAcessoES As Double, ByVal varTermoLivro As Integer, ByVal varTermoFolha As Integer, ByVal varCreatedOn As DateTime, ByVal varCreatedBy As String, ByVal varModifiedOn As DateTime, ByVal varModifiedBy As String, ByVal varAnoLectivoConclusao As String)
        Dim item As New Habilitacao()

        item.Fk_Matricula = varFk_Matricula
        item.Pap = varPap
        item.Fct = varFct
        item.Mcd = varMcd
        item.MediaCurso = varMediaCurso
        item.DataCartaCurso = varDataCartaCurso
        item.MediaAcessoES = varMediaAcessoES
        item.TermoLivro = varTermoLivro
        item.TermoFolha = varTermoFolha
        item.CreatedOn = varCreatedOn
        item.CreatedBy = varCreatedBy
        item.ModifiedOn = varModifiedOn
        item.ModifiedBy = varModifiedBy
        item.AnoLectivoConclusao = varAnoLectivoConclusao
        ' Save takes a user name. Inside a web request it comes from the request's user; outside
        ' one, such as a background thread, it comes from the thread's current principal.
        If HttpContext.Current IsNot Nothing Then
            item.Save(HttpContext.Current.User.Identity.Name)
        Else
            item.Save(Thread.CurrentPrincipal.Identity.Name)
        End If
    End Sub

    ''' <summary>
    ''' Builds a fresh record instead of loading the row, sets its key, and fills every column from
    ''' the arguments. A caller who wants to keep a column's current value must pass that value
    ''' again.
    ''' </summary>
    Public Shared Sub Update(ByVal varPk_Habilitacao As Integer, ByVal varFk_Matricula As Integer, ByVal varPap As Double, ByVal varFct As Double, ByVal varMcd As Double, ByVal varMediaCurso As Double, ByVal varDataCartaCurso As DateTime, ByVal varMediaAcessoES As Double, ByVal varTermoLivro As Integer, ByVal varTermoFolha As Integer, ByVal varCreatedOn As DateTime, ByVal varCreatedBy As String, ByVal varModifiedOn As DateTime, ByVal varModifiedBy As String, ByVal varAnoLectivoConclusao As String)
        Dim item As New Habilitacao()

        item.Pk_Habilitacao = varPk_Habilitacao
        item.Fk_Matricula = varFk_Matricula
        item.Pap = varPap
        item.Fct = varFct
        item.Mcd = varMcd
        item.MediaCurso = varMediaCurso
        item.DataCartaCurso = varDataCartaCurso
        item.MediaAcessoES = varMediaAcessoES
        item.TermoLivro = varTermoLivro
        item.TermoFolha = varTermoFolha
        item.CreatedOn = varCreatedOn
        item.CreatedBy = varCreatedBy
        item.ModifiedOn = varModifiedOn
        item.ModifiedBy = varModifiedBy
        item.AnoLectivoConclusao = varAnoLectivoConclusao

        ' The parameterless constructor marked the record new. Clearing IsNew makes Save treat it
        ' as the existing row identified by varPk_Habilitacao instead of inserting a new one.
        item.IsNew = False
        ' Same user-name selection as in Insert.
        If HttpContext.Current IsNot Nothing Then
            item.Save(HttpContext.Current.User.Identity.Name)
        Else
            item.Save(Thread.CurrentPrincipal.Identity.Name)
        End If
    End Sub

#End Region

#Region "Typed Columns"

    ''' <summary>
    ''' Each accessor returns the column at the position GetTableSchema added it. Index 0 is
    ''' PK_Habilitacao; index 1 would become a different column if the Add order changed.
    ''' </summary>
    Public Shared ReadOnly Property Pk_HabilitacaoColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(0)
        End Get
    End Property

    Public Shared ReadOnly Property Fk_MatriculaColumn() As TableSchema.TableColumn
        Get
            ' Index 1: FK_Matricula, the second column added.
            Return Schema.Columns(1)
        End Get
    End Property

    Public Shared ReadOnly Property PapColumn() As TableSchema.TableColumn
        Get
            ' Index 2: PAP.
            Return Schema.Columns(2)
        End Get
    End Property

    Public Shared ReadOnly Property FctColumn() As TableSchema.TableColumn
        Get
            ' Index 3: FCT.
            Return Schema.Columns(3)
        End Get
    End Property

    Public Shared ReadOnly Property McdColumn() As TableSchema.TableColumn
        Get
            ' Index 4: MCD.
            Return Schema.Columns(4)
        End Get
    End Property

    Public Shared ReadOnly Property MediaCursoColumn() As TableSchema.TableColumn
        Get
            ' Index 5: MediaCurso.
            Return Schema.Columns(5)
        End Get
    End Property

    Public Shared ReadOnly Property DataCartaCursoColumn() As TableSchema.TableColumn
        Get
            ' Index 6: DataCartaCurso.
            Return Schema.Columns(6)
        End Get
    End Property

    Public Shared ReadOnly Property MediaAcessoESColumn() As TableSchema.TableColumn
        Get
            ' Index 7: MediaAcessoES.
            Return Schema.Columns(7)
        End Get
    End Property

    Public Shared ReadOnly Property TermoLivroColumn() As TableSchema.TableColumn
        Get
            ' Index 8: TermoLivro.
            Return Schema.Columns(8)
        End Get
    End Property

    Public Shared ReadOnly Property TermoFolhaColumn() As TableSchema.TableColumn
        Get
            ' Index 9: TermoFolha.
            Return Schema.Columns(9)
        End Get
    End Property

    Public Shared ReadOnly Property CreatedOnColumn() As TableSchema.TableColumn
        Get
            ' Index 10: CreatedOn.
            Return Schema.Columns(10)
        End Get
    End Property

    Public Shared ReadOnly Property CreatedByColumn() As TableSchema.TableColumn
        Get
            ' Index 11: CreatedBy.
            Return Schema.Columns(11)
        End Get
    End Property

    Public Shared ReadOnly Property ModifiedOnColumn() As TableSchema.TableColumn
        Get
            ' Index 12: ModifiedOn.
            Return Schema.Columns(12)
        End Get
    End Property

    Public Shared ReadOnly Property ModifiedByColumn() As TableSchema.TableColumn
        Get
            ' Index 13: ModifiedBy.
            Return Schema.Columns(13)
        End Get
    End Property

    Public Shared ReadOnly Property AnoLectivoConclusaoColumn() As TableSchema.TableColumn
        Get
            ' Index 14: AnoLectivoConclusao, the last column added.
            Return Schema.Columns(14)
        End Get
    End Property

#End Region

#Region "Columns Struct"
    ''' <summary>
    ''' Holds the database column names used as keys by every property getter and setter. Each
    ''' string must equal the ColumnName given in GetTableSchema, including case such as "PAP" and
    ''' "FK_Matricula", for the values to be found.
    ''' </summary>
    Public Structure Columns

        ''' <summary>
        ''' A Visual Basic Structure must declare at least one non-shared member. This field meets
        ''' that rule and is otherwise unused by the shown code.
        ''' </summary>
        Dim x As Integer
        ''' <summary>
        ''' Primary key name, matching the first column added to the schema.
        ''' </summary>
        Public Shared Pk_Habilitacao As String = "PK_Habilitacao"
        Public Shared Fk_Matricula As String = "FK_Matricula"
        ''' <summary>
        ''' The database names of these three columns are upper case while the property names are
        ''' not, so lookups must use these strings.
        ''' </summary>
        Public Shared Pap As String = "PAP"
        Public Shared Fct As String = "FCT"
        Public Shared Mcd As String = "MCD"
        Public Shared MediaCurso As String = "MediaCurso"
        Public Shared DataCartaCurso As String = "DataCartaCurso"
        Public Shared MediaAcessoES As String = "MediaAcessoES"
        Public Shared TermoLivro As String = "TermoLivro"
        Public Shared TermoFolha As String = "TermoFolha"
        Public Shared CreatedOn As String = "CreatedOn"
        Public Shared CreatedBy As String = "CreatedBy"
        Public Shared ModifiedOn As String = "ModifiedOn"
        Public Shared ModifiedBy As String = "ModifiedBy"
        ''' <summary>
        ''' Last entry, matching the column at index 14.
        ''' </summary>
        Public Shared AnoLectivoConclusao As String = "AnoLectivoConclusao"
    End Structure

#End Region
End Class

End Namespace
