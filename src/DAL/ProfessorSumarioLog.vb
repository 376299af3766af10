Imports System
Imports SubSonic
Imports SubSonic.Utilities
Imports System.Xml.Serialization

Namespace DAL
''' <summary>
''' This is an ActiveRecord class which wraps the P_ProfessorSumarioLog table.
''' </summary>
<Serializable()> _
Public Class ProfessorSumarioLog
    Inherits ActiveRecord(Of ProfessorSumarioLog)
#Region ".ctors and Default Settings"

    ''' <summary>
    ''' Default constructor. It builds the schema if needed, applies the SubSonic default values and
    ''' marks the record new, so Save inserts a row rather than updating one.
    ''' </summary>
    Public Sub New()
        ' The schema is built before InitSetDefaults runs, so the defaults are applied to a table
        ' description that already holds all 31 columns added in GetTableSchema.
        SetSQLProps()
        ' Defaults are set before MarkNew, and no stored row is read here, so every column value
        ' on the fresh object comes from SetDefaults until a caller assigns it.
        InitSetDefaults()
        ' MarkNew is the last step, so none of the earlier calls can change the new state. Insert
        ' depends on it to get an insert from Save, and Update has to clear it again with IsNew =
        ' False.
        MarkNew()
    End Sub

    ''' <summary>
    ''' Unlike the parameterless constructor, this one skips InitSetDefaults. With True, the column
    ''' defaults come from the database through ForceDefaults. With False, no defaults are applied
    ''' at all and every column starts unset.
    ''' </summary>
    Public Sub New(ByVal useDatabaseDefaults As Boolean)
        ' The schema is built before the branch, so ForceDefaults and MarkNew both run against the
        ' full column list whatever value the flag has.
        SetSQLProps()
        ' Example: New(True) runs SetSQLProps, ForceDefaults and MarkNew. New(False) runs only
        ' SetSQLProps and MarkNew. New() runs SetSQLProps, SetDefaults and MarkNew. All three
        ' leave the object marked new.
        If useDatabaseDefaults Then
            ForceDefaults()
        End If
        ' This call sits outside the If, so both flag values end with a new object that Save will
        ' insert rather than update.
        MarkNew()
    End Sub

    ''' <summary>
    ''' Kept as a separate step so the constructors that build or load a row share one call for the
    ''' SubSonic defaults. The useDatabaseDefaults constructor deliberately bypasses it.
    ''' </summary>
    Private Sub InitSetDefaults()
        ' Being Private, it is reached only from the three constructors here that call it. A
        ' change to default handling for this class therefore means changing this one body.
        SetDefaults()
    End Sub

    ''' <summary>
    ''' Loads the row whose PK_ProfessorSumarioLog equals keyID. MarkNew is not called here, unlike
    ''' the constructors that start a fresh row.
    ''' </summary>
    Public Sub New(ByVal keyID As Object)
        ' Order matters here: schema, then defaults, then the load. Values read from the stored
        ' row replace the defaults for every column the load fills.
        SetSQLProps()
        InitSetDefaults()
        ' keyID is typed Object, but the key column is declared Int32, so the value passed is
        ' normally the Integer from Pk_ProfessorSumarioLog. For example, New
        ' ProfessorSumarioLog(42) asks for the row whose key is 42.
        LoadByKey(keyID)
    End Sub

    ''' <summary>
    ''' Loads by an arbitrary column. Pass one of the Columns strings as columnName so the name
    ''' matches a column declared in GetTableSchema.
    ''' </summary>
    Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
        ' This uses the same schema-then-defaults order as the key constructor, so the load in the
        ' next step overwrites defaults with stored values.
        SetSQLProps()
        InitSetDefaults()
        ' Example: New ProfessorSumarioLog(ProfessorSumarioLog.Columns.Fk_Sumario, 7) loads by the
        ' column named FK_Sumario with value 7. That column is not declared unique in the schema,
        ' so more than one row can carry 7, and which one loads is left to LoadByParam.
        LoadByParam(columnName, columnValue)
    End Sub

    ''' <summary>
    ''' Every constructor calls this first, so the schema exists before any GetColumnValue or
    ''' SetColumnValue touches a column.
    ''' </summary>
    Protected Shared Sub SetSQLProps()
        ' GetTableSchema is Private, so this Protected Shared wrapper is how the constructors and
        ' the Schema property reach it. It keeps no state of its own.
        GetTableSchema()
    End Sub

#End Region

#Region "Schema Accessor"

    ''' <summary>
    ''' Shared code such as CreateQuery and the *Column accessors can reach the schema without any
    ''' instance existing, so the first access builds it here.
    ''' </summary>
    Public Shared ReadOnly Property Schema() As TableSchema.Table
        Get
            ' BaseSchema stays Nothing until GetTableSchema assigns it, so this test is what sends
            ' the first Shared access into the build.
            If BaseSchema Is Nothing Then
                SetSQLProps()
            End If
            ' Once built, BaseSchema holds the 31-column table that CreateQuery and every
            ' ...Column accessor read.
            Return BaseSchema
        End Get
    End Property

    ''' <summary>
    ''' Guarded by IsSchemaInitialized, so only the first caller builds the table description and
    ''' later constructor calls reuse it. The order of the Columns.Add calls below fixes the
    ''' positions read by the Shared Columns accessors (0 to 30).
    ''' </summary>
    Private Shared Sub GetTableSchema()
        ' When the guard holds, the whole body is skipped, so no column is added to Columns a
        ' second time by a later constructor or Schema access.
        If Not IsSchemaInitialized Then
            'Schema declaration
            Dim schemaTable As TableSchema.Table = New TableSchema.Table("P_ProfessorSumarioLog", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
            ' The provider name used to build this table must stay identical to the one the schema
            ' is registered under below. Otherwise queries would look the table up in a provider
            ' that never received it.
            schemaTable.Columns = New TableSchema.TableColumnCollection()
            ' The owner schema dbo is set before any column is added. It is the schema under which
            ' P_ProfessorSumarioLog is addressed.
            schemaTable.SchemaName = "dbo"
            'columns

            Dim colvarPkProfessorSumarioLog As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
            ' Index 0. AutoIncrement means the database assigns the key, which is why Insert takes
            ' no key argument and only Update sets it.
            colvarPkProfessorSumarioLog.ColumnName = "PK_ProfessorSumarioLog"
            ' Int32 maps to the Integer property. MaxLength 0 is used on every non-text column in
            ' this build, and only the AnsiString columns carry a real length.
            colvarPkProfessorSumarioLog.DataType = DbType.Int32
            colvarPkProfessorSumarioLog.MaxLength = 0
            colvarPkProfessorSumarioLog.AutoIncrement = True
            ' This is the single IsNullable False column among the 31, which is why its property
            ' is a plain Integer with no HasValue companion.
            colvarPkProfessorSumarioLog.IsNullable = False
            ' This is the only IsPrimaryKey column, so it is the key that LoadByKey matches in
            ' New(keyID) and the value Update sets to choose its row.
            colvarPkProfessorSumarioLog.IsPrimaryKey = True
            colvarPkProfessorSumarioLog.IsForeignKey = False
            colvarPkProfessorSumarioLog.IsReadOnly = False
            ' It is added first, so it sits at index 0, the position Pk_ProfessorSumarioLogColumn
            ' returns.
            schemaTable.Columns.Add(colvarPkProfessorSumarioLog)

            ' Index 1. This and every other FK_ column is nullable and declared with IsForeignKey
            ' False. NULL is handled through the matching HasValue property, not through any
            ' relation.
            Dim colvarFkSumario As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
            colvarFkSumario.ColumnName = "FK_Sumario"
            colvarFkSumario.DataType = DbType.Int32
            colvarFkSumario.MaxLength = 0
            colvarFkSumario.AutoIncrement = False
            ' IsNullable True is what allows Fk_SumarioHasValue = False to store NULL in this
            ' column.
            colvarFkSumario.IsNullable = True
            colvarFkSumario.IsPrimaryKey = False
            colvarFkSumario.IsForeignKey = False
            colvarFkSumario.IsReadOnly = False
            ' This is the second Add, at index 1, the position returned by Fk_SumarioColumn.
            schemaTable.Columns.Add(colvarFkSumario)

            ' Indexes 2 to 12 hold the Inicial columns, the summary as it stood before the change.
            ' Their counterparts at 13 to 23 hold it after the change, always 11 positions later.
            Dim colvarFkProfessorInicial As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
            ' Index 2 begins the before-change block. Its partner FK_Professor is at 2 + 11 = 13.
            colvarFkProfessorInicial.ColumnName = "FK_ProfessorInicial"
            colvarFkProfessorInicial.DataType = DbType.Int32
            colvarFkProfessorInicial.MaxLength = 0
            colvarFkProfessorInicial.AutoIncrement = False
            colvarFkProfessorInicial.IsNullable = True
            colvarFkProfessorInicial.IsPrimaryKey = False
            colvarFkProfessorInicial.IsForeignKey = False
            colvarFkProfessorInicial.IsReadOnly = False
            schemaTable.Columns.Add(colvarFkProfessorInicial)

            Dim colvarDataSumarioInicial As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
            colvarDataSumarioInicial.ColumnName = "DataSumarioInicial"
            ' The DateTime type matches the Nullable(Of DateTime) reads in DataSumarioInicial.
            ' Index 3, with its partner DataSumario at 14.
            colvarDataSumarioInicial.DataType = DbType.DateTime
            colvarDataSumarioInicial.MaxLength = 0
            colvarDataSumarioInicial.AutoIncrement = False
            colvarDataSumarioInicial.IsNullable = True
            colvarDataSumarioInicial.IsPrimaryKey = False
            colvarDataSumarioInicial.IsForeignKey = False
            colvarDataSumarioInicial.IsReadOnly = False
            schemaTable.Columns.Add(colvarDataSumarioInicial)

            Dim colvarFkTempoLectivoInicial As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
            ' Index 4, with its partner FK_TempoLectivo at 15.
            colvarFkTempoLectivoInicial.ColumnName = "FK_TempoLectivoInicial"
            colvarFkTempoLectivoInicial.DataType = DbType.Int32
            colvarFkTempoLectivoInicial.MaxLength = 0
            colvarFkTempoLectivoInicial.AutoIncrement = False
            colvarFkTempoLectivoInicial.IsNullable = True
            colvarFkTempoLectivoInicial.IsPrimaryKey = False
            colvarFkTempoLectivoInicial.IsForeignKey = False
            colvarFkTempoLectivoInicial.IsReadOnly = False
            schemaTable.Columns.Add(colvarFkTempoLectivoInicial)

            Dim colvarFkTurmaInicial As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
            ' Index 5, with its partner FK_Turma at 16.
            colvarFkTurmaInicial.ColumnName = "FK_TurmaInicial"
            colvarFkTurmaInicial.DataType = DbType.Int32
            colvarFkTurmaInicial.MaxLength = 0
            colvarFkTurmaInicial.AutoIncrement = False
            colvarFkTurmaInicial.IsNullable = True
            colvarFkTurmaInicial.IsPrimaryKey = False
            colvarFkTurmaInicial.IsForeignKey = False
            colvarFkTurmaInicial.IsReadOnly = False
            schemaTable.Columns.Add(colvarFkTurmaInicial)

            Dim colvarFkOfertaTurnoInicial As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
            ' Index 6, with its partner FK_OfertaTurno at 17.
            colvarFkOfertaTurnoInicial.ColumnName = "FK_OfertaTurnoInicial"
            colvarFkOfertaTurnoInicial.DataType = DbType.Int32
            colvarFkOfertaTurnoInicial.MaxLength = 0
            colvarFkOfertaTurnoInicial.AutoIncrement = False
            colvarFkOfertaTurnoInicial.IsNullable = True
            colvarFkOfertaTurnoInicial.IsPrimaryKey = False
            colvarFkOfertaTurnoInicial.IsForeignKey = False
            colvarFkOfertaTurnoInicial.IsReadOnly = False
            schemaTable.Columns.Add(colvarFkOfertaTurnoInicial)

            Dim colvarFkDisciplinaInicial As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
            ' Index 7, with its partner FK_Disciplina at 18.
            colvarFkDisciplinaInicial.ColumnName = "FK_DisciplinaInicial"
            colvarFkDisciplinaInicial.DataType = DbType.Int32
            colvarFkDisciplinaInicial.MaxLength = 0
            colvarFkDisciplinaInicial.AutoIncrement = False
            colvarFkDisciplinaInicial.IsNullable = True
            colvarFkDisciplinaInicial.IsPrimaryKey = False
            colvarFkDisciplinaInicial.IsForeignKey = False
            colvarFkDisciplinaInicial.IsReadOnly = False
            schemaTable.Columns.Add(colvarFkDisciplinaInicial)

            Dim colvarNumeroSumarioInicial As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
            ' Int32 like the FK_ columns, but it carries no FK_ prefix. Index 8, with its partner
            ' NumeroSumario at 19.
            colvarNumeroSumarioInicial.ColumnName = "NumeroSumarioInicial"
            colvarNumeroSumarioInicial.DataType = DbType.Int32
            colvarNumeroSumarioInicial.MaxLength = 0
            colvarNumeroSumarioInicial.AutoIncrement = False
            colvarNumeroSumarioInicial.IsNullable = True
            colvarNumeroSumarioInicial.IsPrimaryKey = False
            colvarNumeroSumarioInicial.IsForeignKey = False
            colvarNumeroSumarioInicial.IsReadOnly = False
            schemaTable.Columns.Add(colvarNumeroSumarioInicial)

            ' A MaxLength of Integer.MaxValue declares no practical length limit for the text.
            ' This differs from the 50-character time columns and the 255-character
            ' TipoUtilizador.
            Dim colvarDescricaoInicial As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
            colvarDescricaoInicial.ColumnName = "DescricaoInicial"
            ' AnsiString is non-Unicode text. Index 9, with its partner Descricao at 20.
            colvarDescricaoInicial.DataType = DbType.AnsiString
            colvarDescricaoInicial.MaxLength = Integer.MaxValue
            colvarDescricaoInicial.AutoIncrement = False
            colvarDescricaoInicial.IsNullable = True
            colvarDescricaoInicial.IsPrimaryKey = False
            colvarDescricaoInicial.IsForeignKey = False
            colvarDescricaoInicial.IsReadOnly = False
            schemaTable.Columns.Add(colvarDescricaoInicial)

            Dim colvarFkDistribuicaoModuloInicial As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
            ' Index 10, with its partner FK_DistribuicaoModulo at 21.
            colvarFkDistribuicaoModuloInicial.ColumnName = "FK_DistribuicaoModuloInicial"
            colvarFkDistribuicaoModuloInicial.DataType = DbType.Int32
            colvarFkDistribuicaoModuloInicial.MaxLength = 0
            colvarFkDistribuicaoModuloInicial.AutoIncrement = False
            colvarFkDistribuicaoModuloInicial.IsNullable = True
            colvarFkDistribuicaoModuloInicial.IsPrimaryKey = False
            colvarFkDistribuicaoModuloInicial.IsForeignKey = False
            colvarFkDistribuicaoModuloInicial.IsReadOnly = False
            schemaTable.Columns.Add(colvarFkDistribuicaoModuloInicial)

            ' Start and end times are stored as non-Unicode text of at most 50 characters, not as
            ' a time type. No format is checked in this class.
            Dim colvarHoraInicioInicial As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
            colvarHoraInicioInicial.ColumnName = "HoraInicioInicial"
            ' Index 11, with its partner HoraInicio at 22.
            colvarHoraInicioInicial.DataType = DbType.AnsiString
            colvarHoraInicioInicial.MaxLength = 50
            colvarHoraInicioInicial.AutoIncrement = False
            colvarHoraInicioInicial.IsNullable = True
            colvarHoraInicioInicial.IsPrimaryKey = False
            colvarHoraInicioInicial.IsForeignKey = False
            colvarHoraInicioInicial.IsReadOnly = False
            schemaTable.Columns.Add(colvarHoraInicioInicial)

            Dim colvarHoraFimInicial As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
            ' Index 12 closes the before-change block. Its partner HoraFim is at 23.
            colvarHoraFimInicial.ColumnName = "HoraFimInicial"
            colvarHoraFimInicial.DataType = DbType.AnsiString
            colvarHoraFimInicial.MaxLength = 50
            colvarHoraFimInicial.AutoIncrement = False
            colvarHoraFimInicial.IsNullable = True
            colvarHoraFimInicial.IsPrimaryKey = False
            colvarHoraFimInicial.IsForeignKey = False
            colvarHoraFimInicial.IsReadOnly = False
            schemaTable.Columns.Add(colvarHoraFimInicial)

            ' Index 13 is the start of the after-change block. It repeats the Inicial order
            ' exactly: Fk_ProfessorInicial at 2 pairs with Fk_Professor at 13.
            Dim colvarFkProfessor As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
            colvarFkProfessor.ColumnName = "FK_Professor"
            colvarFkProfessor.DataType = DbType.Int32
            colvarFkProfessor.MaxLength = 0
            colvarFkProfessor.AutoIncrement = False
            colvarFkProfessor.IsNullable = True
            colvarFkProfessor.IsPrimaryKey = False
            colvarFkProfessor.IsForeignKey = False
            colvarFkProfessor.IsReadOnly = False
            schemaTable.Columns.Add(colvarFkProfessor)

            Dim colvarDataSumario As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
            ' Index 14, which is 3 + 11, the after-change counterpart of DataSumarioInicial. It is
            ' also DateTime and nullable.
            colvarDataSumario.ColumnName = "DataSumario"
            colvarDataSumario.DataType = DbType.DateTime
            colvarDataSumario.MaxLength = 0
            colvarDataSumario.AutoIncrement = False
            colvarDataSumario.IsNullable = True
            colvarDataSumario.IsPrimaryKey = False
            colvarDataSumario.IsForeignKey = False
            colvarDataSumario.IsReadOnly = False
            schemaTable.Columns.Add(colvarDataSumario)

            Dim colvarFkTempoLectivo As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
            colvarFkTempoLectivo.ColumnName = "FK_TempoLectivo"
            colvarFkTempoLectivo.DataType = DbType.Int32
            colvarFkTempoLectivo.MaxLength = 0
            colvarFkTempoLectivo.AutoIncrement = False
            colvarFkTempoLectivo.IsNullable = True
            colvarFkTempoLectivo.IsPrimaryKey = False
            colvarFkTempoLectivo.IsForeignKey = False
            colvarFkTempoLectivo.IsReadOnly = False
            schemaTable.Columns.Add(colvarFkTempoLectivo)

            Dim colvarFkTurma As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
            colvarFkTurma.ColumnName = "FK_Turma"
            colvarFkTurma.DataType = DbType.Int32
            colvarFkTurma.MaxLength = 0
            colvarFkTurma.AutoIncrement = False
            colvarFkTurma.IsNullable = True
            colvarFkTurma.IsPrimaryKey = False
            colvarFkTurma.IsForeignKey = False
            colvarFkTurma.IsReadOnly = False
            schemaTable.Columns.Add(colvarFkTurma)

            Dim colvarFkOfertaTurno As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
            colvarFkOfertaTurno.ColumnName = "FK_OfertaTurno"
            colvarFkOfertaTurno.DataType = DbType.Int32
            colvarFkOfertaTurno.MaxLength = 0
            colvarFkOfertaTurno.AutoIncrement = False
            colvarFkOfertaTurno.IsNullable = True
            colvarFkOfertaTurno.IsPrimaryKey = False
            colvarFkOfertaTurno.IsForeignKey = False
            colvarFkOfertaTurno.IsReadOnly = False
            schemaTable.Columns.Add(colvarFkOfertaTurno)

            Dim colvarFkDisciplina As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
            colvarFkDisciplina.ColumnName = "FK_Disciplina"
            colvarFkDisciplina.DataType = DbType.Int32
            colvarFkDisciplina.MaxLength = 0
            colvarFkDisciplina.AutoIncrement = False
            colvarFkDisciplina.IsNullable = True
            colvarFkDisciplina.IsPrimaryKey = False
            colvarFkDisciplina.IsForeignKey = False
            colvarFkDisciplina.IsReadOnly = False
            schemaTable.Columns.Add(colvarFkDisciplina)

            Dim colvarNumeroSumario As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
            colvarNumeroSumario.ColumnName = "NumeroSumario"
            colvarNumeroSumario.DataType = DbType.Int32
            colvarNumeroSumario.MaxLength = 0
            colvarNumeroSumario.AutoIncrement = False
            colvarNumeroSumario.IsNullable = True
            colvarNumeroSumario.IsPrimaryKey = False
            colvarNumeroSumario.IsForeignKey = False
            colvarNumeroSumario.IsReadOnly = False
            schemaTable.Columns.Add(colvarNumeroSumario)

            Dim colvarDescricao As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
            ' Index 20 has the same Integer.MaxValue length as DescricaoInicial at 9, so both
            ' sides of the change accept text of the same size.
            colvarDescricao.ColumnName = "Descricao"
            colvarDescricao.DataType = DbType.AnsiString
            colvarDescricao.MaxLength = Integer.MaxValue
            colvarDescricao.AutoIncrement = False
            colvarDescricao.IsNullable = True
            colvarDescricao.IsPrimaryKey = False
            colvarDescricao.IsForeignKey = False
            colvarDescricao.IsReadOnly = False
            schemaTable.Columns.Add(colvarDescricao)

            Dim colvarFkDistribuicaoModulo As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
            colvarFkDistribuicaoModulo.ColumnName = "FK_DistribuicaoModulo"
            colvarFkDistribuicaoModulo.DataType = DbType.Int32
            colvarFkDistribuicaoModulo.MaxLength = 0
            colvarFkDistribuicaoModulo.AutoIncrement = False
            colvarFkDistribuicaoModulo.IsNullable = True
            colvarFkDistribuicaoModulo.IsPrimaryKey = False
            colvarFkDistribuicaoModulo.IsForeignKey = False
            colvarFkDistribuicaoModulo.IsReadOnly = False
            schemaTable.Columns.Add(colvarFkDistribuicaoModulo)

            Dim colvarHoraInicio As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
            colvarHoraInicio.ColumnName = "HoraInicio"
            colvarHoraInicio.DataType = DbType.AnsiString
            colvarHoraInicio.MaxLength = 50
            colvarHoraInicio.AutoIncrement = False
            colvarHoraInicio.IsNullable = True
            colvarHoraInicio.IsPrimaryKey = False
            colvarHoraInicio.IsForeignKey = False
            colvarHoraInicio.IsReadOnly = False
            schemaTable.Columns.Add(colvarHoraInicio)

            Dim colvarHoraFim As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
            colvarHoraFim.ColumnName = "HoraFim"
            colvarHoraFim.DataType = DbType.AnsiString
            ' Index 23 is the last after-change column. 23 - 11 = 12 gives its partner
            ' HoraFimInicial.
            colvarHoraFim.MaxLength = 50
            colvarHoraFim.AutoIncrement = False
            colvarHoraFim.IsNullable = True
            colvarHoraFim.IsPrimaryKey = False
            colvarHoraFim.IsForeignKey = False
            colvarHoraFim.IsReadOnly = False
            schemaTable.Columns.Add(colvarHoraFim)

            ' Indexes 24 to 30 describe the change itself: who made it, their type, the address
            ' and the create/modify stamps.
            Dim colvarFkUtilizador As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
            colvarFkUtilizador.ColumnName = "FK_Utilizador"
            ' Index 24. It is nullable like the other FK_ columns, so a log row can be stored with
            ' no user id.
            colvarFkUtilizador.DataType = DbType.Int32
            colvarFkUtilizador.MaxLength = 0
            colvarFkUtilizador.AutoIncrement = False
            colvarFkUtilizador.IsNullable = True
            colvarFkUtilizador.IsPrimaryKey = False
            colvarFkUtilizador.IsForeignKey = False
            colvarFkUtilizador.IsReadOnly = False
            schemaTable.Columns.Add(colvarFkUtilizador)

            Dim colvarTipoUtilizador As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
            colvarTipoUtilizador.ColumnName = "TipoUtilizador"
            colvarTipoUtilizador.DataType = DbType.AnsiString
            ' Index 25. Apart from the two Integer.MaxValue description columns, 255 is the
            ' longest length declared in this table.
            colvarTipoUtilizador.MaxLength = 255
            colvarTipoUtilizador.AutoIncrement = False
            colvarTipoUtilizador.IsNullable = True
            colvarTipoUtilizador.IsPrimaryKey = False
            colvarTipoUtilizador.IsForeignKey = False
            colvarTipoUtilizador.IsReadOnly = False
            schemaTable.Columns.Add(colvarTipoUtilizador)

            ' 50 characters holds any dotted IPv4 address (at most 15) or IPv6 text (at most 45).
            Dim colvarEnderecoIP As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
            colvarEnderecoIP.ColumnName = "EnderecoIP"
            colvarEnderecoIP.DataType = DbType.AnsiString
            ' Index 26, declared with the same 50-character limit as the time and name columns.
            colvarEnderecoIP.MaxLength = 50
            colvarEnderecoIP.AutoIncrement = False
            colvarEnderecoIP.IsNullable = True
            colvarEnderecoIP.IsPrimaryKey = False
            colvarEnderecoIP.IsForeignKey = False
            colvarEnderecoIP.IsReadOnly = False
            schemaTable.Columns.Add(colvarEnderecoIP)

            Dim colvarCreatedOn As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
            colvarCreatedOn.ColumnName = "CreatedOn"
            ' Index 27. A DateTime column, read through the same 1900-01-01 substitute as the
            ' summary dates.
            colvarCreatedOn.DataType = DbType.DateTime
            colvarCreatedOn.MaxLength = 0
            colvarCreatedOn.AutoIncrement = False
            colvarCreatedOn.IsNullable = True
            colvarCreatedOn.IsPrimaryKey = False
            colvarCreatedOn.IsForeignKey = False
            colvarCreatedOn.IsReadOnly = False
            schemaTable.Columns.Add(colvarCreatedOn)

            Dim colvarCreatedBy As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
            colvarCreatedBy.ColumnName = "CreatedBy"
            colvarCreatedBy.DataType = DbType.AnsiString
            ' Index 28, text of at most 50 characters.
            colvarCreatedBy.MaxLength = 50
            colvarCreatedBy.AutoIncrement = False
            colvarCreatedBy.IsNullable = True
            colvarCreatedBy.IsPrimaryKey = False
            colvarCreatedBy.IsForeignKey = False
            colvarCreatedBy.IsReadOnly = False
            schemaTable.Columns.Add(colvarCreatedBy)

            Dim colvarModifiedOn As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
            colvarModifiedOn.ColumnName = "ModifiedOn"
            ' Index 29, a DateTime handled exactly like CreatedOn at 27.
            colvarModifiedOn.DataType = DbType.DateTime
            colvarModifiedOn.MaxLength = 0
            colvarModifiedOn.AutoIncrement = False
            colvarModifiedOn.IsNullable = True
            colvarModifiedOn.IsPrimaryKey = False
            colvarModifiedOn.IsForeignKey = False
            colvarModifiedOn.IsReadOnly = False
            schemaTable.Columns.Add(colvarModifiedOn)

            Dim colvarModifiedBy As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
            colvarModifiedBy.ColumnName = "ModifiedBy"
            colvarModifiedBy.DataType = DbType.AnsiString
            colvarModifiedBy.MaxLength = 50
            colvarModifiedBy.AutoIncrement = False
            colvarModifiedBy.IsNullable = True
            colvarModifiedBy.IsPrimaryKey = False
            colvarModifiedBy.IsForeignKey = False
            colvarModifiedBy.IsReadOnly = False
            ' This is the 31st Add, at index 30. The Shared Columns accessors assume this count of
            ' 31 and this order.
            schemaTable.Columns.Add(colvarModifiedBy)

            ' BaseSchema is assigned before registration, so Schema returns this table even while
            ' the provider call runs.
            BaseSchema = schemaTable
            'add this schema to the provider
            'so we can query it later
            DataService.Providers("SubSonicProviderTelsaTra").AddSchema("P_ProfessorSumarioLog", schemaTable)
        End If
    End Sub

#End Region

#Region "Query Accessor"

    ''' <summary>
    ''' Reading Schema here builds the table description if no instance has been created yet.
    ''' </summary>
    Public Shared Function CreateQuery() As Query
        ' Each call builds a separate Query over the same Schema, so conditions added by one
        ' caller stay on that caller's Query object.
        Return New Query(Schema)
    End Function

#End Region

#Region "Props"


    ''' <summary>
    ''' The only column declared non-nullable, so it is read as a plain Integer without the Nullable
    ''' wrapper and sentinel used by the other numeric columns.
    ''' </summary>
    <XmlAttribute("Pk_ProfessorSumarioLog")> _
    Public Property Pk_ProfessorSumarioLog() As Integer
        Get
            ' No NULL handling is needed because the column is non-nullable. On an object not yet
            ' saved, the database has not assigned a key, so this reads whatever the defaults
            ' left.
            Return GetColumnValue(Of Integer)(Columns.Pk_ProfessorSumarioLog)
        End Get
        Set(ByVal value As Integer)
            ' Update calls this setter to pick the target row. Insert never does, which leaves the
            ' key to the database.
            SetColumnValue(Columns.Pk_ProfessorSumarioLog, value)
        End Set
    End Property


    ''' <summary>
    ''' A NULL in the column reads as 0, so a stored 0 and NULL look the same here. Use
    ''' Fk_SumarioHasValue to tell them apart. The setter always writes a number, never NULL.
    ''' </summary>
    <XmlAttribute("Fk_Sumario")> _
    Public Property Fk_Sumario() As Integer
        Get
            ' Reading as Nullable(Of Integer) keeps the DBNull case distinguishable before it is
            ' collapsed to 0.
            Dim result As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Sumario)
            ' Example: a stored NULL returns 0, a stored 15 returns 15, and a stored 0 also
            ' returns 0.
            If Not result.HasValue Then
                Return 0
            Else
                Return result.Value
            End If
        End Get
        Set(ByVal value As Integer)
            ' Writes the Integer as given. Assigning 0 stores 0 rather than NULL, after which
            ' Fk_SumarioHasValue reads True.
            SetColumnValue(Columns.Fk_Sumario, value)
        End Set
    End Property


    ''' <summary>
    ''' Marked XmlIgnore, so XML output carries only Fk_Sumario. Deserializing writes that 0 back
    ''' through the setter, and a NULL becomes a stored 0 after a round trip.
    ''' </summary>
    <XmlIgnore()> _
    Public Property Fk_SumarioHasValue() As Boolean
        Get
            ' Reads the column on every call instead of caching, so it follows any change made
            ' through Fk_Sumario or through this property's own setter.
            If GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Sumario).HasValue Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            ' False clears the column to NULL. True only fills a NULL column with 0 and leaves an
            ' existing value untouched, so setting True twice never resets a real value.
            Dim current As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Sumario)
            If Not value Then
                ' Example: with 15 stored, setting False writes Nothing, so Fk_Sumario then reads
                ' 0 and this property reads False.
                SetColumnValue(Columns.Fk_Sumario, Nothing)
            ElseIf value And Not current.HasValue Then
                ' This is the same 0 the getter returns for NULL, so turning HasValue on does not
                ' change what Fk_Sumario reads.
                SetColumnValue(Columns.Fk_Sumario, 0)
            End If
        End Set
    End Property


    ''' <summary>
    ''' This is the before-change side of the pair with Fk_Professor. NULL reads as 0 exactly as in
    ''' Fk_Sumario.
    ''' </summary>
    <XmlAttribute("Fk_ProfessorInicial")> _
    Public Property Fk_ProfessorInicial() As Integer
        Get
            Dim result As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_ProfessorInicial)
            If Not result.HasValue Then
                Return 0
            Else
                Return result.Value
            End If
        End Get
        Set(ByVal value As Integer)
            SetColumnValue(Columns.Fk_ProfessorInicial, value)
        End Set
    End Property


    ''' <summary>
    ''' XmlIgnore keeps this flag out of XML, so only Fk_ProfessorInicial is written as an
    ''' attribute.
    ''' </summary>
    <XmlIgnore()> _
    Public Property Fk_ProfessorInicialHasValue() As Boolean
        Get
            If GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_ProfessorInicial).HasValue Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            ' The current value is read before branching, so True leaves a stored id such as 9
            ' unchanged and only fills a NULL column with 0.
            Dim current As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_ProfessorInicial)
            If Not value Then
                SetColumnValue(Columns.Fk_ProfessorInicial, Nothing)
            ElseIf value And Not current.HasValue Then
                SetColumnValue(Columns.Fk_ProfessorInicial, 0)
            End If
        End Set
    End Property


    ''' <summary>
    ''' A NULL date reads as 1900-01-01. A genuine 1900-01-01 cannot be told from NULL without
    ''' DataSumarioInicialHasValue.
    ''' </summary>
    <XmlAttribute("DataSumarioInicial")> _
    Public Property DataSumarioInicial() As DateTime
        Get
            Dim result As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.DataSumarioInicial)
            If Not result.HasValue Then
                ' Example: a NULL column returns 1900-01-01 at midnight, and a stored date is
                ' returned unchanged with its time part.
                Return New DateTime(1900, 1, 1)
            Else
                Return result.Value
            End If
        End Get
        Set(ByVal value As DateTime)
            ' Writes the DateTime as given. The setter has no path back to NULL, which only
            ' DataSumarioInicialHasValue = False provides.
            SetColumnValue(Columns.DataSumarioInicial, value)
        End Set
    End Property


    <XmlIgnore()> _
    Public Property DataSumarioInicialHasValue() As Boolean
        Get
            If GetColumnValue(Of Nullable(Of DateTime))(Columns.DataSumarioInicial).HasValue Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            ' Example: with NULL stored, True writes the 1900-01-01 value. DataSumarioInicial
            ' reads the same date before and after, while this getter changes from False to True.
            Dim current As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.DataSumarioInicial)
            If Not value Then
                SetColumnValue(Columns.DataSumarioInicial, Nothing)
            ElseIf value And Not current.HasValue Then
                ' This is the same 1900-01-01 the getter substitutes for NULL. Keep the two in
                ' step so switching HasValue on leaves the visible date unchanged.
                SetColumnValue(Columns.DataSumarioInicial, New DateTime(1900, 1, 1))
            End If
        End Set
    End Property


    ''' <summary>
    ''' This is the before-change partner of Fk_TempoLectivo. NULL reads 0, and the setter writes 0
    ''' back as a real value.
    ''' </summary>
    <XmlAttribute("Fk_TempoLectivoInicial")> _
    Public Property Fk_TempoLectivoInicial() As Integer
        Get
            Dim result As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_TempoLectivoInicial)
            If Not result.HasValue Then
                Return 0
            Else
                Return result.Value
            End If
        End Get
        Set(ByVal value As Integer)
            SetColumnValue(Columns.Fk_TempoLectivoInicial, value)
        End Set
    End Property


    ''' <summary>
    ''' Like the other HasValue flags, the setter has three outcomes. False clears the column to
    ''' NULL, True on NULL writes 0, and True on a stored value writes nothing.
    ''' </summary>
    <XmlIgnore()> _
    Public Property Fk_TempoLectivoInicialHasValue() As Boolean
        Get
            If GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_TempoLectivoInicial).HasValue Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            Dim current As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_TempoLectivoInicial)
            If Not value Then
                SetColumnValue(Columns.Fk_TempoLectivoInicial, Nothing)
            ElseIf value And Not current.HasValue Then
                SetColumnValue(Columns.Fk_TempoLectivoInicial, 0)
            End If
        End Set
    End Property


    ''' <summary>
    ''' Pairs with Fk_Turma. Comparing the two gives 0 = 0 both when both columns are NULL and when
    ''' both store 0, so check the HasValue flags when that difference matters.
    ''' </summary>
    <XmlAttribute("Fk_TurmaInicial")> _
    Public Property Fk_TurmaInicial() As Integer
        Get
            Dim result As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_TurmaInicial)
            If Not result.HasValue Then
                Return 0
            Else
                Return result.Value
            End If
        End Get
        Set(ByVal value As Integer)
            SetColumnValue(Columns.Fk_TurmaInicial, value)
        End Set
    End Property


    ''' <summary>
    ''' Example: setting True on a column holding 4 reads current as 4, skips both writes and keeps
    ''' 4.
    ''' </summary>
    <XmlIgnore()> _
    Public Property Fk_TurmaInicialHasValue() As Boolean
        Get
            If GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_TurmaInicial).HasValue Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            Dim current As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_TurmaInicial)
            If Not value Then
                SetColumnValue(Columns.Fk_TurmaInicial, Nothing)
            ElseIf value And Not current.HasValue Then
                SetColumnValue(Columns.Fk_TurmaInicial, 0)
            End If
        End Set
    End Property


    ''' <summary>
    ''' Pairs with Fk_OfertaTurno, which sits 11 positions later in the schema.
    ''' </summary>
    <XmlAttribute("Fk_OfertaTurnoInicial")> _
    Public Property Fk_OfertaTurnoInicial() As Integer
        Get
            Dim result As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_OfertaTurnoInicial)
            If Not result.HasValue Then
                Return 0
            Else
                Return result.Value
            End If
        End Get
        Set(ByVal value As Integer)
            SetColumnValue(Columns.Fk_OfertaTurnoInicial, value)
        End Set
    End Property


    ''' <summary>
    ''' The True test combines two Boolean values with And rather than AndAlso. Both are plain
    ''' values read before the test, so evaluating both operands has no side effect.
    ''' </summary>
    <XmlIgnore()> _
    Public Property Fk_OfertaTurnoInicialHasValue() As Boolean
        Get
            If GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_OfertaTurnoInicial).HasValue Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            Dim current As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_OfertaTurnoInicial)
            If Not value Then
                SetColumnValue(Columns.Fk_OfertaTurnoInicial, Nothing)
            ElseIf value And Not current.HasValue Then
                SetColumnValue(Columns.Fk_OfertaTurnoInicial, 0)
            End If
        End Set
    End Property


    ''' <summary>
    ''' Pairs with Fk_Disciplina. NULL reads as 0.
    ''' </summary>
    <XmlAttribute("Fk_DisciplinaInicial")> _
    Public Property Fk_DisciplinaInicial() As Integer
        Get
            Dim result As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_DisciplinaInicial)
            If Not result.HasValue Then
                Return 0
            Else
                Return result.Value
            End If
        End Get
        Set(ByVal value As Integer)
            SetColumnValue(Columns.Fk_DisciplinaInicial, value)
        End Set
    End Property


    <XmlIgnore()> _
    Public Property Fk_DisciplinaInicialHasValue() As Boolean
        Get
            If GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_DisciplinaInicial).HasValue Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            Dim current As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_DisciplinaInicial)
            If Not value Then
                SetColumnValue(Columns.Fk_DisciplinaInicial, Nothing)
            ElseIf value And Not current.HasValue Then
                SetColumnValue(Columns.Fk_DisciplinaInicial, 0)
            End If
        End Set
    End Property


    ''' <summary>
    ''' A summary number of 0 and no number at all both read 0 here. NumeroSumarioInicialHasValue
    ''' tells them apart.
    ''' </summary>
    <XmlAttribute("NumeroSumarioInicial")> _
    Public Property NumeroSumarioInicial() As Integer
        Get
            Dim result As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.NumeroSumarioInicial)
            If Not result.HasValue Then
                Return 0
            Else
                Return result.Value
            End If
        End Get
        Set(ByVal value As Integer)
            SetColumnValue(Columns.NumeroSumarioInicial, value)
        End Set
    End Property


    <XmlIgnore()> _
    Public Property NumeroSumarioInicialHasValue() As Boolean
        Get
            If GetColumnValue(Of Nullable(Of Integer))(Columns.NumeroSumarioInicial).HasValue Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            ' Example: with NULL stored, setting True stores 0, and NumeroSumarioInicial still
            ' reads 0 as before.
            Dim current As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.NumeroSumarioInicial)
            If Not value Then
                SetColumnValue(Columns.NumeroSumarioInicial, Nothing)
            ElseIf value And Not current.HasValue Then
                SetColumnValue(Columns.NumeroSumarioInicial, 0)
            End If
        End Set
    End Property


    ''' <summary>
    ''' String columns have no sentinel and no HasValue companion. NULL comes back as Nothing and
    ''' Nothing is written as given.
    ''' </summary>
    <XmlAttribute("DescricaoInicial")> _
    Public Property DescricaoInicial() As String
        Get
            Return GetColumnValue(Of String)(Columns.DescricaoInicial)
        End Get
        Set(ByVal value As String)
            ' Text of any length is accepted here, and the schema declares Integer.MaxValue as
            ' this column's limit.
            SetColumnValue(Columns.DescricaoInicial, value)
        End Set
    End Property


    ''' <summary>
    ''' Pairs with Fk_DistribuicaoModulo, which sits 11 positions later in the schema.
    ''' </summary>
    <XmlAttribute("Fk_DistribuicaoModuloInicial")> _
    Public Property Fk_DistribuicaoModuloInicial() As Integer
        Get
            Dim result As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_DistribuicaoModuloInicial)
            If Not result.HasValue Then
                Return 0
            Else
                Return result.Value
            End If
        End Get
        Set(ByVal value As Integer)
            SetColumnValue(Columns.Fk_DistribuicaoModuloInicial, value)
        End Set
    End Property


    <XmlIgnore()> _
    Public Property Fk_DistribuicaoModuloInicialHasValue() As Boolean
        Get
            If GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_DistribuicaoModuloInicial).HasValue Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            ' current is read once and is used only by the True branch. The False branch writes
            ' Nothing regardless of what is stored.
            Dim current As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_DistribuicaoModuloInicial)
            If Not value Then
                SetColumnValue(Columns.Fk_DistribuicaoModuloInicial, Nothing)
            ElseIf value And Not current.HasValue Then
                SetColumnValue(Columns.Fk_DistribuicaoModuloInicial, 0)
            End If
        End Set
    End Property


    ''' <summary>
    ''' Free text capped at 50 characters by the schema. The value is stored as passed, with no
    ''' parsing into a time.
    ''' </summary>
    <XmlAttribute("HoraInicioInicial")> _
    Public Property HoraInicioInicial() As String
        Get
            ' Text has no HasValue companion, so callers test the returned string against Nothing
            ' themselves.
            Return GetColumnValue(Of String)(Columns.HoraInicioInicial)
        End Get
        Set(ByVal value As String)
            ' This setter makes no check against the 50-character MaxLength declared in the
            ' schema.
            SetColumnValue(Columns.HoraInicioInicial, value)
        End Set
    End Property


    <XmlAttribute("HoraFimInicial")> _
    Public Property HoraFimInicial() As String
        Get
            ' Pairs with HoraFim, and both are declared with a 50-character limit.
            Return GetColumnValue(Of String)(Columns.HoraFimInicial)
        End Get
        Set(ByVal value As String)
            SetColumnValue(Columns.HoraFimInicial, value)
        End Set
    End Property


    ''' <summary>
    ''' The after-change teacher. It pairs with Fk_ProfessorInicial and reads 0 when NULL, like
    ''' every nullable Integer here.
    ''' </summary>
    <XmlAttribute("Fk_Professor")> _
    Public Property Fk_Professor() As Integer
        Get
            Dim result As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Professor)
            If Not result.HasValue Then
                Return 0
            Else
                Return result.Value
            End If
        End Get
        Set(ByVal value As Integer)
            SetColumnValue(Columns.Fk_Professor, value)
        End Set
    End Property


    ''' <summary>
    ''' Tells a stored 0 in Fk_Professor from NULL, which the Integer getter cannot do.
    ''' </summary>
    <XmlIgnore()> _
    Public Property Fk_ProfessorHasValue() As Boolean
        Get
            If GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Professor).HasValue Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            Dim current As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Professor)
            If Not value Then
                SetColumnValue(Columns.Fk_Professor, Nothing)
            ElseIf value And Not current.HasValue Then
                SetColumnValue(Columns.Fk_Professor, 0)
            End If
        End Set
    End Property


    ''' <summary>
    ''' The after-change date. NULL reads as 1900-01-01, so date comparisons on this property treat
    ''' a missing date as very early.
    ''' </summary>
    <XmlAttribute("DataSumario")> _
    Public Property DataSumario() As DateTime
        Get
            ' Uses the same 1900-01-01 substitute as DataSumarioInicial, so comparing the two
            ' dates when both are NULL gives equality.
            Dim result As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.DataSumario)
            If Not result.HasValue Then
                Return New DateTime(1900, 1, 1)
            Else
                Return result.Value
            End If
        End Get
        Set(ByVal value As DateTime)
            SetColumnValue(Columns.DataSumario, value)
        End Set
    End Property


    <XmlIgnore()> _
    Public Property DataSumarioHasValue() As Boolean
        Get
            If GetColumnValue(Of Nullable(Of DateTime))(Columns.DataSumario).HasValue Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            ' The True branch writes the same 1900-01-01 the getter returns, which keeps
            ' DataSumario's visible value unchanged.
            Dim current As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.DataSumario)
            If Not value Then
                SetColumnValue(Columns.DataSumario, Nothing)
            ElseIf value And Not current.HasValue Then
                SetColumnValue(Columns.DataSumario, New DateTime(1900, 1, 1))
            End If
        End Set
    End Property


    ''' <summary>
    ''' Pairs with Fk_TempoLectivoInicial. NULL reads 0.
    ''' </summary>
    <XmlAttribute("Fk_TempoLectivo")> _
    Public Property Fk_TempoLectivo() As Integer
        Get
            Dim result As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_TempoLectivo)
            If Not result.HasValue Then
                Return 0
            Else
                Return result.Value
            End If
        End Get
        Set(ByVal value As Integer)
            SetColumnValue(Columns.Fk_TempoLectivo, value)
        End Set
    End Property


    <XmlIgnore()> _
    Public Property Fk_TempoLectivoHasValue() As Boolean
        Get
            If GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_TempoLectivo).HasValue Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            Dim current As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_TempoLectivo)
            If Not value Then
                SetColumnValue(Columns.Fk_TempoLectivo, Nothing)
            ElseIf value And Not current.HasValue Then
                SetColumnValue(Columns.Fk_TempoLectivo, 0)
            End If
        End Set
    End Property


    ''' <summary>
    ''' This is the after-change side of Fk_TurmaInicial. The setter writes any Integer, including 0
    ''' or a negative number, without checks.
    ''' </summary>
    <XmlAttribute("Fk_Turma")> _
    Public Property Fk_Turma() As Integer
        Get
            Dim result As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Turma)
            If Not result.HasValue Then
                Return 0
            Else
                Return result.Value
            End If
        End Get
        Set(ByVal value As Integer)
            SetColumnValue(Columns.Fk_Turma, value)
        End Set
    End Property


    <XmlIgnore()> _
    Public Property Fk_TurmaHasValue() As Boolean
        Get
            If GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Turma).HasValue Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            Dim current As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Turma)
            If Not value Then
                SetColumnValue(Columns.Fk_Turma, Nothing)
            ElseIf value And Not current.HasValue Then
                SetColumnValue(Columns.Fk_Turma, 0)
            End If
        End Set
    End Property


    ''' <summary>
    ''' This is the after-change side of Fk_OfertaTurnoInicial, read with the same NULL-to-0 rule.
    ''' </summary>
    <XmlAttribute("Fk_OfertaTurno")> _
    Public Property Fk_OfertaTurno() As Integer
        Get
            Dim result As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_OfertaTurno)
            If Not result.HasValue Then
                Return 0
            Else
                Return result.Value
            End If
        End Get
        Set(ByVal value As Integer)
            SetColumnValue(Columns.Fk_OfertaTurno, value)
        End Set
    End Property


    <XmlIgnore()> _
    Public Property Fk_OfertaTurnoHasValue() As Boolean
        Get
            If GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_OfertaTurno).HasValue Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            Dim current As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_OfertaTurno)
            If Not value Then
                SetColumnValue(Columns.Fk_OfertaTurno, Nothing)
            ElseIf value And Not current.HasValue Then
                SetColumnValue(Columns.Fk_OfertaTurno, 0)
            End If
        End Set
    End Property


    ''' <summary>
    ''' This is the after-change side of Fk_DisciplinaInicial, read with the NULL-to-0 rule.
    ''' </summary>
    <XmlAttribute("Fk_Disciplina")> _
    Public Property Fk_Disciplina() As Integer
        Get
            Dim result As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Disciplina)
            If Not result.HasValue Then
                Return 0
            Else
                Return result.Value
            End If
        End Get
        Set(ByVal value As Integer)
            SetColumnValue(Columns.Fk_Disciplina, value)
        End Set
    End Property


    <XmlIgnore()> _
    Public Property Fk_DisciplinaHasValue() As Boolean
        Get
            If GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Disciplina).HasValue Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            Dim current As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Disciplina)
            If Not value Then
                SetColumnValue(Columns.Fk_Disciplina, Nothing)
            ElseIf value And Not current.HasValue Then
                SetColumnValue(Columns.Fk_Disciplina, 0)
            End If
        End Set
    End Property


    ''' <summary>
    ''' The after-change summary number, where 0 stands in for NULL on reads.
    ''' </summary>
    <XmlAttribute("NumeroSumario")> _
    Public Property NumeroSumario() As Integer
        Get
            Dim result As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.NumeroSumario)
            If Not result.HasValue Then
                Return 0
            Else
                Return result.Value
            End If
        End Get
        Set(ByVal value As Integer)
            SetColumnValue(Columns.NumeroSumario, value)
        End Set
    End Property


    <XmlIgnore()> _
    Public Property NumeroSumarioHasValue() As Boolean
        Get
            If GetColumnValue(Of Nullable(Of Integer))(Columns.NumeroSumario).HasValue Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            ' Example: with 12 stored, setting False stores NULL. Setting True afterwards stores
            ' 0, not 12, because the earlier value is gone.
            Dim current As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.NumeroSumario)
            If Not value Then
                SetColumnValue(Columns.NumeroSumario, Nothing)
            ElseIf value And Not current.HasValue Then
                SetColumnValue(Columns.NumeroSumario, 0)
            End If
        End Set
    End Property


    ''' <summary>
    ''' The after-change text. It has no declared length limit, like DescricaoInicial.
    ''' </summary>
    <XmlAttribute("Descricao")> _
    Public Property Descricao() As String
        Get
            ' Returns Nothing when the column is NULL. No substitute text is used.
            Return GetColumnValue(Of String)(Columns.Descricao)
        End Get
        Set(ByVal value As String)
            SetColumnValue(Columns.Descricao, value)
        End Set
    End Property


    ''' <summary>
    ''' Pairs with Fk_DistribuicaoModuloInicial.
    ''' </summary>
    <XmlAttribute("Fk_DistribuicaoModulo")> _
    Public Property Fk_DistribuicaoModulo() As Integer
        Get
            Dim result As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_DistribuicaoModulo)
            If Not result.HasValue Then
                Return 0
            Else
                Return result.Value
            End If
        End Get
        Set(ByVal value As Integer)
            SetColumnValue(Columns.Fk_DistribuicaoModulo, value)
        End Set
    End Property


    <XmlIgnore()> _
    Public Property Fk_DistribuicaoModuloHasValue() As Boolean
        Get
            If GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_DistribuicaoModulo).HasValue Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            Dim current As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_DistribuicaoModulo)
            If Not value Then
                SetColumnValue(Columns.Fk_DistribuicaoModulo, Nothing)
            ElseIf value And Not current.HasValue Then
                SetColumnValue(Columns.Fk_DistribuicaoModulo, 0)
            End If
        End Set
    End Property


    <XmlAttribute("HoraInicio")> _
    Public Property HoraInicio() As String
        Get
            ' After-change start time text, paired with HoraInicioInicial.
            Return GetColumnValue(Of String)(Columns.HoraInicio)
        End Get
        Set(ByVal value As String)
            SetColumnValue(Columns.HoraInicio, value)
        End Set
    End Property


    <XmlAttribute("HoraFim")> _
    Public Property HoraFim() As String
        Get
            ' After-change end time text, paired with HoraFimInicial.
            Return GetColumnValue(Of String)(Columns.HoraFim)
        End Get
        Set(ByVal value As String)
            SetColumnValue(Columns.HoraFim, value)
        End Set
    End Property


    ''' <summary>
    ''' The user id recorded for the change. NULL reads as 0, so 0 is not a usable user id when a
    ''' row must be attributed.
    ''' </summary>
    <XmlAttribute("Fk_Utilizador")> _
    Public Property Fk_Utilizador() As Integer
        Get
            Dim result As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Utilizador)
            If Not result.HasValue Then
                Return 0
            Else
                Return result.Value
            End If
        End Get
        Set(ByVal value As Integer)
            SetColumnValue(Columns.Fk_Utilizador, value)
        End Set
    End Property


    <XmlIgnore()> _
    Public Property Fk_UtilizadorHasValue() As Boolean
        Get
            If GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Utilizador).HasValue Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            ' Example: True on NULL stores 0, which the Fk_Utilizador getter already showed for
            ' NULL. Only this flag reveals that the column now holds a value.
            Dim current As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Utilizador)
            If Not value Then
                SetColumnValue(Columns.Fk_Utilizador, Nothing)
            ElseIf value And Not current.HasValue Then
                SetColumnValue(Columns.Fk_Utilizador, 0)
            End If
        End Set
    End Property


    ''' <summary>
    ''' Up to 255 characters of non-Unicode text.
    ''' </summary>
    <XmlAttribute("TipoUtilizador")> _
    Public Property TipoUtilizador() As String
        Get
            ' Returned exactly as stored. This class attaches no meaning to the text.
            Return GetColumnValue(Of String)(Columns.TipoUtilizador)
        End Get
        Set(ByVal value As String)
            SetColumnValue(Columns.TipoUtilizador, value)
        End Set
    End Property


    ''' <summary>
    ''' This is the address text written with the change. It is limited to 50 characters by the
    ''' schema.
    ''' </summary>
    <XmlAttribute("EnderecoIP")> _
    Public Property EnderecoIP() As String
        Get
            ' Returned as stored, with no parsing or checking of the address format.
            Return GetColumnValue(Of String)(Columns.EnderecoIP)
        End Get
        Set(ByVal value As String)
            SetColumnValue(Columns.EnderecoIP, value)
        End Set
    End Property


    ''' <summary>
    ''' Creation stamp as stored in the column. NULL reads as 1900-01-01.
    ''' </summary>
    <XmlAttribute("CreatedOn")> _
    Public Property CreatedOn() As DateTime
        Get
            ' NULL becomes 1900-01-01 here. A value passed to Insert or Update is stored as given.
            Dim result As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn)
            If Not result.HasValue Then
                Return New DateTime(1900, 1, 1)
            Else
                Return result.Value
            End If
        End Get
        Set(ByVal value As DateTime)
            SetColumnValue(Columns.CreatedOn, value)
        End Set
    End Property


    <XmlIgnore()> _
    Public Property CreatedOnHasValue() As Boolean
        Get
            If GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn).HasValue Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            ' True on NULL writes the same 1900-01-01 the getter shows, so CreatedOn reads
            ' unchanged.
            Dim current As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn)
            If Not value Then
                SetColumnValue(Columns.CreatedOn, Nothing)
            ElseIf value And Not current.HasValue Then
                SetColumnValue(Columns.CreatedOn, New DateTime(1900, 1, 1))
            End If
        End Set
    End Property


    ''' <summary>
    ''' Limited to 50 characters by the schema.
    ''' </summary>
    <XmlAttribute("CreatedBy")> _
    Public Property CreatedBy() As String
        Get
            Return GetColumnValue(Of String)(Columns.CreatedBy)
        End Get
        Set(ByVal value As String)
            ' The setter does not trim the text or check it against the 50-character limit.
            SetColumnValue(Columns.CreatedBy, value)
        End Set
    End Property


    ''' <summary>
    ''' Modification stamp. Like CreatedOn, NULL reads as 1900-01-01, so check ModifiedOnHasValue
    ''' before treating the date as real.
    ''' </summary>
    <XmlAttribute("ModifiedOn")> _
    Public Property ModifiedOn() As DateTime
        Get
            Dim result As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn)
            If Not result.HasValue Then
                Return New DateTime(1900, 1, 1)
            Else
                Return result.Value
            End If
        End Get
        Set(ByVal value As DateTime)
            SetColumnValue(Columns.ModifiedOn, value)
        End Set
    End Property


    <XmlIgnore()> _
    Public Property ModifiedOnHasValue() As Boolean
        Get
            If GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn).HasValue Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            ' Example: False on a stored stamp clears it to NULL. After that, ModifiedOn reads
            ' 1900-01-01 and ModifiedOnHasValue reads False.
            Dim current As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn)
            If Not value Then
                SetColumnValue(Columns.ModifiedOn, Nothing)
            ElseIf value And Not current.HasValue Then
                SetColumnValue(Columns.ModifiedOn, New DateTime(1900, 1, 1))
            End If
        End Set
    End Property


    <XmlAttribute("ModifiedBy")> _
    Public Property ModifiedBy() As String
        Get
            ' Returns Nothing for a NULL column, like the other text properties.
            Return GetColumnValue(Of String)(Columns.ModifiedBy)
        End Get
        Set(ByVal value As String)
            SetColumnValue(Columns.ModifiedBy, value)
        End Set
    End Property

#End Region


#Region "Methods"

    ''' <summary>
    ''' Insert assigns every argument, so each Integer column gets a number and each date gets a
    ''' value. Passing 0 stores 0, and no column can be left NULL through this method. The key is
    ''' omitted because the database generates it.
    ''' </summary>
    Public Shared Sub Insert(ByVal varFk_Sumario As Integer, ByVal varFk_ProfessorInicial As Integer, ByVal varDataSumarioInicial As DateTime, ByVal varFk_TempoLectivoInicial As Integer, ByVal varFk_TurmaInicial As Integer, ByVal varFk_OfertaTurnoInicial As Integer, ByVal varFk_DisciplinaInicial As Integer, ByVal varNumeroSumarioInicial As Integer, ByVal varDescricaoInicial As String, ByVal varFk_DistribuicaoModuloInicial As Integer, ByVal varHoraInicioInicial As String, ByVal varHoraFimInicial As String, ByVal varFk_Professor As Integer, ByVal varDataSumario As DateTime, ByVal varFk_TempoLectivo As Integer, ByVal varFk_Turma As Integer, ByVal varFk_OfertaTurno As Integer, ByVal varFk_Disciplina As Integer, ByVal varNumeroSumario As Integer, ByVal varDescricao As String, ByVal varFk_DistribuicaoModulo As Integer, ByVal varHoraInicio As String, ByVal varHoraFim As String, ByVal varFk_Utilizador As Integer, ByVal varTipoUtilizador As String, ByVal varEnderecoIP As String, ByVal varCreatedOn As DateTime, ByVal varCreatedBy As String, ByVal varModifiedOn As DateTime, ByVal varModifiedBy As String)
        ' New() supplies the schema, the defaults and the new state. Every column except the key
        ' is then assigned, so Save inserts a row and the database supplies the key.
        Dim item As New ProfessorSumarioLog()

        ' Each Integer is written through its property, so 0 is stored as 0. For example,
        ' varFk_Sumario = 0 leaves Fk_SumarioHasValue reading True.
        item.Fk_Sumario = varFk_Sumario

        item.Fk_ProfessorInicial = varFk_ProfessorInicial

        ' A Visual Basic DateTime argument cannot hold NULL. Passing Nothing gives
        ' DateTime.MinValue, and that value is what gets assigned.
        item.DataSumarioInicial = varDataSumarioInicial

        item.Fk_TempoLectivoInicial = varFk_TempoLectivoInicial

        item.Fk_TurmaInicial = varFk_TurmaInicial

        item.Fk_OfertaTurnoInicial = varFk_OfertaTurnoInicial

        item.Fk_DisciplinaInicial = varFk_DisciplinaInicial

        item.NumeroSumarioInicial = varNumeroSumarioInicial

        ' Strings are written as passed, Nothing included, and no length check against the schema
        ' limits is made here.
        item.DescricaoInicial = varDescricaoInicial

        item.Fk_DistribuicaoModuloInicial = varFk_DistribuicaoModuloInicial

        ' Time text goes in unchanged. Any text is accepted by this method.
        item.HoraInicioInicial = varHoraInicioInicial

        item.HoraFimInicial = varHoraFimInicial

        ' The after-change block starts here, assigned in the same order as the schema declares
        ' it.
        item.Fk_Professor = varFk_Professor

        item.DataSumario = varDataSumario

        item.Fk_TempoLectivo = varFk_TempoLectivo

        item.Fk_Turma = varFk_Turma

        item.Fk_OfertaTurno = varFk_OfertaTurno

        item.Fk_Disciplina = varFk_Disciplina

        item.NumeroSumario = varNumeroSumario

        item.Descricao = varDescricao

        item.Fk_DistribuicaoModulo = varFk_DistribuicaoModulo

        item.HoraInicio = varHoraInicio

        item.HoraFim = varHoraFim

        ' The user id is taken from the argument, not from the request or thread identity used for
        ' Save below.
        item.Fk_Utilizador = varFk_Utilizador

        item.TipoUtilizador = varTipoUtilizador

        item.EnderecoIP = varEnderecoIP

        ' The caller supplies both date stamps. This method reads no clock.
        item.CreatedOn = varCreatedOn

        item.CreatedBy = varCreatedBy

        item.ModifiedOn = varModifiedOn

        ' This is the last assignment, so Save follows only once every column has its value.
        item.ModifiedBy = varModifiedBy

        ' Inside a web request the user name comes from the request user. Outside one it comes
        ' from the thread principal, so service and test code still supply a name to Save.
        If System.Web.HttpContext.Current IsNot Nothing Then
            ' The Identity.Name of the request user is passed to Save as the user name.
            item.Save(System.Web.HttpContext.Current.User.Identity.Name)
        Else
            ' Outside a web request, Thread.CurrentPrincipal supplies the name instead.
            item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
        End If
    End Sub

    ''' <summary>
    ''' Update does not load the existing row. It builds a fresh object, and every column is
    ''' overwritten with the arguments, CreatedOn and CreatedBy included. Callers must pass the
    ''' stored values for any column they mean to keep.
    ''' </summary>
    Public Shared Sub Update(ByVal varPk_ProfessorSumarioLog As Integer, ByVal varFk_Sumario As Integer, ByVal varFk_ProfessorInicial As Integer, ByVal varDataSumarioInicial As DateTime, ByVal varFk_TempoLectivoInicial As Integer, ByVal varFk_TurmaInicial As Integer, ByVal varFk_OfertaTurnoInicial As Integer, ByVal varFk_DisciplinaInicial As Integer, ByVal varNumeroSumarioInicial As Integer, ByVal varDescricaoInicial As String, ByVal varFk_DistribuicaoModuloInicial As Integer, ByVal varHoraInicioInicial As String, ByVal varHoraFimInicial As String, ByVal varFk_Professor As Integer, ByVal varDataSumario As DateTime, ByVal varFk_TempoLectivo As Integer, ByVal varFk_Turma As Integer, ByVal varFk_OfertaTurno As Integer, ByVal varFk_Disciplina As Integer, ByVal varNumeroSumario As Integer, ByVal varDescricao As String, ByVal varFk_DistribuicaoModulo As Integer, ByVal varHoraInicio As String, ByVal varHoraFim As String, ByVal varFk_Utilizador As Integer, ByVal varTipoUtilizador As String, ByVal varEnderecoIP As String, ByVal varCreatedOn As DateTime, ByVal varCreatedBy As String, ByVal varModifiedOn As DateTime, ByVal varModifiedBy As String)
        ' This is a new object, not a loaded one. No stored value is read, so every column below
        ' takes the argument value.
        Dim item As New ProfessorSumarioLog()

        ' The key selects which row the update targets. It must be the PK_ProfessorSumarioLog of
        ' an existing entry.
        item.Pk_ProfessorSumarioLog = varPk_ProfessorSumarioLog

        ' Example: passing 0 writes 0 even if the stored row held NULL, because Integer arguments
        ' have no NULL form.
        item.Fk_Sumario = varFk_Sumario

        item.Fk_ProfessorInicial = varFk_ProfessorInicial

        item.DataSumarioInicial = varDataSumarioInicial

        item.Fk_TempoLectivoInicial = varFk_TempoLectivoInicial

        item.Fk_TurmaInicial = varFk_TurmaInicial

        item.Fk_OfertaTurnoInicial = varFk_OfertaTurnoInicial

        item.Fk_DisciplinaInicial = varFk_DisciplinaInicial

        item.NumeroSumarioInicial = varNumeroSumarioInicial

        item.DescricaoInicial = varDescricaoInicial

        item.Fk_DistribuicaoModuloInicial = varFk_DistribuicaoModuloInicial

        item.HoraInicioInicial = varHoraInicioInicial

        item.HoraFimInicial = varHoraFimInicial

        item.Fk_Professor = varFk_Professor

        item.DataSumario = varDataSumario

        item.Fk_TempoLectivo = varFk_TempoLectivo

        item.Fk_Turma = varFk_Turma

        item.Fk_OfertaTurno = varFk_OfertaTurno

        item.Fk_Disciplina = varFk_Disciplina

        item.NumeroSumario = varNumeroSumario

        item.Descricao = varDescricao

        item.Fk_DistribuicaoModulo = varFk_DistribuicaoModulo

        item.HoraInicio = varHoraInicio

        item.HoraFim = varHoraFim

        item.Fk_Utilizador = varFk_Utilizador

        item.TipoUtilizador = varTipoUtilizador

        item.EnderecoIP = varEnderecoIP

        ' A caller that loaded the row first, for example with New(keyID), can pass its CreatedOn
        ' and CreatedBy back unchanged.
        item.CreatedOn = varCreatedOn

        item.CreatedBy = varCreatedBy

        item.ModifiedOn = varModifiedOn

        ' Every one of the 31 columns, the key included, is now set from the arguments.
        item.ModifiedBy = varModifiedBy

        ' New() marked the object new. Without this line Save would insert a second row carrying
        ' the same data instead of updating the keyed one.
        item.IsNew = False
        ' Same user-name choice as in Insert.
        If System.Web.HttpContext.Current IsNot Nothing Then
            ' Save runs after IsNew is cleared, so it takes the update path for the key assigned
            ' above.
            item.Save(System.Web.HttpContext.Current.User.Identity.Name)
        Else
            item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
        End If
    End Sub

#End Region

#Region "Shared Columns"

    ''' <summary>
    ''' These accessors read columns by position, not by name. The positions follow the Add order in
    ''' GetTableSchema, so inserting or reordering a column there shifts every index after it.
    ''' </summary>
    Public Shared ReadOnly Property Pk_ProfessorSumarioLogColumn() As TableSchema.TableColumn
        Get
            ' Goes through Schema rather than BaseSchema, so the first access builds the table
            ' description even when no instance exists.
            Return Schema.Columns(0)
        End Get
    End Property

    Public Shared ReadOnly Property Fk_SumarioColumn() As TableSchema.TableColumn
        Get
            ' Index 1 is FK_Sumario, the second Add in GetTableSchema.
            Return Schema.Columns(1)
        End Get
    End Property

    Public Shared ReadOnly Property Fk_ProfessorInicialColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(2)
        End Get
    End Property

    Public Shared ReadOnly Property DataSumarioInicialColumn() As TableSchema.TableColumn
        Get
            ' Index 3. Adding 11 gives 14, the index DataSumarioColumn returns.
            Return Schema.Columns(3)
        End Get
    End Property

    Public Shared ReadOnly Property Fk_TempoLectivoInicialColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(4)
        End Get
    End Property

    Public Shared ReadOnly Property Fk_TurmaInicialColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(5)
        End Get
    End Property

    Public Shared ReadOnly Property Fk_OfertaTurnoInicialColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(6)
        End Get
    End Property

    Public Shared ReadOnly Property Fk_DisciplinaInicialColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(7)
        End Get
    End Property

    Public Shared ReadOnly Property NumeroSumarioInicialColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(8)
        End Get
    End Property

    Public Shared ReadOnly Property DescricaoInicialColumn() As TableSchema.TableColumn
        Get
            ' Index 9. DescricaoColumn returns 9 + 11 = 20.
            Return Schema.Columns(9)
        End Get
    End Property

    Public Shared ReadOnly Property Fk_DistribuicaoModuloInicialColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(10)
        End Get
    End Property

    Public Shared ReadOnly Property HoraInicioInicialColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(11)
        End Get
    End Property

    Public Shared ReadOnly Property HoraFimInicialColumn() As TableSchema.TableColumn
        Get
            ' Index 12 ends the before-change block, and the next accessor jumps to the
            ' after-change block.
            Return Schema.Columns(12)
        End Get
    End Property

    ''' <summary>
    ''' Index 13 begins the after-change block. Fk_ProfessorInicial at 2 plus 11 gives this column.
    ''' </summary>
    Public Shared ReadOnly Property Fk_ProfessorColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(13)
        End Get
    End Property

    Public Shared ReadOnly Property DataSumarioColumn() As TableSchema.TableColumn
        Get
            ' Index 14, the DateTime partner of index 3.
            Return Schema.Columns(14)
        End Get
    End Property

    Public Shared ReadOnly Property Fk_TempoLectivoColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(15)
        End Get
    End Property

    Public Shared ReadOnly Property Fk_TurmaColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(16)
        End Get
    End Property

    Public Shared ReadOnly Property Fk_OfertaTurnoColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(17)
        End Get
    End Property

    Public Shared ReadOnly Property Fk_DisciplinaColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(18)
        End Get
    End Property

    Public Shared ReadOnly Property NumeroSumarioColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(19)
        End Get
    End Property

    Public Shared ReadOnly Property DescricaoColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(20)
        End Get
    End Property

    Public Shared ReadOnly Property Fk_DistribuicaoModuloColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(21)
        End Get
    End Property

    Public Shared ReadOnly Property HoraInicioColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(22)
        End Get
    End Property

    Public Shared ReadOnly Property HoraFimColumn() As TableSchema.TableColumn
        Get
            ' Index 23 = 12 + 11, the partner of HoraFimInicialColumn.
            Return Schema.Columns(23)
        End Get
    End Property

    ''' <summary>
    ''' Index 24 begins the audit columns that describe the change, ending at ModifiedBy on 30.
    ''' </summary>
    Public Shared ReadOnly Property Fk_UtilizadorColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(24)
        End Get
    End Property

    Public Shared ReadOnly Property TipoUtilizadorColumn() As TableSchema.TableColumn
        Get
            ' Index 25, the 255-character text column.
            Return Schema.Columns(25)
        End Get
    End Property

    Public Shared ReadOnly Property EnderecoIPColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(26)
        End Get
    End Property

    Public Shared ReadOnly Property CreatedOnColumn() As TableSchema.TableColumn
        Get
            ' Index 27 is the first of the four stamp columns, CreatedOn, CreatedBy, ModifiedOn
            ' and ModifiedBy, which occupy 27 to 30.
            Return Schema.Columns(27)
        End Get
    End Property

    Public Shared ReadOnly Property CreatedByColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(28)
        End Get
    End Property

    Public Shared ReadOnly Property ModifiedOnColumn() As TableSchema.TableColumn
        Get
            ' Index 29, the DateTime that mirrors CreatedOn at 27.
            Return Schema.Columns(29)
        End Get
    End Property

    Public Shared ReadOnly Property ModifiedByColumn() As TableSchema.TableColumn
        Get
            ' Index 30 is the last of 31 columns (0 to 30). Adding a column means adding an
            ' accessor with the next index.
            Return Schema.Columns(30)
        End Get
    End Property

#End Region

#Region "Columns Struct"
    ''' <summary>
    ''' These strings are the keys GetColumnValue and SetColumnValue use. They are spelled as in the
    ''' schema (PK_ and FK_ in upper case), not as the property names (Pk_ and Fk_).
    ''' </summary>
    Public Structure Columns

        ''' <summary>
        ''' A Visual Basic Structure must declare at least one instance member. This field meets
        ''' that rule, since all the others are Shared.
        ''' </summary>
        Dim x As Integer

        ''' <summary>
        ''' Each value must equal the ColumnName set for that column in GetTableSchema, or the
        ''' property reads and writes a column the schema does not contain.
        ''' </summary>
        Public Shared Pk_ProfessorSumarioLog As String = "PK_ProfessorSumarioLog"

        ''' <summary>
        ''' The string is spelled with FK_ while the field is Fk_. The property Fk_Sumario passes
        ''' this string, so the schema spelling is the one that matters.
        ''' </summary>
        Public Shared Fk_Sumario As String = "FK_Sumario"

        ''' <summary>
        ''' These are Shared fields, not Const, so each property reads the field's current value at
        ''' the moment it is called.
        ''' </summary>
        Public Shared Fk_ProfessorInicial As String = "FK_ProfessorInicial"

        Public Shared DataSumarioInicial As String = "DataSumarioInicial"

        Public Shared Fk_TempoLectivoInicial As String = "FK_TempoLectivoInicial"

        Public Shared Fk_TurmaInicial As String = "FK_TurmaInicial"

        Public Shared Fk_OfertaTurnoInicial As String = "FK_OfertaTurnoInicial"

        Public Shared Fk_DisciplinaInicial As String = "FK_DisciplinaInicial"

        ''' <summary>
        ''' This name has no prefix, so the field name and the string match letter for letter.
        ''' </summary>
        Public Shared NumeroSumarioInicial As String = "NumeroSumarioInicial"

        Public Shared DescricaoInicial As String = "DescricaoInicial"

        Public Shared Fk_DistribuicaoModuloInicial As String = "FK_DistribuicaoModuloInicial"

        Public Shared HoraInicioInicial As String = "HoraInicioInicial"

        Public Shared HoraFimInicial As String = "HoraFimInicial"

        ''' <summary>
        ''' After-change partner of FK_ProfessorInicial, spelled without the Inicial suffix.
        ''' </summary>
        Public Shared Fk_Professor As String = "FK_Professor"

        Public Shared DataSumario As String = "DataSumario"

        Public Shared Fk_TempoLectivo As String = "FK_TempoLectivo"

        Public Shared Fk_Turma As String = "FK_Turma"

        Public Shared Fk_OfertaTurno As String = "FK_OfertaTurno"

        Public Shared Fk_Disciplina As String = "FK_Disciplina"

        Public Shared NumeroSumario As String = "NumeroSumario"

        Public Shared Descricao As String = "Descricao"

        Public Shared Fk_DistribuicaoModulo As String = "FK_DistribuicaoModulo"

        Public Shared HoraInicio As String = "HoraInicio"

        Public Shared HoraFim As String = "HoraFim"

        ''' <summary>
        ''' FK_Utilizador is the first of the strings for the columns at indexes 24 to 30.
        ''' </summary>
        Public Shared Fk_Utilizador As String = "FK_Utilizador"

        Public Shared TipoUtilizador As String = "TipoUtilizador"

        Public Shared EnderecoIP As String = "EnderecoIP"

        Public Shared CreatedOn As String = "CreatedOn"

        Public Shared CreatedBy As String = "CreatedBy"

        Public Shared ModifiedOn As String = "ModifiedOn"

        ''' <summary>
        ''' The last string, naming the column at index 30.
        ''' </summary>
        Public Shared ModifiedBy As String = "ModifiedBy"

    End Structure

#End Region
End Class
End Namespace
