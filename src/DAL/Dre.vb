' Pairs an in-memory list filter with an active record for the D_DRE table, which has a
' database-generated key PK_DRE and one nullable text column, Descricao. Dre follows the same
' pattern as DistritosMISI: its constructors build and register the schema once, then either apply
' defaults or load a row, and its shared Insert and Update save under the current user's name.
' DreCollection.Filter narrows an already loaded list by checking each item against the
' collection's where clauses through reflection.
Imports SubSonic
Imports SubSonic.Utilities
Imports System.Xml.Serialization

Namespace DAL

    ''' <summary>
    ''' Strongly-typed collection for the Dre class.
    ''' </summary>
    <Serializable()> _
    Public Class DreCollection
        Inherits ActiveList(Of Dre, DreCollection)
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Walks the list from the last index to the first, so removing an item never shifts an
        ''' entry that has not been visited yet. An item is dropped as soon as one clause rejects
        ''' it: with a clause Descricao equals "A", an item whose Descricao is "B" is removed and
        ''' its remaining clauses are skipped.
        ''' </summary>
        Public Function Filter() As DreCollection
            For i As Integer = Count - 1 To 0 Step -1
                Dim item As Dre = Me(i)
                For Each clause As Where In wheres
                    Dim removeItem As Boolean = False
                    ' The clause's column name is matched to a public instance property while
                    ' ignoring case, so a clause on PK_DRE finds the Pk_Dre property.
                    Dim prop As System.Reflection.PropertyInfo = item.GetType().GetProperty(clause.ColumnName, System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.IgnoreCase)

                    If prop.CanRead Then
                        Dim val As Object = prop.GetValue(item, Nothing)

                        ' Only Equals comparisons are evaluated; a clause with any other
                        ' comparison never removes an item.
                        Select Case clause.Comparison
                            Case Comparison.Equals
                                ' Object.Equals compares boxed values including their type, so
                                ' Integer 5 and Long 5 are not equal and the item would be
                                ' removed.
                                If Not Object.Equals(val, clause.ParameterValue) Then
                                    removeItem = True
                                End If

                        End Select
                    End If
                    If removeItem Then
                        Remove(item)
                        Exit For
                    End If
                Next
            Next
            Return Me
        End Function

    End Class

    ''' <summary>
    ''' This is an ActiveRecord class which wraps the D_DRE table.
    ''' </summary>
    <Serializable()> _
    Public Class Dre
        Inherits ActiveRecord(Of Dre)
#Region ".ctors and Default Settings"

        ''' <summary>
        ''' New unsaved record: schema first, then defaults, then MarkNew, so Save inserts.
        ''' </summary>
        Public Sub New()
            SetSQLProps()
            InitSetDefaults()
            MarkNew()
        End Sub

        ''' <summary>
        ''' ForceDefaults replaces SetDefaults when useDatabaseDefaults is True; with False no
        ''' defaults are applied, but the record is still marked new.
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
        ''' Loads the row whose PK_DRE equals keyID, after defaults have been set.
        ''' </summary>
        Public Sub New(ByVal keyID As Object)
            SetSQLProps()
            InitSetDefaults()
            LoadByKey(keyID)
        End Sub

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
        ''' Builds the schema on first use when no constructor has run yet.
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
        ''' Guarded by IsSchemaInitialized, so the columns are built and registered only once.
        ''' PK_DRE must stay first and Descricao second, because the typed column accessors read
        ''' them at indexes 0 and 1.
        ''' </summary>
        Private Shared Sub GetTableSchema()
            If Not IsSchemaInitialized Then
                'Schema declaration
                Dim tbl As TableSchema.Table = New TableSchema.Table("D_DRE", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
                tbl.Columns = New TableSchema.TableColumnCollection()
                tbl.SchemaName = "dbo"

                Dim colvarPkDre As TableSchema.TableColumn = New TableSchema.TableColumn(tbl)
                colvarPkDre.ColumnName = "PK_DRE"
                colvarPkDre.DataType = DbType.Int32
                colvarPkDre.MaxLength = 0
                ' The key is generated by the database, so Insert leaves Pk_Dre unset.
                colvarPkDre.AutoIncrement = True
                colvarPkDre.IsNullable = False
                colvarPkDre.IsPrimaryKey = True
                colvarPkDre.IsForeignKey = False
                colvarPkDre.IsReadOnly = False
                tbl.Columns.Add(colvarPkDre)

                Dim colvarDescricao As TableSchema.TableColumn = New TableSchema.TableColumn(tbl)
                colvarDescricao.ColumnName = "Descricao"
                colvarDescricao.DataType = DbType.AnsiString
                colvarDescricao.MaxLength = 255
                colvarDescricao.AutoIncrement = False
                colvarDescricao.IsNullable = True
                colvarDescricao.IsPrimaryKey = False
                colvarDescricao.IsForeignKey = False
                colvarDescricao.IsReadOnly = False
                tbl.Columns.Add(colvarDescricao)

                ' Stored first so that Schema returns it; the provider name used for registration
                ' must match the one used to create the table above.
                BaseSchema = tbl
                ' add this schema to the provider
                ' so we can query it later
                DataService.Providers("SubSonicProviderTelsaTra").AddSchema("D_DRE", tbl)
            End If
        End Sub

#End Region

#Region "Query Accessor"

        Public Shared Function CreateQuery() As Query
            Return New Query(Schema)
        End Function

#End Region

#Region "Table Structure"

        ''' <summary>
        ''' The XML attribute is named Pk_Dre while the database column is PK_DRE.
        ''' </summary>
        <XmlAttribute("Pk_Dre")> _
        Public Property Pk_Dre() As Integer
            Get
                Return GetColumnValue(Of Integer)(Columns.Pk_Dre)
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Pk_Dre, value)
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

#End Region

#Region "Columns Struct"

        ''' <summary>
        ''' Column-name keys for the property accessors; x is the instance member that a Visual
        ''' Basic structure needs.
        ''' </summary>
        Public Structure Columns
            Dim x As Integer
            Public Shared Pk_Dre As String = "PK_DRE"
            Public Shared Descricao As String = "Descricao"

        End Structure

#End Region
#Region "Shared Insert, Update, Delete, and ExecuteScalar Methods"

        ''' <summary>
        ''' Only Descricao is supplied; the database assigns the key when the row is saved.
        ''' </summary>
        Public Shared Sub Insert(ByVal varDescricao As String)
            Dim item As New Dre()

            item.Descricao = varDescricao

            If System.Web.HttpContext.Current IsNot Nothing Then
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        End Sub

        ''' <summary>
        ''' Replaces the Descricao of the row with key varPk_Dre without reading the row first;
        ''' setting IsNew to False makes Save update rather than insert.
        ''' </summary>
        Public Shared Sub Update(ByVal varPk_Dre As Integer, ByVal varDescricao As String)
            Dim item As New Dre()

            item.Pk_Dre = varPk_Dre
            item.Descricao = varDescricao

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
        ''' Index 0 depends on PK_DRE being added first in GetTableSchema.
        ''' </summary>
        Public Shared ReadOnly Property Pk_DreColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(0)
            End Get
        End Property

        Public Shared ReadOnly Property DescricaoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(1)
            End Get
        End Property


#End Region

End Class
End Namespace
