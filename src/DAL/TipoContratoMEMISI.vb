' Maps rows of the dbo table D_TipoContratoMEMISI to objects. Each constructor first builds or
' reuses the shared table schema, then either prepares a new record or loads one from the
' database. The properties read and write column values by the names kept in Columns. The shared
' Insert and Update helpers fill a fresh object and save it under the current user's name. The
' positional column accessors at the end depend on the order in which GetTableSchema adds the
' columns.
Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Data.SqlClient
Imports System.Xml.Serialization
Imports SubSonic
Imports SubSonic.Utilities
Imports System.Xml.Linq
Imports System.Xml.XPath
Imports InovarMais.Core.Utils


Namespace DAL
	''' <summary>
	''' This is an ActiveRecord class which wraps the D_TipoContratoMEMISI table.
	''' </summary>
    <Serializable()> _
	Public Class TipoContratoMEMISI
		Inherits ActiveRecord(Of TipoContratoMEMISI)
		#Region ".ctors and Default Settings"
		
		''' <summary>
		''' Creates an unsaved record: the shared schema is set up, column defaults are applied, and
		''' MarkNew flags the object so a later Save inserts a row.
		''' </summary>
		Public Sub New()

		  SetSQLProps()
		  InitSetDefaults()
		  MarkNew()
		End Sub

		''' <summary>
		''' Unlike the parameterless constructor, this skips SetDefaults; ForceDefaults runs only
		''' when the argument is True.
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
		''' Loads the row whose primary key PK_TipoContratoME equals keyID; the schema and defaults
		''' are prepared before the load.
		''' </summary>
		Public Sub New(ByVal keyID As Object)
			SetSQLProps()
			InitSetDefaults()
			LoadByKey(keyID)
		End Sub

		''' <summary>
		''' Loads by one column instead of the key; columnName is expected to be one of the database
		''' names held in Columns.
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
	    ''' Builds the schema on demand when BaseSchema is still Nothing, so shared callers such as
	    ''' CreateQuery and the column accessors work before any instance exists.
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
			' The table definition is built once and kept in BaseSchema, then registered with the
			' provider under the table name so later queries by that name can resolve it.
			If Not IsSchemaInitialized Then
			'Schema declaration
			Dim schemaTable As TableSchema.Table = New TableSchema.Table("D_TipoContratoMEMISI", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
			schemaTable.Columns = New TableSchema.TableColumnCollection()
			schemaTable.SchemaName = "dbo"
			'columns
			
			Dim colvarPk_TipoContratoME As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
			' The database name starts with upper-case "PK" while the property is
			' Pk_TipoContratoME, so code that matches one to the other has to ignore case.
			colvarPk_TipoContratoME.ColumnName = "PK_TipoContratoME"
			colvarPk_TipoContratoME.DataType = DbType.Int32
			colvarPk_TipoContratoME.MaxLength = 0
			' The key is generated by the database, which is why Insert never assigns it and
			' Update must.
			colvarPk_TipoContratoME.AutoIncrement = true
			colvarPk_TipoContratoME.IsNullable = false
			colvarPk_TipoContratoME.IsPrimaryKey = true
			colvarPk_TipoContratoME.IsForeignKey = false
			colvarPk_TipoContratoME.IsReadOnly = false
			schemaTable.Columns.Add(colvarPk_TipoContratoME)
			
			Dim colvarCodME As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
			colvarCodME.ColumnName = "CodME"
			colvarCodME.DataType = DbType.Int32
			colvarCodME.MaxLength = 0
			colvarCodME.AutoIncrement = false
			colvarCodME.IsNullable = true
			colvarCodME.IsPrimaryKey = false
			colvarCodME.IsForeignKey = false
			colvarCodME.IsReadOnly = false
			schemaTable.Columns.Add(colvarCodME)
			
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
			DataService.Providers("SubSonicProviderTelsaTra").AddSchema("D_TipoContratoMEMISI",schemaTable)
			End If
		End Sub
		Public Shared Function CreateQuery() As Query
			Return New Query(Schema)
		End Function
		
		#End Region
		
		
		#Region "Props"
		
		<XmlAttribute("Pk_TipoContratoME")> _
		Public Property Pk_TipoContratoME() As Integer
			Get
				Return GetColumnValue(Of Integer)(Columns.Pk_TipoContratoME)
			End Get
			Set
				SetColumnValue(Columns.Pk_TipoContratoME, value)
			End Set
		End Property

		<XmlAttribute("CodME")> _
		Public Property CodME() As Integer
			Get
				' Read as nullable so a NULL CodME comes back as 0 instead of failing; only
				' CodMEHasValue tells a stored 0 apart from NULL.
				Dim prop As Integer? = GetColumnValue(Of Integer?)(Columns.CodME)
				If Not prop.HasValue Then
					Return 0
				Else
					Return prop.Value
				End If
			End Get
			Set
				SetColumnValue(Columns.CodME, value)
			End Set
		End Property
		
		<XmlIgnore()> _
		Public Property CodMEHasValue() As Boolean
			Get
				Return Not GetColumnValue(Of Integer?)(Columns.CodME) Is Nothing
			End Get
			Set
				' False always stores NULL; True stores 0 only when the column is NULL, e.g. CodME
				' 7 set True stays 7, NULL set True becomes 0.
				Dim current As Integer? = GetColumnValue(Of Integer?)(Columns.CodME)
				If Not value Then
					SetColumnValue(Columns.CodME, Nothing)
				ElseIf value And Not current.HasValue Then
					SetColumnValue(Columns.CodME, 0)
				End If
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
			''' A Visual Basic structure needs at least one instance member and shared fields do not
			''' count, so this field is what makes Columns a valid structure.
			''' </summary>
			Dim x as integer
		    	 Public Shared Pk_TipoContratoME As String = "PK_TipoContratoME"
		   		 Public Shared CodME As String = "CodME"
				 Public Shared Descricao As String = "Descricao"
		
		End Structure
		#End Region

		#Region "Shared Query Methods"

		
		''' <summary>
		''' Builds a new record from the arguments and saves it. The name passed to Save is the web
		''' request's user when a request exists, otherwise the current thread principal's name.
		''' </summary>
		Public Shared Sub Insert(ByVal varCodME As Integer,varDescricao As string)
			Dim item As new TipoContratoMEMISI()
			
					  
			item.CodME = varCodME
            
						
			item.Descricao = varDescricao
            If System.Web.HttpContext.Current IsNot Nothing Then
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
                item.Save(Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
		End Sub
	
		
        public Shared Sub Update(varPk_TipoContratoME As Integer,varCodME As Integer,varDescricao As String)
					 
		
			Dim item as new TipoContratoMEMISI()
			
				    item.Pk_TipoContratoME = varPk_TipoContratoME
				      
			item.CodME = varCodME
			  	item.Descricao = varDescricao
			  ' The constructor marked the object new; clearing IsNew makes Save update the row
			  ' with key varPk_TipoContratoME instead of inserting. Both other columns are
			  ' overwritten with the arguments, and the row is not read first.
			  item.IsNew = false
            If System.Web.HttpContext.Current IsNot Nothing Then
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
                item.Save(Threading.Thread.CurrentPrincipal.Identity.Name)
            End If	
		End Sub
		
		#End Region
		
		#Region "Columns Properties Struct"
	    Public Shared ReadOnly Property Pk_TipoContratoMEColumn() As TableSchema.TableColumn
            Get
                ' Index 0 is the first column added in GetTableSchema, so reordering those Add
                ' calls changes what each of these accessors returns.
                Return Schema.Columns(0)
            End Get
        End Property
	    Public Shared ReadOnly Property CodMEColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(1)
            End Get
        End Property
	    Public Shared ReadOnly Property DescricaoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(2)
            End Get
        End Property
		#End Region

	End Class

End Namespace
