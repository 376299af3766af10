' Maps the dbo.D_NomeAnoEscolar table to a SubSonic ActiveRecord and adds a strongly typed list of
' those records. NomeAnoEscolar builds its schema once in GetTableSchema, stores it in BaseSchema
' and registers it with the SubSonicProviderTelsaTra provider; every constructor and the Schema
' property pass through SetSQLProps so this happens before any column access. Its properties read
' and write column values by name, turning NULL integers into 0 with companion HasValue flags.
' NomeAnoEscolarCollection.Filter applies the list's where clauses in memory by reading those same
' properties through reflection, so its results depend on the property getters rather than on raw
' column values.
Imports SubSonic
Imports System.Reflection
Imports System.Xml.Serialization

Namespace DAL
''' <summary>
''' Strongly-typed collection for the NomeAnoEscolar class.
''' </summary>
<Serializable()> _
Public Class NomeAnoEscolarCollection
    Inherits ActiveList(Of NomeAnoEscolar, NomeAnoEscolarCollection)
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Removes, in place, every loaded item that fails any where clause, and returns this same
    ''' collection. Each clause's column name must match a NomeAnoEscolar property name, ignoring
    ''' case, since it is looked up by reflection.
    ''' </summary>
    Public Function Filter() As NomeAnoEscolarCollection
        ' Walks from the last index down so that removing item i shifts only items already
        ' visited; with 3 items, removing index 2 leaves indexes 1 and 0 still pointing at
        ' unchecked items.
        For i As Integer = Me.Count - 1 To 0 Step -1
            Dim item As NomeAnoEscolar = Me(i)
            ' An item is kept only if it passes every clause, so several clauses act as a logical
            ' AND.
            For Each whereClause As Where In Me.wheres
                Dim removeItem As Boolean = False
                ' IgnoreCase lets a clause named with the database column, such as
                ' "PK_NomeAnoEscolar", find the property Pk_NomeAnoEscolar.
                Dim left As PropertyInfo = item.GetType().GetProperty(whereClause.ColumnName, BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.IgnoreCase)
                ' Values come from the property getters, so a NULL FK_NivelEnsino reads as 0: an
                ' Equals clause with value 0 keeps rows whose column is NULL as well as rows that
                ' store 0.
                If left.CanRead Then
                    Dim aValue As Object = left.GetValue(item, Nothing)
                    ' Only Equals is evaluated; a clause with any other comparison never removes
                    ' an item.
                    Select Case whereClause.Comparison
                        Case Comparison.Equals
                            ' Object.Equals compares the boxed values by type and content, so an
                            ' Integer property against a parameter of another type, such as the
                            ' string "5" or a Long 5, is unequal and the item is removed.
                            If Not Object.Equals(aValue, whereClause.ParameterValue) Then removeItem = True
                    End Select
                End If
                If removeItem Then
                    Me.Remove(item)
                    ' Once the item is gone there is no point checking its remaining clauses, and
                    ' Exit For leaves only the inner clause loop.
                    Exit For
                End If
            Next
        Next
        ' Returns the same instance, already reduced, so calls can be chained.
        Return Me
    End Function


End Class

''' <summary>
''' This is an ActiveRecord class which wraps the D_NomeAnoEscolar table.
''' </summary>
<Serializable()> _
Public Class NomeAnoEscolar
    Inherits ActiveRecord(Of NomeAnoEscolar)
#Region ".ctors and Default Settings"

    ''' <summary>
    ''' Builds an unsaved row: the schema is ensured before SetDefaults runs, and MarkNew makes the
    ''' later Save insert.
    ''' </summary>
    Public Sub New()
        SetSQLProps()
        InitSetDefaults()
        MarkNew()
    End Sub

    ''' <summary>
    ''' Skips InitSetDefaults entirely, so New(False) applies no defaults at all; New(True) applies
    ''' ForceDefaults instead.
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
    ''' Loads an existing row by primary key; this path does not call MarkNew.
    ''' </summary>
    Public Sub New(ByVal keyID As Object)
        SetSQLProps()
        InitSetDefaults()
        LoadByKey(keyID)
    End Sub

    ''' <summary>
    ''' columnName should be a database column name from Columns, such as "FK_NivelEnsino".
    ''' </summary>
    Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
        SetSQLProps()
        InitSetDefaults()
        LoadByParam(columnName, columnValue)
    End Sub

    ''' <summary>
    ''' Called by every constructor; the work happens only on the first call because GetTableSchema
    ''' checks IsSchemaInitialized.
    ''' </summary>
    Protected Shared Sub SetSQLProps()
        GetTableSchema()
    End Sub

#End Region

#Region "Schema and Query Accessor"
    Public Shared ReadOnly Property Schema() As TableSchema.Table
        Get
            ' Lets shared callers such as CreateQuery get the schema before any instance has been
            ' created.
            If BaseSchema Is Nothing Then
                SetSQLProps()
            End If
            Return BaseSchema
        End Get
    End Property

    Private Shared Sub GetTableSchema()
        ' Guards against building the table twice and adding it to the provider again.
        If Not IsSchemaInitialized Then
            'Schema declaration
            Dim schemaTable As New TableSchema.Table("D_NomeAnoEscolar", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
            schemaTable.Columns = New TableSchema.TableColumnCollection()
            schemaTable.SchemaName = "dbo"
            'columns

            Dim colvarPk_NomeAnoEscolar As New TableSchema.TableColumn(schemaTable)
            colvarPk_NomeAnoEscolar.ColumnName = "PK_NomeAnoEscolar"
            colvarPk_NomeAnoEscolar.DataType = DbType.Int32
            colvarPk_NomeAnoEscolar.MaxLength = 0
            ' The key is AutoIncrement, so an inserted row's key is assigned by the database.
            colvarPk_NomeAnoEscolar.AutoIncrement = True
            colvarPk_NomeAnoEscolar.IsNullable = False
            colvarPk_NomeAnoEscolar.IsPrimaryKey = True
            colvarPk_NomeAnoEscolar.IsForeignKey = False
            colvarPk_NomeAnoEscolar.IsReadOnly = False
            schemaTable.Columns.Add(colvarPk_NomeAnoEscolar)

            Dim colvarDesignacao As New TableSchema.TableColumn(schemaTable)
            colvarDesignacao.ColumnName = "Designacao"
            colvarDesignacao.DataType = DbType.AnsiString
            ' Designacao is limited to 10 characters and, unlike in C_NivelEnsino, may be NULL;
            ' every non-key column in this table is nullable.
            colvarDesignacao.MaxLength = 10
            colvarDesignacao.AutoIncrement = False
            colvarDesignacao.IsNullable = True
            colvarDesignacao.IsPrimaryKey = False
            colvarDesignacao.IsForeignKey = False
            colvarDesignacao.IsReadOnly = False
            schemaTable.Columns.Add(colvarDesignacao)

            Dim colvarOrdemNoNivel As New TableSchema.TableColumn(schemaTable)
            colvarOrdemNoNivel.ColumnName = "OrdemNoNivel"
            colvarOrdemNoNivel.DataType = DbType.Int32
            colvarOrdemNoNivel.MaxLength = 0
            colvarOrdemNoNivel.AutoIncrement = False
            colvarOrdemNoNivel.IsNullable = True
            colvarOrdemNoNivel.IsPrimaryKey = False
            colvarOrdemNoNivel.IsForeignKey = False
            colvarOrdemNoNivel.IsReadOnly = False
            schemaTable.Columns.Add(colvarOrdemNoNivel)

            Dim colvarFk_NivelEnsino As New TableSchema.TableColumn(schemaTable)
            colvarFk_NivelEnsino.ColumnName = "FK_NivelEnsino"
            colvarFk_NivelEnsino.DataType = DbType.Int32
            colvarFk_NivelEnsino.MaxLength = 0
            colvarFk_NivelEnsino.AutoIncrement = False
            ' FK_NivelEnsino is a nullable Int32 with IsForeignKey False, so nothing in this
            ' schema links it to another table.
            colvarFk_NivelEnsino.IsNullable = True
            colvarFk_NivelEnsino.IsPrimaryKey = False
            colvarFk_NivelEnsino.IsForeignKey = False
            colvarFk_NivelEnsino.IsReadOnly = False
            schemaTable.Columns.Add(colvarFk_NivelEnsino)

            ' Column positions follow the Add order: PK 0, Designacao 1, OrdemNoNivel 2,
            ' FK_NivelEnsino 3, and the column accessors below depend on them.
            BaseSchema = schemaTable
            'add this schema to the provider
            'so we can query it later
            DataService.Providers("SubSonicProviderTelsaTra").AddSchema("D_NomeAnoEscolar", schemaTable)
        End If
    End Sub

    Public Shared Function CreateQuery() As Query
        Return New Query(Schema)
    End Function
#End Region

#Region "Props"
    <XmlAttribute("Pk_NomeAnoEscolar")> _
    Public Property Pk_NomeAnoEscolar() As Integer
        Get
            Return GetColumnValue(Of Integer)(Columns.Pk_NomeAnoEscolar)
        End Get
        Set(ByVal value As Integer)
            SetColumnValue(Columns.Pk_NomeAnoEscolar, value)
        End Set
    End Property

    <XmlAttribute("Designacao")> _
    Public Property Designacao() As String
        Get
            Return GetColumnValue(Of String)(Columns.Designacao)
        End Get
        Set(ByVal value As String)
            SetColumnValue(Columns.Designacao, value)
        End Set
    End Property

    <XmlAttribute("OrdemNoNivel")> _
    Public Property OrdemNoNivel() As Integer
        Get
            ' NULL reads as 0, so OrdemNoNivel alone cannot tell an empty column from a stored 0;
            ' check OrdemNoNivelHasValue for that.
            Dim resultColumnValue = GetColumnValue(Of Integer?)(Columns.OrdemNoNivel)
            Return If(resultColumnValue Is Nothing, 0, resultColumnValue.Value)
        End Get
        Set(ByVal value As Integer)
            SetColumnValue(Columns.OrdemNoNivel, value)
        End Set
    End Property

    <XmlIgnore()> _
    Public Property OrdemNoNivelHasValue() As Boolean
        Get
            Dim resultColumnValue = GetColumnValue(Of Integer?)(Columns.OrdemNoNivel)
            Return If(resultColumnValue IsNot Nothing, True, False)
        End Get
        Set(ByVal value As Boolean)
            ' False writes NULL; True writes 0 only if the column is NULL, leaving an existing
            ' value such as 3 unchanged.
            Dim resultColumnValue = GetColumnValue(Of Integer?)(Columns.OrdemNoNivel)
            If value = False Then
                SetColumnValue(Columns.OrdemNoNivel, Nothing)
            Else
                If value = True And resultColumnValue Is Nothing Then
                    SetColumnValue(Columns.OrdemNoNivel, 0)
                End If
            End If
        End Set
    End Property

    <XmlAttribute("Fk_NivelEnsino")> _
    Public Property Fk_NivelEnsino() As Integer
        Get
            ' Same NULL-to-0 mapping as OrdemNoNivel; because Filter reads through this getter, a
            ' NULL key compares equal to 0 there.
            Dim resultColumnValue = GetColumnValue(Of Integer?)(Columns.Fk_NivelEnsino)
            Return If(resultColumnValue Is Nothing, 0, resultColumnValue.Value)
        End Get
        Set(ByVal value As Integer)
            SetColumnValue(Columns.Fk_NivelEnsino, value)
        End Set
    End Property

    <XmlIgnore()> _
    Public Property Fk_NivelEnsinoHasValue() As Boolean
        Get
            Dim resultColumnValue = GetColumnValue(Of Integer?)(Columns.Fk_NivelEnsino)
            Return If(resultColumnValue IsNot Nothing, True, False)
        End Get
        Set(ByVal value As Boolean)
            ' False clears the key to NULL; True sets 0 only when it is currently NULL.
            Dim resultColumnValue = GetColumnValue(Of Integer?)(Columns.Fk_NivelEnsino)
            If value = False Then
                SetColumnValue(Columns.Fk_NivelEnsino, Nothing)
            Else
                If value = True And resultColumnValue Is Nothing Then
                    SetColumnValue(Columns.Fk_NivelEnsino, 0)
                End If
            End If
        End Set
    End Property

#End Region


    ''' <summary>
    ''' Both Integer arguments are always written as values, so rows created here never have NULL
    ''' OrdemNoNivel or FK_NivelEnsino.
    ''' </summary>
    Public Shared Sub Insert(varDesignacao As String, varOrdemNoNivel As Integer, varFk_NivelEnsino As Integer)
        Dim item As New NomeAnoEscolar()

        item.Designacao = varDesignacao

        item.OrdemNoNivel = varOrdemNoNivel

        item.Fk_NivelEnsino = varFk_NivelEnsino


        ' Outside a web request HttpContext.Current is Nothing, so the thread principal's identity
        ' name is passed to Save instead.
        If Not System.Web.HttpContext.Current Is Nothing Then
            item.Save(System.Web.HttpContext.Current.User.Identity.Name)
        Else
            item.Save(Threading.Thread.CurrentPrincipal.Identity.Name)
        End If
    End Sub

    ''' <summary>
    ''' Builds a detached instance from the arguments instead of loading the row, so all three data
    ''' columns are overwritten, and the Integer parameters make clearing them to NULL impossible
    ''' here.
    ''' </summary>
    Public Shared Sub Update(varPk_NomeAnoEscolar As Integer, varDesignacao As String, varOrdemNoNivel As Integer, varFk_NivelEnsino As Integer)
        Dim item As New NomeAnoEscolar()

        item.Pk_NomeAnoEscolar = varPk_NomeAnoEscolar

        item.Designacao = varDesignacao

        item.OrdemNoNivel = varOrdemNoNivel

        item.Fk_NivelEnsino = varFk_NivelEnsino


        ' With IsNew cleared, Save updates the row keyed by varPk_NomeAnoEscolar rather than
        ' inserting a new one.
        item.IsNew = False

        If Not System.Web.HttpContext.Current Is Nothing Then
            item.Save(System.Web.HttpContext.Current.User.Identity.Name)
        Else
            item.Save(Threading.Thread.CurrentPrincipal.Identity.Name)
        End If
    End Sub

#Region "Columns Struct"
    Public Structure Columns
        ''' <summary>
        ''' Visual Basic structures need at least one instance member, which x provides; the shared
        ''' strings are database column names.
        ''' </summary>
        Dim x As Integer
        Public Shared Pk_NomeAnoEscolar As String = "PK_NomeAnoEscolar"
        Public Shared Designacao As String = "Designacao"
        Public Shared OrdemNoNivel As String = "OrdemNoNivel"
        Public Shared Fk_NivelEnsino As String = "FK_NivelEnsino"

    End Structure
#End Region

#Region "Columns"
    '''<summary>
    '''  Resource for table D_NomeAnoEscolar.PK_NomeAnoEscolar
    '''</summary>
    Public Shared ReadOnly Property Pk_NomeAnoEscolarColumn As TableSchema.TableColumn
        Get
            ' Index 0 holds PK_NomeAnoEscolar only while it stays the first column added in
            ' GetTableSchema.
            Return Schema.Columns(0)
        End Get
    End Property
    '''<summary>
    '''  Resource for table D_NomeAnoEscolar.Designacao
    '''</summary>
    Public Shared ReadOnly Property DesignacaoColumn As TableSchema.TableColumn
        Get
            Return Schema.Columns(1)
        End Get
    End Property
    '''<summary>
    '''  Resource for table D_NomeAnoEscolar.OrdemNoNivel
    '''</summary>
    Public Shared ReadOnly Property OrdemNoNivelColumn As TableSchema.TableColumn
        Get
            Return Schema.Columns(2)
        End Get
    End Property
    '''<summary>
    '''  Resource for table D_NomeAnoEscolar.FK_NivelEnsino
    '''</summary>
    Public Shared ReadOnly Property Fk_NivelEnsinoColumn As TableSchema.TableColumn
        Get
            Return Schema.Columns(3)
        End Get
    End Property
#End Region

End Class
End Namespace
