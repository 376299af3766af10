' Maps rows of the dbo.D_FormacaoAcademicaMISI table, reached through the SubSonicProviderTelsaTra
' provider, to SubSonic active records, and defines a list type for them. Each constructor and
' each shared accessor first makes sure the table schema has been built once and registered with
' the provider, so later loads, saves and queries can find the table by name. Typed properties
' read and write column values by the names kept in the Columns structure. The shared Insert and
' Update helpers fill a fresh record from their arguments and save it under the current identity
' name. The list's Filter trims an already loaded list in memory against its where conditions.
Imports System.Xml.Serialization
Imports SubSonic

Namespace DAL
	''' <summary>
	''' Represents a collection of FormacaoAcademicaMISI objects.
	''' </summary>
	<Serializable> _
	Public Class FormacaoAcademicaMISICollection
	Inherits ActiveList(Of FormacaoAcademicaMISI, FormacaoAcademicaMISICollection)
	Public Sub New()
	End Sub
	
		''' <summary>
		''' Removes from this list, in place, each loaded item that fails one of the list's Equals
		''' conditions, and returns the same list so calls can be chained. Conditions with any other
		''' comparison never set shouldRemove, so they keep every item.
		''' </summary>
		Public Function Filter() As FormacaoAcademicaMISICollection
			' Walks from the last index down so that removing an item does not shift the indexes
			' still to be visited; with three items the loop visits 2, 1, 0.
			For i As Integer = Me.Count - 1 To 0 Step -1
				Dim item As FormacaoAcademicaMISI = Me(i)
				For Each w As Where In wheres
					' Reset for each condition; the first failing condition removes the item and
					' the remaining conditions are skipped.
					Dim shouldRemove As Boolean = False
					' The where's column name is looked up as a property name, ignoring case, so it
					' must match a property name such as CodFormacao apart from case.
					Dim prop As System.Reflection.PropertyInfo = item.GetType().GetProperty(w.ColumnName, System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.IgnoreCase)
					If prop.CanRead Then
						Dim val = prop.GetValue(item, Nothing)
						Select Case w.Comparison
							Case Comparison.Equals
								' Object.Equals also compares runtime types, so a boxed Integer 5
								' does not equal a Long 5 or the string "5"; conditions on the
								' integer columns need Integer parameter values. A null column and
								' a Nothing parameter count as equal.
								If Not Object.Equals(val, w.ParameterValue) Then
									shouldRemove = True
								End If
						End Select
					End If
					If shouldRemove Then
						Me.Remove(item)
						' Leaves the condition loop once the item is gone, so it is not removed a
						' second time.
						Exit For
					End If
				Next
			Next
			Return Me
		End Function
		
	End Class
	
	''' <summary>
	''' This is an ActiveRecord class which wraps the D_FormacaoAcademicaMISI table.
	''' </summary>
	<Serializable> _
	Public Class FormacaoAcademicaMISI
		Inherits ActiveRecord(Of FormacaoAcademicaMISI)
		#Region ".ctors and Default Settings"
		
		''' <summary>
		''' Builds the schema before defaults are applied, then marks the record new so that Save
		''' inserts it instead of updating.
		''' </summary>
		Public Sub New()
			SetSQLProps()
			InitSetDefaults()
			MarkNew()
		End Sub
		
		''' <summary>
		''' With useDatabaseDefaults False no defaults are applied at all, unlike the parameterless
		''' constructor; with True they come from ForceDefaults rather than SetDefaults.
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
		''' Applies defaults first and then loads the row whose primary key equals keyID, so loaded
		''' values replace the defaults; MarkNew is not called here.
		''' </summary>
		Public Sub New(keyID As Object)
			SetSQLProps()
			InitSetDefaults()
			LoadByKey(keyID)
		End Sub
		
		''' <summary>
		''' Loads by an arbitrary column; columnName is the table column name, such as the values
		''' kept in Columns, not the property name.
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
		''' Builds the schema on first access, so CreateQuery and the typed column properties work
		''' even before any record has been constructed.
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
		''' The body runs only while the schema is not yet initialized, so repeated construction
		''' reuses one table definition. The order of the Columns.Add calls fixes the indexes read
		''' by the typed column properties at the end of the class, so adding or reordering a column
		''' here must be matched there.
		''' </summary>
		Private Shared Sub GetTableSchema()
			If Not IsSchemaInitialized Then
				'Schema declaration
				Dim schemaTable As TableSchema.Table = new TableSchema.Table("D_FormacaoAcademicaMISI", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
				schemaTable.Columns = new TableSchema.TableColumnCollection()
				schemaTable.SchemaName = "dbo"
				'columns
				
				Dim colvarPk_FormacaoAcademicaMISI As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
				colvarPk_FormacaoAcademicaMISI.ColumnName = "PK_FormacaoAcademicaMISI"
				colvarPk_FormacaoAcademicaMISI.DataType = DbType.Int32
				colvarPk_FormacaoAcademicaMISI.MaxLength = 0
				' The key is generated by the database, so Insert does not set
				' Pk_FormacaoAcademicaMISI.
				colvarPk_FormacaoAcademicaMISI.AutoIncrement = True
				colvarPk_FormacaoAcademicaMISI.IsNullable = False
				colvarPk_FormacaoAcademicaMISI.IsPrimaryKey = True
				colvarPk_FormacaoAcademicaMISI.IsForeignKey = False
				colvarPk_FormacaoAcademicaMISI.IsReadOnly = False
				schemaTable.Columns.Add(colvarPk_FormacaoAcademicaMISI)
				
				Dim colvarCodFormacao As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
				colvarCodFormacao.ColumnName = "CodFormacao"
				colvarCodFormacao.DataType = DbType.Int32
				colvarCodFormacao.MaxLength = 0
				colvarCodFormacao.AutoIncrement = false
				colvarCodFormacao.IsNullable = True
				colvarCodFormacao.IsPrimaryKey = false
				colvarCodFormacao.IsForeignKey = false
				colvarCodFormacao.IsReadOnly = false
				schemaTable.Columns.Add(colvarCodFormacao)
				
				Dim colvarFormacaoAcademica As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
				colvarFormacaoAcademica.ColumnName = "FormacaoAcademica"
				colvarFormacaoAcademica.DataType = DbType.AnsiString
				colvarFormacaoAcademica.MaxLength = 255
				colvarFormacaoAcademica.AutoIncrement = false
				colvarFormacaoAcademica.IsNullable = True
				colvarFormacaoAcademica.IsPrimaryKey = false
				colvarFormacaoAcademica.IsForeignKey = false
				colvarFormacaoAcademica.IsReadOnly = false
				schemaTable.Columns.Add(colvarFormacaoAcademica)
				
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
				
				' Once BaseSchema is set, the Schema property stops calling SetSQLProps.
				BaseSchema = schemaTable
				'add this schema to the provider
				'so we can query it later
				DataService.Providers("SubSonicProviderTelsaTra").AddSchema("D_FormacaoAcademicaMISI",schemaTable)
			End If
		End Sub
		
		Public Shared Function CreateQuery() As Query
			Return New Query(Schema)
		End Function
		#End Region
		
		
		#Region "Props"
		
		<XmlAttribute("Pk_FormacaoAcademicaMISI")> _
		Public Property Pk_FormacaoAcademicaMISI As Integer
			Get
				' Read as a plain Integer because this key column is declared not nullable.
				Return Me.GetColumnValue(Of Integer)(Columns.Pk_FormacaoAcademicaMISI)
			End Get
			Set(value As Integer)
				Me.SetColumnValue(Columns.Pk_FormacaoAcademicaMISI, value)
			End Set
		End Property
		
		<XmlAttribute("CodFormacao")> _
		Public Property CodFormacao As Integer
			Get
				' A null column comes back as an empty Integer?; returning Nothing from an Integer
				' property yields 0, so null and a stored 0 read the same and CodFormacaoHasValue
				' tells them apart.
				Dim temp = Me.GetColumnValue(Of Integer?)(Columns.CodFormacao)
				If temp.HasValue Then
					Return temp.Value
				Else
					Return Nothing
				End If
			End Get
			Set(value As Integer)
				' Always stores a number, so setting 0 here differs from clearing the column
				' through CodFormacaoHasValue.
				Me.SetColumnValue(Columns.CodFormacao, value)
			End Set
		End Property
		
		''' <summary>
		''' Setting False writes null; setting True writes 0 only when the column is currently null
		''' and otherwise keeps the existing value.
		''' </summary>
		<XmlIgnore()> _
		Public Property CodFormacaoHasValue As Boolean
			Get
				If Me.GetColumnValue(Of Integer?)(Columns.CodFormacao).HasValue Then
					Return True
				Else
					Return False
				End If
			End Get
			Set(ByVal fieldHasValue As Boolean)
				Dim fieldValue As Integer? = Me.GetColumnValue(Of Integer?)(Columns.CodFormacao)
				If (Not fieldHasValue) Then
					Me.SetColumnValue(Columns.CodFormacao, Nothing)
					'if we're turning it on, then check if it already has a value in the database - if so, do nothing
				ElseIf (fieldHasValue And Not fieldValue.HasValue) Then
					Me.SetColumnValue(Columns.CodFormacao, 0)
				End If
			End Set
		End Property
		
		<XmlAttribute("FormacaoAcademica")> _
		Public Property FormacaoAcademica As String
			Get
				Return Me.GetColumnValue(Of String)(Columns.FormacaoAcademica)
			End Get
			Set(value As String)
				Me.SetColumnValue(Columns.FormacaoAcademica, value)
			End Set
		End Property
		
		<XmlAttribute("IDWinga")> _
		Public Property IDWinga As Integer
			Get
				' Same null handling as CodFormacao: a null IDWinga reads as 0, and
				' IDWingaHasValue distinguishes the two.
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
		''' False clears IDWinga to null; True fills a null IDWinga with 0 and leaves a present
		''' value untouched.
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
		''' Column names passed to GetColumnValue and SetColumnValue; they must match the names
		''' given in GetTableSchema, including the PK_ prefix that differs in case from the property
		''' name.
		''' </summary>
		Public Structure Columns
			
			''' <summary>
			''' A Visual Basic structure needs at least one instance member, so this field lets the
			''' structure compile.
			''' </summary>
			Dim x As Integer
			Public Shared Pk_FormacaoAcademicaMISI As String = "PK_FormacaoAcademicaMISI"
			Public Shared CodFormacao As String = "CodFormacao"
			Public Shared FormacaoAcademica As String = "FormacaoAcademica"
			Public Shared IDWinga As String = "IDWinga"
			
		End Structure
		
		''' <summary>
		''' CodFormacao and IDWinga are always written as numbers, so this helper cannot store null
		''' in them.
		''' </summary>
		Public Shared Sub Insert(varCodFormacao As Integer,varFormacaoAcademica As String,varIDWinga As Integer)
			Dim item As FormacaoAcademicaMISI = New FormacaoAcademicaMISI()
			
			item.CodFormacao = varCodFormacao
			
			item.FormacaoAcademica = varFormacaoAcademica
			
			item.IDWinga = varIDWinga
			
			' Passes the ASP.NET request user's name to Save when running inside a web request,
			' and the thread principal's name otherwise.
			If System.Web.HttpContext.Current IsNot Nothing Then
				item.Save(System.Web.HttpContext.Current.User.Identity.Name)
			Else
				item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
			End If
		End Sub
		
		''' <summary>
		''' Writes the given values to the row with that key without loading it first; the record is
		''' built fresh and IsNew is cleared so that Save treats it as an existing row instead of
		''' inserting.
		''' </summary>
		Public Shared Sub Update(varPk_FormacaoAcademicaMISI As Integer,varCodFormacao As Integer,varFormacaoAcademica As String,varIDWinga As Integer)
			Dim item As FormacaoAcademicaMISI = New FormacaoAcademicaMISI()
			
				item.Pk_FormacaoAcademicaMISI = varPk_FormacaoAcademicaMISI
			
				item.CodFormacao = varCodFormacao
			
				item.FormacaoAcademica = varFormacaoAcademica
			
				item.IDWinga = varIDWinga
			
			' Must follow the property assignments, since the constructor marked the record new.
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
		''' Index 0 is the first column added in GetTableSchema; each typed column property depends
		''' on that order.
		''' </summary>
		Public Shared ReadOnly Property Pk_FormacaoAcademicaMISIColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(0)
			End Get
		End Property
		
		Public Shared ReadOnly Property CodFormacaoColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(1)
			End Get
		End Property
		
		Public Shared ReadOnly Property FormacaoAcademicaColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(2)
			End Get
		End Property
		
		Public Shared ReadOnly Property IDWingaColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(3)
			End Get
		End Property
		
		
		#End Region	
	End Class
End Namespace
