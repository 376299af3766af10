' Maps one table row to an object with typed properties, and builds that table's column schema
' once per application. Each constructor first makes sure the shared schema is built, then sets
' defaults or loads a row. Every property reads and writes through the base class's GetColumnValue
' and SetColumnValue, keyed by the name strings in the Columns structure. The shared Insert and
' Update methods copy each argument onto a fresh instance and save it under the current user name.
' The index-based column accessors rely on the order in which GetTableSchema adds its columns.
Imports System
Imports System.Xml.Serialization
Imports SubSonic
Imports SubSonic.Utilities

Namespace DAL
    ''' <summary>
    ''' ActiveRecord mapping for table M_Matricula in schema dbo, reached through the
    ''' SubSonicProviderTelsaTra provider. GetTableSchema is the single source of column
    ''' names, types and positions. The Props, Columns and Typed Columns regions all depend on it
    ''' staying in step. Nullable value columns are exposed as plain types with a placeholder for
    ''' NULL (0, False or 1 January 1900), plus an XmlIgnore'd HasValue flag that tells NULL apart
    ''' from a real value.
    ''' </summary>
    <Serializable()> _
    Public Class Matricula
        Inherits ActiveRecord(Of Matricula)
#Region ".ctors and Default Settings"

        ''' <summary>
        ''' Creates an empty row object ready to be inserted. The schema is built first, then
        ''' in-code defaults are applied, and the object is flagged as new. A later Save on it
        ''' therefore takes the insert path rather than the update path.
        ''' </summary>
        Public Sub New()
            ' Every constructor calls this before anything else. The defaults and loads that
            ' follow work against this table's column list, and that list only exists once
            ' GetTableSchema has run at least once in the process.
            SetSQLProps()
            InitSetDefaults()
            ' MarkNew comes last, after the defaults, so that filling in defaults does not leave
            ' the object looking like an existing row. Shared Insert relies on this state when it
            ' calls Save.
            MarkNew()
        End Sub

        ''' <summary>
        ''' Creates a new row object and chooses how its defaults are filled. True applies the
        ''' database defaults through ForceDefaults. False skips both ForceDefaults and SetDefaults,
        ''' so each column keeps whatever the base class starts with until a property is set.
        ''' </summary>
        Public Sub New(ByVal useDatabaseDefaults As Boolean)
            SetSQLProps()
            ' This is the only constructor that can skip SetDefaults. The other three always call
            ' InitSetDefaults, whatever their arguments.
            If useDatabaseDefaults Then
                ForceDefaults()
            End If
            ' As in the parameterless constructor, marking the object new after the defaults makes
            ' a later Save insert a row.
            MarkNew()
        End Sub

        ''' <summary>
        ''' Passes straight through to the base class's SetDefaults. It is kept as a separate
        ''' private step so that three of the constructors share one call site.
        ''' </summary>
        Private Sub InitSetDefaults()
            SetDefaults()
        End Sub

        ''' <summary>
        ''' Loads an existing row by its primary key value, which is the PK_Matricula column
        ''' declared first in GetTableSchema. Defaults are applied before the load, so any column
        ''' the load does not fill keeps its default. MarkNew is not called, so the object's new or
        ''' existing state is whatever LoadByKey leaves.
        ''' </summary>
        Public Sub New(ByVal keyID As Object)
            SetSQLProps()
            InitSetDefaults()
            ' The key is typed as Object and handed to the base class unchanged. Callers normally
            ' pass an Integer to match the Int32 key column.
            LoadByKey(keyID)
        End Sub

        ''' <summary>
        ''' Loads a row by matching one named column against a value. Pass a name string from the
        ''' Columns structure, such as Columns.Zona, so that the name matches the schema exactly.
        ''' </summary>
        Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
            SetSQLProps()
            InitSetDefaults()
            ' LoadByParam receives the column name and value exactly as given. Nothing here checks
            ' that the column exists in the schema.
            LoadByParam(columnName, columnValue)
        End Sub

        ''' <summary>
        ''' Protected and Shared, so derived types and shared members can make sure the schema is
        ''' built without creating an instance. It only forwards to GetTableSchema, whose guard
        ''' makes repeated calls cheap.
        ''' </summary>
        Protected Shared Sub SetSQLProps()
            GetTableSchema()
        End Sub

#End Region

#Region "Schema and Query Accessor"

        ''' <summary>
        ''' The shared entry point to the table definition. CreateQuery and every typed column
        ''' accessor below go through it, so reading any of them builds the schema the first time.
        ''' </summary>
        Public Shared ReadOnly Property Schema() As TableSchema.Table
            Get
                ' Lazy initialisation. If no instance has been constructed yet, BaseSchema is
                ' still empty, and asking for Schema builds it here rather than returning Nothing.
                If BaseSchema Is Nothing Then
                    SetSQLProps()
                End If
                Return BaseSchema
            End Get
        End Property

        ''' <summary>
        ''' Builds the full column list for the table in a fixed order and registers it with the
        ''' provider. The position of each Columns.Add call sets the index that the Typed Columns
        ''' region reads. Inserting a column in the middle shifts every later index, and each
        ''' affected accessor must then be renumbered.
        ''' </summary>
        Private Shared Sub GetTableSchema()
            ' The base-class flag keeps the build to one run per process. Later constructor calls
            ' reach this point and skip straight to the end.
            If Not IsSchemaInitialized Then
                'Schema declaration
                Dim schema As TableSchema.Table = New TableSchema.Table("M_Matricula", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
                ' A fresh, empty collection is assigned before any column is added, so the index
                ' count starts at zero. PK_Matricula is index 0.
                schema.Columns = New TableSchema.TableColumnCollection()
                ' The schema name is set separately from the table name, so queries generated from
                ' this schema qualify the table as dbo.M_Matricula.
                schema.SchemaName = "dbo"
                'columns
                Dim colvarPkMatricula As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                ' The database column is spelled PK_Matricula, but the property and the Columns
                ' field are spelled Pk_Matricula. Property names can differ in case from column
                ' names, as long as the Columns strings match these ColumnName values.
                colvarPkMatricula.ColumnName = "PK_Matricula"
                colvarPkMatricula.DataType = DbType.Int32
                colvarPkMatricula.MaxLength = 0
                ' AutoIncrement marks the key as generated by the database. Shared Insert
                ' therefore never assigns Pk_Matricula, and Shared Update must be given it.
                colvarPkMatricula.AutoIncrement = True
                colvarPkMatricula.IsNullable = False
                ' This is the only column flagged as the primary key. LoadByKey and the update
                ' path locate the row through this column.
                colvarPkMatricula.IsPrimaryKey = True
                colvarPkMatricula.IsForeignKey = False
                colvarPkMatricula.IsReadOnly = False
                ' Added first, so Schema.Columns(0) returns this column. Pk_MatriculaColumn
                ' depends on that index.
                schema.Columns.Add(colvarPkMatricula)

                Dim colvarFkAluno As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                ' Index 1. This column is nullable, which is why the Fk_Aluno property has a
                ' companion Fk_AlunoHasValue flag.
                colvarFkAluno.ColumnName = "FK_Aluno"
                colvarFkAluno.DataType = DbType.Int32
                colvarFkAluno.MaxLength = 0
                colvarFkAluno.AutoIncrement = False
                colvarFkAluno.IsNullable = True
                colvarFkAluno.IsPrimaryKey = False
                ' Although the name suggests a reference, the column is not declared as a foreign
                ' key here. This schema records no relation from it to another table.
                colvarFkAluno.IsForeignKey = False
                colvarFkAluno.IsReadOnly = False
                schema.Columns.Add(colvarFkAluno)

                Dim colvarNumeroOrdemTurma As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                ' Index 2. Nullable Int32, read through the NumeroOrdemTurma property with 0
                ' standing in for NULL.
                colvarNumeroOrdemTurma.ColumnName = "NumeroOrdemTurma"
                colvarNumeroOrdemTurma.DataType = DbType.Int32
                colvarNumeroOrdemTurma.MaxLength = 0
                colvarNumeroOrdemTurma.AutoIncrement = False
                colvarNumeroOrdemTurma.IsNullable = True
                colvarNumeroOrdemTurma.IsPrimaryKey = False
                colvarNumeroOrdemTurma.IsForeignKey = False
                colvarNumeroOrdemTurma.IsReadOnly = False
                schema.Columns.Add(colvarNumeroOrdemTurma)

                Dim colvarEncarregadoEducacao As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                ' Index 3. This is stored as an Int32, not as text, so the EncarregadoEducacao
                ' property exposes an Integer.
                colvarEncarregadoEducacao.ColumnName = "EncarregadoEducacao"
                colvarEncarregadoEducacao.DataType = DbType.Int32
                colvarEncarregadoEducacao.MaxLength = 0
                colvarEncarregadoEducacao.AutoIncrement = False
                colvarEncarregadoEducacao.IsNullable = True
                colvarEncarregadoEducacao.IsPrimaryKey = False
                colvarEncarregadoEducacao.IsForeignKey = False
                colvarEncarregadoEducacao.IsReadOnly = False
                schema.Columns.Add(colvarEncarregadoEducacao)

                Dim colvarObservacoes As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarObservacoes.ColumnName = "Observacoes"
                ' Index 4. AnsiString maps to a non-Unicode text type. Observacoes is read and
                ' written as a String with no HasValue companion, because a String can already
                ' hold Nothing.
                colvarObservacoes.DataType = DbType.AnsiString
                ' This value equals Integer.MaxValue, the largest length the property can express.
                ' No practical limit is declared for this text.
                colvarObservacoes.MaxLength = 2147483647
                colvarObservacoes.AutoIncrement = False
                colvarObservacoes.IsNullable = True
                colvarObservacoes.IsPrimaryKey = False
                colvarObservacoes.IsForeignKey = False
                colvarObservacoes.IsReadOnly = False
                schema.Columns.Add(colvarObservacoes)

                Dim colvarAutorizaSairLivre As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarAutorizaSairLivre.ColumnName = "AutorizaSairLivre"
                ' Index 5 and the first Boolean column. Every Boolean column in this table is
                ' nullable, so each one gets a getter that falls back to False and a HasValue
                ' flag.
                colvarAutorizaSairLivre.DataType = DbType.Boolean
                colvarAutorizaSairLivre.MaxLength = 0
                colvarAutorizaSairLivre.AutoIncrement = False
                colvarAutorizaSairLivre.IsNullable = True
                colvarAutorizaSairLivre.IsPrimaryKey = False
                colvarAutorizaSairLivre.IsForeignKey = False
                colvarAutorizaSairLivre.IsReadOnly = False
                schema.Columns.Add(colvarAutorizaSairLivre)

                Dim colvarAutorizaSairAlmoco As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarAutorizaSairAlmoco.ColumnName = "AutorizaSairAlmoco"
                colvarAutorizaSairAlmoco.DataType = DbType.Boolean
                colvarAutorizaSairAlmoco.MaxLength = 0
                colvarAutorizaSairAlmoco.AutoIncrement = False
                colvarAutorizaSairAlmoco.IsNullable = True
                colvarAutorizaSairAlmoco.IsPrimaryKey = False
                colvarAutorizaSairAlmoco.IsForeignKey = False
                colvarAutorizaSairAlmoco.IsReadOnly = False
                schema.Columns.Add(colvarAutorizaSairAlmoco)

                Dim colvarAutorizaSairTempo As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarAutorizaSairTempo.ColumnName = "AutorizaSairTempo"
                colvarAutorizaSairTempo.DataType = DbType.Boolean
                colvarAutorizaSairTempo.MaxLength = 0
                colvarAutorizaSairTempo.AutoIncrement = False
                colvarAutorizaSairTempo.IsNullable = True
                colvarAutorizaSairTempo.IsPrimaryKey = False
                colvarAutorizaSairTempo.IsForeignKey = False
                colvarAutorizaSairTempo.IsReadOnly = False
                schema.Columns.Add(colvarAutorizaSairTempo)

                Dim colvarTrabalhadorEstudante As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarTrabalhadorEstudante.ColumnName = "TrabalhadorEstudante"
                colvarTrabalhadorEstudante.DataType = DbType.Boolean
                colvarTrabalhadorEstudante.MaxLength = 0
                colvarTrabalhadorEstudante.AutoIncrement = False
                colvarTrabalhadorEstudante.IsNullable = True
                colvarTrabalhadorEstudante.IsPrimaryKey = False
                colvarTrabalhadorEstudante.IsForeignKey = False
                colvarTrabalhadorEstudante.IsReadOnly = False
                schema.Columns.Add(colvarTrabalhadorEstudante)

                Dim colvarEscalaoAse As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarEscalaoAse.ColumnName = "EscalaoAse"
                colvarEscalaoAse.DataType = DbType.AnsiString
                ' The length limit of 50 is recorded in the schema only. The EscalaoAse property
                ' does not check it, so longer text reaches the database as given.
                colvarEscalaoAse.MaxLength = 50
                colvarEscalaoAse.AutoIncrement = False
                colvarEscalaoAse.IsNullable = True
                colvarEscalaoAse.IsPrimaryKey = False
                colvarEscalaoAse.IsForeignKey = False
                colvarEscalaoAse.IsReadOnly = False
                schema.Columns.Add(colvarEscalaoAse)

                Dim colvarUsaTransporte As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarUsaTransporte.ColumnName = "UsaTransporte"
                colvarUsaTransporte.DataType = DbType.Boolean
                colvarUsaTransporte.MaxLength = 0
                colvarUsaTransporte.AutoIncrement = False
                colvarUsaTransporte.IsNullable = True
                colvarUsaTransporte.IsPrimaryKey = False
                colvarUsaTransporte.IsForeignKey = False
                colvarUsaTransporte.IsReadOnly = False
                schema.Columns.Add(colvarUsaTransporte)

                Dim colvarFkContratoME As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                ' Index 11. As with FK_Aluno, IsForeignKey stays False even though the name
                ' suggests a reference.
                colvarFkContratoME.ColumnName = "FK_ContratoME"
                colvarFkContratoME.DataType = DbType.Int32
                colvarFkContratoME.MaxLength = 0
                colvarFkContratoME.AutoIncrement = False
                colvarFkContratoME.IsNullable = True
                colvarFkContratoME.IsPrimaryKey = False
                colvarFkContratoME.IsForeignKey = False
                colvarFkContratoME.IsReadOnly = False
                schema.Columns.Add(colvarFkContratoME)

                Dim colvarZona As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarZona.ColumnName = "Zona"
                colvarZona.DataType = DbType.Int32
                colvarZona.MaxLength = 0
                colvarZona.AutoIncrement = False
                colvarZona.IsNullable = True
                colvarZona.IsPrimaryKey = False
                colvarZona.IsForeignKey = False
                colvarZona.IsReadOnly = False
                schema.Columns.Add(colvarZona)

                Dim colvarTemComputador As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarTemComputador.ColumnName = "TemComputador"
                colvarTemComputador.DataType = DbType.Boolean
                colvarTemComputador.MaxLength = 0
                colvarTemComputador.AutoIncrement = False
                colvarTemComputador.IsNullable = True
                colvarTemComputador.IsPrimaryKey = False
                colvarTemComputador.IsForeignKey = False
                colvarTemComputador.IsReadOnly = False
                schema.Columns.Add(colvarTemComputador)

                Dim colvarTemInternet As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarTemInternet.ColumnName = "TemInternet"
                colvarTemInternet.DataType = DbType.Boolean
                colvarTemInternet.MaxLength = 0
                colvarTemInternet.AutoIncrement = False
                colvarTemInternet.IsNullable = True
                colvarTemInternet.IsPrimaryKey = False
                colvarTemInternet.IsForeignKey = False
                colvarTemInternet.IsReadOnly = False
                schema.Columns.Add(colvarTemInternet)

                Dim colvarHorasApoio As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarHorasApoio.ColumnName = "HorasApoio"
                ' Index 15 and the first Double column. The HorasApoio property returns 0.0 for
                ' NULL, so zero hours and an unset value look the same unless HorasApoioHasValue
                ' is checked.
                colvarHorasApoio.DataType = DbType.Double
                colvarHorasApoio.MaxLength = 0
                colvarHorasApoio.AutoIncrement = False
                colvarHorasApoio.IsNullable = True
                colvarHorasApoio.IsPrimaryKey = False
                colvarHorasApoio.IsForeignKey = False
                colvarHorasApoio.IsReadOnly = False
                schema.Columns.Add(colvarHorasApoio)

                Dim colvarAbandonouApoio As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarAbandonouApoio.ColumnName = "AbandonouApoio"
                colvarAbandonouApoio.DataType = DbType.Boolean
                colvarAbandonouApoio.MaxLength = 0
                colvarAbandonouApoio.AutoIncrement = False
                colvarAbandonouApoio.IsNullable = True
                colvarAbandonouApoio.IsPrimaryKey = False
                colvarAbandonouApoio.IsForeignKey = False
                colvarAbandonouApoio.IsReadOnly = False
                schema.Columns.Add(colvarAbandonouApoio)

                Dim colvarActividadeOrientacao As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarActividadeOrientacao.ColumnName = "ActividadeOrientacao"
                colvarActividadeOrientacao.DataType = DbType.Boolean
                colvarActividadeOrientacao.MaxLength = 0
                colvarActividadeOrientacao.AutoIncrement = False
                colvarActividadeOrientacao.IsNullable = True
                colvarActividadeOrientacao.IsPrimaryKey = False
                colvarActividadeOrientacao.IsForeignKey = False
                colvarActividadeOrientacao.IsReadOnly = False
                schema.Columns.Add(colvarActividadeOrientacao)

                Dim colvarHorasActividade As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarHorasActividade.ColumnName = "HorasActividade"
                colvarHorasActividade.DataType = DbType.Double
                colvarHorasActividade.MaxLength = 0
                colvarHorasActividade.AutoIncrement = False
                colvarHorasActividade.IsNullable = True
                colvarHorasActividade.IsPrimaryKey = False
                colvarHorasActividade.IsForeignKey = False
                colvarHorasActividade.IsReadOnly = False
                schema.Columns.Add(colvarHorasActividade)

                Dim colvarCreatedOn As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarCreatedOn.ColumnName = "CreatedOn"
                ' Index 19. CreatedOn is a DateTime column and the only non-key column declared
                ' non-nullable.
                colvarCreatedOn.DataType = DbType.DateTime
                colvarCreatedOn.MaxLength = 0
                colvarCreatedOn.AutoIncrement = False
                ' Because this column cannot be NULL, the CreatedOn property reads a plain
                ' DateTime and has no HasValue companion. ModifiedOn, by contrast, is nullable.
                colvarCreatedOn.IsNullable = False
                colvarCreatedOn.IsPrimaryKey = False
                colvarCreatedOn.IsForeignKey = False
                colvarCreatedOn.IsReadOnly = False
                ' This is the database default expression as text, recorded in the schema. It sits
                ' alongside ForceDefaults in the constructor that takes True, but shared Insert
                ' still sets CreatedOn explicitly from its argument.
                colvarCreatedOn.DefaultSetting = "(getdate())"
                schema.Columns.Add(colvarCreatedOn)

                Dim colvarCreatedBy As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarCreatedBy.ColumnName = "CreatedBy"
                colvarCreatedBy.DataType = DbType.AnsiString
                ' Index 20. CreatedBy holds up to 50 characters by the schema and is exposed as a
                ' plain String.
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
                ' Index 21. ModifiedOn has the same default expression as CreatedOn but allows
                ' NULL, so its property uses the placeholder-date pattern with ModifiedOnHasValue.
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

                Dim colvarDataInicioContrato As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarDataInicioContrato.ColumnName = "DataInicioContrato"
                colvarDataInicioContrato.DataType = DbType.DateTime
                colvarDataInicioContrato.MaxLength = 0
                colvarDataInicioContrato.AutoIncrement = False
                colvarDataInicioContrato.IsNullable = True
                colvarDataInicioContrato.IsPrimaryKey = False
                colvarDataInicioContrato.IsForeignKey = False
                colvarDataInicioContrato.IsReadOnly = False
                schema.Columns.Add(colvarDataInicioContrato)

                Dim colvarEscalaoEIniciativas As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarEscalaoEIniciativas.ColumnName = "EscalaoEIniciativas"
                colvarEscalaoEIniciativas.DataType = DbType.AnsiString
                colvarEscalaoEIniciativas.MaxLength = 50
                colvarEscalaoEIniciativas.AutoIncrement = False
                colvarEscalaoEIniciativas.IsNullable = True
                colvarEscalaoEIniciativas.IsPrimaryKey = False
                colvarEscalaoEIniciativas.IsForeignKey = False
                colvarEscalaoEIniciativas.IsReadOnly = False
                schema.Columns.Add(colvarEscalaoEIniciativas)

                Dim colvarIDRegimePatrocinio As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                ' The database column and the property both keep the underscore,
                ' IDRegime_Patrocinio. The local variable drops it, but that name is only used
                ' inside this method.
                colvarIDRegimePatrocinio.ColumnName = "IDRegime_Patrocinio"
                colvarIDRegimePatrocinio.DataType = DbType.Int32
                colvarIDRegimePatrocinio.MaxLength = 0
                colvarIDRegimePatrocinio.AutoIncrement = False
                colvarIDRegimePatrocinio.IsNullable = True
                colvarIDRegimePatrocinio.IsPrimaryKey = False
                colvarIDRegimePatrocinio.IsForeignKey = False
                colvarIDRegimePatrocinio.IsReadOnly = False
                schema.Columns.Add(colvarIDRegimePatrocinio)

                Dim colvarEscolaEnsinoRegularPatrocinio As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarEscolaEnsinoRegularPatrocinio.ColumnName = "EscolaEnsinoRegular_Patrocinio"
                colvarEscolaEnsinoRegularPatrocinio.DataType = DbType.AnsiString
                ' Index 26. This is the longest bounded text column in the table, at 255
                ' characters. The other bounded strings are 50.
                colvarEscolaEnsinoRegularPatrocinio.MaxLength = 255
                colvarEscolaEnsinoRegularPatrocinio.AutoIncrement = False
                colvarEscolaEnsinoRegularPatrocinio.IsNullable = True
                colvarEscolaEnsinoRegularPatrocinio.IsPrimaryKey = False
                colvarEscolaEnsinoRegularPatrocinio.IsForeignKey = False
                colvarEscolaEnsinoRegularPatrocinio.IsReadOnly = False
                schema.Columns.Add(colvarEscolaEnsinoRegularPatrocinio)

                Dim colvarGrauPatrocinio As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarGrauPatrocinio.ColumnName = "Grau_Patrocinio"
                colvarGrauPatrocinio.DataType = DbType.AnsiString
                colvarGrauPatrocinio.MaxLength = 50
                colvarGrauPatrocinio.AutoIncrement = False
                colvarGrauPatrocinio.IsNullable = True
                colvarGrauPatrocinio.IsPrimaryKey = False
                colvarGrauPatrocinio.IsForeignKey = False
                colvarGrauPatrocinio.IsReadOnly = False
                schema.Columns.Add(colvarGrauPatrocinio)

                Dim colvarCapitacaoDesenvolvimento As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarCapitacaoDesenvolvimento.ColumnName = "Capitacao_Desenvolvimento"
                ' Index 28. Double, nullable, exposed as Capitacao_Desenvolvimento with 0.0
                ' standing in for NULL.
                colvarCapitacaoDesenvolvimento.DataType = DbType.Double
                colvarCapitacaoDesenvolvimento.MaxLength = 0
                colvarCapitacaoDesenvolvimento.AutoIncrement = False
                colvarCapitacaoDesenvolvimento.IsNullable = True
                colvarCapitacaoDesenvolvimento.IsPrimaryKey = False
                colvarCapitacaoDesenvolvimento.IsForeignKey = False
                colvarCapitacaoDesenvolvimento.IsReadOnly = False
                schema.Columns.Add(colvarCapitacaoDesenvolvimento)

                Dim colvarEncaminhamentoCooperacao As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarEncaminhamentoCooperacao.ColumnName = "Encaminhamento_Cooperacao"
                colvarEncaminhamentoCooperacao.DataType = DbType.AnsiString
                colvarEncaminhamentoCooperacao.MaxLength = 50
                colvarEncaminhamentoCooperacao.AutoIncrement = False
                colvarEncaminhamentoCooperacao.IsNullable = True
                colvarEncaminhamentoCooperacao.IsPrimaryKey = False
                colvarEncaminhamentoCooperacao.IsForeignKey = False
                colvarEncaminhamentoCooperacao.IsReadOnly = False
                schema.Columns.Add(colvarEncaminhamentoCooperacao)

                Dim colvarInicioCooperacao As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarInicioCooperacao.ColumnName = "Inicio_Cooperacao"
                colvarInicioCooperacao.DataType = DbType.DateTime
                colvarInicioCooperacao.MaxLength = 0
                colvarInicioCooperacao.AutoIncrement = False
                colvarInicioCooperacao.IsNullable = True
                colvarInicioCooperacao.IsPrimaryKey = False
                colvarInicioCooperacao.IsForeignKey = False
                colvarInicioCooperacao.IsReadOnly = False
                schema.Columns.Add(colvarInicioCooperacao)

                Dim colvarValidadeCooperacao As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarValidadeCooperacao.ColumnName = "Validade_Cooperacao"
                colvarValidadeCooperacao.DataType = DbType.DateTime
                colvarValidadeCooperacao.MaxLength = 0
                colvarValidadeCooperacao.AutoIncrement = False
                colvarValidadeCooperacao.IsNullable = True
                colvarValidadeCooperacao.IsPrimaryKey = False
                colvarValidadeCooperacao.IsForeignKey = False
                colvarValidadeCooperacao.IsReadOnly = False
                schema.Columns.Add(colvarValidadeCooperacao)

                Dim colvarDespacho502005 As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                ' Index 32. The column name mixes digits and an underscore, Despacho50_2005, and
                ' the property and Columns field copy it exactly.
                colvarDespacho502005.ColumnName = "Despacho50_2005"
                colvarDespacho502005.DataType = DbType.Int32
                colvarDespacho502005.MaxLength = 0
                colvarDespacho502005.AutoIncrement = False
                colvarDespacho502005.IsNullable = True
                colvarDespacho502005.IsPrimaryKey = False
                colvarDespacho502005.IsForeignKey = False
                colvarDespacho502005.IsReadOnly = False
                schema.Columns.Add(colvarDespacho502005)

                Dim colvarEscalaoAbonoFamilia As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarEscalaoAbonoFamilia.ColumnName = "EscalaoAbonoFamilia"
                colvarEscalaoAbonoFamilia.DataType = DbType.Int32
                colvarEscalaoAbonoFamilia.MaxLength = 0
                colvarEscalaoAbonoFamilia.AutoIncrement = False
                colvarEscalaoAbonoFamilia.IsNullable = True
                colvarEscalaoAbonoFamilia.IsPrimaryKey = False
                colvarEscalaoAbonoFamilia.IsForeignKey = False
                colvarEscalaoAbonoFamilia.IsReadOnly = False
                schema.Columns.Add(colvarEscalaoAbonoFamilia)

                Dim colvarMatriculaActiva As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarMatriculaActiva.ColumnName = "MatriculaActiva"
                colvarMatriculaActiva.DataType = DbType.Boolean
                colvarMatriculaActiva.MaxLength = 0
                colvarMatriculaActiva.AutoIncrement = False
                colvarMatriculaActiva.IsNullable = True
                colvarMatriculaActiva.IsPrimaryKey = False
                colvarMatriculaActiva.IsForeignKey = False
                colvarMatriculaActiva.IsReadOnly = False
                schema.Columns.Add(colvarMatriculaActiva)

                Dim colvarAlunoComNEE As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarAlunoComNEE.ColumnName = "AlunoComNEE"
                colvarAlunoComNEE.DataType = DbType.Boolean
                colvarAlunoComNEE.MaxLength = 0
                colvarAlunoComNEE.AutoIncrement = False
                colvarAlunoComNEE.IsNullable = True
                colvarAlunoComNEE.IsPrimaryKey = False
                colvarAlunoComNEE.IsForeignKey = False
                colvarAlunoComNEE.IsReadOnly = False
                schema.Columns.Add(colvarAlunoComNEE)

                Dim colvarDataMatricula As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarDataMatricula.ColumnName = "DataMatricula"
                ' Index 36. Nullable DateTime read through DataMatricula, which returns the
                ' placeholder date for NULL.
                colvarDataMatricula.DataType = DbType.DateTime
                colvarDataMatricula.MaxLength = 0
                colvarDataMatricula.AutoIncrement = False
                colvarDataMatricula.IsNullable = True
                colvarDataMatricula.IsPrimaryKey = False
                colvarDataMatricula.IsForeignKey = False
                colvarDataMatricula.IsReadOnly = False
                schema.Columns.Add(colvarDataMatricula)

                Dim colvarPresencial As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarPresencial.ColumnName = "Presencial"
                colvarPresencial.DataType = DbType.Boolean
                colvarPresencial.MaxLength = 0
                colvarPresencial.AutoIncrement = False
                colvarPresencial.IsNullable = True
                colvarPresencial.IsPrimaryKey = False
                colvarPresencial.IsForeignKey = False
                colvarPresencial.IsReadOnly = False
                schema.Columns.Add(colvarPresencial)

                Dim colvarExportarAlunoMISI As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarExportarAlunoMISI.ColumnName = "ExportarAlunoMISI"
                colvarExportarAlunoMISI.DataType = DbType.Boolean
                colvarExportarAlunoMISI.MaxLength = 0
                colvarExportarAlunoMISI.AutoIncrement = False
                colvarExportarAlunoMISI.IsNullable = True
                colvarExportarAlunoMISI.IsPrimaryKey = False
                colvarExportarAlunoMISI.IsForeignKey = False
                colvarExportarAlunoMISI.IsReadOnly = False
                schema.Columns.Add(colvarExportarAlunoMISI)

                Dim colvarReduzTurma As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarReduzTurma.ColumnName = "ReduzTurma"
                colvarReduzTurma.DataType = DbType.Int32
                colvarReduzTurma.MaxLength = 0
                colvarReduzTurma.AutoIncrement = False
                colvarReduzTurma.IsNullable = True
                colvarReduzTurma.IsPrimaryKey = False
                colvarReduzTurma.IsForeignKey = False
                colvarReduzTurma.IsReadOnly = False
                schema.Columns.Add(colvarReduzTurma)

                Dim colvarAEC As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                ' Index 40. The column is upper case, AEC, while the property is Aec. Columns.Aec
                ' holds the upper-case string, so lookups use the database spelling.
                colvarAEC.ColumnName = "AEC"
                colvarAEC.DataType = DbType.Boolean
                colvarAEC.MaxLength = 0
                colvarAEC.AutoIncrement = False
                colvarAEC.IsNullable = True
                colvarAEC.IsPrimaryKey = False
                colvarAEC.IsForeignKey = False
                colvarAEC.IsReadOnly = False
                schema.Columns.Add(colvarAEC)

                Dim colvarRegimeMISI As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarRegimeMISI.ColumnName = "RegimeMISI"
                colvarRegimeMISI.DataType = DbType.Int32
                colvarRegimeMISI.MaxLength = 0
                colvarRegimeMISI.AutoIncrement = False
                colvarRegimeMISI.IsNullable = True
                colvarRegimeMISI.IsPrimaryKey = False
                colvarRegimeMISI.IsForeignKey = False
                colvarRegimeMISI.IsReadOnly = False
                schema.Columns.Add(colvarRegimeMISI)

                Dim colvarAutorizaSairAcompanhado As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarAutorizaSairAcompanhado.ColumnName = "AutorizaSairAcompanhado"
                colvarAutorizaSairAcompanhado.DataType = DbType.Boolean
                colvarAutorizaSairAcompanhado.MaxLength = 0
                colvarAutorizaSairAcompanhado.AutoIncrement = False
                colvarAutorizaSairAcompanhado.IsNullable = True
                colvarAutorizaSairAcompanhado.IsPrimaryKey = False
                colvarAutorizaSairAcompanhado.IsForeignKey = False
                colvarAutorizaSairAcompanhado.IsReadOnly = False
                schema.Columns.Add(colvarAutorizaSairAcompanhado)

                Dim colvarAutorizaSairFuros As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarAutorizaSairFuros.ColumnName = "AutorizaSairFuros"
                colvarAutorizaSairFuros.DataType = DbType.Boolean
                colvarAutorizaSairFuros.MaxLength = 0
                colvarAutorizaSairFuros.AutoIncrement = False
                colvarAutorizaSairFuros.IsNullable = True
                colvarAutorizaSairFuros.IsPrimaryKey = False
                colvarAutorizaSairFuros.IsForeignKey = False
                colvarAutorizaSairFuros.IsReadOnly = False
                schema.Columns.Add(colvarAutorizaSairFuros)

                Dim colvarAutorizaSairIntervalos As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarAutorizaSairIntervalos.ColumnName = "AutorizaSairIntervalos"
                colvarAutorizaSairIntervalos.DataType = DbType.Boolean
                colvarAutorizaSairIntervalos.MaxLength = 0
                colvarAutorizaSairIntervalos.AutoIncrement = False
                colvarAutorizaSairIntervalos.IsNullable = True
                colvarAutorizaSairIntervalos.IsPrimaryKey = False
                colvarAutorizaSairIntervalos.IsForeignKey = False
                colvarAutorizaSairIntervalos.IsReadOnly = False
                schema.Columns.Add(colvarAutorizaSairIntervalos)

                Dim colvarDataTrabalhadorEstudante As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarDataTrabalhadorEstudante.ColumnName = "DataTrabalhadorEstudante"
                colvarDataTrabalhadorEstudante.DataType = DbType.DateTime
                colvarDataTrabalhadorEstudante.MaxLength = 0
                colvarDataTrabalhadorEstudante.AutoIncrement = False
                colvarDataTrabalhadorEstudante.IsNullable = True
                colvarDataTrabalhadorEstudante.IsPrimaryKey = False
                colvarDataTrabalhadorEstudante.IsForeignKey = False
                colvarDataTrabalhadorEstudante.IsReadOnly = False
                ' Last column, index 45. The table therefore has 46 columns, and
                ' DataTrabalhadorEstudanteColumn reads Schema.Columns(45).
                schema.Columns.Add(colvarDataTrabalhadorEstudante)

                ' BaseSchema is assigned only after all 46 columns are in the collection, so the
                ' Schema property never returns a partly built list once this assignment has
                ' happened.
                BaseSchema = schema
                'add this schema to the provider
                'so we can query it later
                DataService.Providers("SubSonicProviderTelsaTra").AddSchema("M_Matricula", schema)
            End If
        End Sub

#End Region

#Region "Query Accessor"

        ''' <summary>
        ''' Gives callers a query builder bound to this table without creating a row object.
        ''' </summary>
        Public Shared Function CreateQuery() As Query
            ' Going through Schema rather than BaseSchema means the table definition is built
            ' first if nothing has built it yet.
            Return New Query(Schema)
        End Function

#End Region

#Region "Props"

        ''' <summary>
        ''' The primary key is read as a plain Integer with no HasValue pair, since the column is
        ''' declared non-nullable.
        ''' </summary>
        <XmlAttribute("Pk_Matricula")> _
        Public Property Pk_Matricula() As Integer
            Get
                ' GetColumnValue is keyed by the string in Columns.Pk_Matricula, so the struct
                ' field and the schema ColumnName must agree for the value to be found.
                Return GetColumnValue(Of Integer)(Columns.Pk_Matricula)
            End Get
            Set(ByVal value As Integer)
                ' Setting the key by hand is how shared Update says which row to change. Shared
                ' Insert leaves it unset because the database generates it.
                SetColumnValue(Columns.Pk_Matricula, value)
            End Set
        End Property

        ''' <summary>
        ''' Nullable Integer column exposed as a plain Integer. A NULL in the row reads as 0 here,
        ''' and Fk_AlunoHasValue is the only way to tell the two apart.
        ''' </summary>
        <XmlAttribute("Fk_Aluno")> _
        Public Property Fk_Aluno() As Integer
            Get
                ' The value is read as Integer? so that a NULL column gives HasValue = False
                ' instead of failing the conversion to a plain Integer.
                Dim varfk_Aluno As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_Aluno)
                If varfk_Aluno.HasValue Then
                    Return varfk_Aluno
                Else
                    ' For example, a row whose FK_Aluno is NULL returns 0 here, while
                    ' Fk_AlunoHasValue returns False for the same row.
                    Return 0
                End If
            End Get
            Set(ByVal value As Integer)
                ' The setter takes a plain Integer and so always writes a non-NULL value.
                ' Assigning 0 stores an actual zero; it does not clear the column.
                SetColumnValue(Columns.Fk_Aluno, value)
            End Set
        End Property

        ''' <summary>
        ''' Reads as True when FK_Aluno holds a value and False when it is NULL. It is excluded from
        ''' XML serialisation, so a round trip through XML does not keep the NULL versus zero
        ''' distinction.
        ''' </summary>
        <XmlIgnore()> _
        Public Property Fk_AlunoHasValue() As Boolean
            Get
                Dim varFk_Aluno As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_Aluno)
                If (varFk_Aluno.HasValue) Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(value As Boolean)
                ' The current value is read first so that setting True can tell whether there is
                ' already a value to keep.
                Dim varFk_Aluno As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_Aluno)
                If Not value Then
                    ' Setting False is the only path in this class that writes NULL to FK_Aluno.
                    ' It passes Nothing straight to SetColumnValue.
                    SetColumnValue(Columns.Fk_Aluno, Nothing)
                Else
                    ' Setting True fills the column only while it is still NULL. If it holds 25,
                    ' it stays 25. If it is NULL, it becomes 0. That makes True idempotent.
                    If value And (Not varFk_Aluno.HasValue) Then
                        SetColumnValue(Columns.Fk_Aluno, 0)
                    End If
                End If
            End Set
        End Property

        ''' <summary>
        ''' Same nullable-Integer pattern as Fk_Aluno. NULL reads as 0, and writing through this
        ''' setter always stores a number.
        ''' </summary>
        <XmlAttribute("NumeroOrdemTurma")> _
        Public Property NumeroOrdemTurma() As Integer
            Get
                Dim varnumeroOrdemTurma As Integer? = GetColumnValue(Of Integer?)(Columns.NumeroOrdemTurma)
                If varnumeroOrdemTurma.HasValue Then
                    Return varnumeroOrdemTurma
                Else
                    Return 0
                End If
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.NumeroOrdemTurma, value)
            End Set
        End Property

        ''' <summary>
        ''' NumeroOrdemTurmaHasValue = False stores NULL. True stores 0 only if the column is
        ''' currently NULL.
        ''' </summary>
        <XmlIgnore()> _
        Public Property NumeroOrdemTurmaHasValue() As Boolean
            Get
                Dim varNumeroOrdemTurma As Integer? = GetColumnValue(Of Integer?)(Columns.NumeroOrdemTurma)
                If (varNumeroOrdemTurma.HasValue) Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(value As Boolean)
                Dim varNumeroOrdemTurma As Integer? = GetColumnValue(Of Integer?)(Columns.NumeroOrdemTurma)
                If Not value Then
                    SetColumnValue(Columns.NumeroOrdemTurma, Nothing)
                Else
                    If value And (Not varNumeroOrdemTurma.HasValue) Then
                        SetColumnValue(Columns.NumeroOrdemTurma, 0)
                    End If
                End If
            End Set
        End Property

        ''' <summary>
        ''' Nullable Integer. NULL reads as 0, so a real 0 is only distinguishable through
        ''' EncarregadoEducacaoHasValue.
        ''' </summary>
        <XmlAttribute("EncarregadoEducacao")> _
        Public Property EncarregadoEducacao() As Integer
            Get
                Dim varencarregadoEducacao As Integer? = GetColumnValue(Of Integer?)(Columns.EncarregadoEducacao)
                If varencarregadoEducacao.HasValue Then
                    Return varencarregadoEducacao
                Else
                    Return 0
                End If
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.EncarregadoEducacao, value)
            End Set
        End Property

        ''' <summary>
        ''' Follows the same pattern as Fk_AlunoHasValue. Read it before trusting a 0 from
        ''' EncarregadoEducacao.
        ''' </summary>
        <XmlIgnore()> _
        Public Property EncarregadoEducacaoHasValue() As Boolean
            Get
                Dim varEncarregadoEducacao As Integer? = GetColumnValue(Of Integer?)(Columns.EncarregadoEducacao)
                If (varEncarregadoEducacao.HasValue) Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(value As Boolean)
                Dim varEncarregadoEducacao As Integer? = GetColumnValue(Of Integer?)(Columns.EncarregadoEducacao)
                If Not value Then
                    SetColumnValue(Columns.EncarregadoEducacao, Nothing)
                Else
                    If value And (Not varEncarregadoEducacao.HasValue) Then
                        SetColumnValue(Columns.EncarregadoEducacao, 0)
                    End If
                End If
            End Set
        End Property

        ''' <summary>
        ''' Strings are returned as stored with no placeholder, so a NULL column surfaces as Nothing
        ''' here rather than as an empty string.
        ''' </summary>
        <XmlAttribute("Observacoes")> _
        Public Property Observacoes() As String
            Get
                Return GetColumnValue(Of String)(Columns.Observacoes)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.Observacoes, value)
            End Set
        End Property

        ''' <summary>
        ''' Nullable Boolean exposed as a plain Boolean. NULL and False both read as False, and
        ''' AutorizaSairLivreHasValue separates them.
        ''' </summary>
        <XmlAttribute("AutorizaSairLivre")> _
        Public Property AutorizaSairLivre() As Boolean
            Get
                Dim varautorizaSairLivre As Boolean? = GetColumnValue(Of Boolean?)(Columns.AutorizaSairLivre)
                If varautorizaSairLivre.HasValue Then
                    Return varautorizaSairLivre
                Else
                    ' False is returned for NULL. For instance, a row with the column unset and a
                    ' row with it explicitly 0 give the same answer here.
                    Return False
                End If
            End Get
            Set(ByVal value As Boolean)
                SetColumnValue(Columns.AutorizaSairLivre, value)
            End Set
        End Property

        ''' <summary>
        ''' True means the column holds either True or False. False means it is NULL.
        ''' </summary>
        <XmlIgnore()> _
        Public Property AutorizaSairLivreHasValue() As Boolean
            Get
                Dim varAutorizaSairLivre As Boolean? = GetColumnValue(Of Boolean?)(Columns.AutorizaSairLivre)
                If (varAutorizaSairLivre.HasValue) Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(value As Boolean)
                Dim varAutorizaSairLivre As Boolean? = GetColumnValue(Of Boolean?)(Columns.AutorizaSairLivre)
                If Not value Then
                    SetColumnValue(Columns.AutorizaSairLivre, Nothing)
                Else
                    If value And (Not varAutorizaSairLivre.HasValue) Then
                        ' Setting HasValue to True on a NULL column stores False. An existing True
                        ' is left alone because of the HasValue check above.
                        SetColumnValue(Columns.AutorizaSairLivre, False)
                    End If
                End If
            End Set
        End Property

        ''' <summary>
        ''' Same nullable-Boolean pattern. NULL reads as False.
        ''' </summary>
        <XmlAttribute("AutorizaSairAlmoco")> _
        Public Property AutorizaSairAlmoco() As Boolean
            Get
                Dim varautorizaSairAlmoco As Boolean? = GetColumnValue(Of Boolean?)(Columns.AutorizaSairAlmoco)
                If varautorizaSairAlmoco.HasValue Then
                    Return varautorizaSairAlmoco
                Else
                    Return False
                End If
            End Get
            Set(ByVal value As Boolean)
                SetColumnValue(Columns.AutorizaSairAlmoco, value)
            End Set
        End Property

        ''' <summary>
        ''' Setting False writes NULL. Setting True writes False only when the column is currently
        ''' NULL.
        ''' </summary>
        <XmlIgnore()> _
        Public Property AutorizaSairAlmocoHasValue() As Boolean
            Get
                Dim varAutorizaSairAlmoco As Boolean? = GetColumnValue(Of Boolean?)(Columns.AutorizaSairAlmoco)
                If (varAutorizaSairAlmoco.HasValue) Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(value As Boolean)
                Dim varAutorizaSairAlmoco As Boolean? = GetColumnValue(Of Boolean?)(Columns.AutorizaSairAlmoco)
                If Not value Then
                    SetColumnValue(Columns.AutorizaSairAlmoco, Nothing)
                Else
                    If value And (Not varAutorizaSairAlmoco.HasValue) Then
                        SetColumnValue(Columns.AutorizaSairAlmoco, False)
                    End If
                End If
            End Set
        End Property

        ''' <summary>
        ''' Nullable Boolean. NULL reads as False.
        ''' </summary>
        <XmlAttribute("AutorizaSairTempo")> _
        Public Property AutorizaSairTempo() As Boolean
            Get
                Dim varautorizaSairTempo As Boolean? = GetColumnValue(Of Boolean?)(Columns.AutorizaSairTempo)
                If varautorizaSairTempo.HasValue Then
                    Return varautorizaSairTempo
                Else
                    Return False
                End If
            End Get
            Set(ByVal value As Boolean)
                SetColumnValue(Columns.AutorizaSairTempo, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property AutorizaSairTempoHasValue() As Boolean
            Get
                Dim varAutorizaSairTempo As Boolean? = GetColumnValue(Of Boolean?)(Columns.AutorizaSairTempo)
                If (varAutorizaSairTempo.HasValue) Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(value As Boolean)
                Dim varAutorizaSairTempo As Boolean? = GetColumnValue(Of Boolean?)(Columns.AutorizaSairTempo)
                If Not value Then
                    SetColumnValue(Columns.AutorizaSairTempo, Nothing)
                Else
                    If value And (Not varAutorizaSairTempo.HasValue) Then
                        SetColumnValue(Columns.AutorizaSairTempo, False)
                    End If
                End If
            End Set
        End Property

        ''' <summary>
        ''' Nullable Boolean. NULL reads as False, so check TrabalhadorEstudanteHasValue when the
        ''' difference matters.
        ''' </summary>
        <XmlAttribute("TrabalhadorEstudante")> _
        Public Property TrabalhadorEstudante() As Boolean
            Get
                Dim vartrabalhadorEstudante As Boolean? = GetColumnValue(Of Boolean?)(Columns.TrabalhadorEstudante)
                If vartrabalhadorEstudante.HasValue Then
                    Return vartrabalhadorEstudante
                Else
                    Return False
                End If
            End Get
            Set(ByVal value As Boolean)
                SetColumnValue(Columns.TrabalhadorEstudante, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property TrabalhadorEstudanteHasValue() As Boolean
            Get
                Dim varTrabalhadorEstudante As Boolean? = GetColumnValue(Of Boolean?)(Columns.TrabalhadorEstudante)
                If (varTrabalhadorEstudante.HasValue) Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(value As Boolean)
                Dim varTrabalhadorEstudante As Boolean? = GetColumnValue(Of Boolean?)(Columns.TrabalhadorEstudante)
                If Not value Then
                    SetColumnValue(Columns.TrabalhadorEstudante, Nothing)
                Else
                    If value And (Not varTrabalhadorEstudante.HasValue) Then
                        SetColumnValue(Columns.TrabalhadorEstudante, False)
                    End If
                End If
            End Set
        End Property

        ''' <summary>
        ''' String column limited to 50 characters in the schema. The value is returned as stored,
        ''' including Nothing for NULL.
        ''' </summary>
        <XmlAttribute("EscalaoAse")> _
        Public Property EscalaoAse() As String
            Get
                Return GetColumnValue(Of String)(Columns.EscalaoAse)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.EscalaoAse, value)
            End Set
        End Property

        ''' <summary>
        ''' Nullable Boolean. NULL reads as False, and the setter always stores True or False.
        ''' </summary>
        <XmlAttribute("UsaTransporte")> _
        Public Property UsaTransporte() As Boolean
            Get
                Dim varusaTransporte As Boolean? = GetColumnValue(Of Boolean?)(Columns.UsaTransporte)
                If varusaTransporte.HasValue Then
                    Return varusaTransporte
                Else
                    Return False
                End If
            End Get
            Set(ByVal value As Boolean)
                SetColumnValue(Columns.UsaTransporte, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property UsaTransporteHasValue() As Boolean
            Get
                Dim varUsaTransporte As Boolean? = GetColumnValue(Of Boolean?)(Columns.UsaTransporte)
                If (varUsaTransporte.HasValue) Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(value As Boolean)
                Dim varUsaTransporte As Boolean? = GetColumnValue(Of Boolean?)(Columns.UsaTransporte)
                If Not value Then
                    SetColumnValue(Columns.UsaTransporte, Nothing)
                Else
                    If value And (Not varUsaTransporte.HasValue) Then
                        SetColumnValue(Columns.UsaTransporte, False)
                    End If
                End If
            End Set
        End Property

        ''' <summary>
        ''' Nullable Integer with 0 standing in for NULL, like Fk_Aluno. The schema does not mark it
        ''' as a foreign key.
        ''' </summary>
        <XmlAttribute("Fk_ContratoME")> _
        Public Property Fk_ContratoME() As Integer
            Get
                Dim varfk_ContratoME As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_ContratoME)
                If varfk_ContratoME.HasValue Then
                    Return varfk_ContratoME
                Else
                    Return 0
                End If
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Fk_ContratoME, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property Fk_ContratoMEHasValue() As Boolean
            Get
                Dim varFk_ContratoME As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_ContratoME)
                If (varFk_ContratoME.HasValue) Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(value As Boolean)
                Dim varFk_ContratoME As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_ContratoME)
                If Not value Then
                    SetColumnValue(Columns.Fk_ContratoME, Nothing)
                Else
                    If value And (Not varFk_ContratoME.HasValue) Then
                        SetColumnValue(Columns.Fk_ContratoME, 0)
                    End If
                End If
            End Set
        End Property

        ''' <summary>
        ''' Nullable Integer. NULL reads as 0.
        ''' </summary>
        <XmlAttribute("Zona")> _
        Public Property Zona() As Integer
            Get
                Dim varzona As Integer? = GetColumnValue(Of Integer?)(Columns.Zona)
                If varzona.HasValue Then
                    Return varzona
                Else
                    Return 0
                End If
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Zona, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property ZonaHasValue() As Boolean
            Get
                Dim varZona As Integer? = GetColumnValue(Of Integer?)(Columns.Zona)
                If (varZona.HasValue) Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(value As Boolean)
                Dim varZona As Integer? = GetColumnValue(Of Integer?)(Columns.Zona)
                If Not value Then
                    SetColumnValue(Columns.Zona, Nothing)
                Else
                    If value And (Not varZona.HasValue) Then
                        ' For example, with Zona NULL, setting ZonaHasValue = True stores 0, and
                        ' Zona then reads 0 with HasValue True. With Zona already 4, the same
                        ' assignment changes nothing.
                        SetColumnValue(Columns.Zona, 0)
                    End If
                End If
            End Set
        End Property

        ''' <summary>
        ''' Nullable Boolean. NULL reads as False.
        ''' </summary>
        <XmlAttribute("TemComputador")> _
        Public Property TemComputador() As Boolean
            Get
                Dim vartemComputador As Boolean? = GetColumnValue(Of Boolean?)(Columns.TemComputador)
                If vartemComputador.HasValue Then
                    Return vartemComputador
                Else
                    Return False
                End If
            End Get
            Set(ByVal value As Boolean)
                SetColumnValue(Columns.TemComputador, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property TemComputadorHasValue() As Boolean
            Get
                Dim varTemComputador As Boolean? = GetColumnValue(Of Boolean?)(Columns.TemComputador)
                If (varTemComputador.HasValue) Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(value As Boolean)
                Dim varTemComputador As Boolean? = GetColumnValue(Of Boolean?)(Columns.TemComputador)
                If Not value Then
                    SetColumnValue(Columns.TemComputador, Nothing)
                Else
                    If value And (Not varTemComputador.HasValue) Then
                        SetColumnValue(Columns.TemComputador, False)
                    End If
                End If
            End Set
        End Property

        ''' <summary>
        ''' Nullable Boolean. NULL reads as False.
        ''' </summary>
        <XmlAttribute("TemInternet")> _
        Public Property TemInternet() As Boolean
            Get
                Dim varTemInternet As Boolean? = GetColumnValue(Of Boolean?)(Columns.TemInternet)
                If varTemInternet.HasValue Then
                    Return varTemInternet
                Else
                    Return False
                End If
            End Get
            Set(ByVal value As Boolean)
                SetColumnValue(Columns.TemInternet, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property TemInternetHasValue() As Boolean
            Get
                Dim varTemInternet As Boolean? = GetColumnValue(Of Boolean?)(Columns.TemInternet)
                If (varTemInternet.HasValue) Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(value As Boolean)
                Dim varTemInternet As Boolean? = GetColumnValue(Of Boolean?)(Columns.TemInternet)
                If Not value Then
                    SetColumnValue(Columns.TemInternet, Nothing)
                Else
                    If value And (Not varTemInternet.HasValue) Then
                        SetColumnValue(Columns.TemInternet, False)
                    End If
                End If
            End Set
        End Property

        ''' <summary>
        ''' Nullable Double exposed as a plain Double. NULL reads as 0.0, the same as a recorded
        ''' zero.
        ''' </summary>
        <XmlAttribute("HorasApoio")> _
        Public Property HorasApoio() As Double
            Get
                Dim varHorasApoio As Double? = GetColumnValue(Of Double?)(Columns.HorasApoio)
                If varHorasApoio.HasValue Then
                    Return varHorasApoio
                Else
                    ' 0.0 is the placeholder for a NULL Double. For example, a NULL column and a
                    ' stored 0 hours both return 0.0.
                    Return 0.0
                End If
            End Get
            Set(ByVal value As Double)
                SetColumnValue(Columns.HorasApoio, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property HorasApoioHasValue() As Boolean
            Get
                Dim varHorasApoio As Double? = GetColumnValue(Of Double?)(Columns.HorasApoio)
                If (varHorasApoio.HasValue) Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(value As Boolean)
                Dim varHorasApoio As Double? = GetColumnValue(Of Double?)(Columns.HorasApoio)
                If Not value Then
                    SetColumnValue(Columns.HorasApoio, Nothing)
                Else
                    If value And (Not varHorasApoio.HasValue) Then
                        ' On a NULL column, setting HasValue to True writes a zero. A Double
                        ' already present is kept.
                        SetColumnValue(Columns.HorasApoio, 0)
                    End If
                End If
            End Set
        End Property

        ''' <summary>
        ''' Nullable Boolean. NULL reads as False.
        ''' </summary>
        <XmlAttribute("AbandonouApoio")> _
        Public Property AbandonouApoio() As Boolean
            Get
                Dim varabandonouApoio As Boolean? = GetColumnValue(Of Boolean?)(Columns.AbandonouApoio)
                If varabandonouApoio.HasValue Then
                    Return varabandonouApoio
                Else
                    Return False
                End If
            End Get
            Set(ByVal value As Boolean)
                SetColumnValue(Columns.AbandonouApoio, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property AbandonouApoioHasValue() As Boolean
            Get
                Dim varAbandonouApoio As Boolean? = GetColumnValue(Of Boolean?)(Columns.AbandonouApoio)
                If (varAbandonouApoio.HasValue) Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(value As Boolean)
                Dim varAbandonouApoio As Boolean? = GetColumnValue(Of Boolean?)(Columns.AbandonouApoio)
                If Not value Then
                    SetColumnValue(Columns.AbandonouApoio, Nothing)
                Else
                    If value And (Not varAbandonouApoio.HasValue) Then
                        SetColumnValue(Columns.AbandonouApoio, False)
                    End If
                End If
            End Set
        End Property

        ''' <summary>
        ''' Nullable Boolean. NULL reads as False.
        ''' </summary>
        <XmlAttribute("ActividadeOrientacao")> _
        Public Property ActividadeOrientacao() As Boolean
            Get
                Dim varactividadeOrientacao As Boolean? = GetColumnValue(Of Boolean?)(Columns.ActividadeOrientacao)
                If varactividadeOrientacao.HasValue Then
                    Return varactividadeOrientacao
                Else
                    Return False
                End If
            End Get
            Set(ByVal value As Boolean)
                SetColumnValue(Columns.ActividadeOrientacao, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property ActividadeOrientacaoHasValue() As Boolean
            Get
                Dim varActividadeOrientacao As Boolean? = GetColumnValue(Of Boolean?)(Columns.ActividadeOrientacao)
                If (varActividadeOrientacao.HasValue) Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(value As Boolean)
                Dim varActividadeOrientacao As Boolean? = GetColumnValue(Of Boolean?)(Columns.ActividadeOrientacao)
                If Not value Then
                    SetColumnValue(Columns.ActividadeOrientacao, Nothing)
                Else
                    If value And (Not varActividadeOrientacao.HasValue) Then
                        SetColumnValue(Columns.ActividadeOrientacao, False)
                    End If
                End If
            End Set
        End Property

        ''' <summary>
        ''' Nullable Double, same as HorasApoio. NULL reads as 0.0.
        ''' </summary>
        <XmlAttribute("HorasActividade")> _
        Public Property HorasActividade() As Double
            Get
                Dim varHorasActividade As Double? = GetColumnValue(Of Double?)(Columns.HorasActividade)
                If varHorasActividade.HasValue Then
                    Return varHorasActividade
                Else
                    Return 0.0
                End If
            End Get
            Set(ByVal value As Double)
                SetColumnValue(Columns.HorasActividade, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property HorasActividadeHasValue() As Boolean
            Get
                Dim varHorasActividade As Double? = GetColumnValue(Of Double?)(Columns.HorasActividade)
                If (varHorasActividade.HasValue) Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(value As Boolean)
                Dim varHorasActividade As Double? = GetColumnValue(Of Double?)(Columns.HorasActividade)
                If Not value Then
                    SetColumnValue(Columns.HorasActividade, Nothing)
                Else
                    If value And (Not varHorasActividade.HasValue) Then
                        SetColumnValue(Columns.HorasActividade, 0)
                    End If
                End If
            End Set
        End Property

        ''' <summary>
        ''' A plain DateTime with no placeholder logic, because the column is declared non-nullable.
        ''' </summary>
        <XmlAttribute("CreatedOn")> _
        Public Property CreatedOn() As DateTime
            Get
                ' The value is read as a non-nullable DateTime. How a missing value converts is
                ' left to the base class's GetColumnValue.
                Return GetColumnValue(Of DateTime)(Columns.CreatedOn)
            End Get
            Set(ByVal value As DateTime)
                SetColumnValue(Columns.CreatedOn, value)
            End Set
        End Property

        ''' <summary>
        ''' Up to 50 characters in the schema. It is exposed as a String, with Nothing for NULL.
        ''' </summary>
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
        ''' Nullable DateTime exposed as a plain DateTime. NULL reads as the year-1900 placeholder
        ''' rather than as DateTime.MinValue.
        ''' </summary>
        <XmlAttribute("ModifiedOn")> _
        Public Property ModifiedOn() As DateTime
            Get
                Dim varmodifiedOn As DateTime? = GetColumnValue(Of DateTime?)(Columns.ModifiedOn)
                If varmodifiedOn.HasValue Then
                    Return varmodifiedOn
                Else
                    ' The fixed placeholder is built fresh on each read. Compare against New
                    ' DateTime(1900, 1, 1) or check ModifiedOnHasValue to detect an unset value.
                    Return New DateTime(1900, 1, 1)
                End If
            End Get
            Set(ByVal value As DateTime)
                SetColumnValue(Columns.ModifiedOn, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property ModifiedOnHasValue() As Boolean
            Get
                Dim varModifiedOn As DateTime? = GetColumnValue(Of DateTime?)(Columns.ModifiedOn)
                If (varModifiedOn.HasValue) Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(value As Boolean)
                Dim varModifiedOn As DateTime? = GetColumnValue(Of DateTime?)(Columns.ModifiedOn)
                If Not value Then
                    SetColumnValue(Columns.ModifiedOn, Nothing)
                Else
                    If value And (Not varModifiedOn.HasValue) Then
                        ' Setting HasValue to True on a NULL column stores the placeholder date
                        ' itself, so the database then holds a real year-1900 value rather than
                        ' NULL.
                        SetColumnValue(Columns.ModifiedOn, New DateTime(1900, 1, 1))
                    End If
                End If
            End Set
        End Property

        ''' <summary>
        ''' Up to 50 characters in the schema. Nothing represents NULL.
        ''' </summary>
        <XmlAttribute("ModifiedBy")> _
        Public Property ModifiedBy() As String
            Get
                Return GetColumnValue(Of String)(Columns.ModifiedBy)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.ModifiedBy, value)
            End Set
        End Property

        ''' <summary>
        ''' Nullable DateTime. NULL reads as the year-1900 placeholder.
        ''' </summary>
        <XmlAttribute("DataInicioContrato")> _
        Public Property DataInicioContrato() As DateTime
            Get
                Dim vardataInicioContrato As DateTime? = GetColumnValue(Of DateTime?)(Columns.DataInicioContrato)
                If vardataInicioContrato.HasValue Then
                    Return vardataInicioContrato
                Else
                    Return New DateTime(1900, 1, 1)
                End If
            End Get
            Set(ByVal value As DateTime)
                SetColumnValue(Columns.DataInicioContrato, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property DataInicioContratoHasValue() As Boolean
            Get
                Dim varDataInicioContrato As DateTime? = GetColumnValue(Of DateTime?)(Columns.DataInicioContrato)
                If (varDataInicioContrato.HasValue) Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(value As Boolean)
                Dim varDataInicioContrato As DateTime? = GetColumnValue(Of DateTime?)(Columns.DataInicioContrato)
                If Not value Then
                    SetColumnValue(Columns.DataInicioContrato, Nothing)
                Else
                    If value And (Not varDataInicioContrato.HasValue) Then
                        SetColumnValue(Columns.DataInicioContrato, New DateTime(1900, 1, 1))
                    End If
                End If
            End Set
        End Property

        ''' <summary>
        ''' String limited to 50 characters in the schema, returned as stored.
        ''' </summary>
        <XmlAttribute("EscalaoEIniciativas")> _
        Public Property EscalaoEIniciativas() As String
            Get
                Return GetColumnValue(Of String)(Columns.EscalaoEIniciativas)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.EscalaoEIniciativas, value)
            End Set
        End Property

        ''' <summary>
        ''' Nullable Integer. NULL reads as 0.
        ''' </summary>
        <XmlAttribute("IDRegime_Patrocinio")> _
        Public Property IDRegime_Patrocinio() As Integer
            Get
                Dim varidRegimePatrocinio As Integer? = GetColumnValue(Of Integer?)(Columns.IDRegime_Patrocinio)
                If varidRegimePatrocinio.HasValue Then
                    Return varidRegimePatrocinio
                Else
                    Return 0
                End If
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.IDRegime_Patrocinio, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property IDRegime_PatrocinioHasValue() As Boolean
            Get
                Dim varIDRegime_Patrocinio As Integer? = GetColumnValue(Of Integer?)(Columns.IDRegime_Patrocinio)
                If (varIDRegime_Patrocinio.HasValue) Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(value As Boolean)
                Dim varIDRegime_Patrocinio As Integer? = GetColumnValue(Of Integer?)(Columns.IDRegime_Patrocinio)
                If Not value Then
                    SetColumnValue(Columns.IDRegime_Patrocinio, Nothing)
                Else
                    If value And (Not varIDRegime_Patrocinio.HasValue) Then
                        SetColumnValue(Columns.IDRegime_Patrocinio, 0)
                    End If
                End If
            End Set
        End Property

        ''' <summary>
        ''' String limited to 255 characters in the schema, returned as stored.
        ''' </summary>
        <XmlAttribute("EscolaEnsinoRegular_Patrocinio")> _
        Public Property EscolaEnsinoRegular_Patrocinio() As String
            Get
                Return GetColumnValue(Of String)(Columns.EscolaEnsinoRegular_Patrocinio)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.EscolaEnsinoRegular_Patrocinio, value)
            End Set
        End Property

        ''' <summary>
        ''' String limited to 50 characters in the schema.
        ''' </summary>
        <XmlAttribute("Grau_Patrocinio")> _
        Public Property Grau_Patrocinio() As String
            Get
                Return GetColumnValue(Of String)(Columns.Grau_Patrocinio)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.Grau_Patrocinio, value)
            End Set
        End Property

        ''' <summary>
        ''' Nullable Double. NULL reads as 0.0.
        ''' </summary>
        <XmlAttribute("Capitacao_Desenvolvimento")> _
        Public Property Capitacao_Desenvolvimento() As Double
            Get
                Dim varcapitacaoDesenvolvimento As Double? = GetColumnValue(Of Double?)(Columns.Capitacao_Desenvolvimento)
                If varcapitacaoDesenvolvimento.HasValue Then
                    Return varcapitacaoDesenvolvimento
                Else
                    Return 0.0
                End If
            End Get
            Set(ByVal value As Double)
                SetColumnValue(Columns.Capitacao_Desenvolvimento, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property Capitacao_DesenvolvimentoHasValue() As Boolean
            Get
                Dim varCapitacao_Desenvolvimento As Double? = GetColumnValue(Of Double?)(Columns.Capitacao_Desenvolvimento)
                If (varCapitacao_Desenvolvimento.HasValue) Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(value As Boolean)
                Dim varCapitacao_Desenvolvimento As Double? = GetColumnValue(Of Double?)(Columns.Capitacao_Desenvolvimento)
                If Not value Then
                    SetColumnValue(Columns.Capitacao_Desenvolvimento, Nothing)
                Else
                    If value And (Not varCapitacao_Desenvolvimento.HasValue) Then
                        SetColumnValue(Columns.Capitacao_Desenvolvimento, 0)
                    End If
                End If
            End Set
        End Property

        ''' <summary>
        ''' String limited to 50 characters in the schema.
        ''' </summary>
        <XmlAttribute("Encaminhamento_Cooperacao")> _
        Public Property Encaminhamento_Cooperacao() As String
            Get
                Return GetColumnValue(Of String)(Columns.Encaminhamento_Cooperacao)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.Encaminhamento_Cooperacao, value)
            End Set
        End Property

        ''' <summary>
        ''' Nullable DateTime. NULL reads as the year-1900 placeholder.
        ''' </summary>
        <XmlAttribute("Inicio_Cooperacao")> _
        Public Property Inicio_Cooperacao() As DateTime
            Get
                Dim varinicioCooperacao As DateTime? = GetColumnValue(Of DateTime?)(Columns.Inicio_Cooperacao)
                If varinicioCooperacao.HasValue Then
                    Return varinicioCooperacao
                Else
                    Return New DateTime(1900, 1, 1)
                End If
            End Get
            Set(ByVal value As DateTime)
                SetColumnValue(Columns.Inicio_Cooperacao, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property Inicio_CooperacaoHasValue() As Boolean
            Get
                Dim varInicio_Cooperacao As DateTime? = GetColumnValue(Of DateTime?)(Columns.Inicio_Cooperacao)
                If (varInicio_Cooperacao.HasValue) Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(value As Boolean)
                Dim varInicio_Cooperacao As DateTime? = GetColumnValue(Of DateTime?)(Columns.Inicio_Cooperacao)
                If Not value Then
                    SetColumnValue(Columns.Inicio_Cooperacao, Nothing)
                Else
                    If value And (Not varInicio_Cooperacao.HasValue) Then
                        SetColumnValue(Columns.Inicio_Cooperacao, New DateTime(1900, 1, 1))
                    End If
                End If
            End Set
        End Property

        ''' <summary>
        ''' Nullable DateTime with the same placeholder. A NULL validity date therefore compares as
        ''' very early, so check Validade_CooperacaoHasValue before any date comparison.
        ''' </summary>
        <XmlAttribute("Validade_Cooperacao")> _
        Public Property Validade_Cooperacao() As DateTime
            Get
                Dim varvalidadeCooperacao As DateTime? = GetColumnValue(Of DateTime?)(Columns.Validade_Cooperacao)
                If varvalidadeCooperacao.HasValue Then
                    Return varvalidadeCooperacao
                Else
                    Return New DateTime(1900, 1, 1)
                End If
            End Get
            Set(ByVal value As DateTime)
                SetColumnValue(Columns.Validade_Cooperacao, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property Validade_CooperacaoHasValue() As Boolean
            Get
                Dim varValidade_Cooperacao As DateTime? = GetColumnValue(Of DateTime?)(Columns.Validade_Cooperacao)
                If (varValidade_Cooperacao.HasValue) Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(value As Boolean)
                Dim varValidade_Cooperacao As DateTime? = GetColumnValue(Of DateTime?)(Columns.Validade_Cooperacao)
                If Not value Then
                    SetColumnValue(Columns.Validade_Cooperacao, Nothing)
                Else
                    If value And (Not varValidade_Cooperacao.HasValue) Then
                        SetColumnValue(Columns.Validade_Cooperacao, New DateTime(1900, 1, 1))
                    End If
                End If
            End Set
        End Property

        ''' <summary>
        ''' Nullable Integer. NULL reads as 0.
        ''' </summary>
        <XmlAttribute("Despacho50_2005")> _
        Public Property Despacho50_2005() As Integer
            Get
                Dim vardespacho502005 As Integer? = GetColumnValue(Of Integer?)(Columns.Despacho50_2005)
                If vardespacho502005.HasValue Then
                    Return vardespacho502005
                Else
                    Return 0
                End If
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Despacho50_2005, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property Despacho50_2005HasValue() As Boolean
            Get
                Dim varDespacho50_2005 As Integer? = GetColumnValue(Of Integer?)(Columns.Despacho50_2005)
                If (varDespacho50_2005.HasValue) Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(value As Boolean)
                Dim varDespacho50_2005 As Integer? = GetColumnValue(Of Integer?)(Columns.Despacho50_2005)
                If Not value Then
                    SetColumnValue(Columns.Despacho50_2005, Nothing)
                Else
                    If value And (Not varDespacho50_2005.HasValue) Then
                        SetColumnValue(Columns.Despacho50_2005, 0)
                    End If
                End If
            End Set
        End Property

        ''' <summary>
        ''' Nullable Integer. NULL reads as 0.
        ''' </summary>
        <XmlAttribute("EscalaoAbonoFamilia")> _
        Public Property EscalaoAbonoFamilia() As Integer
            Get
                Dim varescalaoAbonoFamilia As Integer? = GetColumnValue(Of Integer?)(Columns.EscalaoAbonoFamilia)
                If varescalaoAbonoFamilia.HasValue Then
                    Return varescalaoAbonoFamilia
                Else
                    Return 0
                End If
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.EscalaoAbonoFamilia, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property EscalaoAbonoFamiliaHasValue() As Boolean
            Get
                Dim varEscalaoAbonoFamilia As Integer? = GetColumnValue(Of Integer?)(Columns.EscalaoAbonoFamilia)
                If (varEscalaoAbonoFamilia.HasValue) Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(value As Boolean)
                Dim varEscalaoAbonoFamilia As Integer? = GetColumnValue(Of Integer?)(Columns.EscalaoAbonoFamilia)
                If Not value Then
                    SetColumnValue(Columns.EscalaoAbonoFamilia, Nothing)
                Else
                    If value And (Not varEscalaoAbonoFamilia.HasValue) Then
                        SetColumnValue(Columns.EscalaoAbonoFamilia, 0)
                    End If
                End If
            End Set
        End Property

        ''' <summary>
        ''' Nullable Boolean. A NULL reads as False, the same as an inactive flag, unless
        ''' MatriculaActivaHasValue is checked.
        ''' </summary>
        <XmlAttribute("MatriculaActiva")> _
        Public Property MatriculaActiva() As Boolean
            Get
                Dim varmatriculaActiva As Boolean? = GetColumnValue(Of Boolean?)(Columns.MatriculaActiva)
                If varmatriculaActiva.HasValue Then
                    Return varmatriculaActiva
                Else
                    Return False
                End If
            End Get
            Set(ByVal value As Boolean)
                SetColumnValue(Columns.MatriculaActiva, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property MatriculaActivaHasValue() As Boolean
            Get
                Dim varMatriculaActiva As Boolean? = GetColumnValue(Of Boolean?)(Columns.MatriculaActiva)
                If (varMatriculaActiva.HasValue) Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(value As Boolean)
                Dim varMatriculaActiva As Boolean? = GetColumnValue(Of Boolean?)(Columns.MatriculaActiva)
                If Not value Then
                    SetColumnValue(Columns.MatriculaActiva, Nothing)
                Else
                    If value And (Not varMatriculaActiva.HasValue) Then
                        SetColumnValue(Columns.MatriculaActiva, False)
                    End If
                End If
            End Set
        End Property

        ''' <summary>
        ''' Nullable Boolean. NULL reads as False.
        ''' </summary>
        <XmlAttribute("AlunoComNEE")> _
        Public Property AlunoComNEE() As Boolean
            Get
                Dim varalunoComNEE As Boolean? = GetColumnValue(Of Boolean?)(Columns.AlunoComNEE)
                If varalunoComNEE.HasValue Then
                    Return varalunoComNEE
                Else
                    Return False
                End If
            End Get
            Set(ByVal value As Boolean)
                SetColumnValue(Columns.AlunoComNEE, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property AlunoComNEEHasValue() As Boolean
            Get
                Dim varAlunoComNEE As Boolean? = GetColumnValue(Of Boolean?)(Columns.AlunoComNEE)
                If (varAlunoComNEE.HasValue) Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(value As Boolean)
                Dim varAlunoComNEE As Boolean? = GetColumnValue(Of Boolean?)(Columns.AlunoComNEE)
                If Not value Then
                    SetColumnValue(Columns.AlunoComNEE, Nothing)
                Else
                    If value And (Not varAlunoComNEE.HasValue) Then
                        SetColumnValue(Columns.AlunoComNEE, False)
                    End If
                End If
            End Set
        End Property

        ''' <summary>
        ''' Nullable DateTime. NULL reads as the year-1900 placeholder.
        ''' </summary>
        <XmlAttribute("DataMatricula")> _
        Public Property DataMatricula() As DateTime
            Get
                Dim varDataMatricula As DateTime? = GetColumnValue(Of DateTime?)(Columns.DataMatricula)
                If varDataMatricula.HasValue Then
                    Return varDataMatricula
                Else
                    Return New DateTime(1900, 1, 1)
                End If
            End Get
            Set(ByVal value As DateTime)
                SetColumnValue(Columns.DataMatricula, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property DataMatriculaHasValue() As Boolean
            Get
                Dim varDataMatricula As DateTime? = GetColumnValue(Of DateTime?)(Columns.DataMatricula)
                If (varDataMatricula.HasValue) Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(value As Boolean)
                Dim varDataMatricula As DateTime? = GetColumnValue(Of DateTime?)(Columns.DataMatricula)
                If Not value Then
                    SetColumnValue(Columns.DataMatricula, Nothing)
                Else
                    If value And (Not varDataMatricula.HasValue) Then
                        SetColumnValue(Columns.DataMatricula, New DateTime(1900, 1, 1))
                    End If
                End If
            End Set
        End Property

        ''' <summary>
        ''' Nullable Boolean. NULL reads as False.
        ''' </summary>
        <XmlAttribute("Presencial")> _
        Public Property Presencial() As Boolean
            Get
                Dim varpresencial As Boolean? = GetColumnValue(Of Boolean?)(Columns.Presencial)
                If varpresencial.HasValue Then
                    Return varpresencial
                Else
                    Return False
                End If
            End Get
            Set(ByVal value As Boolean)
                SetColumnValue(Columns.Presencial, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property PresencialHasValue() As Boolean
            Get
                Dim varPresencial As Boolean? = GetColumnValue(Of Boolean?)(Columns.Presencial)
                If (varPresencial.HasValue) Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(value As Boolean)
                Dim varPresencial As Boolean? = GetColumnValue(Of Boolean?)(Columns.Presencial)
                If Not value Then
                    SetColumnValue(Columns.Presencial, Nothing)
                Else
                    If value And (Not varPresencial.HasValue) Then
                        SetColumnValue(Columns.Presencial, False)
                    End If
                End If
            End Set
        End Property

        ''' <summary>
        ''' Nullable Boolean. NULL reads as False.
        ''' </summary>
        <XmlAttribute("ExportarAlunoMISI")> _
        Public Property ExportarAlunoMISI() As Boolean
            Get
                Dim varexportarAlunoMISI As Boolean? = GetColumnValue(Of Boolean?)(Columns.ExportarAlunoMISI)
                If varexportarAlunoMISI.HasValue Then
                    Return varexportarAlunoMISI
                Else
                    Return False
                End If
            End Get
            Set(ByVal value As Boolean)
                SetColumnValue(Columns.ExportarAlunoMISI, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property ExportarAlunoMISIHasValue() As Boolean
            Get
                Dim varExportarAlunoMISI As Boolean? = GetColumnValue(Of Boolean?)(Columns.ExportarAlunoMISI)
                If (varExportarAlunoMISI.HasValue) Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(value As Boolean)
                Dim varExportarAlunoMISI As Boolean? = GetColumnValue(Of Boolean?)(Columns.ExportarAlunoMISI)
                If Not value Then
                    SetColumnValue(Columns.ExportarAlunoMISI, Nothing)
                Else
                    If value And (Not varExportarAlunoMISI.HasValue) Then
                        SetColumnValue(Columns.ExportarAlunoMISI, False)
                    End If
                End If
            End Set
        End Property

        ''' <summary>
        ''' Nullable Integer. NULL reads as 0.
        ''' </summary>
        <XmlAttribute("ReduzTurma")> _
        Public Property ReduzTurma() As Integer
            Get
                Dim varreduzTurma As Integer? = GetColumnValue(Of Integer?)(Columns.ReduzTurma)
                If varreduzTurma.HasValue Then
                    Return varreduzTurma
                Else
                    Return 0
                End If
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.ReduzTurma, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property ReduzTurmaHasValue() As Boolean
            Get
                Dim varReduzTurma As Integer? = GetColumnValue(Of Integer?)(Columns.ReduzTurma)
                If (varReduzTurma.HasValue) Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(value As Boolean)
                Dim varReduzTurma As Integer? = GetColumnValue(Of Integer?)(Columns.ReduzTurma)
                If Not value Then
                    SetColumnValue(Columns.ReduzTurma, Nothing)
                Else
                    If value And (Not varReduzTurma.HasValue) Then
                        SetColumnValue(Columns.ReduzTurma, 0)
                    End If
                End If
            End Set
        End Property

        ''' <summary>
        ''' The property and XML attribute are named Aec, but Columns.Aec resolves to the upper-case
        ''' AEC column. NULL reads as False.
        ''' </summary>
        <XmlAttribute("Aec")> _
        Public Property Aec() As Boolean
            Get
                Dim varaec As Boolean? = GetColumnValue(Of Boolean?)(Columns.Aec)
                If varaec.HasValue Then
                    Return varaec
                Else
                    Return False
                End If
            End Get
            Set(ByVal value As Boolean)
                SetColumnValue(Columns.Aec, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property AecHasValue() As Boolean
            Get
                ' The local uses the upper-case spelling, but the lookup goes through Columns.Aec,
                ' the same key the Aec property uses.
                Dim varAEC As Boolean? = GetColumnValue(Of Boolean?)(Columns.Aec)
                If (varAEC.HasValue) Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(value As Boolean)
                Dim varAEC As Boolean? = GetColumnValue(Of Boolean?)(Columns.Aec)
                If Not value Then
                    SetColumnValue(Columns.Aec, Nothing)
                Else
                    If value And (Not varAEC.HasValue) Then
                        SetColumnValue(Columns.Aec, False)
                    End If
                End If
            End Set
        End Property

        ''' <summary>
        ''' Nullable Integer. NULL reads as 0.
        ''' </summary>
        <XmlAttribute("RegimeMISI")> _
        Public Property RegimeMISI() As Integer
            Get
                Dim varregimeMISI As Integer? = GetColumnValue(Of Integer?)(Columns.RegimeMISI)
                If varregimeMISI.HasValue Then
                    Return varregimeMISI
                Else
                    Return 0
                End If
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.RegimeMISI, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property RegimeMISIHasValue() As Boolean
            Get
                Dim varRegimeMISI As Integer? = GetColumnValue(Of Integer?)(Columns.RegimeMISI)
                If (varRegimeMISI.HasValue) Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(value As Boolean)
                Dim varRegimeMISI As Integer? = GetColumnValue(Of Integer?)(Columns.RegimeMISI)
                If Not value Then
                    SetColumnValue(Columns.RegimeMISI, Nothing)
                Else
                    If value And (Not varRegimeMISI.HasValue) Then
                        SetColumnValue(Columns.RegimeMISI, 0)
                    End If
                End If
            End Set
        End Property

        ''' <summary>
        ''' Nullable Boolean. NULL reads as False.
        ''' </summary>
        <XmlAttribute("AutorizaSairAcompanhado")> _
        Public Property AutorizaSairAcompanhado() As Boolean
            Get
                Dim varautorizaSairAcompanhado As Boolean? = GetColumnValue(Of Boolean?)(Columns.AutorizaSairAcompanhado)
                If varautorizaSairAcompanhado.HasValue Then
                    Return varautorizaSairAcompanhado
                Else
                    Return False
                End If
            End Get
            Set(ByVal value As Boolean)
                SetColumnValue(Columns.AutorizaSairAcompanhado, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property AutorizaSairAcompanhadoHasValue() As Boolean
            Get
                Dim varAutorizaSairAcompanhado As Boolean? = GetColumnValue(Of Boolean?)(Columns.AutorizaSairAcompanhado)
                If (varAutorizaSairAcompanhado.HasValue) Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(value As Boolean)
                Dim varAutorizaSairAcompanhado As Boolean? = GetColumnValue(Of Boolean?)(Columns.AutorizaSairAcompanhado)
                If Not value Then
                    SetColumnValue(Columns.AutorizaSairAcompanhado, Nothing)
                Else
                    If value And (Not varAutorizaSairAcompanhado.HasValue) Then
                        SetColumnValue(Columns.AutorizaSairAcompanhado, False)
                    End If
                End If
            End Set
        End Property

        ''' <summary>
        ''' Nullable Boolean. NULL reads as False.
        ''' </summary>
        <XmlAttribute("AutorizaSairFuros")> _
        Public Property AutorizaSairFuros() As Boolean
            Get
                Dim varautorizaSairFuros As Boolean? = GetColumnValue(Of Boolean?)(Columns.AutorizaSairFuros)
                If varautorizaSairFuros.HasValue Then
                    Return varautorizaSairFuros
                Else
                    Return False
                End If
            End Get
            Set(ByVal value As Boolean)
                SetColumnValue(Columns.AutorizaSairFuros, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property AutorizaSairFurosHasValue() As Boolean
            Get
                Dim varAutorizaSairFuros As Boolean? = GetColumnValue(Of Boolean?)(Columns.AutorizaSairFuros)
                If (varAutorizaSairFuros.HasValue) Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(value As Boolean)
                Dim varAutorizaSairFuros As Boolean? = GetColumnValue(Of Boolean?)(Columns.AutorizaSairFuros)
                If Not value Then
                    SetColumnValue(Columns.AutorizaSairFuros, Nothing)
                Else
                    If value And (Not varAutorizaSairFuros.HasValue) Then
                        SetColumnValue(Columns.AutorizaSairFuros, False)
                    End If
                End If
            End Set
        End Property

        ''' <summary>
        ''' Nullable Boolean. NULL reads as False.
        ''' </summary>
        <XmlAttribute("AutorizaSairIntervalos")> _
        Public Property AutorizaSairIntervalos() As Boolean
            Get
                Dim varautorizaSairIntervalos As Boolean? = GetColumnValue(Of Boolean?)(Columns.AutorizaSairIntervalos)
                If varautorizaSairIntervalos.HasValue Then
                    Return varautorizaSairIntervalos
                Else
                    Return False
                End If
            End Get
            Set(ByVal value As Boolean)
                SetColumnValue(Columns.AutorizaSairIntervalos, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property AutorizaSairIntervalosHasValue() As Boolean
            Get
                Dim varAutorizaSairIntervalos As Boolean? = GetColumnValue(Of Boolean?)(Columns.AutorizaSairIntervalos)
                If (varAutorizaSairIntervalos.HasValue) Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(value As Boolean)
                Dim varAutorizaSairIntervalos As Boolean? = GetColumnValue(Of Boolean?)(Columns.AutorizaSairIntervalos)
                If Not value Then
                    SetColumnValue(Columns.AutorizaSairIntervalos, Nothing)
                Else
                    If value And (Not varAutorizaSairIntervalos.HasValue) Then
                        SetColumnValue(Columns.AutorizaSairIntervalos, False)
                    End If
                End If
            End Set
        End Property

        ''' <summary>
        ''' Nullable DateTime, the last column in the schema. NULL reads as the year-1900
        ''' placeholder.
        ''' </summary>
        <XmlAttribute("DataTrabalhadorEstudante")> _
        Public Property DataTrabalhadorEstudante() As DateTime
            Get
                Dim varDataTrabalhadorEstudante As DateTime? = GetColumnValue(Of DateTime?)(Columns.DataTrabalhadorEstudante)
                If varDataTrabalhadorEstudante.HasValue Then
                    Return varDataTrabalhadorEstudante
                Else
                    Return New DateTime(1900, 1, 1)
                End If
            End Get
            Set(ByVal value As DateTime)
                SetColumnValue(Columns.DataTrabalhadorEstudante, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property DataTrabalhadorEstudanteHasValue() As Boolean
            Get
                Dim varDataTrabalhadorEstudante As DateTime? = GetColumnValue(Of DateTime?)(Columns.DataTrabalhadorEstudante)
                If (varDataTrabalhadorEstudante.HasValue) Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(value As Boolean)
                Dim varDataTrabalhadorEstudante As DateTime? = GetColumnValue(Of DateTime?)(Columns.DataTrabalhadorEstudante)
                If Not value Then
                    SetColumnValue(Columns.DataTrabalhadorEstudante, Nothing)
                Else
                    If value And (Not varDataTrabalhadorEstudante.HasValue) Then
                        ' On a NULL column, setting HasValue to True writes the placeholder date.
                        SetColumnValue(Columns.DataTrabalhadorEstudante, New DateTime(1900, 1, 1))
                    End If
                End If
            End Set
        End Property

#End Region

#Region "Columns Struct"
        ''' <summary>
        ''' Maps each property name to its exact database column name. Every getter and setter above
        ''' looks values up through these strings, and each string must match a ColumnName in
        ''' GetTableSchema. Most fields copy the column name, but casing can differ: Pk_Matricula
        ''' holds PK_Matricula.
        ''' </summary>
        Public Structure Columns

            Public x As Integer
            ''' <summary>
            ''' Shared fields, so they are read without creating a Columns value, for example
            ''' Columns.Pk_Matricula in LoadByParam calls.
            ''' </summary>
            Public Shared Pk_Matricula As String = "PK_Matricula"
            Public Shared Fk_Aluno As String = "FK_Aluno"
            Public Shared NumeroOrdemTurma As String = "NumeroOrdemTurma"
            Public Shared EncarregadoEducacao As String = "EncarregadoEducacao"
            Public Shared Observacoes As String = "Observacoes"
            Public Shared AutorizaSairLivre As String = "AutorizaSairLivre"
            Public Shared AutorizaSairAlmoco As String = "AutorizaSairAlmoco"
            Public Shared AutorizaSairTempo As String = "AutorizaSairTempo"
            Public Shared TrabalhadorEstudante As String = "TrabalhadorEstudante"
            Public Shared EscalaoAse As String = "EscalaoAse"
            Public Shared UsaTransporte As String = "UsaTransporte"
            Public Shared Fk_ContratoME As String = "FK_ContratoME"
            Public Shared Zona As String = "Zona"
            Public Shared TemComputador As String = "TemComputador"
            Public Shared TemInternet As String = "TemInternet"
            Public Shared HorasApoio As String = "HorasApoio"
            Public Shared AbandonouApoio As String = "AbandonouApoio"
            Public Shared ActividadeOrientacao As String = "ActividadeOrientacao"
            Public Shared HorasActividade As String = "HorasActividade"
            Public Shared CreatedOn As String = "CreatedOn"
            Public Shared CreatedBy As String = "CreatedBy"
            Public Shared ModifiedOn As String = "ModifiedOn"
            Public Shared ModifiedBy As String = "ModifiedBy"
            Public Shared DataInicioContrato As String = "DataInicioContrato"
            Public Shared EscalaoEIniciativas As String = "EscalaoEIniciativas"
            Public Shared IDRegime_Patrocinio As String = "IDRegime_Patrocinio"
            Public Shared EscolaEnsinoRegular_Patrocinio As String = "EscolaEnsinoRegular_Patrocinio"
            Public Shared Grau_Patrocinio As String = "Grau_Patrocinio"
            Public Shared Capitacao_Desenvolvimento As String = "Capitacao_Desenvolvimento"
            Public Shared Encaminhamento_Cooperacao As String = "Encaminhamento_Cooperacao"
            Public Shared Inicio_Cooperacao As String = "Inicio_Cooperacao"
            Public Shared Validade_Cooperacao As String = "Validade_Cooperacao"
            Public Shared Despacho50_2005 As String = "Despacho50_2005"
            Public Shared EscalaoAbonoFamilia As String = "EscalaoAbonoFamilia"
            Public Shared MatriculaActiva As String = "MatriculaActiva"
            Public Shared AlunoComNEE As String = "AlunoComNEE"
            Public Shared DataMatricula As String = "DataMatricula"
            Public Shared Presencial As String = "Presencial"
            Public Shared ExportarAlunoMISI As String = "ExportarAlunoMISI"
            Public Shared ReduzTurma As String = "ReduzTurma"
            ''' <summary>
            ''' Field Aec holds the upper-case column name AEC. Passing Columns.Aec to a lookup
            ''' therefore uses the database spelling, while the property keeps the mixed case.
            ''' </summary>
            Public Shared Aec As String = "AEC"
            Public Shared RegimeMISI As String = "RegimeMISI"
            Public Shared AutorizaSairAcompanhado As String = "AutorizaSairAcompanhado"
            Public Shared AutorizaSairFuros As String = "AutorizaSairFuros"
            Public Shared AutorizaSairIntervalos As String = "AutorizaSairIntervalos"
            ''' <summary>
            ''' This field corresponds to the column added last in GetTableSchema, at index 45.
            ''' </summary>
            Public Shared DataTrabalhadorEstudante As String = "DataTrabalhadorEstudante"

        End Structure

#End Region

#Region "Shared Insert"

        ''' <summary>
        ''' Inserts a record, can be used with the Object Data Source
        ''' </summary>
        Public Shared Sub Insert(ByVal varFk_Aluno As Integer, ByVal varNumeroOrdemTurma As Integer, ByVal varEncarregadoEducacao As Integer, ByVal varObservacoes As String, ByVal varAutorizaSairLivre As Boolean, ByVal varAutorizaSairAlmoco As Boolean, ByVal varAutorizaSairTempo As Boolean, ByVal varTrabalhadorEstudante As Boolean, ByVal varEscalaoAse As String, ByVal varUsaTransporte As Boolean, ByVal varFk_ContratoME As Integer, ByVal varZona As Integer, ByVal varTemComputador As Boolean, ByVal varTemInternet As Boolean, ByVal varHorasApoio As Double, ByVal varAbandonouApoio As Boolean, ByVal varActividadeOrientacao As Boolean, ByVal varHorasActividade As Double, ByVal varCreatedOn As DateTime, ByVal varCreatedBy As String, ByVal varModifiedOn As DateTime, ByVal varModifiedBy As String, ByVal varDataInicioContrato As DateTime, ByVal varEscalaoEIniciativas As String, ByVal varIDRegime_Patrocinio As Integer, ByVal varEscolaEnsinoRegular_Patrocinio As String, ByVal varGrau_Patrocinio As String, ByVal varCapitacao_Desenvolvimento As Double, ByVal varEncaminhamento_Cooperacao As String, ByVal varInicio_Cooperacao As DateTime, ByVal varValidade_Cooperacao As DateTime, ByVal varDespacho50_2005 As Integer, ByVal varEscalaoAbonoFamilia As Integer, ByVal varMatriculaActiva As Boolean, ByVal varAlunoComNEE As Boolean, ByVal varDataMatricula As DateTime, ByVal varPresencial As Boolean, ByVal varExportarAlunoMISI As Boolean, ByVal varReduzTurma As Integer, ByVal varAec As Boolean, ByVal varRegimeMISI As Integer, ByVal varAutorizaSairAcompanhado As Boolean, ByVal varAutorizaSairFuros As Boolean, ByVal varAutorizaSairIntervalos As Boolean, ByVal varDataTrabalhadorEstudante As DateTime)
            ' The parameterless constructor builds the schema, applies defaults and marks the
            ' object new, so the Save at the end inserts a row.
            Dim item As New Matricula()

            ' Each value-typed argument goes through its plain setter, so the inserted row holds a
            ' real value in every such column. Passing 0, False or the placeholder date stores
            ' that value, not NULL.
            item.Fk_Aluno = varFk_Aluno

            item.NumeroOrdemTurma = varNumeroOrdemTurma

            item.EncarregadoEducacao = varEncarregadoEducacao

            ' String arguments go through unchanged. Whether a Nothing here reaches the table as
            ' NULL is left to SetColumnValue.
            item.Observacoes = varObservacoes

            item.AutorizaSairLivre = varAutorizaSairLivre

            item.AutorizaSairAlmoco = varAutorizaSairAlmoco

            item.AutorizaSairTempo = varAutorizaSairTempo

            item.TrabalhadorEstudante = varTrabalhadorEstudante

            item.EscalaoAse = varEscalaoAse

            item.UsaTransporte = varUsaTransporte

            item.Fk_ContratoME = varFk_ContratoME

            item.Zona = varZona

            item.TemComputador = varTemComputador

            item.TemInternet = varTemInternet

            item.HorasApoio = varHorasApoio

            item.AbandonouApoio = varAbandonouApoio

            item.ActividadeOrientacao = varActividadeOrientacao

            item.HorasActividade = varHorasActividade

            ' CreatedOn is taken from the caller. A caller must pass a meaningful date, because
            ' the plain DateTime argument has no way to mean "not supplied".
            item.CreatedOn = varCreatedOn

            item.CreatedBy = varCreatedBy

            ' ModifiedOn is also taken from the caller on insert. Passing the placeholder date
            ' stores it as a real value.
            item.ModifiedOn = varModifiedOn

            item.ModifiedBy = varModifiedBy

            item.DataInicioContrato = varDataInicioContrato

            item.EscalaoEIniciativas = varEscalaoEIniciativas

            item.IDRegime_Patrocinio = varIDRegime_Patrocinio

            item.EscolaEnsinoRegular_Patrocinio = varEscolaEnsinoRegular_Patrocinio

            item.Grau_Patrocinio = varGrau_Patrocinio

            item.Capitacao_Desenvolvimento = varCapitacao_Desenvolvimento

            item.Encaminhamento_Cooperacao = varEncaminhamento_Cooperacao

            item.Inicio_Cooperacao = varInicio_Cooperacao

            item.Validade_Cooperacao = varValidade_Cooperacao

            item.Despacho50_2005 = varDespacho50_2005

            item.EscalaoAbonoFamilia = varEscalaoAbonoFamilia

            item.MatriculaActiva = varMatriculaActiva

            item.AlunoComNEE = varAlunoComNEE

            item.DataMatricula = varDataMatricula

            item.Presencial = varPresencial

            item.ExportarAlunoMISI = varExportarAlunoMISI

            item.ReduzTurma = varReduzTurma

            item.Aec = varAec

            item.RegimeMISI = varRegimeMISI

            item.AutorizaSairAcompanhado = varAutorizaSairAcompanhado

            item.AutorizaSairFuros = varAutorizaSairFuros

            item.AutorizaSairIntervalos = varAutorizaSairIntervalos

            item.DataTrabalhadorEstudante = varDataTrabalhadorEstudante

            ' In a web request, the saving user is the request's authenticated name. Outside a
            ' request, such as a background job or a test, it comes from the current thread's
            ' principal instead.
            If System.Web.HttpContext.Current IsNot Nothing Then
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
                ' Used whenever there is no HttpContext. The name passed is whatever identity the
                ' thread principal carries.
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        End Sub

#End Region

#Region "Shared Update"

        ''' <summary>
        ''' Updates a record, can be used with the Object Data Source
        ''' </summary>
        Public Shared Sub Update(ByVal varPk_Matricula As Integer, ByVal varFk_Aluno As Integer, ByVal varNumeroOrdemTurma As Integer, ByVal varEncarregadoEducacao As Integer, ByVal varObservacoes As String, ByVal varAutorizaSairLivre As Boolean, ByVal varAutorizaSairAlmoco As Boolean, ByVal varAutorizaSairTempo As Boolean, ByVal varTrabalhadorEstudante As Boolean, ByVal varEscalaoAse As String, ByVal varUsaTransporte As Boolean, ByVal varFk_ContratoME As Integer, ByVal varZona As Integer, ByVal varTemComputador As Boolean, ByVal varTemInternet As Boolean, ByVal varHorasApoio As Double, ByVal varAbandonouApoio As Boolean, ByVal varActividadeOrientacao As Boolean, ByVal varHorasActividade As Double, ByVal varCreatedOn As DateTime, ByVal varCreatedBy As String, ByVal varModifiedOn As DateTime, ByVal varModifiedBy As String, ByVal varDataInicioContrato As DateTime, ByVal varEscalaoEIniciativas As String, ByVal varIDRegime_Patrocinio As Integer, ByVal varEscolaEnsinoRegular_Patrocinio As String, ByVal varGrau_Patrocinio As String, ByVal varCapitacao_Desenvolvimento As Double, ByVal varEncaminhamento_Cooperacao As String, ByVal varInicio_Cooperacao As DateTime, ByVal varValidade_Cooperacao As DateTime, ByVal varDespacho50_2005 As Integer, ByVal varEscalaoAbonoFamilia As Integer, ByVal varMatriculaActiva As Boolean, ByVal varAlunoComNEE As Boolean, ByVal varDataMatricula As DateTime, ByVal varPresencial As Boolean, ByVal varExportarAlunoMISI As Boolean, ByVal varReduzTurma As Integer, ByVal varAec As Boolean, ByVal varRegimeMISI As Integer, ByVal varAutorizaSairAcompanhado As Boolean, ByVal varAutorizaSairFuros As Boolean, ByVal varAutorizaSairIntervalos As Boolean, ByVal varDataTrabalhadorEstudante As DateTime)
            ' Starts from a new, unloaded object. The stored row is never read, so every column in
            ' the update comes from these arguments.
            Dim item As New Matricula()

            ' The key is set by hand and identifies which row the update path writes. It must be
            ' an existing PK_Matricula.
            item.Pk_Matricula = varPk_Matricula

            item.Fk_Aluno = varFk_Aluno

            item.NumeroOrdemTurma = varNumeroOrdemTurma

            item.EncarregadoEducacao = varEncarregadoEducacao

            item.Observacoes = varObservacoes

            item.AutorizaSairLivre = varAutorizaSairLivre

            item.AutorizaSairAlmoco = varAutorizaSairAlmoco

            item.AutorizaSairTempo = varAutorizaSairTempo

            item.TrabalhadorEstudante = varTrabalhadorEstudante

            item.EscalaoAse = varEscalaoAse

            item.UsaTransporte = varUsaTransporte

            item.Fk_ContratoME = varFk_ContratoME

            item.Zona = varZona

            item.TemComputador = varTemComputador

            item.TemInternet = varTemInternet

            item.HorasApoio = varHorasApoio

            item.AbandonouApoio = varAbandonouApoio

            item.ActividadeOrientacao = varActividadeOrientacao

            item.HorasActividade = varHorasActividade

            ' CreatedOn is overwritten from the argument. Callers that want to keep the original
            ' creation date must read it first and pass it back.
            item.CreatedOn = varCreatedOn

            item.CreatedBy = varCreatedBy

            item.ModifiedOn = varModifiedOn

            item.ModifiedBy = varModifiedBy

            item.DataInicioContrato = varDataInicioContrato

            item.EscalaoEIniciativas = varEscalaoEIniciativas

            item.IDRegime_Patrocinio = varIDRegime_Patrocinio

            item.EscolaEnsinoRegular_Patrocinio = varEscolaEnsinoRegular_Patrocinio

            item.Grau_Patrocinio = varGrau_Patrocinio

            item.Capitacao_Desenvolvimento = varCapitacao_Desenvolvimento

            item.Encaminhamento_Cooperacao = varEncaminhamento_Cooperacao

            item.Inicio_Cooperacao = varInicio_Cooperacao

            item.Validade_Cooperacao = varValidade_Cooperacao

            item.Despacho50_2005 = varDespacho50_2005

            item.EscalaoAbonoFamilia = varEscalaoAbonoFamilia

            item.MatriculaActiva = varMatriculaActiva

            item.AlunoComNEE = varAlunoComNEE

            item.DataMatricula = varDataMatricula

            item.Presencial = varPresencial

            item.ExportarAlunoMISI = varExportarAlunoMISI

            item.ReduzTurma = varReduzTurma

            item.Aec = varAec

            item.RegimeMISI = varRegimeMISI

            item.AutorizaSairAcompanhado = varAutorizaSairAcompanhado

            item.AutorizaSairFuros = varAutorizaSairFuros

            item.AutorizaSairIntervalos = varAutorizaSairIntervalos

            item.DataTrabalhadorEstudante = varDataTrabalhadorEstudante

            ' The constructor marked the object new, so this flag is cleared before Save to send
            ' it down the update path rather than inserting a duplicate row.
            item.IsNew = False
            ' The user name is chosen the same way as in Insert: the web request user when there
            ' is one, otherwise the thread principal.
            If System.Web.HttpContext.Current IsNot Nothing Then
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        End Sub

#End Region

#Region "Typed Columns"

        ''' <summary>
        ''' These accessors return the schema column by fixed position rather than by name. Each
        ''' index must match the order of the Columns.Add calls in GetTableSchema.
        ''' </summary>
        Public Shared ReadOnly Property Pk_MatriculaColumn() As TableSchema.TableColumn
            Get
                ' Index 0 is the first column added, PK_Matricula. Reading Schema here builds the
                ' table definition if it has not been built yet.
                Return Schema.Columns(0)
            End Get
        End Property

        Public Shared ReadOnly Property Fk_AlunoColumn() As TableSchema.TableColumn
            Get
                ' Index 1 is FK_Aluno, the second column added.
                Return Schema.Columns(1)
            End Get
        End Property

        Public Shared ReadOnly Property NumeroOrdemTurmaColumn() As TableSchema.TableColumn
            Get
                ' Index 2 is NumeroOrdemTurma.
                Return Schema.Columns(2)
            End Get
        End Property

        Public Shared ReadOnly Property EncarregadoEducacaoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(3)
            End Get
        End Property

        Public Shared ReadOnly Property ObservacoesColumn() As TableSchema.TableColumn
            Get
                ' Index 4 is Observacoes, the unbounded AnsiString column.
                Return Schema.Columns(4)
            End Get
        End Property

        Public Shared ReadOnly Property AutorizaSairLivreColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(5)
            End Get
        End Property

        Public Shared ReadOnly Property AutorizaSairAlmocoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(6)
            End Get
        End Property

        Public Shared ReadOnly Property AutorizaSairTempoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(7)
            End Get
        End Property

        Public Shared ReadOnly Property TrabalhadorEstudanteColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(8)
            End Get
        End Property

        Public Shared ReadOnly Property EscalaoAseColumn() As TableSchema.TableColumn
            Get
                ' Index 9 is EscalaoAse, the first 50-character text column.
                Return Schema.Columns(9)
            End Get
        End Property

        Public Shared ReadOnly Property UsaTransporteColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(10)
            End Get
        End Property

        Public Shared ReadOnly Property Fk_ContratoMEColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(11)
            End Get
        End Property

        Public Shared ReadOnly Property ZonaColumn() As TableSchema.TableColumn
            Get
                ' Index 12 is Zona.
                Return Schema.Columns(12)
            End Get
        End Property

        Public Shared ReadOnly Property TemComputadorColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(13)
            End Get
        End Property

        Public Shared ReadOnly Property TemInternetColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(14)
            End Get
        End Property

        Public Shared ReadOnly Property HorasApoioColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(15)
            End Get
        End Property

        Public Shared ReadOnly Property AbandonouApoioColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(16)
            End Get
        End Property

        Public Shared ReadOnly Property ActividadeOrientacaoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(17)
            End Get
        End Property

        Public Shared ReadOnly Property HorasActividadeColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(18)
            End Get
        End Property

        Public Shared ReadOnly Property CreatedOnColumn() As TableSchema.TableColumn
            Get
                ' Index 19 is CreatedOn, the only non-key column declared non-nullable.
                Return Schema.Columns(19)
            End Get
        End Property

        Public Shared ReadOnly Property CreatedByColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(20)
            End Get
        End Property

        Public Shared ReadOnly Property ModifiedOnColumn() As TableSchema.TableColumn
            Get
                ' Index 21 is ModifiedOn, which carries the same database default expression as
                ' CreatedOn.
                Return Schema.Columns(21)
            End Get
        End Property

        Public Shared ReadOnly Property ModifiedByColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(22)
            End Get
        End Property

        Public Shared ReadOnly Property DataInicioContratoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(23)
            End Get
        End Property

        Public Shared ReadOnly Property EscalaoEIniciativasColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(24)
            End Get
        End Property

        Public Shared ReadOnly Property IDRegime_PatrocinioColumn() As TableSchema.TableColumn
            Get
                ' Index 25 is IDRegime_Patrocinio.
                Return Schema.Columns(25)
            End Get
        End Property

        Public Shared ReadOnly Property EscolaEnsinoRegular_PatrocinioColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(26)
            End Get
        End Property

        Public Shared ReadOnly Property Grau_PatrocinioColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(27)
            End Get
        End Property

        Public Shared ReadOnly Property Capitacao_DesenvolvimentoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(28)
            End Get
        End Property

        Public Shared ReadOnly Property Encaminhamento_CooperacaoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(29)
            End Get
        End Property

        Public Shared ReadOnly Property Inicio_CooperacaoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(30)
            End Get
        End Property

        Public Shared ReadOnly Property Validade_CooperacaoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(31)
            End Get
        End Property

        Public Shared ReadOnly Property Despacho50_2005Column() As TableSchema.TableColumn
            Get
                ' Index 32 is Despacho50_2005.
                Return Schema.Columns(32)
            End Get
        End Property

        Public Shared ReadOnly Property EscalaoAbonoFamiliaColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(33)
            End Get
        End Property

        Public Shared ReadOnly Property MatriculaActivaColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(34)
            End Get
        End Property

        Public Shared ReadOnly Property AlunoComNEEColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(35)
            End Get
        End Property

        Public Shared ReadOnly Property DataMatriculaColumn() As TableSchema.TableColumn
            Get
                ' Index 36 is DataMatricula.
                Return Schema.Columns(36)
            End Get
        End Property

        Public Shared ReadOnly Property PresencialColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(37)
            End Get
        End Property

        Public Shared ReadOnly Property ExportarAlunoMISIColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(38)
            End Get
        End Property

        Public Shared ReadOnly Property ReduzTurmaColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(39)
            End Get
        End Property

        Public Shared ReadOnly Property AecColumn() As TableSchema.TableColumn
            Get
                ' Index 40 is the column named AEC in the database. Here the lookup is by
                ' position, so the difference in casing between Aec and AEC plays no part.
                Return Schema.Columns(40)
            End Get
        End Property

        Public Shared ReadOnly Property RegimeMISIColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(41)
            End Get
        End Property

        Public Shared ReadOnly Property AutorizaSairAcompanhadoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(42)
            End Get
        End Property

        Public Shared ReadOnly Property AutorizaSairFurosColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(43)
            End Get
        End Property

        Public Shared ReadOnly Property AutorizaSairIntervalosColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(44)
            End Get
        End Property

        Public Shared ReadOnly Property DataTrabalhadorEstudanteColumn() As TableSchema.TableColumn
            Get
                ' Index 45 is the last of the 46 columns. A column appended to the schema would
                ' take index 46.
                Return Schema.Columns(45)
            End Get
        End Property

#End Region

    End Class

End Namespace
