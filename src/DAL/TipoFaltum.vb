' Gives the dbo table D_TipoFalta an in-memory list type and a record type. TipoFaltum builds or
' reuses its shared schema in every constructor, exposes the four columns through properties named
' after Columns, and offers shared Insert and Update helpers that save under the current user's
' name. TipoFaltumCollection holds loaded records and can prune them in memory against its Equals
' conditions. The property lookup ignores case, which is how Filter ties database names such as
' "PK_TipoFalta" to properties such as Pk_TipoFalta. The column accessors at the end index the
' schema in the order GetTableSchema adds columns.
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
	''' Strongly-typed collection for the TipoFaltum class.
	''' </summary>
    <Serializable()> _
	Public Class TipoFaltumCollection
		Inherits ActiveList(Of TipoFaltum, TipoFaltumCollection)
		Public Sub New()
		End Sub

		''' <summary>
		''' Removes, in place, each item that fails any Equals condition in wheres and returns this
		''' same collection; it works only on objects already loaded and does not query again.
		''' </summary>
		Public Function Filter() As TipoFaltumCollection
			' Walks from the last index down so removing an item does not shift the positions
			' still to be visited.
			For i As Integer = Me.Count - 1 To 0 Step -1
				Dim item As TipoFaltum = Me(i)
				For Each whereItem As Where In wheres
					Dim remove As Boolean = False
					' The Where column name is looked up as a property name, ignoring case, so the
					' database name "PK_TipoFalta" finds "Pk_TipoFalta".
					Dim property_local As PropertyInfo = item.[GetType]().GetProperty(whereItem.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
					If property_local.CanRead Then
						Dim value As Object = property_local.GetValue(item, Nothing)
						Select case whereItem.Comparison
							case  Comparison.Equals
							' Object.Equals checks type as well as value: an Integer property of 5
							' matches an Integer 5 parameter but not a Long 5 or the string "5".
							' Conditions with any other Comparison never remove anything.
							If Not [Object].Equals(value, whereItem.ParameterValue) Then remove = True
						End Select
					End If
					If remove Then
						Me.Remove(item)
						' Once removed, the item is not tested against the remaining conditions.
						Exit For
					End If
				Next
			Next
			Return Me
		 End Function

	End Class

	''' <summary>
	''' This is an ActiveRecord class which wraps the D_TipoFalta table.
	''' </summary>
    <Serializable()> _
	Public Class TipoFaltum
		Inherits ActiveRecord(Of TipoFaltum)
		#Region ".ctors and Default Settings"
		
		''' <summary>
		''' Creates an unsaved record: schema first, then defaults, then MarkNew so the next Save
		''' inserts.
		''' </summary>
		Public Sub New()

		  SetSQLProps()
		  InitSetDefaults()
		  MarkNew()
		End Sub

		''' <summary>
		''' With True, ForceDefaults replaces the usual SetDefaults call; with False no defaults are
		''' applied.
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
		''' Loads the row whose PK_TipoFalta equals keyID.
		''' </summary>
		Public Sub New(ByVal keyID As Object)
			SetSQLProps()
			InitSetDefaults()
			LoadByKey(keyID)
		End Sub

		''' <summary>
		''' Loads by any one column; columnName should be one of the database names in Columns.
		''' </summary>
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
	    ''' Lets shared members reach the schema without an instance by building it the first time
	    ''' BaseSchema is found empty.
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
			' Builds the definition only once and registers it with the provider under
			' "D_TipoFalta" so later queries by that name can find it.
			If Not IsSchemaInitialized Then
			'Schema declaration
			Dim schemaTable As TableSchema.Table = New TableSchema.Table("D_TipoFalta", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
			schemaTable.Columns = New TableSchema.TableColumnCollection()
			schemaTable.SchemaName = "dbo"
			'columns
			
			Dim colvarPk_TipoFalta As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
			colvarPk_TipoFalta.ColumnName = "PK_TipoFalta"
			colvarPk_TipoFalta.DataType = DbType.Int32
			colvarPk_TipoFalta.MaxLength = 0
			' The key is filled by the database, so Insert leaves it unset and Update has to
			' supply it.
			colvarPk_TipoFalta.AutoIncrement = true
			colvarPk_TipoFalta.IsNullable = false
			colvarPk_TipoFalta.IsPrimaryKey = true
			colvarPk_TipoFalta.IsForeignKey = false
			colvarPk_TipoFalta.IsReadOnly = false
			schemaTable.Columns.Add(colvarPk_TipoFalta)
			
			Dim colvarTipoFalta As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
			colvarTipoFalta.ColumnName = "TipoFalta"
			colvarTipoFalta.DataType = DbType.Int32
			colvarTipoFalta.MaxLength = 0
			colvarTipoFalta.AutoIncrement = false
			colvarTipoFalta.IsNullable = true
			colvarTipoFalta.IsPrimaryKey = false
			colvarTipoFalta.IsForeignKey = false
			colvarTipoFalta.IsReadOnly = false
			schemaTable.Columns.Add(colvarTipoFalta)
			
			Dim colvarLetra As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
			colvarLetra.ColumnName = "Letra"
			colvarLetra.DataType = DbType.AnsiString
			' Letra holds up to 50 characters and Descricao up to 255, both as non-Unicode text.
			colvarLetra.MaxLength = 50
			colvarLetra.AutoIncrement = false
			colvarLetra.IsNullable = true
			colvarLetra.IsPrimaryKey = false
			colvarLetra.IsForeignKey = false
			colvarLetra.IsReadOnly = false
			schemaTable.Columns.Add(colvarLetra)
			
			Dim colvarDescricao As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
			colvarDescricao.ColumnName = "Descricao"
			colvarDescricao.DataType = DbType.AnsiString
			colvarDescricao.MaxLength = 255
			colvarDescricao.AutoIncrement = false
			colvarDescricao.IsNullable = true
			colvarDescricao.IsPrimaryKey = false
			colvarDescricao.IsForeignKey = false
			colvarDescricao.IsReadOnly = false
			schemaTable.Columns.Add(colvarDescricao)
			
			BaseSchema = schemaTable
			' add this schema to the provider
			'so we can query it later
			DataService.Providers("SubSonicProviderTelsaTra").AddSchema("D_TipoFalta",schemaTable)
			End If
		End Sub
		Public Shared Function CreateQuery() As Query
			Return New Query(Schema)
		End Function
		
		#End Region
		
		
		#Region "Props"
		
		<XmlAttribute("Pk_TipoFalta")> _
		Public Property Pk_TipoFalta() As Integer
			Get
				Return GetColumnValue(Of Integer)(Columns.Pk_TipoFalta)
			End Get
			Set
				SetColumnValue(Columns.Pk_TipoFalta, value)
			End Set
		End Property

		<XmlAttribute("TipoFalta")> _
		Public Property TipoFalta() As Integer
			Get
				' A NULL TipoFalta is returned as 0; check TipoFaltaHasValue to tell NULL from a
				' stored 0.
				Dim prop As Integer? = GetColumnValue(Of Integer?)(Columns.TipoFalta)
				If Not prop.HasValue Then
					Return 0
				Else
					Return prop.Value
				End If
			End Get
			Set
				SetColumnValue(Columns.TipoFalta, value)
			End Set
		End Property
		
		<XmlIgnore()> _
		Public Property TipoFaltaHasValue() As Boolean
			Get
				Return Not GetColumnValue(Of Integer?)(Columns.TipoFalta) Is Nothing
			End Get
			Set
				' Setting False always writes NULL. Setting True writes 0 only if the column is
				' NULL, so an existing 3 stays 3 and NULL becomes 0.
				Dim current As Integer? = GetColumnValue(Of Integer?)(Columns.TipoFalta)
				If Not value Then
					SetColumnValue(Columns.TipoFalta, Nothing)
				ElseIf value And Not current.HasValue Then
					SetColumnValue(Columns.TipoFalta, 0)
				End If
			End Set
		End Property

		<XmlAttribute("Letra")> _
		Public Property Letra() As String
			Get
				Return GetColumnValue(Of String)(Columns.Letra)
			End Get
			Set
				SetColumnValue(Columns.Letra, value)
			End Set
		End Property

		<XmlAttribute("Descricao")> _
		Public Property Descricao() As String
			Get
				Return GetColumnValue(Of String)(Columns.Descricao)
			End Get
			Set
				SetColumnValue(Columns.Descricao, value)
			End Set
		End Property
		
		#End Region

		#Region "Columns Struct"
		Public Structure Columns

			''' <summary>
			''' Required because a Visual Basic structure must have an instance member, and the
			''' shared name fields do not count.
			''' </summary>
			Dim x as integer
		    	 Public Shared Pk_TipoFalta As String = "PK_TipoFalta"
		   		 Public Shared TipoFalta As String = "TipoFalta"
		   		 Public Shared Letra As String = "Letra"
				 Public Shared Descricao As String = "Descricao"
		
		End Structure
		#End Region

		#Region "Shared Query Methods"

		
		''' <summary>
		''' Saves a new row from the arguments. The user name given to Save comes from the web
		''' request when one exists, otherwise from the thread principal.
		''' </summary>
		Public Shared Sub Insert(ByVal varTipoFalta As Integer,varLetra As string,varDescricao As string)
			Dim item As new TipoFaltum()
			
					  
			item.TipoFalta = varTipoFalta
            
						
			item.Letra = varLetra
            
						
			item.Descricao = varDescricao
            If System.Web.HttpContext.Current IsNot Nothing Then
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
                item.Save(Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
		End Sub
	
		
        public Shared Sub Update(varPk_TipoFalta As Integer,varTipoFalta As Integer,varLetra As String,varDescricao As String)
					 
		
			Dim item as new TipoFaltum()
			
				    item.Pk_TipoFalta = varPk_TipoFalta
				      
			item.TipoFalta = varTipoFalta
			      
			item.Letra = varLetra
			  	item.Descricao = varDescricao
			  ' New objects start marked new, so IsNew is cleared to make Save update the row
			  ' keyed by varPk_TipoFalta. All three other columns are replaced by the arguments
			  ' without reading the row first.
			  item.IsNew = false
            If System.Web.HttpContext.Current IsNot Nothing Then
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
                item.Save(Threading.Thread.CurrentPrincipal.Identity.Name)
            End If	
		End Sub
		
		#End Region
		
		#Region "Columns Properties Struct"
	    Public Shared ReadOnly Property Pk_TipoFaltaColumn() As TableSchema.TableColumn
            Get
                ' The positions 0 to 3 follow the order of the Add calls in GetTableSchema.
                Return Schema.Columns(0)
            End Get
        End Property
	    Public Shared ReadOnly Property TipoFaltaColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(1)
            End Get
        End Property
	    Public Shared ReadOnly Property LetraColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(2)
            End Get
        End Property
	    Public Shared ReadOnly Property DescricaoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(3)
            End Get
        End Property
		#End Region

	End Class

End Namespace
