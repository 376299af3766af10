' Maps rows of the dbo.D_FreguesiasMISI table, reached through the SubSonicProviderTelsaTra
' provider, to SubSonic active records, and defines a list type for them. A single schema, built
' the first time a constructor or shared accessor needs it, is stored in BaseSchema and registered
' with the provider under the table name. Each property reads or writes one column by the name
' held in Columns, with IDWinga nullable behind an Integer view plus a HasValue flag. Shared
' Insert and Update create a record from arguments and save it with the current identity name,
' while the list's Filter prunes loaded items in memory.
Imports System.Xml.Serialization
Imports SubSonic

Namespace DAL
	''' <summary>
	''' Represents a collection of FreguesiasMISI objects.
	''' </summary>
	<Serializable> _
	Public Class FreguesiasMISICollection
	Inherits ActiveList(Of FreguesiasMISI, FreguesiasMISICollection)
	Public Sub New()
	End Sub
	
		''' <summary>
		''' Applies the list's where conditions to items already in memory, removing each item that
		''' fails an Equals condition, and returns this same list. Any other comparison kind is
		''' passed over, so its condition removes nothing.
		''' </summary>
		Public Function Filter() As FreguesiasMISICollection
			' Counting down keeps removals from skipping items: removing index 3 of five leaves
			' indexes 2, 1 and 0 unchanged for the next passes.
			For i As Integer = Me.Count - 1 To 0 Step -1
				Dim item As FreguesiasMISI = Me(i)
				For Each w As Where In wheres
					Dim shouldRemove As Boolean = False
					' The lookup ignores case, so a condition on the column "PK_FreguesiasMISI"
					' finds the property Pk_FreguesiasMISI.
					Dim prop As System.Reflection.PropertyInfo = item.GetType().GetProperty(w.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
					If prop.CanRead Then
						Dim val = prop.GetValue(item, Nothing)
						Select Case w.Comparison
							Case Comparison.Equals
								' For the text columns Object.Equals compares strings exactly and
								' with case, so "abc" does not match "ABC"; for IDWinga the
								' parameter must be a boxed Integer to match.
								If Not Object.Equals(val, w.ParameterValue) Then
									shouldRemove = True
								End If
						End Select
					End If
					If shouldRemove Then
						Me.Remove(item)
						' Stops checking further conditions for an item that has already been
						' removed.
						Exit For
					End If
				Next
			Next
			Return Me
		End Function
		
	End Class
	
	''' <summary>
	''' This is an ActiveRecord class which wraps the D_FreguesiasMISI table.
	''' </summary>
	<Serializable> _
	Public Class FreguesiasMISI
		Inherits ActiveRecord(Of FreguesiasMISI)
		#Region ".ctors and Default Settings"
		
		''' <summary>
		''' Schema first, then defaults, then MarkNew, so a later Save inserts a new row.
		''' </summary>
		Public Sub New()
			SetSQLProps()
			InitSetDefaults()
			MarkNew()
		End Sub
		
		''' <summary>
		''' Passing False skips defaults entirely; passing True uses ForceDefaults in place of the
		''' SetDefaults call made by the other constructors.
		''' </summary>
		Public Sub New(useDatabaseDefaults As Boolean)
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
		''' Defaults are set before LoadByKey so that values read for the row keyID replace them.
		''' </summary>
		Public Sub New(keyID As Object)
			SetSQLProps()
			InitSetDefaults()
			LoadByKey(keyID)
		End Sub
		
		''' <summary>
		''' columnName names a table column, not a property, and columnValue is matched against it.
		''' </summary>
		Public Sub New(columnName As String, columnValue As Object)
			SetSQLProps()
			InitSetDefaults()
			LoadByParam(columnName,columnValue)
		End Sub
		
		Protected Shared Sub SetSQLProps()
			GetTableSchema()
		End Sub
		
		#End Region
		
		#Region "Schema and Query Accessor"
		''' <summary>
		''' Builds the schema lazily, which lets CreateQuery and the column accessors be used
		''' without first creating a record.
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
		''' Guarded by IsSchemaInitialized, so the table definition is created and registered only
		''' while it is missing. Columns are added in a fixed order whose positions, 0 to 4, are
		''' what the typed column properties return.
		''' </summary>
		Private Shared Sub GetTableSchema()
			If Not IsSchemaInitialized Then
				'Schema declaration
				Dim schemaTable As TableSchema.Table = new TableSchema.Table("D_FreguesiasMISI", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
				schemaTable.Columns = new TableSchema.TableColumnCollection()
				schemaTable.SchemaName = "dbo"
				'columns
				
				Dim colvarPk_FreguesiasMISI As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
				colvarPk_FreguesiasMISI.ColumnName = "PK_FreguesiasMISI"
				colvarPk_FreguesiasMISI.DataType = DbType.Int32
				colvarPk_FreguesiasMISI.MaxLength = 0
				' The database assigns the key, so Insert leaves Pk_FreguesiasMISI unset.
				colvarPk_FreguesiasMISI.AutoIncrement = True
				colvarPk_FreguesiasMISI.IsNullable = False
				colvarPk_FreguesiasMISI.IsPrimaryKey = True
				colvarPk_FreguesiasMISI.IsForeignKey = False
				colvarPk_FreguesiasMISI.IsReadOnly = False
				schemaTable.Columns.Add(colvarPk_FreguesiasMISI)
				
				Dim colvarCodFreg As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
				colvarCodFreg.ColumnName = "CodFreg"
				colvarCodFreg.DataType = DbType.AnsiString
				' CodFreg is text of up to 50 characters, so loads and filters on it use string
				' values rather than numbers.
				colvarCodFreg.MaxLength = 50
				colvarCodFreg.AutoIncrement = false
				colvarCodFreg.IsNullable = True
				colvarCodFreg.IsPrimaryKey = false
				colvarCodFreg.IsForeignKey = false
				colvarCodFreg.IsReadOnly = false
				schemaTable.Columns.Add(colvarCodFreg)
				
				Dim colvarFreguesia As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
				colvarFreguesia.ColumnName = "Freguesia"
				colvarFreguesia.DataType = DbType.AnsiString
				colvarFreguesia.MaxLength = 255
				colvarFreguesia.AutoIncrement = false
				colvarFreguesia.IsNullable = True
				colvarFreguesia.IsPrimaryKey = false
				colvarFreguesia.IsForeignKey = false
				colvarFreguesia.IsReadOnly = false
				schemaTable.Columns.Add(colvarFreguesia)
				
				Dim colvarFreguesiaAscii As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
				colvarFreguesiaAscii.ColumnName = "FreguesiaAscii"
				colvarFreguesiaAscii.DataType = DbType.AnsiString
				colvarFreguesiaAscii.MaxLength = 255
				colvarFreguesiaAscii.AutoIncrement = false
				colvarFreguesiaAscii.IsNullable = True
				colvarFreguesiaAscii.IsPrimaryKey = false
				colvarFreguesiaAscii.IsForeignKey = false
				colvarFreguesiaAscii.IsReadOnly = false
				schemaTable.Columns.Add(colvarFreguesiaAscii)
				
				Dim colvarIDWinga As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
				colvarIDWinga.ColumnName = "IDWinga"
				colvarIDWinga.DataType = DbType.Int32
				colvarIDWinga.MaxLength = 0
				colvarIDWinga.AutoIncrement = false
				colvarIDWinga.IsNullable = True
				colvarIDWinga.IsPrimaryKey = false
				colvarIDWinga.IsForeignKey = false
				colvarIDWinga.IsReadOnly = false
				schemaTable.Columns.Add(colvarIDWinga)
				
				' Setting BaseSchema is what the Schema property checks before rebuilding.
				BaseSchema = schemaTable
				'add this schema to the provider
				'so we can query it later
				DataService.Providers("SubSonicProviderTelsaTra").AddSchema("D_FreguesiasMISI",schemaTable)
			End If
		End Sub
		
		Public Shared Function CreateQuery() As Query
			Return New Query(Schema)
		End Function
		#End Region
		
		
		#Region "Props"
		
		<XmlAttribute("Pk_FreguesiasMISI")> _
		Public Property Pk_FreguesiasMISI As Integer
			Get
				' Read as a plain Integer since the key column is declared not nullable.
				Return Me.GetColumnValue(Of Integer)(Columns.Pk_FreguesiasMISI)
			End Get
			Set(value As Integer)
				Me.SetColumnValue(Columns.Pk_FreguesiasMISI, value)
			End Set
		End Property
		
		<XmlAttribute("CodFreg")> _
		Public Property CodFreg As String
			Get
				Return Me.GetColumnValue(Of String)(Columns.CodFreg)
			End Get
			Set(value As String)
				Me.SetColumnValue(Columns.CodFreg, value)
			End Set
		End Property
		
		<XmlAttribute("Freguesia")> _
		Public Property Freguesia As String
			Get
				Return Me.GetColumnValue(Of String)(Columns.Freguesia)
			End Get
			Set(value As String)
				Me.SetColumnValue(Columns.Freguesia, value)
			End Set
		End Property
		
		<XmlAttribute("FreguesiaAscii")> _
		Public Property FreguesiaAscii As String
			Get
				Return Me.GetColumnValue(Of String)(Columns.FreguesiaAscii)
			End Get
			Set(value As String)
				Me.SetColumnValue(Columns.FreguesiaAscii, value)
			End Set
		End Property
		
		<XmlAttribute("IDWinga")> _
		Public Property IDWinga As Integer
			Get
				' A null IDWinga comes back as an empty Integer?, and returning Nothing from this
				' Integer property gives 0, so null and a stored 0 both read as 0.
				Dim temp = Me.GetColumnValue(Of Integer?)(Columns.IDWinga)
				If temp.HasValue Then
					Return temp.Value
				Else
					Return Nothing
				End If
			End Get
			Set(value As Integer)
				Me.SetColumnValue(Columns.IDWinga, value)
			End Set
		End Property
		
		''' <summary>
		''' Setting False writes null; setting True writes 0 only if the column is currently null,
		''' keeping any value already there.
		''' </summary>
		<XmlIgnore()> _
		Public Property IDWingaHasValue As Boolean
			Get
				If Me.GetColumnValue(Of Integer?)(Columns.IDWinga).HasValue Then
					Return True
				Else
					Return False
				End If
			End Get
			Set(ByVal fieldHasValue As Boolean)
				Dim fieldValue As Integer? = Me.GetColumnValue(Of Integer?)(Columns.IDWinga)
				If (Not fieldHasValue) Then
					Me.SetColumnValue(Columns.IDWinga, Nothing)
					'if we're turning it on, then check if it already has a value in the database - if so, do nothing
				ElseIf (fieldHasValue And Not fieldValue.HasValue) Then
					Me.SetColumnValue(Columns.IDWinga, 0)
				End If
			End Set
		End Property
		
		
		#End Region
		
		
		#Region "Columns Struct"
		''' <summary>
		''' Holds the column names used by the property accessors; each must equal a name given in
		''' GetTableSchema.
		''' </summary>
		Public Structure Columns
			
			''' <summary>
			''' Present only because a Visual Basic structure must declare an instance member.
			''' </summary>
			Dim x As Integer
			Public Shared Pk_FreguesiasMISI As String = "PK_FreguesiasMISI"
			Public Shared CodFreg As String = "CodFreg"
			Public Shared Freguesia As String = "Freguesia"
			Public Shared FreguesiaAscii As String = "FreguesiaAscii"
			Public Shared IDWinga As String = "IDWinga"
			
		End Structure
		
		''' <summary>
		''' IDWinga is always written as a number, so a row inserted here never has a null IDWinga.
		''' </summary>
		Public Shared Sub Insert(varCodFreg As String,varFreguesia As String,varFreguesiaAscii As String,varIDWinga As Integer)
			Dim item As FreguesiasMISI = New FreguesiasMISI()
			
			item.CodFreg = varCodFreg
			
			item.Freguesia = varFreguesia
			
			item.FreguesiaAscii = varFreguesiaAscii
			
			item.IDWinga = varIDWinga
			
			' Save receives the web request user's name inside ASP.NET and the thread principal's
			' name elsewhere.
			If System.Web.HttpContext.Current IsNot Nothing Then
				item.Save(System.Web.HttpContext.Current.User.Identity.Name)
			Else
				item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
			End If
		End Sub
		
		''' <summary>
		''' Overwrites the row with key varPk_FreguesiasMISI from the arguments alone, without
		''' reading it; clearing IsNew is what makes Save update that row instead of adding one.
		''' </summary>
		Public Shared Sub Update(varPk_FreguesiasMISI As Integer,varCodFreg As String,varFreguesia As String,varFreguesiaAscii As String,varIDWinga As Integer)
			Dim item As FreguesiasMISI = New FreguesiasMISI()
			
				item.Pk_FreguesiasMISI = varPk_FreguesiasMISI
			
				item.CodFreg = varCodFreg
			
				item.Freguesia = varFreguesia
			
				item.FreguesiaAscii = varFreguesiaAscii
			
				item.IDWinga = varIDWinga
			
			' Set after the values, since the constructor had marked the record new.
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
		''' Position 0 is the first column added in GetTableSchema; each column accessor here
		''' depends on that order.
		''' </summary>
		Public Shared ReadOnly Property Pk_FreguesiasMISIColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(0)
			End Get
		End Property
		
		Public Shared ReadOnly Property CodFregColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(1)
			End Get
		End Property
		
		Public Shared ReadOnly Property FreguesiaColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(2)
			End Get
		End Property
		
		Public Shared ReadOnly Property FreguesiaAsciiColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(3)
			End Get
		End Property
		
		Public Shared ReadOnly Property IDWingaColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(4)
			End Get
		End Property
		
		
		#End Region	
	End Class
End Namespace
