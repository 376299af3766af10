' Maps the dbo.M_EquipaPedagogicaActas table to a SubSonic active record. The column schema is
' built once, stored in the shared BaseSchema and registered with the "SubSonicProviderTelsaTra"
' provider. Every constructor calls SetSQLProps first, so the metadata exists before defaults are
' applied or a row is loaded. Typed properties read and write values through GetColumnValue and
' SetColumnValue, keyed by the name strings in Columns. Nullable database columns appear as
' non-nullable values with fallbacks, each paired with a HasValue property. The typed column
' accessors index Schema.Columns by position, so they depend on the order in which GetTableSchema
' adds the columns.
Imports System.Web
Imports System.Xml.Serialization
Imports SubSonic

Namespace DAL
<Serializable()> _
Partial Public Class EquipaPedagogicaActa
    Inherits ActiveRecord(Of EquipaPedagogicaActa)

#Region "Constructors"

    ''' <summary>
    ''' Gives an unsaved record with SetDefaults applied. The static Insert and Update helpers both
    ''' start from this constructor.
    ''' </summary>
    Public Sub New()
        SetSQLProps()
        InitSetDefaults()
        MarkNew()
    End Sub

    ''' <summary>
    ''' When useDatabaseDefaults is True, ForceDefaults is used instead of SetDefaults. When it is
    ''' False, no defaults are applied at all before the record is marked new.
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
    ''' Defaults are set first, so any column the load does not fill keeps its default. Calling
    ''' LoadByKey after MarkNew is not needed, because a loaded record is an existing row.
    ''' </summary>
    Public Sub New(ByVal keyID As Object)
        SetSQLProps()
        InitSetDefaults()
        LoadByKey(keyID)
    End Sub

    ''' <summary>
    ''' Loads by an arbitrary column. Passing one of the Columns fields as columnName keeps the name
    ''' in step with the schema.
    ''' </summary>
    Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
        SetSQLProps()
        InitSetDefaults()
        LoadByParam(columnName, columnValue)
    End Sub

#End Region

#Region "Schema and Query Accessor"

    ''' <summary>
    ''' Exists so that constructors and the Schema property share one entry point into the schema
    ''' build. Shared in the class, so the schema is built per type, not per instance.
    ''' </summary>
    Protected Shared Sub SetSQLProps()
        GetTableSchema()
    End Sub

    ''' <summary>
    ''' Lazily builds the schema on first access. Static members such as CreateQuery and the typed
    ''' column accessors can therefore be used before any instance exists.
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
    ''' Guarded by IsSchemaInitialized, so repeated calls from every constructor do no work after
    ''' the first build.
    ''' </summary>
    Private Shared Sub GetTableSchema()
        If Not IsSchemaInitialized Then
            'Schema declaration
            Dim schema As TableSchema.Table = New TableSchema.Table("M_EquipaPedagogicaActas", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
            schema.Columns = New TableSchema.TableColumnCollection()
            schema.SchemaName = "dbo"
            'columns

            Dim colvarPkEquipaPedagogicaActas As New TableSchema.TableColumn(schema)
            colvarPkEquipaPedagogicaActas.ColumnName = "PK_EquipaPedagogicaActas"
            colvarPkEquipaPedagogicaActas.DataType = DbType.Int32
            colvarPkEquipaPedagogicaActas.MaxLength = 0
            ' The database generates the key on insert. This is why Insert never sets
            ' Pk_EquipaPedagogicaActas and Update must.
            colvarPkEquipaPedagogicaActas.AutoIncrement = True
            colvarPkEquipaPedagogicaActas.IsNullable = False
            colvarPkEquipaPedagogicaActas.IsPrimaryKey = True
            colvarPkEquipaPedagogicaActas.IsForeignKey = False
            colvarPkEquipaPedagogicaActas.IsReadOnly = False
            schema.Columns.Add(colvarPkEquipaPedagogicaActas)

            Dim colvarFkTurma As New TableSchema.TableColumn(schema)
            colvarFkTurma.ColumnName = "FK_Turma"
            colvarFkTurma.DataType = DbType.Int32
            colvarFkTurma.MaxLength = 0
            colvarFkTurma.AutoIncrement = False
            ' Every column except the key is nullable. The property getters below turn a database
            ' null into a fallback value instead of exposing Nullable.
            colvarFkTurma.IsNullable = True
            colvarFkTurma.IsPrimaryKey = False
            colvarFkTurma.IsForeignKey = False
            colvarFkTurma.IsReadOnly = False
            schema.Columns.Add(colvarFkTurma)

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

            Dim colvarHora As New TableSchema.TableColumn(schema)
            colvarHora.ColumnName = "Hora"
            ' AnsiString maps to non-Unicode text. MaxLength 10 bounds the stored Hora string to
            ' 10 characters.
            colvarHora.DataType = DbType.AnsiString
            colvarHora.MaxLength = 10
            colvarHora.AutoIncrement = False
            colvarHora.IsNullable = True
            colvarHora.IsPrimaryKey = False
            colvarHora.IsForeignKey = False
            colvarHora.IsReadOnly = False
            schema.Columns.Add(colvarHora)

            Dim colvarFkPresidente As New TableSchema.TableColumn(schema)
            colvarFkPresidente.ColumnName = "FK_Presidente"
            colvarFkPresidente.DataType = DbType.Int32
            colvarFkPresidente.MaxLength = 0
            colvarFkPresidente.AutoIncrement = False
            colvarFkPresidente.IsNullable = True
            colvarFkPresidente.IsPrimaryKey = False
            colvarFkPresidente.IsForeignKey = False
            colvarFkPresidente.IsReadOnly = False
            schema.Columns.Add(colvarFkPresidente)

            Dim colvarFkSecretario As New TableSchema.TableColumn(schema)
            colvarFkSecretario.ColumnName = "FK_Secretario"
            colvarFkSecretario.DataType = DbType.Int32
            colvarFkSecretario.MaxLength = 0
            colvarFkSecretario.AutoIncrement = False
            colvarFkSecretario.IsNullable = True
            colvarFkSecretario.IsPrimaryKey = False
            colvarFkSecretario.IsForeignKey = False
            colvarFkSecretario.IsReadOnly = False
            schema.Columns.Add(colvarFkSecretario)

            Dim colvarActa As New TableSchema.TableColumn(schema)
            colvarActa.ColumnName = "Acta"
            colvarActa.DataType = DbType.AnsiString
            ' 2147483647 is Int32.MaxValue, meaning the Acta text is treated as unbounded rather
            ' than length-checked.
            colvarActa.MaxLength = 2147483647
            colvarActa.AutoIncrement = False
            colvarActa.IsNullable = True
            colvarActa.IsPrimaryKey = False
            colvarActa.IsForeignKey = False
            colvarActa.IsReadOnly = False
            schema.Columns.Add(colvarActa)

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

            Dim colvarActaBloqueada As New TableSchema.TableColumn(schema)
            colvarActaBloqueada.ColumnName = "ActaBloqueada"
            colvarActaBloqueada.DataType = DbType.Boolean
            colvarActaBloqueada.MaxLength = 0
            colvarActaBloqueada.AutoIncrement = False
            colvarActaBloqueada.IsNullable = True
            colvarActaBloqueada.IsPrimaryKey = False
            colvarActaBloqueada.IsForeignKey = False
            colvarActaBloqueada.IsReadOnly = False
            schema.Columns.Add(colvarActaBloqueada)

            ' Assigned before the provider registration, so the Schema property sees a non-null
            ' BaseSchema from this point and stops calling back into the build.
            BaseSchema = schema
            'add this schema to the provider
            'so we can query it later
            DataService.Providers("SubSonicProviderTelsaTra").AddSchema("M_EquipaPedagogicaActas", schema)
        End If
    End Sub

    ''' <summary>
    ''' Builds a SubSonic Query bound to this table. Going through Schema guarantees the schema is
    ''' initialised first.
    ''' </summary>
    Public Shared Function CreateQuery() As Query
        Return New Query(Schema)
    End Function

#End Region

#Region "Props"

    ''' <summary>
    ''' The key is read as a plain Integer with no null fallback, unlike the nullable columns.
    ''' </summary>
    <XmlAttribute("Pk_EquipaPedagogicaActas")> _
    Public Overloads Property Pk_EquipaPedagogicaActas() As Integer
        Get
            Return GetColumnValue(Of Integer)(Columns.Pk_EquipaPedagogicaActas)
        End Get
        Set(ByVal value As Integer)
            SetColumnValue(Columns.Pk_EquipaPedagogicaActas, value)
        End Set
    End Property

    <XmlAttribute("Fk_Turma")> _
    Public Overloads Property Fk_Turma() As Int32
        Get
            ' A null FK_Turma reads as 0, so 0 cannot be told apart from null here;
            ' Fk_TurmaHasValue makes that distinction.
            Dim result As Nullable(Of Int32) = GetColumnValue(Of Nullable(Of Int32))(Columns.Fk_Turma)
            Return (If(result.HasValue, result.Value, 0))
        End Get
        Set(ByVal value As Int32)
            SetColumnValue(Columns.Fk_Turma, value)
        End Set
    End Property

    ''' <summary>
    ''' The setter writes null when given False. When given True it writes 0 only if the column is
    ''' currently null. For example, with FK_Turma null, setting True stores 0; with FK_Turma 7,
    ''' setting True leaves 7.
    ''' </summary>
    <XmlIgnore()> _
    Public Overloads Property Fk_TurmaHasValue() As Boolean
        Get
            If GetColumnValue(Of Nullable(Of Int32))(Columns.Fk_Turma).HasValue Then
                Return True
            End If
            Return False
        End Get
        Set(ByVal value As Boolean)
            Dim result As Nullable(Of Int32) = GetColumnValue(Of Nullable(Of Int32))(Columns.Fk_Turma)
            If Not value Then
                SetColumnValue(Columns.Fk_Turma, Nothing)
            ElseIf value And Not result.HasValue Then
                SetColumnValue(Columns.Fk_Turma, 0)
            End If
        End Set
    End Property

    <XmlAttribute("Data")> _
    Public Overloads Property Data() As DateTime
        Get
            Dim result As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.Data)
            ' A null Data reads as 1 January 1900. That sentinel is the same value DataHasValue
            ' writes when switched on.
            Return (If(result.HasValue, result.Value, New DateTime(1900, 1, 1)))
        End Get
        Set(ByVal value As DateTime)
            SetColumnValue(Columns.Data, value)
        End Set
    End Property

    ''' <summary>
    ''' Distinguishes a real null from the 1900-01-01 sentinel returned by the Data getter.
    ''' </summary>
    <XmlIgnore()> _
    Public Overloads Property DataHasValue() As Boolean
        Get
            If GetColumnValue(Of Nullable(Of DateTime))(Columns.Data).HasValue Then
                Return True
            End If
            Return False
        End Get
        Set(ByVal value As Boolean)
            Dim result As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.Data)
            If Not value Then
                SetColumnValue(Columns.Data, Nothing)
            ElseIf value And Not result.HasValue Then
                ' Filling with the same sentinel the getter returns keeps reads consistent,
                ' whether the column is null or was filled here.
                SetColumnValue(Columns.Data, New DateTime(1900, 1, 1))
            End If
        End Set
    End Property

    ''' <summary>
    ''' String columns have no fallback and no HasValue companion; the value comes straight from
    ''' GetColumnValue.
    ''' </summary>
    <XmlAttribute("Hora")> _
    Public Overloads Property Hora() As String
        Get
            Return GetColumnValue(Of String)(Columns.Hora)
        End Get
        Set(ByVal value As String)
            SetColumnValue(Columns.Hora, value)
        End Set
    End Property

    <XmlAttribute("Fk_Presidente")> _
    Public Overloads Property Fk_Presidente() As Int32
        Get
            ' A null FK_Presidente reads as 0, so use Fk_PresidenteHasValue to detect null.
            Dim result As Nullable(Of Int32) = GetColumnValue(Of Nullable(Of Int32))(Columns.Fk_Presidente)
            Return (If(result.HasValue, result.Value, 0))
        End Get
        Set(ByVal value As Int32)
            SetColumnValue(Columns.Fk_Presidente, value)
        End Set
    End Property

    ''' <summary>
    ''' Same rules as Fk_TurmaHasValue: False stores null, and True stores 0 only when the column is
    ''' null.
    ''' </summary>
    <XmlIgnore()> _
    Public Overloads Property Fk_PresidenteHasValue() As Boolean
        Get
            If GetColumnValue(Of Nullable(Of Int32))(Columns.Fk_Presidente).HasValue Then
                Return True
            End If
            Return False
        End Get
        Set(ByVal value As Boolean)
            Dim result As Nullable(Of Int32) = GetColumnValue(Of Nullable(Of Int32))(Columns.Fk_Presidente)
            If Not value Then
                SetColumnValue(Columns.Fk_Presidente, Nothing)
            ElseIf value And Not result.HasValue Then
                SetColumnValue(Columns.Fk_Presidente, 0)
            End If
        End Set
    End Property

    <XmlAttribute("Fk_Secretario")> _
    Public Overloads Property Fk_Secretario() As Int32
        Get
            ' A null FK_Secretario reads as 0, so use Fk_SecretarioHasValue to detect null.
            Dim result As Nullable(Of Int32) = GetColumnValue(Of Nullable(Of Int32))(Columns.Fk_Secretario)
            Return (If(result.HasValue, result.Value, 0))
        End Get
        Set(ByVal value As Int32)
            SetColumnValue(Columns.Fk_Secretario, value)
        End Set
    End Property

    ''' <summary>
    ''' Same rules as Fk_TurmaHasValue: False stores null, and True stores 0 only when the column is
    ''' null.
    ''' </summary>
    <XmlIgnore()> _
    Public Overloads Property Fk_SecretarioHasValue() As Boolean
        Get
            If GetColumnValue(Of Nullable(Of Int32))(Columns.Fk_Secretario).HasValue Then
                Return True
            End If
            Return False
        End Get
        Set(ByVal value As Boolean)
            Dim result As Nullable(Of Int32) = GetColumnValue(Of Nullable(Of Int32))(Columns.Fk_Secretario)
            If Not value Then
                SetColumnValue(Columns.Fk_Secretario, Nothing)
            ElseIf value And Not result.HasValue Then
                SetColumnValue(Columns.Fk_Secretario, 0)
            End If
        End Set
    End Property

    <XmlAttribute("Acta")> _
    Public Overloads Property Acta() As String
        Get
            Return GetColumnValue(Of String)(Columns.Acta)
        End Get
        Set(ByVal value As String)
            SetColumnValue(Columns.Acta, value)
        End Set
    End Property

    <XmlAttribute("CreatedOn")> _
    Public Overloads Property CreatedOn() As DateTime
        Get
            ' A null CreatedOn reads as 1 January 1900, matching what CreatedOnHasValue writes
            ' when switched on.
            Dim result As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn)
            Return (If(result.HasValue, result.Value, New DateTime(1900, 1, 1)))
        End Get
        Set(ByVal value As DateTime)
            SetColumnValue(Columns.CreatedOn, value)
        End Set
    End Property

    <XmlIgnore()> _
    Public Overloads Property CreatedOnHasValue() As Boolean
        Get
            If GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn).HasValue Then
                Return True
            End If
            Return False
        End Get
        Set(ByVal value As Boolean)
            Dim result As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn)
            If Not value Then
                SetColumnValue(Columns.CreatedOn, Nothing)
            ElseIf value And Not result.HasValue Then
                SetColumnValue(Columns.CreatedOn, New DateTime(1900, 1, 1))
            End If
        End Set
    End Property

    <XmlAttribute("CreatedBy")> _
    Public Overloads Property CreatedBy() As String
        Get
            Return GetColumnValue(Of String)(Columns.CreatedBy)
        End Get
        Set(ByVal value As String)
            SetColumnValue(Columns.CreatedBy, value)
        End Set
    End Property

    <XmlAttribute("ModifiedOn")> _
    Public Overloads Property ModifiedOn() As DateTime
        Get
            ' A null ModifiedOn reads as 1 January 1900, matching what ModifiedOnHasValue writes
            ' when switched on.
            Dim result As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn)
            Return (If(result.HasValue, result.Value, New DateTime(1900, 1, 1)))
        End Get
        Set(ByVal value As DateTime)
            SetColumnValue(Columns.ModifiedOn, value)
        End Set
    End Property

    <XmlIgnore()> _
    Public Overloads Property ModifiedOnHasValue() As Boolean
        Get
            If GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn).HasValue Then
                Return True
            End If
            Return False
        End Get
        Set(ByVal value As Boolean)
            Dim result As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn)
            If Not value Then
                SetColumnValue(Columns.ModifiedOn, Nothing)
            ElseIf value And Not result.HasValue Then
                SetColumnValue(Columns.ModifiedOn, New DateTime(1900, 1, 1))
            End If
        End Set
    End Property

    <XmlAttribute("ModifiedBy")> _
    Public Overloads Property ModifiedBy() As String
        Get
            Return GetColumnValue(Of String)(Columns.ModifiedBy)
        End Get
        Set(ByVal value As String)
            SetColumnValue(Columns.ModifiedBy, value)
        End Set
    End Property

    <XmlAttribute("ActaBloqueada")> _
    Public Overloads Property ActaBloqueada() As Boolean
        Get
            ' A null ActaBloqueada reads as False, so a null and a stored False look the same;
            ' ActaBloqueadaHasValue tells them apart.
            Dim result As Nullable(Of Boolean) = GetColumnValue(Of Nullable(Of Boolean))(Columns.ActaBloqueada)
            Return (If(result.HasValue, result.Value, False))
        End Get
        Set(ByVal value As Boolean)
            SetColumnValue(Columns.ActaBloqueada, value)
        End Set
    End Property

    <XmlIgnore()> _
    Public Overloads Property ActaBloqueadaHasValue() As Boolean
        Get
            If GetColumnValue(Of Nullable(Of Boolean))(Columns.ActaBloqueada).HasValue Then
                Return True
            End If
            Return False
        End Get
        Set(ByVal value As Boolean)
            ' False stores null. True stores False only when the column is null, so an existing
            ' True is kept.
            Dim result As Nullable(Of Boolean) = GetColumnValue(Of Nullable(Of Boolean))(Columns.ActaBloqueada)
            If Not value Then
                SetColumnValue(Columns.ActaBloqueada, Nothing)
            ElseIf value And Not result.HasValue Then
                SetColumnValue(Columns.ActaBloqueada, False)
            End If
        End Set
    End Property


#End Region

#Region "Typed Columns"

    ''' <summary>
    ''' Each index below must match the order of the Add calls in GetTableSchema: 0 is the key, 1
    ''' FK_Turma, and so on through 11 ActaBloqueada. Inserting a column anywhere but the end shifts
    ''' every later accessor.
    ''' </summary>
    Public Shared ReadOnly Property Pk_EquipaPedagogicaActasColumn() As TableSchema.TableColumn
        Get
            ' Going through Schema rather than BaseSchema triggers the lazy build if nothing has
            ' touched the class yet.
            Return Schema.Columns(0)
        End Get
    End Property

    Public Shared ReadOnly Property Fk_TurmaColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(1)
        End Get
    End Property

    Public Shared ReadOnly Property DataColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(2)
        End Get
    End Property

    Public Shared ReadOnly Property HoraColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(3)
        End Get
    End Property

    Public Shared ReadOnly Property Fk_PresidenteColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(4)
        End Get
    End Property

    Public Shared ReadOnly Property Fk_SecretarioColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(5)
        End Get
    End Property

    Public Shared ReadOnly Property ActaColumn() As TableSchema.TableColumn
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

    Public Shared ReadOnly Property ActaBloqueadaColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(11)
        End Get
    End Property

#End Region

#Region "Columns Struct"

    ''' <summary>
    ''' Holds the column-name strings used as keys by every property accessor and by LoadByParam.
    ''' Each must equal the ColumnName given in GetTableSchema, including case, such as "FK_Turma"
    ''' behind the Fk_Turma property.
    ''' </summary>
    Public Structure Columns
        Dim x As Integer
        ''' <summary>
        ''' The key column name, written with the "PK_" casing used in the schema rather than the
        ''' property's casing.
        ''' </summary>
        Public Shared Pk_EquipaPedagogicaActas As String = "PK_EquipaPedagogicaActas"
        Public Shared Fk_Turma As String = "FK_Turma"
        Public Shared Data As String = "Data"
        Public Shared Hora As String = "Hora"
        Public Shared Fk_Presidente As String = "FK_Presidente"
        Public Shared Fk_Secretario As String = "FK_Secretario"
        Public Shared Acta As String = "Acta"
        Public Shared CreatedOn As String = "CreatedOn"
        Public Shared CreatedBy As String = "CreatedBy"
        Public Shared ModifiedOn As String = "ModifiedOn"
        Public Shared ModifiedBy As String = "ModifiedBy"
        Public Shared ActaBloqueada As String = "ActaBloqueada"

    End Structure

#End Region

End Class
End Namespace
