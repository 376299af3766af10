' Maps the D_PenaDisciplinar table of the "SubSonicProviderTelsaTra" provider onto an
' ActiveRecord. A shared schema, built on first use, lists eight columns. The typed properties
' read and write row values by column name, and the shared Insert and Update helpers fill a fresh
' instance and save it under the current user's name. Constructors and the Schema property both
' route through SetSQLProps, so the column list is built and registered with the provider before
' any load, query or save. Nullable integer and date columns appear as plain values with
' fallbacks, paired with HasValue flags that report or force NULL.
Imports System
Imports System.Data
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports SubSonic
Imports SubSonic.Utilities


Namespace DAL
''' <summary>
''' ActiveRecord over the dbo.D_PenaDisciplinar table, reached through the
''' SubSonicProviderTelsaTra provider. The nullable Integer and DateTime columns are
''' exposed as plain values plus a matching HasValue flag.
''' </summary>
<Serializable()> _
Public Class PenaDisciplinar
    Inherits ActiveRecord(Of PenaDisciplinar)
#Region ".ctors and Default Settings"

    ''' <summary>
    ''' Builds an unsaved record. The schema is prepared first, then the code-side defaults from
    ''' SetDefaults are applied, and MarkNew flags the record so a later Save inserts a row.
    ''' </summary>
    Public Sub New()
        SetSQLProps()
        InitSetDefaults()
        MarkNew()
    End Sub
    
    ''' <summary>
    ''' An alternative new-record constructor that never calls SetDefaults. Passing True calls
    ''' ForceDefaults instead; passing False leaves the columns as the base class starts them.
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
    ''' Loads an existing row by its PK_PenaDisciplinar value, and unlike the new-record
    ''' constructors it does not call MarkNew. Defaults are applied before loading, so the loaded
    ''' values overwrite them.
    ''' </summary>
    Public Sub New(ByVal keyID As Object)
        SetSQLProps()
        InitSetDefaults()
        LoadByKey(keyID)
    End Sub

    ''' <summary>
    ''' Loads by any one column; columnName should be one of the Columns strings, for example
    ''' Columns.Codigo, so that it names a column in the schema.
    ''' </summary>
    Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
        SetSQLProps()
        InitSetDefaults()
        LoadByParam(columnName, columnValue)
    End Sub

    ''' <summary>
    ''' The shared step that every constructor, and Schema on first use, relies on to make sure the
    ''' table definition exists.
    ''' </summary>
    Protected Shared Sub SetSQLProps()
        GetTableSchema()
    End Sub

#End Region


    Public Shared ReadOnly Property Schema() As TableSchema.Table
        Get
            ' Builds the definition lazily, so Schema, CreateQuery and the typed column properties
            ' work even before any instance has been constructed.
            If BaseSchema Is Nothing Then
                SetSQLProps()
            End If
            Return BaseSchema
        End Get
    End Property

    Private Shared Sub GetTableSchema()
        ' The guard makes the build run once; later calls reuse the definition already stored in
        ' BaseSchema.
        If Not IsSchemaInitialized Then
            'Schema declaration
            Dim schema As New TableSchema.Table("D_PenaDisciplinar", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
            schema.Columns = New TableSchema.TableColumnCollection()
            schema.SchemaName = "dbo"
            'columns

            Dim colvarPk_PenaDisciplinar As New TableSchema.TableColumn(schema)
            colvarPk_PenaDisciplinar.ColumnName = "PK_PenaDisciplinar"
            colvarPk_PenaDisciplinar.DataType = DbType.Int32
            colvarPk_PenaDisciplinar.MaxLength = 0
            ' Because the key is marked AutoIncrement, Insert leaves it unset, while Update must
            ' be given it to say which row to write.
            colvarPk_PenaDisciplinar.AutoIncrement = True
            colvarPk_PenaDisciplinar.IsNullable = False
            colvarPk_PenaDisciplinar.IsPrimaryKey = True
            colvarPk_PenaDisciplinar.IsForeignKey = False
            colvarPk_PenaDisciplinar.IsReadOnly = False
            ' Columns are added in a fixed order, and the typed column properties at the end of
            ' the class read them back by position: index 0 is this key, 3 is FK_Escola and 7 is
            ' ModifiedBy. Reordering these Add calls or inserting a new one shifts those indexes.
            schema.Columns.Add(colvarPk_PenaDisciplinar)

            Dim colvarCodigo As New TableSchema.TableColumn(schema)
            colvarCodigo.ColumnName = "Codigo"
            ' AnsiString with MaxLength 50 declares a non-Unicode text column of at most 50
            ' characters; Descricao below allows 255.
            colvarCodigo.DataType = DbType.AnsiString
            colvarCodigo.MaxLength = 50
            colvarCodigo.AutoIncrement = False
            colvarCodigo.IsNullable = True
            colvarCodigo.IsPrimaryKey = False
            colvarCodigo.IsForeignKey = False
            colvarCodigo.IsReadOnly = False
            schema.Columns.Add(colvarCodigo)

            Dim colvarDescricao As New TableSchema.TableColumn(schema)
            colvarDescricao.ColumnName = "Descricao"
            colvarDescricao.DataType = DbType.AnsiString
            colvarDescricao.MaxLength = 255
            colvarDescricao.AutoIncrement = False
            colvarDescricao.IsNullable = True
            colvarDescricao.IsPrimaryKey = False
            colvarDescricao.IsForeignKey = False
            colvarDescricao.IsReadOnly = False
            schema.Columns.Add(colvarDescricao)

            Dim colvarFk_Escola As New TableSchema.TableColumn(schema)
            colvarFk_Escola.ColumnName = "FK_Escola"
            colvarFk_Escola.DataType = DbType.Int32
            colvarFk_Escola.MaxLength = 0
            colvarFk_Escola.AutoIncrement = False
            ' FK_Escola accepts NULL, but the Fk_Escola property turns NULL into 0, so
            ' Fk_EscolaHasValue is the way to see the difference.
            colvarFk_Escola.IsNullable = True
            colvarFk_Escola.IsPrimaryKey = False
            colvarFk_Escola.IsForeignKey = False
            colvarFk_Escola.IsReadOnly = False
            schema.Columns.Add(colvarFk_Escola)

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

            ' Stored as the shared BaseSchema and then registered with the provider under the
            ' table name, so that provider-side queries can resolve "D_PenaDisciplinar".
            BaseSchema = schema
            'add this schema to the provider
            'so we can query it later
            DataService.Providers("SubSonicProviderTelsaTra").AddSchema("D_PenaDisciplinar", schema)
        End If
    End Sub

    ''' <summary>
    ''' Starts a SubSonic Query on this table; it goes through Schema, so the definition is built
    ''' first if needed.
    ''' </summary>
    Public Shared Function CreateQuery() As Query
        Return New Query(Schema)
    End Function

#Region "Props"

    <XmlAttribute("Pk_PenaDisciplinar")> _
    Public Property Pk_PenaDisciplinar() As Integer
        Get
            Return GetColumnValue(Of Integer)(PenaDisciplinar.Columns.Pk_PenaDisciplinar)
        End Get
        Set(ByVal value As Integer)
            SetColumnValue(PenaDisciplinar.Columns.Pk_PenaDisciplinar, value)
        End Set
    End Property

    <XmlAttribute("Codigo")> _
    Public Property Codigo() As String
        Get
            Return GetColumnValue(Of String)(PenaDisciplinar.Columns.Codigo)
        End Get
        Set(ByVal value As String)
            SetColumnValue(PenaDisciplinar.Columns.Codigo, value)
        End Set
    End Property

    <XmlAttribute("Descricao")> _
    Public Property Descricao() As String
        Get
            Return GetColumnValue(Of String)(PenaDisciplinar.Columns.Descricao)
        End Get
        Set(ByVal value As String)
            SetColumnValue(PenaDisciplinar.Columns.Descricao, value)
        End Set
    End Property

    <XmlAttribute("Fk_Escola")> _
    Public Property Fk_Escola() As Integer
        Get
            Dim resultValue As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(PenaDisciplinar.Columns.Fk_Escola)
            ' NULL is returned as 0, because CType(Nothing, Integer) is 0, so a caller cannot tell
            ' NULL from a stored 0 without Fk_EscolaHasValue.
            Return If(resultValue Is Nothing, CType(Nothing, Integer), resultValue.Value)
        End Get
        Set(ByVal value As Integer)
            SetColumnValue(PenaDisciplinar.Columns.Fk_Escola, value)
        End Set
    End Property

    <XmlIgnore()> _
    Public Property Fk_EscolaHasValue() As Boolean
        Get
            ' Reads the raw nullable value rather than the Fk_Escola property, because that
            ' property never yields Nothing.
            Return GetColumnValue(Of Nullable(Of Integer))(PenaDisciplinar.Columns.Fk_Escola) IsNot Nothing
        End Get
        Set(ByVal value As Boolean)
            Dim resultValue As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(PenaDisciplinar.Columns.Fk_Escola)
            ' False writes NULL. True on a NULL column writes 0, and True on a column that already
            ' has a value leaves it alone. For example, NULL set True becomes 0, 12 set True stays
            ' 12, and 12 set False becomes NULL.
            If Not value Then
                SetColumnValue(PenaDisciplinar.Columns.Fk_Escola, Nothing)
            ElseIf value And Not resultValue.HasValue Then
                SetColumnValue(PenaDisciplinar.Columns.Fk_Escola, CType(Nothing, Integer))
            End If
        End Set
    End Property

    <XmlAttribute("CreatedOn")> _
    Public Property CreatedOn() As DateTime
        Get
            Dim resultValue As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(PenaDisciplinar.Columns.CreatedOn)
            ' NULL is returned as 1 January 1900, not DateTime.MinValue; CreatedOnHasValue tells a
            ' real value from this fallback.
            Return If(resultValue Is Nothing, New DateTime(1900, 1, 1), resultValue.Value)
        End Get
        Set(ByVal value As DateTime)
            SetColumnValue(PenaDisciplinar.Columns.CreatedOn, value)
        End Set
    End Property

    <XmlIgnore()> _
    Public Property CreatedOnHasValue() As Boolean
        Get
            Return GetColumnValue(Of Nullable(Of DateTime))(PenaDisciplinar.Columns.CreatedOn) IsNot Nothing
        End Get
        Set(ByVal value As Boolean)
            Dim resultValue As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(PenaDisciplinar.Columns.CreatedOn)
            If Not value Then
                SetColumnValue(PenaDisciplinar.Columns.CreatedOn, Nothing)
            ElseIf value And Not resultValue.HasValue Then
                ' Forcing a value onto a NULL column uses the same 1900-01-01 fallback that the
                ' getter returns, so CreatedOn reads the same before and after.
                SetColumnValue(PenaDisciplinar.Columns.CreatedOn, New DateTime(1900, 1, 1))
            End If
        End Set
    End Property

    <XmlAttribute("CreatedBy")> _
    Public Property CreatedBy() As String
        Get
            Return GetColumnValue(Of String)(PenaDisciplinar.Columns.CreatedBy)
        End Get
        Set(ByVal value As String)
            SetColumnValue(PenaDisciplinar.Columns.CreatedBy, value)
        End Set
    End Property

    <XmlAttribute("ModifiedOn")> _
    Public Property ModifiedOn() As DateTime
        Get
            Dim resultValue As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(PenaDisciplinar.Columns.ModifiedOn)
            ' Uses the same 1900-01-01 fallback as CreatedOn, with ModifiedOnHasValue to tell the
            ' two apart.
            Return If(resultValue Is Nothing, New DateTime(1900, 1, 1), resultValue.Value)
        End Get
        Set(ByVal value As DateTime)
            SetColumnValue(PenaDisciplinar.Columns.ModifiedOn, value)
        End Set
    End Property

    <XmlIgnore()> _
    Public Property ModifiedOnHasValue() As Boolean
        Get
            Return GetColumnValue(Of Nullable(Of DateTime))(PenaDisciplinar.Columns.ModifiedOn) IsNot Nothing
        End Get
        Set(ByVal value As Boolean)
            Dim resultValue As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(PenaDisciplinar.Columns.ModifiedOn)
            ' Mirrors CreatedOnHasValue: False stores NULL, and True on a NULL column stores
            ' 1900-01-01.
            If Not value Then
                SetColumnValue(PenaDisciplinar.Columns.ModifiedOn, Nothing)
            ElseIf value And Not resultValue.HasValue Then
                SetColumnValue(PenaDisciplinar.Columns.ModifiedOn, New DateTime(1900, 1, 1))
            End If
        End Set
    End Property

    <XmlAttribute("ModifiedBy")> _
    Public Property ModifiedBy() As String
        Get
            Return GetColumnValue(Of String)(PenaDisciplinar.Columns.ModifiedBy)
        End Get
        Set(ByVal value As String)
            SetColumnValue(PenaDisciplinar.Columns.ModifiedBy, value)
        End Set
    End Property

#End Region

#Region "Columns Struct"
    ''' <summary>
    ''' Column-name constants used by the properties and by callers of LoadByParam. They hold the
    ''' database spellings, such as "PK_PenaDisciplinar" and "FK_Escola", which differ in case from
    ''' the property names.
    ''' </summary>
    Public Structure Columns
        ''' <summary>
        ''' A Visual Basic structure must declare at least one instance field, and x is that field;
        ''' all the useful members are Shared.
        ''' </summary>
        Public x As Integer
        Public Shared Pk_PenaDisciplinar As String = "PK_PenaDisciplinar"
        Public Shared Codigo As String = "Codigo"
        Public Shared Descricao As String = "Descricao"
        Public Shared Fk_Escola As String = "FK_Escola"
        Public Shared CreatedOn As String = "CreatedOn"
        Public Shared CreatedBy As String = "CreatedBy"
        Public Shared ModifiedOn As String = "ModifiedOn"
        Public Shared ModifiedBy As String = "ModifiedBy"
    End Structure
#End Region

#Region "Inserts and Updates"

  
    ''' <summary>
    ''' Creates a record and saves it as an insert, leaving the key to the database. Fk_Escola,
    ''' CreatedOn and ModifiedOn take plain values here, so this helper always writes a value to
    ''' those columns and never NULL: passing 0 for varFk_Escola stores 0.
    ''' </summary>
    Public Shared Sub Insert(ByVal varCodigo As String, ByVal varDescricao As String, ByVal varFk_Escola As Integer, ByVal varCreatedOn As DateTime, ByVal varCreatedBy As String, ByVal varModifiedOn As DateTime, ByVal varModifiedBy As String)
        Dim item As New PenaDisciplinar()

        item.Codigo = varCodigo

        item.Descricao = varDescricao

        item.Fk_Escola = varFk_Escola

        item.CreatedOn = varCreatedOn

        item.CreatedBy = varCreatedBy

        item.ModifiedOn = varModifiedOn

        item.ModifiedBy = varModifiedBy

        ' The name passed to Save comes from the web request's user when an HttpContext exists,
        ' and from the thread's current principal otherwise, so the helper works inside and
        ' outside ASP.NET.
        If System.Web.HttpContext.Current IsNot Nothing Then
            item.Save(System.Web.HttpContext.Current.User.Identity.Name)
        Else
            item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
        End If
    End Sub
    
    ''' <summary>
    ''' Writes a row by key without reading it first. A fresh instance has every column assigned
    ''' from the arguments, so callers must pass the current values of the columns they do not mean
    ''' to change, CreatedOn and CreatedBy included.
    ''' </summary>
    Public Shared Sub Update(ByVal varPk_PenaDisciplinar As Integer, ByVal varCodigo As String, ByVal varDescricao As String, ByVal varFk_Escola As Integer, ByVal varCreatedOn As DateTime, ByVal varCreatedBy As String, ByVal varModifiedOn As DateTime, ByVal varModifiedBy As String)
        Dim item As New PenaDisciplinar()

        item.Pk_PenaDisciplinar = varPk_PenaDisciplinar

        item.Codigo = varCodigo

        item.Descricao = varDescricao

        item.Fk_Escola = varFk_Escola

        item.CreatedOn = varCreatedOn

        item.CreatedBy = varCreatedBy

        item.ModifiedOn = varModifiedOn

        item.ModifiedBy = varModifiedBy

        ' The constructor called MarkNew; clearing IsNew makes Save update the row identified by
        ' varPk_PenaDisciplinar instead of inserting a new one.
        item.IsNew = False

        If System.Web.HttpContext.Current IsNot Nothing Then
            item.Save(System.Web.HttpContext.Current.User.Identity.Name)
        Else
            item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
        End If
    End Sub

    
#End Region

#Region "Typed Columns"

    Public Shared ReadOnly Property Pk_PenaDisciplinarColumn() As TableSchema.TableColumn
        Get
            ' This positional lookup is tied to the Add order in GetTableSchema; index 0 is
            ' PK_PenaDisciplinar.
            Return Schema.Columns(0)
        End Get
    End Property

    Public Shared ReadOnly Property CodigoColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(1)
        End Get
    End Property

    Public Shared ReadOnly Property DescricaoColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(2)
        End Get
    End Property

    Public Shared ReadOnly Property Fk_EscolaColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(3)
        End Get
    End Property

    Public Shared ReadOnly Property CreatedOnColumn() As TableSchema.TableColumn
        Get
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
