' Maps dbo.D_TipologiaEscolaMISI onto a SubSonic active record holding a key, a numeric code, a
' description and four columns for creation and modification time and user. SetSQLProps builds the
' seven-column definition once, and every constructor runs it before applying defaults or loading
' a row. Typed properties go through the names in Columns, turning a null integer into 0 and a
' null date into a fixed early date. Matching HasValue properties tell a stored value from null.
' The shared Insert and Update methods build a fresh record from their arguments, including the
' creation and modification columns, and save it under the current user's name.
Option Strict On
Option Explicit On

Imports System
Imports System.Xml.Serialization
Imports SubSonic
Imports SubSonic.Utilities

Namespace DAL

	''' <summary>
	''' Active record for the dbo.D_TipologiaEscolaMISI table. Every constructor and the Schema
	''' property first make sure its schema is registered with the SubSonicProviderTelsaTra
	''' provider.
	''' </summary>
	<Serializable()> _
	Public Class TipologiaEscolaMISI
		Inherits ActiveRecord(Of TipologiaEscolaMISI)
#Region ".ctors and Default Settings"

		''' <summary>
		''' Applies the schema defaults and marks the record new, so a later Save inserts it.
		''' </summary>
		Public Sub New()
			SetSQLProps()
			InitSetDefaults()
			MarkNew()
		End Sub


		''' <summary>
		''' Skips SetDefaults; True forces the database defaults, and False leaves every column
		''' unset.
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
		''' Loads the row whose PK_TipologiaEscolaMISI equals keyID, once the schema has been built.
		''' </summary>
		Public Sub New(ByVal keyID As Object)
			SetSQLProps()
			InitSetDefaults()
			LoadByKey(keyID)
		End Sub

		''' <summary>
		''' Loads by one column's value; using a Columns constant for columnName keeps it matching
		''' the schema.
		''' </summary>
		Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
			SetSQLProps()
			InitSetDefaults()
			LoadByParam(columnName, columnValue)
		End Sub

		''' <summary>
		''' Shared so the Schema getter can build the definition without an instance.
		''' </summary>
		Protected Shared Sub SetSQLProps()
			GetTableSchema()
		End Sub

#End Region

#Region "Schema and Query Accessor"

		Public Shared ReadOnly Property Schema() As TableSchema.Table
			Get
				' Building on demand lets CreateQuery and the typed column accessors work before
				' any record exists.
				If BaseSchema Is Nothing Then
					SetSQLProps()
				End If
				Return BaseSchema
			End Get
		End Property

		Private Shared Sub GetTableSchema()
			' Guarded so the table is defined and registered with the provider only once; repeat
			' calls return at once.
			If (Not IsSchemaInitialized) Then
				'Schema declaration
				Dim schemaTable As TableSchema.Table = New TableSchema.Table("D_TipologiaEscolaMISI", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
				schemaTable.Columns = New TableSchema.TableColumnCollection()
				schemaTable.SchemaName = "dbo"
				'columns

				Dim colvarPk_TipologiaEscolaMISI As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
				colvarPk_TipologiaEscolaMISI.ColumnName = "PK_TipologiaEscolaMISI"
				colvarPk_TipologiaEscolaMISI.DataType = DbType.Int32
				colvarPk_TipologiaEscolaMISI.MaxLength = 0
				' The key is auto-increment, which is why Insert has no key parameter.
				colvarPk_TipologiaEscolaMISI.AutoIncrement = True
				colvarPk_TipologiaEscolaMISI.IsNullable = False
				colvarPk_TipologiaEscolaMISI.IsPrimaryKey = True
				colvarPk_TipologiaEscolaMISI.IsForeignKey = False
				colvarPk_TipologiaEscolaMISI.IsReadOnly = False

				' Columns go in at positions 0 to 6, the indexes the typed column accessors use;
				' any reorder here must be matched there.
				schemaTable.Columns.Add(colvarPk_TipologiaEscolaMISI)

				Dim colvarCodigoMISI As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
				colvarCodigoMISI.ColumnName = "CodigoMISI"
				colvarCodigoMISI.DataType = DbType.Int32
				colvarCodigoMISI.MaxLength = 0
				colvarCodigoMISI.AutoIncrement = False
				colvarCodigoMISI.IsNullable = True
				colvarCodigoMISI.IsPrimaryKey = False
				colvarCodigoMISI.IsForeignKey = False
				colvarCodigoMISI.IsReadOnly = False

				schemaTable.Columns.Add(colvarCodigoMISI)

				Dim colvarDescricao As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
				colvarDescricao.ColumnName = "Descricao"
				colvarDescricao.DataType = DbType.AnsiString
				colvarDescricao.MaxLength = 255
				colvarDescricao.AutoIncrement = False
				colvarDescricao.IsNullable = True
				colvarDescricao.IsPrimaryKey = False
				colvarDescricao.IsForeignKey = False
				colvarDescricao.IsReadOnly = False

				schemaTable.Columns.Add(colvarDescricao)

				Dim colvarCreatedOn As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
				colvarCreatedOn.ColumnName = "CreatedOn"
				' CreatedOn and ModifiedOn are DateTime columns that allow null, which the getters
				' below map to a fixed date.
				colvarCreatedOn.DataType = DbType.DateTime
				colvarCreatedOn.MaxLength = 0
				colvarCreatedOn.AutoIncrement = False
				colvarCreatedOn.IsNullable = True
				colvarCreatedOn.IsPrimaryKey = False
				colvarCreatedOn.IsForeignKey = False
				colvarCreatedOn.IsReadOnly = False

				schemaTable.Columns.Add(colvarCreatedOn)

				Dim colvarCreatedBy As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
				colvarCreatedBy.ColumnName = "CreatedBy"
				' CreatedBy and ModifiedBy are non-Unicode strings of at most 50 characters.
				colvarCreatedBy.DataType = DbType.AnsiString
				colvarCreatedBy.MaxLength = 50
				colvarCreatedBy.AutoIncrement = False
				colvarCreatedBy.IsNullable = True
				colvarCreatedBy.IsPrimaryKey = False
				colvarCreatedBy.IsForeignKey = False
				colvarCreatedBy.IsReadOnly = False

				schemaTable.Columns.Add(colvarCreatedBy)

				Dim colvarModifiedOn As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
				colvarModifiedOn.ColumnName = "ModifiedOn"
				colvarModifiedOn.DataType = DbType.DateTime
				colvarModifiedOn.MaxLength = 0
				colvarModifiedOn.AutoIncrement = False
				colvarModifiedOn.IsNullable = True
				colvarModifiedOn.IsPrimaryKey = False
				colvarModifiedOn.IsForeignKey = False
				colvarModifiedOn.IsReadOnly = False

				schemaTable.Columns.Add(colvarModifiedOn)

				Dim colvarModifiedBy As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
				colvarModifiedBy.ColumnName = "ModifiedBy"
				colvarModifiedBy.DataType = DbType.AnsiString
				colvarModifiedBy.MaxLength = 50
				colvarModifiedBy.AutoIncrement = False
				colvarModifiedBy.IsNullable = True
				colvarModifiedBy.IsPrimaryKey = False
				colvarModifiedBy.IsForeignKey = False
				colvarModifiedBy.IsReadOnly = False

				schemaTable.Columns.Add(colvarModifiedBy)

				' From here on the Schema getter returns this table without rebuilding.
				BaseSchema = schemaTable
				'add this schema to the provider
				'so we can query it later
				DataService.Providers("SubSonicProviderTelsaTra").AddSchema("D_TipologiaEscolaMISI", schemaTable)
			End If
		End Sub


		''' <summary>
		''' Starts a query against D_TipologiaEscolaMISI, building the schema first if needed.
		''' </summary>
		Public Shared Function CreateQuery() As Query
			Return New Query(Schema)
		End Function

#End Region

#Region "Props"

		<XmlAttribute("Pk_TipologiaEscolaMISI")> _
		Public Property Pk_TipologiaEscolaMISI() As Integer
			Get
				Return GetColumnValue(Of Integer)(Columns.Pk_TipologiaEscolaMISI)
			End Get
			Set(ByVal value As Integer)
				SetColumnValue(Columns.Pk_TipologiaEscolaMISI, value)
			End Set
		End Property

		<XmlAttribute("CodigoMISI")> _
		Public Property CodigoMISI() As Integer
			Get
				' A null CodigoMISI reads as 0, so a stored 0 and no value look the same here;
				' CodigoMISIHasValue separates them.
				Dim columnValue As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.CodigoMISI)
				If Not columnValue.HasValue Then
					Return 0
				Else
					Return columnValue.Value
				End If
			End Get
			Set(ByVal value As Integer)
				SetColumnValue(Columns.CodigoMISI, value)
			End Set
		End Property

		<XmlIgnore()> _
		Public Property CodigoMISIHasValue() As Boolean
			Get
				Return Not Me.GetColumnValue(Of Nullable(Of Integer))(Columns.CodigoMISI) Is Nothing
			End Get
			Set(ByVal value As Boolean)
				' False sets the column to null, while True writes 0 only when it is null. For
				' example, a null code set to True becomes 0, and a code of 12 set to True stays
				' 12.
				Dim current As Nullable(Of Integer) = Me.GetColumnValue(Of Nullable(Of Integer))(Columns.CodigoMISI)
				If Not value Then
					SetColumnValue(Columns.CodigoMISI, Nothing)
				ElseIf value And Not current.HasValue Then
					SetColumnValue(Columns.CodigoMISI, 0)
				End If
			End Set
		End Property

		<XmlAttribute("Descricao")> _
		Public Property Descricao() As String
			Get
				Return GetColumnValue(Of String)(Columns.Descricao)
			End Get
			Set(ByVal value As String)
				SetColumnValue(Columns.Descricao, value)
			End Set
		End Property

		<XmlAttribute("CreatedOn")> _
		Public Property CreatedOn() As DateTime
			Get
				' A null CreatedOn reads as the fixed date built here, which the getter cannot
				' tell apart from that date actually stored; CreatedOnHasValue can.
				Dim columnValue As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn)
				If Not columnValue.HasValue Then
					Return New DateTime(1900, 1, 1)
				Else
					Return columnValue.Value
				End If
			End Get
			Set(ByVal value As DateTime)
				SetColumnValue(Columns.CreatedOn, value)
			End Set
		End Property

		<XmlIgnore()> _
		Public Property CreatedOnHasValue() As Boolean
			Get
				Return Not Me.GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn) Is Nothing
			End Get
			Set(ByVal value As Boolean)
				' True fills the same fixed date the getter returns, and only over a null; an
				' existing date is kept.
				Dim current As Nullable(Of DateTime) = Me.GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn)
				If Not value Then
					SetColumnValue(Columns.CreatedOn, Nothing)
				ElseIf value And Not current.HasValue Then
					SetColumnValue(Columns.CreatedOn, New DateTime(1900, 1, 1))
				End If
			End Set
		End Property

		<XmlAttribute("CreatedBy")> _
		Public Property CreatedBy() As String
			Get
				Return GetColumnValue(Of String)(Columns.CreatedBy)
			End Get
			Set(ByVal value As String)
				SetColumnValue(Columns.CreatedBy, value)
			End Set
		End Property

		<XmlAttribute("ModifiedOn")> _
		Public Property ModifiedOn() As DateTime
			Get
				' Same null rule as CreatedOn.
				Dim columnValue As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn)
				If Not columnValue.HasValue Then
					Return New DateTime(1900, 1, 1)
				Else
					Return columnValue.Value
				End If
			End Get
			Set(ByVal value As DateTime)
				SetColumnValue(Columns.ModifiedOn, value)
			End Set
		End Property

		<XmlIgnore()> _
		Public Property ModifiedOnHasValue() As Boolean
			Get
				Return Not Me.GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn) Is Nothing
			End Get
			Set(ByVal value As Boolean)
				' Same rules as CreatedOnHasValue, applied to ModifiedOn.
				Dim current As Nullable(Of DateTime) = Me.GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn)
				If Not value Then
					SetColumnValue(Columns.ModifiedOn, Nothing)
				ElseIf value And Not current.HasValue Then
					SetColumnValue(Columns.ModifiedOn, New DateTime(1900, 1, 1))
				End If
			End Set
		End Property

		<XmlAttribute("ModifiedBy")> _
		Public Property ModifiedBy() As String
			Get
				Return GetColumnValue(Of String)(Columns.ModifiedBy)
			End Get
			Set(ByVal value As String)
				SetColumnValue(Columns.ModifiedBy, value)
			End Set
		End Property

#End Region

		'no foreign key tables defined (0)

		'no ManyToMany tables defined (0)

#Region "ObjectDataSource support"


		''' <summary>
		''' Inserts a record, can be used with the Object Data Source
		''' </summary>
		Public Shared Sub Insert(ByVal varCodigoMISI As Integer, ByVal varDescricao As String, ByVal varCreatedOn As DateTime, ByVal varCreatedBy As String, ByVal varModifiedOn As DateTime, ByVal varModifiedBy As String)
			' A new record, so Save inserts; the caller supplies the creation and modification
			' values instead of the record deriving them.
			Dim item As TipologiaEscolaMISI = New TipologiaEscolaMISI()

			item.CodigoMISI = varCodigoMISI

			item.Descricao = varDescricao

			' Assigning a DateTime means these columns are never left null by Insert, even when
			' the caller passes DateTime's default value.
			item.CreatedOn = varCreatedOn

			item.CreatedBy = varCreatedBy

			item.ModifiedOn = varModifiedOn

			item.ModifiedBy = varModifiedBy

			' The user name comes from the web request when one exists, otherwise from the
			' thread's principal.
			If System.Web.HttpContext.Current IsNot Nothing Then
				item.Save(System.Web.HttpContext.Current.User.Identity.Name)
			Else
				item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
			End If
		End Sub

		''' <summary>
		''' Updates a record, can be used with the Object Data Source
		''' </summary>
		Public Shared Sub Update(ByVal varPk_TipologiaEscolaMISI As Integer, ByVal varCodigoMISI As Integer, ByVal varDescricao As String, ByVal varCreatedOn As DateTime, ByVal varCreatedBy As String, ByVal varModifiedOn As DateTime, ByVal varModifiedBy As String)
			' A blank record is filled from the arguments without reading the stored row, so the
			' caller supplies every column, including the creation values.
			Dim item As TipologiaEscolaMISI = New TipologiaEscolaMISI()

			item.Pk_TipologiaEscolaMISI = varPk_TipologiaEscolaMISI

			item.CodigoMISI = varCodigoMISI

			item.Descricao = varDescricao

			item.CreatedOn = varCreatedOn

			item.CreatedBy = varCreatedBy

			item.ModifiedOn = varModifiedOn

			item.ModifiedBy = varModifiedBy

			' With IsNew cleared, Save updates the row keyed by varPk_TipologiaEscolaMISI rather
			' than inserting.
			item.IsNew = False

			If System.Web.HttpContext.Current IsNot Nothing Then
				item.Save(System.Web.HttpContext.Current.User.Identity.Name)
			Else
				item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
			End If
		End Sub

#End Region


#Region "Typed Columns"

		Public Shared ReadOnly Property Pk_TipologiaEscolaMISIColumn() As TableSchema.TableColumn
			Get
				' Index 0 and the indexes 1 to 6 below rely on the Add order in GetTableSchema.
				Return Schema.Columns(0)
			End Get
		End Property

		Public Shared ReadOnly Property CodigoMISIColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(1)
			End Get
		End Property

		Public Shared ReadOnly Property DescricaoColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(2)
			End Get
		End Property

		Public Shared ReadOnly Property CreatedOnColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(3)
			End Get
		End Property

		Public Shared ReadOnly Property CreatedByColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(4)
			End Get
		End Property

		Public Shared ReadOnly Property ModifiedOnColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(5)
			End Get
		End Property

		Public Shared ReadOnly Property ModifiedByColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(6)
			End Get
		End Property

#End Region


#Region "Columns Struct"
		Public Structure Columns
			''' <summary>
			''' Present only because a Visual Basic structure must have an instance field; the
			''' shared names carry the column names used by the properties.
			''' </summary>
			Dim x As Integer
			Shared Pk_TipologiaEscolaMISI As String = "PK_TipologiaEscolaMISI"
			Shared CodigoMISI As String = "CodigoMISI"
			Shared Descricao As String = "Descricao"
			Shared CreatedOn As String = "CreatedOn"
			Shared CreatedBy As String = "CreatedBy"
			Shared ModifiedOn As String = "ModifiedOn"
			Shared ModifiedBy As String = "ModifiedBy"
		End Structure
#End Region

	End Class

End Namespace
