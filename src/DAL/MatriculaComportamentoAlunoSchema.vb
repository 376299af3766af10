' Maps the dbo table M_MatriculaComportamentoAluno onto a SubSonic active record, and gives a list
' type for records of that table. The record class builds its table schema once, through
' SetSQLProps, and registers it with the "SubSonicProviderTelsaTra" provider. The constructors,
' Schema, CreateQuery and the per-column accessors all reach the schema the same way. Typed
' properties read and write values by the names in the Columns structure, and each nullable
' non-string column also has a HasValue property, because its typed getter turns a database null
' into 0 or a fixed DateTime. Shared Insert and Update fill a fresh record from their arguments
' and save it under the current web user's or thread principal's identity name.
Imports SubSonic
Imports System.Web
Imports System.Xml.Serialization

Namespace DAL
#Region "Collection Class"
''' <summary>
''' List of MatriculaComportamentoAluno records, whose Filter prunes already loaded items in memory
''' instead of querying again.
''' </summary>
<System.Serializable()> _
Public Class MatriculaComportamentoAlunoCollection
    Inherits ActiveList(Of MatriculaComportamentoAluno, MatriculaComportamentoAlunoCollection)
    ''' <summary>
    ''' Removes, in place, every item that fails any Equals condition in Wheres, so the conditions
    ''' combine as AND, and returns this same collection. Conditions with any other comparison never
    ''' remove an item. Each condition's ColumnName must match the name of a readable
    ''' property, case aside. The parameter must
    ''' have the same boxed type as the property: an Integer 5 does not equal a Long 5.
    ''' </summary>
    Public Function Filter() As MatriculaComportamentoAlunoCollection
        ' Walks from the last index to the first so that removing an item never shifts the
        ' positions still to be visited. With Count 3, i runs 3, 2, 1 and reads indexes 2, 1, 0.
        For i As Integer = Me.Count To 1 Step -1
            Dim item As MatriculaComportamentoAluno = Me(i - 1)
            ' With an empty Wheres the inner loop never runs, so nothing is removed and the list
            ' comes back unchanged.
            For Each col As SubSonic.Where In Me.Wheres
                ' Reset for each condition, so only the condition now being checked decides
                ' removal.
                Dim shouldRemove As Boolean = False
                Dim prop As System.Reflection.PropertyInfo = item.GetType().GetProperty(col.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                If prop.CanRead Then
                    Dim val As Object = prop.GetValue(item, Nothing)
                    Select Case col.Comparison
                        Case SubSonic.Comparison.Equals
                            ' Object.Equals treats two Nothing values as equal. The nullable
                            ' Integer properties return 0 for a null column, so an Equals
                            ' condition with Integer 0 keeps rows whose column is null as well as
                            ' rows holding 0.
                            If Not Object.Equals(val, col.ParameterValue) Then
                                shouldRemove = True
                            End If
                    End Select
                End If

                If shouldRemove Then
                    Me.Remove(item)
                    ' The item is already gone, so its remaining conditions are skipped and the
                    ' outer loop moves to the previous index.
                    Exit For
                End If
            Next
        Next
        ' Returning the same instance lets a caller chain Filter after setting Wheres, without a
        ' copy.
        Return Me
    End Function

End Class
#End Region

#Region "Schema Accessor"
'''<summary>
''' ActiveRecord class for the M_MatriculaComportamentoAluno table.
'''</summary>
<System.Serializable()> _
Public Class MatriculaComportamentoAluno
    Inherits ActiveRecord(Of MatriculaComportamentoAluno)
#Region ".ctors and Default Settings"

    ''' <summary>
    ''' Builds the schema first, because SetDefaults and MarkNew work on the columns it declares.
    ''' Then it applies default values and flags the record for insert on Save.
    ''' </summary>
    Public Sub New()
        SetSQLProps()
        InitSetDefaults()
        MarkNew()
    End Sub

    ''' <summary>
    ''' Unlike the parameterless constructor, this never calls SetDefaults. Database defaults are
    ''' forced only when the flag is True, and either way the record is marked new.
    ''' </summary>
    Public Sub New(ByVal useDatabaseDefaults As Boolean)
        SetSQLProps()
        If useDatabaseDefaults Then
            ForceDefaults()
        End If
        MarkNew()
    End Sub

    ''' <summary>
    ''' Kept as a separate step so the loading constructors share the same default setup before data
    ''' is read.
    ''' </summary>
    Private Sub InitSetDefaults()
        SetDefaults()
    End Sub

    ''' <summary>
    ''' Defaults are set before LoadByKey, so any column the load does not fill keeps its default
    ''' value. The record is not marked new here.
    ''' </summary>
    Public Sub New(ByVal keyID As Object)
        SetSQLProps()
        InitSetDefaults()
        LoadByKey(keyID)
    End Sub

    ''' <summary>
    ''' Loads by an arbitrary column. columnName should be one of the Columns names, such as
    ''' "FK_Matricula".
    ''' </summary>
    Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
        SetSQLProps()
        InitSetDefaults()
        LoadByParam(columnName, columnValue)
    End Sub

    ''' <summary>
    ''' Only ensures the shared schema exists; GetTableSchema returns at once after the first build.
    ''' </summary>
    Protected Shared Sub SetSQLProps()
        GetTableSchema()
    End Sub

#End Region

#Region "Schema and Query Accessor"
    ''' <summary>
    ''' Builds the schema on first access, so static callers such as CreateQuery and the Column
    ''' accessors work before any instance exists.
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
    ''' The IsSchemaInitialized guard makes the build and the provider registration happen once, not
    ''' once per constructed record.
    ''' </summary>
    Private Shared Sub GetTableSchema()
        If Not IsSchemaInitialized Then
            'Schema declaration
            Dim tbl As New TableSchema.Table("M_MatriculaComportamentoAluno", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
            ' The order of Columns.Add calls below sets the indexes 0 to 7 that the *Column
            ' accessors read. Reordering them changes what those accessors return.
            tbl.Columns = New TableSchema.TableColumnCollection()
            tbl.SchemaName = "dbo"
            'columns
            Dim colvarPk_MatriculaComportamentoAluno As New TableSchema.TableColumn(tbl)
            ' Auto-increment primary key: the database assigns it on insert, which is why Insert
            ' never sets it.
            colvarPk_MatriculaComportamentoAluno.ColumnName = "PK_MatriculaComportamentoAluno"
            colvarPk_MatriculaComportamentoAluno.DataType = DbType.Int32
            colvarPk_MatriculaComportamentoAluno.MaxLength = 0
            colvarPk_MatriculaComportamentoAluno.AutoIncrement = True
            colvarPk_MatriculaComportamentoAluno.IsNullable = False
            colvarPk_MatriculaComportamentoAluno.IsPrimaryKey = True
            colvarPk_MatriculaComportamentoAluno.IsForeignKey = False
            colvarPk_MatriculaComportamentoAluno.IsReadOnly = False
            tbl.Columns.Add(colvarPk_MatriculaComportamentoAluno)

            ' Nullable Int32 with IsForeignKey False, so the schema declares no relation. The
            ' typed property reports a null here as 0.
            Dim colvarFk_Matricula As New TableSchema.TableColumn(tbl)
            colvarFk_Matricula.ColumnName = "FK_Matricula"
            colvarFk_Matricula.DataType = DbType.Int32
            colvarFk_Matricula.MaxLength = 0
            colvarFk_Matricula.AutoIncrement = False
            colvarFk_Matricula.IsNullable = True
            colvarFk_Matricula.IsPrimaryKey = False
            colvarFk_Matricula.IsForeignKey = False
            colvarFk_Matricula.IsReadOnly = False
            tbl.Columns.Add(colvarFk_Matricula)

            Dim colvarComportamento As New TableSchema.TableColumn(tbl)
            colvarComportamento.ColumnName = "Comportamento"
            colvarComportamento.DataType = DbType.AnsiString
            ' AnsiString limited to 500 in the schema; this is the only column without a HasValue
            ' companion.
            colvarComportamento.MaxLength = 500
            colvarComportamento.AutoIncrement = False
            colvarComportamento.IsNullable = True
            colvarComportamento.IsPrimaryKey = False
            colvarComportamento.IsForeignKey = False
            colvarComportamento.IsReadOnly = False
            tbl.Columns.Add(colvarComportamento)

            ' Nullable Int32; a null reads as 0 through Grau, so GrauHasValue tells a null apart
            ' from a real 0.
            Dim colvarGrau As New TableSchema.TableColumn(tbl)
            colvarGrau.ColumnName = "Grau"
            colvarGrau.DataType = DbType.Int32
            colvarGrau.MaxLength = 0
            colvarGrau.AutoIncrement = False
            colvarGrau.IsNullable = True
            colvarGrau.IsPrimaryKey = False
            colvarGrau.IsForeignKey = False
            colvarGrau.IsReadOnly = False
            tbl.Columns.Add(colvarGrau)

            ' Nullable DateTime; a null reads as a fixed DateTime through Data, and DataHasValue
            ' tells it apart.
            Dim colvarData As New TableSchema.TableColumn(tbl)
            colvarData.ColumnName = "Data"
            colvarData.DataType = DbType.DateTime
            colvarData.MaxLength = 0
            colvarData.AutoIncrement = False
            colvarData.IsNullable = True
            colvarData.IsPrimaryKey = False
            colvarData.IsForeignKey = False
            colvarData.IsReadOnly = False
            tbl.Columns.Add(colvarData)

            ' Nullable Int32 handled like FK_Matricula, with a 0 default on read.
            Dim colvarFk_Professor As New TableSchema.TableColumn(tbl)
            colvarFk_Professor.ColumnName = "FK_Professor"
            colvarFk_Professor.DataType = DbType.Int32
            colvarFk_Professor.MaxLength = 0
            colvarFk_Professor.AutoIncrement = False
            colvarFk_Professor.IsNullable = True
            colvarFk_Professor.IsPrimaryKey = False
            colvarFk_Professor.IsForeignKey = False
            colvarFk_Professor.IsReadOnly = False
            tbl.Columns.Add(colvarFk_Professor)

            Dim colvarFk_Disciplina As New TableSchema.TableColumn(tbl)
            colvarFk_Disciplina.ColumnName = "FK_Disciplina"
            colvarFk_Disciplina.DataType = DbType.Int32
            colvarFk_Disciplina.MaxLength = 0
            colvarFk_Disciplina.AutoIncrement = False
            colvarFk_Disciplina.IsNullable = True
            colvarFk_Disciplina.IsPrimaryKey = False
            colvarFk_Disciplina.IsForeignKey = False
            colvarFk_Disciplina.IsReadOnly = False
            tbl.Columns.Add(colvarFk_Disciplina)

            Dim colvarFk_Turma As New TableSchema.TableColumn(tbl)
            colvarFk_Turma.ColumnName = "FK_Turma"
            colvarFk_Turma.DataType = DbType.Int32
            colvarFk_Turma.MaxLength = 0
            colvarFk_Turma.AutoIncrement = False
            colvarFk_Turma.IsNullable = True
            colvarFk_Turma.IsPrimaryKey = False
            colvarFk_Turma.IsForeignKey = False
            colvarFk_Turma.IsReadOnly = False
            tbl.Columns.Add(colvarFk_Turma)

            ' Stored before registration, so that Schema returns this table from now on.
            BaseSchema = tbl
            'add this schema to the provider
            'so we can query it later
            DataService.Providers("SubSonicProviderTelsaTra").AddSchema("M_MatriculaComportamentoAluno", tbl)
        End If
    End Sub
    ''' <summary>
    ''' Each call starts a new Query over the shared schema, so conditions added to one query do not
    ''' leak into the next.
    ''' </summary>
    Public Shared Function CreateQuery() As Query
        Return New Query(Schema)
    End Function
#End Region

#Region "Props"

    ''' <summary>
    ''' The key column is not nullable, so it is read as a plain Integer with no null handling.
    ''' </summary>
    <XmlAttribute("Pk_MatriculaComportamentoAluno")> _
    Public Property Pk_MatriculaComportamentoAluno() As Integer
        Get
            Return GetColumnValue(Of Integer)(Columns.Pk_MatriculaComportamentoAluno)
        End Get
        Set(ByVal value As Integer)
            SetColumnValue(Columns.Pk_MatriculaComportamentoAluno, value)
        End Set
    End Property
    <XmlAttribute("Fk_Matricula")> _
    Public Property Fk_Matricula() As Integer
        Get
            ' Reads as a nullable first, so a database null becomes 0 instead of failing the
            ' conversion to Integer.
            Dim val As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Matricula)
            If Not val.HasValue Then
                Return 0
            Else
                Return val.Value
            End If
        End Get
        Set(ByVal value As Integer)
            ' Always writes a non-null value; use Fk_MatriculaHasValue = False to store a null.
            SetColumnValue(Columns.Fk_Matricula, value)
        End Set
    End Property
    ''' <summary>
    ''' XmlIgnore keeps this helper out of serialized output; only the value attribute is written.
    ''' </summary>
    <XmlIgnore()> _
    Public Property Fk_MatriculaHasValue() As Boolean
        Get
            If GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Matricula).HasValue Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            If Not value Then
                ' False clears the column to null whatever it held.
                SetColumnValue(Columns.Fk_Matricula, Nothing)
            Else
                'only set the default value if it's null
                If value And (Not GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Matricula).HasValue) Then
                    SetColumnValue(Columns.Fk_Matricula, 0)
                End If
            End If
        End Set
    End Property

    <XmlAttribute("Comportamento")> _
    Public Property Comportamento() As String
        Get
            ' Has no null-to-default mapping, unlike the Integer and DateTime properties.
            Return GetColumnValue(Of String)(Columns.Comportamento)
        End Get
        Set(ByVal value As String)
            SetColumnValue(Columns.Comportamento, value)
        End Set
    End Property
    <XmlAttribute("Grau")> _
    Public Property Grau() As Integer
        Get
            ' Same pattern as Fk_Matricula: a null Grau is reported as 0.
            Dim val As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Grau)
            If Not val.HasValue Then
                Return 0
            Else
                Return val.Value
            End If
        End Get
        Set(ByVal value As Integer)
            SetColumnValue(Columns.Grau, value)
        End Set
    End Property
    ''' <summary>
    ''' Pairs with Grau, because Grau alone cannot show whether 0 came from a null.
    ''' </summary>
    <XmlIgnore()> _
    Public Property GrauHasValue() As Boolean
        Get
            If GetColumnValue(Of Nullable(Of Integer))(Columns.Grau).HasValue Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            If Not value Then
                SetColumnValue(Columns.Grau, Nothing)
            Else
                'only set the default value if it's null
                If value And (Not GetColumnValue(Of Nullable(Of Integer))(Columns.Grau).HasValue) Then
                    SetColumnValue(Columns.Grau, 0)
                End If
            End If
        End Set
    End Property

    <XmlAttribute("Data")> _
    Public Property Data() As DateTime
        Get
            ' A null Data is reported as the fixed DateTime built below, not as DateTime.MinValue.
            Dim val As Nullable(Of Date) = GetColumnValue(Of Nullable(Of Date))(Columns.Data)
            If Not val.HasValue Then
                Return New DateTime(1900, 1, 1)
            Else
                Return val.Value
            End If
        End Get
        Set(ByVal value As DateTime)
            SetColumnValue(Columns.Data, value)
        End Set
    End Property
    <XmlIgnore()> _
    Public Property DataHasValue() As Boolean
        Get
            If GetColumnValue(Of Nullable(Of Date))(Columns.Data).HasValue Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            If Not value Then
                SetColumnValue(Columns.Data, Nothing)
            Else
                'only set the default value if it's null
                If value And (Not GetColumnValue(Of Nullable(Of Date))(Columns.Data).HasValue) Then
                    ' Fills in the same fixed DateTime the getter returns for null, but only when
                    ' the column is null.
                    SetColumnValue(Columns.Data, New DateTime(1900, 1, 1))
                End If
            End If
        End Set
    End Property

    <XmlAttribute("Fk_Professor")> _
    Public Property Fk_Professor() As Integer
        Get
            ' A null FK_Professor reads as 0.
            Dim val As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Professor)
            If Not val.HasValue Then
                Return 0
            Else
                Return val.Value
            End If
        End Get
        Set(ByVal value As Integer)
            SetColumnValue(Columns.Fk_Professor, value)
        End Set
    End Property
    ''' <summary>
    ''' False stores null; True sets 0 only if the column is null.
    ''' </summary>
    <XmlIgnore()> _
    Public Property Fk_ProfessorHasValue() As Boolean
        Get
            If GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Professor).HasValue Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            If Not value Then
                SetColumnValue(Columns.Fk_Professor, Nothing)
            Else
                'only set the default value if it's null
                If value And (Not GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Professor).HasValue) Then
                    SetColumnValue(Columns.Fk_Professor, 0)
                End If
            End If
        End Set
    End Property

    <XmlAttribute("Fk_Disciplina")> _
    Public Property Fk_Disciplina() As Integer
        Get
            ' A null FK_Disciplina reads as 0.
            Dim val As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Disciplina)
            If Not val.HasValue Then
                Return 0
            Else
                Return val.Value
            End If
        End Get
        Set(ByVal value As Integer)
            SetColumnValue(Columns.Fk_Disciplina, value)
        End Set
    End Property
    ''' <summary>
    ''' Same HasValue rules as the other nullable Integer columns.
    ''' </summary>
    <XmlIgnore()> _
    Public Property Fk_DisciplinaHasValue() As Boolean
        Get
            If GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Disciplina).HasValue Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            If Not value Then
                SetColumnValue(Columns.Fk_Disciplina, Nothing)
            Else
                'only set the default value if it's null
                If value And (Not GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Disciplina).HasValue) Then
                    SetColumnValue(Columns.Fk_Disciplina, 0)
                End If
            End If
        End Set
    End Property

    <XmlAttribute("Fk_Turma")> _
    Public Property Fk_Turma() As Integer
        Get
            ' A null FK_Turma reads as 0.
            Dim val As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Turma)
            If Not val.HasValue Then
                Return 0
            Else
                Return val.Value
            End If
        End Get
        Set(ByVal value As Integer)
            SetColumnValue(Columns.Fk_Turma, value)
        End Set
    End Property
    ''' <summary>
    ''' Same HasValue rules; setting True never overwrites a stored value.
    ''' </summary>
    <XmlIgnore()> _
    Public Property Fk_TurmaHasValue() As Boolean
        Get
            If GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Turma).HasValue Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            If Not value Then
                SetColumnValue(Columns.Fk_Turma, Nothing)
            Else
                'only set the default value if it's null
                If value And (Not GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Turma).HasValue) Then
                    SetColumnValue(Columns.Fk_Turma, 0)
                End If
            End If
        End Set
    End Property


#End Region


#Region "Methods"

    ''' <summary>
    ''' Every setter gets a non-null value, so an inserted row never has nulls in these columns:
    ''' passing 0 stores 0. The key is left for the database to assign.
    ''' </summary>
    Public Shared Sub Insert(ByVal varFk_Matricula As Integer, ByVal varComportamento As String, ByVal varGrau As Integer, ByVal varData As DateTime, ByVal varFk_Professor As Integer, ByVal varFk_Disciplina As Integer, ByVal varFk_Turma As Integer)
        Dim item As New MatriculaComportamentoAluno()

        item.Fk_Matricula = varFk_Matricula
        item.Comportamento = varComportamento
        item.Grau = varGrau
        item.Data = varData
        item.Fk_Professor = varFk_Professor
        item.Fk_Disciplina = varFk_Disciplina
        item.Fk_Turma = varFk_Turma
        ' Outside a web request HttpContext.Current is Nothing, so the thread principal's name is
        ' used as the identity passed to Save.
        If HttpContext.Current IsNot Nothing Then
            item.Save(HttpContext.Current.User.Identity.Name)
        Else
            item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
        End If
    End Sub

    ''' <summary>
    ''' Builds a detached record rather than loading the row, so every listed column is overwritten,
    ''' and nullable ones cannot be set to null through this method.
    ''' </summary>
    Public Shared Sub Update(ByVal varPk_MatriculaComportamentoAluno As Integer, ByVal varFk_Matricula As Integer, ByVal varComportamento As String, ByVal varGrau As Integer, ByVal varData As DateTime, ByVal varFk_Professor As Integer, ByVal varFk_Disciplina As Integer, ByVal varFk_Turma As Integer)
        Dim item As New MatriculaComportamentoAluno()

        item.Pk_MatriculaComportamentoAluno = varPk_MatriculaComportamentoAluno
        item.Fk_Matricula = varFk_Matricula
        item.Comportamento = varComportamento
        item.Grau = varGrau
        item.Data = varData
        item.Fk_Professor = varFk_Professor
        item.Fk_Disciplina = varFk_Disciplina
        item.Fk_Turma = varFk_Turma
        ' Clearing IsNew makes Save take the update path, matched by the primary key set above,
        ' instead of inserting a new row.
        item.IsNew = False
        If HttpContext.Current IsNot Nothing Then
            item.Save(HttpContext.Current.User.Identity.Name)
        Else
            item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
        End If
    End Sub

#End Region

#Region "Schema Accessor"

    ''' <summary>
    ''' Reads by position, so this depends on PK_MatriculaComportamentoAluno being the first column
    ''' added in GetTableSchema.
    ''' </summary>
    Public Shared ReadOnly Property Pk_MatriculaComportamentoAlunoColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(0)
        End Get
    End Property

    ''' <summary>
    ''' Index 1 matches FK_Matricula as the second column added.
    ''' </summary>
    Public Shared ReadOnly Property Fk_MatriculaColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(1)
        End Get
    End Property

    ''' <summary>
    ''' Index 2 matches Comportamento.
    ''' </summary>
    Public Shared ReadOnly Property ComportamentoColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(2)
        End Get
    End Property

    ''' <summary>
    ''' Index 3 matches Grau.
    ''' </summary>
    Public Shared ReadOnly Property GrauColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(3)
        End Get
    End Property

    ''' <summary>
    ''' Index 4 matches Data.
    ''' </summary>
    Public Shared ReadOnly Property DataColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(4)
        End Get
    End Property

    ''' <summary>
    ''' Index 5 matches FK_Professor.
    ''' </summary>
    Public Shared ReadOnly Property Fk_ProfessorColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(5)
        End Get
    End Property

    ''' <summary>
    ''' Index 6 matches FK_Disciplina.
    ''' </summary>
    Public Shared ReadOnly Property Fk_DisciplinaColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(6)
        End Get
    End Property

    ''' <summary>
    ''' Index 7 matches FK_Turma, the last column added.
    ''' </summary>
    Public Shared ReadOnly Property Fk_TurmaColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(7)
        End Get
    End Property

#End Region

#Region "Columns Struct"
    ''' <summary>
    ''' Holds the column names the properties pass to GetColumnValue and SetColumnValue. They must
    ''' equal the ColumnName values in GetTableSchema.
    ''' </summary>
    Public Structure Columns

        ''' <summary>
        ''' A Visual Basic Structure needs at least one instance member, and the names below are all
        ''' Shared.
        ''' </summary>
        Dim x As Integer

        ''' <summary>
        ''' The value uses the schema's casing "PK_", while the field name uses "Pk_".
        ''' </summary>
        Public Shared Pk_MatriculaComportamentoAluno As String = "PK_MatriculaComportamentoAluno"
        Public Shared Fk_Matricula As String = "FK_Matricula"
        Public Shared Comportamento As String = "Comportamento"
        Public Shared Grau As String = "Grau"
        Public Shared Data As String = "Data"
        Public Shared Fk_Professor As String = "FK_Professor"
        Public Shared Fk_Disciplina As String = "FK_Disciplina"
        Public Shared Fk_Turma As String = "FK_Turma"

    End Structure

#End Region
End Class
#End Region
End Namespace
