' Maps the dbo.D_ConcelhosMISI table, where every column except the identity key is nullable:
' three AnsiString columns (CodConc, Concelho and ConcelhoAscii) and an integer IDWinga.
' Constructors build the shared schema once through GetTableSchema, register it with the
' SubSonicProviderTelsaTra provider, and then mark the record new or load it by key or by one
' column. Properties read and write column values by the names in Columns, and IDWinga pairs a
' getter that returns 0 for NULL with IDWingaHasValue. The collection's Filter trims already
' loaded items in memory against its Equals conditions.
Imports System
Imports SubSonic
Imports SubSonic.Utilities
Imports System.Data
Imports System.Data.SqlClient
Imports System.Xml.Serialization

Namespace DAL
''' <summary>
''' Strongly-typed collection for the ConcelhosMISI class.
''' </summary>
<Serializable()> _
Public Class ConcelhosMISICollection
    Inherits ActiveList(Of ConcelhosMISI, ConcelhosMISICollection)
	Public Sub New()
	End Sub

	''' <summary>
	''' Removes, in place, every item that fails any of the list's Equals conditions and returns the
	''' same instance; conditions with other comparisons are ignored. The compared value is whatever
	''' the property getter returns, so a condition IDWinga = 0 keeps rows whose IDWinga is NULL,
	''' because the getter turns NULL into 0.
	''' </summary>
	Public Function Filter() As ConcelhosMISICollection
		' Backward loop, so a removal does not shift the items not yet visited.
		For i As Integer = Me.Count - 1 To 0 Step -1
			Dim o As ConcelhosMISI = Me(i)
			For Each w As SubSonic.Where In Me.wheres
				Dim remove As Boolean = False
				Dim pi As System.Reflection.PropertyInfo = o.GetType().GetProperty(w.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
				If pi.CanRead Then
					' Object.Equals compares strings case-sensitively, so a condition Concelho =
					' "abc" removes an item holding "ABC".
					Dim val As Object = pi.GetValue(o, Nothing)
					Select Case w.Comparison
						Case SubSonic.Comparison.Equals
							If Not Object.Equals(val, w.ParameterValue) Then
								remove = True
							End If
					End Select
				End If
				' The first failing condition removes the item and stops the inner loop, so all
				' conditions must hold for an item to stay.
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
''' This is an ActiveRecord class which wraps the D_ConcelhosMISI table.
''' </summary>
<Serializable()> _
Public Class ConcelhosMISI
    Inherits ActiveRecord(Of ConcelhosMISI)
	#Region ".ctors and Default Settings"
	
	''' <summary>
	''' Schema first, then SetDefaults, then MarkNew so that a later Save inserts the record.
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
	''' <summary>
	''' Builds the schema on first access, so CreateQuery and the typed accessors work before any
	''' record is constructed.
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
		If Not IsSchemaInitialized Then
			'Schema declaration
			Dim schema As TableSchema.Table = New TableSchema.Table("D_ConcelhosMISI", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
			schema.Columns = New TableSchema.TableColumnCollection()
			schema.SchemaName = "dbo"
			'columns
			
			Dim colvarPkConcelhosMISI As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
			' The database fills this identity key, the only non-nullable column in this table;
			' Insert leaves it unset.
			colvarPkConcelhosMISI.ColumnName = "PK_ConcelhosMISI"
			colvarPkConcelhosMISI.DataType = DbType.Int32
			colvarPkConcelhosMISI.MaxLength = 0
			colvarPkConcelhosMISI.AutoIncrement = true
			colvarPkConcelhosMISI.IsNullable = false
			colvarPkConcelhosMISI.IsPrimaryKey = true
			colvarPkConcelhosMISI.IsForeignKey = false
			colvarPkConcelhosMISI.IsReadOnly = false
			
			schema.Columns.Add(colvarPkConcelhosMISI)
			
			Dim colvarCodConc As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
			colvarCodConc.ColumnName = "CodConc"
			colvarCodConc.DataType = DbType.AnsiString
			' CodConc holds up to 50 characters, and Concelho and ConcelhoAscii up to 255 each;
			' the properties below do not enforce these lengths.
			colvarCodConc.MaxLength = 50
			colvarCodConc.AutoIncrement = false
			colvarCodConc.IsNullable = true
			colvarCodConc.IsPrimaryKey = false
			colvarCodConc.IsForeignKey = false
			colvarCodConc.IsReadOnly = false
			
			schema.Columns.Add(colvarCodConc)
			
			Dim colvarConcelho As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
			colvarConcelho.ColumnName = "Concelho"
			colvarConcelho.DataType = DbType.AnsiString
			colvarConcelho.MaxLength = 255
			colvarConcelho.AutoIncrement = false
			colvarConcelho.IsNullable = true
			colvarConcelho.IsPrimaryKey = false
			colvarConcelho.IsForeignKey = false
			colvarConcelho.IsReadOnly = false
			
			schema.Columns.Add(colvarConcelho)
			
			Dim colvarConcelhoAscii As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
			colvarConcelhoAscii.ColumnName = "ConcelhoAscii"
			colvarConcelhoAscii.DataType = DbType.AnsiString
			colvarConcelhoAscii.MaxLength = 255
			colvarConcelhoAscii.AutoIncrement = false
			colvarConcelhoAscii.IsNullable = true
			colvarConcelhoAscii.IsPrimaryKey = false
			colvarConcelhoAscii.IsForeignKey = false
			colvarConcelhoAscii.IsReadOnly = false
			
			schema.Columns.Add(colvarConcelhoAscii)
			
			Dim colvarIDWinga As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
			colvarIDWinga.ColumnName = "IDWinga"
			colvarIDWinga.DataType = DbType.Int32
			colvarIDWinga.MaxLength = 0
			colvarIDWinga.AutoIncrement = false
			' A nullable integer, hence the Nullable(Of Integer) read in IDWinga and the
			' IDWingaHasValue companion.
			colvarIDWinga.IsNullable = true
			colvarIDWinga.IsPrimaryKey = false
			colvarIDWinga.IsForeignKey = false
			colvarIDWinga.IsReadOnly = false
			
			schema.Columns.Add(colvarIDWinga)
			
			
			' Set before registration so that Schema returns it; the Columns.Add order above fixes
			' indexes 0 to 4 of the typed accessors.
			BaseSchema = schema
			'add this schema to the provider
			'so we can query it later
			DataService.Providers("SubSonicProviderTelsaTra").AddSchema("D_ConcelhosMISI",schema)
		End If
	End Sub
	
	Public Shared Function CreateQuery() As Query
		Return New Query(Schema)
	End Function
#End Region

#Region "Props"
	<XmlAttribute("Pk_ConcelhosMISI")> _
	Public Property Pk_ConcelhosMISI() As Integer
		Get
			Return GetColumnValue(Of Integer)(Columns.Pk_ConcelhosMISI)
		End Get
		Set
		    SetColumnValue(Columns.Pk_ConcelhosMISI, Value )
		End Set
	End Property
	
	<XmlAttribute("CodConc")> _
	Public Property CodConc() As String
		Get
			Return GetColumnValue(Of String)(Columns.CodConc)
		End Get
		Set
		    SetColumnValue(Columns.CodConc, Value )
		End Set
	End Property
	
	<XmlAttribute("Concelho")> _
	Public Property Concelho() As String
		Get
			Return GetColumnValue(Of String)(Columns.Concelho)
		End Get
		Set
		    SetColumnValue(Columns.Concelho, Value )
		End Set
	End Property
	
	<XmlAttribute("ConcelhoAscii")> _
	Public Property ConcelhoAscii() As String
		Get
			Return GetColumnValue(Of String)(Columns.ConcelhoAscii)
		End Get
		Set
		    SetColumnValue(Columns.ConcelhoAscii, Value )
		End Set
	End Property
	
	<XmlAttribute("IDWinga")> _
	Public Property IDWinga() As Integer
		Get
			' NULL is returned as 0, so a stored 0 and NULL look alike here; IDWingaHasValue
			' distinguishes them.
			Dim propIDWinga As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.IDWinga)
			if Not propIDWinga.HasValue then
				Return 0
			else
				Return propIDWinga.Value
			end if
		End Get
		Set
		    SetColumnValue(Columns.IDWinga, Value )
		End Set
	End Property
	
	''' <summary>
	''' Computed from IDWinga, so XmlIgnore leaves it out of XML serialization.
	''' </summary>
	<XmlIgnore()> _
	Public Property IDWingaHasValue() As Boolean
		Get
			if GetColumnValue(Of Nullable(Of Integer))(Columns.IDWinga).HasValue then
				Return true
			else
				Return false
			end if
		End Get
		Set
			Dim propIDWinga As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.IDWinga)
			' False stores Nothing, making IDWinga NULL. True writes 0 only when IDWinga is NULL,
			' so an existing 12 stays 12.
			if Not value Then
				SetColumnValue(Columns.IDWinga, Nothing)
			elseif value and Not propIDWinga.HasValue Then
				SetColumnValue(Columns.IDWinga, 0)
			end if
		End Set
	End Property
	
#End Region

#Region ".ctors and Default Settings"
	
#End Region


#Region "Typed Columns"
	
	
	''' <summary>
	''' These accessors follow the Columns.Add order in GetTableSchema, starting at 0; reordering
	''' those calls shifts what each accessor returns.
	''' </summary>
	Public Shared ReadOnly Property Pk_ConcelhosMISIColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(0)
		End Get
	End Property
	
	Public Shared ReadOnly Property CodConcColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(1)
		End Get
	End Property
	
	Public Shared ReadOnly Property ConcelhoColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(2)
		End Get
	End Property
	
	Public Shared ReadOnly Property ConcelhoAsciiColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(3)
		End Get
	End Property
	
	Public Shared ReadOnly Property IDWingaColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(4)
		End Get
	End Property
	
 
	
	Public Structure Columns
		
		Public x As Integer
		Public Shared Pk_ConcelhosMISI As String = "PK_ConcelhosMISI"
		Public Shared CodConc As String = "CodConc"
		Public Shared Concelho As String = "Concelho"
		Public Shared ConcelhoAscii As String = "ConcelhoAscii"
		Public Shared IDWinga As String = "IDWinga"
		
	End Structure
	
	#End Region
	
	
	#Region "Update PK Collections"
	
	#End Region
	
	
	#Region "Deep Save"
	
	#End Region
	
#Region "Methods"

''' <summary>
''' The key is left for the database. IDWinga is always written as an integer, so a row inserted
''' here has a non-NULL IDWinga, which is 0 when the caller passes 0.
''' </summary>
Public Shared Sub Insert(ByVal varCodConc As String,ByVal varConcelho As String,ByVal varConcelhoAscii As String,ByVal varIDWinga As Integer)
	Dim item As New ConcelhosMISI()
	
	item.CodConc = varCodConc
	
	item.Concelho = varConcelho
	
	item.ConcelhoAscii = varConcelhoAscii
	
	item.IDWinga = varIDWinga
	
	' Saves under the request user's name inside ASP.NET, otherwise under the thread principal's
	' name.
	If System.Web.HttpContext.Current IsNot Nothing Then
		item.Save(System.Web.HttpContext.Current.User.Identity.Name)
	Else
		item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
	End If
End Sub

''' <summary>
''' Overwrites every column of the row keyed by varPk_ConcelhosMISI from the arguments, without
''' loading it, so callers must pass all current values; IDWinga cannot be set back to NULL here.
''' </summary>
Public Shared Sub Update(ByVal varPk_ConcelhosMISI As Integer,ByVal varCodConc As String,ByVal varConcelho As String,ByVal varConcelhoAscii As String,ByVal varIDWinga As Integer)
	Dim item As New ConcelhosMISI()
	
		item.Pk_ConcelhosMISI = varPk_ConcelhosMISI
	
		item.CodConc = varCodConc
	
		item.Concelho = varConcelho
	
		item.ConcelhoAscii = varConcelhoAscii
	
		item.IDWinga = varIDWinga
	
	' Cancels the constructor's MarkNew so that Save updates rather than inserts.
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
