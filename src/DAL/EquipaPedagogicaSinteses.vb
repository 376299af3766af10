' Maps rows of the M_EquipaPedagogicaSinteses table in the dbo schema to objects through
' SubSonic's ActiveRecord and ActiveList base classes. It also provides a collection that drops,
' in memory, the items that fail equality conditions. The record class builds its table schema
' once and registers it with the provider named SubSonicProviderTelsaTra; the constructors, the
' Schema property and the typed column accessors all depend on that schema being built first.
' Properties read and write values by column name through the Columns structure, turning database
' NULLs into fixed defaults, while matching HasValue properties report and set nullness. The
' shared Insert and Update methods fill a fresh record and save it under the current user's name.
Option Strict On
Option Explicit On
Option Infer Off

Imports System
Imports System.Data
Imports System.Collections.Generic
Imports System.Linq
Imports System.Xml.Serialization

Imports SubSonic
Imports SubSonic.Utilities

Namespace DAL
''' <summary>
''' Strongly-typed collection for the EquipaPedagogicaSintesesAvaliacao class.
''' </summary>
<Serializable()> _
Public Class EquipaPedagogicaSintesesAvaliacaoCollection
    Inherits ActiveList(Of EquipaPedagogicaSintesesAvaliacao, EquipaPedagogicaSintesesAvaliacaoCollection)
    
    Public Sub New()
    End Sub
    
    ''' <summary>
    ''' Removes, in place, each item that fails any equality condition held in wheres, and returns
    ''' this same collection so calls can be chained. An item stays only if its property equals the
    ''' value of every Equals condition. Comparisons other than Equals never set shouldRemove, so
    ''' those conditions keep every item.
    ''' </summary>
    Public Function Filter() As EquipaPedagogicaSintesesAvaliacaoCollection
        ' Walks from the last index down to the first, so removing the current item shifts only
        ' positions already visited; a forward loop would skip the item that slides into the
        ' removed slot. With three items and the middle one removed, i goes 3, 2, 1 and each item
        ' is examined once. An empty collection skips the loop entirely.
        For i As Integer = Me.Count To 1 Step -1
            Dim item As EquipaPedagogicaSintesesAvaliacao = Me(i - 1)
            For Each filterWhere As Where In wheres
                ' Reset for each condition, so a single failing condition is enough to remove the
                ' item.
                Dim shouldRemove As Boolean = False
                ' ColumnName is looked up as a property name of the item. It must name a readable
                ' public property, spelled as that property or as the database column, case aside.
                Dim prop As System.Reflection.PropertyInfo = item.[GetType]().GetProperty(filterWhere.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                ' A property without a getter is passed over, which leaves the item in place for
                ' that condition.
                If prop.CanRead Then
                    Dim val As Object = prop.GetValue(item, Nothing)
                    
                    Select Case filterWhere.Comparison
                        Case Comparison.Equals
                            ' shouldRemove is True when the item does not equal the condition value,
                            ' and such items are removed. The values are compared as boxed
                            ' objects, so Equals also checks the type: an Integer 5 does not equal
                            ' a Long 5.
                            If Not Object.Equals(val, filterWhere.ParameterValue) Then
                                shouldRemove = True
                            End If
                            Exit Select
                    End Select
                End If
                
                If shouldRemove Then
                    Me.Remove(item)
                    ' Stops checking further conditions once the item is gone, so it is never
                    ' removed twice.
                    Exit For
                End If
            Next
        Next
        
        Return Me
    End Function
End Class

''' <summary>
''' This is an ActiveRecord class which wraps the M_EquipaPedagogicaSinteses table.
''' </summary>
<Serializable()> _
Public Class EquipaPedagogicaSintese
    Inherits ActiveRecord(Of EquipaPedagogicaSintese)
#Region ".ctors and Default Settings"
    
    ''' <summary>
    ''' Calls SetSQLProps first because applying defaults and later loading need the table schema.
    ''' It then applies defaults and marks the record new, so a Save inserts it rather than
    ''' updating.
    ''' </summary>
    Public Sub New()
        SetSQLProps
        InitSetDefaults
        MarkNew
    End Sub
    
    ''' <summary>
    ''' When useDatabaseDefaults is True, ForceDefaults takes the place of the SetDefaults step used
    ''' by the parameterless constructor; when False, no defaults are applied at all. Either way the
    ''' record is marked new.
    ''' </summary>
    Public Sub New(ByVal useDatabaseDefaults As Boolean)
        SetSQLProps
        If useDatabaseDefaults = true Then
            ForceDefaults
        End If
        MarkNew
    End Sub
    
    Private Sub InitSetDefaults()
        SetDefaults
    End Sub
    
    ''' <summary>
    ''' Builds a record filled from the row whose primary key equals keyID. MarkNew is not called,
    ''' so this object stands for an existing row.
    ''' </summary>
    Public Sub New(ByVal keyID As Object)
        SetSQLProps
        InitSetDefaults
        LoadByKey(keyID)
    End Sub
    
    ''' <summary>
    ''' Loads by a single column match instead of by the key; columnName should be one of the names
    ''' in the Columns structure.
    ''' </summary>
    Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
        SetSQLProps
        InitSetDefaults
        LoadByParam(columnName,columnValue)
    End Sub
    
    ''' <summary>
    ''' Shared and repeatable: GetTableSchema does the work only the first time, so every
    ''' constructor can call this cheaply.
    ''' </summary>
    Protected Shared Sub SetSQLProps()
        GetTableSchema()
    End Sub
#End Region
    
#Region "Schema and Query Accessor"
    ''' <summary>
    ''' Lazily builds the schema on first access, so shared members such as CreateQuery and the
    ''' typed column properties work before any instance has been constructed.
    ''' </summary>
    Public Shared ReadOnly Property Schema() As TableSchema.Table
        Get
            If BaseSchema Is Nothing Then
                SetSQLProps
            End If
            Return BaseSchema
        End Get
    End Property
    
    Private Shared Sub GetTableSchema()
        ' Guard that keeps the schema from being built and registered twice.
        If Not IsSchemaInitialized Then
            'Schema declaration
            Dim schemaTable As TableSchema.Table = New TableSchema.Table("M_EquipaPedagogicaSinteses", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
            schemaTable.Columns = New TableSchema.TableColumnCollection()
            schemaTable.SchemaName = "dbo"
            'columns
            
            Dim colvarPkEquipaPedagogicaSinteses As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
            ' The primary key is an auto-increment Int32 assigned by the database, which is why
            ' Insert never sets it.
            colvarPkEquipaPedagogicaSinteses.ColumnName = "PK_EquipaPedagogicaSinteses"
            colvarPkEquipaPedagogicaSinteses.DataType = DbType.Int32
            colvarPkEquipaPedagogicaSinteses.MaxLength = 0
            colvarPkEquipaPedagogicaSinteses.AutoIncrement = true
            colvarPkEquipaPedagogicaSinteses.IsNullable = false
            colvarPkEquipaPedagogicaSinteses.IsPrimaryKey = true
            colvarPkEquipaPedagogicaSinteses.IsForeignKey = false
            colvarPkEquipaPedagogicaSinteses.IsReadOnly = false
            
            schemaTable.Columns.Add(colvarPkEquipaPedagogicaSinteses)
            
            ' The three foreign-key-named columns are nullable Int32, and IsForeignKey is false,
            ' so the schema records no relationship for them.
            Dim colvarFkMatricula As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
            colvarFkMatricula.ColumnName = "FK_Matricula"
            colvarFkMatricula.DataType = DbType.Int32
            colvarFkMatricula.MaxLength = 0
            colvarFkMatricula.AutoIncrement = false
            colvarFkMatricula.IsNullable = true
            colvarFkMatricula.IsPrimaryKey = false
            colvarFkMatricula.IsForeignKey = false
            colvarFkMatricula.IsReadOnly = false
            
            schemaTable.Columns.Add(colvarFkMatricula)
            
            Dim colvarFkTurma As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
            colvarFkTurma.ColumnName = "FK_Turma"
            colvarFkTurma.DataType = DbType.Int32
            colvarFkTurma.MaxLength = 0
            colvarFkTurma.AutoIncrement = false
            colvarFkTurma.IsNullable = true
            colvarFkTurma.IsPrimaryKey = false
            colvarFkTurma.IsForeignKey = false
            colvarFkTurma.IsReadOnly = false
            
            schemaTable.Columns.Add(colvarFkTurma)
            
            Dim colvarFkAluno As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
            colvarFkAluno.ColumnName = "FK_Aluno"
            colvarFkAluno.DataType = DbType.Int32
            colvarFkAluno.MaxLength = 0
            colvarFkAluno.AutoIncrement = false
            colvarFkAluno.IsNullable = true
            colvarFkAluno.IsPrimaryKey = false
            colvarFkAluno.IsForeignKey = false
            colvarFkAluno.IsReadOnly = false
            
            schemaTable.Columns.Add(colvarFkAluno)
            
            Dim colvarObservacoes As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
            colvarObservacoes.ColumnName = "Observacoes"
            colvarObservacoes.DataType = DbType.AnsiString
            ' Integer.MaxValue gives this text column no practical length limit, unlike the
            ' 50-character CreatedBy and ModifiedBy columns.
            colvarObservacoes.MaxLength = Integer.MaxValue
            colvarObservacoes.AutoIncrement = false
            colvarObservacoes.IsNullable = true
            colvarObservacoes.IsPrimaryKey = false
            colvarObservacoes.IsForeignKey = false
            colvarObservacoes.IsReadOnly = false
            
            schemaTable.Columns.Add(colvarObservacoes)
            
            Dim colvarCreatedOn As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
            colvarCreatedOn.ColumnName = "CreatedOn"
            colvarCreatedOn.DataType = DbType.DateTime
            colvarCreatedOn.MaxLength = 0
            colvarCreatedOn.AutoIncrement = false
            colvarCreatedOn.IsNullable = true
            colvarCreatedOn.IsPrimaryKey = false
            colvarCreatedOn.IsForeignKey = false
            colvarCreatedOn.IsReadOnly = false
            
            schemaTable.Columns.Add(colvarCreatedOn)
            
            Dim colvarCreatedBy As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
            colvarCreatedBy.ColumnName = "CreatedBy"
            colvarCreatedBy.DataType = DbType.AnsiString
            colvarCreatedBy.MaxLength = 50
            colvarCreatedBy.AutoIncrement = false
            colvarCreatedBy.IsNullable = true
            colvarCreatedBy.IsPrimaryKey = false
            colvarCreatedBy.IsForeignKey = false
            colvarCreatedBy.IsReadOnly = false
            
            schemaTable.Columns.Add(colvarCreatedBy)
            
            Dim colvarModifiedOn As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
            colvarModifiedOn.ColumnName = "ModifiedOn"
            colvarModifiedOn.DataType = DbType.DateTime
            colvarModifiedOn.MaxLength = 0
            colvarModifiedOn.AutoIncrement = false
            colvarModifiedOn.IsNullable = true
            colvarModifiedOn.IsPrimaryKey = false
            colvarModifiedOn.IsForeignKey = false
            colvarModifiedOn.IsReadOnly = false
            
            schemaTable.Columns.Add(colvarModifiedOn)
            
            Dim colvarModifiedBy As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
            colvarModifiedBy.ColumnName = "ModifiedBy"
            colvarModifiedBy.DataType = DbType.AnsiString
            colvarModifiedBy.MaxLength = 50
            colvarModifiedBy.AutoIncrement = false
            colvarModifiedBy.IsNullable = true
            colvarModifiedBy.IsPrimaryKey = false
            colvarModifiedBy.IsForeignKey = false
            colvarModifiedBy.IsReadOnly = false
            
            schemaTable.Columns.Add(colvarModifiedBy)
            
            Dim colvarPeriodo As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
            colvarPeriodo.ColumnName = "Periodo"
            colvarPeriodo.DataType = DbType.Int32
            colvarPeriodo.MaxLength = 0
            colvarPeriodo.AutoIncrement = false
            colvarPeriodo.IsNullable = true
            colvarPeriodo.IsPrimaryKey = false
            colvarPeriodo.IsForeignKey = false
            colvarPeriodo.IsReadOnly = false
            
            schemaTable.Columns.Add(colvarPeriodo)
            
            ' The order of the Columns.Add calls above fixes the positions 0 to 9 that the typed
            ' column properties read, so any added or reordered column must be matched there.
            ' Registering the table with the provider under its name lets queries resolve it
            ' later.
            BaseSchema = schemaTable
            'add this schema to the provider
            'so we can query it later
            DataService.Providers("SubSonicProviderTelsaTra").AddSchema("M_EquipaPedagogicaSinteses",schemaTable)
        End If
    End Sub
#End Region
    
#Region "Query Accessor"
    ''' <summary>
    ''' Returns a query bound to this table's schema; reading Schema here builds the schema first if
    ''' needed.
    ''' </summary>
    Public Shared Function CreateQuery() As Query
        Return New Query(Schema)
    End Function
#End Region
    
#Region "Props"
  
    ''' <summary>
    ''' Read without a Nullable wrapper because the key column is declared not nullable.
    ''' </summary>
    <XmlAttribute("Pk_EquipaPedagogicaSinteses")> _
    Public Property Pk_EquipaPedagogicaSinteses() As Integer
		Get
			Return GetColumnValue(Of Integer)(Columns.Pk_EquipaPedagogicaSinteses)
		End Get
		Set
			SetColumnValue(Columns.Pk_EquipaPedagogicaSinteses, Value)
		End Set
    End Property
  
    ''' <summary>
    ''' A NULL comes back as 0, so a stored 0 and a missing value look the same here;
    ''' Fk_MatriculaHasValue tells them apart. The setter always stores a value, so NULL can only be
    ''' written through that HasValue property.
    ''' </summary>
    <XmlAttribute("Fk_Matricula")> _
    Public Property Fk_Matricula() As Integer
		Get
			Dim ret as Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Matricula)
            If Not ret.HasValue Then
                Return CType(Nothing, Integer)
            Else
                Return ret.Value
            End If
		End Get
		Set
			SetColumnValue(Columns.Fk_Matricula, Value)
		End Set
    End Property
    
    <XmlIgnore()> _
    Public Property Fk_MatriculaHasValue() As Boolean
		Get
			' Is Nothing on a Nullable(Of Integer) is True when it holds no value.
			If GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Matricula) Is Nothing Then
				Return False
			Else
				Return True
			End If
		End Get
		Set
            ' Setting False writes NULL. Setting True writes 0 only when the column is currently
            ' NULL and leaves an existing value untouched, so a column holding 7 keeps 7.
            Dim item As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Matricula)
            If value = False Then
                SetColumnValue(Columns.Fk_Matricula, Nothing)
            ElseIf value = True And Not item.HasValue Then
                SetColumnValue(Columns.Fk_Matricula, CType(Nothing, Integer))
            End If
        End Set
    End Property
  
    ''' <summary>
    ''' Follows the same NULL-to-0 rule as Fk_Matricula, with Fk_TurmaHasValue reporting nullness.
    ''' </summary>
    <XmlAttribute("Fk_Turma")> _
    Public Property Fk_Turma() As Integer
		Get
			Dim ret as Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Turma)
            If Not ret.HasValue Then
                Return CType(Nothing, Integer)
            Else
                Return ret.Value
            End If
		End Get
		Set
			SetColumnValue(Columns.Fk_Turma, Value)
		End Set
    End Property
    
    <XmlIgnore()> _
    Public Property Fk_TurmaHasValue() As Boolean
		Get
			If GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Turma) Is Nothing Then
				Return False
			Else
				Return True
			End If
		End Get
		Set
            ' Same rules as Fk_MatriculaHasValue: False stores NULL, and True stores 0 only over a
            ' NULL.
            Dim item As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Turma)
            If value = False Then
                SetColumnValue(Columns.Fk_Turma, Nothing)
            ElseIf value = True And Not item.HasValue Then
                SetColumnValue(Columns.Fk_Turma, CType(Nothing, Integer))
            End If
        End Set
    End Property
  
    ''' <summary>
    ''' Follows the same NULL-to-0 rule as Fk_Matricula, with Fk_AlunoHasValue reporting nullness.
    ''' </summary>
    <XmlAttribute("Fk_Aluno")> _
    Public Property Fk_Aluno() As Integer
		Get
			Dim ret as Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Aluno)
            If Not ret.HasValue Then
                Return CType(Nothing, Integer)
            Else
                Return ret.Value
            End If
		End Get
		Set
			SetColumnValue(Columns.Fk_Aluno, Value)
		End Set
    End Property
    
    <XmlIgnore()> _
    Public Property Fk_AlunoHasValue() As Boolean
		Get
			If GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Aluno) Is Nothing Then
				Return False
			Else
				Return True
			End If
		End Get
		Set
            ' Same rules as Fk_MatriculaHasValue: False stores NULL, and True stores 0 only over a
            ' NULL.
            Dim item As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Aluno)
            If value = False Then
                SetColumnValue(Columns.Fk_Aluno, Nothing)
            ElseIf value = True And Not item.HasValue Then
                SetColumnValue(Columns.Fk_Aluno, CType(Nothing, Integer))
            End If
        End Set
    End Property
  
    ''' <summary>
    ''' Strings pass a NULL through as Nothing, so no HasValue companion is needed.
    ''' </summary>
    <XmlAttribute("Observacoes")> _
    Public Property Observacoes() As String
		Get
			Return GetColumnValue(Of String)(Columns.Observacoes)
		End Get
		Set
			SetColumnValue(Columns.Observacoes, Value)
		End Set
    End Property
  
    ''' <summary>
    ''' A NULL CreatedOn reads as the fixed placeholder DateTime built in the getter. Callers that
    ''' need to know whether a date was stored should check CreatedOnHasValue rather than compare
    ''' against that value.
    ''' </summary>
    <XmlAttribute("CreatedOn")> _
    Public Property CreatedOn() As DateTime
		Get
			Dim ret as Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn)
            If Not ret.HasValue Then
                Return New DateTime(1900,1,1)
            Else
                Return ret.Value
            End If
		End Get
		Set
			SetColumnValue(Columns.CreatedOn, Value)
		End Set
    End Property
    
    <XmlIgnore()> _
    Public Property CreatedOnHasValue() As Boolean
		Get
			If GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn) Is Nothing Then
				Return False
			Else
				Return True
			End If
		End Get
		Set
            Dim item As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn)
            If value = False Then
                SetColumnValue(Columns.CreatedOn, Nothing)
            ElseIf value = True And Not item.HasValue Then
                ' Setting True over a NULL stores the same placeholder DateTime the getter returns
                ' for NULL, so reading the property afterwards gives the same result as before.
                SetColumnValue(Columns.CreatedOn, New DateTime(1900,1,1))
            End If
        End Set
    End Property
  
    <XmlAttribute("CreatedBy")> _
    Public Property CreatedBy() As String
		Get
			Return GetColumnValue(Of String)(Columns.CreatedBy)
		End Get
		Set
			SetColumnValue(Columns.CreatedBy, Value)
		End Set
    End Property
  
    ''' <summary>
    ''' Follows the same placeholder rule as CreatedOn, with ModifiedOnHasValue reporting nullness.
    ''' </summary>
    <XmlAttribute("ModifiedOn")> _
    Public Property ModifiedOn() As DateTime
		Get
			Dim ret as Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn)
            If Not ret.HasValue Then
                Return New DateTime(1900,1,1)
            Else
                Return ret.Value
            End If
		End Get
		Set
			SetColumnValue(Columns.ModifiedOn, Value)
		End Set
    End Property
    
    <XmlIgnore()> _
    Public Property ModifiedOnHasValue() As Boolean
		Get
			If GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn) Is Nothing Then
				Return False
			Else
				Return True
			End If
		End Get
		Set
            Dim item As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn)
            If value = False Then
                SetColumnValue(Columns.ModifiedOn, Nothing)
            ElseIf value = True And Not item.HasValue Then
                SetColumnValue(Columns.ModifiedOn, New DateTime(1900,1,1))
            End If
        End Set
    End Property
  
    <XmlAttribute("ModifiedBy")> _
    Public Property ModifiedBy() As String
		Get
			Return GetColumnValue(Of String)(Columns.ModifiedBy)
		End Get
		Set
			SetColumnValue(Columns.ModifiedBy, Value)
		End Set
    End Property
  
    ''' <summary>
    ''' A NULL reads as 0; PeriodoHasValue distinguishes a stored 0 from a missing value.
    ''' </summary>
    <XmlAttribute("Periodo")> _
    Public Property Periodo() As Integer
		Get
			Dim ret as Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Periodo)
            If Not ret.HasValue Then
                Return CType(Nothing, Integer)
            Else
                Return ret.Value
            End If
		End Get
		Set
			SetColumnValue(Columns.Periodo, Value)
		End Set
    End Property
    
    <XmlIgnore()> _
    Public Property PeriodoHasValue() As Boolean
		Get
			If GetColumnValue(Of Nullable(Of Integer))(Columns.Periodo) Is Nothing Then
				Return False
			Else
				Return True
			End If
		End Get
		Set
            Dim item As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Periodo)
            If value = False Then
                SetColumnValue(Columns.Periodo, Nothing)
            ElseIf value = True And Not item.HasValue Then
                SetColumnValue(Columns.Periodo, CType(Nothing, Integer))
            End If
        End Set
    End Property
    
#End Region
    
    
#Region "Insert and Update"
    
    ''' <summary>
    ''' Builds a new record, which the constructor marks new, so Save inserts a row and the database
    ''' assigns the key. Every parameter is a non-nullable type, so the nullable Integer and
    ''' DateTime columns receive the values passed, such as 0, and never NULL through this method.
    ''' </summary>
    Public Shared Sub Insert( varFk_Matricula As Integer,  varFk_Turma As Integer,  varFk_Aluno As Integer,  varObservacoes As String,  varCreatedOn As DateTime,  varCreatedBy As String,  varModifiedOn As DateTime,  varModifiedBy As String,  varPeriodo As Integer)
		Dim item As New EquipaPedagogicaSintese()
		
		item.Fk_Matricula = varFk_Matricula
		
		item.Fk_Turma = varFk_Turma
		
		item.Fk_Aluno = varFk_Aluno
		
		item.Observacoes = varObservacoes
		
		item.CreatedOn = varCreatedOn
		
		item.CreatedBy = varCreatedBy
		
		item.ModifiedOn = varModifiedOn
		
		item.ModifiedBy = varModifiedBy
		
		item.Periodo = varPeriodo
		
		' Outside a web request HttpContext.Current is Nothing, so the save is attributed to the
		' thread principal's name instead; either way that name is handed to Save.
		If System.Web.HttpContext.Current IsNot Nothing Then
            item.Save(System.Web.HttpContext.Current.User.Identity.Name)
        Else
            item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
        End If
	End Sub
	
	''' <summary>
	''' Writes every column of the row with the given key without reading the row first, so stored
	''' values are replaced by the passed ones rather than merged with them.
	''' </summary>
	Public Shared Sub Update( varPk_EquipaPedagogicaSinteses As Integer,  varFk_Matricula As Integer,  varFk_Turma As Integer,  varFk_Aluno As Integer,  varObservacoes As String,  varCreatedOn As DateTime,  varCreatedBy As String,  varModifiedOn As DateTime,  varModifiedBy As String,  varPeriodo As Integer)
		Dim item As New EquipaPedagogicaSintese()
		
		item.Pk_EquipaPedagogicaSinteses = varPk_EquipaPedagogicaSinteses
		
		item.Fk_Matricula = varFk_Matricula
		
		item.Fk_Turma = varFk_Turma
		
		item.Fk_Aluno = varFk_Aluno
		
		item.Observacoes = varObservacoes
		
		item.CreatedOn = varCreatedOn
		
		item.CreatedBy = varCreatedBy
		
		item.ModifiedOn = varModifiedOn
		
		item.ModifiedBy = varModifiedBy
		
		item.Periodo = varPeriodo
		
		' Clearing IsNew after the values are set makes Save update the existing row keyed by
		' varPk_EquipaPedagogicaSinteses instead of inserting a new one.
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
    ''' Index 0 depends on the order of columns in GetTableSchema. Each typed column property below
    ''' reads the position matching that order, up to 9 for Periodo.
    ''' </summary>
    Public Shared ReadOnly Property Pk_EquipaPedagogicaSintesesColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(0)
        End Get
    End Property
    
    Public Shared ReadOnly Property Fk_MatriculaColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(1)
        End Get
    End Property
    
    Public Shared ReadOnly Property Fk_TurmaColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(2)
        End Get
    End Property
    
    Public Shared ReadOnly Property Fk_AlunoColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(3)
        End Get
    End Property
    
    Public Shared ReadOnly Property ObservacoesColumn() As TableSchema.TableColumn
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
            Return Schema.Columns(8)
        End Get
    End Property
    
    Public Shared ReadOnly Property PeriodoColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(9)
        End Get
    End Property
    
#End Region
    
#Region "Columns Struct"
    ''' <summary>
    ''' Supplies the keys used by GetColumnValue and SetColumnValue; each name must equal a
    ''' ColumnName string set in GetTableSchema.
    ''' </summary>
    Public Structure Columns
        Public x As Integer
        ''' <summary>
        ''' The fields are Shared and not ReadOnly, so assigning one at runtime changes the column
        ''' name used by every property that reads it.
        ''' </summary>
        Public Shared Pk_EquipaPedagogicaSinteses as string = "PK_EquipaPedagogicaSinteses"
        Public Shared Fk_Matricula as string = "FK_Matricula"
        Public Shared Fk_Turma as string = "FK_Turma"
        Public Shared Fk_Aluno as string = "FK_Aluno"
        Public Shared Observacoes as string = "Observacoes"
        Public Shared CreatedOn as string = "CreatedOn"
        Public Shared CreatedBy as string = "CreatedBy"
        Public Shared ModifiedOn as string = "ModifiedOn"
        Public Shared ModifiedBy as string = "ModifiedBy"
        Public Shared Periodo as string = "Periodo"
    End Structure
#End Region

End Class
End Namespace
