' Maps the D_DistritosMISI table of the dbo schema to an active record, where each instance holds
' one row's five column values and reads and writes them through typed properties keyed by the
' names in Columns. GetTableSchema builds the table schema once, stores it as BaseSchema and
' registers it with the SubSonicProviderTelsaTra provider. Every constructor runs that step before
' defaulting or loading values, so Schema, CreateQuery and the typed column accessors can rely on
' it. The shared Insert and Update helpers build a fresh instance, copy their arguments into it
' and save it under the current user's name.
Imports SubSonic
Imports SubSonic.Utilities
Imports System.Xml.Serialization

Namespace DAL

    ''' <summary>
    ''' This is an ActiveRecord class which wraps the D_DistritosMISI table.
    ''' </summary>
    <Serializable()> _
    Public Class DistritosMISI
        Inherits ActiveRecord(Of DistritosMISI)
#Region ".ctors and Default Settings"

        ''' <summary>
        ''' Builds a new unsaved row in a fixed order: schema first, then the schema's default
        ''' values, then MarkNew so that a later Save inserts rather than updates.
        ''' </summary>
        Public Sub New()
            SetSQLProps()
            InitSetDefaults()
            MarkNew()
        End Sub

        ''' <summary>
        ''' With useDatabaseDefaults True, ForceDefaults takes the place of the plain SetDefaults
        ''' step; with False no defaults are applied at all, yet the row is still marked new.
        ''' </summary>
        Public Sub New(ByVal useDatabaseDefaults As Boolean)
            SetSQLProps()
            If useDatabaseDefaults Then
                ForceDefaults()
            End If
            MarkNew()
        End Sub

        ''' <summary>
        ''' Gives the keyed and default constructors one shared defaulting step.
        ''' </summary>
        Private Sub InitSetDefaults()
            SetDefaults()
        End Sub

        ''' <summary>
        ''' Loads the existing row whose PK_DistritosMISI equals keyID, after defaults are applied
        ''' so the fields start from known values.
        ''' </summary>
        Public Sub New(ByVal keyID As Object)
            SetSQLProps()
            InitSetDefaults()
            LoadByKey(keyID)
        End Sub

        ''' <summary>
        ''' Loads by any column; columnName should be one of the names in Columns, such as
        ''' Columns.CodDist, so that it matches a schema column.
        ''' </summary>
        Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
            SetSQLProps()
            InitSetDefaults()
            LoadByParam(columnName, columnValue)
        End Sub

        ''' <summary>
        ''' Called at the start of every constructor, so the schema exists before any column value
        ''' is read or set.
        ''' </summary>
        Protected Shared Sub SetSQLProps()
            GetTableSchema()
        End Sub

#End Region

#Region "Schema Accessor"

        ''' <summary>
        ''' Builds the schema on demand while BaseSchema is still Nothing, so shared callers such as
        ''' CreateQuery work before any instance has been created.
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
        ''' The body runs only while IsSchemaInitialized is False, so repeated constructor calls do
        ''' not rebuild the column list or register it again.
        ''' </summary>
        Private Shared Sub GetTableSchema()
            If Not IsSchemaInitialized Then
                'Schema declaration
                Dim tbl As TableSchema.Table = New TableSchema.Table("D_DistritosMISI", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
                tbl.Columns = New TableSchema.TableColumnCollection()
                tbl.SchemaName = "dbo"

                ' Columns are added in table order: PK_DistritosMISI at index 0, then CodDist,
                ' Distrito, DistritoAscii and IDWinga at indexes 1 to 4. The typed column
                ' accessors below read Schema.Columns by these positions, so inserting or
                ' reordering a column here changes what they return.
                Dim colvarPkDistritosMISI As TableSchema.TableColumn = New TableSchema.TableColumn(tbl)
                colvarPkDistritosMISI.ColumnName = "PK_DistritosMISI"
                colvarPkDistritosMISI.DataType = DbType.Int32
                colvarPkDistritosMISI.MaxLength = 0
                ' AutoIncrement on the primary key marks it as generated by the database, which is
                ' why Insert never sets Pk_DistritosMISI.
                colvarPkDistritosMISI.AutoIncrement = True
                colvarPkDistritosMISI.IsNullable = False
                colvarPkDistritosMISI.IsPrimaryKey = True
                colvarPkDistritosMISI.IsForeignKey = False
                colvarPkDistritosMISI.IsReadOnly = False
                tbl.Columns.Add(colvarPkDistritosMISI)

                Dim colvarCodDist As TableSchema.TableColumn = New TableSchema.TableColumn(tbl)
                colvarCodDist.ColumnName = "CodDist"
                colvarCodDist.DataType = DbType.AnsiString
                ' MaxLength is a character count for the AnsiString columns (50 here, 255 for the
                ' two name columns) and 0 for the Int32 columns.
                colvarCodDist.MaxLength = 50
                colvarCodDist.AutoIncrement = False
                colvarCodDist.IsNullable = True
                colvarCodDist.IsPrimaryKey = False
                colvarCodDist.IsForeignKey = False
                colvarCodDist.IsReadOnly = False
                tbl.Columns.Add(colvarCodDist)

                Dim colvarDistrito As TableSchema.TableColumn = New TableSchema.TableColumn(tbl)
                colvarDistrito.ColumnName = "Distrito"
                colvarDistrito.DataType = DbType.AnsiString
                colvarDistrito.MaxLength = 255
                colvarDistrito.AutoIncrement = False
                colvarDistrito.IsNullable = True
                colvarDistrito.IsPrimaryKey = False
                colvarDistrito.IsForeignKey = False
                colvarDistrito.IsReadOnly = False
                tbl.Columns.Add(colvarDistrito)

                Dim colvarDistritoAscii As TableSchema.TableColumn = New TableSchema.TableColumn(tbl)
                colvarDistritoAscii.ColumnName = "DistritoAscii"
                colvarDistritoAscii.DataType = DbType.AnsiString
                colvarDistritoAscii.MaxLength = 255
                colvarDistritoAscii.AutoIncrement = False
                colvarDistritoAscii.IsNullable = True
                colvarDistritoAscii.IsPrimaryKey = False
                colvarDistritoAscii.IsForeignKey = False
                colvarDistritoAscii.IsReadOnly = False
                tbl.Columns.Add(colvarDistritoAscii)

                ' IDWinga is the only nullable integer column, which is why its property below
                ' needs the extra HasValue handling.
                Dim colvarIDWinga As TableSchema.TableColumn = New TableSchema.TableColumn(tbl)
                colvarIDWinga.ColumnName = "IDWinga"
                colvarIDWinga.DataType = DbType.Int32
                colvarIDWinga.MaxLength = 0
                colvarIDWinga.AutoIncrement = False
                colvarIDWinga.IsNullable = True
                colvarIDWinga.IsPrimaryKey = False
                colvarIDWinga.IsForeignKey = False
                colvarIDWinga.IsReadOnly = False
                tbl.Columns.Add(colvarIDWinga)

                ' The schema is stored first, so Schema returns it from now on, and is then
                ' registered with the same provider named when the table was created; both
                ' provider names must stay identical.
                BaseSchema = tbl
                ' add this schema to the provider
                ' so we can query it later
                DataService.Providers("SubSonicProviderTelsaTra").AddSchema("D_DistritosMISI", tbl)
            End If
        End Sub

#End Region

#Region "Query Accessor"

        ''' <summary>
        ''' Binds the query to Schema, which triggers schema setup if no instance has done it yet.
        ''' </summary>
        Public Shared Function CreateQuery() As Query
            Return New Query(Schema)
        End Function

#End Region

#Region "Table Structure"

        ''' <summary>
        ''' Serialized as an XML attribute named Pk_DistritosMISI, while the database column name in
        ''' Columns is PK_DistritosMISI.
        ''' </summary>
        <XmlAttribute("Pk_DistritosMISI")> _
        Public Property Pk_DistritosMISI() As Integer
            Get
                Return GetColumnValue(Of Integer)(Columns.Pk_DistritosMISI)
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Pk_DistritosMISI, value)
            End Set
        End Property

        <XmlAttribute("CodDist")> _
        Public Property CodDist() As String
            Get
                Return GetColumnValue(Of String)(Columns.CodDist)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.CodDist, value)
            End Set
        End Property

        <XmlAttribute("Distrito")> _
        Public Property Distrito() As String
            Get
                Return GetColumnValue(Of String)(Columns.Distrito)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.Distrito, value)
            End Set
        End Property

        <XmlAttribute("DistritoAscii")> _
        Public Property DistritoAscii() As String
            Get
                Return GetColumnValue(Of String)(Columns.DistritoAscii)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.DistritoAscii, value)
            End Set
        End Property

        <XmlAttribute("IDWinga")> _
        Public Property IDWinga() As Integer
            Get
                ' A NULL column comes back as an empty Nullable and is reported as 0, so callers
                ' cannot tell NULL from a stored 0 without IDWingaHasValue.
                Dim tmp As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.IDWinga)
                If Not tmp.HasValue Then
                    Return 0
                Else
                    Return tmp.Value
                End If
            End Get
            Set(ByVal value As Integer)
                ' Always stores a non-null integer; setting the column to NULL is possible only
                ' through IDWingaHasValue.
                SetColumnValue(Columns.IDWinga, value)
            End Set
        End Property
        ''' <summary>
        ''' Kept out of XML serialization because it only reports whether IDWinga is NULL and holds
        ''' no data of its own.
        ''' </summary>
        <XmlIgnore()> _
        Public Property IDWingaHasValue() As Boolean
            Get
                If GetColumnValue(Of Nullable(Of Integer))(Columns.IDWinga).HasValue Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(ByVal value As Boolean)
                Dim tmp As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.IDWinga)
                ' False writes NULL. True writes 0 only when the column is NULL and leaves an
                ' existing value untouched, so a stored 7 stays 7.
                If Not value Then
                    SetColumnValue(Columns.IDWinga, Nothing)
                ElseIf value And Not tmp.HasValue Then
                    SetColumnValue(Columns.IDWinga, 0)
                End If
            End Set
        End Property

#End Region

#Region "Columns Struct"

        ''' <summary>
        ''' Holds the column names that the property accessors use as keys; the unused x field gives
        ''' the structure the instance member that Visual Basic requires.
        ''' </summary>
        Public Structure Columns
            Dim x As Integer
            Public Shared Pk_DistritosMISI As String = "PK_DistritosMISI"
            Public Shared CodDist As String = "CodDist"
            Public Shared Distrito As String = "Distrito"
            Public Shared DistritoAscii As String = "DistritoAscii"
            Public Shared IDWinga As String = "IDWinga"

        End Structure

#End Region
#Region "Shared Insert, Update, Delete, and ExecuteScalar Methods"

        ''' <summary>
        ''' Creates a new row from the arguments and saves it, leaving the key to the database.
        ''' Because varIDWinga is an Integer, this helper never saves IDWinga as NULL.
        ''' </summary>
        Public Shared Sub Insert(ByVal varCodDist As String, ByVal varDistrito As String, ByVal varDistritoAscii As String, ByVal varIDWinga As Integer)
            Dim item As New DistritosMISI()

            item.CodDist = varCodDist
            item.Distrito = varDistrito
            item.DistritoAscii = varDistritoAscii
            item.IDWinga = varIDWinga

            ' Inside a web request the save is recorded under the HTTP user's name; otherwise the
            ' current thread principal's identity name is used.
            If System.Web.HttpContext.Current IsNot Nothing Then
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        End Sub

        ''' <summary>
        ''' Overwrites every column of the row with key varPk_DistritosMISI without loading it
        ''' first, so each argument replaces the stored value, even when a text argument is Nothing.
        ''' </summary>
        Public Shared Sub Update(ByVal varPk_DistritosMISI As Integer, ByVal varCodDist As String, ByVal varDistrito As String, ByVal varDistritoAscii As String, ByVal varIDWinga As Integer)
            Dim item As New DistritosMISI()

            item.Pk_DistritosMISI = varPk_DistritosMISI
            item.CodDist = varCodDist
            item.Distrito = varDistrito
            item.DistritoAscii = varDistritoAscii
            item.IDWinga = varIDWinga

            ' Clearing IsNew makes Save treat this fresh instance as an existing row to update
            ' instead of inserting a new one.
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
        ''' Index 0 depends on PK_DistritosMISI being added first in GetTableSchema; the accessors
        ''' below likewise use indexes 1 to 4.
        ''' </summary>
        Public Shared ReadOnly Property Pk_DistritosMISIColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(0)
            End Get
        End Property

        Public Shared ReadOnly Property CodDistColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(1)
            End Get
        End Property

        Public Shared ReadOnly Property DistritoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(2)
            End Get
        End Property

        Public Shared ReadOnly Property DistritoAsciiColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(3)
            End Get
        End Property

        Public Shared ReadOnly Property IDWingaColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(4)
            End Get
        End Property


#End Region

End Class
End Namespace
