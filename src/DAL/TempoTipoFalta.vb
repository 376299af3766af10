' Defines two SubSonic classes for the M_TempoTipoFalta table: a list type that can prune its
' loaded records in memory, and an ActiveRecord type for single rows. A record has an
' auto-numbered key and three nullable integer columns. Each of those columns has a property that
' reads null as 0 and a companion HasValue property. Constructors build or reuse the shared schema
' before loading or starting a record, and the shared Insert and Update helpers fill a fresh
' instance and save it under the current user's name. Filter checks the list against the base
' list's where conditions by reflecting over the record's properties.
Option Strict On
Option Explicit On

Imports System
Imports SubSonic
Imports SubSonic.Schema
Imports SubSonic.Query
Imports SubSonic.Utilities
Imports System.ComponentModel
Imports System.Web
Imports System.Web.UI.WebControls
Imports System.Xml.Serialization

Namespace DAL
    ''' <summary>
    ''' Strongly-typed collection for the TempoTipoFaltum class.
    ''' </summary>

    <Serializable()> _
    Public Class TempoTipoFaltumCollection
        Inherits ActiveList(Of TempoTipoFaltum, TempoTipoFaltumCollection)
    ''' <summary>
    ''' Items and where conditions both come from the ActiveList base.
    ''' </summary>
    Public Sub New()
    End Sub

        ''' <summary>
        ''' Removes, in place, each item that fails an Equals condition among the list's where
        ''' conditions, then returns this same list rather than a copy. Conditions that use any
        ''' other comparison never remove an item.
        ''' </summary>
        Public Function Filter() As TempoTipoFaltumCollection
            ' Walks from the last index down, so removing an item does not shift the positions
            ' still to be visited.
            For i As Integer = Me.Count - 1 To 0 Step -1
                Dim item As TempoTipoFaltum = Me(i)
                For Each condition As SubSonic.Where In Me.wheres
                    Dim removeItem As Boolean = False
                    ' The condition's column name is matched against public instance properties,
                    ' ignoring case. For example, the column "FK_LinhaMatriculaFalta" finds the
                    ' Fk_LinhaMatriculaFalta property. Each condition must name such a property.
                    Dim property1 As Reflection.PropertyInfo = GetType(TempoTipoFaltum).GetProperty(condition.ColumnName, Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.IgnoreCase)
                    If property1.CanRead Then
                        Dim val As Object = property1.GetValue(item, Nothing)
                        Select Case condition.Comparison
                            Case SubSonic.Comparison.Equals
                                ' Object.Equals compares the boxed values including their type. An
                                ' Integer property of 5 matches an Integer 5 but not a Long 5 or
                                ' the string "5". Nullable columns read null as 0, so a condition
                                ' on 0 also keeps rows whose column is null.
                                If Not Object.Equals(val, condition.ParameterValue) Then
                                    removeItem = True
                                End If
                        End Select
                    End If
                    If removeItem Then
                        Me.Remove(item)
                        ' One failed condition is enough. Leaving the inner loop stops checking
                        ' conditions against an item that is no longer in the list.
                        Exit For
                    End If
                Next
            Next
            Return Me
        End Function

    End Class

    ''' <summary>
    ''' This is an ActiveRecord class which wraps the M_TempoTipoFalta table.
    ''' </summary>
    <Serializable()> _
    Public Class TempoTipoFaltum
        Inherits ActiveRecord(Of TempoTipoFaltum)

#Region ".ctors and Default Settings"

        ''' <summary>
        ''' Starts an unsaved record. The schema comes first because defaults and column access
        ''' depend on it, and MarkNew makes the next Save an insert.
        ''' </summary>
        Public Sub New()
            SetSQLProps()
            InitSetDefaults()
            MarkNew()
        End Sub

        ''' <summary>
        ''' Skips SetDefaults. Only when useDatabaseDefaults is True does the base class's
        ''' ForceDefaults run before the record is marked new.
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
        ''' Loads the row whose PK_TempoTipoFalta equals keyID and leaves it marked as existing, so
        ''' a later Save updates that row.
        ''' </summary>
        Public Sub New(ByVal keyID As Object)
            SetSQLProps()
            InitSetDefaults()
            LoadByKey(keyID)
        End Sub

        ''' <summary>
        ''' Loads by a single column match. columnName should come from the Columns structure, such
        ''' as Columns.Fk_TipoFalta.
        ''' </summary>
        Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
            SetSQLProps()
            InitSetDefaults()
            LoadByParam(columnName, columnValue)
        End Sub

#End Region

#Region "Schema and Query Accessor"

        ''' <summary>
        ''' Called before any column is used so that the shared table definition exists.
        ''' </summary>
        Protected Shared Sub SetSQLProps()
            GetTableSchema()
        End Sub

        ''' <summary>
        ''' Builds the schema on demand, so shared members work before any instance is created.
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
            ' Runs only while the base class reports the schema uninitialized. The order of the
            ' Add calls fixes the positions that the typed column properties read.
            If Not IsSchemaInitialized Then
                'Schema declaration
                Dim schemaTable As TableSchema.Table = New TableSchema.Table("M_TempoTipoFalta", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
                schemaTable.Columns = New TableSchema.TableColumnCollection()
                schemaTable.SchemaName = "dbo"
                'columns

                Dim colvarPk_TempoTipoFalta As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
                ' The primary key is auto-incremented and not nullable, so Insert leaves it for
                ' the database to assign and Update identifies the row by it.
                colvarPk_TempoTipoFalta.ColumnName = "PK_TempoTipoFalta"
                colvarPk_TempoTipoFalta.DataType = DbType.Int32
                colvarPk_TempoTipoFalta.MaxLength = 0
                colvarPk_TempoTipoFalta.AutoIncrement = True
                colvarPk_TempoTipoFalta.IsNullable = False
                colvarPk_TempoTipoFalta.IsPrimaryKey = True
                colvarPk_TempoTipoFalta.IsForeignKey = False
                colvarPk_TempoTipoFalta.IsReadOnly = False
                schemaTable.Columns.Add(colvarPk_TempoTipoFalta)

                Dim colvarFk_LinhaMatriculaFalta As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
                ' The database name is "FK_LinhaMatriculaFalta" while the property is
                ' Fk_LinhaMatriculaFalta. The Columns structure carries the exact database
                ' spelling.
                colvarFk_LinhaMatriculaFalta.ColumnName = "FK_LinhaMatriculaFalta"
                colvarFk_LinhaMatriculaFalta.DataType = DbType.Int32
                colvarFk_LinhaMatriculaFalta.MaxLength = 0
                colvarFk_LinhaMatriculaFalta.AutoIncrement = False
                colvarFk_LinhaMatriculaFalta.IsNullable = True
                colvarFk_LinhaMatriculaFalta.IsPrimaryKey = False
                colvarFk_LinhaMatriculaFalta.IsForeignKey = False
                colvarFk_LinhaMatriculaFalta.IsReadOnly = False
                schemaTable.Columns.Add(colvarFk_LinhaMatriculaFalta)

                Dim colvarFk_TipoFalta As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
                colvarFk_TipoFalta.ColumnName = "Fk_TipoFalta"
                colvarFk_TipoFalta.DataType = DbType.Int32
                colvarFk_TipoFalta.MaxLength = 0
                colvarFk_TipoFalta.AutoIncrement = False
                colvarFk_TipoFalta.IsNullable = True
                colvarFk_TipoFalta.IsPrimaryKey = False
                colvarFk_TipoFalta.IsForeignKey = False
                colvarFk_TipoFalta.IsReadOnly = False
                schemaTable.Columns.Add(colvarFk_TipoFalta)

                Dim colvarTempo As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
                colvarTempo.ColumnName = "Tempo"
                ' Tempo is stored as a nullable Int32. Its property reads null as 0, so
                ' TempoHasValue is the only way to tell an unset time from a zero time.
                colvarTempo.DataType = DbType.Int32
                colvarTempo.MaxLength = 0
                colvarTempo.AutoIncrement = False
                colvarTempo.IsNullable = True
                colvarTempo.IsPrimaryKey = False
                colvarTempo.IsForeignKey = False
                colvarTempo.IsReadOnly = False
                schemaTable.Columns.Add(colvarTempo)

                ' Stores the finished table in the base class and then registers it with the
                ' provider under the table name, so later queries on M_TempoTipoFalta can resolve
                ' it.
                BaseSchema = schemaTable
                'add this schema to the provider
                'so we can query it later
                DataService.Providers("SubSonicProviderTelsaTra").AddSchema("M_TempoTipoFalta", schemaTable)
            End If
        End Sub

        ''' <summary>
        ''' Returns a query on this table. Going through Schema builds the definition first if it
        ''' does not exist.
        ''' </summary>
        Public Shared Function CreateQuery() As Query
            Return New Query(Schema)
        End Function


#End Region

#Region "Props"

        <XmlAttribute("Pk_TempoTipoFalta")> _
        Public Property Pk_TempoTipoFalta() As Integer
            Get
                ' Read as a plain Integer because the key column cannot be null.
                Return GetColumnValue(Of Integer)(Columns.Pk_TempoTipoFalta)
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Pk_TempoTipoFalta, value)
            End Set
        End Property

        <XmlAttribute("Fk_LinhaMatriculaFalta")> _
        Public Property Fk_LinhaMatriculaFalta() As Integer
            Get
                ' Reads the column as Integer?, and null becomes 0. A value written here is stored
                ' as given, so assigning 0 stores 0, not null.
                Dim columnValue As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_LinhaMatriculaFalta)
                Return If(columnValue Is Nothing, 0, columnValue.Value)
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Fk_LinhaMatriculaFalta, value)
            End Set
        End Property

        ''' <summary>
        ''' Excluded from XML. True whenever the column holds a value, 0 included.
        ''' </summary>
        <XmlIgnore()> _
        Public Property Fk_LinhaMatriculaFaltaHasValue() As Boolean
            Get
                Return GetColumnValue(Of Integer?)(Columns.Fk_LinhaMatriculaFalta) IsNot Nothing
            End Get
            Set(ByVal value As Boolean)
                Dim columnValueExists As Boolean = GetColumnValue(Of Integer?)(Columns.Fk_LinhaMatriculaFalta) IsNot Nothing

                ' False clears the column to null, and True on a null column stores 0. True on a
                ' column that already has a value keeps it, so after Fk_LinhaMatriculaFalta = 12,
                ' setting True still leaves 12.
                If Not value Then
                    SetColumnValue(Columns.Fk_LinhaMatriculaFalta, Nothing)
                ElseIf value And Not columnValueExists Then
                    SetColumnValue(Columns.Fk_LinhaMatriculaFalta, 0)
                End If
            End Set
        End Property

        <XmlAttribute("Fk_TipoFalta")> _
        Public Property Fk_TipoFalta() As Integer
            Get
                ' Same null-to-0 rule as Fk_LinhaMatriculaFalta.
                Dim columnValue As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_TipoFalta)
                Return If(columnValue Is Nothing, 0, columnValue.Value)
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Fk_TipoFalta, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property Fk_TipoFaltaHasValue() As Boolean
            Get
                Return GetColumnValue(Of Integer?)(Columns.Fk_TipoFalta) IsNot Nothing
            End Get
            Set(ByVal value As Boolean)
                Dim columnValueExists As Boolean = GetColumnValue(Of Integer?)(Columns.Fk_TipoFalta) IsNot Nothing

                ' Follows the same three cases as Fk_LinhaMatriculaFaltaHasValue: clear to null,
                ' fill a null column with 0, or keep the existing value.
                If Not value Then
                    SetColumnValue(Columns.Fk_TipoFalta, Nothing)
                ElseIf value And Not columnValueExists Then
                    SetColumnValue(Columns.Fk_TipoFalta, 0)
                End If
            End Set
        End Property

        <XmlAttribute("Tempo")> _
        Public Property Tempo() As Integer
            Get
                ' A null Tempo reads as 0.
                Dim columnValue As Integer? = GetColumnValue(Of Integer?)(Columns.Tempo)
                Return If(columnValue Is Nothing, 0, columnValue.Value)
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Tempo, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property TempoHasValue() As Boolean
            Get
                Return GetColumnValue(Of Integer?)(Columns.Tempo) IsNot Nothing
            End Get
            Set(ByVal value As Boolean)
                Dim columnValueExists As Boolean = GetColumnValue(Of Integer?)(Columns.Tempo) IsNot Nothing

                ' False makes Tempo null. True gives a null Tempo the value 0 and leaves any
                ' existing time unchanged.
                If Not value Then
                    SetColumnValue(Columns.Tempo, Nothing)
                ElseIf value And Not columnValueExists Then
                    SetColumnValue(Columns.Tempo, 0)
                End If
            End Set
        End Property

#End Region

#Region "Typed Columns"

        Public Shared ReadOnly Property Pk_TempoTipoFaltaColumn() As TableSchema.TableColumn
            Get
                ' Positional lookup: index 0 is the key only because it is added first in
                ' GetTableSchema. Indexes 1 to 3 follow the same Add order.
                Return Schema.Columns(0)
            End Get
        End Property

        Public Shared ReadOnly Property Fk_LinhaMatriculaFaltaColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(1)
            End Get
        End Property

        Public Shared ReadOnly Property Fk_TipoFaltaColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(2)
            End Get
        End Property

        Public Shared ReadOnly Property TempoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(3)
            End Get
        End Property

#End Region

#Region "Columns Struct"

        ''' <summary>
        ''' Column-name constants used by the properties. Each must match the ColumnName set in
        ''' GetTableSchema, including letter case such as "PK_" and "FK_".
        ''' </summary>
        Public Structure Columns

            ''' <summary>
            ''' A structure must have an instance member, and all the names here are Shared, so this
            ''' field keeps the structure valid.
            ''' </summary>
            Dim x As Integer
            Public Shared Pk_TempoTipoFalta As String = "PK_TempoTipoFalta"
            Public Shared Fk_LinhaMatriculaFalta As String = "FK_LinhaMatriculaFalta"
            Public Shared Fk_TipoFalta As String = "Fk_TipoFalta"
            Public Shared Tempo As String = "Tempo"

        End Structure

#End Region

#Region "Shared Insert, Update, Save"

        ''' <summary>
        ''' Creates a new record, sets the three data columns and saves it, so the database assigns
        ''' PK_TempoTipoFalta. The Integer parameters mean these helpers never write null; 0 is
        ''' stored as 0.
        ''' </summary>
        Public Shared Sub Insert(ByVal varFk_LinhaMatriculaFalta As Integer, ByVal varFk_TipoFalta As Integer, ByVal varTempo As Integer)
            Dim item As New TempoTipoFaltum()

            item.Fk_LinhaMatriculaFalta = varFk_LinhaMatriculaFalta

            item.Fk_TipoFalta = varFk_TipoFalta

            item.Tempo = varTempo

            ' Records the save under the web request user's name when running inside a request,
            ' and otherwise under the current thread principal's name.
            If (HttpContext.Current IsNot Nothing) Then
                item.Save(HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        End Sub

        ''' <summary>
        ''' Writes all three data columns of the row with key varPk_TempoTipoFalta without reading
        ''' the row first. Any value not meant to change must still be passed in.
        ''' </summary>
        Public Shared Sub Update(ByVal varPk_TempoTipoFalta As Integer, ByVal varFk_LinhaMatriculaFalta As Integer, ByVal varFk_TipoFalta As Integer, ByVal varTempo As Integer)
            Dim item As New TempoTipoFaltum()

            item.Pk_TempoTipoFalta = varPk_TempoTipoFalta

            item.Fk_LinhaMatriculaFalta = varFk_LinhaMatriculaFalta

            item.Fk_TipoFalta = varFk_TipoFalta

            item.Tempo = varTempo

            ' Cancels the constructor's MarkNew, so Save updates the row identified by
            ' varPk_TempoTipoFalta instead of inserting a new one.
            item.IsNew = False

            If (HttpContext.Current IsNot Nothing) Then
                item.Save(HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        End Sub

#End Region

    End Class

End Namespace
