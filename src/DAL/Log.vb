' Maps rows of the D_Log table onto Log objects through the ActiveRecord base class, describing
' the table's nine columns in a schema that is built once and registered with the
' SubSonicProviderTelsaTra provider. Every constructor builds or reuses that schema before
' anything else. It then either marks the object new or loads a row by key or by a column value.
' Typed properties read and write values by the names in the Columns structure, while the shared
' column accessors pick schema columns by position, so both depend on the order in which
' GetTableSchema adds columns. The shared Insert and Update methods fill a fresh object from their
' arguments and save it under the current web or thread user's name.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Xml.Serialization

Imports SubSonic
Imports SubSonic.Utilities


Namespace DAL
''' <summary>
''' This is an ActiveRecord class which wraps the D_Log table.
''' </summary>
<Serializable()> _
Public Class Log
    Inherits ActiveRecord(Of Log)

#Region ".ctors and Default Settings"
    ''' <summary>
    ''' Builds the schema, applies SetDefaults, then calls MarkNew, the same state that Update later
    ''' overrides with IsNew = False before saving.
    ''' </summary>
    Public Sub New()
        SetSQLProps()
        InitSetDefaults()
        MarkNew()
    End Sub

    ''' <summary>
    ''' Unlike the parameterless constructor, this one never calls SetDefaults: True runs
    ''' ForceDefaults instead, and False applies no defaults at all before MarkNew.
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
    ''' Schema and defaults are set up before LoadByKey so there are columns to fill; MarkNew is not
    ''' called on this path.
    ''' </summary>
    Public Sub New(ByVal keyID As Object)
        SetSQLProps()
        InitSetDefaults()
        LoadByKey(keyID)
    End Sub

    ''' <summary>
    ''' Same sequence as the key constructor, but the row is looked up by columnName and
    ''' columnValue; the names in the Columns structure are valid values for columnName.
    ''' </summary>
    Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
        SetSQLProps()
        InitSetDefaults()
        LoadByParam(columnName, columnValue)
    End Sub

    ''' <summary>
    ''' Every constructor and the Schema property pass through here; it only delegates to
    ''' GetTableSchema, whose guard makes repeat calls do nothing.
    ''' </summary>
    Protected Shared Sub SetSQLProps()
        GetTableSchema()
    End Sub

#End Region

#Region "Schema Access"

    ''' <summary>
    ''' TableSchema.Table object detailing the schema of the D_Log table.
    ''' </summary>
    Public Shared ReadOnly Property Schema() As TableSchema.Table
        Get
            ' Lazily builds the schema on first shared access, so CreateQuery and the column
            ' accessors work even before any Log has been constructed.
            If BaseSchema Is Nothing Then
                SetSQLProps()
            End If
            Return BaseSchema
        End Get
    End Property

    Private Shared Sub GetTableSchema()
        ' Only the first call creates and registers the columns; later constructions reuse the
        ' shared schema.
        If Not IsSchemaInitialized Then
            '=== tableType ==
            Dim schema As TableSchema.Table = New TableSchema.Table("D_Log", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
            schema.Columns = New TableSchema.TableColumnCollection()
            schema.SchemaName = "dbo"
            '=== tableType ==

            '=== columns ===
            'pk/identity
            Dim colvarPk_Log As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            ' Identity key generated by the database, which is why Insert never assigns Pk_Log.
            ' Columns must stay in this order, because Pk_LogColumn through ModifiedByColumn fetch
            ' them by index 0 to 8.
            colvarPk_Log.ColumnName = "PK_Log"
            colvarPk_Log.DataType = DbType.Int32
            colvarPk_Log.MaxLength = 0
            colvarPk_Log.AutoIncrement = True
            colvarPk_Log.IsNullable = False
            colvarPk_Log.IsPrimaryKey = True
            colvarPk_Log.IsForeignKey = False
            colvarPk_Log.IsReadOnly = False
            schema.Columns.Add(colvarPk_Log)

            Dim colvarAssuntos As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarAssuntos.ColumnName = "Assuntos"
            colvarAssuntos.DataType = DbType.AnsiString
            ' 8000 is the largest fixed length a SQL Server varchar can declare; AnsiString is the
            ' non-Unicode string type that maps to it.
            colvarAssuntos.MaxLength = 8000
            colvarAssuntos.AutoIncrement = False
            colvarAssuntos.IsNullable = True
            colvarAssuntos.IsPrimaryKey = False
            colvarAssuntos.IsForeignKey = False
            colvarAssuntos.IsReadOnly = False
            schema.Columns.Add(colvarAssuntos)

            Dim colvarDescricao As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarDescricao.ColumnName = "Descricao"
            colvarDescricao.DataType = DbType.AnsiString
            colvarDescricao.MaxLength = 8000
            colvarDescricao.AutoIncrement = False
            colvarDescricao.IsNullable = True
            colvarDescricao.IsPrimaryKey = False
            colvarDescricao.IsForeignKey = False
            colvarDescricao.IsReadOnly = False
            schema.Columns.Add(colvarDescricao)

            Dim colvarData As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarData.ColumnName = "Data"
            colvarData.DataType = DbType.DateTime
            ' MaxLength stays 0 for fixed-size types such as DateTime and Int32, where a length
            ' does not apply.
            colvarData.MaxLength = 0
            colvarData.AutoIncrement = False
            colvarData.IsNullable = True
            colvarData.IsPrimaryKey = False
            colvarData.IsForeignKey = False
            colvarData.IsReadOnly = False
            schema.Columns.Add(colvarData)

            Dim colvarProgressKey As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarProgressKey.ColumnName = "ProgressKey"
            colvarProgressKey.DataType = DbType.AnsiString
            ' ProgressKey allows 100 characters; the CreatedBy and ModifiedBy names below allow
            ' 50.
            colvarProgressKey.MaxLength = 100
            colvarProgressKey.AutoIncrement = False
            colvarProgressKey.IsNullable = True
            colvarProgressKey.IsPrimaryKey = False
            colvarProgressKey.IsForeignKey = False
            colvarProgressKey.IsReadOnly = False
            schema.Columns.Add(colvarProgressKey)

            Dim colvarCreatedOn As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            ' The four audit columns are ordinary nullable columns in this schema; Insert and
            ' Update take them as arguments like any other value.
            colvarCreatedOn.ColumnName = "CreatedOn"
            colvarCreatedOn.DataType = DbType.DateTime
            colvarCreatedOn.MaxLength = 0
            colvarCreatedOn.AutoIncrement = False
            colvarCreatedOn.IsNullable = True
            colvarCreatedOn.IsPrimaryKey = False
            colvarCreatedOn.IsForeignKey = False
            colvarCreatedOn.IsReadOnly = False
            schema.Columns.Add(colvarCreatedOn)

            Dim colvarCreatedBy As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarCreatedBy.ColumnName = "CreatedBy"
            colvarCreatedBy.DataType = DbType.AnsiString
            colvarCreatedBy.MaxLength = 50
            colvarCreatedBy.AutoIncrement = False
            colvarCreatedBy.IsNullable = True
            colvarCreatedBy.IsPrimaryKey = False
            colvarCreatedBy.IsForeignKey = False
            colvarCreatedBy.IsReadOnly = False
            schema.Columns.Add(colvarCreatedBy)

            Dim colvarModifiedOn As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarModifiedOn.ColumnName = "ModifiedOn"
            colvarModifiedOn.DataType = DbType.DateTime
            colvarModifiedOn.MaxLength = 0
            colvarModifiedOn.AutoIncrement = False
            colvarModifiedOn.IsNullable = True
            colvarModifiedOn.IsPrimaryKey = False
            colvarModifiedOn.IsForeignKey = False
            colvarModifiedOn.IsReadOnly = False
            schema.Columns.Add(colvarModifiedOn)

            Dim colvarModifiedBy As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarModifiedBy.ColumnName = "ModifiedBy"
            colvarModifiedBy.DataType = DbType.AnsiString
            colvarModifiedBy.MaxLength = 50
            colvarModifiedBy.AutoIncrement = False
            colvarModifiedBy.IsNullable = True
            colvarModifiedBy.IsPrimaryKey = False
            colvarModifiedBy.IsForeignKey = False
            colvarModifiedBy.IsReadOnly = False
            schema.Columns.Add(colvarModifiedBy)

            ' The Schema property tests BaseSchema for Nothing, so this assignment is what stops
            ' later calls to it from rebuilding.
            BaseSchema = schema
            'add this schema to the provider
            'so we can query it later
            DataService.Providers("SubSonicProviderTelsaTra").AddSchema("D_Log", schema)
        End If
    End Sub
#End Region

#Region "Query Accessor"
    Public Shared Function CreateQuery() As Query
        ' Going through Schema rather than BaseSchema guarantees the query never receives an
        ' unbuilt table.
        Return New Query(Schema)
    End Function
#End Region

#Region "Typed Columns"
    ''' <summary>
    ''' Each shared string is the key the typed properties pass to GetColumnValue and
    ''' SetColumnValue, so it must equal a ColumnName set in GetTableSchema; for example, Pk_Log
    ''' holds "PK_Log".
    ''' </summary>
    Public Structure Columns
''' <summary>
''' A Visual Basic structure must declare at least one instance member, and x is that member.
''' </summary>
Dim x As Integer
''' <summary>
''' Gets the Pk_Log.
''' </summary>
Public Shared Pk_Log As String = "PK_Log"
''' <summary>
''' Gets the Assuntos.
''' </summary>
Public Shared Assuntos As String = "Assuntos"
''' <summary>
''' Gets the Descricao.
''' </summary>
Public Shared Descricao As String = "Descricao"
''' <summary>
''' Gets the Data.
''' </summary>
Public Shared Data As String = "Data"
''' <summary>
''' Gets the ProgressKey.
''' </summary>
Public Shared ProgressKey As String = "ProgressKey"
''' <summary>
''' Gets the CreatedOn.
''' </summary>
Public Shared CreatedOn As String = "CreatedOn"
''' <summary>
''' Gets the CreatedBy.
''' </summary>
Public Shared CreatedBy As String = "CreatedBy"
''' <summary>
''' Gets the ModifiedOn.
''' </summary>
Public Shared ModifiedOn As String = "ModifiedOn"
''' <summary>
''' Gets the ModifiedBy.
''' </summary>
Public Shared ModifiedBy As String = "ModifiedBy"

    End Structure
#End Region

#Region "Properties"
    ''' <summary>
    ''' Only Update sets this directly, pointing an unsaved object at an existing row.
    ''' </summary>
    <XmlAttribute("Pk_Log")> _
    Public Property Pk_Log() As Integer
      Get
        Return GetColumnValue(Of Integer)(Columns.Pk_Log)
      End Get
      Set(ByVal value As Integer)
        SetColumnValue(Columns.Pk_Log, value)
      End Set
    End Property

    <XmlAttribute("Assuntos")> _
    Public Property Assuntos() As String
      Get
        Return GetColumnValue(Of String)(Columns.Assuntos)
      End Get
      Set(ByVal value As String)
        SetColumnValue(Columns.Assuntos, value)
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

    <XmlAttribute("Data")> _
    Public Property Data() As DateTime
      Get
        ' A null column is reported as 1 January 1900 instead of Nothing, so reading Data cannot
        ' tell null from that date; DataHasValue makes the distinction.
        Dim columnValue As DateTime? = GetColumnValue(Of DateTime?)(Columns.Data)
        If Not columnValue.HasValue Then
          Return New DateTime(1900, 1, 1)
        Else
          Return columnValue.Value
        End If
      End Get
      Set(ByVal value As DateTime)
        SetColumnValue(Columns.Data, value)
      End Set
    End Property

    <XmlIgnore()> _
    Public Property DataHasValue() As Boolean
      Get
        ' True for any non-null stored value, including a stored 1 January 1900.
        Return (Not GetColumnValue(Of DateTime?)(Columns.Data) Is Nothing)
      End Get
      Set(ByVal value As Boolean)
        ' False clears the column to null. True fills only a null column with the 1900 placeholder
        ' and leaves an existing date untouched.
        If Not value Then
          SetColumnValue(Columns.Data, Nothing)
        ElseIf value And GetColumnValue(Of DateTime?)(Columns.Data) Is Nothing Then
          Me.Data = New DateTime(1900, 1, 1)
        End If
      End Set
    End Property

    <XmlAttribute("ProgressKey")> _
    Public Property ProgressKey() As String
      Get
        Return GetColumnValue(Of String)(Columns.ProgressKey)
      End Get
      Set(ByVal value As String)
        SetColumnValue(Columns.ProgressKey, value)
      End Set
    End Property

    <XmlAttribute("CreatedOn")> _
    Public Property CreatedOn() As DateTime
      Get
        ' Same null-to-1900 placeholder as Data; use CreatedOnHasValue to detect a null.
        Dim columnValue As DateTime? = GetColumnValue(Of DateTime?)(Columns.CreatedOn)
        If Not columnValue.HasValue Then
          Return New DateTime(1900, 1, 1)
        Else
          Return columnValue.Value
        End If
      End Get
      Set(ByVal value As DateTime)
        SetColumnValue(Columns.CreatedOn, value)
      End Set
    End Property

    <XmlIgnore()> _
    Public Property CreatedOnHasValue() As Boolean
      Get
        Return (Not GetColumnValue(Of DateTime?)(Columns.CreatedOn) Is Nothing)
      End Get
      Set(ByVal value As Boolean)
        ' Same rules as DataHasValue: False nulls the column, and True fills it only when it is
        ' empty.
        If Not value Then
          SetColumnValue(Columns.CreatedOn, Nothing)
        ElseIf value And GetColumnValue(Of DateTime?)(Columns.CreatedOn) Is Nothing Then
          Me.CreatedOn = New DateTime(1900, 1, 1)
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
        Dim columnValue As DateTime? = GetColumnValue(Of DateTime?)(Columns.ModifiedOn)
        ' Same null-to-1900 placeholder as Data; use ModifiedOnHasValue to detect a null.
        If Not columnValue.HasValue Then
          Return New DateTime(1900, 1, 1)
        Else
          Return columnValue.Value
        End If
      End Get
      Set(ByVal value As DateTime)
        SetColumnValue(Columns.ModifiedOn, value)
      End Set
    End Property

    <XmlIgnore()> _
    Public Property ModifiedOnHasValue() As Boolean
      Get
        Return (Not GetColumnValue(Of DateTime?)(Columns.ModifiedOn) Is Nothing)
      End Get
      Set(ByVal value As Boolean)
        If Not value Then
          SetColumnValue(Columns.ModifiedOn, Nothing)
        ElseIf value And GetColumnValue(Of DateTime?)(Columns.ModifiedOn) Is Nothing Then
          Me.ModifiedOn = New DateTime(1900, 1, 1)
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

#Region "Insert, Update, Delete, Fetch, and Exists Methods"


    ''' <summary>
    ''' Inserts a record, can be used with the Object Data Source
    ''' </summary>
    Public Shared Sub Insert(ByVal varAssuntos As String, ByVal varDescricao As String, ByVal varData As DateTime, ByVal varProgressKey As String, ByVal varCreatedOn As DateTime, ByVal varCreatedBy As String, ByVal varModifiedOn As DateTime, ByVal varModifiedBy As String)
      ' The parameterless constructor marks the object new, and Pk_Log is left unset because the
      ' column is an identity.
      Dim item As Log = New Log()

        item.Assuntos = varAssuntos
        item.Descricao = varDescricao
        ' The date arguments are non-nullable DateTime, so Insert always writes a value to Data,
        ' CreatedOn and ModifiedOn and can never store null there.
        item.Data = varData
        item.ProgressKey = varProgressKey
        item.CreatedOn = varCreatedOn
        item.CreatedBy = varCreatedBy
        item.ModifiedOn = varModifiedOn
        item.ModifiedBy = varModifiedBy
        ' Save receives the web request's user name when HttpContext.Current exists, and otherwise
        ' the name of the thread's current principal.
        If (System.Web.HttpContext.Current IsNot Nothing) Then
            item.Save(System.Web.HttpContext.Current.User.Identity.Name)
        Else
            item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
        End If
    End Sub

    ''' <summary>
    ''' Updates a record, can be used with the Object Data Source
    ''' </summary>
    Public Shared Sub Update(ByVal varPk_Log As Integer, ByVal varAssuntos As String, ByVal varDescricao As String, ByVal varData As DateTime, ByVal varProgressKey As String, ByVal varCreatedOn As DateTime, ByVal varCreatedBy As String, ByVal varModifiedOn As DateTime, ByVal varModifiedBy As String)
      ' The row is not loaded first: a fresh object gets every column from the arguments. A column
      ' the caller wants to keep must therefore be passed its current value.
      Dim item As Log = New Log()

        item.Pk_Log = varPk_Log
      
        item.Assuntos = varAssuntos
        item.Descricao = varDescricao
        item.Data = varData
        item.ProgressKey = varProgressKey
        item.CreatedOn = varCreatedOn
        item.CreatedBy = varCreatedBy
        item.ModifiedOn = varModifiedOn
        item.ModifiedBy = varModifiedBy
        ' Clearing the flag set by the constructor's MarkNew makes Save handle the object as the
        ' existing record keyed by varPk_Log.
        item.IsNew = False
        ' Same user-name choice as in Insert.
        If (System.Web.HttpContext.Current IsNot Nothing) Then
            item.Save(System.Web.HttpContext.Current.User.Identity.Name)
        Else
            item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
        End If
    End Sub
#End Region


#Region "Columns Struct"
''' <summary>
''' Indexes 0 to 8 follow the Columns.Add order in GetTableSchema; inserting or reordering a column
''' there shifts every accessor in this region.
''' </summary>
Public Shared ReadOnly Property Pk_LogColumn() As TableSchema.TableColumn
  Get
    Return Schema.Columns(0)
  End Get
End Property

Public Shared ReadOnly Property AssuntosColumn() As TableSchema.TableColumn
  Get
    Return Schema.Columns(1)
  End Get
End Property

Public Shared ReadOnly Property DescricaoColumn() As TableSchema.TableColumn
  Get
    Return Schema.Columns(2)
  End Get
End Property

Public Shared ReadOnly Property DataColumn() As TableSchema.TableColumn
  Get
    Return Schema.Columns(3)
  End Get
End Property

Public Shared ReadOnly Property ProgressKeyColumn() As TableSchema.TableColumn
  Get
    Return Schema.Columns(4)
  End Get
End Property

Public Shared ReadOnly Property CreatedOnColumn() As TableSchema.TableColumn
  Get
    Return Schema.Columns(5)
  End Get
End Property

Public Shared ReadOnly Property CreatedByColumn() As TableSchema.TableColumn
  Get
    Return Schema.Columns(6)
  End Get
End Property

Public Shared ReadOnly Property ModifiedOnColumn() As TableSchema.TableColumn
  Get
    Return Schema.Columns(7)
  End Get
End Property

''' <summary>
''' Index 8 is the last of the nine columns added.
''' </summary>
Public Shared ReadOnly Property ModifiedByColumn() As TableSchema.TableColumn
  Get
    Return Schema.Columns(8)
  End Get
End Property


#End Region

End Class
End Namespace
