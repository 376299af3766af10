' Maps one table row to an ActiveRecord with typed properties, and pairs it with a list type whose
' Filter trims an already-loaded list in memory. The table schema is built once, on first use by
' any constructor or by Schema, and registered with the named provider so queries can find it. The
' typed column accessors then read that schema by position. Nullable columns are exposed as plain
' values with a fallback, plus a HasValue companion that tells null from the fallback. The shared
' Insert and Update build a fresh record and save it under the current web user, or under the
' thread's principal outside a web request.
Imports SubSonic
Imports System.Xml.Serialization

Namespace DAL
<Serializable()> _
Public Class CursosCEF_Efa_Prof_MemisiCollection
    Inherits ActiveList(Of CursosCEF_Efa_Prof_Memisi, CursosCEF_Efa_Prof_MemisiCollection)


    ''' <summary>
    ''' Removes, in place, every loaded item that fails any where clause and returns this same list
    ''' instance. Only Equals clauses are applied; other comparison kinds never remove an item.
    ''' Example: with one where CodigoMISI = 5, items holding 5 stay, while items holding 7 or an
    ''' unset value (read as 0) are dropped.
    ''' </summary>
    Public Function Filter() As CursosCEF_Efa_Prof_MemisiCollection
        ' Walks backward so that removing the item at i does not shift the positions of items
        ' still to be visited.
        For i As Integer = Me.Count - 1 To 0 Step -1
            Dim item As CursosCEF_Efa_Prof_Memisi = Me(i)
            For Each col As Where In Me.wheres
                Dim remove As Boolean = False
                ' Each where's ColumnName is looked up as a public property name on the record, so
                ' it must match a property, case aside.
                Dim propInfo As System.Reflection.PropertyInfo = item.GetType().GetProperty(col.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                If propInfo.CanRead Then
                    Dim val As Object = propInfo.GetValue(item, Nothing)
                    Select Case col.Comparison
                        Case Comparison.Equals
                            ' Object.Equals on boxed values also compares types, so a parameter of
                            ' another numeric type, such as a Long 5, never matches this record's
                            ' Integer properties.
                            If Not Object.Equals(val, col.ParameterValue) Then
                                remove = True
                            End If
                    End Select
                End If
                ' Leaving the inner loop once the item is gone stops further clauses from being
                ' checked, so it is removed only once.
                If remove Then
                    Me.Remove(item)
                    Exit For
                End If
            Next
        Next
        Return Me
    End Function
End Class


''' <summary>
''' ActiveRecord class which wraps the D_CursosCEF_EFA_Prof_MEMISI table.
''' </summary>
<Serializable()> _
Public Class CursosCEF_Efa_Prof_Memisi
    Inherits ActiveRecord(Of CursosCEF_Efa_Prof_Memisi)
#Region ".ctors and Default Settings"


    ''' <summary>
    ''' The schema is set up first because defaults and column access rely on it; the record is then
    ''' marked new so a later Save treats it as an insert.
    ''' </summary>
    Public Sub New()
        SetSQLProps()
        InitSetDefaults()
        MarkNew()
    End Sub


    ''' <summary>
    ''' With False, neither SetDefaults nor ForceDefaults runs, unlike the parameterless
    ''' constructor; with True, the database defaults are forced.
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
    ''' Loads the row whose primary key equals keyID; the defaults are applied first and are then
    ''' replaced by the loaded values.
    ''' </summary>
    Public Sub New(ByVal keyID As Object)
        SetSQLProps()
        InitSetDefaults()
        LoadByKey(keyID)
    End Sub


    ''' <summary>
    ''' Loads by a single column; columnName should be one of the names in the Columns structure.
    ''' </summary>
    Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
        SetSQLProps()
        InitSetDefaults()
        LoadByParam(columnName, columnValue)
    End Sub

    ''' <summary>
    ''' Every constructor calls this first; the schema work itself happens only once, in
    ''' GetTableSchema.
    ''' </summary>
    Protected Shared Sub SetSQLProps()
        GetTableSchema()
    End Sub
#End Region


#Region "Schema and Query Accessor"
    ''' <summary>
    ''' Built lazily, so shared members such as CreateQuery and the typed column accessors work
    ''' before any instance exists.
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
    ''' Runs only while IsSchemaInitialized is false. The order of the Columns.Add calls sets each
    ''' column's index, which the Typed Columns accessors rely on: the key is 0, CodigoMISI is 1,
    ''' and so on up to ModifiedBy at 6. Reordering these calls or inserting a column shifts every
    ''' accessor after it.
    ''' </summary>
    Private Shared Sub GetTableSchema()
        If Not IsSchemaInitialized Then
            'Schema declaration
            Dim schema As New TableSchema.Table("D_CursosCEF_EFA_Prof_MEMISI", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
            schema.Columns = New TableSchema.TableColumnCollection()
            schema.SchemaName = "dbo"
            'columns

            Dim colvarPkCursoCEFEfaProfMemisi As New TableSchema.TableColumn(schema)
            colvarPkCursoCEFEfaProfMemisi.ColumnName = "PK_CursoCEF_EFA_Prof_MEMISI"
            colvarPkCursoCEFEfaProfMemisi.DataType = DbType.Int32
            colvarPkCursoCEFEfaProfMemisi.MaxLength = 0
            ' The database generates the key, which is why Insert never sets it.
            colvarPkCursoCEFEfaProfMemisi.AutoIncrement = True
            colvarPkCursoCEFEfaProfMemisi.IsNullable = False
            colvarPkCursoCEFEfaProfMemisi.IsPrimaryKey = True
            colvarPkCursoCEFEfaProfMemisi.IsForeignKey = False
            colvarPkCursoCEFEfaProfMemisi.IsReadOnly = False
            schema.Columns.Add(colvarPkCursoCEFEfaProfMemisi)

            Dim colvarCodigoMISI As New TableSchema.TableColumn(schema)
            colvarCodigoMISI.ColumnName = "CodigoMISI"
            colvarCodigoMISI.DataType = DbType.Int32
            colvarCodigoMISI.MaxLength = 0
            colvarCodigoMISI.AutoIncrement = False
            colvarCodigoMISI.IsNullable = True
            colvarCodigoMISI.IsPrimaryKey = False
            colvarCodigoMISI.IsForeignKey = False
            colvarCodigoMISI.IsReadOnly = False
            schema.Columns.Add(colvarCodigoMISI)

            Dim colvarDescricao As New TableSchema.TableColumn(schema)
            colvarDescricao.ColumnName = "Descricao"
            colvarDescricao.DataType = DbType.AnsiString
            ' Descricao holds up to 255 characters; CreatedBy and ModifiedBy allow 50.
            colvarDescricao.MaxLength = 255
            colvarDescricao.AutoIncrement = False
            colvarDescricao.IsNullable = True
            colvarDescricao.IsPrimaryKey = False
            colvarDescricao.IsForeignKey = False
            colvarDescricao.IsReadOnly = False
            schema.Columns.Add(colvarDescricao)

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

            ' BaseSchema is assigned before registration, so Schema returns this same object from
            ' here on.
            BaseSchema = schema
            'add this schema to the provider
            'so we can query it later
            DataService.Providers("SubSonicProviderTelsaTra").AddSchema("D_CursosCEF_EFA_Prof_MEMISI", schema)
        End If
    End Sub

    ''' <summary>
    ''' Queries built here target this table through the schema registered above.
    ''' </summary>
    Public Shared Function CreateQuery() As Query
        Return New Query(Schema)
    End Function
#End Region

#Region "Props"
    <XmlAttribute("Pk_CursoCEF_Efa_Prof_Memisi")> _
    Public Property Pk_CursoCEF_Efa_Prof_Memisi() As Integer
        Get
            Return GetColumnValue(Of Integer)(Columns.Pk_CursoCEF_Efa_Prof_Memisi)
        End Get
        Set(ByVal value As Integer)
            SetColumnValue(Columns.Pk_CursoCEF_Efa_Prof_Memisi, value)
        End Set
    End Property

    <XmlAttribute("CodigoMISI")> _
    Public Property CodigoMISI() As Integer
        Get
            ' A null column reads as 0 here; use CodigoMISIHasValue to tell a null apart from a
            ' stored 0.
            Return GetColumnValue(Of Nullable(Of Integer))(Columns.CodigoMISI).GetValueOrDefault
        End Get
        Set(ByVal value As Integer)
            SetColumnValue(Columns.CodigoMISI, value)
        End Set
    End Property

    <XmlIgnore()> _
    Public Property CodigoMISIHasValue() As Boolean
        Get
            Return Not (GetColumnValue(Of Nullable(Of Integer))(Columns.CodigoMISI) Is Nothing)
        End Get
        Set(ByVal value As Boolean)
            ' False clears the column to null; True stores 0 only when the column is null and
            ' leaves any existing value untouched. Example: null followed by True gives 0, while
            ' 42 followed by True stays 42.
            If Not value Then
                SetColumnValue(Columns.CodigoMISI, Nothing)
            Else
                If value And Not CodigoMISIHasValue Then
                    SetColumnValue(Columns.CodigoMISI, 0)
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

    <XmlAttribute("CreatedOn")> _
    Public Property CreatedOn() As DateTime
        Get
            ' A null date reads as the fixed fallback date built here; CreatedOnHasValue tells a
            ' stored date from this fallback.
            Return GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn).GetValueOrDefault(New DateTime(1900, 1, 1))
        End Get
        Set(ByVal value As DateTime)
            SetColumnValue(Columns.CreatedOn, value)
        End Set
    End Property

    <XmlIgnore()> _
    Public Property CreatedOnHasValue() As Boolean
        Get
            Return Not (GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn) Is Nothing)
        End Get
        Set(ByVal value As Boolean)
            ' False clears the column to null; True stores the same fallback date only when the
            ' column is null, after which HasValue reports True even though the getter returns the
            ' fallback.
            If Not value Then
                SetColumnValue(Columns.CreatedOn, Nothing)
            Else
                If value And Not CreatedOnHasValue Then
                    SetColumnValue(Columns.CreatedOn, New DateTime(1900, 1, 1))
                End If
            End If
        End Set
    End Property

    <XmlAttribute("CreatedBy")> _
    Public Property CreatedBy() As String
        Get
            Return GetColumnValue(Of String)(Columns.CreatedBy)
        End Get
        Set(ByVal value As String)
            SetColumnValue(Columns.CreatedBy, value)
        End Set
    End Property

    <XmlAttribute("ModifiedOn")> _
    Public Property ModifiedOn() As DateTime
        Get
            ' A null value reads as the same fallback date used for CreatedOn.
            Return GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn).GetValueOrDefault(New DateTime(1900, 1, 1))
        End Get
        Set(ByVal value As DateTime)
            SetColumnValue(Columns.ModifiedOn, value)
        End Set
    End Property

    <XmlIgnore()> _
    Public Property ModifiedOnHasValue() As Boolean
        Get
            Return Not (GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn) Is Nothing)
        End Get
        Set(ByVal value As Boolean)
            ' Follows the same rules as CreatedOnHasValue: False stores null, and True fills in
            ' the fallback date only when the column is empty.
            If Not value Then
                SetColumnValue(Columns.ModifiedOn, Nothing)
            Else
                If value And Not ModifiedOnHasValue Then
                    SetColumnValue(Columns.ModifiedOn, New DateTime(1900, 1, 1))
                End If
            End If
        End Set
    End Property

    <XmlAttribute("ModifiedBy")> _
    Public Property ModifiedBy() As String
        Get
            Return GetColumnValue(Of String)(Columns.ModifiedBy)
        End Get
        Set(ByVal value As String)
            SetColumnValue(Columns.ModifiedBy, value)
        End Set
    End Property

#End Region


#Region "Shared Insert"

    ''' <summary>
    ''' Builds and saves a new row from the arguments, leaving the key to the database. The number
    ''' and both dates are plain values, so this method always stores them non-null.
    ''' </summary>
    Public Shared Sub Insert(ByVal varCodigoMISI As Integer, ByVal varDescricao As String, ByVal varCreatedOn As DateTime, ByVal varCreatedBy As String, ByVal varModifiedOn As DateTime, ByVal varModifiedBy As String)
        Dim item As New CursosCEF_Efa_Prof_Memisi()
        item.CodigoMISI = varCodigoMISI
        item.Descricao = varDescricao
        item.CreatedOn = varCreatedOn
        item.CreatedBy = varCreatedBy
        item.ModifiedOn = varModifiedOn
        item.ModifiedBy = varModifiedBy
        ' The save is attributed to the web request's user when a request exists, and otherwise to
        ' the current thread's principal.
        If (System.Web.HttpContext.Current IsNot Nothing) Then
            item.Save(System.Web.HttpContext.Current.User.Identity.Name)
        Else
            item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
        End If
    End Sub
#End Region


#Region "Shared Update"

    ''' <summary>
    ''' Overwrites every column of the row that has the given key.
    ''' </summary>
    Public Shared Sub Update(ByVal varPk_CursoCEF_Efa_Prof_Memisi As Integer, ByVal varCodigoMISI As Integer, ByVal varDescricao As String, ByVal varCreatedOn As DateTime, ByVal varCreatedBy As String, ByVal varModifiedOn As DateTime, ByVal varModifiedBy As String)
        Dim item As New CursosCEF_Efa_Prof_Memisi()
        item.Pk_CursoCEF_Efa_Prof_Memisi = varPk_CursoCEF_Efa_Prof_Memisi
        item.CodigoMISI = varCodigoMISI
        item.Descricao = varDescricao
        item.CreatedOn = varCreatedOn
        item.CreatedBy = varCreatedBy
        item.ModifiedOn = varModifiedOn
        item.ModifiedBy = varModifiedBy
        ' Marks the record as existing so Save writes an update for the given key instead of
        ' inserting a new row. Nothing is loaded first, so every column takes the passed value,
        ' and callers must pass the current values for any fields they mean to keep.
        item.IsNew = False
        If (System.Web.HttpContext.Current IsNot Nothing) Then
            item.Save(System.Web.HttpContext.Current.User.Identity.Name)
        Else
            item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
        End If
    End Sub
#End Region


#Region "Typed Columns"

    ''' <summary>
    ''' Each accessor reads the schema by position, so its index must match the order of the Add
    ''' calls in GetTableSchema.
    ''' </summary>
    Public Shared ReadOnly Property Pk_CursoCEF_Efa_Prof_MemisiColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(0)
        End Get
    End Property

    Public Shared ReadOnly Property CodigoMISIColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(1)
        End Get
    End Property

    Public Shared ReadOnly Property DescricaoColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(2)
        End Get
    End Property

    Public Shared ReadOnly Property CreatedOnColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(3)
        End Get
    End Property

    Public Shared ReadOnly Property CreatedByColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(4)
        End Get
    End Property

    Public Shared ReadOnly Property ModifiedOnColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(5)
        End Get
    End Property

    Public Shared ReadOnly Property ModifiedByColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(6)
        End Get
    End Property

#End Region


#Region "Columns Struct"
    ''' <summary>
    ''' Holds the column names as stored in the table; these are the strings that GetColumnValue and
    ''' SetColumnValue take. The key's name differs from its property name only by case, which the
    ''' case-insensitive lookup in Filter tolerates.
    ''' </summary>
    Public Structure Columns
        Public x As Integer
        Public Shared Pk_CursoCEF_Efa_Prof_Memisi As String = "PK_CursoCEF_EFA_Prof_MEMISI"
        Public Shared CodigoMISI As String = "CodigoMISI"
        Public Shared Descricao As String = "Descricao"
        Public Shared CreatedOn As String = "CreatedOn"
        Public Shared CreatedBy As String = "CreatedBy"
        Public Shared ModifiedOn As String = "ModifiedOn"
        Public Shared ModifiedBy As String = "ModifiedBy"
    End Structure

#End Region

End Class

End Namespace
