' Maps the dbo.D_SistemaSaude table to a SubSonic record class. The table has an identity key, a
' nullable integer Codigo_SistemaSaude_Winga, a Nome of up to 255 characters and a Sigla of up to
' 50. GetTableSchema runs from each constructor and from the Schema property, building the column
' list once and registering it with the SubSonicProviderTelsaTra provider. The typed column
' accessors pick columns by their position in that list, properties use the names in Columns, and
' the shared Insert and Update save records under the current user name.
Imports SubSonic
Imports System.Xml.Serialization

Namespace DAL
''' <summary>
''' This is an ActiveRecord class which wraps the D_SistemaSaude table.
''' </summary>
<Serializable()> _
Public Class SistemaSaude
    Inherits ActiveRecord(Of SistemaSaude)

#Region "Default Settings"
    Protected Shared Sub SetSQLProps()
        GetTableSchema()
    End Sub
    Private Sub InitSetDefaults()
        SetDefaults()
    End Sub

#End Region

#Region "Constructors"
    ''' <summary>
    ''' New unsaved record with SetDefaults applied, marked new so a later Save inserts a row.
    ''' </summary>
    Public Sub New()
        SetSQLProps()
        InitSetDefaults()
        MarkNew()
    End Sub

    ''' <summary>
    ''' Skips SetDefaults. Database defaults are forced only when useDatabaseDefaults is True, so
    ''' with False every column starts unset.
    ''' </summary>
    Public Sub New(ByVal useDatabaseDefaults As Boolean)
        SetSQLProps()
        If useDatabaseDefaults Then
            ForceDefaults()
        End If
        MarkNew()
    End Sub


    ''' <summary>
    ''' Loads an existing row by primary key; MarkNew is not called, so Save updates that row.
    ''' </summary>
    Public Sub New(ByVal keyID As Object)
        SetSQLProps()
        InitSetDefaults()
        LoadByKey(keyID)
    End Sub

    ''' <summary>
    ''' Loads the row found by comparing columnName with columnValue; the name is a database column
    ''' name, as in Columns.
    ''' </summary>
    Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
        SetSQLProps()
        InitSetDefaults()
        LoadByParam(columnName, columnValue)
    End Sub

#End Region

#Region "Schema and Query Accessor"
    ''' <summary>
    ''' Lazy entry point for the schema, so queries and typed columns can be used before any record
    ''' exists.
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
        ' Runs the build once; after the schema is initialized, repeated calls from every
        ' constructor cost only this check.
        If Not IsSchemaInitialized Then
            'Schema declaration
            Dim schemaTable As New TableSchema.Table("D_SistemaSaude", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
            schemaTable.Columns = New TableSchema.TableColumnCollection()
            schemaTable.SchemaName = "dbo"
            'columns

            Dim colvarPk_SistemaSaude As New TableSchema.TableColumn(schemaTable)
            colvarPk_SistemaSaude.ColumnName = "PK_SistemaSaude"
            colvarPk_SistemaSaude.DataType = DbType.Int32
            colvarPk_SistemaSaude.MaxLength = 0
            ' The database generates this key, which is why Insert does not take it.
            colvarPk_SistemaSaude.AutoIncrement = True
            colvarPk_SistemaSaude.IsNullable = False
            colvarPk_SistemaSaude.IsPrimaryKey = True
            colvarPk_SistemaSaude.IsForeignKey = False
            colvarPk_SistemaSaude.IsReadOnly = False
            schemaTable.Columns.Add(colvarPk_SistemaSaude)

            Dim colvarCodigo_SistemaSaude_Winga As New TableSchema.TableColumn(schemaTable)
            colvarCodigo_SistemaSaude_Winga.ColumnName = "Codigo_SistemaSaude_Winga"
            colvarCodigo_SistemaSaude_Winga.DataType = DbType.Int32
            colvarCodigo_SistemaSaude_Winga.MaxLength = 0
            colvarCodigo_SistemaSaude_Winga.AutoIncrement = False
            colvarCodigo_SistemaSaude_Winga.IsNullable = True
            colvarCodigo_SistemaSaude_Winga.IsPrimaryKey = False
            colvarCodigo_SistemaSaude_Winga.IsForeignKey = False
            colvarCodigo_SistemaSaude_Winga.IsReadOnly = False
            schemaTable.Columns.Add(colvarCodigo_SistemaSaude_Winga)

            Dim colvarNome As New TableSchema.TableColumn(schemaTable)
            colvarNome.ColumnName = "Nome"
            colvarNome.DataType = DbType.AnsiString
            colvarNome.MaxLength = 255
            colvarNome.AutoIncrement = False
            colvarNome.IsNullable = True
            colvarNome.IsPrimaryKey = False
            colvarNome.IsForeignKey = False
            colvarNome.IsReadOnly = False
            schemaTable.Columns.Add(colvarNome)

            Dim colvarSigla As New TableSchema.TableColumn(schemaTable)
            colvarSigla.ColumnName = "Sigla"
            colvarSigla.DataType = DbType.AnsiString
            colvarSigla.MaxLength = 50
            colvarSigla.AutoIncrement = False
            colvarSigla.IsNullable = True
            colvarSigla.IsPrimaryKey = False
            colvarSigla.IsForeignKey = False
            colvarSigla.IsReadOnly = False
            schemaTable.Columns.Add(colvarSigla)

            ' Four columns in the order key, Codigo_SistemaSaude_Winga, Nome, Sigla; the typed
            ' column properties read indices 0 to 3 in that order.
            BaseSchema = schemaTable
            'add this schema to the provider
            'so we can query it later
            DataService.Providers("SubSonicProviderTelsaTra").AddSchema("D_SistemaSaude", schemaTable)
        End If
    End Sub

    Public Shared Function CreateQuery() As Query
        Return New Query(Schema)
    End Function
#End Region

#Region "Props"
    <XmlAttribute("Pk_SistemaSaude")> _
    Public Property Pk_SistemaSaude() As Integer
        Get
            Return GetColumnValue(Of Integer)(Columns.Pk_SistemaSaude)
        End Get
        Set(ByVal value As Integer)
            SetColumnValue(Columns.Pk_SistemaSaude, value)
        End Set
    End Property

    <XmlAttribute("Codigo_SistemaSaude_Winga")> _
    Public Property Codigo_SistemaSaude_Winga() As Integer
        Get
            ' Null is reported as 0, so 0 alone cannot tell a stored 0 from a missing value;
            ' Codigo_SistemaSaude_WingaHasValue makes that distinction.
            Dim temp As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Codigo_SistemaSaude_Winga)
            If temp Is Nothing Then
                Return 0
            Else
                Return temp.Value
            End If
        End Get
        Set(ByVal value As Integer)
            SetColumnValue(Columns.Codigo_SistemaSaude_Winga, value)
        End Set
    End Property
    <XmlIgnore()> _
    Public Property Codigo_SistemaSaude_WingaHasValue() As Boolean
        Get
            If GetColumnValue(Of Nullable(Of Integer))(Columns.Codigo_SistemaSaude_Winga) Is Nothing Then
                Return False
            Else
                Return True
            End If
        End Get
        Set(ByVal value As Boolean)
            ' False writes null. True writes 0 only if the column is currently null, so a stored
            ' 12 is kept as 12.
            Dim temp = GetColumnValue(Of Nullable(Of Integer))(Columns.Codigo_SistemaSaude_Winga)
            If Not value Then
                SetColumnValue(Columns.Codigo_SistemaSaude_Winga, Nothing)
            ElseIf value And Not temp.HasValue Then
                SetColumnValue(Columns.Codigo_SistemaSaude_Winga, 0)
            End If
        End Set
    End Property

    <XmlAttribute("Nome")> _
    Public Property Nome() As String
        Get
            Return GetColumnValue(Of String)(Columns.Nome)
        End Get
        Set(ByVal value As String)
            SetColumnValue(Columns.Nome, value)
        End Set
    End Property

    <XmlAttribute("Sigla")> _
    Public Property Sigla() As String
        Get
            Return GetColumnValue(Of String)(Columns.Sigla)
        End Get
        Set(ByVal value As String)
            SetColumnValue(Columns.Sigla, value)
        End Set
    End Property

#End Region

#Region "ObjectDataSource support"
    ''' <summary>
    ''' Always writes Codigo_SistemaSaude_Winga, so rows inserted here never hold null in it, while
    ''' Nome and Sigla may be saved as null when passed Nothing.
    ''' </summary>
    Public Shared Sub Insert(ByVal varCodigo_SistemaSaude_Winga As Integer, ByVal varNome As String, ByVal varSigla As String)
        Dim entity As SistemaSaude = New SistemaSaude()
        entity.Codigo_SistemaSaude_Winga = varCodigo_SistemaSaude_Winga
        entity.Nome = varNome
        entity.Sigla = varSigla
        ' Saves under the ASP.NET request user when one exists, else under
        ' Thread.CurrentPrincipal.
        If System.Web.HttpContext.Current IsNot Nothing Then
            entity.Save(System.Web.HttpContext.Current.User.Identity.Name)
        Else
            entity.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
        End If
    End Sub

    ''' <summary>
    ''' No read happens before saving: every non-key column of the row with varPk_SistemaSaude is
    ''' replaced by the arguments.
    ''' </summary>
    Public Shared Sub Update(ByVal varPk_SistemaSaude As Integer, ByVal varCodigo_SistemaSaude_Winga As Integer, ByVal varNome As String, ByVal varSigla As String)
        Dim entity As SistemaSaude = New SistemaSaude()
        entity.Pk_SistemaSaude = varPk_SistemaSaude
        entity.Codigo_SistemaSaude_Winga = varCodigo_SistemaSaude_Winga
        entity.Nome = varNome
        entity.Sigla = varSigla
        ' Turns the freshly constructed record into an update of an existing row instead of an
        ' insert.
        entity.IsNew = False
        If System.Web.HttpContext.Current IsNot Nothing Then
            entity.Save(System.Web.HttpContext.Current.User.Identity.Name)
        Else
            entity.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
        End If
    End Sub
#End Region

#Region "Typed Columns"
    Public Shared ReadOnly Property Pk_SistemaSaudeColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(0)
        End Get
    End Property

    Public Shared ReadOnly Property Codigo_SistemaSaude_WingaColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(1)
        End Get
    End Property

    Public Shared ReadOnly Property NomeColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(2)
        End Get
    End Property

    ''' <summary>
    ''' Index 3 is the fourth column added in GetTableSchema, Sigla; adding or reordering columns
    ''' there shifts these indices.
    ''' </summary>
    Public Shared ReadOnly Property SiglaColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(3)
        End Get
    End Property
#End Region

#Region "Columns Struct"
    ''' <summary>
    ''' Names used as keys by GetColumnValue and SetColumnValue; they must match the ColumnName
    ''' values set in GetTableSchema.
    ''' </summary>
    Public Structure Columns

        Dim x As Integer
        Public Shared Pk_SistemaSaude As String = "PK_SistemaSaude"
        Public Shared Codigo_SistemaSaude_Winga As String = "Codigo_SistemaSaude_Winga"
        Public Shared Nome As String = "Nome"
        Public Shared Sigla As String = "Sigla"

    End Structure

#End Region
End Class
End Namespace
