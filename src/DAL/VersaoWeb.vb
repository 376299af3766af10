Imports SubSonic
Imports SubSonic.Utilities
Imports System.Xml.Serialization

Namespace DAL

    ''' <summary>
    ''' This is an ActiveRecord class which wraps the D_VersaoWeb table.
    ''' </summary>
    <Serializable()> _
    Public Class VersaoWeb
        Inherits ActiveRecord(Of VersaoWeb)

#Region ".ctors and Default Settings"

        ''' <summary>
        ''' Makes sure the shared schema exists, applies defaults, and marks the record new so that
        ''' the next Save inserts it.
        ''' </summary>
        Public Sub New()
            SetSQLProps()
            InitSetDefaults()
            MarkNew()
        End Sub

        ''' <summary>
        ''' Skips InitSetDefaults. ForceDefaults runs only when asked, and the record is marked new
        ''' either way.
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
        ''' Loads the row whose PK_VersaoWeb equals keyID. Defaults are applied before the load.
        ''' </summary>
        Public Sub New(ByVal keyID As Object)
            SetSQLProps()
            InitSetDefaults()
            LoadByKey(keyID)
        End Sub

        ''' <summary>
        ''' Loads by any single column, for example Columns.Versao with a version string. Pass a
        ''' name from Columns so it matches the schema.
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
        ''' Builds the schema when BaseSchema is Nothing, so CreateQuery and the typed columns work
        ''' without first creating a record.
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
        ''' Guarded by IsSchemaInitialized, so the table is described once and then reused. The four
        ''' columns are added in the order the typed column properties index them, 0 to 3.
        ''' </summary>
        Private Shared Sub GetTableSchema()
            If Not IsSchemaInitialized Then
                Dim tbl As TableSchema.Table = New TableSchema.Table("D_VersaoWeb", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
                tbl.Columns = New TableSchema.TableColumnCollection()
                tbl.SchemaName = "dbo"

                Dim colvarPk_VersaoWeb As TableSchema.TableColumn = New TableSchema.TableColumn(tbl)
                colvarPk_VersaoWeb.ColumnName = "PK_VersaoWeb"
                colvarPk_VersaoWeb.DataType = DbType.Int32
                colvarPk_VersaoWeb.MaxLength = 0
                ' The database generates this key, so Insert does not set it, while Update needs
                ' it to select the row.
                colvarPk_VersaoWeb.AutoIncrement = True
                colvarPk_VersaoWeb.IsNullable = False
                colvarPk_VersaoWeb.IsPrimaryKey = True
                colvarPk_VersaoWeb.IsForeignKey = False
                colvarPk_VersaoWeb.IsReadOnly = False
                tbl.Columns.Add(colvarPk_VersaoWeb)

                Dim colvarFk_Escola As TableSchema.TableColumn = New TableSchema.TableColumn(tbl)
                colvarFk_Escola.ColumnName = "FK_Escola"
                colvarFk_Escola.DataType = DbType.Int32
                colvarFk_Escola.MaxLength = 0
                colvarFk_Escola.AutoIncrement = False
                ' FK_Escola is the only nullable column here, which is why Fk_Escola has a
                ' HasValue companion. This schema does not mark it as a foreign key.
                colvarFk_Escola.IsNullable = True
                colvarFk_Escola.IsPrimaryKey = False
                colvarFk_Escola.IsForeignKey = False
                colvarFk_Escola.IsReadOnly = False
                tbl.Columns.Add(colvarFk_Escola)

                Dim colvarVersao As TableSchema.TableColumn = New TableSchema.TableColumn(tbl)
                colvarVersao.ColumnName = "Versao"
                colvarVersao.DataType = DbType.AnsiString
                ' The schema declares Versao as an AnsiString of at most 50 characters.
                colvarVersao.MaxLength = 50
                colvarVersao.AutoIncrement = False
                colvarVersao.IsNullable = False
                colvarVersao.IsPrimaryKey = False
                colvarVersao.IsForeignKey = False
                colvarVersao.IsReadOnly = False
                tbl.Columns.Add(colvarVersao)

                Dim colvarCreatedOn As TableSchema.TableColumn = New TableSchema.TableColumn(tbl)
                colvarCreatedOn.ColumnName = "CreatedOn"
                colvarCreatedOn.DataType = DbType.DateTime
                colvarCreatedOn.MaxLength = 0
                colvarCreatedOn.AutoIncrement = False
                colvarCreatedOn.IsNullable = False
                colvarCreatedOn.IsPrimaryKey = False
                colvarCreatedOn.IsForeignKey = False
                colvarCreatedOn.IsReadOnly = False
                ' The database default expression is recorded on the column, yet Insert still
                ' passes an explicit CreatedOn.
                colvarCreatedOn.DefaultSetting = "(getdate())"
                tbl.Columns.Add(colvarCreatedOn)

                BaseSchema = tbl
                DataService.Providers("SubSonicProviderTelsaTra").AddSchema("D_VersaoWeb", tbl)
            End If
        End Sub

#End Region

#Region "Query Accessor"

        ''' <summary>
        ''' Goes through Schema, so a query can be built before any VersaoWeb exists.
        ''' </summary>
        Public Shared Function CreateQuery() As Query
            Return New Query(Schema)
        End Function

#End Region

#Region "Table Structure"

        <XmlAttribute("Pk_VersaoWeb")> _
        Public Property Pk_VersaoWeb() As Integer
            Get
                Return GetColumnValue(Of Integer)(Columns.Pk_VersaoWeb)
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Pk_VersaoWeb, value)
            End Set
        End Property

        <XmlAttribute("Fk_Escola")> _
        Public Property Fk_Escola() As Integer
            Get
                ' NULL reads as 0, so a missing FK_Escola and a stored 0 look alike. Check
                ' Fk_EscolaHasValue when the difference matters.
                Dim temp As System.Nullable(Of Integer) = GetColumnValue(Of System.Nullable(Of Integer))(Columns.Fk_Escola)
                If temp.HasValue Then
                    Return temp.Value
                Else
                    Return 0
                End If
            End Get
            Set(ByVal value As Integer)
                ' Any assignment, including 0, stores a value, so only Fk_EscolaHasValue can
                ' return the column to NULL.
                SetColumnValue(Columns.Fk_Escola, value)
            End Set
        End Property

        ''' <summary>
        ''' Kept out of XML, so serialization writes only Fk_Escola, and a NULL column is written as
        ''' 0.
        ''' </summary>
        <XmlIgnore()> _
        Public Property Fk_EscolaHasValue() As Boolean
            Get
                Return GetColumnValue(Of System.Nullable(Of Integer))(Columns.Fk_Escola).HasValue
            End Get
            Set(ByVal value As Boolean)
                ' False clears the column to NULL whatever it held. True writes 0 only when the
                ' column is NULL and otherwise keeps the stored value, so Fk_Escola reads the same
                ' before and after.
                If Not value Then
                    SetColumnValue(Columns.Fk_Escola, Nothing)
                ElseIf Not GetColumnValue(Of System.Nullable(Of Integer))(Columns.Fk_Escola).HasValue Then
                    SetColumnValue(Columns.Fk_Escola, 0)
                End If
            End Set
        End Property

        <XmlAttribute("Versao")> _
        Public Property Versao() As String
            Get
                ' Returned as stored, with no default substituted for a missing value.
                Return GetColumnValue(Of String)(Columns.Versao)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.Versao, value)
            End Set
        End Property

        <XmlAttribute("CreatedOn")> _
        Public Property CreatedOn() As DateTime
            Get
                ' Read as a plain DateTime with no NULL handling, which matches the column's
                ' IsNullable = False.
                Return GetColumnValue(Of DateTime)(Columns.CreatedOn)
            End Get
            Set(ByVal value As DateTime)
                SetColumnValue(Columns.CreatedOn, value)
            End Set
        End Property

#End Region

#Region "Columns Struct"

        ''' <summary>
        ''' The properties pass these strings to GetColumnValue and SetColumnValue. Each holds the
        ''' same text as a ColumnName in GetTableSchema.
        ''' </summary>
        Public Structure Columns
            Dim x As Integer
            Public Shared Pk_VersaoWeb As String = "PK_VersaoWeb"
            Public Shared Fk_Escola As String = "FK_Escola"
            Public Shared Versao As String = "Versao"
            Public Shared CreatedOn As String = "CreatedOn"

        End Structure

#End Region

#Region "Shared Insert, Update, Delete, and ExecuteScalar Methods"

        ''' <summary>
        ''' Because Fk_Escola takes an Integer, this method cannot leave FK_Escola NULL, and
        ''' CreatedOn comes from the caller. Save gets the web user's name inside an ASP.NET request
        ''' and the thread principal's name otherwise.
        ''' </summary>
        Public Shared Sub Insert(ByVal varFk_Escola As Integer, ByVal varVersao As String, ByVal varCreatedOn As DateTime)
            Dim item As New VersaoWeb()

            item.Fk_Escola = varFk_Escola
            item.Versao = varVersao
            item.CreatedOn = varCreatedOn

            If System.Web.HttpContext.Current IsNot Nothing Then
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        End Sub

        ''' <summary>
        ''' Nothing is loaded first. All four columns are set from the arguments, and IsNew = False
        ''' makes Save update the row with varPk_VersaoWeb. Callers must pass the current Versao and
        ''' CreatedOn to keep them unchanged.
        ''' </summary>
        Public Shared Sub Update(ByVal varPk_VersaoWeb As Integer, ByVal varFk_Escola As Integer, ByVal varVersao As String, ByVal varCreatedOn As DateTime)
            Dim item As New VersaoWeb()

            item.Pk_VersaoWeb = varPk_VersaoWeb
            item.Fk_Escola = varFk_Escola
            item.Versao = varVersao
            item.CreatedOn = varCreatedOn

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
        ''' Indexes follow the Add order in GetTableSchema, so moving an Add call would shift every
        ''' typed column.
        ''' </summary>
        Public Shared ReadOnly Property Pk_VersaoWebColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(0)
            End Get
        End Property

        Public Shared ReadOnly Property Fk_EscolaColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(1)
            End Get
        End Property

        Public Shared ReadOnly Property VersaoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(2)
            End Get
        End Property

        ''' <summary>
        ''' Index 3 is CreatedOn, the last column added.
        ''' </summary>
        Public Shared ReadOnly Property CreatedOnColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(3)
            End Get
        End Property

#End Region

    End Class
End Namespace
