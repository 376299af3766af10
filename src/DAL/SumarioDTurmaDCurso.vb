' Maps one row of the P_SumarioDTurmaDCurso table to a SubSonic ActiveRecord with eleven columns:
' an auto-increment integer key, two integer columns named FK_, a year, a summary type and text,
' and created/modified audit fields. GetTableSchema builds the shared table schema once and
' registers it with the SubSonicProviderTelsaTra provider. Every constructor, CreateQuery and the
' positional column accessors then read that schema. Typed properties read and write values
' through GetColumnValue and SetColumnValue, keyed by the name strings in the Columns structure,
' and each nullable integer or date column pairs a value property with a HasValue property. Option
' Strict Off lets those getters return an Integer? or DateTime? where Integer or DateTime is
' declared, and the shared Insert and Update methods fill a fresh instance from parameters and
' save it under the current user's name.
Option Strict Off
Imports System
Imports SubSonic
Imports SubSonic.DataService
Imports System.Data
Imports System.Xml.Serialization

Namespace DAL
''' <summary>
''' This is an ActiveRecord class which wraps the P_SumarioDTurmaDCurso table.
''' </summary>
<Serializable()> _
Public Class SumarioDTurmaDCurso
    Inherits ActiveRecord(Of SumarioDTurmaDCurso)
    
#Region ".ctors and Default Settings"
    
    ''' <summary>
    ''' Creates an unsaved record. The schema must exist before SetDefaults runs, and MarkNew makes
    ''' a later Save insert a row rather than update one.
    ''' </summary>
    Public Sub New()
        SetSQLProps()
		InitSetDefaults()
		MarkNew()
    End Sub
	
	''' <summary>
	''' With True, ForceDefaults applies the database-side defaults. With False no defaults are set
	''' at all, unlike the parameterless constructor. Either way the instance is marked new.
	''' </summary>
	Public Sub New(ByVal useDatabaseDefaults As Boolean)
		SetSQLProps()
		If useDatabaseDefaults Then
			ForceDefaults()
		End If
		MarkNew()
	End Sub

	''' <summary>
	''' Applies SubSonic's default column values to this instance; the parameterless, key and
	''' column/value constructors all call it right after the schema is set up.
	''' </summary>
	Private Sub InitSetDefaults()
		SetDefaults()
	End Sub
    
    ''' <summary>
    ''' Loads the row whose primary key equals keyID into this instance, after the schema is built
    ''' and defaults are applied.
    ''' </summary>
    Public Sub New(ByVal keyID As Object)
        SetSQLProps()
		InitSetDefaults()
        LoadByKey(keyID)
    End Sub
		 
    ''' <summary>
    ''' Loads a row whose columnName column equals columnValue; columnName is a database column name
    ''' such as the strings held in Columns.
    ''' </summary>
    Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
        SetSQLProps()
		InitSetDefaults()
        LoadByParam(columnName,columnValue)
    End Sub
    
    ''' <summary>
    ''' Each constructor calls this first so the shared schema exists before any default is applied
    ''' or any column value is read or written.
    ''' </summary>
    Protected Shared Sub SetSQLProps()
        GetTableSchema()
    End Sub

#End Region

#Region "Schema and Query Accessor"
	''' <summary>
	''' Builds the schema lazily on first access, so shared members such as CreateQuery and the
	''' column accessors work even before any instance has been constructed.
	''' </summary>
	Public Shared ReadOnly Property Schema() As TableSchema.Table
        Get
            If BaseSchema Is Nothing Then
                SetSQLProps
            End If
            Return BaseSchema
        End Get
    End Property
	
	''' <summary>
	''' The body runs only while IsSchemaInitialized is false, so repeated constructor calls reuse
	''' one schema. The order of the Columns.Add calls fixes the indexes that the positional column
	''' accessors rely on.
	''' </summary>
	Private Shared Sub GetTableSchema() 
        If Not IsSchemaInitialized Then        
            'Schema declaration
            Dim tableWithSchema As TableSchema.Table = New TableSchema.Table("P_SumarioDTurmaDCurso", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
            tableWithSchema.Columns = New TableSchema.TableColumnCollection()
            tableWithSchema.SchemaName = "dbo"
            'load up the columns
            
            Dim colvarPkSumarioDTurmaDCurso As TableSchema.TableColumn = New TableSchema.TableColumn(tableWithSchema)
            colvarPkSumarioDTurmaDCurso.ColumnName = "PK_SumarioDTurmaDCurso"
            colvarPkSumarioDTurmaDCurso.DataType = DbType.Int32
			colvarPkSumarioDTurmaDCurso.MaxLength = 0
			' The database generates this key, which is why Insert takes no key parameter.
			colvarPkSumarioDTurmaDCurso.AutoIncrement = true
			colvarPkSumarioDTurmaDCurso.IsNullable = false
			colvarPkSumarioDTurmaDCurso.IsPrimaryKey = true
			colvarPkSumarioDTurmaDCurso.IsForeignKey = false
			colvarPkSumarioDTurmaDCurso.IsReadOnly = false
			
            ' Added first, so this column is index 0 for Pk_SumarioDTurmaDCursoColumn.
            tableWithSchema.Columns.Add(colvarPkSumarioDTurmaDCurso)
            
            Dim colvarFkProfessor As TableSchema.TableColumn = New TableSchema.TableColumn(tableWithSchema)
            colvarFkProfessor.ColumnName = "FK_Professor"
            colvarFkProfessor.DataType = DbType.Int32
			colvarFkProfessor.MaxLength = 0
			colvarFkProfessor.AutoIncrement = false
			colvarFkProfessor.IsNullable = true
			colvarFkProfessor.IsPrimaryKey = false
			' FK_Professor is declared as a plain nullable integer with IsForeignKey false, so the
			' schema records no relation to another table.
			colvarFkProfessor.IsForeignKey = false
			colvarFkProfessor.IsReadOnly = false
			
            tableWithSchema.Columns.Add(colvarFkProfessor)
            
            Dim colvarTipoSumario As TableSchema.TableColumn = New TableSchema.TableColumn(tableWithSchema)
            colvarTipoSumario.ColumnName = "TipoSumario"
            ' AnsiString maps to non-Unicode text; with MaxLength 50 TipoSumario holds at most 50
            ' characters.
            colvarTipoSumario.DataType = DbType.AnsiString
			colvarTipoSumario.MaxLength = 50
			colvarTipoSumario.AutoIncrement = false
			colvarTipoSumario.IsNullable = true
			colvarTipoSumario.IsPrimaryKey = false
			colvarTipoSumario.IsForeignKey = false
			colvarTipoSumario.IsReadOnly = false
			
            tableWithSchema.Columns.Add(colvarTipoSumario)
            
            Dim colvarAnoLectivo As TableSchema.TableColumn = New TableSchema.TableColumn(tableWithSchema)
            colvarAnoLectivo.ColumnName = "AnoLectivo"
            colvarAnoLectivo.DataType = DbType.Int32
			colvarAnoLectivo.MaxLength = 0
			colvarAnoLectivo.AutoIncrement = false
			colvarAnoLectivo.IsNullable = true
			colvarAnoLectivo.IsPrimaryKey = false
			colvarAnoLectivo.IsForeignKey = false
			colvarAnoLectivo.IsReadOnly = false
			
            tableWithSchema.Columns.Add(colvarAnoLectivo)
            
            Dim colvarDataSumario As TableSchema.TableColumn = New TableSchema.TableColumn(tableWithSchema)
            colvarDataSumario.ColumnName = "DataSumario"
            colvarDataSumario.DataType = DbType.DateTime
			colvarDataSumario.MaxLength = 0
			colvarDataSumario.AutoIncrement = false
			colvarDataSumario.IsNullable = true
			colvarDataSumario.IsPrimaryKey = false
			colvarDataSumario.IsForeignKey = false
			colvarDataSumario.IsReadOnly = false
			
            tableWithSchema.Columns.Add(colvarDataSumario)
            
            Dim colvarSumario As TableSchema.TableColumn = New TableSchema.TableColumn(tableWithSchema)
            colvarSumario.ColumnName = "Sumario"
            colvarSumario.DataType = DbType.AnsiString
			' Integer.MaxValue leaves the summary text with no practical length bound in the
			' schema.
			colvarSumario.MaxLength = Integer.MaxValue
			colvarSumario.AutoIncrement = false
			colvarSumario.IsNullable = true
			colvarSumario.IsPrimaryKey = false
			colvarSumario.IsForeignKey = false
			colvarSumario.IsReadOnly = false
			
            tableWithSchema.Columns.Add(colvarSumario)
            
            Dim colvarCreatedOn As TableSchema.TableColumn = New TableSchema.TableColumn(tableWithSchema)
            colvarCreatedOn.ColumnName = "CreatedOn"
            colvarCreatedOn.DataType = DbType.DateTime
			colvarCreatedOn.MaxLength = 0
			colvarCreatedOn.AutoIncrement = false
			colvarCreatedOn.IsNullable = true
			colvarCreatedOn.IsPrimaryKey = false
			colvarCreatedOn.IsForeignKey = false
			colvarCreatedOn.IsReadOnly = false
			
            tableWithSchema.Columns.Add(colvarCreatedOn)
            
            Dim colvarCreatedBy As TableSchema.TableColumn = New TableSchema.TableColumn(tableWithSchema)
            colvarCreatedBy.ColumnName = "CreatedBy"
            colvarCreatedBy.DataType = DbType.AnsiString
			colvarCreatedBy.MaxLength = 50
			colvarCreatedBy.AutoIncrement = false
			colvarCreatedBy.IsNullable = true
			colvarCreatedBy.IsPrimaryKey = false
			colvarCreatedBy.IsForeignKey = false
			colvarCreatedBy.IsReadOnly = false
			
            tableWithSchema.Columns.Add(colvarCreatedBy)
            
            Dim colvarModifiedOn As TableSchema.TableColumn = New TableSchema.TableColumn(tableWithSchema)
            colvarModifiedOn.ColumnName = "ModifiedOn"
            colvarModifiedOn.DataType = DbType.DateTime
			colvarModifiedOn.MaxLength = 0
			colvarModifiedOn.AutoIncrement = false
			colvarModifiedOn.IsNullable = true
			colvarModifiedOn.IsPrimaryKey = false
			colvarModifiedOn.IsForeignKey = false
			colvarModifiedOn.IsReadOnly = false
			
            tableWithSchema.Columns.Add(colvarModifiedOn)
            
            Dim colvarModifiedBy As TableSchema.TableColumn = New TableSchema.TableColumn(tableWithSchema)
            colvarModifiedBy.ColumnName = "ModifiedBy"
            colvarModifiedBy.DataType = DbType.AnsiString
			colvarModifiedBy.MaxLength = 50
			colvarModifiedBy.AutoIncrement = false
			colvarModifiedBy.IsNullable = true
			colvarModifiedBy.IsPrimaryKey = false
			colvarModifiedBy.IsForeignKey = false
			colvarModifiedBy.IsReadOnly = false
			
            tableWithSchema.Columns.Add(colvarModifiedBy)
            
            Dim colvarFkTurma As TableSchema.TableColumn = New TableSchema.TableColumn(tableWithSchema)
            colvarFkTurma.ColumnName = "FK_Turma"
            colvarFkTurma.DataType = DbType.Int32
			colvarFkTurma.MaxLength = 0
			colvarFkTurma.AutoIncrement = false
			colvarFkTurma.IsNullable = true
			colvarFkTurma.IsPrimaryKey = false
			colvarFkTurma.IsForeignKey = false
			colvarFkTurma.IsReadOnly = false
			
            tableWithSchema.Columns.Add(colvarFkTurma)
            
            ' Stores the schema in the shared base field that Schema returns; later GetTableSchema
            ' calls skip rebuilding.
            BaseSchema = tableWithSchema
            'add this schema to the provider
            'so we can query it later
            DataService.Providers("SubSonicProviderTelsaTra").AddSchema("P_SumarioDTurmaDCurso",tableWithSchema)
        End If
    End Sub
	
#End Region	

	
#Region "Query Accessor"
	''' <summary>
	''' Returns a SubSonic Query over this table; going through Schema makes sure the schema is
	''' built first.
	''' </summary>
	Public Shared Function CreateQuery() As Query
        Return New Query(Schema)
    End Function
#End Region		

#Region "Props"
  
    <XmlAttribute("Pk_SumarioDTurmaDCurso")> _
	Public Property Pk_SumarioDTurmaDCurso() As Integer
		Get
			Return GetColumnValue(Of Integer)(Columns.Pk_SumarioDTurmaDCurso)
		End Get
		Set(ByVal value As Integer)
			SetColumnValue(Columns.Pk_SumarioDTurmaDCurso, value)
		End Set
	End Property
	  
    ''' <summary>
    ''' A null FK_Professor reads as 0, because Nothing converts to the Integer default, so a stored
    ''' 0 and a null look the same here; use Fk_ProfessorHasValue to tell them apart.
    ''' </summary>
    <XmlAttribute("Fk_Professor")> _
	Public Property Fk_Professor() As Integer
		Get
			Dim varFk_Professor As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_Professor)
			If IsNothing(varFk_Professor) Then
				Return Nothing
			Else
				Return varFk_Professor
			End If
		End Get
		Set(ByVal value As Integer)
			' The setter always stores a non-null value; storing null goes through
			' Fk_ProfessorHasValue = False.
			SetColumnValue(Columns.Fk_Professor, value)
		End Set
	End Property

	''' <summary>
	''' The getter reports whether the column is non-null. Setting False stores null. Setting True
	''' stores 0 only when the column is null and leaves an existing value unchanged. The property
	''' is excluded from XML, so only the value is serialized.
	''' </summary>
	<XmlIgnore()> _
	Public Property Fk_ProfessorHasValue() As Boolean
		Get
			Dim varFk_Professor As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_Professor)
			If IsNothing(varFk_Professor) Then
				Return False
			Else
				Return True
			End If
		End Get
		Set(ByVal value As Boolean)
		   	Dim varFk_Professor As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_Professor)
			If Not value Then
				SetColumnValue(Columns.Fk_Professor, Nothing)
			ElseIf value And IsNothing(varFk_Professor) Then
				SetColumnValue(Columns.Fk_Professor, 0)
			End If

		End Set
	End Property
  
    <XmlAttribute("TipoSumario")> _
	Public Property TipoSumario() As String
		Get
			Return GetColumnValue(Of String)(Columns.TipoSumario)
		End Get
		Set(ByVal value As String)
			SetColumnValue(Columns.TipoSumario, value)
		End Set
	End Property
	  
    ''' <summary>
    ''' Same null rule as Fk_Professor: a null year reads as 0, so check AnoLectivoHasValue.
    ''' </summary>
    <XmlAttribute("AnoLectivo")> _
	Public Property AnoLectivo() As Integer
		Get
			Dim varAnoLectivo As Integer? = GetColumnValue(Of Integer?)(Columns.AnoLectivo)
			If IsNothing(varAnoLectivo) Then
				Return Nothing
			Else
				Return varAnoLectivo
			End If
		End Get
		Set(ByVal value As Integer)
			SetColumnValue(Columns.AnoLectivo, value)
		End Set
	End Property

	''' <summary>
	''' Same rules as Fk_ProfessorHasValue: True on a null year stores 0, and False stores null.
	''' </summary>
	<XmlIgnore()> _
	Public Property AnoLectivoHasValue() As Boolean
		Get
			Dim varAnoLectivo As Integer? = GetColumnValue(Of Integer?)(Columns.AnoLectivo)
			If IsNothing(varAnoLectivo) Then
				Return False
			Else
				Return True
			End If
		End Get
		Set(ByVal value As Boolean)
		   	Dim varAnoLectivo As Integer? = GetColumnValue(Of Integer?)(Columns.AnoLectivo)
			If Not value Then
				SetColumnValue(Columns.AnoLectivo, Nothing)
			ElseIf value And IsNothing(varAnoLectivo) Then
				SetColumnValue(Columns.AnoLectivo, 0)
			End If

		End Set
	End Property
  
    ''' <summary>
    ''' A null DataSumario never reads as Nothing. It reads as the fixed DateTime built below, so
    ''' DataSumarioHasValue is the only way to tell null from that value.
    ''' </summary>
    <XmlAttribute("DataSumario")> _
	Public Property DataSumario() As DateTime
		Get
			Dim varDataSumario As DateTime? = GetColumnValue(Of DateTime?)(Columns.DataSumario)
			If IsNothing(varDataSumario) Then
				Return new DateTime(1900,1,1)
			Else
				Return varDataSumario
			End If
		End Get
		Set(ByVal value As DateTime)
			SetColumnValue(Columns.DataSumario, value)
		End Set
	End Property

	''' <summary>
	''' Setting True on a null column stores the same fixed DateTime the getter returns for null, so
	''' DataSumario reads the same before and after while this property flips to True.
	''' </summary>
	<XmlIgnore()> _
	Public Property DataSumarioHasValue() As Boolean
		Get
			Dim varDataSumario As DateTime? = GetColumnValue(Of DateTime?)(Columns.DataSumario)
			If IsNothing(varDataSumario) Then
				Return False
			Else
				Return True
			End If
		End Get
		Set(ByVal value As Boolean)
		   	Dim varDataSumario As DateTime? = GetColumnValue(Of DateTime?)(Columns.DataSumario)
			If Not value Then
				SetColumnValue(Columns.DataSumario, Nothing)
			ElseIf value And IsNothing(varDataSumario) Then
				SetColumnValue(Columns.DataSumario, new DateTime(1900,1,1))
			End If

		End Set
	End Property
  
    <XmlAttribute("Sumario")> _
	Public Property Sumario() As String
		Get
			Return GetColumnValue(Of String)(Columns.Sumario)
		End Get
		Set(ByVal value As String)
			SetColumnValue(Columns.Sumario, value)
		End Set
	End Property
	  
    ''' <summary>
    ''' CreatedOn and ModifiedOn follow the same null rules as DataSumario, using the same fixed
    ''' DateTime.
    ''' </summary>
    <XmlAttribute("CreatedOn")> _
	Public Property CreatedOn() As DateTime
		Get
			Dim varCreatedOn As DateTime? = GetColumnValue(Of DateTime?)(Columns.CreatedOn)
			If IsNothing(varCreatedOn) Then
				Return new DateTime(1900,1,1)
			Else
				Return varCreatedOn
			End If
		End Get
		Set(ByVal value As DateTime)
			SetColumnValue(Columns.CreatedOn, value)
		End Set
	End Property

	<XmlIgnore()> _
	Public Property CreatedOnHasValue() As Boolean
		Get
			Dim varCreatedOn As DateTime? = GetColumnValue(Of DateTime?)(Columns.CreatedOn)
			If IsNothing(varCreatedOn) Then
				Return False
			Else
				Return True
			End If
		End Get
		Set(ByVal value As Boolean)
		   	Dim varCreatedOn As DateTime? = GetColumnValue(Of DateTime?)(Columns.CreatedOn)
			If Not value Then
				SetColumnValue(Columns.CreatedOn, Nothing)
			ElseIf value And IsNothing(varCreatedOn) Then
				SetColumnValue(Columns.CreatedOn, new DateTime(1900,1,1))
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
			Dim varModifiedOn As DateTime? = GetColumnValue(Of DateTime?)(Columns.ModifiedOn)
			If IsNothing(varModifiedOn) Then
				Return new DateTime(1900,1,1)
			Else
				Return varModifiedOn
			End If
		End Get
		Set(ByVal value As DateTime)
			SetColumnValue(Columns.ModifiedOn, value)
		End Set
	End Property

	<XmlIgnore()> _
	Public Property ModifiedOnHasValue() As Boolean
		Get
			Dim varModifiedOn As DateTime? = GetColumnValue(Of DateTime?)(Columns.ModifiedOn)
			If IsNothing(varModifiedOn) Then
				Return False
			Else
				Return True
			End If
		End Get
		Set(ByVal value As Boolean)
		   	Dim varModifiedOn As DateTime? = GetColumnValue(Of DateTime?)(Columns.ModifiedOn)
			If Not value Then
				SetColumnValue(Columns.ModifiedOn, Nothing)
			ElseIf value And IsNothing(varModifiedOn) Then
				SetColumnValue(Columns.ModifiedOn, new DateTime(1900,1,1))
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
	  
    ''' <summary>
    ''' Fk_Turma, like Fk_Professor, reads null as 0; check Fk_TurmaHasValue.
    ''' </summary>
    <XmlAttribute("Fk_Turma")> _
	Public Property Fk_Turma() As Integer
		Get
			Dim varFk_Turma As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_Turma)
			If IsNothing(varFk_Turma) Then
				Return Nothing
			Else
				Return varFk_Turma
			End If
		End Get
		Set(ByVal value As Integer)
			SetColumnValue(Columns.Fk_Turma, value)
		End Set
	End Property

	''' <summary>
	''' True on a null FK_Turma stores 0, False stores null, and an existing value is left alone.
	''' </summary>
	<XmlIgnore()> _
	Public Property Fk_TurmaHasValue() As Boolean
		Get
			Dim varFk_Turma As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_Turma)
			If IsNothing(varFk_Turma) Then
				Return False
			Else
				Return True
			End If
		End Get
		Set(ByVal value As Boolean)
		   	Dim varFk_Turma As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_Turma)
			If Not value Then
				SetColumnValue(Columns.Fk_Turma, Nothing)
			ElseIf value And IsNothing(varFk_Turma) Then
				SetColumnValue(Columns.Fk_Turma, 0)
			End If

		End Set
	End Property
  
#End Region
	
    
#Region "Shared Methods"
   
'''<summary>
''' Inserts a record, can be used with the Object Data Source
'''</summary>
Public Shared Sub Insert( ByVal varFk_Professor as Integer,  ByVal varTipoSumario as String,  ByVal varAnoLectivo as Integer,  ByVal varDataSumario as DateTime,  ByVal varSumario as String,  ByVal varCreatedOn as DateTime,  ByVal varCreatedBy as String,  ByVal varModifiedOn as DateTime,  ByVal varModifiedBy as String,  ByVal varFk_Turma as Integer) 
' Every parameter is a non-nullable value or a string, so Insert always writes the integer and
' date columns as non-null. To leave one of them null, build an instance and set its HasValue
' property to False instead. The key is omitted because the database generates it.
Dim item As New SumarioDTurmaDCurso()

	    item.Fk_Professor = varFk_Professor

	    item.TipoSumario = varTipoSumario

	    item.AnoLectivo = varAnoLectivo

	    item.DataSumario = varDataSumario

	    item.Sumario = varSumario

	    item.CreatedOn = varCreatedOn

	    item.CreatedBy = varCreatedBy

	    item.ModifiedOn = varModifiedOn

	    item.ModifiedBy = varModifiedBy

	    item.Fk_Turma = varFk_Turma

    
	' Save is given the current user name: the ASP.NET request user when a web request is active,
	' otherwise the name from the thread's principal.
	if (System.Web.HttpContext.Current IsNot Nothing) then
	    item.Save(System.Web.HttpContext.Current.User.Identity.Name)
	Else
	    item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
	End If
End Sub
	
'''<summary>
''' Updates a record, can be used with the Object Data Source
'''</summary>
Public Shared Sub Update( ByVal varPk_SumarioDTurmaDCurso as Integer,  ByVal varFk_Professor as Integer,  ByVal varTipoSumario as String,  ByVal varAnoLectivo as Integer,  ByVal varDataSumario as DateTime,  ByVal varSumario as String,  ByVal varCreatedOn as DateTime,  ByVal varCreatedBy as String,  ByVal varModifiedOn as DateTime,  ByVal varModifiedBy as String,  ByVal varFk_Turma as Integer) 
    ' Nothing is read from the database first; the instance is built from the parameters alone, so
    ' the caller supplies every column, including CreatedOn and CreatedBy.
    Dim item As New SumarioDTurmaDCurso()
   
        item.Pk_SumarioDTurmaDCurso = varPk_SumarioDTurmaDCurso

	  
	    item.Fk_Professor = varFk_Professor
	  
	    item.TipoSumario = varTipoSumario
	  
	    item.AnoLectivo = varAnoLectivo
	  
	    item.DataSumario = varDataSumario
	  
	    item.Sumario = varSumario
	  
	    item.CreatedOn = varCreatedOn
	  
	    item.CreatedBy = varCreatedBy
	  
	    item.ModifiedOn = varModifiedOn
	  
	    item.ModifiedBy = varModifiedBy
	  
	    item.Fk_Turma = varFk_Turma
	  
    ' Clearing IsNew makes Save treat the instance as the existing row identified by the key set
    ' above, so it updates that row instead of inserting a new one.
    item.IsNew = false
	if (System.Web.HttpContext.Current IsNot Nothing) then
	    item.Save(System.Web.HttpContext.Current.User.Identity.Name)
	Else
	    item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
	End If 
End Sub
#End Region

#Region "Columns Struct"
''' <summary>
''' These accessors are positional. Index 0 matches the first Columns.Add in GetTableSchema, so
''' reordering those calls would shift every accessor below.
''' </summary>
Public Shared ReadOnly Property Pk_SumarioDTurmaDCursoColumn() As TableSchema.TableColumn
    Get
        Return Schema.Columns(0)
    End Get
End Property

Public Shared ReadOnly Property Fk_ProfessorColumn() As TableSchema.TableColumn
    Get
        Return Schema.Columns(1)
    End Get
End Property

Public Shared ReadOnly Property TipoSumarioColumn() As TableSchema.TableColumn
    Get
        Return Schema.Columns(2)
    End Get
End Property

Public Shared ReadOnly Property AnoLectivoColumn() As TableSchema.TableColumn
    Get
        Return Schema.Columns(3)
    End Get
End Property

Public Shared ReadOnly Property DataSumarioColumn() As TableSchema.TableColumn
    Get
        Return Schema.Columns(4)
    End Get
End Property

Public Shared ReadOnly Property SumarioColumn() As TableSchema.TableColumn
    Get
        Return Schema.Columns(5)
    End Get
End Property

Public Shared ReadOnly Property CreatedOnColumn() As TableSchema.TableColumn
    Get
        Return Schema.Columns(6)
    End Get
End Property

Public Shared ReadOnly Property CreatedByColumn() As TableSchema.TableColumn
    Get
        Return Schema.Columns(7)
    End Get
End Property

Public Shared ReadOnly Property ModifiedOnColumn() As TableSchema.TableColumn
    Get
        Return Schema.Columns(8)
    End Get
End Property

Public Shared ReadOnly Property ModifiedByColumn() As TableSchema.TableColumn
    Get
        Return Schema.Columns(9)
    End Get
End Property

Public Shared ReadOnly Property Fk_TurmaColumn() As TableSchema.TableColumn
    Get
        ' Index 10 is FK_Turma, the last of the eleven columns added.
        Return Schema.Columns(10)
    End Get
End Property

	
#End Region

    
    
    
    
    #Region "Columns Struct"
    ''' <summary>
    ''' Holds the database column names that GetColumnValue and SetColumnValue use as keys. Field
    ''' names follow property casing while the strings keep the table's casing; for example,
    ''' Pk_SumarioDTurmaDCurso holds PK_SumarioDTurmaDCurso.
    ''' </summary>
    Public Structure Columns
        
        ''' <summary>
        ''' Visual Basic requires a structure to declare at least one instance member, and this
        ''' field meets that requirement.
        ''' </summary>
        Dim x As Integer
        Public Shared Pk_SumarioDTurmaDCurso As String = "PK_SumarioDTurmaDCurso"
        Public Shared Fk_Professor As String = "FK_Professor"
        Public Shared TipoSumario As String = "TipoSumario"
        Public Shared AnoLectivo As String = "AnoLectivo"
        Public Shared DataSumario As String = "DataSumario"
        Public Shared Sumario As String = "Sumario"
        Public Shared CreatedOn As String = "CreatedOn"
        Public Shared CreatedBy As String = "CreatedBy"
        Public Shared ModifiedOn As String = "ModifiedOn"
        Public Shared ModifiedBy As String = "ModifiedBy"
        Public Shared Fk_Turma As String = "FK_Turma"
        
    End Structure
    #End Region
	
	
End Class
End Namespace
