' Maps rows of the dbo.M_LinhaMatriculaModulo table to objects through SubSonic's ActiveRecord
' base. It also declares a SubSonic list of LinhaMatriculaRegistoAvaliacao rows, whose Filter
' trims rows already in memory. Every constructor, and the Schema property, first runs
' SetSQLProps, which builds the column schema once and registers it with the named data provider.
' Queries and the positional column accessors depend on that schema. Properties read and write
' values through the column-name strings in the Columns structure, and nullable Integer and
' DateTime columns appear as plain values with a companion HasValue flag. The shared Insert and
' Update build a record from their arguments and save it under the current user's name.
Option Explicit On
Option Strict On
Imports System
Imports SubSonic
Imports SubSonic.Utilities
Imports System.ComponentModel
Imports System.Web
Imports System.Xml.Serialization

Namespace DAL
''' <summary>
''' Strongly-typed collection for the LinhaMatriculaRegistoAvaliacao class.
''' </summary>
<Serializable()> _
Public Class LinhaMatriculaRegistoAvaliacaoCollection
    Inherits ActiveList(Of LinhaMatriculaRegistoAvaliacao, LinhaMatriculaRegistoAvaliacaoCollection)

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Removes from this same list every row that fails any clause in the inherited wheres
    ''' collection, then returns the list itself rather than a copy, so the caller's list changes. A
    ''' row stays only when every Equals clause matches. For example, with one clause saying column
    ''' X Equals 10, a row whose X is 12 is removed and a row whose X is 10 stays.
    ''' </summary>
    Public Function Filter() As LinhaMatriculaRegistoAvaliacaoCollection
        ' Walks backwards so that removing the item at index i does not shift the indexes still to
        ' be visited; a forward loop would skip the row that follows each removal.
        For i As Integer = Count - 1 To 0 Step -1
            Dim item As LinhaMatriculaRegistoAvaliacao = Me(i)
            For Each whereClause As Where In Me.wheres
                ' The flag starts False for each clause, so only the clause now being checked can
                ' mark the row for removal.
                Dim shouldRemove As Boolean = False
                ' The Where column name is looked up as a property name on the row type, so it
                ' must match a property name, case aside.
                Dim prop As System.Reflection.PropertyInfo = item.GetType().GetProperty(whereClause.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                ' A property without a getter is not read, so that clause leaves the row in place.
                If prop.CanRead Then
                    Dim val As Object = prop.GetValue(item, Nothing)
                    ' Only Comparison.Equals is evaluated; for any other comparison the clause
                    ' never marks the row for removal.
                    Select Case whereClause.Comparison
                        Case Comparison.Equals
                          ' Object.Equals compares the boxed values, so type and value must both
                          ' match. An Integer 5 does not equal a Long 5 or the string "5", and
                          ' Nothing equals only Nothing.
                          If Not Object.Equals(val, whereClause.ParameterValue) Then
                              shouldRemove = True
                          End If
                    End Select
                End If
                If shouldRemove Then
                    Me.Remove(item)
                    ' Once the row is removed, its remaining clauses are skipped, so the same item
                    ' is never removed twice.
                    Exit For
                End If
            Next
        Next
        ' The same instance is returned, which allows chained calls on the filtered list.
        Return Me
    End Function


End Class

''' <summary>
''' This is an ActiveRecord class which wraps the M_LinhaMatriculaModulo table.
''' </summary>
<Serializable()> _
Public Class LinhaMatriculaModulo
    Inherits ActiveRecord(Of LinhaMatriculaModulo)

#Region "Default Settings"
    ''' <summary>
    ''' Every constructor and the Schema property call this; it only delegates to GetTableSchema,
    ''' which builds the schema just once.
    ''' </summary>
    Protected Shared Sub SetSQLProps()
        GetTableSchema()
    End Sub

    ''' <summary>
    ''' Applies SubSonic's SetDefaults to this instance; the Boolean constructor does not call this.
    ''' </summary>
    Private Sub InitSetDefaults()
        SetDefaults()
    End Sub
#End Region

#Region "Constructors"

    ''' <summary>
    ''' Creates a blank row: it ensures the schema, applies defaults, then marks the row new so a
    ''' later Save treats it as an insert.
    ''' </summary>
    Public Sub New()
        SetSQLProps()
        InitSetDefaults()
        MarkNew()
    End Sub

    ''' <summary>
    ''' With True, ForceDefaults runs in place of SetDefaults; with False, no defaults are applied
    ''' before the row is marked new.
    ''' </summary>
    Public Sub New(ByVal useDatabaseDefaults As Boolean)
        SetSQLProps()
        If useDatabaseDefaults Then
            ForceDefaults()
        End If
        MarkNew()
    End Sub

    ''' <summary>
    ''' Loads the existing row whose primary key equals keyID; the schema must exist first so that
    ''' the load knows the table and its key column.
    ''' </summary>
    Public Sub New(ByVal keyID As Object)
        SetSQLProps()
        InitSetDefaults()
        LoadByKey(keyID)
    End Sub

    ''' <summary>
    ''' Loads a row where columnName equals columnValue; columnName is meant to be a table column
    ''' name such as those in Columns.
    ''' </summary>
    Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
        SetSQLProps()
        InitSetDefaults()
        LoadByParam(columnName, columnValue)
    End Sub

#End Region

#Region "Schema and Query Accessor"
    ''' <summary>
    ''' Builds the schema on first use, so shared callers such as CreateQuery and the typed column
    ''' accessors work before any instance has been constructed.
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
        ' This guard stops the schema from being rebuilt and registered again on every constructor
        ' call.
        If Not IsSchemaInitialized Then
            'Schema declaration
            Dim schemaTable As TableSchema.Table = New TableSchema.Table("M_LinhaMatriculaModulo", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
            ' Columns are added in this order: PK_LinhaMatriculaModulo, FK_LinhaMatricula,
            ' FK_Modulo, Nota, Data, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy. The typed
            ' column accessors read them by positions 0 to 8, so adding or reordering a column
            ' here shifts all of them.
            schemaTable.Columns = New TableSchema.TableColumnCollection()
            schemaTable.SchemaName = "dbo"
            'columns
            
            Dim colPk_LinhaMatriculaModulo As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
            colPk_LinhaMatriculaModulo.ColumnName = "PK_LinhaMatriculaModulo"
            colPk_LinhaMatriculaModulo.DataType = DbType.Int32
            colPk_LinhaMatriculaModulo.MaxLength = 0
            ' AutoIncrement marks the key as generated by the database when a row is inserted.
            colPk_LinhaMatriculaModulo.AutoIncrement = True
            colPk_LinhaMatriculaModulo.IsNullable = False
            colPk_LinhaMatriculaModulo.IsPrimaryKey = True
            colPk_LinhaMatriculaModulo.IsForeignKey = False
            colPk_LinhaMatriculaModulo.IsReadOnly = False
            schemaTable.Columns.Add(colPk_LinhaMatriculaModulo)
            
            Dim colFk_LinhaMatricula As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
            colFk_LinhaMatricula.ColumnName = "FK_LinhaMatricula"
            colFk_LinhaMatricula.DataType = DbType.Int32
            colFk_LinhaMatricula.MaxLength = 0
            colFk_LinhaMatricula.AutoIncrement = False
            ' Every column except the key is declared nullable, which is why the Integer and
            ' DateTime properties read through nullable types and have HasValue flags.
            colFk_LinhaMatricula.IsNullable = True
            colFk_LinhaMatricula.IsPrimaryKey = False
            colFk_LinhaMatricula.IsForeignKey = False
            colFk_LinhaMatricula.IsReadOnly = False
            schemaTable.Columns.Add(colFk_LinhaMatricula)
            
            Dim colFk_Modulo As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
            colFk_Modulo.ColumnName = "FK_Modulo"
            colFk_Modulo.DataType = DbType.Int32
            colFk_Modulo.MaxLength = 0
            colFk_Modulo.AutoIncrement = False
            colFk_Modulo.IsNullable = True
            colFk_Modulo.IsPrimaryKey = False
            colFk_Modulo.IsForeignKey = False
            colFk_Modulo.IsReadOnly = False
            schemaTable.Columns.Add(colFk_Modulo)
            
            Dim colNota As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
            colNota.ColumnName = "Nota"
            colNota.DataType = DbType.Int32
            colNota.MaxLength = 0
            colNota.AutoIncrement = False
            colNota.IsNullable = True
            colNota.IsPrimaryKey = False
            colNota.IsForeignKey = False
            colNota.IsReadOnly = False
            schemaTable.Columns.Add(colNota)
            
            Dim colData As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
            colData.ColumnName = "Data"
            colData.DataType = DbType.DateTime
            colData.MaxLength = 0
            colData.AutoIncrement = False
            colData.IsNullable = True
            colData.IsPrimaryKey = False
            colData.IsForeignKey = False
            colData.IsReadOnly = False
            schemaTable.Columns.Add(colData)
            
            Dim colCreatedOn As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
            colCreatedOn.ColumnName = "CreatedOn"
            colCreatedOn.DataType = DbType.DateTime
            colCreatedOn.MaxLength = 0
            colCreatedOn.AutoIncrement = False
            colCreatedOn.IsNullable = True
            colCreatedOn.IsPrimaryKey = False
            colCreatedOn.IsForeignKey = False
            colCreatedOn.IsReadOnly = False
            schemaTable.Columns.Add(colCreatedOn)
            
            Dim colCreatedBy As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
            colCreatedBy.ColumnName = "CreatedBy"
            colCreatedBy.DataType = DbType.AnsiString
            ' AnsiString with MaxLength 50 describes a non-Unicode column of up to 50 characters;
            ' ModifiedBy is declared the same way.
            colCreatedBy.MaxLength = 50
            colCreatedBy.AutoIncrement = False
            colCreatedBy.IsNullable = True
            colCreatedBy.IsPrimaryKey = False
            colCreatedBy.IsForeignKey = False
            colCreatedBy.IsReadOnly = False
            schemaTable.Columns.Add(colCreatedBy)
            
            Dim colModifiedOn As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
            colModifiedOn.ColumnName = "ModifiedOn"
            colModifiedOn.DataType = DbType.DateTime
            colModifiedOn.MaxLength = 0
            colModifiedOn.AutoIncrement = False
            colModifiedOn.IsNullable = True
            colModifiedOn.IsPrimaryKey = False
            colModifiedOn.IsForeignKey = False
            colModifiedOn.IsReadOnly = False
            schemaTable.Columns.Add(colModifiedOn)
            
            Dim colModifiedBy As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
            colModifiedBy.ColumnName = "ModifiedBy"
            colModifiedBy.DataType = DbType.AnsiString
            colModifiedBy.MaxLength = 50
            colModifiedBy.AutoIncrement = False
            colModifiedBy.IsNullable = True
            colModifiedBy.IsPrimaryKey = False
            colModifiedBy.IsForeignKey = False
            colModifiedBy.IsReadOnly = False
            schemaTable.Columns.Add(colModifiedBy)
            
            ' BaseSchema is assigned here, and the Schema property tests it for Nothing to decide
            ' whether to build the schema.
            BaseSchema = schemaTable
            'add this schema to the provider
            'so we can query it later
            DataService.Providers("SubSonicProviderTelsaTra").AddSchema("M_LinhaMatriculaModulo",schemaTable)
        End If
    End Sub
    
    ''' <summary>
    ''' Returns a new SubSonic Query bound to this table; going through Schema makes sure the schema
    ''' exists first.
    ''' </summary>
    Public Shared Function CreateQuery() As Query
        Return New Query(Schema)
    End Function
#End Region

#Region "Props"
  
    <XmlAttribute("Pk_LinhaMatriculaModulo")> _
    Public Property Pk_LinhaMatriculaModulo() As Integer
        Get
            ' The key is read directly as Integer because its column is the only one declared not
            ' nullable.
            Return GetColumnValue(Of Integer)(Columns.Pk_LinhaMatriculaModulo)
        End Get
        Set(ByVal value As Integer)
            SetColumnValue(Columns.Pk_LinhaMatriculaModulo, value)
        End Set
    End Property
    
    <XmlAttribute("Fk_LinhaMatricula")> _
    Public Property Fk_LinhaMatricula() As Integer
        Get
            ' Reads as a nullable Integer so that a database null does not fail. Returning Nothing
            ' from an Integer property gives 0 in Visual Basic, so a null and a stored 0 look the
            ' same here, and only Fk_LinhaMatriculaHasValue tells them apart.
            Dim ret As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_LinhaMatricula)
            If ret Is Nothing Then
                Return Nothing
            Else
                Return ret.Value
            End If
        End Get
        Set(ByVal value As Integer)
            SetColumnValue(Columns.Fk_LinhaMatricula, value)
        End Set
    End Property
    
    <XmlIgnore()> _
    Public Property Fk_LinhaMatriculaHasValue() As Boolean
        Get
            ' True only when the column currently holds a non-null value.
            If(GetColumnValue(Of Integer?)(Columns.Fk_LinhaMatricula).HasValue) Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            ' Setting False writes a database null. Setting True leaves an existing value alone
            ' and stores 0 only when the column is null, so True on a null gives 0 and True on a
            ' stored 7 keeps 7.
            Dim oldValue As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_LinhaMatricula)
            If Not value Then
                SetColumnValue(Columns.Fk_LinhaMatricula, Nothing)
            ElseIf value AndAlso Not oldValue.HasValue Then
                SetColumnValue(Columns.Fk_LinhaMatricula, 0)
            End If
        End Set
    End Property
    
    <XmlAttribute("Fk_Modulo")> _
    Public Property Fk_Modulo() As Integer
        Get
            ' Uses the same nullable pattern as Fk_LinhaMatricula: a null FK_Modulo reads as 0.
            Dim ret As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_Modulo)
            If ret Is Nothing Then
                Return Nothing
            Else
                Return ret.Value
            End If
        End Get
        Set(ByVal value As Integer)
            SetColumnValue(Columns.Fk_Modulo, value)
        End Set
    End Property
    
    <XmlIgnore()> _
    Public Property Fk_ModuloHasValue() As Boolean
        Get
            If(GetColumnValue(Of Integer?)(Columns.Fk_Modulo).HasValue) Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            ' Setting True on a null FK_Modulo stores 0; setting False clears it to null.
            Dim oldValue As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_Modulo)
            If Not value Then
                SetColumnValue(Columns.Fk_Modulo, Nothing)
            ElseIf value AndAlso Not oldValue.HasValue Then
                SetColumnValue(Columns.Fk_Modulo, 0)
            End If
        End Set
    End Property
    
    <XmlAttribute("Nota")> _
    Public Property Nota() As Integer
        Get
            ' A null Nota reads as 0; NotaHasValue tells it apart from a stored 0.
            Dim ret As Integer? = GetColumnValue(Of Integer?)(Columns.Nota)
            If ret Is Nothing Then
                Return Nothing
            Else
                Return ret.Value
            End If
        End Get
        Set(ByVal value As Integer)
            SetColumnValue(Columns.Nota, value)
        End Set
    End Property
    
    <XmlIgnore()> _
    Public Property NotaHasValue() As Boolean
        Get
            If(GetColumnValue(Of Integer?)(Columns.Nota).HasValue) Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            ' Setting True stores 0 only when Nota is null; setting False writes a null.
            Dim oldValue As Integer? = GetColumnValue(Of Integer?)(Columns.Nota)
            If Not value Then
                SetColumnValue(Columns.Nota, Nothing)
            ElseIf value AndAlso Not oldValue.HasValue Then
                SetColumnValue(Columns.Nota, 0)
            End If
        End Set
    End Property
    
    <XmlAttribute("Data")> _
    Public Property Data() As DateTime
        Get
            Dim ret As DateTime? = GetColumnValue(Of DateTime?)(Columns.Data)
            If ret Is Nothing Then
                ' A null date reads as 1 January 1900 instead of failing, so that date stands for
                ' no value for callers that read Data directly.
                Return New DateTime(1900, 1, 1)
            Else
                Return ret.Value
            End If
        End Get
        Set(ByVal value As DateTime)
            SetColumnValue(Columns.Data, value)
        End Set
    End Property
    
    <XmlIgnore()> _
    Public Property DataHasValue() As Boolean
        Get
            If(GetColumnValue(Of DateTime?)(Columns.Data).HasValue) Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            Dim oldValue As DateTime? = GetColumnValue(Of DateTime?)(Columns.Data)
            If Not value Then
                SetColumnValue(Columns.Data, Nothing)
            ElseIf value AndAlso Not oldValue.HasValue Then
                ' Turning the flag on for a null Data stores 1900-01-01, the same value the getter
                ' returns for null, so the visible value stays the same while HasValue becomes
                ' True.
                SetColumnValue(Columns.Data, New DateTime(1900, 1, 1))
            End If
        End Set
    End Property
    
    <XmlAttribute("CreatedOn")> _
    Public Property CreatedOn() As DateTime
        Get
            Dim ret As DateTime? = GetColumnValue(Of DateTime?)(Columns.CreatedOn)
            If ret Is Nothing Then
                ' A null CreatedOn falls back to 1900-01-01, as Data does.
                Return New DateTime(1900, 1, 1)
            Else
                Return ret.Value
            End If
        End Get
        Set(ByVal value As DateTime)
            SetColumnValue(Columns.CreatedOn, value)
        End Set
    End Property
    
    <XmlIgnore()> _
    Public Property CreatedOnHasValue() As Boolean
        Get
            If(GetColumnValue(Of DateTime?)(Columns.CreatedOn).HasValue) Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            Dim oldValue As DateTime? = GetColumnValue(Of DateTime?)(Columns.CreatedOn)
            If Not value Then
                SetColumnValue(Columns.CreatedOn, Nothing)
            ElseIf value AndAlso Not oldValue.HasValue Then
                SetColumnValue(Columns.CreatedOn, New DateTime(1900, 1, 1))
            End If
        End Set
    End Property
    
    <XmlAttribute("CreatedBy")> _
    Public Property CreatedBy() As String
        Get
            ' String is a reference type, so a null CreatedBy comes back as Nothing and needs no
            ' HasValue flag.
            Return GetColumnValue(Of String)(Columns.CreatedBy)
        End Get
        Set(ByVal value As String)
            SetColumnValue(Columns.CreatedBy, value)
        End Set
    End Property
    
    <XmlAttribute("ModifiedOn")> _
    Public Property ModifiedOn() As DateTime
        Get
            ' A null ModifiedOn falls back to 1900-01-01, and its flag setter stores that same
            ' date when turned on.
            Dim ret As DateTime? = GetColumnValue(Of DateTime?)(Columns.ModifiedOn)
            If ret Is Nothing Then
                Return New DateTime(1900, 1, 1)
            Else
                Return ret.Value
            End If
        End Get
        Set(ByVal value As DateTime)
            SetColumnValue(Columns.ModifiedOn, value)
        End Set
    End Property
    
    <XmlIgnore()> _
    Public Property ModifiedOnHasValue() As Boolean
        Get
            If(GetColumnValue(Of DateTime?)(Columns.ModifiedOn).HasValue) Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            Dim oldValue As DateTime? = GetColumnValue(Of DateTime?)(Columns.ModifiedOn)
            If Not value Then
                SetColumnValue(Columns.ModifiedOn, Nothing)
            ElseIf value AndAlso Not oldValue.HasValue Then
                SetColumnValue(Columns.ModifiedOn, New DateTime(1900, 1, 1))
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


#Region "ObjectDataSource support"

    ''' <summary>
    ''' Inserts a record, can be used with the Object Data Source
    ''' </summary>
    Public Shared Sub Insert(varFk_LinhaMatricula As Integer,varFk_Modulo As Integer,varNota As Integer,varData As DateTime,varCreatedOn As DateTime,varCreatedBy As String,varModifiedOn As DateTime,varModifiedBy As String)
        ' The parameterless constructor marks the item new, so the Save below inserts a row, and
        ' the key column is left for the database to generate.
        Dim item As New LinhaMatriculaModulo()
        
        item.Fk_LinhaMatricula = varFk_LinhaMatricula
        
        item.Fk_Modulo = varFk_Modulo
        
        ' Every nullable column gets a concrete value here, so Insert never writes a null; storing
        ' a null needs an instance and its HasValue flags.
        item.Nota = varNota
        
        item.Data = varData
        
        item.CreatedOn = varCreatedOn
        
        item.CreatedBy = varCreatedBy
        
        item.ModifiedOn = varModifiedOn
        
        item.ModifiedBy = varModifiedBy
        
        ' Inside an ASP.NET request, the web user's name is passed to Save. Outside a request,
        ' HttpContext.Current is Nothing, so the current thread principal's name is used.
        If HttpContext.Current IsNot Nothing Then
            item.Save(HttpContext.Current.User.Identity.Name)
        Else
            item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
        End If
    End Sub

    ''' <summary>
    ''' Updates a record, can be used with the Object Data Source
    ''' </summary>
    Public Shared Sub Update(varPk_LinhaMatriculaModulo As Integer,varFk_LinhaMatricula As Integer,varFk_Modulo As Integer,varNota As Integer,varData As DateTime,varCreatedOn As DateTime,varCreatedBy As String,varModifiedOn As DateTime,varModifiedBy As String)
        ' Builds a fresh instance instead of loading the stored row, so every column, CreatedOn
        ' and CreatedBy included, takes its value from the arguments.
        Dim item As New LinhaMatriculaModulo()
        
        ' The key chooses which existing row is written, because the item is not loaded from the
        ' database.
        item.Pk_LinhaMatriculaModulo = varPk_LinhaMatriculaModulo
        
        item.Fk_LinhaMatricula = varFk_LinhaMatricula
        
        item.Fk_Modulo = varFk_Modulo
        
        item.Nota = varNota
        
        item.Data = varData
        
        item.CreatedOn = varCreatedOn
        
        item.CreatedBy = varCreatedBy
        
        item.ModifiedOn = varModifiedOn
        
        item.ModifiedBy = varModifiedBy
        
        ' Clearing IsNew after the values are set makes Save write to the row whose key is
        ' varPk_LinhaMatriculaModulo instead of inserting a new row.
        item.IsNew = False
        
        ' Uses the same rule as Insert for the user name: the web user inside a request, otherwise
        ' the thread principal.
        If HttpContext.Current IsNot Nothing Then
            item.Save(HttpContext.Current.User.Identity.Name)
        Else
            item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
        End If
    End Sub

#End Region

#Region "Typed Columns"

    Public Shared ReadOnly Property Pk_LinhaMatriculaModuloColumn() As TableSchema.TableColumn
        Get
            ' Position 0 is the key because GetTableSchema adds it first.
            Return Schema.Columns(0)
        End Get
    End Property

    Public Shared ReadOnly Property Fk_LinhaMatriculaColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(1)
        End Get
    End Property

    Public Shared ReadOnly Property Fk_ModuloColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(2)
        End Get
    End Property

    Public Shared ReadOnly Property NotaColumn() As TableSchema.TableColumn
        Get
            ' Position 3 matches Nota, the fourth column added in GetTableSchema.
            Return Schema.Columns(3)
        End Get
    End Property

    Public Shared ReadOnly Property DataColumn() As TableSchema.TableColumn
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

    Public Shared ReadOnly Property ModifiedByColumn() As TableSchema.TableColumn
        Get
            ' Position 8 is ModifiedBy, the last column added; a column added later in
            ' GetTableSchema would take position 9.
            Return Schema.Columns(8)
        End Get
    End Property

#End Region
    
#Region "Columns Struct"
    ''' <summary>
    ''' Holds the column-name strings that the property accessors pass to GetColumnValue and
    ''' SetColumnValue; each one must match a ColumnName set in GetTableSchema for the lookup to
    ''' find its column.
    ''' </summary>
    Public Structure Columns
        
        Public Shared Pk_LinhaMatriculaModulo As String = "PK_LinhaMatriculaModulo"
        Public Shared Fk_LinhaMatricula As String = "FK_LinhaMatricula"
        Public Shared Fk_Modulo As String = "FK_Modulo"
        Public Shared Nota As String = "Nota"
        Public Shared Data As String = "Data"
        Public Shared CreatedOn As String = "CreatedOn"
        Public Shared CreatedBy As String = "CreatedBy"
        Public Shared ModifiedOn As String = "ModifiedOn"
        Public Shared ModifiedBy As String = "ModifiedBy"
        ''' <summary>
        ''' A Visual Basic Structure must declare at least one instance member, and every name above
        ''' is Shared, so this field lets the structure compile.
        ''' </summary>
        Dim x As Integer
        
    End Structure
#End Region
End Class
End Namespace
