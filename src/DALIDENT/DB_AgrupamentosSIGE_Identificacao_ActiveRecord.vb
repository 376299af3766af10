' Maps the dbo table D_AgrupamentosSIGE to EscolasAgrupamento records, and groups loaded records
' in a list that can be filtered, using SubSonic's ActiveRecord and ActiveList bases. Each
' constructor first builds the per-type schema through SetSQLProps, then marks the record new or
' loads it. Typed properties read and write row values by the strings in the Columns structure.
' Those strings mirror the ColumnName values registered in GetTableSchema. The shared Insert fills
' a new record and saves it under the current web or thread user. The collection's Filter prunes
' items already in memory against its Where clauses.
Imports System.Reflection
Imports System.Xml.Serialization
Imports SubSonic

Namespace DALIDENT
#Region "DB_AgrupamentosSIGE_Identificacao Classes"
#Region "EscolasAgrupamento Class"
	<Serializable>
	Partial Public Class EscolasAgrupamento
		Inherits ActiveRecord(Of EscolasAgrupamento)
#Region "Default Settings"
		''' <summary>
		''' Builds the schema first, applies defaults, then marks the record new, so a later Save
		''' inserts it.
		''' </summary>
		Sub New()
			SetSQLProps()
			InitSetDefaults()
			MarkNew()
		End Sub
		''' <summary>
		''' ForceDefaults takes the place of InitSetDefaults here, so neither SetDefaults nor
		''' CustomSettings runs on this path; with False, no defaults are applied before MarkNew.
		''' </summary>
		Sub New(ByVal useDatabaseDefaults As Boolean)
			SetSQLProps()
			If useDatabaseDefaults Then
				ForceDefaults()
			End If
			MarkNew()
		End Sub
		''' <summary>
		''' CustomSettings runs after SetDefaults, so any value it assigns wins over the default for
		''' that column.
		''' </summary>
		Private Sub InitSetDefaults()
			SetDefaults()
			CustomSettings()
		End Sub
#End Region
#Region "Constructors"
		Sub New(ByVal keyID As Object)
			SetSQLProps()
			InitSetDefaults()
			LoadByKey(keyID)
		End Sub

		''' <summary>
		''' Loads by any column name and value; pass one of the Columns strings, such as
		''' Columns.ID_Agrup, so the name matches a registered column.
		''' </summary>
		Sub New(ByVal columnName As String, ByVal columnValue As Object)
			SetSQLProps()
			InitSetDefaults()
			LoadByParam(columnName, columnValue)
		End Sub

#End Region

		Shared Sub SetSQLProps()
			GetTableSchema()
		End Sub
		''' <summary>
		''' Builds the schema lazily on first access, so shared callers can use it before any record
		''' is constructed.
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
			Dim _ID_Entidade As TableSchema.TableColumn
			Dim _AgrupamentoEscolas As TableSchema.TableColumn
			Dim _ID_Agrup As TableSchema.TableColumn
			Dim _createdon As TableSchema.TableColumn
			Dim _createdby As TableSchema.TableColumn
			Dim _modifiedon As TableSchema.TableColumn
			Dim _modifiedby As TableSchema.TableColumn
			' The provider name here must match the one used when the schema is registered at the
			' end of this method.
			Dim schema As New TableSchema.Table("D_AgrupamentosSIGE", TableType.Table, DataService.GetInstance("SubSonicProviderIdentificacao"))			
		schema.Columns = new TableSchema.TableColumnCollection()
		schema.SchemaName = "dbo"
		'columns
			_ID_Entidade = new TableSchema.TableColumn(schema)
			_ID_Entidade.ColumnName = "ID_Entidade"
			_ID_Entidade.DataType = DbType.AnsiString
			_ID_Entidade.MaxLength = 100
			_ID_Entidade.AutoIncrement = False
			_ID_Entidade.IsNullable = True
			_ID_Entidade.IsPrimaryKey = False
			_ID_Entidade.IsForeignKey = False
			_ID_Entidade.IsReadOnly = False
			schema.Columns.Add(_ID_Entidade)
			
			_AgrupamentoEscolas = new TableSchema.TableColumn(schema)
			' The variable is named _AgrupamentoEscolas, but the column it registers is Nome,
			' which the Nome property and Columns.Nome use.
			_AgrupamentoEscolas.ColumnName = "Nome"
			_AgrupamentoEscolas.DataType = DbType.AnsiString
			_AgrupamentoEscolas.MaxLength = 350
			_AgrupamentoEscolas.AutoIncrement = False
			_AgrupamentoEscolas.IsNullable = True
			_AgrupamentoEscolas.IsPrimaryKey = False
			_AgrupamentoEscolas.IsForeignKey = False
			_AgrupamentoEscolas.IsReadOnly = False
			schema.Columns.Add(_AgrupamentoEscolas)
			
			_ID_Agrup = new TableSchema.TableColumn(schema)
			_ID_Agrup.ColumnName = "ID_Agrup"
			_ID_Agrup.DataType = DbType.AnsiString
			_ID_Agrup.MaxLength = 50
			_ID_Agrup.AutoIncrement = False
			_ID_Agrup.IsNullable = True
			_ID_Agrup.IsPrimaryKey = False
			_ID_Agrup.IsForeignKey = False
			_ID_Agrup.IsReadOnly = False
			schema.Columns.Add(_ID_Agrup)
			
			_createdon = new TableSchema.TableColumn(schema)
			_createdon.ColumnName = "createdon"
			_createdon.DataType = DbType.DateTime
			_createdon.MaxLength = 0
			_createdon.AutoIncrement = False
			_createdon.IsNullable = True
			_createdon.IsPrimaryKey = False
			_createdon.IsForeignKey = False
			_createdon.IsReadOnly = False
			schema.Columns.Add(_createdon)
			
			_createdby = new TableSchema.TableColumn(schema)
			_createdby.ColumnName = "createdby"
			_createdby.DataType = DbType.AnsiString
			_createdby.MaxLength = 50
			_createdby.AutoIncrement = False
			_createdby.IsNullable = True
			_createdby.IsPrimaryKey = False
			_createdby.IsForeignKey = False
			_createdby.IsReadOnly = False
			schema.Columns.Add(_createdby)
			
			_modifiedon = new TableSchema.TableColumn(schema)
			_modifiedon.ColumnName = "modifiedon"
			_modifiedon.DataType = DbType.DateTime
			_modifiedon.MaxLength = 0
			_modifiedon.AutoIncrement = False
			_modifiedon.IsNullable = True
			_modifiedon.IsPrimaryKey = False
			_modifiedon.IsForeignKey = False
			_modifiedon.IsReadOnly = False
			schema.Columns.Add(_modifiedon)
			
			_modifiedby = new TableSchema.TableColumn(schema)
			_modifiedby.ColumnName = "modifiedby"
			_modifiedby.DataType = DbType.AnsiString
			_modifiedby.MaxLength = 50
			_modifiedby.AutoIncrement = False
			_modifiedby.IsNullable = True
			_modifiedby.IsPrimaryKey = False
			_modifiedby.IsForeignKey = False
			_modifiedby.IsReadOnly = False
			schema.Columns.Add(_modifiedby)
			
			
			' Once BaseSchema is assigned, the Schema property returns this object without
			' rebuilding it. Registering it with the provider under the table name lets
			' provider-level queries resolve the table.
			BaseSchema = schema
			'add this schema to the provider
			'so we can query it later
			DataService.Providers("SubSonicProviderIdentificacao").AddSchema("D_AgrupamentosSIGE",schema)
		End If
	End Sub
	#Region "Props"
			
		<XmlAttribute("ID_Entidade")>
		Public Property ID_Entidade As String
			Get
				Return GetColumnValue(Of String)(Columns.ID_Entidade)
			End Get
			Set(ByVal value As String)
				SetColumnValue(Columns.ID_Entidade, value)
			End Set
		End Property
		  
		<XmlAttribute("Nome")>
		Public Property Nome As String
			Get
				Return GetColumnValue(Of String)(Columns.Nome)
			End Get
			Set(ByVal value As String)
				SetColumnValue(Columns.Nome, value)
			End Set
		End Property
		  
		<XmlAttribute("ID_Agrup")>
		Public Property ID_Agrup As String
			Get
				Return GetColumnValue(Of String)(Columns.ID_Agrup)
			End Get
			Set(ByVal value As String)
				SetColumnValue(Columns.ID_Agrup, value)
			End Set
		End Property
		  
		<XmlAttribute("Createdon")>
		Public Property Createdon As DateTime
			Get
				' A null createdon reads as 1 January 1900, so callers cannot tell null from that
				' date, and saving the value read back stores that date instead of null.
				Dim temp = GetColumnValue(Of DateTime?)(Columns.Createdon)
				If Not temp.HasValue Then
					Return New DateTime(1900, 1, 1)
				Else
					Return temp.Value
				End If
			End Get
			Set(ByVal value As DateTime)
				SetColumnValue(Columns.Createdon, value)
			End Set
		End Property
		
		<XmlAttribute("Createdby")>
		Public Property Createdby As String
			Get
				Return GetColumnValue(Of String)(Columns.Createdby)
			End Get
			Set(ByVal value As String)
				SetColumnValue(Columns.Createdby, value)
			End Set
		End Property
		  
		<XmlAttribute("Modifiedon")>
		Public Property Modifiedon As DateTime
			Get
				Dim temp = GetColumnValue(Of DateTime?)(Columns.Modifiedon)
				If Not temp.HasValue Then
					Return New DateTime(1900, 1, 1)
				Else
					Return temp.Value
				End If
			End Get
			Set(ByVal value As DateTime)
				SetColumnValue(Columns.Modifiedon, value)
			End Set
		End Property
		
		<XmlAttribute("Modifiedby")>
		Public Property Modifiedby As String
			Get
				Return GetColumnValue(Of String)(Columns.Modifiedby)
			End Get
			Set(ByVal value As String)
				SetColumnValue(Columns.Modifiedby, value)
			End Set
		End Property
		
	#End Region
		#Region "Columns Struct"
		''' <summary>
		''' Each string mirrors a ColumnName added in GetTableSchema, such as createdon for the
		''' Createdon property; keep both sides in step when renaming a column.
		''' </summary>
		Public Structure Columns
				Public Shared ID_Entidade As String = "ID_Entidade"
				Public Shared Nome As String = "Nome"
				Public Shared ID_Agrup As String = "ID_Agrup"
				Public Shared Createdon As String = "createdon"
				Public Shared Createdby As String = "createdby"
				Public Shared Modifiedon As String = "modifiedon"
				Public Shared Modifiedby As String = "modifiedby"
			Dim x
		End Structure
		#End Region		
#Region "Shared Methods"
	#Region "insert"
	''' <summary>
	''' Every column comes from the arguments and the record is created as new, so each call saves
	''' one new row.
	''' </summary>
	Public Shared Sub Insert(varID_Entidade As String,varNome As String,varID_Agrup As String,varCreatedon As DateTime,varCreatedby As String,varModifiedon As DateTime,varModifiedby As String)
		Dim item As New EscolasAgrupamento
		
		item.ID_Entidade = varID_Entidade
		
		item.Nome = varNome
		
		item.ID_Agrup = varID_Agrup
		
		item.Createdon = varCreatedon
		
		item.Createdby = varCreatedby
		
		item.Modifiedon = varModifiedon
		
		item.Modifiedby = varModifiedby
		
		' Outside a web request there is no HttpContext, so the thread principal supplies the user
		' name passed to Save; inside one, the request user does.
		If System.Web.HttpContext.Current Is Nothing Then
			item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
		Else
			item.Save(System.Web.HttpContext.Current.User.Identity.Name)
		End If
	End Sub
	#End Region		
#End Region
	End Class
#End Region

#Region "EscolasAgrupamentoCollection Class"
	<Serializable>
	Public Class EscolasAgrupamentoCollection
		Inherits ActiveList(Of EscolasAgrupamento, EscolasAgrupamentoCollection)
		#Region "Filters"
		''' <summary>
		''' Filters the loaded items in place against the inherited wheres list and returns the same
		''' collection; an item stays only if it passes every clause. The loop runs from the last
		''' index down, so removing item i leaves the indexes still to visit unchanged.
		''' </summary>
		Public Function Filter() As EscolasAgrupamentoCollection
			For i As Integer = Me.Count - 1 To 0 Step -1
				Dim item As EscolasAgrupamento = Me(i)
				Dim bRemove As Boolean
				For Each wh As Where In wheres
					bRemove = False
					'loop through the items and remove the ones that don't match
					'get the property value from the entity
					Dim pi As PropertyInfo = item.GetType().GetProperty(wh.ColumnName, BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.IgnoreCase)
					If pi.CanRead Then
						Dim val As Object = pi.GetValue(item, Nothing)
						' perform our comparison
						Select Case wh.Comparison
							Case Comparison.Equals
								' Object.Equals compares boxed values by type and value, so
								' Integer 5 against a String property holding "5" counts as
								' unequal and the item is removed.
								If Not Object.Equals(val, wh.ParameterValue) Then
									bRemove = True
								End If

						End Select
					End If
					If bRemove Then
						Remove(item)
						' Stops testing clauses once the item is gone from the list.
						Exit For
					End If
				Next
			Next
			Return Me
		End Function
		#End Region
	End Class
#End Region
#End Region
End Namespace
