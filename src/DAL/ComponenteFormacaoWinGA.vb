' Maps the dbo.C_ComponenteFormacaoWinGA table: three required integers with an identity key,
' pairing an FK_ComponenteFormacao value with an IDComponenteWinGA value. The record class builds
' its shared schema once through GetTableSchema. Each constructor then either marks the record new
' or loads it, and the properties read and write values by the names in Columns. The collection
' adds Filter, which removes items already loaded into the list that fail any of its Equals
' conditions, without going back to the database.
Imports System
Imports SubSonic
Imports SubSonic.Utilities
Imports System.Data
Imports System.Data.SqlClient
Imports System.Xml.Serialization

Namespace DAL
''' <summary>
''' Strongly-typed collection for the ComponenteFormacaoWinGA class.
''' </summary>
<Serializable()> _
Public Class ComponenteFormacaoWinGACollection
    Inherits ActiveList(Of ComponenteFormacaoWinGA, ComponenteFormacaoWinGACollection)
	Public Sub New()
	End Sub

	''' <summary>
	''' Returns the same instance, trimmed in place. Object.Equals compares type as well as value,
	''' so a ParameterValue of the string "5" never matches an Integer property of 5 and removes the
	''' item; only a boxed Integer 5 keeps it.
	''' </summary>
	Public Function Filter() As ComponenteFormacaoWinGACollection
		' Walks backward so that removing item i does not shift the indexes of items still to be
		' visited.
		For i As Integer = Me.Count - 1 To 0 Step -1
			Dim o As ComponenteFormacaoWinGA = Me(i)
			For Each w As SubSonic.Where In Me.wheres
				Dim remove As Boolean = False
				' The Where's column name is looked up as a property of the record, so it has to
				' match a property name, ignoring case.
				Dim pi As System.Reflection.PropertyInfo = o.GetType().GetProperty(w.ColumnName, System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.IgnoreCase)
				' A write-only property is skipped, so its condition never removes an item.
				If pi.CanRead Then
					Dim val As Object = pi.GetValue(o, Nothing)
					' Only Comparison.Equals is tested; a condition with any other comparison
					' leaves remove False and keeps the item.
					Select Case w.Comparison
						Case SubSonic.Comparison.Equals
							If Not Object.Equals(val, w.ParameterValue) Then
								remove = True
							End If
					End Select
				End If
				' Exit For stops at the first failing condition, so each item is removed at most
				' once and all conditions must hold for it to stay. For example, with
				' Fk_ComponenteFormacao = 2 and IDComponenteWinGA = 5, an item holding 2 and 5
				' stays, while one holding 2 and 3 goes.
				If remove Then
					Me.Remove(o)
					Exit For
				End If
			Next
		Next
		Return Me
	End Function
End Class

''' <summary>
''' This is an ActiveRecord class which wraps the C_ComponenteFormacaoWinGA table.
''' </summary>
<Serializable()> _
Public Class ComponenteFormacaoWinGA
    Inherits ActiveRecord(Of ComponenteFormacaoWinGA)
	#Region ".ctors and Default Settings"
	
	''' <summary>
	''' Schema first, then defaults, then MarkNew so that a later Save inserts the record.
	''' </summary>
	Public Sub New()
		SetSQLProps()
		InitSetDefaults()
		MarkNew()
	End Sub
	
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
	
	Protected Shared Sub SetSQLProps()
		GetTableSchema()
	End Sub
	
#End Region

#Region "Schema and Query Accessor"
	Public Shared ReadOnly Property Schema() As TableSchema.Table
		Get
			If BaseSchema Is Nothing Then
				SetSQLProps()
			End If
			Return BaseSchema
		End Get
	End Property
	
	Private Shared Sub GetTableSchema()
		If Not IsSchemaInitialized Then
			'Schema declaration
			Dim schema As TableSchema.Table = New TableSchema.Table("C_ComponenteFormacaoWinGA", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
			schema.Columns = New TableSchema.TableColumnCollection()
			schema.SchemaName = "dbo"
			'columns
			
			Dim colvarPkComponenteFormacaoWinGA As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
			' The database fills this identity key; Insert leaves it unset.
			colvarPkComponenteFormacaoWinGA.ColumnName = "PK_ComponenteFormacaoWinGA"
			colvarPkComponenteFormacaoWinGA.DataType = DbType.Int32
			colvarPkComponenteFormacaoWinGA.MaxLength = 0
			colvarPkComponenteFormacaoWinGA.AutoIncrement = true
			colvarPkComponenteFormacaoWinGA.IsNullable = false
			colvarPkComponenteFormacaoWinGA.IsPrimaryKey = true
			colvarPkComponenteFormacaoWinGA.IsForeignKey = false
			colvarPkComponenteFormacaoWinGA.IsReadOnly = false
			
			schema.Columns.Add(colvarPkComponenteFormacaoWinGA)
			
			Dim colvarFkComponenteFormacao As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
			colvarFkComponenteFormacao.ColumnName = "FK_ComponenteFormacao"
			colvarFkComponenteFormacao.DataType = DbType.Int32
			colvarFkComponenteFormacao.MaxLength = 0
			colvarFkComponenteFormacao.AutoIncrement = false
			colvarFkComponenteFormacao.IsNullable = false
			colvarFkComponenteFormacao.IsPrimaryKey = false
			' A required integer that the schema does not flag as a foreign key, so no relation to
			' another table is declared here.
			colvarFkComponenteFormacao.IsForeignKey = false
			colvarFkComponenteFormacao.IsReadOnly = false
			
			schema.Columns.Add(colvarFkComponenteFormacao)
			
			Dim colvarIDComponenteWinGA As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
			colvarIDComponenteWinGA.ColumnName = "IDComponenteWinGA"
			colvarIDComponenteWinGA.DataType = DbType.Int32
			colvarIDComponenteWinGA.MaxLength = 0
			colvarIDComponenteWinGA.AutoIncrement = false
			colvarIDComponenteWinGA.IsNullable = false
			colvarIDComponenteWinGA.IsPrimaryKey = false
			colvarIDComponenteWinGA.IsForeignKey = false
			colvarIDComponenteWinGA.IsReadOnly = false
			
			schema.Columns.Add(colvarIDComponenteWinGA)
			
			
			' Set before registration so that Schema returns it; the Columns.Add order above fixes
			' the indexes used by the typed accessors.
			BaseSchema = schema
			'add this schema to the provider
			'so we can query it later
			DataService.Providers("SubSonicProviderTelsaTra").AddSchema("C_ComponenteFormacaoWinGA",schema)
		End If
	End Sub
	
	Public Shared Function CreateQuery() As Query
		Return New Query(Schema)
	End Function
#End Region

#Region "Props"
	<XmlAttribute("Pk_ComponenteFormacaoWinGA")> _
	Public Property Pk_ComponenteFormacaoWinGA() As Integer
		Get
			Return GetColumnValue(Of Integer)(Columns.Pk_ComponenteFormacaoWinGA)
		End Get
		Set
		    SetColumnValue(Columns.Pk_ComponenteFormacaoWinGA, Value )
		End Set
	End Property
	
	<XmlAttribute("Fk_ComponenteFormacao")> _
	Public Property Fk_ComponenteFormacao() As Integer
		Get
			Return GetColumnValue(Of Integer)(Columns.Fk_ComponenteFormacao)
		End Get
		Set
		    SetColumnValue(Columns.Fk_ComponenteFormacao, Value )
		End Set
	End Property
	
	<XmlAttribute("IDComponenteWinGA")> _
	Public Property IDComponenteWinGA() As Integer
		Get
			Return GetColumnValue(Of Integer)(Columns.IDComponenteWinGA)
		End Get
		Set
		    SetColumnValue(Columns.IDComponenteWinGA, Value )
		End Set
	End Property
	
#End Region

#Region ".ctors and Default Settings"
	
#End Region


#Region "Typed Columns"
	
	
	''' <summary>
	''' Indexes 0 to 2 follow the Columns.Add order in GetTableSchema.
	''' </summary>
	Public Shared ReadOnly Property Pk_ComponenteFormacaoWinGAColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(0)
		End Get
	End Property
	
	Public Shared ReadOnly Property Fk_ComponenteFormacaoColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(1)
		End Get
	End Property
	
	Public Shared ReadOnly Property IDComponenteWinGAColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(2)
		End Get
	End Property
	
 
	
	Public Structure Columns
		
		Public x As Integer
		Public Shared Pk_ComponenteFormacaoWinGA As String = "PK_ComponenteFormacaoWinGA"
		Public Shared Fk_ComponenteFormacao As String = "FK_ComponenteFormacao"
		Public Shared IDComponenteWinGA As String = "IDComponenteWinGA"
		
	End Structure
	
	#End Region
	
	
	#Region "Update PK Collections"
	
	#End Region
	
	
	#Region "Deep Save"
	
	#End Region
	
#Region "Methods"

''' <summary>
''' Both values are required integers, and the key is left for the database to assign.
''' </summary>
Public Shared Sub Insert(ByVal varFk_ComponenteFormacao As Integer,ByVal varIDComponenteWinGA As Integer)
	Dim item As New ComponenteFormacaoWinGA()
	
	item.Fk_ComponenteFormacao = varFk_ComponenteFormacao
	
	item.IDComponenteWinGA = varIDComponenteWinGA
	
	' Saves under the request user's name inside ASP.NET, otherwise under the thread principal's
	' name.
	If System.Web.HttpContext.Current IsNot Nothing Then
		item.Save(System.Web.HttpContext.Current.User.Identity.Name)
	Else
		item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
	End If
End Sub

''' <summary>
''' Writes all three columns to the row keyed by varPk_ComponenteFormacaoWinGA without reading it
''' first.
''' </summary>
Public Shared Sub Update(ByVal varPk_ComponenteFormacaoWinGA As Integer,ByVal varFk_ComponenteFormacao As Integer,ByVal varIDComponenteWinGA As Integer)
	Dim item As New ComponenteFormacaoWinGA()
	
		item.Pk_ComponenteFormacaoWinGA = varPk_ComponenteFormacaoWinGA
	
		item.Fk_ComponenteFormacao = varFk_ComponenteFormacao
	
		item.IDComponenteWinGA = varIDComponenteWinGA
	
	' Overrides the constructor's MarkNew so that Save updates the existing row instead of
	' inserting one.
	item.IsNew = False
	
	If System.Web.HttpContext.Current IsNot Nothing Then
		item.Save(System.Web.HttpContext.Current.User.Identity.Name)
	Else
		item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
	End If
End Sub
#End Region

End Class
End Namespace
