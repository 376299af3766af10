' Maps rows of the dbo.D_AvaliacaoQualitativa table to a SubSonic ActiveRecord object. The table
' has an identity key, two nullable integer columns and a short text column. Each constructor
' first builds the shared table schema, which is created once per type and registered with the
' SubSonic provider. It then either prepares a new record or loads an existing row. Typed
' properties read and write values through the database column names held in the Columns
' structure. The nullable integer columns pair a getter that reports NULL as 0 with a HasValue
' flag. Static Insert and Update build a record from plain arguments and save it under the current
' user's name.
#Region "Imports"
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Xml.Serialization

Imports SubSonic
Imports SubSonic.Utilities

#End Region

Namespace DAL
''' <summary>
''' This is an ActiveRecord class which wraps the D_AvaliacaoQualitativa table.
''' </summary>
<Serializable()> _
Public Class AvaliacaoQualitativa
    Inherits ActiveRecord(Of AvaliacaoQualitativa)
#Region ".ctors and Default Settings"

    ''' <summary>
    ''' Creates an unsaved record. The schema is built first because every later step works on its
    ''' columns, then defaults are applied, and MarkNew makes the next Save an insert.
    ''' </summary>
    Public Sub New()
        SetSQLProps()
        InitSetDefaults()
        MarkNew()
    End Sub


    ''' <summary>
    ''' Unlike the parameterless constructor, this one skips SetDefaults. ForceDefaults runs only
    ''' when useDatabaseDefaults is True, and the record is marked new either way.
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
    ''' Loads the row whose PK_AvaliacaoQualitativa equals keyID. Defaults are set first, so they
    ''' only remain where the load supplies nothing.
    ''' </summary>
    Public Sub New(ByVal keyID As Object)
        SetSQLProps()
        InitSetDefaults()
        LoadByKey(keyID)
    End Sub

    ''' <summary>
    ''' columnName is a database column name such as the strings in Columns, for example
    ''' "FK_Escola", not the property name.
    ''' </summary>
    Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
        SetSQLProps()
        InitSetDefaults()
        LoadByParam(columnName, columnValue)
    End Sub

    ''' <summary>
    ''' Called from every constructor and from Schema. It costs only the IsSchemaInitialized check
    ''' once the schema exists.
    ''' </summary>
    Protected Shared Sub SetSQLProps()
        GetTableSchema()
    End Sub

#End Region

#Region "Schema and Query Accessor"
    ''' <summary>
    ''' Builds the schema lazily, so static members such as CreateQuery and the column accessors
    ''' work before any instance has been created.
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
        ' Guards the build so the table and column objects are created and registered with the
        ' provider only once per type.
        If Not IsSchemaInitialized Then
            'Schema declaration
            Dim schema As TableSchema.Table = New TableSchema.Table("D_AvaliacaoQualitativa", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
            schema.Columns = New TableSchema.TableColumnCollection()
            schema.SchemaName = "dbo"
            'columns
            
            Dim colvarPk_AvaliacaoQualitativa As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarPk_AvaliacaoQualitativa.ColumnName = "PK_AvaliacaoQualitativa"
            colvarPk_AvaliacaoQualitativa.DataType = DbType.Int32
            colvarPk_AvaliacaoQualitativa.MaxLength = 0
            ' Identity column whose value the database assigns on insert, which is why Insert
            ' takes no key argument.
            colvarPk_AvaliacaoQualitativa.AutoIncrement = True
            colvarPk_AvaliacaoQualitativa.IsNullable = False
            colvarPk_AvaliacaoQualitativa.IsPrimaryKey = True
            colvarPk_AvaliacaoQualitativa.IsForeignKey = False
            colvarPk_AvaliacaoQualitativa.IsReadOnly = False
            ' The add order fixes the column indexes: key 0, Tipo 1, Descricao 2, FK_Escola 3. The
            ' Column accessors read by these indexes, so reordering these blocks changes what they
            ' return.
            schema.Columns.Add(colvarPk_AvaliacaoQualitativa)
            
            Dim colvarTipo As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarTipo.ColumnName = "Tipo"
            colvarTipo.DataType = DbType.Int32
            colvarTipo.MaxLength = 0
            colvarTipo.AutoIncrement = False
            colvarTipo.IsNullable = True
            colvarTipo.IsPrimaryKey = False
            colvarTipo.IsForeignKey = False
            colvarTipo.IsReadOnly = False
            schema.Columns.Add(colvarTipo)
            
            Dim colvarDescricao As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarDescricao.ColumnName = "Descricao"
            colvarDescricao.DataType = DbType.AnsiString
            ' Non-Unicode text of at most 50 characters.
            colvarDescricao.MaxLength = 50
            colvarDescricao.AutoIncrement = False
            colvarDescricao.IsNullable = True
            colvarDescricao.IsPrimaryKey = False
            colvarDescricao.IsForeignKey = False
            colvarDescricao.IsReadOnly = False
            schema.Columns.Add(colvarDescricao)
            
            Dim colvarFk_Escola As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarFk_Escola.ColumnName = "FK_Escola"
            colvarFk_Escola.DataType = DbType.Int32
            colvarFk_Escola.MaxLength = 0
            colvarFk_Escola.AutoIncrement = False
            colvarFk_Escola.IsNullable = True
            colvarFk_Escola.IsPrimaryKey = False
            colvarFk_Escola.IsForeignKey = False
            colvarFk_Escola.IsReadOnly = False
            schema.Columns.Add(colvarFk_Escola)
            
            ' BaseSchema must be set before Schema can return it. Registering with the provider
            ' under the table name lets queries on "D_AvaliacaoQualitativa" find this schema.
            BaseSchema = schema
            'add this schema to the provider
            'so we can query it later
            DataService.Providers("SubSonicProviderTelsaTra").AddSchema("D_AvaliacaoQualitativa", schema)
        End If
    End Sub

    ''' <summary>
    ''' Returns a new Query over this table on each call, so conditions added by one caller do not
    ''' leak into another.
    ''' </summary>
    Public Shared Function CreateQuery() As Query
        Return New Query(Schema)
    End Function

#End Region

#Region "Props"

    <XmlAttribute("Pk_AvaliacaoQualitativa")> _
    Public Property Pk_AvaliacaoQualitativa() As Integer
        Get
            Return GetColumnValue(Of Integer)(Columns.Pk_AvaliacaoQualitativa)
        End Get
        Set(ByVal value As Integer)
            SetColumnValue(Columns.Pk_AvaliacaoQualitativa, value)
        End Set
    End Property

    <XmlAttribute("Tipo")> _
    Public Property Tipo() As Integer
        Get
            ' Both NULL and a stored 0 come back as 0. Use TipoHasValue to tell them apart.
            Dim c As System.Nullable(Of Integer) = GetColumnValue(Of System.Nullable(Of Integer))(Columns.Tipo)
            If Not c.HasValue Then
                Return 0
            Else
                Return c.Value
            End If
        End Get
        Set(ByVal value As Integer)
            ' Any Integer is stored as a value, including 0, so this setter never writes NULL;
            ' only setting TipoHasValue to False does.
            SetColumnValue(Columns.Tipo, value)
        End Set
    End Property

    <XmlIgnore()> _
    Public Property TipoHasValue() As Boolean
        Get
            ' Reads the raw nullable value, so a row with Tipo NULL gives False and a row with
            ' Tipo 0 gives True.
            If GetColumnValue(Of System.Nullable(Of Integer))(Columns.Tipo) Is Nothing Then
                Return False
            Else
                Return True
            End If
        End Get
        Set(ByVal value As Boolean)
            ' Setting False writes NULL. Setting True fills in 0 only when the column is NULL, so
            ' Tipo 7 stays 7 and Tipo NULL becomes 0.
            Dim o As System.Nullable(Of Integer) = GetColumnValue(Of System.Nullable(Of Integer))(Columns.Tipo)
            If Not value Then
                SetColumnValue(Columns.Tipo, Nothing)
            Else
                ' value is always True on this branch, so only the null test decides.
                If value And o Is Nothing Then
                    SetColumnValue(Columns.Tipo, 0)
                End If
            End If
        End Set
    End Property
    <XmlAttribute("Descricao")> _
    Public Property Descricao() As String
        Get
            Return GetColumnValue(Of String)(Columns.Descricao)
        End Get
        Set(ByVal value As String)
            SetColumnValue(Columns.Descricao, value)
        End Set
    End Property

    <XmlAttribute("Fk_Escola")> _
    Public Property Fk_Escola() As Integer
        Get
            ' Same NULL-to-0 mapping as Tipo. A school reference of 0 and a missing one look alike
            ' here, so check Fk_EscolaHasValue.
            Dim c As System.Nullable(Of Integer) = GetColumnValue(Of System.Nullable(Of Integer))(Columns.Fk_Escola)
            If Not c.HasValue Then
                Return 0
            Else
                Return c.Value
            End If
        End Get
        Set(ByVal value As Integer)
            SetColumnValue(Columns.Fk_Escola, value)
        End Set
    End Property

    <XmlIgnore()> _
    Public Property Fk_EscolaHasValue() As Boolean
        Get
            If GetColumnValue(Of System.Nullable(Of Integer))(Columns.Fk_Escola) Is Nothing Then
                Return False
            Else
                Return True
            End If
        End Get
        Set(ByVal value As Boolean)
            ' Same rule as TipoHasValue: False clears FK_Escola to NULL, and True sets 0 only when
            ' it is NULL.
            Dim o As System.Nullable(Of Integer) = GetColumnValue(Of System.Nullable(Of Integer))(Columns.Fk_Escola)
            If Not value Then
                SetColumnValue(Columns.Fk_Escola, Nothing)
            Else
                If value And o Is Nothing Then
                    SetColumnValue(Columns.Fk_Escola, 0)
                End If
            End If
        End Set
    End Property


#End Region

    'no foreign key tables defined (0)



    '!!! no Many to Many tables defined (0)


#Region "ObjectDataSource support"

    ''' <summary>
    ''' Inserts a record, can be used with the Object Data Source
    ''' </summary>
    Public Shared Sub Insert(ByVal varTipo As Integer, ByVal varDescricao As String, ByVal varFk_Escola As Integer)
        ' Tipo and Fk_Escola always receive an Integer here, so this path stores 0 rather than
        ' NULL when 0 is passed.
        Dim item As New AvaliacaoQualitativa()

        item.Tipo = varTipo

        item.Descricao = varDescricao

        item.Fk_Escola = varFk_Escola


        ' The name handed to Save comes from the web request's user under ASP.NET, and from the
        ' thread principal everywhere else.
        If System.Web.HttpContext.Current IsNot Nothing Then
            item.Save(System.Web.HttpContext.Current.User.Identity.Name)
        Else
            item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
        End If
    End Sub

    ''' <summary>
    ''' Updates a record, can be used with the Object Data Source
    ''' </summary>
    Public Shared Sub Update(ByVal varPk_AvaliacaoQualitativa As Integer, ByVal varTipo As Integer, ByVal varDescricao As String, ByVal varFk_Escola As Integer)
        ' Builds a detached record instead of loading the row. Every column is set from the
        ' arguments, so a caller must pass current values for fields it does not mean to change.
        Dim item As New AvaliacaoQualitativa()

        item.Pk_AvaliacaoQualitativa = varPk_AvaliacaoQualitativa

        item.Tipo = varTipo

        item.Descricao = varDescricao

        item.Fk_Escola = varFk_Escola

        ' With IsNew False, Save updates the row keyed by varPk_AvaliacaoQualitativa instead of
        ' inserting a new one.
        item.IsNew = False

        If System.Web.HttpContext.Current IsNot Nothing Then
            item.Save(System.Web.HttpContext.Current.User.Identity.Name)
        Else
            item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
        End If
    End Sub

#End Region

#Region "Columns Struct"
    ''' <summary>
    ''' Index 0 holds only because the key column is added first in GetTableSchema.
    ''' </summary>
    Public Shared ReadOnly Property Pk_AvaliacaoQualitativaColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(0)
        End Get
    End Property

    Public Shared ReadOnly Property TipoColumn() As TableSchema.TableColumn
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


    ''' <summary>
    ''' Database column names used with GetColumnValue, SetColumnValue and LoadByParam. Their
    ''' casing, as in "PK_" and "FK_", differs from the property names.
    ''' </summary>
    Public Structure Columns
        Public x As Integer
        Public Shared Pk_AvaliacaoQualitativa As String = "PK_AvaliacaoQualitativa"
        Public Shared Tipo As String = "Tipo"
        Public Shared Descricao As String = "Descricao"
        Public Shared Fk_Escola As String = "FK_Escola"
    End Structure

#End Region

End Class
End Namespace
