' Maps one row of the D_HabilitacoesRecorrenteDisciplinasModulos table onto a SubSonic
' ActiveRecord, so a row can be loaded, edited and saved through typed properties. A single shared
' table schema is built on first construction or first Schema read and registered with the data
' provider. The constructors, CreateQuery and the Typed Columns accessors all read that one
' schema. Each nullable non-string column is exposed as a pair: a value property that turns NULL
' into a fixed default, and a HasValue flag that reports or sets the NULL state. The shared Insert
' and Update helpers fill the columns from their arguments and save under the current user's name.
Imports SubSonic
Imports System.Web
Imports System.Xml.Serialization

Namespace DAL
    ''' <summary>
    ''' Marked Serializable so instances can be serialized. For XML, the value properties carry
    ''' XmlAttribute names while every HasValue flag is XmlIgnore. A NULL column is therefore
    ''' written as its default (0, False or 1900-01-01), and the XML alone cannot tell it apart from
    ''' a stored value equal to that default.
    ''' </summary>
    <Serializable()> _
    Public Class HabilitacoesRecorrenteDisciplinasModulo
        Inherits ActiveRecord(Of HabilitacoesRecorrenteDisciplinasModulo)
#Region "Constructors"


        ''' <summary>
        ''' Creates a blank record ready to insert. The schema is ensured first because column
        ''' values are kept against it. SetDefaults then fills the column defaults, and MarkNew
        ''' flags the object as new so a later Save treats it as an insert.
        ''' </summary>
        Public Sub New()
            SetSQLProps()
            InitSetDefaults()
            MarkNew()
        End Sub


        ''' <summary>
        ''' Alternative blank constructor. With useDatabaseDefaults True the defaults come from
        ''' ForceDefaults. With False no defaults step runs at all, unlike the parameterless form.
        ''' The object is still marked new either way.
        ''' </summary>
        Public Sub New(ByVal useDatabaseDefaults As Boolean)
            SetSQLProps()
            If useDatabaseDefaults Then ForceDefaults()
            MarkNew()
        End Sub
        ''' <summary>
        ''' Single place through which the constructors reach the base SetDefaults, so every
        ''' constructor that applies defaults does it the same way.
        ''' </summary>
        Private Sub InitSetDefaults()
            SetDefaults()
        End Sub
        ''' <summary>
        ''' Loads an existing row by primary key value. Unlike the blank constructors, it does not
        ''' call MarkNew here.
        ''' </summary>
        Public Sub New(ByVal keyID As Object)
            SetSQLProps()
            InitSetDefaults()
            LoadByKey(keyID)
        End Sub

        ''' <summary>
        ''' Loads by matching one column to a value. columnName should use the database spelling
        ''' kept in the Columns structure, for example "FK_Modulo" rather than the property name
        ''' Fk_Modulo.
        ''' </summary>
        Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
            SetSQLProps()
            InitSetDefaults()
            LoadByParam(columnName, columnValue)
        End Sub

#End Region

#Region "Schema and Query Accessor"

        ''' <summary>
        ''' Shared entry point used by every constructor. It only forwards to GetTableSchema, which
        ''' skips the build once IsSchemaInitialized reports True.
        ''' </summary>
        Protected Shared Sub SetSQLProps()
            GetTableSchema()
        End Sub

        ''' <summary>
        ''' Lazy accessor. The first read while BaseSchema is still Nothing builds it, so static
        ''' callers such as CreateQuery and the Typed Columns properties work before any instance
        ''' has been created.
        ''' </summary>
        Public Shared ReadOnly Property Schema() As TableSchema.Table
            Get
                If BaseSchema Is Nothing Then SetSQLProps()
                Return BaseSchema
            End Get
        End Property

        Private Shared Sub GetTableSchema()

            ' Guard that keeps the table description from being rebuilt and re-registered on every
            ' construction. All instances share the one BaseSchema built below.
            If Not IsSchemaInitialized Then
                'Schema declaration
                Dim schema As New TableSchema.Table("D_HabilitacoesRecorrenteDisciplinasModulos", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
                ' The collection must exist before the Add calls below. The order of those Add
                ' calls fixes the indexes used by the Typed Columns accessors, so inserting or
                ' reordering a column here shifts every later index.
                schema.Columns = New TableSchema.TableColumnCollection()
                schema.SchemaName = "dbo"
                'columns

                Dim colvarPkHabilitacoesRecorrenteDisciplinasModulos As New TableSchema.TableColumn(schema)
                ' The primary key is the only column declared non-nullable and is marked
                ' auto-increment. That is why it has no HasValue companion, and why Update must be
                ' given it to target a row.
                colvarPkHabilitacoesRecorrenteDisciplinasModulos.ColumnName = "PK_HabilitacoesRecorrenteDisciplinasModulos"
                colvarPkHabilitacoesRecorrenteDisciplinasModulos.DataType = DbType.Int32
                colvarPkHabilitacoesRecorrenteDisciplinasModulos.MaxLength = 0
                colvarPkHabilitacoesRecorrenteDisciplinasModulos.AutoIncrement = True
                colvarPkHabilitacoesRecorrenteDisciplinasModulos.IsNullable = False
                colvarPkHabilitacoesRecorrenteDisciplinasModulos.IsPrimaryKey = True
                colvarPkHabilitacoesRecorrenteDisciplinasModulos.IsForeignKey = False
                colvarPkHabilitacoesRecorrenteDisciplinasModulos.IsReadOnly = False
                schema.Columns.Add(colvarPkHabilitacoesRecorrenteDisciplinasModulos)

                Dim colvarFkHabilitacoesRecorrenteDisciplinas As New TableSchema.TableColumn(schema)
                ' From here on every column is declared nullable. That is why each non-string
                ' column gets a HasValue property alongside its value property.
                colvarFkHabilitacoesRecorrenteDisciplinas.ColumnName = "FK_HabilitacoesRecorrenteDisciplinas"
                colvarFkHabilitacoesRecorrenteDisciplinas.DataType = DbType.Int32
                colvarFkHabilitacoesRecorrenteDisciplinas.MaxLength = 0
                colvarFkHabilitacoesRecorrenteDisciplinas.AutoIncrement = False
                colvarFkHabilitacoesRecorrenteDisciplinas.IsNullable = True
                colvarFkHabilitacoesRecorrenteDisciplinas.IsPrimaryKey = False
                colvarFkHabilitacoesRecorrenteDisciplinas.IsForeignKey = False
                colvarFkHabilitacoesRecorrenteDisciplinas.IsReadOnly = False
                schema.Columns.Add(colvarFkHabilitacoesRecorrenteDisciplinas)

                Dim colvarFkModulo As New TableSchema.TableColumn(schema)
                colvarFkModulo.ColumnName = "FK_Modulo"
                colvarFkModulo.DataType = DbType.Int32
                colvarFkModulo.MaxLength = 0
                colvarFkModulo.AutoIncrement = False
                colvarFkModulo.IsNullable = True
                colvarFkModulo.IsPrimaryKey = False
                colvarFkModulo.IsForeignKey = False
                colvarFkModulo.IsReadOnly = False
                schema.Columns.Add(colvarFkModulo)

                Dim colvarNota As New TableSchema.TableColumn(schema)
                ' Stored as Double. Its getter maps NULL to 0.0, so a missing grade and a zero
                ' grade read the same.
                colvarNota.ColumnName = "Nota"
                colvarNota.DataType = DbType.Double
                colvarNota.MaxLength = 0
                colvarNota.AutoIncrement = False
                colvarNota.IsNullable = True
                colvarNota.IsPrimaryKey = False
                colvarNota.IsForeignKey = False
                colvarNota.IsReadOnly = False
                schema.Columns.Add(colvarNota)

                Dim colvarDataNota As New TableSchema.TableColumn(schema)
                colvarDataNota.ColumnName = "DataNota"
                ' DateTime columns such as this one read NULL as 1 January 1900 through their
                ' value properties, not as DateTime.MinValue.
                colvarDataNota.DataType = DbType.DateTime
                colvarDataNota.MaxLength = 0
                colvarDataNota.AutoIncrement = False
                colvarDataNota.IsNullable = True
                colvarDataNota.IsPrimaryKey = False
                colvarDataNota.IsForeignKey = False
                colvarDataNota.IsReadOnly = False
                schema.Columns.Add(colvarDataNota)

                Dim colvarProvaRecuperacao As New TableSchema.TableColumn(schema)
                colvarProvaRecuperacao.ColumnName = "ProvaRecuperacao"
                ' Boolean columns hold three states in the table (True, False, NULL) but show only
                ' two through their value property.
                colvarProvaRecuperacao.DataType = DbType.Boolean
                colvarProvaRecuperacao.MaxLength = 0
                colvarProvaRecuperacao.AutoIncrement = False
                colvarProvaRecuperacao.IsNullable = True
                colvarProvaRecuperacao.IsPrimaryKey = False
                colvarProvaRecuperacao.IsForeignKey = False
                colvarProvaRecuperacao.IsReadOnly = False
                schema.Columns.Add(colvarProvaRecuperacao)

                Dim colvarNotaEquivalencia As New TableSchema.TableColumn(schema)
                colvarNotaEquivalencia.ColumnName = "NotaEquivalencia"
                colvarNotaEquivalencia.DataType = DbType.Boolean
                colvarNotaEquivalencia.MaxLength = 0
                colvarNotaEquivalencia.AutoIncrement = False
                colvarNotaEquivalencia.IsNullable = True
                colvarNotaEquivalencia.IsPrimaryKey = False
                colvarNotaEquivalencia.IsForeignKey = False
                colvarNotaEquivalencia.IsReadOnly = False
                schema.Columns.Add(colvarNotaEquivalencia)

                Dim colvarFkSituacao As New TableSchema.TableColumn(schema)
                colvarFkSituacao.ColumnName = "FK_Situacao"
                colvarFkSituacao.DataType = DbType.Int32
                colvarFkSituacao.MaxLength = 0
                colvarFkSituacao.AutoIncrement = False
                colvarFkSituacao.IsNullable = True
                colvarFkSituacao.IsPrimaryKey = False
                colvarFkSituacao.IsForeignKey = False
                colvarFkSituacao.IsReadOnly = False
                schema.Columns.Add(colvarFkSituacao)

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
                ' AnsiString with MaxLength 50 describes a single-byte text column of at most 50
                ' characters. ModifiedBy below uses the same shape.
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

                Dim colvarFkAlinea As New TableSchema.TableColumn(schema)
                colvarFkAlinea.ColumnName = "FK_Alinea"
                colvarFkAlinea.DataType = DbType.Int32
                colvarFkAlinea.MaxLength = 0
                colvarFkAlinea.AutoIncrement = False
                colvarFkAlinea.IsNullable = True
                colvarFkAlinea.IsPrimaryKey = False
                colvarFkAlinea.IsForeignKey = False
                colvarFkAlinea.IsReadOnly = False
                schema.Columns.Add(colvarFkAlinea)

                Dim colvarAprovacaoAdministrativa As New TableSchema.TableColumn(schema)
                colvarAprovacaoAdministrativa.ColumnName = "AprovacaoAdministrativa"
                colvarAprovacaoAdministrativa.DataType = DbType.Boolean
                colvarAprovacaoAdministrativa.MaxLength = 0
                colvarAprovacaoAdministrativa.AutoIncrement = False
                colvarAprovacaoAdministrativa.IsNullable = True
                colvarAprovacaoAdministrativa.IsPrimaryKey = False
                colvarAprovacaoAdministrativa.IsForeignKey = False
                colvarAprovacaoAdministrativa.IsReadOnly = False
                schema.Columns.Add(colvarAprovacaoAdministrativa)

                ' Schema's getter tests BaseSchema for Nothing, so once this assignment runs,
                ' later reads return this table without another build. The schema is then
                ' registered with the provider under the table name so queries built through that
                ' provider can resolve it.
                BaseSchema = schema
                'add this schema to the provider
                'so we can query it later
                DataService.Providers("SubSonicProviderTelsaTra").AddSchema("D_HabilitacoesRecorrenteDisciplinasModulos", schema)
            End If
        End Sub

        ''' <summary>
        ''' Returns a SubSonic Query over this table. Because it goes through Schema, it builds the
        ''' schema if no instance has done so yet.
        ''' </summary>
        Public Shared Function CreateQuery() As Query
            Return New Query(Schema)
        End Function


#End Region

#Region "Props"
        <XmlAttribute("Pk_HabilitacoesRecorrenteDisciplinasModulos")> _
        Public Property Pk_HabilitacoesRecorrenteDisciplinasModulos() As Integer
            Get
                ' Read as a plain Integer because the schema declares the key non-nullable.
                Return GetColumnValue(Of Integer)(Columns.Pk_HabilitacoesRecorrenteDisciplinasModulos)
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Pk_HabilitacoesRecorrenteDisciplinasModulos, value)
            End Set
        End Property

        <XmlAttribute("Fk_HabilitacoesRecorrenteDisciplinas")> _
        Public Property Fk_HabilitacoesRecorrenteDisciplinas() As Integer
            Get
                ' Reading as Nullable(Of Integer) lets a NULL column come back empty instead of
                ' failing the conversion. The getter then returns CType(Nothing, Integer), which
                ' is 0, so 0 here means either a stored 0 or NULL.
                Dim ret = GetColumnValue(Of System.Nullable(Of Integer))(Columns.Fk_HabilitacoesRecorrenteDisciplinas)
                Return If(ret.HasValue, ret.Value, CType(Nothing, Integer))
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Fk_HabilitacoesRecorrenteDisciplinas, value)
            End Set
        End Property
        ''' <summary>
        ''' Reports and controls the NULL state of FK_HabilitacoesRecorrenteDisciplinas. Setting
        ''' False writes Nothing, which is NULL. Setting True only acts when the column is NULL, and
        ''' then writes 0. If the column already holds 42, setting True leaves 42 in place.
        ''' </summary>
        <XmlIgnore()> _
        Public Property Fk_HabilitacoesRecorrenteDisciplinasHasValue() As Boolean
            Get
                Dim ret = GetColumnValue(Of System.Nullable(Of Integer))(Columns.Fk_HabilitacoesRecorrenteDisciplinas)
                Return If(ret.HasValue, True, False)
            End Get
            Set(ByVal value As Boolean)
                Dim ret = GetColumnValue(Of System.Nullable(Of Integer))(Columns.Fk_HabilitacoesRecorrenteDisciplinas)
                If False = value Then
                    SetColumnValue(Columns.Fk_HabilitacoesRecorrenteDisciplinas, Nothing)
                ElseIf value And Not ret.HasValue Then
                    SetColumnValue(Columns.Fk_HabilitacoesRecorrenteDisciplinas, CType(Nothing, Integer))
                End If
            End Set
        End Property

        ''' <summary>
        ''' Same NULL-to-0 rule as above. Check Fk_ModuloHasValue before treating 0 as a real module
        ''' key.
        ''' </summary>
        <XmlAttribute("Fk_Modulo")> _
        Public Property Fk_Modulo() As Integer
            Get
                Dim ret = GetColumnValue(Of System.Nullable(Of Integer))(Columns.Fk_Modulo)
                Return If(ret.HasValue, ret.Value, CType(Nothing, Integer))
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Fk_Modulo, value)
            End Set
        End Property
        <XmlIgnore()> _
        Public Property Fk_ModuloHasValue() As Boolean
            Get
                Dim ret = GetColumnValue(Of System.Nullable(Of Integer))(Columns.Fk_Modulo)
                Return If(ret.HasValue, True, False)
            End Get
            Set(ByVal value As Boolean)
                Dim ret = GetColumnValue(Of System.Nullable(Of Integer))(Columns.Fk_Modulo)
                If False = value Then
                    SetColumnValue(Columns.Fk_Modulo, Nothing)
                ElseIf value And Not ret.HasValue Then
                    SetColumnValue(Columns.Fk_Modulo, CType(Nothing, Integer))
                End If
            End Set
        End Property

        <XmlAttribute("Nota")> _
        Public Property Nota() As Double
            Get
                ' A NULL Nota reads as 0, so only NotaHasValue separates an ungraded row from a
                ' grade of zero.
                Dim ret = GetColumnValue(Of System.Nullable(Of Double))(Columns.Nota)
                Return If(ret.HasValue, ret.Value, CType(Nothing, Double))
            End Get
            Set(ByVal value As Double)
                SetColumnValue(Columns.Nota, value)
            End Set
        End Property
        <XmlIgnore()> _
        Public Property NotaHasValue() As Boolean
            Get
                Dim ret = GetColumnValue(Of System.Nullable(Of Double))(Columns.Nota)
                Return If(ret.HasValue, True, False)
            End Get
            Set(ByVal value As Boolean)
                ' Setting True on a NULL Nota stores 0. Setting True when Nota is 7.5 keeps 7.5.
                ' Setting False clears it to NULL regardless.
                Dim ret = GetColumnValue(Of System.Nullable(Of Double))(Columns.Nota)
                If False = value Then
                    SetColumnValue(Columns.Nota, Nothing)
                ElseIf value And Not ret.HasValue Then
                    SetColumnValue(Columns.Nota, 0)
                End If
            End Set
        End Property

        <XmlAttribute("DataNota")> _
        Public Property DataNota() As DateTime
            Get
                Dim ret = GetColumnValue(Of System.Nullable(Of DateTime))(Columns.DataNota)
                ' The 1900-01-01 date stands in for NULL on read. Writing that date back through
                ' the setter stores it as a real date, after which DataNotaHasValue reports True.
                Return If(ret.HasValue, ret.Value, New DateTime(1900, 1, 1))
            End Get
            Set(ByVal value As DateTime)
                SetColumnValue(Columns.DataNota, value)
            End Set
        End Property
        <XmlIgnore()> _
        Public Property DataNotaHasValue() As Boolean
            Get
                Dim ret = GetColumnValue(Of System.Nullable(Of DateTime))(Columns.DataNota)
                Return If(ret.HasValue, True, False)
            End Get
            Set(ByVal value As Boolean)
                Dim ret = GetColumnValue(Of System.Nullable(Of DateTime))(Columns.DataNota)
                If False = value Then
                    SetColumnValue(Columns.DataNota, Nothing)
                ElseIf value And Not ret.HasValue Then
                    ' Setting True on a NULL DataNota writes the same 1900-01-01 placeholder the
                    ' getter uses, so the read value does not change while the column stops being
                    ' NULL.
                    SetColumnValue(Columns.DataNota, New DateTime(1900, 1, 1))
                End If
            End Set
        End Property

        <XmlAttribute("ProvaRecuperacao")> _
        Public Property ProvaRecuperacao() As Boolean
            Get
                Dim ret = GetColumnValue(Of System.Nullable(Of Boolean))(Columns.ProvaRecuperacao)
                ' NULL collapses to False here. ProvaRecuperacaoHasValue is the only way to tell a
                ' stored False from NULL.
                Return If(ret.HasValue, ret.Value, CType(Nothing, Boolean))
            End Get
            Set(ByVal value As Boolean)
                SetColumnValue(Columns.ProvaRecuperacao, value)
            End Set
        End Property
        <XmlIgnore()> _
        Public Property ProvaRecuperacaoHasValue() As Boolean
            Get
                Dim ret = GetColumnValue(Of System.Nullable(Of Boolean))(Columns.ProvaRecuperacao)
                Return If(ret.HasValue, True, False)
            End Get
            Set(ByVal value As Boolean)
                Dim ret = GetColumnValue(Of System.Nullable(Of Boolean))(Columns.ProvaRecuperacao)
                If False = value Then
                    SetColumnValue(Columns.ProvaRecuperacao, Nothing)
                ElseIf value And Not ret.HasValue Then
                    ' Setting True on a NULL column writes False, not True. HasValue only makes
                    ' the column non-NULL and leaves the flag itself for ProvaRecuperacao to set.
                    SetColumnValue(Columns.ProvaRecuperacao, CType(Nothing, Boolean))
                End If
            End Set
        End Property

        <XmlAttribute("NotaEquivalencia")> _
        Public Property NotaEquivalencia() As Boolean
            Get
                Dim ret = GetColumnValue(Of System.Nullable(Of Boolean))(Columns.NotaEquivalencia)
                ' Same three-state-to-two mapping as ProvaRecuperacao: NULL reads as False.
                Return If(ret.HasValue, ret.Value, CType(Nothing, Boolean))
            End Get
            Set(ByVal value As Boolean)
                SetColumnValue(Columns.NotaEquivalencia, value)
            End Set
        End Property
        <XmlIgnore()> _
        Public Property NotaEquivalenciaHasValue() As Boolean
            Get
                Dim ret = GetColumnValue(Of System.Nullable(Of Boolean))(Columns.NotaEquivalencia)
                Return If(ret.HasValue, True, False)
            End Get
            Set(ByVal value As Boolean)
                Dim ret = GetColumnValue(Of System.Nullable(Of Boolean))(Columns.NotaEquivalencia)
                If False = value Then
                    SetColumnValue(Columns.NotaEquivalencia, Nothing)
                ElseIf value And Not ret.HasValue Then
                    SetColumnValue(Columns.NotaEquivalencia, CType(Nothing, Boolean))
                End If
            End Set
        End Property

        <XmlAttribute("Fk_Situacao")> _
        Public Property Fk_Situacao() As Integer
            Get
                Dim ret = GetColumnValue(Of System.Nullable(Of Integer))(Columns.Fk_Situacao)
                ' A NULL FK_Situacao reads as 0, the same as a stored 0.
                Return If(ret.HasValue, ret.Value, CType(Nothing, Integer))
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Fk_Situacao, value)
            End Set
        End Property
        <XmlIgnore()> _
        Public Property Fk_SituacaoHasValue() As Boolean
            Get
                Dim ret = GetColumnValue(Of System.Nullable(Of Integer))(Columns.Fk_Situacao)
                Return If(ret.HasValue, True, False)
            End Get
            Set(ByVal value As Boolean)
                Dim ret = GetColumnValue(Of System.Nullable(Of Integer))(Columns.Fk_Situacao)
                If False = value Then
                    SetColumnValue(Columns.Fk_Situacao, Nothing)
                ElseIf value And Not ret.HasValue Then
                    SetColumnValue(Columns.Fk_Situacao, CType(Nothing, Integer))
                End If
            End Set
        End Property

        <XmlAttribute("CreatedOn")> _
        Public Property CreatedOn() As DateTime
            Get
                Dim ret = GetColumnValue(Of System.Nullable(Of DateTime))(Columns.CreatedOn)
                ' NULL reads as 1900-01-01. Insert and Update write whatever the caller passes, so
                ' a caller passing that date stores it as a real value rather than NULL.
                Return If(ret.HasValue, ret.Value, New DateTime(1900, 1, 1))
            End Get
            Set(ByVal value As DateTime)
                SetColumnValue(Columns.CreatedOn, value)
            End Set
        End Property
        <XmlIgnore()> _
        Public Property CreatedOnHasValue() As Boolean
            Get
                Dim ret = GetColumnValue(Of System.Nullable(Of DateTime))(Columns.CreatedOn)
                Return If(ret.HasValue, True, False)
            End Get
            Set(ByVal value As Boolean)
                Dim ret = GetColumnValue(Of System.Nullable(Of DateTime))(Columns.CreatedOn)
                If False = value Then
                    SetColumnValue(Columns.CreatedOn, Nothing)
                ElseIf value And Not ret.HasValue Then
                    SetColumnValue(Columns.CreatedOn, New DateTime(1900, 1, 1))
                End If
            End Set
        End Property

        ''' <summary>
        ''' String columns have no HasValue pair. The getter returns the stored value directly, so a
        ''' NULL column surfaces as Nothing rather than a default.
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

        <XmlAttribute("ModifiedOn")> _
        Public Property ModifiedOn() As DateTime
            Get
                Dim ret = GetColumnValue(Of System.Nullable(Of DateTime))(Columns.ModifiedOn)
                Return If(ret.HasValue, ret.Value, New DateTime(1900, 1, 1))
            End Get
            Set(ByVal value As DateTime)
                SetColumnValue(Columns.ModifiedOn, value)
            End Set
        End Property
        <XmlIgnore()> _
        Public Property ModifiedOnHasValue() As Boolean
            Get
                Dim ret = GetColumnValue(Of System.Nullable(Of DateTime))(Columns.ModifiedOn)
                Return If(ret.HasValue, True, False)
            End Get
            Set(ByVal value As Boolean)
                Dim ret = GetColumnValue(Of System.Nullable(Of DateTime))(Columns.ModifiedOn)
                If False = value Then
                    SetColumnValue(Columns.ModifiedOn, Nothing)
                ElseIf value And Not ret.HasValue Then
                    SetColumnValue(Columns.ModifiedOn, New DateTime(1900, 1, 1))
                End If
            End Set
        End Property

        <XmlAttribute("ModifiedBy")> _
        Public Property ModifiedBy() As String
            Get
                ' Like CreatedBy, a NULL value comes back as Nothing. Update overwrites it with
                ' the argument passed in.
                Return GetColumnValue(Of String)(Columns.ModifiedBy)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.ModifiedBy, value)
            End Set
        End Property

        <XmlAttribute("Fk_Alinea")> _
        Public Property Fk_Alinea() As Integer
            Get
                Dim ret = GetColumnValue(Of System.Nullable(Of Integer))(Columns.Fk_Alinea)
                ' A NULL FK_Alinea reads as 0, the same as a stored 0.
                Return If(ret.HasValue, ret.Value, CType(Nothing, Integer))
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Fk_Alinea, value)
            End Set
        End Property
        <XmlIgnore()> _
        Public Property Fk_AlineaHasValue() As Boolean
            Get
                Dim ret = GetColumnValue(Of System.Nullable(Of Integer))(Columns.Fk_Alinea)
                Return If(ret.HasValue, True, False)
            End Get
            Set(ByVal value As Boolean)
                Dim ret = GetColumnValue(Of System.Nullable(Of Integer))(Columns.Fk_Alinea)
                If False = value Then
                    SetColumnValue(Columns.Fk_Alinea, Nothing)
                ElseIf value And Not ret.HasValue Then
                    SetColumnValue(Columns.Fk_Alinea, CType(Nothing, Integer))
                End If
            End Set
        End Property

        <XmlAttribute("AprovacaoAdministrativa")> _
        Public Property AprovacaoAdministrativa() As Boolean
            Get
                Dim ret = GetColumnValue(Of System.Nullable(Of Boolean))(Columns.AprovacaoAdministrativa)
                ' Last column in the schema. As with the other Booleans, NULL reads as False.
                Return If(ret.HasValue, ret.Value, CType(Nothing, Boolean))
            End Get
            Set(ByVal value As Boolean)
                SetColumnValue(Columns.AprovacaoAdministrativa, value)
            End Set
        End Property
        <XmlIgnore()> _
        Public Property AprovacaoAdministrativaHasValue() As Boolean
            Get
                Dim ret = GetColumnValue(Of System.Nullable(Of Boolean))(Columns.AprovacaoAdministrativa)
                Return If(ret.HasValue, True, False)
            End Get
            Set(ByVal value As Boolean)
                Dim ret = GetColumnValue(Of System.Nullable(Of Boolean))(Columns.AprovacaoAdministrativa)
                If False = value Then
                    SetColumnValue(Columns.AprovacaoAdministrativa, Nothing)
                ElseIf value And Not ret.HasValue Then
                    SetColumnValue(Columns.AprovacaoAdministrativa, CType(Nothing, Boolean))
                End If
            End Set
        End Property

#End Region

#Region "ForeignKey Properties"

#End Region

#Region "Methods"
#Region "Insert/Update Methods - Use these to avoid a dependency on columns and SubSonic prefixes"

        ''' <summary>
        ''' Creates and saves a new row in one call. Every argument is assigned, so this helper
        ''' cannot leave a nullable non-string column NULL. For example, passing 0 for varFk_Modulo
        ''' stores 0, not NULL. To store NULL, build an instance, set the HasValue flags to False
        ''' and save it directly.
        ''' </summary>
        Public Shared Sub Insert(ByVal varFk_HabilitacoesRecorrenteDisciplinas As Integer, ByVal varFk_Modulo As Integer, ByVal varNota As Double, ByVal varDataNota As DateTime, ByVal varProvaRecuperacao As Boolean, ByVal varNotaEquivalencia As Boolean, ByVal varFk_Situacao As Integer, ByVal varCreatedOn As DateTime, ByVal varCreatedBy As String, ByVal varModifiedOn As DateTime, ByVal varModifiedBy As String, ByVal varFk_Alinea As Integer, ByVal varAprovacaoAdministrativa As Boolean)
            Dim item As New HabilitacoesRecorrenteDisciplinasModulo()

            item.Fk_HabilitacoesRecorrenteDisciplinas = varFk_HabilitacoesRecorrenteDisciplinas
            item.Fk_Modulo = varFk_Modulo
            item.Nota = varNota
            ' A varDataNota of 1900-01-01 is stored as that date, not converted to NULL.
            item.DataNota = varDataNota
            item.ProvaRecuperacao = varProvaRecuperacao
            item.NotaEquivalencia = varNotaEquivalencia
            item.Fk_Situacao = varFk_Situacao
            item.CreatedOn = varCreatedOn
            item.CreatedBy = varCreatedBy
            item.ModifiedOn = varModifiedOn
            item.ModifiedBy = varModifiedBy
            item.Fk_Alinea = varFk_Alinea
            item.AprovacaoAdministrativa = varAprovacaoAdministrativa


            ' The name handed to Save comes from the web request's user when an HTTP context
            ' exists, and otherwise from the current thread's principal. This lets the same helper
            ' run from both web and non-web callers.
            If HttpContext.Current IsNot Nothing Then
                item.Save(HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If

        End Sub

        ''' <summary>
        ''' Overwrites the row identified by varPk_HabilitacoesRecorrenteDisciplinasModulos without
        ''' first reading it from the database. Every column, including CreatedOn and CreatedBy,
        ''' receives the argument value, so callers must pass the existing values for any column
        ''' they mean to keep.
        ''' </summary>
        Public Shared Sub Update(ByVal varPk_HabilitacoesRecorrenteDisciplinasModulos As Integer, ByVal varFk_HabilitacoesRecorrenteDisciplinas As Integer, ByVal varFk_Modulo As Integer, ByVal varNota As Double, ByVal varDataNota As DateTime, ByVal varProvaRecuperacao As Boolean, ByVal varNotaEquivalencia As Boolean, ByVal varFk_Situacao As Integer, ByVal varCreatedOn As DateTime, ByVal varCreatedBy As String, ByVal varModifiedOn As DateTime, ByVal varModifiedBy As String, ByVal varFk_Alinea As Integer, ByVal varAprovacaoAdministrativa As Boolean)
            Dim item As New HabilitacoesRecorrenteDisciplinasModulo()

            item.Pk_HabilitacoesRecorrenteDisciplinasModulos = varPk_HabilitacoesRecorrenteDisciplinasModulos
            item.Fk_HabilitacoesRecorrenteDisciplinas = varFk_HabilitacoesRecorrenteDisciplinas
            item.Fk_Modulo = varFk_Modulo
            item.Nota = varNota
            item.DataNota = varDataNota
            item.ProvaRecuperacao = varProvaRecuperacao
            item.NotaEquivalencia = varNotaEquivalencia
            item.Fk_Situacao = varFk_Situacao
            item.CreatedOn = varCreatedOn
            item.CreatedBy = varCreatedBy
            item.ModifiedOn = varModifiedOn
            item.ModifiedBy = varModifiedBy
            item.Fk_Alinea = varFk_Alinea
            item.AprovacaoAdministrativa = varAprovacaoAdministrativa


            ' The parameterless constructor called MarkNew. Resetting IsNew here makes Save treat
            ' the object as an existing row keyed by the assigned primary key instead of inserting
            ' a new one.
            item.IsNew = False
            If HttpContext.Current IsNot Nothing Then
                item.Save(HttpContext.Current.User.Identity.Name)
            Else
                ' Same user-name selection as in Insert, so inserts and updates are saved under
                ' the same kind of identity.
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        End Sub

#End Region

#End Region

#Region "Typed Columns"

        Public Shared ReadOnly Property Pk_HabilitacoesRecorrenteDisciplinasModulosColumn() As TableSchema.TableColumn
            Get
                ' Index 0 matches the first Add in GetTableSchema. Every Typed Columns accessor
                ' depends on that add order, not on the column name.
                Return Schema.Columns(0)
            End Get
        End Property

        Public Shared ReadOnly Property Fk_HabilitacoesRecorrenteDisciplinasColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(1)
            End Get
        End Property

        Public Shared ReadOnly Property Fk_ModuloColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(2)
            End Get
        End Property

        Public Shared ReadOnly Property NotaColumn() As TableSchema.TableColumn
            Get
                ' Index 3 follows from the add order: key (0),
                ' FK_HabilitacoesRecorrenteDisciplinas (1), FK_Modulo (2), then Nota (3).
                Return Schema.Columns(3)
            End Get
        End Property

        Public Shared ReadOnly Property DataNotaColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(4)
            End Get
        End Property

        Public Shared ReadOnly Property ProvaRecuperacaoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(5)
            End Get
        End Property

        Public Shared ReadOnly Property NotaEquivalenciaColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(6)
            End Get
        End Property

        Public Shared ReadOnly Property Fk_SituacaoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(7)
            End Get
        End Property

        Public Shared ReadOnly Property CreatedOnColumn() As TableSchema.TableColumn
            Get
                ' Index 8 is CreatedOn: the audit columns follow the seven key and data columns
                ' added before them.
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

        Public Shared ReadOnly Property Fk_AlineaColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(12)
            End Get
        End Property

        Public Shared ReadOnly Property AprovacaoAdministrativaColumn() As TableSchema.TableColumn
            Get
                ' Index 13 is the fourteenth and last column added, so the schema holds 14
                ' columns. Adding a column in GetTableSchema needs a matching accessor here with
                ' the next index.
                Return Schema.Columns(13)
            End Get
        End Property

#End Region

#Region "Columns Struct"
        ''' <summary>
        ''' Holds the database column names that the property accessors pass to GetColumnValue and
        ''' SetColumnValue. Each string must equal a ColumnName set in GetTableSchema, so it keeps
        ''' the database spelling, for example "PK_" and "FK_", while the properties use "Pk_" and
        ''' "Fk_".
        ''' </summary>
        Public Structure Columns
            Public x As Integer
            ''' <summary>
            ''' These are shared fields rather than constants, so each accessor reads the current
            ''' value every time it is called.
            ''' </summary>
            Public Shared Pk_HabilitacoesRecorrenteDisciplinasModulos As String = "PK_HabilitacoesRecorrenteDisciplinasModulos"
            Public Shared Fk_HabilitacoesRecorrenteDisciplinas As String = "FK_HabilitacoesRecorrenteDisciplinas"
            Public Shared Fk_Modulo As String = "FK_Modulo"
            Public Shared Nota As String = "Nota"
            Public Shared DataNota As String = "DataNota"
            Public Shared ProvaRecuperacao As String = "ProvaRecuperacao"
            Public Shared NotaEquivalencia As String = "NotaEquivalencia"
            Public Shared Fk_Situacao As String = "FK_Situacao"
            Public Shared CreatedOn As String = "CreatedOn"
            Public Shared CreatedBy As String = "CreatedBy"
            Public Shared ModifiedOn As String = "ModifiedOn"
            Public Shared ModifiedBy As String = "ModifiedBy"
            Public Shared Fk_Alinea As String = "FK_Alinea"
            Public Shared AprovacaoAdministrativa As String = "AprovacaoAdministrativa"

        End Structure
#End Region

    End Class
End Namespace
