' Maps one row of the D_AgrupamentosMISI table, in the dbo schema of the SubSonicProviderTelsaTra
' provider, onto a SubSonic ActiveRecord with a key, an integer code and a name. Constructors
' build and register the shared schema once through SetSQLProps, then mark a blank record new or
' load a row. Properties reach columns by the names in Columns, and typed column accessors reach
' them by position. Shared Insert and Update save records under the current user's name.
Imports System
Imports SubSonic
Imports System.Data
Imports System.Xml.Serialization

Namespace DAL
	''' <summary>
	''' This is an ActiveRecord class which wraps the D_AgrupamentosMISI table.
	''' </summary>
	<Serializable> _
	Public Class AgrupamentosMISI
		Inherits ActiveRecord(Of AgrupamentosMISI)
		#Region ".ctors and Default Settings"
		
		''' <summary>
		''' Blank record: defaults applied, then MarkNew so a later Save inserts it.
		''' </summary>
		Public Sub New()
		  MyBase.New
		  SetSQLProps
		  InitSetDefaults
		  MarkNew
		End Sub
		
		''' <summary>
		''' SetDefaults is skipped here; ForceDefaults runs only when useDatabaseDefaults is True.
		''' </summary>
		Public Sub New(useDatabaseDefaults As Boolean)
			MyBase.New
			SetSQLProps
			If useDatabaseDefaults Then
				ForceDefaults
			End If
			MarkNew
		End Sub
		
		Private Sub InitSetDefaults()
			SetDefaults
		End Sub
		
		''' <summary>
		''' Loads the row whose PK_AgrupamentoMISI equals keyID.
		''' </summary>
		Public Sub New(keyID As Object)
			MyBase.New
			SetSQLProps
			InitSetDefaults
			LoadByKey(keyID)
		End Sub
		
		''' <summary>
		''' Loads by a column name from Columns and a value to match.
		''' </summary>
		Public Sub New(columnName As String, columnValue As Object)
			MyBase.New
			SetSQLProps
			InitSetDefaults
			LoadByParam(columnName,columnValue)
		End Sub
		
		Protected Shared Sub SetSQLProps()
			GetTableSchema
		End Sub
		
		#End Region
		
		#Region "Schema and Query Accessor"
		''' <summary>
		''' Builds the schema on first read, so shared members work before any instance exists.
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
			' Ensures the schema is built and registered only once per type.
			If Not IsSchemaInitialized Then
				'Schema declaration
				Dim schema As TableSchema.Table = New TableSchema.Table("D_AgrupamentosMISI", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
				schema.Columns = New TableSchema.TableColumnCollection()
				schema.SchemaName = "dbo"
				'columns
				
				Dim colvarPk_AgrupamentoMISI As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
				colvarPk_AgrupamentoMISI.ColumnName = "PK_AgrupamentoMISI"
				colvarPk_AgrupamentoMISI.DataType = DbType.Int32
				colvarPk_AgrupamentoMISI.MaxLength = 0
				' Auto-incremented key, so Insert never sets it.
				colvarPk_AgrupamentoMISI.AutoIncrement = True
				colvarPk_AgrupamentoMISI.IsNullable = False
				colvarPk_AgrupamentoMISI.IsPrimaryKey = True
				colvarPk_AgrupamentoMISI.IsForeignKey = False
				colvarPk_AgrupamentoMISI.IsReadOnly = False
				
				schema.Columns.Add(colvarPk_AgrupamentoMISI)
				
				Dim colvarCod_Agrupamento As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
				colvarCod_Agrupamento.ColumnName = "Cod_Agrupamento"
				colvarCod_Agrupamento.DataType = DbType.Int32
				colvarCod_Agrupamento.MaxLength = 0
				colvarCod_Agrupamento.AutoIncrement = False
				' Cod_Agrupamento is nullable; its property maps NULL to 0.
				colvarCod_Agrupamento.IsNullable = True
				colvarCod_Agrupamento.IsPrimaryKey = False
				colvarCod_Agrupamento.IsForeignKey = False
				colvarCod_Agrupamento.IsReadOnly = False
				
				schema.Columns.Add(colvarCod_Agrupamento)
				
				Dim colvarNome_Agrupamento As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
				colvarNome_Agrupamento.ColumnName = "Nome_Agrupamento"
				colvarNome_Agrupamento.DataType = DbType.AnsiString
				colvarNome_Agrupamento.MaxLength = 255
				colvarNome_Agrupamento.AutoIncrement = False
				colvarNome_Agrupamento.IsNullable = True
				colvarNome_Agrupamento.IsPrimaryKey = False
				colvarNome_Agrupamento.IsForeignKey = False
				colvarNome_Agrupamento.IsReadOnly = False
				
				schema.Columns.Add(colvarNome_Agrupamento)
				
				' The Add order above fixes indexes 0 to 2 used by the typed column properties.
				BaseSchema = schema
				'add this schema to the provider
				'so we can query it later
				DataService.Providers("SubSonicProviderTelsaTra").AddSchema("D_AgrupamentosMISI",schema)
			End If
		End Sub
		
		Public Shared Function CreateQuery() As Query
			Return New Query(Schema)
		End Function
		#End Region
		
		#Region "Props"
		<XmlAttribute("Pk_AgrupamentoMISI")> _
		Public Property Pk_AgrupamentoMISI As Integer
			Get
				Return GetColumnValue(Of Integer)(Columns.Pk_AgrupamentoMISI)
			End Get
			Set(value As Integer)
				SetColumnValue(Columns.Pk_AgrupamentoMISI, value)
			End Set
		End Property
		
		<XmlAttribute("Cod_Agrupamento")> _
		Public Property Cod_Agrupamento As Integer 
			Get
				' NULL reads as 0, so a stored 0 and NULL look alike; Cod_AgrupamentoHasValue
				' distinguishes them.
				Dim current As Integer? = GetColumnValue(Of Integer?)(Columns.Cod_Agrupamento)
				If Not current.HasValue Then
					Return 0
				Else
					Return current.Value
				End If
			End Get
			Set(value As Integer)
  				SetColumnValue(Columns.Cod_Agrupamento, value)
			End Set
		End Property
		
		<XmlIgnore()> _
		Public Property Cod_AgrupamentoHasValue As Boolean
			Get
				If GetColumnValue(Of Integer?)(Columns.Cod_Agrupamento) Is Nothing Then
					Return False
				Else
					Return True
				End If
			End Get
			Set
				' False writes NULL; True writes 0 only over a NULL, so an existing code such as 7
				' stays 7.
				Dim current As Integer? = GetColumnValue(Of Integer?)(Columns.Cod_Agrupamento)
				If Value = False Then
				    SetColumnValue(Columns.Cod_Agrupamento, Nothing)
				Else 
					If Value = True And Not current.HasValue Then
						SetColumnValue(Columns.Cod_Agrupamento, 0)
					End If
				End If
			End Set
		End Property
		
		<XmlAttribute("Nome_Agrupamento")> _
		Public Property Nome_Agrupamento As String 
			Get
				Return GetColumnValue(Of String)(Columns.Nome_Agrupamento)
			End Get
			Set(value As String)
  				SetColumnValue(Columns.Nome_Agrupamento, value)
			End Set
		End Property
		
		#End Region
		
		#Region "Columns Struct"
		''' <summary>
		''' Strings must match the ColumnName values set in GetTableSchema.
		''' </summary>
		Public Structure Columns
		    ''' <summary>
		    ''' Needed because a Visual Basic Structure must have at least one instance member.
		    ''' </summary>
		    Dim x As Integer
			Public Shared Pk_AgrupamentoMISI As String = "PK_AgrupamentoMISI"
			Public Shared Cod_Agrupamento As String = "Cod_Agrupamento"
			Public Shared Nome_Agrupamento As String = "Nome_Agrupamento"
		End Structure
		
		#End Region
		
		#Region "Shared Insert"
		''' <summary>
		''' Inserts a new row; since varCod_Agrupamento is a plain Integer, NULL cannot be stored
		''' this way.
		''' </summary>
		Public Shared Sub Insert(varCod_Agrupamento As Integer, varNome_Agrupamento As String) 
			Dim newItem As New AgrupamentosMISI()
			newItem.Cod_Agrupamento = varCod_Agrupamento
			newItem.Nome_Agrupamento = varNome_Agrupamento
			' Save gets the web user's name when an HTTP context exists, otherwise the thread
			' principal's name.
			If System.Web.HttpContext.Current IsNot Nothing Then
			    newItem.Save(System.Web.HttpContext.Current.User.Identity.Name)
			Else
				newItem.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
			End If
		End Sub
		#End Region
		
		#Region "Shared Update"
		''' <summary>
		''' Sets every column from the arguments without loading the row first, so all stored values
		''' are replaced by what the caller passes.
		''' </summary>
		Public Shared Sub Update(varPk_AgrupamentoMISI As Integer, varCod_Agrupamento As Integer, varNome_Agrupamento As String)
			Dim newItem As New AgrupamentosMISI()
			newItem.Pk_AgrupamentoMISI = varPk_AgrupamentoMISI
			newItem.Cod_Agrupamento = varCod_Agrupamento
			newItem.Nome_Agrupamento = varNome_Agrupamento
			' Overrides MarkNew from the constructor so Save updates the row keyed by
			' varPk_AgrupamentoMISI.
			newItem.IsNew = False
			If System.Web.HttpContext.Current IsNot Nothing Then
			    newItem.Save(System.Web.HttpContext.Current.User.Identity.Name)
			Else
				newItem.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
			End If
		End Sub
		#End Region
		
		#Region "Typed Columns"
		
		''' <summary>
		''' Position-based accessors; indexes follow the Add order in GetTableSchema.
		''' </summary>
		Public Shared ReadOnly Property Pk_AgrupamentoMISIColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(0)
			End Get
		End Property
		
		Public Shared ReadOnly Property Cod_AgrupamentoColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(1)
			End Get
		End Property
		
		Public Shared ReadOnly Property Nome_AgrupamentoColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(2)
			End Get
		End Property
		
		#End Region
		
	End Class
End Namespace
