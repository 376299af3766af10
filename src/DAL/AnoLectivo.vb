Imports SubSonic
Imports SubSonic.Utilities
Imports System.Xml.Serialization

Namespace DAL

    ''' <summary>
    ''' This is an ActiveRecord class which wraps the D_AnoLectivo table.
    ''' </summary>
    <Serializable()> _
    Public Class AnoLectivo
        Inherits ActiveRecord(Of AnoLectivo)

#Region ".ctors and Default Settings"

        ''' <summary>
        ''' Makes sure the shared schema exists, applies defaults, then marks the record new so that
        ''' the next Save inserts it.
        ''' </summary>
        Public Sub New()
            SetSQLProps()
            InitSetDefaults()
            MarkNew()
        End Sub

        ''' <summary>
        ''' Never calls InitSetDefaults. ForceDefaults runs only when useDatabaseDefaults is True,
        ''' and the record is marked new in both cases.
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
        ''' Loads a row by primary key. MarkNew is not called, so the record is not flagged as new
        ''' the way the blank constructors flag it.
        ''' </summary>
        Public Sub New(ByVal keyID As Object)
            SetSQLProps()
            InitSetDefaults()
            LoadByKey(keyID)
        End Sub

        ''' <summary>
        ''' Loads by any single column, for example Columns.Ano with 2010. Pass a name from Columns
        ''' so it matches a ColumnName in the schema.
        ''' </summary>
        Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
            SetSQLProps()
            InitSetDefaults()
            LoadByParam(columnName, columnValue)
        End Sub

        Protected Shared Sub SetSQLProps()
            GetTableSchema()
        End Sub

#End Region

#Region "Schema Accessor"

        ''' <summary>
        ''' Builds the schema when BaseSchema is still Nothing, so CreateQuery and the typed columns
        ''' work before any record is created.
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
        ''' The body runs only while IsSchemaInitialized is False, so later calls reuse one table
        ''' description. The typed column properties index the columns in the order they are added
        ''' here.
        ''' </summary>
        Private Shared Sub GetTableSchema()
            If Not IsSchemaInitialized Then
                Dim tbl As TableSchema.Table = New TableSchema.Table("D_AnoLectivo", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
                tbl.Columns = New TableSchema.TableColumnCollection()
                tbl.SchemaName = "dbo"

                Dim colvarPk_AnoLectivo As TableSchema.TableColumn = New TableSchema.TableColumn(tbl)
                colvarPk_AnoLectivo.ColumnName = "PK_AnoLectivo"
                colvarPk_AnoLectivo.DataType = DbType.Int32
                colvarPk_AnoLectivo.MaxLength = 0
                ' The database generates this key, which is why Insert never assigns
                ' Pk_AnoLectivo.
                colvarPk_AnoLectivo.AutoIncrement = True
                colvarPk_AnoLectivo.IsNullable = False
                colvarPk_AnoLectivo.IsPrimaryKey = True
                colvarPk_AnoLectivo.IsForeignKey = False
                colvarPk_AnoLectivo.IsReadOnly = False
                tbl.Columns.Add(colvarPk_AnoLectivo)

                Dim colvarAno As TableSchema.TableColumn = New TableSchema.TableColumn(tbl)
                colvarAno.ColumnName = "Ano"
                colvarAno.DataType = DbType.Int32
                colvarAno.MaxLength = 0
                colvarAno.AutoIncrement = False
                colvarAno.IsNullable = False
                colvarAno.IsPrimaryKey = False
                colvarAno.IsForeignKey = False
                colvarAno.IsReadOnly = False
                tbl.Columns.Add(colvarAno)

                BaseSchema = tbl
                DataService.Providers("SubSonicProviderTelsaTra").AddSchema("D_AnoLectivo", tbl)
            End If
        End Sub

#End Region

#Region "Query Accessor"

        ''' <summary>
        ''' Goes through Schema rather than BaseSchema, so a query can be built before any
        ''' AnoLectivo exists.
        ''' </summary>
        Public Shared Function CreateQuery() As Query
            Return New Query(Schema)
        End Function

#End Region

#Region "Table Structure"

        <XmlAttribute("Pk_AnoLectivo")> _
        Public Property Pk_AnoLectivo() As Integer
            Get
                Return GetColumnValue(Of Integer)(Columns.Pk_AnoLectivo)
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Pk_AnoLectivo, value)
            End Set
        End Property

        <XmlAttribute("Ano")> _
        Public Property Ano() As Integer
            Get
                Return GetColumnValue(Of Integer)(Columns.Ano)
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Ano, value)
            End Set
        End Property

#End Region

#Region "Columns Struct"

        ''' <summary>
        ''' The properties pass these strings to GetColumnValue and SetColumnValue. Each holds the
        ''' same text as a ColumnName set in GetTableSchema.
        ''' </summary>
        Public Structure Columns
            Dim x As Integer
            Public Shared Pk_AnoLectivo As String = "PK_AnoLectivo"
            Public Shared Ano As String = "Ano"

        End Structure

#End Region

#Region "Shared Insert, Update, Delete, and ExecuteScalar Methods"

        ''' <summary>
        ''' Saves a new row with only Ano set. Save gets the web user's name inside an ASP.NET
        ''' request and the thread principal's name otherwise.
        ''' </summary>
        Public Shared Sub Insert(ByVal varAno As Integer)
            Dim item As New AnoLectivo()

            item.Ano = varAno

            If System.Web.HttpContext.Current IsNot Nothing Then
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        End Sub

        ''' <summary>
        ''' Nothing is loaded first. The record is built with the given key and value, and IsNew =
        ''' False makes Save update that row instead of inserting. For example, Update(3, 2011) sets
        ''' Ano to 2011 on row 3.
        ''' </summary>
        Public Shared Sub Update(ByVal varPk_AnoLectivo As Integer, ByVal varAno As Integer)
            Dim item As New AnoLectivo()

            item.Pk_AnoLectivo = varPk_AnoLectivo
            item.Ano = varAno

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
        ''' Index 0 is the first column added in GetTableSchema, so reordering those Add calls
        ''' changes what this returns.
        ''' </summary>
        Public Shared ReadOnly Property Pk_AnoLectivoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(0)
            End Get
        End Property

        ''' <summary>
        ''' Index 1 is Ano, the second column added.
        ''' </summary>
        Public Shared ReadOnly Property AnoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(1)
            End Get
        End Property

#End Region

    End Class
End Namespace
