' Maps rows of the dbo.D_GamaIPs table to objects through SubSonic's ActiveRecord base. A shared
' schema describing ten columns is built once and registered with the SubSonicProviderTelsaTra
' provider, and every constructor, query and typed-column accessor reaches it through Schema or
' SetSQLProps. Each instance property reads and writes its column by its database name, taken from
' the Columns structure, through GetColumnValue and SetColumnValue. Nullable integer, boolean and
' date columns are exposed as plain values that fall back to 0, False or 1 January 1900, each
' paired with a HasValue property that reports or sets whether the column is null. The shared
' Insert and Update methods fill a fresh instance from their arguments and save it under the
' current identity name.
Imports SubSonic
Imports System.Xml.Serialization

Namespace DAL
''' <summary>
''' This is an ActiveRecord class which wraps the D_GamaIPs table.
''' </summary>
<Serializable()> _
Public Class GamaIP
    Inherits ActiveRecord(Of GamaIP)
#Region ".ctors and Default Settings"
    ''' <summary>
    ''' Builds a new unsaved record in a set order: the schema first so column lookups work, then
    ''' the base defaults, then MarkNew so the record is flagged as new for a later Save.
    ''' </summary>
    Sub New()
        SetSQLProps()
        InitSetDefaults()
        MarkNew()
    End Sub
    ''' <summary>
    ''' Unlike the parameterless constructor, SetDefaults is never run here. When
    ''' useDatabaseDefaults is True, ForceDefaults is applied instead, and when it is False no
    ''' defaults are set at all.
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
    ''' Loads an existing row by its primary key value; this constructor does not call MarkNew, so
    ''' the record's state after the call comes from LoadByKey.
    ''' </summary>
    Public Sub New(keyID As Object)
        SetSQLProps()
        InitSetDefaults()
        LoadByKey(keyID)
    End Sub

    ''' <summary>
    ''' Loads by matching a single column, given by its database name such as a Columns field,
    ''' against columnValue.
    ''' </summary>
    Public Sub New(columnName As String, columnValue As Object)
        SetSQLProps()
        InitSetDefaults()
        LoadByParam(columnName, columnValue)
    End Sub

    ''' <summary>
    ''' Shared so that the Schema property and CreateQuery can reach the schema before any instance
    ''' exists.
    ''' </summary>
    Protected Shared Sub SetSQLProps()
        GetTableSchema()
    End Sub

#End Region

#Region "Schema and Query Accessor"
    ''' <summary>
    ''' Lazy entry point to the table description: the first read builds it through SetSQLProps, and
    ''' later reads return the cached BaseSchema.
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
    ''' Does nothing when IsSchemaInitialized is already true, so the calls made by every
    ''' constructor do not rebuild the column list or register the table again.
    ''' </summary>
    Private Shared Sub GetTableSchema()
        If Not IsSchemaInitialized Then
            'Schema declaration
            Dim schemaTable As New TableSchema.Table("D_GamaIPs", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
            schemaTable.Columns = New TableSchema.TableColumnCollection()
            schemaTable.SchemaName = "dbo"
            'columns
            Dim colvarPk_GamaIP As New TableSchema.TableColumn(schemaTable)
            colvarPk_GamaIP.ColumnName = "PK_GamaIP"
            colvarPk_GamaIP.DataType = DbType.Int32
            colvarPk_GamaIP.MaxLength = 0
            ' Auto-increment key: Insert never sets it, so the database supplies it, while Update
            ' needs it to pick the row to change.
            colvarPk_GamaIP.AutoIncrement = True
            colvarPk_GamaIP.IsNullable = False
            colvarPk_GamaIP.IsPrimaryKey = True
            colvarPk_GamaIP.IsForeignKey = False
            colvarPk_GamaIP.IsReadOnly = False
            schemaTable.Columns.Add(colvarPk_GamaIP)

            Dim colvarFk_Escola As New TableSchema.TableColumn(schemaTable)
            colvarFk_Escola.ColumnName = "FK_Escola"
            colvarFk_Escola.DataType = DbType.Int32
            colvarFk_Escola.MaxLength = 0
            colvarFk_Escola.AutoIncrement = False
            colvarFk_Escola.IsNullable = True
            colvarFk_Escola.IsPrimaryKey = False
            colvarFk_Escola.IsForeignKey = False
            colvarFk_Escola.IsReadOnly = False
            schemaTable.Columns.Add(colvarFk_Escola)

            Dim colvarIPParte_I_Ii_Iii As New TableSchema.TableColumn(schemaTable)
            ' The database name uses upper-case numerals while the property is spelled
            ' IPParte_I_Ii_Iii. Lookups go by this string, so the matching field in Columns must
            ' keep exactly this spelling.
            colvarIPParte_I_Ii_Iii.ColumnName = "IPParte_I_II_III"
            colvarIPParte_I_Ii_Iii.DataType = DbType.AnsiString
            ' AnsiString with a 50 character limit, the same limit used for CreatedBy and
            ' ModifiedBy.
            colvarIPParte_I_Ii_Iii.MaxLength = 50
            colvarIPParte_I_Ii_Iii.AutoIncrement = False
            colvarIPParte_I_Ii_Iii.IsNullable = True
            colvarIPParte_I_Ii_Iii.IsPrimaryKey = False
            colvarIPParte_I_Ii_Iii.IsForeignKey = False
            colvarIPParte_I_Ii_Iii.IsReadOnly = False
            schemaTable.Columns.Add(colvarIPParte_I_Ii_Iii)

            Dim colvarIPParte_Iv_Inicio As New TableSchema.TableColumn(schemaTable)
            colvarIPParte_Iv_Inicio.ColumnName = "IPParte_IV_Inicio"
            colvarIPParte_Iv_Inicio.DataType = DbType.Int32
            colvarIPParte_Iv_Inicio.MaxLength = 0
            colvarIPParte_Iv_Inicio.AutoIncrement = False
            colvarIPParte_Iv_Inicio.IsNullable = True
            colvarIPParte_Iv_Inicio.IsPrimaryKey = False
            colvarIPParte_Iv_Inicio.IsForeignKey = False
            colvarIPParte_Iv_Inicio.IsReadOnly = False
            schemaTable.Columns.Add(colvarIPParte_Iv_Inicio)

            Dim colvarIPParte_Iv_Fim As New TableSchema.TableColumn(schemaTable)
            colvarIPParte_Iv_Fim.ColumnName = "IPParte_IV_Fim"
            colvarIPParte_Iv_Fim.DataType = DbType.Int32
            colvarIPParte_Iv_Fim.MaxLength = 0
            colvarIPParte_Iv_Fim.AutoIncrement = False
            colvarIPParte_Iv_Fim.IsNullable = True
            colvarIPParte_Iv_Fim.IsPrimaryKey = False
            colvarIPParte_Iv_Fim.IsForeignKey = False
            colvarIPParte_Iv_Fim.IsReadOnly = False
            schemaTable.Columns.Add(colvarIPParte_Iv_Fim)

            Dim colvarIPFixo As New TableSchema.TableColumn(schemaTable)
            colvarIPFixo.ColumnName = "IPFixo"
            colvarIPFixo.DataType = DbType.Boolean
            colvarIPFixo.MaxLength = 0
            colvarIPFixo.AutoIncrement = False
            colvarIPFixo.IsNullable = True
            colvarIPFixo.IsPrimaryKey = False
            colvarIPFixo.IsForeignKey = False
            colvarIPFixo.IsReadOnly = False
            schemaTable.Columns.Add(colvarIPFixo)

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

            ' BaseSchema is assigned here, so from this point on the Schema property sees a
            ' non-null value and stops calling SetSQLProps.
            BaseSchema = schemaTable
            'add this schema to the provider
            'so we can query it later
            DataService.Providers("SubSonicProviderTelsaTra").AddSchema("D_GamaIPs", schemaTable)
        End If
    End Sub

    ''' <summary>
    ''' Starts a SubSonic query over this table using the lazily built schema, so it can be called
    ''' before any GamaIP is constructed.
    ''' </summary>
    Public Shared Function CreateQuery() As Query
        Return New Query(Schema)
    End Function

#End Region

#Region "Props"

    ''' <summary>
    ''' Setting the key by hand matters only for Update, which needs it to identify the existing
    ''' row.
    ''' </summary>
    <XmlAttribute("Pk_GamaIP")> _
    Public Property Pk_GamaIP As Integer
        Get
            Return Me.GetColumnValue(Of Integer)(Columns.Pk_GamaIP)
        End Get
        Set(value As Integer)
            SetColumnValue(Columns.Pk_GamaIP, value)
        End Set
    End Property

    <XmlAttribute("Fk_Escola")> _
    Public Property Fk_Escola As Integer
        Get
            ' The column is nullable and a null comes back as 0. A stored 0 and a missing value
            ' therefore read the same here, and only Fk_EscolaHasValue tells them apart.
            Dim varFk_Escola As Nullable(Of Integer) = Me.GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Escola)
            Return If(varFk_Escola Is Nothing, 0, varFk_Escola)
        End Get
        Set(value As Integer)
            SetColumnValue(Columns.Fk_Escola, value)
        End Set
    End Property

    <XmlIgnore()> _
    Public Property Fk_EscolaHasValue As Boolean
        Get
            ' True whenever the underlying column is not null, whatever value the Fk_Escola
            ' property returns.
            Return (Not Me.GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Escola) Is Nothing)
        End Get
        Set(value As Boolean)
            Dim varFk_Escola As Nullable(Of Integer) = Me.GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Escola)
            ' Setting False writes null. Setting True writes 0 only when the column is currently
            ' null, so a stored value such as 7 stays 7 instead of being reset.
            If Not value Then
                SetColumnValue(Columns.Fk_Escola, Nothing)
            ElseIf value And varFk_Escola Is Nothing Then
                SetColumnValue(Columns.Fk_Escola, 0)
            End If
        End Set
    End Property

    <XmlAttribute("IPParte_I_Ii_Iii")> _
    Public Property IPParte_I_Ii_Iii As String
        Get
            ' Unlike the numeric properties, no fallback is substituted; the value from
            ' GetColumnValue is returned as it is.
            Return Me.GetColumnValue(Of String)(Columns.IPParte_I_Ii_Iii)
        End Get
        Set(value As String)
            SetColumnValue(Columns.IPParte_I_Ii_Iii, value)
        End Set
    End Property

    <XmlAttribute("IPParte_Iv_Inicio")> _
    Public Property IPParte_Iv_Inicio As Integer
        Get
            Dim varIPParte_Iv_Inicio As Nullable(Of Integer) = Me.GetColumnValue(Of Nullable(Of Integer))(Columns.IPParte_Iv_Inicio)
            ' Same null-to-0 rule as Fk_Escola; use IPParte_Iv_InicioHasValue to tell a stored 0
            ' from a null.
            Return If(varIPParte_Iv_Inicio Is Nothing, 0, varIPParte_Iv_Inicio)
        End Get
        Set(value As Integer)
            SetColumnValue(Columns.IPParte_Iv_Inicio, value)
        End Set
    End Property

    <XmlIgnore()> _
    Public Property IPParte_Iv_InicioHasValue As Boolean
        Get
            Return (Not Me.GetColumnValue(Of Nullable(Of Integer))(Columns.IPParte_Iv_Inicio) Is Nothing)
        End Get
        Set(value As Boolean)
            Dim varIPParte_Iv_Inicio As Nullable(Of Integer) = Me.GetColumnValue(Of Nullable(Of Integer))(Columns.IPParte_Iv_Inicio)
            ' Same rule as Fk_EscolaHasValue: False clears the column to null, and True fills in 0
            ' only when the column is null.
            If Not value Then
                SetColumnValue(Columns.IPParte_Iv_Inicio, Nothing)
            ElseIf value And varIPParte_Iv_Inicio Is Nothing Then
                SetColumnValue(Columns.IPParte_Iv_Inicio, 0)
            End If
        End Set
    End Property

    <XmlAttribute("IPParte_Iv_Fim")> _
    Public Property IPParte_Iv_Fim As Integer
        Get
            Dim varIPParte_Iv_Fim As Nullable(Of Integer) = Me.GetColumnValue(Of Nullable(Of Integer))(Columns.IPParte_Iv_Fim)
            ' A null reads as 0, just like IPParte_Iv_Inicio, so a range end of 0 cannot be told
            ' from a missing one without IPParte_Iv_FimHasValue.
            Return If(varIPParte_Iv_Fim Is Nothing, 0, varIPParte_Iv_Fim)
        End Get
        Set(value As Integer)
            SetColumnValue(Columns.IPParte_Iv_Fim, value)
        End Set
    End Property

    <XmlIgnore()> _
    Public Property IPParte_Iv_FimHasValue As Boolean
        Get
            Return (Not Me.GetColumnValue(Of Nullable(Of Integer))(Columns.IPParte_Iv_Fim) Is Nothing)
        End Get
        Set(value As Boolean)
            Dim varIPParte_Iv_Fim As Nullable(Of Integer) = Me.GetColumnValue(Of Nullable(Of Integer))(Columns.IPParte_Iv_Fim)
            If Not value Then
                SetColumnValue(Columns.IPParte_Iv_Fim, Nothing)
            ElseIf value And varIPParte_Iv_Fim Is Nothing Then
                SetColumnValue(Columns.IPParte_Iv_Fim, 0)
            End If
        End Set
    End Property

    <XmlAttribute("IPFixo")> _
    Public Property IPFixo As Boolean
        Get
            Dim varIPFixo As Nullable(Of Boolean) = Me.GetColumnValue(Of Nullable(Of Boolean))(Columns.IPFixo)
            ' A null reads as False, so IPFixoHasValue is needed to tell a stored False from no
            ' value.
            Return If(varIPFixo Is Nothing, False, varIPFixo)
        End Get
        Set(value As Boolean)
            SetColumnValue(Columns.IPFixo, value)
        End Set
    End Property

    <XmlIgnore()> _
    Public Property IPFixoHasValue As Boolean
        Get
            Return (Not Me.GetColumnValue(Of Nullable(Of Boolean))(Columns.IPFixo) Is Nothing)
        End Get
        Set(value As Boolean)
            Dim varIPFixo As Nullable(Of Boolean) = Me.GetColumnValue(Of Nullable(Of Boolean))(Columns.IPFixo)
            ' Setting True on a null column stores False, the value the getter already reported,
            ' so IPFixo reads the same afterwards but the column is no longer null.
            If Not value Then
                SetColumnValue(Columns.IPFixo, Nothing)
            ElseIf value And varIPFixo Is Nothing Then
                SetColumnValue(Columns.IPFixo, False)
            End If
        End Set
    End Property

    <XmlAttribute("CreatedOn")> _
    Public Property CreatedOn As DateTime
        Get
            Dim varCreatedOn As Nullable(Of DateTime) = Me.GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn)
            ' A null reads as 1 January 1900, the same date that CreatedOnHasValue = True writes,
            ' so this property alone cannot tell a stored 1900-01-01 from a null.
            Return If(varCreatedOn Is Nothing, New DateTime(1900, 1, 1), varCreatedOn)
        End Get
        Set(value As DateTime)
            SetColumnValue(Columns.CreatedOn, value)
        End Set
    End Property

    <XmlIgnore()> _
    Public Property CreatedOnHasValue As Boolean
        Get
            Return (Not Me.GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn) Is Nothing)
        End Get
        Set(value As Boolean)
            Dim varCreatedOn As Nullable(Of DateTime) = Me.GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn)
            ' False clears the date to null; True stores 1 January 1900 only when the column is
            ' null and keeps any existing date.
            If Not value Then
                SetColumnValue(Columns.CreatedOn, Nothing)
            ElseIf value And varCreatedOn Is Nothing Then
                SetColumnValue(Columns.CreatedOn, New DateTime(1900, 1, 1))
            End If
        End Set
    End Property

    <XmlAttribute("CreatedBy")> _
    Public Property CreatedBy As String
        Get
            Return Me.GetColumnValue(Of String)(Columns.CreatedBy)
        End Get
        Set(value As String)
            SetColumnValue(Columns.CreatedBy, value)
        End Set
    End Property

    <XmlAttribute("ModifiedOn")> _
    Public Property ModifiedOn As DateTime
        Get
            Dim varModifiedOn As Nullable(Of DateTime) = Me.GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn)
            ' Same 1 January 1900 fallback as CreatedOn; check ModifiedOnHasValue to know whether
            ' a date was really stored.
            Return If(varModifiedOn Is Nothing, New DateTime(1900, 1, 1), varModifiedOn)
        End Get
        Set(value As DateTime)
            SetColumnValue(Columns.ModifiedOn, value)
        End Set
    End Property

    <XmlIgnore()> _
    Public Property ModifiedOnHasValue As Boolean
        Get
            Return (Not Me.GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn) Is Nothing)
        End Get
        Set(value As Boolean)
            Dim varModifiedOn As Nullable(Of DateTime) = Me.GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn)
            ' Same rule as CreatedOnHasValue, applied to ModifiedOn.
            If Not value Then
                SetColumnValue(Columns.ModifiedOn, Nothing)
            ElseIf value And varModifiedOn Is Nothing Then
                SetColumnValue(Columns.ModifiedOn, New DateTime(1900, 1, 1))
            End If
        End Set
    End Property

    <XmlAttribute("ModifiedBy")> _
    Public Property ModifiedBy As String
        Get
            Return Me.GetColumnValue(Of String)(Columns.ModifiedBy)
        End Get
        Set(value As String)
            SetColumnValue(Columns.ModifiedBy, value)
        End Set
    End Property
#End Region

#Region "Shared Finders"

#End Region

#Region "Shared Insert, Update, Delete"

    ''' <summary>
    ''' Builds the record through the parameterless constructor, so it starts with defaults and
    ''' marked as new. Every column except PK_GamaIP is then copied from the arguments, and the key
    ''' is left to the database. Nullable columns always receive the plain value given, so this
    ''' method never stores null: passing 0 for Fk_Escola stores 0.
    ''' </summary>
    Public Shared Sub Insert(varFk_Escola As Integer, varIPParte_I_Ii_Iii As String, varIPParte_Iv_Inicio As Integer, varIPParte_Iv_Fim As Integer, varIPFixo As Boolean, varCreatedOn As DateTime, varCreatedBy As String, varModifiedOn As DateTime, varModifiedBy As String)
        Dim item As New GamaIP()

        item.Fk_Escola = varFk_Escola
        item.IPParte_I_Ii_Iii = varIPParte_I_Ii_Iii
        item.IPParte_Iv_Inicio = varIPParte_Iv_Inicio
        item.IPParte_Iv_Fim = varIPParte_Iv_Fim
        item.IPFixo = varIPFixo
        item.CreatedOn = varCreatedOn
        item.CreatedBy = varCreatedBy
        item.ModifiedOn = varModifiedOn
        item.ModifiedBy = varModifiedBy

        ' Outside a web request HttpContext.Current is Nothing, so the thread's current principal
        ' supplies the name passed to Save instead.
        If System.Web.HttpContext.Current IsNot Nothing Then
            item.Save(System.Web.HttpContext.Current.User.Identity.Name)
        Else
            item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
        End If
    End Sub

    ''' <summary>
    ''' Overwrites the row identified by varPk_GamaIP without loading it first. All ten columns are
    ''' set from the arguments, so a column cannot be left at its stored value; pass the current
    ''' value to keep it.
    ''' </summary>
    Public Shared Sub Update(varPk_GamaIP As Integer, varFk_Escola As Integer, varIPParte_I_Ii_Iii As String, varIPParte_Iv_Inicio As Integer, varIPParte_Iv_Fim As Integer, varIPFixo As Boolean, varCreatedOn As DateTime, varCreatedBy As String, varModifiedOn As DateTime, varModifiedBy As String)
        Dim item As New GamaIP()

        item.Pk_GamaIP = varPk_GamaIP
        item.Fk_Escola = varFk_Escola
        item.IPParte_I_Ii_Iii = varIPParte_I_Ii_Iii
        item.IPParte_Iv_Inicio = varIPParte_Iv_Inicio
        item.IPParte_Iv_Fim = varIPParte_Iv_Fim
        item.IPFixo = varIPFixo
        item.CreatedOn = varCreatedOn
        item.CreatedBy = varCreatedBy
        item.ModifiedOn = varModifiedOn
        item.ModifiedBy = varModifiedBy

        ' The parameterless constructor marked the item as new. Clearing IsNew makes Save treat it
        ' as an existing row and update it rather than insert a new one.
        item.IsNew = False

        If System.Web.HttpContext.Current IsNot Nothing Then
            item.Save(System.Web.HttpContext.Current.User.Identity.Name)
        Else
            item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
        End If
    End Sub

#End Region

#Region "Typed Columns"

    ''' <summary>
    ''' Positional lookup: index 0 is the first column added in GetTableSchema.
    ''' </summary>
    Public Shared ReadOnly Property Pk_GamaIPColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(0)
        End Get
    End Property

    Public Shared ReadOnly Property Fk_EscolaColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(1)
        End Get
    End Property

    Public Shared ReadOnly Property IPParte_I_Ii_IiiColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(2)
        End Get
    End Property

    Public Shared ReadOnly Property IPParte_Iv_InicioColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(3)
        End Get
    End Property

    Public Shared ReadOnly Property IPParte_Iv_FimColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(4)
        End Get
    End Property

    Public Shared ReadOnly Property IPFixoColumn() As TableSchema.TableColumn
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
            ' Index 9 relies on ModifiedBy staying the tenth and last column added in
            ' GetTableSchema.
            Return Schema.Columns(9)
        End Get
    End Property

#End Region

#Region "Columns Struct"
    ''' <summary>
    ''' Holds the database column names used by every property getter and setter and by the typed
    ''' column lookups.
    ''' </summary>
    Public Structure Columns

        ''' <summary>
        ''' A Visual Basic structure must declare at least one instance member, and every other
        ''' field here is Shared.
        ''' </summary>
        Dim x as integer
        Public Shared Pk_GamaIP As String = "PK_GamaIP"
        Public Shared Fk_Escola As String = "FK_Escola"
        Public Shared IPParte_I_Ii_Iii As String = "IPParte_I_II_III"
        Public Shared IPParte_Iv_Inicio As String = "IPParte_IV_Inicio"
        Public Shared IPParte_Iv_Fim As String = "IPParte_IV_Fim"
        Public Shared IPFixo As String = "IPFixo"
        Public Shared CreatedOn As String = "CreatedOn"
        Public Shared CreatedBy As String = "CreatedBy"
        Public Shared ModifiedOn As String = "ModifiedOn"
        Public Shared ModifiedBy As String = "ModifiedBy"

    End Structure

#End Region

End Class
End Namespace
