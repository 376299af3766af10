' Gives the dbo table C_TipologiaCurso a list type and a record type with a key and a single
' required designation column. Each TipologiaCurso constructor prepares the shared schema before
' setting defaults or loading a row, and properties go through the column names in Columns. The
' shared Insert and Update helpers build a fresh object and save it under the current user's name.
' TipologiaCursoCollection can drop loaded items that do not equal its conditions.
Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections.Generic
Imports System.Reflection
Imports System.Xml.Serialization
Imports SubSonic
Imports SubSonic.Utilities
Imports System.Linq
Imports System.Xml.Linq
Imports System.Xml.XPath
Imports InovarMais.Core.Utils


Namespace DAL
	''' <summary>
	''' Strongly-typed collection for the TipologiaCurso class.
	''' </summary>
    <Serializable()> _
	Public Class TipologiaCursoCollection
		Inherits ActiveList(Of TipologiaCurso, TipologiaCursoCollection)
		Public Sub New()
		End Sub

		''' <summary>
		''' Returns this same collection after removing each item that fails any Equals condition;
		''' no new query is run.
		''' </summary>
		Public Function Filter() As TipologiaCursoCollection
			' Iterating backwards keeps the indexes still to be visited valid as items are
			' removed.
			For i As Integer = Me.Count - 1 To 0 Step -1
				Dim item As TipologiaCurso = Me(i)
				For Each whereItem As Where In wheres
					Dim remove As Boolean = False
					' The Where column name is matched to the property name without regard to case,
					' for example "Pk_TipologiaCurso".
					Dim property_local As PropertyInfo = item.[GetType]().GetProperty(whereItem.ColumnName, BindingFlags.IgnoreCase Or BindingFlags.Public Or BindingFlags.Instance)
					If property_local.CanRead Then
						Dim value As Object = property_local.GetValue(item, Nothing)
						Select case whereItem.Comparison
							case  Comparison.Equals
							' Equality includes the boxed type, so an Integer key of 4 matches
							' only an Integer 4 parameter, and string comparisons are
							' case-sensitive.
							If Not Object.Equals(value, whereItem.ParameterValue) Then remove = True
						End Select
					End If
					If remove Then
						Me.Remove(item)
						' Stops checking conditions for an item as soon as it has been removed.
						Exit For
					End If
				Next
			Next
			Return Me
		 End Function

	End Class

	''' <summary>
	''' This is an ActiveRecord class which wraps the C_TipologiaCurso table.
	''' </summary>
    <Serializable()> _
	Public Class TipologiaCurso
		Inherits ActiveRecord(Of TipologiaCurso)
		#Region ".ctors and Default Settings"
		
		''' <summary>
		''' Creates an unsaved record with defaults, flagged by MarkNew so Save inserts it.
		''' </summary>
		Public Sub New()

		  SetSQLProps()
		  InitSetDefaults()
		  MarkNew()
		End Sub

		''' <summary>
		''' Skips SetDefaults and calls ForceDefaults only when the argument is True.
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
		''' Loads the row whose PK_TipologiaCurso equals keyID.
		''' </summary>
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
	    ''' Builds the schema on first use so shared members work without an instance.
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
			' The definition is created once, stored in BaseSchema, and registered with the
			' provider under "C_TipologiaCurso".
			If Not IsSchemaInitialized Then
			'Schema declaration
			Dim schemaTable As TableSchema.Table = New TableSchema.Table("C_TipologiaCurso", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
			schemaTable.Columns = New TableSchema.TableColumnCollection()
			schemaTable.SchemaName = "dbo"
			'columns
			
			Dim colvarPk_TipologiaCurso As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
			colvarPk_TipologiaCurso.ColumnName = "PK_TipologiaCurso"
			colvarPk_TipologiaCurso.DataType = DbType.Int32
			colvarPk_TipologiaCurso.MaxLength = 0
			' The database generates the key, so Insert does not set it and Update must.
			colvarPk_TipologiaCurso.AutoIncrement = true
			colvarPk_TipologiaCurso.IsNullable = false
			colvarPk_TipologiaCurso.IsPrimaryKey = true
			colvarPk_TipologiaCurso.IsForeignKey = false
			colvarPk_TipologiaCurso.IsReadOnly = false
			schemaTable.Columns.Add(colvarPk_TipologiaCurso)
			
			Dim colvarDesignacao As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
			colvarDesignacao.ColumnName = "Designacao"
			colvarDesignacao.DataType = DbType.AnsiString
			colvarDesignacao.MaxLength = 50
			colvarDesignacao.AutoIncrement = false
			' Designacao is declared NOT NULL with at most 50 characters, unlike the nullable text
			' columns of the other tables.
			colvarDesignacao.IsNullable = false
			colvarDesignacao.IsPrimaryKey = false
			colvarDesignacao.IsForeignKey = false
			colvarDesignacao.IsReadOnly = false
			schemaTable.Columns.Add(colvarDesignacao)
			
			BaseSchema = schemaTable
			' add this schema to the provider
			'so we can query it later
			DataService.Providers("SubSonicProviderTelsaTra").AddSchema("C_TipologiaCurso",schemaTable)
			End If
		End Sub
		Public Shared Function CreateQuery() As Query
			Return New Query(Schema)
		End Function
		
		#End Region
		
		
		#Region "Props"
		
		<XmlAttribute("Pk_TipologiaCurso")> _
		Public Property Pk_TipologiaCurso() As Integer
			Get
				Return GetColumnValue(Of Integer)(Columns.Pk_TipologiaCurso)
			End Get
			Set
				SetColumnValue(Columns.Pk_TipologiaCurso, value)
			End Set
		End Property

		<XmlAttribute("Designacao")> _
		Public Property Designacao() As String
			Get
				Return GetColumnValue(Of String)(Columns.Designacao)
			End Get
			Set
				SetColumnValue(Columns.Designacao, value)
			End Set
		End Property
		
		#End Region

		#Region "Columns Struct"
		Public Structure Columns

			''' <summary>
			''' A Visual Basic structure needs an instance member, and shared fields do not count
			''' toward that.
			''' </summary>
			Dim x as integer
		    	 Public Shared Pk_TipologiaCurso As String = "PK_TipologiaCurso"
				 Public Shared Designacao As String = "Designacao"
		
		End Structure
		#End Region

		#Region "Shared Query Methods"

		
		''' <summary>
		''' Saves a new row under the web request's user name, or under the thread principal's name
		''' when there is no request.
		''' </summary>
		Public Shared Sub Insert(varDesignacao As string)
			Dim item As new TipologiaCurso()
			
					  
			item.Designacao = varDesignacao
            If System.Web.HttpContext.Current IsNot Nothing Then
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
                item.Save(Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
		End Sub
	
		
        public Shared Sub Update(varPk_TipologiaCurso As Integer,varDesignacao As String)
					 
		
			Dim item as new TipologiaCurso()
			
				    item.Pk_TipologiaCurso = varPk_TipologiaCurso
				      
			  	item.Designacao = varDesignacao
			  ' Clears the new flag set by the constructor so Save updates the row with key
			  ' varPk_TipologiaCurso; Designacao is overwritten without reading the row first.
			  item.IsNew = false
            If System.Web.HttpContext.Current IsNot Nothing Then
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
                item.Save(Threading.Thread.CurrentPrincipal.Identity.Name)
            End If	
		End Sub
		
		#End Region
		
		#Region "Columns Properties Struct"
	    Public Shared ReadOnly Property Pk_TipologiaCursoColumn() As TableSchema.TableColumn
            Get
                ' Index 0 is the key and index 1 is Designacao, following the order the columns
                ' are added in GetTableSchema.
                Return Schema.Columns(0)
            End Get
        End Property
	    Public Shared ReadOnly Property DesignacaoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(1)
            End Get
        End Property
		#End Region

	End Class

End Namespace
