' Maps the dbo.C_ComponenteFormacao table to SubSonic's ActiveRecord: an identity key, a required
' Designacao and Abreviatura, and a nullable Ordem. Every constructor first builds or reuses the
' shared table schema, then either marks the record as new or loads it by key or by one column
' value. The schema is built once, kept in BaseSchema and registered with the
' SubSonicProviderTelsaTra provider, so Schema, CreateQuery and the typed column accessors all
' read one column list. The shared Insert and Update methods fill a fresh record from their
' arguments and save it under the caller's identity name.
Imports System
Imports SubSonic
Imports SubSonic.Utilities
Imports System.Data
Imports System.Data.SqlClient
Imports System.Xml.Serialization

Namespace DAL
''' <summary>
''' This is an ActiveRecord class which wraps the C_ComponenteFormacao table.
''' </summary>
<Serializable()> _
Public Class ComponenteFormacao
    Inherits ActiveRecord(Of ComponenteFormacao)
	#Region ".ctors and Default Settings"
	
	''' <summary>
	''' The schema comes first so that SetDefaults and MarkNew work against defined columns; MarkNew
	''' flags the record so that a later Save inserts it.
	''' </summary>
	Public Sub New()
		SetSQLProps()
		InitSetDefaults()
		MarkNew()
	End Sub
	
	''' <summary>
	''' SetDefaults is skipped here. With True, ForceDefaults runs instead; with False, neither
	''' default step runs before the record is marked new.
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
	''' Builds the schema on first access, so CreateQuery and the typed column accessors work before
	''' any record has been constructed.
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
			Dim schema As TableSchema.Table = New TableSchema.Table("C_ComponenteFormacao", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
			schema.Columns = New TableSchema.TableColumnCollection()
			schema.SchemaName = "dbo"
			'columns
			
			Dim colvarPkComponenteFormacao As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
			' The database fills this identity primary key, which is why Insert never sets
			' Pk_ComponenteFormacao.
			colvarPkComponenteFormacao.ColumnName = "PK_ComponenteFormacao"
			colvarPkComponenteFormacao.DataType = DbType.Int32
			colvarPkComponenteFormacao.MaxLength = 0
			colvarPkComponenteFormacao.AutoIncrement = true
			colvarPkComponenteFormacao.IsNullable = false
			colvarPkComponenteFormacao.IsPrimaryKey = true
			colvarPkComponenteFormacao.IsForeignKey = false
			colvarPkComponenteFormacao.IsReadOnly = false
			
			schema.Columns.Add(colvarPkComponenteFormacao)
			
			Dim colvarDesignacao As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
			colvarDesignacao.ColumnName = "Designacao"
			colvarDesignacao.DataType = DbType.AnsiString
			' Designacao and Abreviatura are required AnsiString columns of at most 100 and 50
			' characters; the properties below do not check these limits themselves.
			colvarDesignacao.MaxLength = 100
			colvarDesignacao.AutoIncrement = false
			colvarDesignacao.IsNullable = false
			colvarDesignacao.IsPrimaryKey = false
			colvarDesignacao.IsForeignKey = false
			colvarDesignacao.IsReadOnly = false
			
			schema.Columns.Add(colvarDesignacao)
			
			Dim colvarAbreviatura As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
			colvarAbreviatura.ColumnName = "Abreviatura"
			colvarAbreviatura.DataType = DbType.AnsiString
			colvarAbreviatura.MaxLength = 50
			colvarAbreviatura.AutoIncrement = false
			colvarAbreviatura.IsNullable = false
			colvarAbreviatura.IsPrimaryKey = false
			colvarAbreviatura.IsForeignKey = false
			colvarAbreviatura.IsReadOnly = false
			
			schema.Columns.Add(colvarAbreviatura)
			
			Dim colvarOrdem As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
			colvarOrdem.ColumnName = "Ordem"
			colvarOrdem.DataType = DbType.Int32
			colvarOrdem.MaxLength = 0
			colvarOrdem.AutoIncrement = false
			' Ordem is the only nullable column in this table, which is why its property reads
			' through Nullable(Of Integer) and has an OrdemHasValue companion.
			colvarOrdem.IsNullable = true
			colvarOrdem.IsPrimaryKey = false
			colvarOrdem.IsForeignKey = false
			colvarOrdem.IsReadOnly = false
			
			schema.Columns.Add(colvarOrdem)
			
			
			' Assigned before registration so that Schema returns it; the order of the Columns.Add
			' calls above is the order the typed accessors index into.
			BaseSchema = schema
			'add this schema to the provider
			'so we can query it later
			DataService.Providers("SubSonicProviderTelsaTra").AddSchema("C_ComponenteFormacao",schema)
		End If
	End Sub
	
	Public Shared Function CreateQuery() As Query
		Return New Query(Schema)
	End Function
#End Region

#Region "Props"
	<XmlAttribute("Pk_ComponenteFormacao")> _
	Public Property Pk_ComponenteFormacao() As Integer
		Get
			Return GetColumnValue(Of Integer)(Columns.Pk_ComponenteFormacao)
		End Get
		Set
		    SetColumnValue(Columns.Pk_ComponenteFormacao, Value )
		End Set
	End Property
	
	<XmlAttribute("Designacao")> _
	Public Property Designacao() As String
		Get
			Return GetColumnValue(Of String)(Columns.Designacao)
		End Get
		Set
		    SetColumnValue(Columns.Designacao, Value )
		End Set
	End Property
	
	<XmlAttribute("Abreviatura")> _
	Public Property Abreviatura() As String
		Get
			Return GetColumnValue(Of String)(Columns.Abreviatura)
		End Get
		Set
		    SetColumnValue(Columns.Abreviatura, Value )
		End Set
	End Property
	
	<XmlAttribute("Ordem")> _
	Public Property Ordem() As Integer
		Get
			' A database NULL comes back as 0, so 0 and NULL look the same through this property;
			' OrdemHasValue tells them apart.
			Dim propOrdem As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Ordem)
			if Not propOrdem.HasValue then
				Return 0
			else
				Return propOrdem.Value
			end if
		End Get
		Set
		    SetColumnValue(Columns.Ordem, Value )
		End Set
	End Property
	
	<XmlIgnore()> _
	Public Property OrdemHasValue() As Boolean
		Get
			if GetColumnValue(Of Nullable(Of Integer))(Columns.Ordem).HasValue then
				Return true
			else
				Return false
			end if
		End Get
		Set
			Dim propOrdem As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Ordem)
			' False stores Nothing, making Ordem NULL. True stores 0 only when Ordem is currently
			' NULL, so an existing value such as 7 stays 7.
			if Not value Then
				SetColumnValue(Columns.Ordem, Nothing)
			elseif value and Not propOrdem.HasValue Then
				SetColumnValue(Columns.Ordem, 0)
			end if
		End Set
	End Property
	
#End Region

#Region ".ctors and Default Settings"
	
#End Region


#Region "Typed Columns"
	
	
	''' <summary>
	''' Positions 0 to 3 follow the Columns.Add order in GetTableSchema; reordering those calls
	''' changes which column each accessor returns.
	''' </summary>
	Public Shared ReadOnly Property Pk_ComponenteFormacaoColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(0)
		End Get
	End Property
	
	Public Shared ReadOnly Property DesignacaoColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(1)
		End Get
	End Property
	
	Public Shared ReadOnly Property AbreviaturaColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(2)
		End Get
	End Property
	
	Public Shared ReadOnly Property OrdemColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(3)
		End Get
	End Property
	
 
	
	Public Structure Columns
		
		Public x As Integer
		Public Shared Pk_ComponenteFormacao As String = "PK_ComponenteFormacao"
		Public Shared Designacao As String = "Designacao"
		Public Shared Abreviatura As String = "Abreviatura"
		Public Shared Ordem As String = "Ordem"
		
	End Structure
	
	#End Region
	
	
	#Region "Update PK Collections"
	
	#End Region
	
	
	#Region "Deep Save"
	
	#End Region
	
#Region "Methods"

''' <summary>
''' Leaves the identity key for the database to fill. Ordem is always written as an integer, so this
''' path cannot store NULL in it.
''' </summary>
Public Shared Sub Insert(ByVal varDesignacao As String,ByVal varAbreviatura As String,ByVal varOrdem As Integer)
	Dim item As New ComponenteFormacao()
	
	item.Designacao = varDesignacao
	
	item.Abreviatura = varAbreviatura
	
	item.Ordem = varOrdem
	
	' The save is tagged with the ASP.NET request user's name when there is a current HttpContext;
	' otherwise it uses the current thread principal's name.
	If System.Web.HttpContext.Current IsNot Nothing Then
		item.Save(System.Web.HttpContext.Current.User.Identity.Name)
	Else
		item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
	End If
End Sub

''' <summary>
''' Overwrites a row by key without loading it first. Every column comes from the arguments, so
''' callers must pass all current values, and Ordem cannot become NULL here.
''' </summary>
Public Shared Sub Update(ByVal varPk_ComponenteFormacao As Integer,ByVal varDesignacao As String,ByVal varAbreviatura As String,ByVal varOrdem As Integer)
	Dim item As New ComponenteFormacao()
	
		item.Pk_ComponenteFormacao = varPk_ComponenteFormacao
	
		item.Designacao = varDesignacao
	
		item.Abreviatura = varAbreviatura
	
		item.Ordem = varOrdem
	
	' Without this, the constructor's MarkNew stays in effect and Save would insert a new row
	' instead of updating the row with key varPk_ComponenteFormacao.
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
