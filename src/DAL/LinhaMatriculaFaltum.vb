' Maps rows of the M_LinhaMatriculaFalta table onto a SubSonic ActiveRecord. Each row holds a
' database-generated integer key, a nullable integer FK_LinhaMatricula and a nullable DataFalta
' date. Every constructor first calls SetSQLProps, which builds the column schema once and
' registers it with the SubSonicProviderTelsaTra provider so that queries and the typed column
' accessors can find it. Properties read and write values through the base class using the name
' strings in the Columns structure. The shared Insert and Update helpers build a record and save
' it under the current user's name.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Web
Imports System.Xml.Serialization
Imports SubSonic
Imports SubSonic.Utilities

Namespace DAL
	''' <summary>
	''' This is an ActiveRecord class which wraps the M_LinhaMatriculaFalta table.
	''' </summary>
	<Serializable()> _
	Public Class LinhaMatriculaFaltum
		Inherits ActiveRecord(Of LinhaMatriculaFaltum)
#Region ".ctors and Default Settings"
		Public Sub New()
			SetSQLProps()
			InitSetDefaults()
			' MarkNew flags the record so that a later Save inserts it rather than updating it.
			MarkNew()
		End Sub

		''' <summary>
		''' When useDatabaseDefaults is True, ForceDefaults supplies the initial values; when it is
		''' False, no default routine runs at all.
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
			' The record is filled from the row whose primary key equals keyID, and it is not
			' marked new.
			LoadByKey(keyID)
		End Sub

		Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
			SetSQLProps()
			InitSetDefaults()
			LoadByParam(columnName,columnValue)
		End Sub

		Protected Shared Sub SetSQLProps()
			GetTableSchema()
		End Sub
#End Region

#Region "Schema and Query Accessor"
		Public Shared ReadOnly Property Schema() As TableSchema.Table
			Get
				' Schema can be read before any instance exists, so it builds the schema on
				' demand.
				If BaseSchema Is Nothing Then
					SetSQLProps()
				End If
				Return BaseSchema
			End Get
		End Property

		Private Shared Sub GetTableSchema()
			' Once the schema is initialized, the build is skipped, so repeated construction
			' reuses the same column set.
			If Not IsSchemaInitialized Then
				'Schema declaration
				Dim schema As TableSchema.Table = New TableSchema.Table("M_LinhaMatriculaFalta", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
				schema.Columns = New TableSchema.TableColumnCollection()
				schema.SchemaName = "dbo"
				'columns
				Dim colvarPkLinhaMatriculaFalta As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
				colvarPkLinhaMatriculaFalta.ColumnName = "PK_LinhaMatriculaFalta"
				colvarPkLinhaMatriculaFalta.DataType = DbType.Int32
				colvarPkLinhaMatriculaFalta.MaxLength = 0
				' The database generates this key on insert, which is why Insert never assigns it.
				colvarPkLinhaMatriculaFalta.AutoIncrement = True
				colvarPkLinhaMatriculaFalta.IsNullable = False
				colvarPkLinhaMatriculaFalta.IsPrimaryKey = True
				colvarPkLinhaMatriculaFalta.IsForeignKey = False
				colvarPkLinhaMatriculaFalta.IsReadOnly = False
				schema.Columns.Add(colvarPkLinhaMatriculaFalta)

				Dim colvarFkLinhaMatricula As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
				colvarFkLinhaMatricula.ColumnName = "FK_LinhaMatricula"
				colvarFkLinhaMatricula.DataType = DbType.Int32
				colvarFkLinhaMatricula.MaxLength = 0
				colvarFkLinhaMatricula.AutoIncrement = False
				colvarFkLinhaMatricula.IsNullable = True
				colvarFkLinhaMatricula.IsPrimaryKey = False
				colvarFkLinhaMatricula.IsForeignKey = False
				colvarFkLinhaMatricula.IsReadOnly = False
				schema.Columns.Add(colvarFkLinhaMatricula)

				Dim colvarDataFalta As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
				colvarDataFalta.ColumnName = "DataFalta"
				colvarDataFalta.DataType = DbType.DateTime
				colvarDataFalta.MaxLength = 0
				colvarDataFalta.AutoIncrement = False
				colvarDataFalta.IsNullable = True
				colvarDataFalta.IsPrimaryKey = False
				colvarDataFalta.IsForeignKey = False
				colvarDataFalta.IsReadOnly = False
				schema.Columns.Add(colvarDataFalta)

				' Columns were added in a fixed order (key, FK_LinhaMatricula, DataFalta), and the
				' typed column properties below read them by index 0, 1 and 2, so reordering these
				' blocks would break them.
				BaseSchema = schema
				'add this schema to the provider
				'so we can query it later
				DataService.Providers("SubSonicProviderTelsaTra").AddSchema("M_LinhaMatriculaFalta",schema)
			End If
		End Sub
#End Region

#Region "Query Accessor"
		Public Shared Function CreateQuery() As Query
			Return New Query(Schema)
		End Function
#End Region

#Region "Props"
		<XmlAttribute("Pk_LinhaMatriculaFalta")> _
		Public Property Pk_LinhaMatriculaFalta() As Integer
			Get
				Return GetColumnValue(Of Integer)(Columns.Pk_LinhaMatriculaFalta)
			End Get
			Set(ByVal value As Integer)
				SetColumnValue(Columns.Pk_LinhaMatriculaFalta, value)
			End Set
		End Property

		<XmlAttribute("Fk_LinhaMatricula")> _
		Public Property Fk_LinhaMatricula() As Integer
			Get
				' A NULL column reads as 0, which cannot be told apart from a stored 0;
				' Fk_LinhaMatriculaHasValue makes that distinction.
				Dim c As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_LinhaMatricula)
				If Not c.HasValue Then
					Return 0
				Else
					Return c.Value
				End If
			End Get
			Set(ByVal value As Integer)
				SetColumnValue(Columns.Fk_LinhaMatricula, value)
			End Set
		End Property

  <XmlIgnore()> _
		Public Property Fk_LinhaMatriculaHasValue() As Boolean
    Get
      Return Not GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_LinhaMatricula) Is Nothing
    End Get
    Set(ByVal value As Boolean)
  ' Setting False writes NULL. Setting True only fills a NULL column with 0 and leaves an existing
  ' value unchanged, so True on a row holding 5 keeps 5.
  If Not value Then
    SetColumnValue(Columns.Fk_LinhaMatricula, Nothing)
	 Else
 if value and GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_LinhaMatricula) Is Nothing then
   SetColumnValue(Columns.Fk_LinhaMatricula, 0)
end if
  End If
    End Set
  End Property
		<XmlAttribute("DataFalta")> _
		Public Property DataFalta() As DateTime
			Get
				Dim c As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.DataFalta)
				If Not c.HasValue Then
					' A NULL DataFalta reads as the 1900-01-01 sentinel; DataFaltaHasValue tells a
					' real value from NULL.
					Return New DateTime(1900, 1, 1)
				Else
					Return c.Value
				End If
			End Get
			Set(ByVal value As DateTime)
				SetColumnValue(Columns.DataFalta, value)
			End Set
		End Property

  <XmlIgnore()> _
		Public Property DataFaltaHasValue() As Boolean
    Get
      Return Not GetColumnValue(Of Nullable(Of DateTime))(Columns.DataFalta) Is Nothing
    End Get
    Set(ByVal value As Boolean)
  If Not value Then
    SetColumnValue(Columns.DataFalta, Nothing)
	 Else
 ' True replaces only a NULL with the same 1900 sentinel the getter returns, so an existing date
 ' survives.
 if value and GetColumnValue(Of Nullable(Of DateTime))(Columns.DataFalta) Is Nothing then
   SetColumnValue(Columns.DataFalta, New DateTime(1900, 1, 1))
end if
  End If
    End Set
  End Property
#End Region

#Region "Ancestor Linq"
#End Region

#Region "Inner Joins"
#End Region

#Region "Typed Columns"
		Public Shared ReadOnly Property Pk_LinhaMatriculaFaltaColumn() As TableSchema.TableColumn
			Get
				' These indices depend on the order in which GetTableSchema added the columns.
				Return Schema.Columns(0)
			End Get
		End Property

		Public Shared ReadOnly Property Fk_LinhaMatriculaColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(1)
			End Get
		End Property

		Public Shared ReadOnly Property DataFaltaColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(2)
			End Get
		End Property
#End Region

#Region "IActiveRecord"

#Region "Shared Methods"
#End Region

#Region "Save, Insert, Update & Delete"
		''' <summary>
		''' Both values are always written, so this helper cannot leave either nullable column NULL.
		''' Inside a web request, the save is attributed to the HTTP user; otherwise it goes to the
		''' thread's principal.
		''' </summary>
		Public Shared Sub Insert(ByVal varFk_LinhaMatricula As Integer, ByVal varDataFalta As DateTime)
			Dim item As New LinhaMatriculaFaltum()
			item.Fk_LinhaMatricula = varFk_LinhaMatricula
			item.DataFalta = varDataFalta
			If HttpContext.Current IsNot Nothing Then
				item.Save(HttpContext.Current.User.Identity.Name)
			Else
				item.Save(Threading.Thread.CurrentPrincipal.Identity.Name)
			End If
		End Sub

		Public Shared Sub Update(ByVal varPk_LinhaMatriculaFalta As Integer, ByVal varFk_LinhaMatricula As Integer, ByVal varDataFalta As DateTime)
			Dim item As New LinhaMatriculaFaltum()
			item.Pk_LinhaMatriculaFalta = varPk_LinhaMatriculaFalta
			item.Fk_LinhaMatricula = varFk_LinhaMatricula
			item.DataFalta = varDataFalta
			' IsNew = False makes Save issue an update of the row keyed by
			' varPk_LinhaMatriculaFalta, overwriting both other columns with the given values.
			item.IsNew = False
			If HttpContext.Current IsNot Nothing Then
				item.Save(HttpContext.Current.User.Identity.Name)
			Else
				item.Save(Threading.Thread.CurrentPrincipal.Identity.Name)
			End If
		End Sub
#End Region

#End Region

#Region "Columns Struct"
		''' <summary>
		''' These strings are the keys passed to GetColumnValue and SetColumnValue, and they must
		''' match the ColumnName values set in GetTableSchema.
		''' </summary>
		Public Structure Columns
			Dim x As Integer
			Public Shared Pk_LinhaMatriculaFalta As String = "PK_LinhaMatriculaFalta"
			Public Shared Fk_LinhaMatricula As String = "FK_LinhaMatricula"
			Public Shared DataFalta As String = "DataFalta"

		End Structure

#End Region


	End Class

End Namespace
