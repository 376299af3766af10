' Maps one row of the dbo.D_AnoLectivoTempoLectivo table onto a SubSonic ActiveRecord and supplies
' a matching list type that can filter loaded items in memory. Every constructor first calls
' SetSQLProps, which builds the five-column schema once, stores it in BaseSchema and registers it
' with the SubSonicProviderTelsaTra provider. Typed properties read and write values by the names
' held in the Columns structure. The shared Insert and Update helpers build a record from plain
' arguments and save it under the current web or thread user name.
Option Strict Off
Option Explicit On

Imports SubSonic
Imports System.Xml.Serialization

Namespace DAL

	''' <summary>
	''' Strongly-typed collection for the AnoLectivoTempoLectivo class.
	''' </summary>
    <Serializable()> _
	Public Class AnoLectivoTempoLectivoCollection
        Inherits ActiveList(Of AnoLectivoTempoLectivo, AnoLectivoTempoLectivoCollection)
        Public Sub New()
        End Sub
        ''' <summary>
        ''' Removes, in place, every item that fails an Equals condition in the list's wheres, and
        ''' returns this same list rather than a copy; an item survives only if each Equals
        ''' condition matches its property value.
        ''' </summary>
        Public Function Filter() As AnoLectivoTempoLectivoCollection
            ' Walks from the last index down so that removing the current item shifts only
            ' positions already visited; for a Count of 3 the loop visits 2, 1, 0.
            For i As Integer = Me.Count - 1 To 0 Step -1
                Dim item As AnoLectivoTempoLectivo = Me(i)
                For Each colFilter As SubSonic.Where In Me.wheres
                    Dim bRemove As Boolean = False
                    ' The where's column name is matched to a public instance property ignoring
                    ' case, so a condition on PK_AnoLectivoTempoLectivo reads the
                    ' Pk_AnoLectivoTempoLectivo property.
                    Dim pi As System.Reflection.PropertyInfo = item.GetType().GetProperty(colFilter.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                    If pi.CanRead Then
                        Dim val As Object = pi.GetValue(item, Nothing)
                        ' Only Comparison.Equals is evaluated; conditions with any other
                        ' comparison never cause removal.
                        Select Case colFilter.Comparison
                            Case SubSonic.Comparison.Equals
                                ' Object.Equals compares boxed values by type as well as value, so
                                ' an Integer 5 property tested against a Long 5 parameter counts
                                ' as unequal and the item is removed; a null column read through
                                ' an Integer property arrives here as 0.
                                If Not Object.Equals(val, colFilter.ParameterValue) Then
                                    bRemove = True
                                End If
                        End Select
                    End If
                    If bRemove Then
                        Me.Remove(item)
                        Exit For
                    End If
                Next
            Next
            Return Me
        End Function


    End Class

    ''' <summary>
    ''' This is an ActiveRecord class which wraps the D_AnoLectivoTempoLectivo table.
    ''' </summary>
    <Serializable()> _
    Public Class AnoLectivoTempoLectivo
        Inherits ActiveRecord(Of AnoLectivoTempoLectivo)
#Region ".ctors and Default Settings"

        ''' <summary>
        ''' Produces a blank record: the schema is set up, column defaults are applied, and the
        ''' record is then marked new so that a later Save inserts it.
        ''' </summary>
        Public Sub New()
            SetSQLProps()
            InitSetDefaults()
            MarkNew()
        End Sub

        ''' <summary>
        ''' When useDatabaseDefaults is False, no defaults are applied at all; when it is True,
        ''' ForceDefaults is used instead of SetDefaults.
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
        ''' Loads the row whose primary key equals keyID; unlike the parameterless constructors,
        ''' this one does not call MarkNew itself.
        ''' </summary>
        Public Sub New(ByVal keyID As Object)
            SetSQLProps()
            InitSetDefaults()
            LoadByKey(keyID)
        End Sub

        Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
            SetSQLProps()
            InitSetDefaults()
            ' Loads by a single column/value match rather than by primary key.
            LoadByParam(columnName, columnValue)
        End Sub

        Protected Shared Sub SetSQLProps()
            GetTableSchema()
        End Sub

#End Region

#Region "Schema and Query Accessor"
        ''' <summary>
        ''' Builds the schema on first access, so CreateQuery and the typed column accessors work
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

        Private Shared Sub GetTableSchema()
            ' IsSchemaInitialized guards the build, so the columns are created and registered with
            ' the provider only on the first call.
            If Not IsSchemaInitialized Then
                'Schema declaration
                Dim schema As TableSchema.Table = New TableSchema.Table("D_AnoLectivoTempoLectivo", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
                schema.Columns = New TableSchema.TableColumnCollection()
                schema.SchemaName = "dbo"
                'columns

                Dim colvarPkAnoLectivoTempoLectivo As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarPkAnoLectivoTempoLectivo.ColumnName = "PK_AnoLectivoTempoLectivo"
                colvarPkAnoLectivoTempoLectivo.DataType = DbType.Int32
                colvarPkAnoLectivoTempoLectivo.MaxLength = 0
                colvarPkAnoLectivoTempoLectivo.AutoIncrement = True
                colvarPkAnoLectivoTempoLectivo.IsNullable = False
                colvarPkAnoLectivoTempoLectivo.IsPrimaryKey = True
                colvarPkAnoLectivoTempoLectivo.IsForeignKey = False
                colvarPkAnoLectivoTempoLectivo.IsReadOnly = False

                ' Columns are added in the order PK_AnoLectivoTempoLectivo, FK_AnoLectivo, Tempo,
                ' HoraInicio, HoraTermo; the typed column accessors rely on positions 0 to 4, so
                ' reordering these Add calls changes what they return.
                schema.Columns.Add(colvarPkAnoLectivoTempoLectivo)

                Dim colvarFkAnoLectivo As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarFkAnoLectivo.ColumnName = "FK_AnoLectivo"
                colvarFkAnoLectivo.DataType = DbType.Int32
                colvarFkAnoLectivo.MaxLength = 0
                colvarFkAnoLectivo.AutoIncrement = False
                colvarFkAnoLectivo.IsNullable = True
                colvarFkAnoLectivo.IsPrimaryKey = False
                colvarFkAnoLectivo.IsForeignKey = False
                colvarFkAnoLectivo.IsReadOnly = False

                schema.Columns.Add(colvarFkAnoLectivo)

                Dim colvarTempo As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarTempo.ColumnName = "Tempo"
                colvarTempo.DataType = DbType.Int32
                colvarTempo.MaxLength = 0
                colvarTempo.AutoIncrement = False
                colvarTempo.IsNullable = True
                colvarTempo.IsPrimaryKey = False
                colvarTempo.IsForeignKey = False
                colvarTempo.IsReadOnly = False

                schema.Columns.Add(colvarTempo)

                Dim colvarHoraInicio As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarHoraInicio.ColumnName = "HoraInicio"
                ' HoraInicio and HoraTermo are stored as non-Unicode text of at most 50
                ' characters, not as time values, so their properties expose plain strings.
                colvarHoraInicio.DataType = DbType.AnsiString
                colvarHoraInicio.MaxLength = 50
                colvarHoraInicio.AutoIncrement = False
                colvarHoraInicio.IsNullable = True
                colvarHoraInicio.IsPrimaryKey = False
                colvarHoraInicio.IsForeignKey = False
                colvarHoraInicio.IsReadOnly = False

                schema.Columns.Add(colvarHoraInicio)

                Dim colvarHoraTermo As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarHoraTermo.ColumnName = "HoraTermo"
                colvarHoraTermo.DataType = DbType.AnsiString
                colvarHoraTermo.MaxLength = 50
                colvarHoraTermo.AutoIncrement = False
                colvarHoraTermo.IsNullable = True
                colvarHoraTermo.IsPrimaryKey = False
                colvarHoraTermo.IsForeignKey = False
                colvarHoraTermo.IsReadOnly = False

                schema.Columns.Add(colvarHoraTermo)

                ' The Schema property tests BaseSchema to decide whether to run this build.
                BaseSchema = schema
                'add this schema to the provider
                'so we can query it later
                DataService.Providers("SubSonicProviderTelsaTra").AddSchema("D_AnoLectivoTempoLectivo", schema)
            End If
        End Sub

        Public Shared Function CreateQuery() As Query
            Return New Query(Schema)
        End Function
#End Region

#Region "Props"

        <XmlAttribute("Pk_AnoLectivoTempoLectivo")> _
        Public Property Pk_AnoLectivoTempoLectivo() As Integer
            Get
                Return GetColumnValue(Of Integer)(Columns.Pk_AnoLectivoTempoLectivo)
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Pk_AnoLectivoTempoLectivo, value)
            End Set
        End Property

        <XmlAttribute("Fk_AnoLectivo")> _
        Public Property Fk_AnoLectivo() As Integer
            Get
                ' A null FK_AnoLectivo comes back as Nothing, which VB converts to 0 for an
                ' Integer return, so a null and a stored 0 both read as 0; use
                ' Fk_AnoLectivoHasValue to tell them apart.
                Dim obj As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_AnoLectivo)
                If obj Is Nothing Then
                    Return Nothing
                Else
                    Return obj.Value
                End If

            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Fk_AnoLectivo, value)
            End Set
        End Property

        ''' <summary>
        ''' Reports whether FK_AnoLectivo is non-null; setting it to False writes null, while
        ''' setting it to True writes 0 only when the column is currently null and otherwise keeps
        ''' the stored value.
        ''' </summary>
        <XmlIgnore()> Public Property Fk_AnoLectivoHasValue() As Boolean
            Get
                Dim obj As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_AnoLectivo)
                If obj Is Nothing Then
                    Return False
                Else
                    Return True
                End If
            End Get
            Set(ByVal value As Boolean)
                Dim obj As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_AnoLectivo)
                If Not value Then
                    SetColumnValue(Columns.Fk_AnoLectivo, Nothing)
                ElseIf value And Not obj.HasValue Then
                    SetColumnValue(Columns.Fk_AnoLectivo, 0)
                End If
            End Set
        End Property

        <XmlAttribute("Tempo")> _
        Public Property Tempo() As Integer
            Get
                ' The same null-to-0 mapping as Fk_AnoLectivo applies to Tempo.
                Dim obj As Integer? = GetColumnValue(Of Integer?)(Columns.Tempo)
                If obj Is Nothing Then
                    Return Nothing
                Else
                    Return obj.Value
                End If

            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Tempo, value)
            End Set
        End Property

        ''' <summary>
        ''' Mirrors Fk_AnoLectivoHasValue for the Tempo column.
        ''' </summary>
        <XmlIgnore()> Public Property TempoHasValue() As Boolean
            Get
                Dim obj As Integer? = GetColumnValue(Of Integer?)(Columns.Tempo)
                If obj Is Nothing Then
                    Return False
                Else
                    Return True
                End If
            End Get
            Set(ByVal value As Boolean)
                Dim obj As Integer? = GetColumnValue(Of Integer?)(Columns.Tempo)
                If Not value Then
                    SetColumnValue(Columns.Tempo, Nothing)
                ElseIf value And Not obj.HasValue Then
                    SetColumnValue(Columns.Tempo, 0)
                End If
            End Set
        End Property

        <XmlAttribute("HoraInicio")> _
        Public Property HoraInicio() As String
            Get
                Return GetColumnValue(Of String)(Columns.HoraInicio)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.HoraInicio, value)
            End Set
        End Property

        <XmlAttribute("HoraTermo")> _
        Public Property HoraTermo() As String
            Get
                Return GetColumnValue(Of String)(Columns.HoraTermo)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.HoraTermo, value)
            End Set
        End Property


#End Region

#Region "ObjectDataSource support"


        ''' <summary>
        ''' Creates and saves a new row; because the arguments are plain Integers, FK_AnoLectivo and
        ''' Tempo are always written as values here and cannot be left null.
        ''' </summary>
        Public Shared Sub Insert(ByVal varFk_AnoLectivo As Integer, ByVal varTempo As Integer, ByVal varHoraInicio As String, ByVal varHoraTermo As String)
            Dim item As New AnoLectivoTempoLectivo()

            item.Fk_AnoLectivo = varFk_AnoLectivo

            item.Tempo = varTempo

            item.HoraInicio = varHoraInicio

            item.HoraTermo = varHoraTermo

            ' The save is attributed to the web request's user when running under ASP.NET,
            ' otherwise to the current thread's principal.
            If System.Web.HttpContext.Current IsNot Nothing Then
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        End Sub

        ''' <summary>
        ''' Overwrites an existing row by key without loading it first; every column is set from the
        ''' arguments, so a column that is not meant to change must be passed its current value.
        ''' </summary>
        Public Shared Sub Update(ByVal varPk_AnoLectivoTempoLectivo As Integer, ByVal varFk_AnoLectivo As Integer, ByVal varTempo As Integer, ByVal varHoraInicio As String, ByVal varHoraTermo As String)
            Dim item As New AnoLectivoTempoLectivo()

            item.Pk_AnoLectivoTempoLectivo = varPk_AnoLectivoTempoLectivo

            item.Fk_AnoLectivo = varFk_AnoLectivo

            item.Tempo = varTempo

            item.HoraInicio = varHoraInicio

            item.HoraTermo = varHoraTermo

            ' Marking the record as not new makes Save issue an update keyed on
            ' Pk_AnoLectivoTempoLectivo instead of an insert.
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
        ''' Index 0 matches the first column added in GetTableSchema; each accessor below depends on
        ''' that order.
        ''' </summary>
        Public Shared ReadOnly Property Pk_AnoLectivoTempoLectivoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(0)
            End Get
        End Property

        Public Shared ReadOnly Property Fk_AnoLectivoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(1)
            End Get
        End Property


        Public Shared ReadOnly Property TempoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(2)
            End Get
        End Property

        Public Shared ReadOnly Property HoraInicioColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(3)
            End Get
        End Property

        Public Shared ReadOnly Property HoraTermoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(4)
            End Get
        End Property


#End Region
#Region "Columns Struct"
        ''' <summary>
        ''' Holds the column names used by GetColumnValue and SetColumnValue; they must match the
        ''' ColumnName values set in GetTableSchema.
        ''' </summary>
        Public Structure Columns
            ''' <summary>
            ''' A VB Structure must declare at least one instance field, which this member supplies.
            ''' </summary>
            Dim x As Integer
            Public Shared Pk_AnoLectivoTempoLectivo As String = "PK_AnoLectivoTempoLectivo"
            Public Shared Fk_AnoLectivo As String = "FK_AnoLectivo"
            Public Shared Tempo As String = "Tempo"
            Public Shared HoraInicio As String = "HoraInicio"
            Public Shared HoraTermo As String = "HoraTermo"
        End Structure
#End Region

    End Class

End Namespace
