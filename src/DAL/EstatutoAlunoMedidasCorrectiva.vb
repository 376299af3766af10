' Maps one database table onto a typed object: the column layout is built once into a shared
' schema and registered with the provider, and the typed column accessors read that schema by
' position. The instance properties read and write row values by the names kept in Columns. Each
' nullable integer or date property is paired with a HasValue property, because the plain getter
' turns a database null into 0 or 1900-01-01. The shared Insert and Update helpers fill a fresh
' instance from their arguments and save it under the current user's name.
Option Strict On
Option Explicit On

Imports System
Imports SubSonic
Imports SubSonic.Utilities
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace DAL
    ''' <summary>
    ''' Active record for one row of dbo.M_EstatutoAlunoMedidasCorrectivas, reached through the
    ''' SubSonicProviderTelsaTra provider. Every constructor calls SetSQLProps first, because reading
    ''' or writing any column needs the shared schema to be built already.
    ''' </summary>
    <Serializable()> _
Public Class EstatutoAlunoMedidasCorrectiva
        Inherits ActiveRecord(Of EstatutoAlunoMedidasCorrectiva)
#Region ".ctors and Default Settings"

        ''' <summary>
        ''' Starts a blank row for a new insert. SetSQLProps must run before SetDefaults, because
        ''' setting defaults touches columns that exist only once the schema is built. MarkNew makes
        ''' a later Save issue an INSERT.
        ''' </summary>
        Public Sub New()
            SetSQLProps()
            InitSetDefaults()
            MarkNew()
        End Sub

        ''' <summary>
        ''' Starts a new row without SetDefaults. Only when useDatabaseDefaults is True are
        ''' ForceDefaults values applied. When it is False, every column is left as the base class
        ''' first gives it.
        ''' </summary>
        Public Sub New(ByVal useDatabaseDefaults As Boolean)
            SetSQLProps()
            If useDatabaseDefaults Then
                ForceDefaults()
            End If
            MarkNew()
        End Sub

        ''' <summary>
        ''' Private wrapper, so each loading constructor sets defaults the same way before any
        ''' values are loaded over them.
        ''' </summary>
        Private Sub InitSetDefaults()
            SetDefaults()
        End Sub

        ''' <summary>
        ''' Loads an existing row by its primary key, PK_EstatutoAlunoMedidasCorrectivas. Defaults
        ''' are set first and then overwritten by whatever LoadByKey reads.
        ''' </summary>
        Public Sub New(ByVal keyID As Object)
            SetSQLProps()
            InitSetDefaults()
            LoadByKey(keyID)
        End Sub

        ''' <summary>
        ''' Loads the row matching one column value. columnName should be one of the strings in
        ''' Columns so that it names a column present in the schema.
        ''' </summary>
        Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
            SetSQLProps()
            InitSetDefaults()
            LoadByParam(columnName, columnValue)
        End Sub

        ''' <summary>
        ''' Shared entry point that every constructor and the Schema property use to make sure the
        ''' table schema exists before any column is read or written.
        ''' </summary>
        Protected Shared Sub SetSQLProps()
            GetTableSchema()
        End Sub

#End Region

#Region "Schema and Query Accessor"

        ''' <summary>
        ''' Lazy accessor used by CreateQuery and every typed column property. The first call that
        ''' finds BaseSchema empty builds it, so those members work even before any instance has
        ''' been constructed.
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
            ' Builds the schema at most once per initialization state. Later calls skip straight
            ' past the whole block and reuse the shared BaseSchema.
            If Not IsSchemaInitialized Then
                'Schema declaration
                Dim schema As TableSchema.Table = New TableSchema.Table("M_EstatutoAlunoMedidasCorrectivas", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
                schema.Columns = New TableSchema.TableColumnCollection()
                schema.SchemaName = "dbo"
                'columns

                Dim colvarPk_EstatutoAlunoMedidasCorrectivas As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarPk_EstatutoAlunoMedidasCorrectivas.ColumnName = "PK_EstatutoAlunoMedidasCorrectivas"
                colvarPk_EstatutoAlunoMedidasCorrectivas.DataType = DbType.Int32
                colvarPk_EstatutoAlunoMedidasCorrectivas.MaxLength = 0
                ' The database assigns this key on insert. Insert therefore never sets it, while
                ' Update must supply it so the saved row can be matched.
                colvarPk_EstatutoAlunoMedidasCorrectivas.AutoIncrement = True
                colvarPk_EstatutoAlunoMedidasCorrectivas.IsNullable = False
                ' The only primary key column, and the one LoadByKey uses when loading by key.
                colvarPk_EstatutoAlunoMedidasCorrectivas.IsPrimaryKey = True
                colvarPk_EstatutoAlunoMedidasCorrectivas.IsForeignKey = False
                colvarPk_EstatutoAlunoMedidasCorrectivas.IsReadOnly = False
                schema.Columns.Add(colvarPk_EstatutoAlunoMedidasCorrectivas)

                Dim colvarFk_Matricula As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarFk_Matricula.ColumnName = "FK_Matricula"
                colvarFk_Matricula.DataType = DbType.Int32
                colvarFk_Matricula.MaxLength = 0
                colvarFk_Matricula.AutoIncrement = False
                ' Nullable in the table. The matching Integer property reports null as 0, so
                ' Fk_MatriculaHasValue exists to tell a real 0 from a missing value.
                colvarFk_Matricula.IsNullable = True
                colvarFk_Matricula.IsPrimaryKey = False
                colvarFk_Matricula.IsForeignKey = False
                colvarFk_Matricula.IsReadOnly = False
                schema.Columns.Add(colvarFk_Matricula)

                Dim colvarFk_MatrizCurricular As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarFk_MatrizCurricular.ColumnName = "FK_MatrizCurricular"
                colvarFk_MatrizCurricular.DataType = DbType.Int32
                colvarFk_MatrizCurricular.MaxLength = 0
                colvarFk_MatrizCurricular.AutoIncrement = False
                colvarFk_MatrizCurricular.IsNullable = True
                colvarFk_MatrizCurricular.IsPrimaryKey = False
                colvarFk_MatrizCurricular.IsForeignKey = False
                colvarFk_MatrizCurricular.IsReadOnly = False
                schema.Columns.Add(colvarFk_MatrizCurricular)

                Dim colvarData As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarData.ColumnName = "Data"
                colvarData.DataType = DbType.DateTime
                colvarData.MaxLength = 0
                colvarData.AutoIncrement = False
                colvarData.IsNullable = True
                colvarData.IsPrimaryKey = False
                colvarData.IsForeignKey = False
                colvarData.IsReadOnly = False
                schema.Columns.Add(colvarData)

                Dim colvarModalidade As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarModalidade.ColumnName = "Modalidade"
                colvarModalidade.DataType = DbType.AnsiString
                ' 255 is the length the schema declares for this text column. The Modalidade
                ' property itself does no length check before SetColumnValue.
                colvarModalidade.MaxLength = 255
                colvarModalidade.AutoIncrement = False
                colvarModalidade.IsNullable = True
                colvarModalidade.IsPrimaryKey = False
                colvarModalidade.IsForeignKey = False
                colvarModalidade.IsReadOnly = False
                schema.Columns.Add(colvarModalidade)

                Dim colvarAvaliacao As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarAvaliacao.ColumnName = "Avaliacao"
                colvarAvaliacao.DataType = DbType.AnsiString
                colvarAvaliacao.MaxLength = 255
                colvarAvaliacao.AutoIncrement = False
                colvarAvaliacao.IsNullable = True
                colvarAvaliacao.IsPrimaryKey = False
                colvarAvaliacao.IsForeignKey = False
                colvarAvaliacao.IsReadOnly = False
                schema.Columns.Add(colvarAvaliacao)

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
                colvarCreatedBy.DataType = DbType.AnsiString
                ' CreatedBy and ModifiedBy are declared at 50 characters, shorter than the 255 of
                ' the other text columns.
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

                Dim colvarFaltasJustificadasRecupera As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarFaltasJustificadasRecupera.ColumnName = "FaltasJustificadasRecupera"
                colvarFaltasJustificadasRecupera.DataType = DbType.Int32
                colvarFaltasJustificadasRecupera.MaxLength = 0
                colvarFaltasJustificadasRecupera.AutoIncrement = False
                colvarFaltasJustificadasRecupera.IsNullable = True
                colvarFaltasJustificadasRecupera.IsPrimaryKey = False
                colvarFaltasJustificadasRecupera.IsForeignKey = False
                colvarFaltasJustificadasRecupera.IsReadOnly = False
                schema.Columns.Add(colvarFaltasJustificadasRecupera)

                Dim colvarFaltasInJustificadasRecupera As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarFaltasInJustificadasRecupera.ColumnName = "FaltasInJustificadasRecupera"
                colvarFaltasInJustificadasRecupera.DataType = DbType.Int32
                colvarFaltasInJustificadasRecupera.MaxLength = 0
                colvarFaltasInJustificadasRecupera.AutoIncrement = False
                colvarFaltasInJustificadasRecupera.IsNullable = True
                colvarFaltasInJustificadasRecupera.IsPrimaryKey = False
                colvarFaltasInJustificadasRecupera.IsForeignKey = False
                colvarFaltasInJustificadasRecupera.IsReadOnly = False
                schema.Columns.Add(colvarFaltasInJustificadasRecupera)

                ' BaseSchema is assigned before registration, so the Schema property and the typed
                ' column accessors see the finished table from here on.
                BaseSchema = schema
                'add this schema to the provider
                'so we can query it later
                DataService.Providers("SubSonicProviderTelsaTra").AddSchema("M_EstatutoAlunoMedidasCorrectivas", schema)
            End If
        End Sub

        ''' <summary>
        ''' Returns a Query bound to this table's schema. Going through Schema guarantees the schema
        ''' has been built first.
        ''' </summary>
        Public Shared Function CreateQuery() As Query
            Return New Query(Schema)
        End Function

#End Region

#Region "Props"

        <XmlAttribute("Pk_EstatutoAlunoMedidasCorrectivas")> _
        Public Property Pk_EstatutoAlunoMedidasCorrectivas() As Integer
            Get
                ' Read as a plain Integer because the key column is declared non-nullable.
                Return GetColumnValue(Of Integer)(Columns.Pk_EstatutoAlunoMedidasCorrectivas)
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Pk_EstatutoAlunoMedidasCorrectivas, value)
            End Set
        End Property

        <XmlAttribute("Fk_Matricula")> _
        Public Property Fk_Matricula() As Integer
            Get
                ' Read as Nullable so a database null can be detected rather than failing the
                ' conversion to Integer.
                Dim nullableValue = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Matricula)
                If Not nullableValue.HasValue Then
                    ' Return Nothing from an Integer property yields 0 in VB. A null column and a
                    ' stored 0 therefore both read as 0, and only Fk_MatriculaHasValue tells them
                    ' apart.
                    Return Nothing
                Else
                    Return nullableValue.Value
                End If
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Fk_Matricula, value)
            End Set
        End Property
        <XmlIgnore()> _
        Public Property Fk_MatriculaHasValue() As Boolean
            Get
                ' True exactly when the column holds a non-null value, whatever that value is (0
                ' included).
                If GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Matricula).HasValue Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(ByVal value As Boolean)
                ' The current value is read first so that setting True can leave an existing value
                ' untouched.
                Dim nullableValue = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Matricula)
                If Not value Then
                    ' Setting False writes Nothing, which clears the column to null.
                    SetColumnValue(Columns.Fk_Matricula, Nothing)
                ElseIf value And Not nullableValue.HasValue Then
                    ' Setting True on a null column stores 0 as a placeholder. For example, if the
                    ' column holds 7, setting True leaves 7. If it is null, setting True gives 0.
                    SetColumnValue(Columns.Fk_Matricula, 0)
                End If
            End Set
        End Property

        <XmlAttribute("Fk_MatrizCurricular")> _
        Public Property Fk_MatrizCurricular() As Integer
            Get
                Dim nullableValue = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_MatrizCurricular)
                If Not nullableValue.HasValue Then
                    ' As with Fk_Matricula, null comes back as 0 here; check
                    ' Fk_MatrizCurricularHasValue to tell it from a real 0.
                    Return Nothing
                Else
                    Return nullableValue.Value
                End If
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Fk_MatrizCurricular, value)
            End Set
        End Property
        <XmlIgnore()> _
        Public Property Fk_MatrizCurricularHasValue() As Boolean
            Get
                If GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_MatrizCurricular).HasValue Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(ByVal value As Boolean)
                Dim nullableValue = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_MatrizCurricular)
                If Not value Then
                    SetColumnValue(Columns.Fk_MatrizCurricular, Nothing)
                ElseIf value And Not nullableValue.HasValue Then
                    SetColumnValue(Columns.Fk_MatrizCurricular, 0)
                End If
            End Set
        End Property

        <XmlAttribute("Data")> _
        Public Property Data() As DateTime
            Get
                Dim nullableValue = GetColumnValue(Of Nullable(Of DateTime))(Columns.Data)
                If Not nullableValue.HasValue Then
                    ' A null date reads as 1 January 1900 rather than raising an error. Compare
                    ' against that value or use DataHasValue to detect a missing date.
                    Return New DateTime(1900, 1, 1)
                Else
                    Return nullableValue.Value
                End If
            End Get
            Set(ByVal value As DateTime)
                SetColumnValue(Columns.Data, value)
            End Set
        End Property
        <XmlIgnore()> _
        Public Property DataHasValue() As Boolean
            Get
                If GetColumnValue(Of Nullable(Of DateTime))(Columns.Data).HasValue Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(ByVal value As Boolean)
                Dim nullableValue = GetColumnValue(Of Nullable(Of DateTime))(Columns.Data)
                If Not value Then
                    ' Clearing writes Nothing, making the stored date null again.
                    SetColumnValue(Columns.Data, Nothing)
                ElseIf value And Not nullableValue.HasValue Then
                    ' Setting True on a null date stores the same 1900-01-01 placeholder the
                    ' getter reports for null. The getter then returns the same date before and
                    ' after, while DataHasValue changes from False to True.
                    SetColumnValue(Columns.Data, New DateTime(1900, 1, 1))
                End If
            End Set
        End Property

        <XmlAttribute("Modalidade")> _
        Public Property Modalidade() As String
            Get
                ' Strings are read as String directly with no null handling of their own, unlike
                ' the Integer and DateTime properties.
                Return GetColumnValue(Of String)(Columns.Modalidade)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.Modalidade, value)
            End Set
        End Property

        <XmlAttribute("Avaliacao")> _
        Public Property Avaliacao() As String
            Get
                Return GetColumnValue(Of String)(Columns.Avaliacao)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.Avaliacao, value)
            End Set
        End Property

        <XmlAttribute("CreatedOn")> _
        Public Property CreatedOn() As DateTime
            Get
                Dim nullableValue = GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn)
                If Not nullableValue.HasValue Then
                    ' Same 1900-01-01 substitute for a null CreatedOn, paired with
                    ' CreatedOnHasValue.
                    Return New DateTime(1900, 1, 1)
                Else
                    Return nullableValue.Value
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
                Dim nullableValue = GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn)
                If Not value Then
                    SetColumnValue(Columns.CreatedOn, Nothing)
                ElseIf value And Not nullableValue.HasValue Then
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

        <XmlAttribute("ModifiedOn")> _
        Public Property ModifiedOn() As DateTime
            Get
                Dim nullableValue = GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn)
                If Not nullableValue.HasValue Then
                    ' Same 1900-01-01 substitute for a null ModifiedOn, paired with
                    ' ModifiedOnHasValue.
                    Return New DateTime(1900, 1, 1)
                Else
                    Return nullableValue.Value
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
                Dim nullableValue = GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn)
                If Not value Then
                    SetColumnValue(Columns.ModifiedOn, Nothing)
                ElseIf value And Not nullableValue.HasValue Then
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

        <XmlAttribute("FaltasJustificadasRecupera")> _
        Public Property FaltasJustificadasRecupera() As Integer
            Get
                Dim nullableValue = GetColumnValue(Of Nullable(Of Integer))(Columns.FaltasJustificadasRecupera)
                If Not nullableValue.HasValue Then
                    ' Null reads as 0 here too, since Return Nothing from an Integer property
                    ' gives 0.
                    Return Nothing
                Else
                    Return nullableValue.Value
                End If
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.FaltasJustificadasRecupera, value)
            End Set
        End Property
        <XmlIgnore()> _
        Public Property FaltasJustificadasRecuperaHasValue() As Boolean
            Get
                If GetColumnValue(Of Nullable(Of Integer))(Columns.FaltasJustificadasRecupera).HasValue Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(ByVal value As Boolean)
                Dim nullableValue = GetColumnValue(Of Nullable(Of Integer))(Columns.FaltasJustificadasRecupera)
                If Not value Then
                    SetColumnValue(Columns.FaltasJustificadasRecupera, Nothing)
                ElseIf value And Not nullableValue.HasValue Then
                    ' Setting True on a null count stores 0 and leaves any existing count as it
                    ' is.
                    SetColumnValue(Columns.FaltasJustificadasRecupera, 0)
                End If
            End Set
        End Property

        <XmlAttribute("FaltasInJustificadasRecupera")> _
        Public Property FaltasInJustificadasRecupera() As Integer
            Get
                Dim nullableValue = GetColumnValue(Of Nullable(Of Integer))(Columns.FaltasInJustificadasRecupera)
                If Not nullableValue.HasValue Then
                    ' Null reads as 0. Use FaltasInJustificadasRecuperaHasValue to tell a missing
                    ' value from zero.
                    Return Nothing
                Else
                    Return nullableValue.Value
                End If
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.FaltasInJustificadasRecupera, value)
            End Set
        End Property
        <XmlIgnore()> _
        Public Property FaltasInJustificadasRecuperaHasValue() As Boolean
            Get
                If GetColumnValue(Of Nullable(Of Integer))(Columns.FaltasInJustificadasRecupera).HasValue Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(ByVal value As Boolean)
                Dim nullableValue = GetColumnValue(Of Nullable(Of Integer))(Columns.FaltasInJustificadasRecupera)
                If Not value Then
                    SetColumnValue(Columns.FaltasInJustificadasRecupera, Nothing)
                ElseIf value And Not nullableValue.HasValue Then
                    SetColumnValue(Columns.FaltasInJustificadasRecupera, 0)
                End If
            End Set
        End Property

#End Region

#Region "Methods"

        ''' <summary>
        ''' Inserts one row in a single call. The key is left to the database, and every other
        ''' column is taken from the arguments.
        ''' </summary>
        Public Shared Sub Insert(ByVal varFk_Matricula As Integer, _
ByVal varFk_MatrizCurricular As Integer, ByVal varData As DateTime, ByVal varModalidade As String, ByVal varAvaliacao As String, ByVal varCreatedOn As DateTime, _
        ByVal varCreatedBy As String, ByVal varModifiedOn As DateTime, ByVal varModifiedBy As String, ByVal varFaltasJustificadasRecupera As Integer, _
        ByVal varFaltasInJustificadasRecupera As Integer)
            ' The parameterless constructor marks the item new, so the Save below performs an
            ' insert.
            Dim item As New EstatutoAlunoMedidasCorrectiva()

            ' Each value goes through its property setter, so every nullable column is written
            ' non-null. For example, passing 0 for varFk_Matricula stores 0, not null, and
            ' Fk_MatriculaHasValue then reads True.
            item.Fk_Matricula = varFk_Matricula
            item.Fk_MatrizCurricular = varFk_MatrizCurricular
            item.Data = varData
            item.Modalidade = varModalidade
            item.Avaliacao = varAvaliacao
            item.CreatedOn = varCreatedOn
            item.CreatedBy = varCreatedBy
            item.ModifiedOn = varModifiedOn
            item.ModifiedBy = varModifiedBy
            item.FaltasJustificadasRecupera = varFaltasJustificadasRecupera
            item.FaltasInJustificadasRecupera = varFaltasInJustificadasRecupera

            ' Inside a web request the saving user is the request's identity. Outside one, such as
            ' in a service or a test, the thread's current principal is used instead.
            If System.Web.HttpContext.Current IsNot Nothing Then
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        End Sub

        ''' <summary>
        ''' Overwrites the row identified by varPk_EstatutoAlunoMedidasCorrectivas with the given
        ''' values, without loading it first. Every column is replaced, including the Created
        ''' fields.
        ''' </summary>
        Public Shared Sub Update(ByVal varPk_EstatutoAlunoMedidasCorrectivas As Integer, ByVal varFk_Matricula As Integer, _
ByVal varFk_MatrizCurricular As Integer, ByVal varData As DateTime, ByVal varModalidade As String, ByVal varAvaliacao As String, ByVal varCreatedOn As DateTime, ByVal varCreatedBy As String, _
        ByVal varModifiedOn As DateTime, ByVal varModifiedBy As String, ByVal varFaltasJustificadasRecupera As Integer, ByVal varFaltasInJustificadasRecupera As Integer)
            ' Built with the new-row constructor, so the item starts marked new until IsNew is
            ' reset below.
            Dim item As New EstatutoAlunoMedidasCorrectiva()

            item.Pk_EstatutoAlunoMedidasCorrectivas = varPk_EstatutoAlunoMedidasCorrectivas
            item.Fk_Matricula = varFk_Matricula
            item.Fk_MatrizCurricular = varFk_MatrizCurricular
            item.Data = varData
            item.Modalidade = varModalidade
            item.Avaliacao = varAvaliacao
            item.CreatedOn = varCreatedOn
            item.CreatedBy = varCreatedBy
            item.ModifiedOn = varModifiedOn
            item.ModifiedBy = varModifiedBy
            item.FaltasJustificadasRecupera = varFaltasJustificadasRecupera
            item.FaltasInJustificadasRecupera = varFaltasInJustificadasRecupera

            ' Clears the new flag set by the constructor. Without this, Save would insert a second
            ' row instead of updating the one with the given key.
            item.IsNew = False
            If System.Web.HttpContext.Current IsNot Nothing Then
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        End Sub

#End Region

#Region "Typed Columns"

        Public Shared ReadOnly Property Pk_EstatutoAlunoMedidasCorrectivasColumn() As TableSchema.TableColumn
            Get
                ' The typed column accessors index Schema.Columns by position, so each index must
                ' match the order of the Add calls in GetTableSchema. Adding a column in the
                ' middle shifts every later accessor.
                Return Schema.Columns(0)
            End Get
        End Property

        Public Shared ReadOnly Property Fk_MatriculaColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(1)
            End Get
        End Property

        Public Shared ReadOnly Property Fk_MatrizCurricularColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(2)
            End Get
        End Property

        Public Shared ReadOnly Property DataColumn() As TableSchema.TableColumn
            Get
                ' Position 3 is Data, the fourth column added in GetTableSchema.
                Return Schema.Columns(3)
            End Get
        End Property

        Public Shared ReadOnly Property ModalidadeColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(4)
            End Get
        End Property

        Public Shared ReadOnly Property AvaliacaoColumn() As TableSchema.TableColumn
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

        Public Shared ReadOnly Property FaltasJustificadasRecuperaColumn() As TableSchema.TableColumn
            Get
                ' Position 10 is FaltasJustificadasRecupera, the eleventh column added.
                Return Schema.Columns(10)
            End Get
        End Property

        Public Shared ReadOnly Property FaltasInJustificadasRecuperaColumn() As TableSchema.TableColumn
            Get
                ' Position 11 is the last column added, so it is the highest valid index.
                Return Schema.Columns(11)
            End Get
        End Property

#End Region

#Region "Columns Struct"

        ''' <summary>
        ''' Holds the column names as strings for GetColumnValue, SetColumnValue and LoadByParam.
        ''' Each value must equal the ColumnName set in GetTableSchema, letter case included, such
        ''' as PK and FK in upper case.
        ''' </summary>
        Public Structure Columns

            ''' <summary>
            ''' A VB Structure needs at least one instance member to compile. This field is only
            ''' there for that reason, and the names below are all Shared.
            ''' </summary>
            Dim x As Integer

            ''' <summary>
            ''' The property is spelled Pk_, but the string keeps the PK_ spelling of the database
            ''' column.
            ''' </summary>
            Public Shared Pk_EstatutoAlunoMedidasCorrectivas As String = "PK_EstatutoAlunoMedidasCorrectivas"
            Public Shared Fk_Matricula As String = "FK_Matricula"
            Public Shared Fk_MatrizCurricular As String = "FK_MatrizCurricular"
            Public Shared Data As String = "Data"
            Public Shared Modalidade As String = "Modalidade"
            Public Shared Avaliacao As String = "Avaliacao"
            Public Shared CreatedOn As String = "CreatedOn"
            Public Shared CreatedBy As String = "CreatedBy"
            Public Shared ModifiedOn As String = "ModifiedOn"
            Public Shared ModifiedBy As String = "ModifiedBy"
            Public Shared FaltasJustificadasRecupera As String = "FaltasJustificadasRecupera"
            Public Shared FaltasInJustificadasRecupera As String = "FaltasInJustificadasRecupera"
        End Structure

#End Region

    End Class
End Namespace
