' Maps the dbo D_SAE table, with an auto-increment integer key PK_SAE and a nullable Descricao
' text column, onto the ActiveRecord class Sae and the list type SaeCollection. Every Sae
' constructor first builds the shared table schema, once per type, and registers it with the
' "SubSonicProviderTelsaTra" provider; the Schema property, CreateQuery and the column accessors
' all reuse that schema. The typed properties read and write row values through the database
' column names held in the nested Columns structure. The shared Insert and Update helpers fill a
' fresh record and save it under the current web user's or thread principal's name. SaeCollection
' prunes already-loaded items in memory against its stored conditions.
Imports System.Xml.Serialization
Imports SubSonic

Namespace DAL

    ''' <summary>
    ''' Strongly-typed collection for the Sae class.
    ''' </summary>
    <Serializable> _
    Public Class SaeCollection
        Inherits ActiveList(Of Sae, SaeCollection)
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Filters an existing collection based on the set criteria. This is an in-memory filter
        ''' </summary>
        ''' <returns>SaeCollection</returns>
        Public Function Filter() As SaeCollection
            ' Walks from the last index down to zero so that removing an item never shifts an
            ' index still to be visited; an empty collection skips the loop entirely.
            For i As Integer = Me.Count - 1 To 0 Step -1
                Dim item As Sae = Me(i)
                ' Conditions combine as AND: an item survives only if every condition it is tested
                ' against matches.
                For Each condition As Where In Me.wheres
                    Dim remove As Boolean = False
                    ' If we can read the property value, get it here.
                    Dim property_ As System.Reflection.PropertyInfo = item.GetType().GetProperty(condition.ColumnName, System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.IgnoreCase)
                    ' The property is found by the condition's column name, ignoring case, so a
                    ' condition on "descricao" reads the Descricao property.
                    If property_.CanRead Then
                        Dim columnValue As Object = property_.GetValue(item, Nothing)
                        ' Only Equals comparisons are evaluated; a condition with any other
                        ' comparison leaves remove False and so never drops an item.
                        Select Case condition.Comparison
                            Case Comparison.Equals
                                ' Object.Equals compares both type and value, so a boxed Integer 5
                                ' in the column does not equal a Long 5 parameter, and that item
                                ' is removed.
                                If Not Object.Equals(columnValue, condition.ParameterValue) Then
                                    remove = True
                                End If
                        End Select
                    End If

                    ' If the where is NOT matched, remove the item and exit the loop.
                    If remove Then
                        Me.Remove(item)
                        ' Once an item is removed, its remaining conditions are skipped, so it is
                        ' never tested or removed a second time.
                        Exit For
                    End If

                Next
            Next

            ' Returns this same instance, now pruned, rather than a new collection.
            Return Me

        End Function
    End Class

    ''' <summary>
    ''' This is an ActiveRecord class which wraps the D_SAE table.
    ''' </summary>
    <Serializable> _
    Public Class Sae
        Inherits ActiveRecord(Of Sae)
#Region " .ctors and Default Settings "

        ''' <summary>
        ''' Builds the shared schema before anything else, then applies column defaults, then marks
        ''' the record new so that a later Save inserts it.
        ''' </summary>
        Public Sub New()
            SetSQLProps()
            InitSetDefaults()
            MarkNew()
        End Sub


        ''' <summary>
        ''' Skips SetDefaults, unlike the parameterless constructor; defaults are forced only when
        ''' useDatabaseDefaults is True, and the record is marked new either way.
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
        ''' Loads an existing row by its primary key value; unlike the other constructors, this one
        ''' does not mark the record new.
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

#End Region

#Region " Schema and Query Accessor  "

        Protected Shared Sub SetSQLProps()
            GetTableSchema()
        End Sub

        ''' <summary>
        ''' Builds the schema on first access if no constructor has run yet, so shared helpers such
        ''' as CreateQuery work before any Sae exists.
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
            ' The IsSchemaInitialized guard means the table definition is built and registered
            ' only once per type; later calls do nothing.
            If Not IsSchemaInitialized Then
                'Schema declaration
                Dim schemaTable As TableSchema.Table = New TableSchema.Table("D_SAE", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
                schemaTable.Columns = New TableSchema.TableColumnCollection
                schemaTable.SchemaName = "dbo"
                'columns
                Dim colvarPkSae As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
                colvarPkSae.ColumnName = "PK_SAE"
                colvarPkSae.DataType = DbType.Int32
                colvarPkSae.MaxLength = 0
                colvarPkSae.AutoIncrement = True
                colvarPkSae.IsNullable = False
                colvarPkSae.IsPrimaryKey = True
                colvarPkSae.IsForeignKey = False
                colvarPkSae.IsReadOnly = False

                ' The order in which columns are added fixes their indexes, PK_SAE at 0 and
                ' Descricao at 1, and Pk_SaeColumn and DescricaoColumn rely on those indexes.
                schemaTable.Columns.Add(colvarPkSae)

                Dim colvarDescricao As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
                colvarDescricao.ColumnName = "Descricao"
                colvarDescricao.DataType = DbType.AnsiString
                colvarDescricao.MaxLength = 255
                colvarDescricao.AutoIncrement = False
                colvarDescricao.IsNullable = True
                colvarDescricao.IsPrimaryKey = False
                colvarDescricao.IsForeignKey = False
                colvarDescricao.IsReadOnly = False

                schemaTable.Columns.Add(colvarDescricao)

                ' Stores the schema where the Schema property returns it, and registers it with
                ' the provider under "D_SAE" so that queries through that provider can resolve the
                ' table.
                BaseSchema = schemaTable
                'add this schema to the provider
                'so we can query it later
                DataService.Providers("SubSonicProviderTelsaTra").AddSchema("D_SAE", schemaTable)
            End If
        End Sub

        Public Shared Function CreateQuery() As Query
            Return New Query(Schema)
        End Function

#End Region

#Region " Props "

        <XmlAttribute("Pk_Sae")> _
        Public Property Pk_Sae() As Integer
            Get
                ' Reads by the database column name "PK_SAE" held in Columns, not by the property
                ' name.
                Return GetColumnValue(Of Integer)(Columns.Pk_Sae)
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Pk_Sae, value)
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

#Region " Shared Query Helper Methods "


        ''' <summary>
        ''' Inserts a record, can be used with the Object Data Source
        ''' </summary>
        Public Shared Sub Insert(ByVal varDescricao As String)
            ' The key is left unset because PK_SAE is auto-increment; Save runs with the web
            ' user's name when an HttpContext exists, and otherwise with the thread principal's
            ' name.
            Dim item As New Sae()

            item.Descricao = varDescricao

            If System.Web.HttpContext.Current IsNot Nothing Then
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        End Sub

        ''' <summary>
        ''' Updates a record, can be used with the Object Data Source
        ''' </summary>
        Public Shared Sub Update(ByVal varPk_Sae As Integer, ByVal varDescricao As String)
            Dim item As New Sae()

            item.Pk_Sae = varPk_Sae

            item.Descricao = varDescricao

            ' Marks this fresh, never-loaded record as existing, so Save writes it as an update of
            ' row varPk_Sae instead of inserting it; every column value comes from the arguments,
            ' not from the stored row.
            item.IsNew = False

            If System.Web.HttpContext.Current IsNot Nothing Then
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        End Sub

#End Region

#Region " Columns Props "

        Public Shared ReadOnly Property Pk_SaeColumn() As TableSchema.TableColumn
            Get
                ' Positional lookup that depends on the column order in GetTableSchema.
                Return Schema.Columns(0)
            End Get
        End Property

        Public Shared ReadOnly Property DescricaoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(1)
            End Get
        End Property

#End Region

#Region " Columns Struct "
        Public Structure Columns

            ''' <summary>
            ''' A VB structure must declare at least one instance field, and this one meets that
            ''' rule; the shared strings hold the real column names.
            ''' </summary>
            Dim x As Integer
            Public Shared Pk_Sae As String = "PK_SAE"
            Public Shared Descricao As String = "Descricao"

        End Structure
#End Region

    End Class

End Namespace
