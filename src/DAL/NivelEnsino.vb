' Maps the dbo.C_NivelEnsino table to a SubSonic ActiveRecord, where each instance holds one row
' and its typed properties read and write column values by column name through the base class. The
' table schema is built once by GetTableSchema, kept in BaseSchema and registered with the
' SubSonicProviderTelsaTra provider. Every constructor, the Schema property and CreateQuery reach
' that schema through SetSQLProps, so it exists before any column value is touched. Insert and
' Update are shared helpers that fill a fresh instance from their arguments and save it under the
' current user's name.
Imports SubSonic
Imports System.Xml.Serialization

Namespace DAL
''' <summary>
''' This is an ActiveRecord class which wraps the C_NivelEnsino table.
''' </summary>
<Serializable()> _
Public Class NivelEnsino
    Inherits ActiveRecord(Of NivelEnsino)
#Region ".ctors and Default Settings"

    ''' <summary>
    ''' Builds an unsaved row: the schema is ensured first, because SetDefaults and the property
    ''' accessors work against it, and MarkNew comes last so a later Save inserts.
    ''' </summary>
    Public Sub New()
        SetSQLProps()
        InitSetDefaults()
        MarkNew()
    End Sub

    ''' <summary>
    ''' Unlike the parameterless constructor this never calls InitSetDefaults, so New(False) gets
    ''' neither SetDefaults nor ForceDefaults, only the schema and the new-row mark.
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
    ''' Loads an existing row by primary key. MarkNew is not called here, unlike the two
    ''' constructors above.
    ''' </summary>
    Public Sub New(ByVal keyID As Object)
        SetSQLProps()
        InitSetDefaults()
        LoadByKey(keyID)
    End Sub

    ''' <summary>
    ''' Loads by an arbitrary column; columnName should be one of the Columns strings, which are
    ''' database column names such as "PK_NivelEnsino", not property names.
    ''' </summary>
    Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
        SetSQLProps()
        InitSetDefaults()
        LoadByParam(columnName, columnValue)
    End Sub

    ''' <summary>
    ''' Shared and idempotent: it only delegates to GetTableSchema, which returns at once once the
    ''' schema is initialized, so calling it from every constructor costs one flag check.
    ''' </summary>
    Protected Shared Sub SetSQLProps()
        GetTableSchema()
    End Sub

#End Region

#Region "Schema and Query Accessor"
    ''' <summary>
    ''' Lazily builds the schema on first access, so shared members such as CreateQuery or the
    ''' column accessors below work before any instance exists.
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
        ' The guard keeps the schema and the provider registration to a single build; without it
        ' each constructor would create and add another table definition.
        If Not IsSchemaInitialized Then
            'Schema declaration
            Dim schemaTable As New TableSchema.Table("C_NivelEnsino", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
            schemaTable.Columns = New TableSchema.TableColumnCollection()
            schemaTable.SchemaName = "dbo"
            'columns

            Dim colvarPk_NivelEnsino As New TableSchema.TableColumn(schemaTable)
            colvarPk_NivelEnsino.ColumnName = "PK_NivelEnsino"
            colvarPk_NivelEnsino.DataType = DbType.Int32
            colvarPk_NivelEnsino.MaxLength = 0
            ' PK_NivelEnsino is AutoIncrement, so an inserted row's key comes from the database
            ' rather than from this property.
            colvarPk_NivelEnsino.AutoIncrement = True
            colvarPk_NivelEnsino.IsNullable = False
            colvarPk_NivelEnsino.IsPrimaryKey = True
            colvarPk_NivelEnsino.IsForeignKey = False
            colvarPk_NivelEnsino.IsReadOnly = False
            schemaTable.Columns.Add(colvarPk_NivelEnsino)

            Dim colvarDesignacao As New TableSchema.TableColumn(schemaTable)
            colvarDesignacao.ColumnName = "Designacao"
            colvarDesignacao.DataType = DbType.AnsiString
            colvarDesignacao.MaxLength = 255
            colvarDesignacao.AutoIncrement = False
            colvarDesignacao.IsNullable = False
            colvarDesignacao.IsPrimaryKey = False
            colvarDesignacao.IsForeignKey = False
            colvarDesignacao.IsReadOnly = False
            schemaTable.Columns.Add(colvarDesignacao)

            Dim colvarAbreviatura As New TableSchema.TableColumn(schemaTable)
            colvarAbreviatura.ColumnName = "Abreviatura"
            colvarAbreviatura.DataType = DbType.AnsiString
            colvarAbreviatura.MaxLength = 100
            colvarAbreviatura.AutoIncrement = False
            colvarAbreviatura.IsNullable = False
            colvarAbreviatura.IsPrimaryKey = False
            colvarAbreviatura.IsForeignKey = False
            colvarAbreviatura.IsReadOnly = False
            schemaTable.Columns.Add(colvarAbreviatura)

            ' Tipo and Ordem are the only nullable columns here; Designacao (up to 255) and
            ' Abreviatura (up to 100) are declared non-null.
            Dim colvarTipo As New TableSchema.TableColumn(schemaTable)
            colvarTipo.ColumnName = "Tipo"
            colvarTipo.DataType = DbType.AnsiString
            colvarTipo.MaxLength = 50
            colvarTipo.AutoIncrement = False
            colvarTipo.IsNullable = True
            colvarTipo.IsPrimaryKey = False
            colvarTipo.IsForeignKey = False
            colvarTipo.IsReadOnly = False
            schemaTable.Columns.Add(colvarTipo)

            Dim colvarOrdem As New TableSchema.TableColumn(schemaTable)
            colvarOrdem.ColumnName = "Ordem"
            colvarOrdem.DataType = DbType.Int32
            colvarOrdem.MaxLength = 0
            colvarOrdem.AutoIncrement = False
            colvarOrdem.IsNullable = True
            colvarOrdem.IsPrimaryKey = False
            colvarOrdem.IsForeignKey = False
            colvarOrdem.IsReadOnly = False
            schemaTable.Columns.Add(colvarOrdem)

            ' Column order is fixed by the Add calls above: PK_NivelEnsino 0, Designacao 1,
            ' Abreviatura 2, Tipo 3, Ordem 4. The column accessors at the end of the class read by
            ' these positions, so reordering the Adds changes what they return.
            BaseSchema = schemaTable
            'add this schema to the provider
            'so we can query it later
            DataService.Providers("SubSonicProviderTelsaTra").AddSchema("C_NivelEnsino", schemaTable)
        End If
    End Sub

    Public Shared Function CreateQuery() As Query
        Return New Query(Schema)
    End Function
#End Region

#Region "Props"
    <XmlAttribute("Pk_NivelEnsino")> _
    Public Property Pk_NivelEnsino() As Integer
        Get
            Return GetColumnValue(Of Integer)(Columns.Pk_NivelEnsino)
        End Get
        Set(ByVal value As Integer)
            SetColumnValue(Columns.Pk_NivelEnsino, value)
        End Set
    End Property

    <XmlAttribute("Designacao")> _
    Public Property Designacao() As String
        Get
            Return GetColumnValue(Of String)(Columns.Designacao)
        End Get
        Set(ByVal value As String)
            SetColumnValue(Columns.Designacao, value)
        End Set
    End Property

    <XmlAttribute("Abreviatura")> _
    Public Property Abreviatura() As String
        Get
            Return GetColumnValue(Of String)(Columns.Abreviatura)
        End Get
        Set(ByVal value As String)
            SetColumnValue(Columns.Abreviatura, value)
        End Set
    End Property

    <XmlAttribute("Tipo")> _
    Public Property Tipo() As String
        Get
            Return GetColumnValue(Of String)(Columns.Tipo)
        End Get
        Set(ByVal value As String)
            SetColumnValue(Columns.Tipo, value)
        End Set
    End Property

    <XmlAttribute("Ordem")> _
    Public Property Ordem() As Integer
        Get
            ' Ordem is nullable in the table but exposed as Integer: a NULL reads as 0, so 0
            ' cannot tell an empty column from a stored zero; OrdemHasValue makes that
            ' distinction.
            Dim resultColumnValue = GetColumnValue(Of Integer?)(Columns.Ordem)
            Return If(resultColumnValue Is Nothing, 0, resultColumnValue.Value)
        End Get
        Set(ByVal value As Integer)
            SetColumnValue(Columns.Ordem, value)
        End Set
    End Property

    ''' <summary>
    ''' XmlIgnore keeps this helper flag out of serialized output, so only the Ordem attribute
    ''' itself is written.
    ''' </summary>
    <XmlIgnore()> _
    Public Property OrdemHasValue() As Boolean
        Get
            Dim resultColumnValue = GetColumnValue(Of Integer?)(Columns.Ordem)
            Return If(resultColumnValue IsNot Nothing, True, False)
        End Get
        Set(ByVal value As Boolean)
            ' Setting False writes NULL. Setting True writes 0 only when the column is currently
            ' NULL and keeps any existing value, for example 7 stays 7.
            Dim resultColumnValue = GetColumnValue(Of Integer?)(Columns.Ordem)
            If value = False Then
                SetColumnValue(Columns.Ordem, Nothing)
            Else
                If value = True And resultColumnValue Is Nothing Then
                    SetColumnValue(Columns.Ordem, 0)
                End If
            End If
        End Set
    End Property

#End Region


    ''' <summary>
    ''' Varying Ordem is not possible here: the Integer parameter means the saved row always has a
    ''' value, never NULL, while a Nothing varTipo stores NULL in the nullable Tipo column.
    ''' </summary>
    Public Shared Sub Insert(varDesignacao As String, varAbreviatura As String, varTipo As String, varOrdem As Integer)
        Dim item As New NivelEnsino()

        item.Designacao = varDesignacao

        item.Abreviatura = varAbreviatura

        item.Tipo = varTipo

        item.Ordem = varOrdem


        ' Outside a web request there is no HttpContext, so the thread principal's identity name
        ' is used as the user passed to Save.
        If Not System.Web.HttpContext.Current Is Nothing Then
            item.Save(System.Web.HttpContext.Current.User.Identity.Name)
        Else
            item.Save(Threading.Thread.CurrentPrincipal.Identity.Name)
        End If
    End Sub

    ''' <summary>
    ''' Builds a detached instance rather than loading the row, so every column, including Tipo and
    ''' Ordem, is overwritten with the arguments.
    ''' </summary>
    Public Shared Sub Update(varPk_NivelEnsino As Integer, varDesignacao As String, varAbreviatura As String, varTipo As String, varOrdem As Integer)
        Dim item As New NivelEnsino()

        item.Pk_NivelEnsino = varPk_NivelEnsino

        item.Designacao = varDesignacao

        item.Abreviatura = varAbreviatura

        item.Tipo = varTipo

        item.Ordem = varOrdem


        ' Clearing IsNew turns the Save below into an update of the row whose key is
        ' varPk_NivelEnsino instead of an insert of a new row.
        item.IsNew = False

        If Not System.Web.HttpContext.Current Is Nothing Then
            item.Save(System.Web.HttpContext.Current.User.Identity.Name)
        Else
            item.Save(Threading.Thread.CurrentPrincipal.Identity.Name)
        End If
    End Sub

#Region "Columns Struct"
    Public Structure Columns
        ''' <summary>
        ''' A Visual Basic Structure must declare at least one instance member, and x fills that
        ''' role; the shared fields hold the database column names.
        ''' </summary>
        Dim x As Integer
        ''' <summary>
        ''' The value "PK_NivelEnsino" differs in case from the property name Pk_NivelEnsino, so
        ''' code matching these strings to properties has to ignore case.
        ''' </summary>
        Public Shared Pk_NivelEnsino As String = "PK_NivelEnsino"
        Public Shared Designacao As String = "Designacao"
        Public Shared Abreviatura As String = "Abreviatura"
        Public Shared Tipo As String = "Tipo"
        Public Shared Ordem As String = "Ordem"

    End Structure
#End Region

#Region "Columns"
    '''<summary>
    '''  Resource for table C_NivelEnsino.PK_NivelEnsino
    '''</summary>
    Public Shared ReadOnly Property Pk_NivelEnsinoColumn As TableSchema.TableColumn
        Get
            ' Positional lookup; index 0 is valid only while PK_NivelEnsino is the first column
            ' added in GetTableSchema.
            Return Schema.Columns(0)
        End Get
    End Property
    '''<summary>
    '''  Resource for table C_NivelEnsino.Designacao
    '''</summary>
    Public Shared ReadOnly Property DesignacaoColumn As TableSchema.TableColumn
        Get
            Return Schema.Columns(1)
        End Get
    End Property
    '''<summary>
    '''  Resource for table C_NivelEnsino.Abreviatura
    '''</summary>
    Public Shared ReadOnly Property AbreviaturaColumn As TableSchema.TableColumn
        Get
            Return Schema.Columns(2)
        End Get
    End Property
    '''<summary>
    '''  Resource for table C_NivelEnsino.Tipo
    '''</summary>
    Public Shared ReadOnly Property TipoColumn As TableSchema.TableColumn
        Get
            Return Schema.Columns(3)
        End Get
    End Property
    '''<summary>
    '''  Resource for table C_NivelEnsino.Ordem
    '''</summary>
    Public Shared ReadOnly Property OrdemColumn As TableSchema.TableColumn
        Get
            Return Schema.Columns(4)
        End Get
    End Property
#End Region

End Class
End Namespace
