' Maps the dbo table D_EquivEscalaoSIGE3Escaloes to EquivEscalaoSIGE3Escalo records through
' SubSonic's ActiveRecord, with a typed ActiveList class for sets of them. Constructors build the
' per-type schema once through SetSQLProps, then mark the record new or load it. Properties read
' and write row values by the names in the Columns structure, and the nullable Int32 and date
' columns get HasValue companions. The Typed Columns section exposes schema columns by their
' position in GetTableSchema. Shared Insert and Update build a detached record from arguments and
' save it under the current web or thread user; Update turns the save into an update of the row
' whose key is given.
Imports System.Xml.Serialization
Imports SubSonic

Namespace DALIDENT
#Region "D_EquivEscalaoSIGE3Escalo Classes"
#Region "EquivEscalaoSIGE3Escalo Class"
	<Serializable>
	Public Class EquivEscalaoSIGE3Escalo
		Inherits ActiveRecord(Of EquivEscalaoSIGE3Escalo)
#Region "Default Settings"
		''' <summary>
		''' Builds the schema first, applies defaults, then marks the record new, so Save inserts it
		''' with the key left for the database.
		''' </summary>
		Sub New()
			SetSQLProps()
			InitSetDefaults()
			MarkNew()
		End Sub
		''' <summary>
		''' ForceDefaults replaces SetDefaults on this path; with False, the record is marked new
		''' with no defaults applied.
		''' </summary>
		Sub New(ByVal useDatabaseDefaults As Boolean)
			SetSQLProps()
			If useDatabaseDefaults Then
				ForceDefaults()
			End If
			MarkNew()
		End Sub
		Private Sub InitSetDefaults()
			SetDefaults()
		End Sub
#End Region
#Region "Constructors"
		''' <summary>
		''' Defaults are applied before LoadByKey, so values read from the row replace them; keyID
		''' is matched against the Int32 primary key.
		''' </summary>
		Sub New(ByVal keyID As Object)
			SetSQLProps()
			InitSetDefaults()
			LoadByKey(keyID)
		End Sub

		''' <summary>
		''' columnName should be one of the Columns strings, such as Columns.EscalaoSIGE3, so it
		''' names a registered column.
		''' </summary>
		Sub New(ByVal columnName As String, ByVal columnValue As Object)
			SetSQLProps()
			InitSetDefaults()
			LoadByParam(columnName, columnValue)
		End Sub

#End Region

		''' <summary>
		''' Protected, so outside code cannot call it directly; Schema and CreateQuery still trigger
		''' schema building for callers outside the class.
		''' </summary>
		Protected Shared Sub SetSQLProps()
			GetTableSchema()
		End Sub
		Public Shared ReadOnly Property Schema() As TableSchema.Table
			Get
				If BaseSchema Is Nothing Then
					SetSQLProps()
				End If
				Return BaseSchema
			End Get
		End Property
	''' <summary>
	''' Registers one auto-increment Int32 primary key and eight nullable columns. The Add order
	''' fixes the indexes that the Typed Columns properties read.
	''' </summary>
	Private Shared Sub GetTableSchema()
		If Not IsSchemaInitialized Then		
			Dim _Pk_EquivEscalaoSIGE3Escaloes As TableSchema.TableColumn
			Dim _Fk_EquivEscalaoSIGE3 As TableSchema.TableColumn
			Dim _EscalaoInovar As TableSchema.TableColumn
			Dim _IDEscalaoSIGE3 As TableSchema.TableColumn
			Dim _EscalaoSIGE3 As TableSchema.TableColumn
			Dim _CreatedOn As TableSchema.TableColumn
			Dim _CreatedBy As TableSchema.TableColumn
			Dim _ModifiedOn As TableSchema.TableColumn
			Dim _ModifiedBy As TableSchema.TableColumn
			Dim schema As New TableSchema.Table("D_EquivEscalaoSIGE3Escaloes", TableType.Table, DataService.GetInstance("SubSonicProviderIdentificacao"))			
		schema.Columns = new TableSchema.TableColumnCollection()
		schema.SchemaName = "dbo"
		'columns
			_Pk_EquivEscalaoSIGE3Escaloes = new TableSchema.TableColumn(schema)
			_Pk_EquivEscalaoSIGE3Escaloes.ColumnName = "PK_EquivEscalaoSIGE3Escaloes"
			_Pk_EquivEscalaoSIGE3Escaloes.DataType = DbType.Int32
			_Pk_EquivEscalaoSIGE3Escaloes.MaxLength = 0
			' The database generates this key, which is why Insert takes no key argument.
			_Pk_EquivEscalaoSIGE3Escaloes.AutoIncrement = True
			_Pk_EquivEscalaoSIGE3Escaloes.IsNullable = False
			_Pk_EquivEscalaoSIGE3Escaloes.IsPrimaryKey = True
			_Pk_EquivEscalaoSIGE3Escaloes.IsForeignKey = False
			_Pk_EquivEscalaoSIGE3Escaloes.IsReadOnly = False
			schema.Columns.Add(_Pk_EquivEscalaoSIGE3Escaloes)
			
			_Fk_EquivEscalaoSIGE3 = new TableSchema.TableColumn(schema)
			_Fk_EquivEscalaoSIGE3.ColumnName = "FK_EquivEscalaoSIGE3"
			_Fk_EquivEscalaoSIGE3.DataType = DbType.Int32
			_Fk_EquivEscalaoSIGE3.MaxLength = 0
			_Fk_EquivEscalaoSIGE3.AutoIncrement = False
			_Fk_EquivEscalaoSIGE3.IsNullable = True
			_Fk_EquivEscalaoSIGE3.IsPrimaryKey = False
			_Fk_EquivEscalaoSIGE3.IsForeignKey = False
			_Fk_EquivEscalaoSIGE3.IsReadOnly = False
			schema.Columns.Add(_Fk_EquivEscalaoSIGE3)
			
			_EscalaoInovar = new TableSchema.TableColumn(schema)
			_EscalaoInovar.ColumnName = "EscalaoInovar"
			_EscalaoInovar.DataType = DbType.AnsiString
			_EscalaoInovar.MaxLength = 50
			_EscalaoInovar.AutoIncrement = False
			_EscalaoInovar.IsNullable = True
			_EscalaoInovar.IsPrimaryKey = False
			_EscalaoInovar.IsForeignKey = False
			_EscalaoInovar.IsReadOnly = False
			schema.Columns.Add(_EscalaoInovar)
			
			_IDEscalaoSIGE3 = new TableSchema.TableColumn(schema)
			_IDEscalaoSIGE3.ColumnName = "IDEscalaoSIGE3"
			_IDEscalaoSIGE3.DataType = DbType.Int32
			_IDEscalaoSIGE3.MaxLength = 0
			_IDEscalaoSIGE3.AutoIncrement = False
			_IDEscalaoSIGE3.IsNullable = True
			_IDEscalaoSIGE3.IsPrimaryKey = False
			_IDEscalaoSIGE3.IsForeignKey = False
			_IDEscalaoSIGE3.IsReadOnly = False
			schema.Columns.Add(_IDEscalaoSIGE3)
			
			_EscalaoSIGE3 = new TableSchema.TableColumn(schema)
			_EscalaoSIGE3.ColumnName = "EscalaoSIGE3"
			_EscalaoSIGE3.DataType = DbType.AnsiString
			_EscalaoSIGE3.MaxLength = 50
			_EscalaoSIGE3.AutoIncrement = False
			_EscalaoSIGE3.IsNullable = True
			_EscalaoSIGE3.IsPrimaryKey = False
			_EscalaoSIGE3.IsForeignKey = False
			_EscalaoSIGE3.IsReadOnly = False
			schema.Columns.Add(_EscalaoSIGE3)
			
			_CreatedOn = new TableSchema.TableColumn(schema)
			_CreatedOn.ColumnName = "CreatedOn"
			_CreatedOn.DataType = DbType.DateTime
			_CreatedOn.MaxLength = 0
			_CreatedOn.AutoIncrement = False
			_CreatedOn.IsNullable = True
			_CreatedOn.IsPrimaryKey = False
			_CreatedOn.IsForeignKey = False
			_CreatedOn.IsReadOnly = False
			schema.Columns.Add(_CreatedOn)
			
			_CreatedBy = new TableSchema.TableColumn(schema)
			_CreatedBy.ColumnName = "CreatedBy"
			_CreatedBy.DataType = DbType.AnsiString
			_CreatedBy.MaxLength = 50
			_CreatedBy.AutoIncrement = False
			_CreatedBy.IsNullable = True
			_CreatedBy.IsPrimaryKey = False
			_CreatedBy.IsForeignKey = False
			_CreatedBy.IsReadOnly = False
			schema.Columns.Add(_CreatedBy)
			
			_ModifiedOn = new TableSchema.TableColumn(schema)
			_ModifiedOn.ColumnName = "ModifiedOn"
			_ModifiedOn.DataType = DbType.DateTime
			_ModifiedOn.MaxLength = 0
			_ModifiedOn.AutoIncrement = False
			_ModifiedOn.IsNullable = True
			_ModifiedOn.IsPrimaryKey = False
			_ModifiedOn.IsForeignKey = False
			_ModifiedOn.IsReadOnly = False
			schema.Columns.Add(_ModifiedOn)
			
			_ModifiedBy = new TableSchema.TableColumn(schema)
			_ModifiedBy.ColumnName = "ModifiedBy"
			_ModifiedBy.DataType = DbType.AnsiString
			_ModifiedBy.MaxLength = 50
			_ModifiedBy.AutoIncrement = False
			_ModifiedBy.IsNullable = True
			_ModifiedBy.IsPrimaryKey = False
			_ModifiedBy.IsForeignKey = False
			_ModifiedBy.IsReadOnly = False
			schema.Columns.Add(_ModifiedBy)
			
			
			' Once BaseSchema is assigned, Schema returns this object from then on. Registering it
			' under the table name lets provider-level queries resolve the table.
			BaseSchema = schema
			'add this schema to the provider
			'so we can query it later
			DataService.Providers("SubSonicProviderIdentificacao").AddSchema("D_EquivEscalaoSIGE3Escaloes",schema)
		End If
	End Sub
	''' <summary>
	''' Reading Schema builds the table definition if needed, so a query can be created before any
	''' record exists.
	''' </summary>
	Public Shared Function CreateQuery() As Query
		Return New Query(Schema)
	End Function
	#Region "Props"
			
		<XmlAttribute("Pk_EquivEscalaoSIGE3Escaloes")>
		Public Property Pk_EquivEscalaoSIGE3Escaloes As Integer
			Get
				Return GetColumnValue(Of Integer)(Columns.Pk_EquivEscalaoSIGE3Escaloes)
			End Get
			Set(ByVal value As Integer)
				SetColumnValue(Columns.Pk_EquivEscalaoSIGE3Escaloes, value)
			End Set
		End Property
		  
		<XmlAttribute("Fk_EquivEscalaoSIGE3")>
		Public Property Fk_EquivEscalaoSIGE3 As Integer
			Get
				' A null FK_EquivEscalaoSIGE3 reads as 0; Fk_EquivEscalaoSIGE3HasValue tells null
				' apart from a stored 0.
				Dim temp = GetColumnValue(Of Int32?)(Columns.Fk_EquivEscalaoSIGE3)
				If Not temp.HasValue Then
					Return 0
				Else
					Return temp.Value
				End If
			End Get
			Set(ByVal value As Integer)
				SetColumnValue(Columns.Fk_EquivEscalaoSIGE3, value)
			End Set
		End Property
		  
		''' <summary>
		''' Exposes, and lets callers control, whether FK_EquivEscalaoSIGE3 is null, which the
		''' Integer property hides.
		''' </summary>
		<XmlIgnore()>
		Public Property Fk_EquivEscalaoSIGE3HasValue As Boolean
			Get
				If GetColumnValue(Of Int32?)(Columns.Fk_EquivEscalaoSIGE3) Is Nothing Then
					Return False
				Else
					Return True
				End If
			End Get
			Set
				Dim temp = GetColumnValue(Of Int32?)(Columns.Fk_EquivEscalaoSIGE3)
				' False stores null. True stores 0 only when the column is null, so an existing
				' value such as 7 stays 7 and a null becomes 0.
				If(value=False) Then 
					SetColumnValue(Columns.Fk_EquivEscalaoSIGE3, Nothing)
				ElseIf(value=True And NOT temp.HasValue) Then
					SetColumnValue(Columns.Fk_EquivEscalaoSIGE3, 0)
				End If
			End Set
		End Property
		
	
		<XmlAttribute("EscalaoInovar")>
		Public Property EscalaoInovar As String
			Get
				Return GetColumnValue(Of String)(Columns.EscalaoInovar)
			End Get
			Set(ByVal value As String)
				SetColumnValue(Columns.EscalaoInovar, value)
			End Set
		End Property
		  
		<XmlAttribute("IDEscalaoSIGE3")>
		Public Property IDEscalaoSIGE3 As Integer
			Get
				' Same null-to-0 reading as Fk_EquivEscalaoSIGE3, paired with
				' IDEscalaoSIGE3HasValue below.
				Dim temp = GetColumnValue(Of Int32?)(Columns.IDEscalaoSIGE3)
				If Not temp.HasValue Then
					Return 0
				Else
					Return temp.Value
				End If
			End Get
			Set(ByVal value As Integer)
				SetColumnValue(Columns.IDEscalaoSIGE3, value)
			End Set
		End Property
		  
		<XmlIgnore()>
		Public Property IDEscalaoSIGE3HasValue As Boolean
			Get
				If GetColumnValue(Of Int32?)(Columns.IDEscalaoSIGE3) Is Nothing Then
					Return False
				Else
					Return True
				End If
			End Get
			Set
				Dim temp = GetColumnValue(Of Int32?)(Columns.IDEscalaoSIGE3)
				If(value=False) Then 
					SetColumnValue(Columns.IDEscalaoSIGE3, Nothing)
				ElseIf(value=True And NOT temp.HasValue) Then
					SetColumnValue(Columns.IDEscalaoSIGE3, 0)
				End If
			End Set
		End Property
		
	
		<XmlAttribute("EscalaoSIGE3")>
		Public Property EscalaoSIGE3 As String
			Get
				Return GetColumnValue(Of String)(Columns.EscalaoSIGE3)
			End Get
			Set(ByVal value As String)
				SetColumnValue(Columns.EscalaoSIGE3, value)
			End Set
		End Property
		  
		<XmlAttribute("CreatedOn")>
		Public Property CreatedOn As DateTime
			Get
				' A null CreatedOn reads as 1 January 1900; CreatedOnHasValue distinguishes that
				' from a stored date.
				Dim temp = GetColumnValue(Of DateTime?)(Columns.CreatedOn)
				If Not temp.HasValue Then
					Return New DateTime(1900, 1, 1)
				Else
					Return temp.Value
				End If
			End Get
			Set(ByVal value As DateTime)
				SetColumnValue(Columns.CreatedOn, value)
			End Set
		End Property
		
		<XmlIgnore()>
		Public Property CreatedOnHasValue As Boolean
			Get
				If GetColumnValue(Of DateTime?)(Columns.CreatedOn) Is Nothing Then
					Return False
				Else
					Return True
				End If
			End Get
			Set
				' Setting True on a null column writes 1 January 1900, the same date the getter
				' substitutes. The getter's result stays the same while the column stops being
				' null.
				Dim temp = GetColumnValue(Of DateTime?)(Columns.CreatedOn)
				If(value=False) Then 
					SetColumnValue(Columns.CreatedOn, Nothing)
				ElseIf(value=True And NOT temp.HasValue) Then
					SetColumnValue(Columns.CreatedOn, New DateTime(1900, 1, 1))
				End If
			End Set
		End Property
		 
		<XmlAttribute("CreatedBy")>
		Public Property CreatedBy As String
			Get
				Return GetColumnValue(Of String)(Columns.CreatedBy)
			End Get
			Set(ByVal value As String)
				SetColumnValue(Columns.CreatedBy, value)
			End Set
		End Property
		  
		<XmlAttribute("ModifiedOn")>
		Public Property ModifiedOn As DateTime
			Get
				Dim temp = GetColumnValue(Of DateTime?)(Columns.ModifiedOn)
				If Not temp.HasValue Then
					Return New DateTime(1900, 1, 1)
				Else
					Return temp.Value
				End If
			End Get
			Set(ByVal value As DateTime)
				SetColumnValue(Columns.ModifiedOn, value)
			End Set
		End Property
		
		<XmlIgnore()>
		Public Property ModifiedOnHasValue As Boolean
			Get
				If GetColumnValue(Of DateTime?)(Columns.ModifiedOn) Is Nothing Then
					Return False
				Else
					Return True
				End If
			End Get
			Set
				' Mirrors CreatedOnHasValue for ModifiedOn: False nulls the column, and True fills
				' a null with 1 January 1900 but leaves an existing date alone.
				Dim temp = GetColumnValue(Of DateTime?)(Columns.ModifiedOn)
				If(value=False) Then 
					SetColumnValue(Columns.ModifiedOn, Nothing)
				ElseIf(value=True And NOT temp.HasValue) Then
					SetColumnValue(Columns.ModifiedOn, New DateTime(1900, 1, 1))
				End If
			End Set
		End Property
		 
		<XmlAttribute("ModifiedBy")>
		Public Property ModifiedBy As String
			Get
				Return GetColumnValue(Of String)(Columns.ModifiedBy)
			End Get
			Set(ByVal value As String)
				SetColumnValue(Columns.ModifiedBy, value)
			End Set
		End Property
		
	#End Region
		#Region "Columns Struct"
		''' <summary>
		''' These strings spell the ColumnName values registered in GetTableSchema, for example
		''' PK_EquivEscalaoSIGE3Escaloes for the Pk_EquivEscalaoSIGE3Escaloes property, and every
		''' property reads and writes through them.
		''' </summary>
		Public Structure Columns
				Public Shared Pk_EquivEscalaoSIGE3Escaloes As String = "PK_EquivEscalaoSIGE3Escaloes"
				Public Shared Fk_EquivEscalaoSIGE3 As String = "FK_EquivEscalaoSIGE3"
				Public Shared EscalaoInovar As String = "EscalaoInovar"
				Public Shared IDEscalaoSIGE3 As String = "IDEscalaoSIGE3"
				Public Shared EscalaoSIGE3 As String = "EscalaoSIGE3"
				Public Shared CreatedOn As String = "CreatedOn"
				Public Shared CreatedBy As String = "CreatedBy"
				Public Shared ModifiedOn As String = "ModifiedOn"
				Public Shared ModifiedBy As String = "ModifiedBy"
			Dim x As Integer
		End Structure
		#End Region		
#Region "Shared Methods"
	#Region "insert"
	''' <summary>
	''' Every column except the key comes from the arguments, and the key is left for the database.
	''' The Integer arguments cannot carry null, so FK_EquivEscalaoSIGE3 and IDEscalaoSIGE3 are
	''' always written as values, 0 included.
	''' </summary>
	Public Shared Sub Insert(varFk_EquivEscalaoSIGE3 As Integer,varEscalaoInovar As String,varIDEscalaoSIGE3 As Integer,varEscalaoSIGE3 As String,varCreatedOn As DateTime,varCreatedBy As String,varModifiedOn As DateTime,varModifiedBy As String)
		Dim item As New EquivEscalaoSIGE3Escalo
		
		item.Fk_EquivEscalaoSIGE3 = varFk_EquivEscalaoSIGE3
		
		item.EscalaoInovar = varEscalaoInovar
		
		item.IDEscalaoSIGE3 = varIDEscalaoSIGE3
		
		item.EscalaoSIGE3 = varEscalaoSIGE3
		
		item.CreatedOn = varCreatedOn
		
		item.CreatedBy = varCreatedBy
		
		item.ModifiedOn = varModifiedOn
		
		item.ModifiedBy = varModifiedBy
		
		' The user name for Save comes from the thread principal outside a web request and from
		' the request user inside one.
		If System.Web.HttpContext.Current Is Nothing Then
			item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
		Else
			item.Save(System.Web.HttpContext.Current.User.Identity.Name)
		End If
	End Sub
	#End Region	
	#Region "Update PK Collection"
	''' <summary>
	''' Builds a fresh record and reads nothing from the existing row first, so each column value
	''' written comes from the arguments; to keep the stored creation values, callers must pass
	''' them.
	''' </summary>
	Public Shared Sub Update(varPk_EquivEscalaoSIGE3Escaloes As Integer,varFk_EquivEscalaoSIGE3 As Integer,varEscalaoInovar As String,varIDEscalaoSIGE3 As Integer,varEscalaoSIGE3 As String,varCreatedOn As DateTime,varCreatedBy As String,varModifiedOn As DateTime,varModifiedBy As String)
		Dim item As New EquivEscalaoSIGE3Escalo
		
		item.Pk_EquivEscalaoSIGE3Escaloes = varPk_EquivEscalaoSIGE3Escaloes
		
		item.Fk_EquivEscalaoSIGE3 = varFk_EquivEscalaoSIGE3
		
		item.EscalaoInovar = varEscalaoInovar
		
		item.IDEscalaoSIGE3 = varIDEscalaoSIGE3
		
		item.EscalaoSIGE3 = varEscalaoSIGE3
		
		item.CreatedOn = varCreatedOn
		
		item.CreatedBy = varCreatedBy
		
		item.ModifiedOn = varModifiedOn
		
		item.ModifiedBy = varModifiedBy
		
		' Clearing IsNew after the properties are set makes Save update the row matching
		' Pk_EquivEscalaoSIGE3Escaloes. Without this line, Save would treat the record as new and
		' insert it.
		item.IsNew = False
		
		If System.Web.HttpContext.Current Is Nothing Then
			item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
		Else
			item.Save(System.Web.HttpContext.Current.User.Identity.Name)
		End If
	End Sub
	#End Region
#End Region
#Region "Typed Columns"
		''' <summary>
		''' These indexes follow the Add order in GetTableSchema. EscalaoInovarColumn at index 2 is
		''' the third Add, so inserting or reordering an Add shifts every index after it.
		''' </summary>
		Public Shared ReadOnly Property Pk_EquivEscalaoSIGE3EscaloesColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(0)
			End Get
		End Property
		
		Public Shared ReadOnly Property Fk_EquivEscalaoSIGE3Column() As TableSchema.TableColumn
			Get
				Return Schema.Columns(1)
			End Get
		End Property
		
		Public Shared ReadOnly Property EscalaoInovarColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(2)
			End Get
		End Property
		
		Public Shared ReadOnly Property IDEscalaoSIGE3Column() As TableSchema.TableColumn
			Get
				Return Schema.Columns(3)
			End Get
		End Property
		
		Public Shared ReadOnly Property EscalaoSIGE3Column() As TableSchema.TableColumn
			Get
				Return Schema.Columns(4)
			End Get
		End Property
		
		Public Shared ReadOnly Property CreatedOnColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(5)
			End Get
		End Property
		
		Public Shared ReadOnly Property CreatedByColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(6)
			End Get
		End Property
		
		Public Shared ReadOnly Property ModifiedOnColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(7)
			End Get
		End Property
		
		Public Shared ReadOnly Property ModifiedByColumn() As TableSchema.TableColumn
			Get
				' Index 8 is the ninth and last Add, ModifiedBy; a column appended to the schema
				' would sit at index 9.
				Return Schema.Columns(8)
			End Get
		End Property
#End Region
	End Class
#End Region

#Region "EquivEscalaoSIGE3EscalaoCollection Class"
	<Serializable>
	Partial Public Class EquivEscalaoSIGE3EscalaoCollection
		Inherits ActiveList(Of EquivEscalaoSIGE3Escalo, EquivEscalaoSIGE3EscalaoCollection)
		
	End Class
#End Region
#End Region
End Namespace
