' Wraps the D_LicencaWeb table as a SubSonic ActiveRecord, with typed properties that read and
' write column values through GetColumnValue and SetColumnValue. Every constructor calls
' SetSQLProps first, so the shared schema exists before defaults are applied or a row is loaded.
' The schema is built once, stored in BaseSchema and registered with the SubSonic provider, and
' the shared Schema property rebuilds it on demand. Each nullable int or date column has a
' companion HasValue property that tells a database null apart from the fallback value its getter
' returns. The shared Insert and Update methods fill an instance and save it under the current
' user's name.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports SubSonic
Imports SubSonic.Utilities
Imports System.Runtime.CompilerServices
Imports System.Xml.Serialization

Namespace DAL
#Region "LicencaWeb Class"
	''' <summary>
	''' This is  Active Record class which wraps the D_LicencaWeb table.
	''' </summary>
	<Serializable()> _
	Public Class LicencaWeb
		Inherits ActiveRecord(Of LicencaWeb)

		#Region ".ctors and Default Settings"

		''' <summary>
		''' Order matters: the schema is set up first, then SetDefaults runs, and MarkNew runs last
		''' so that a later Save inserts a row rather than updating one.
		''' </summary>
		Public Sub New()
			SetSQLProps()
			InitSetDefaults()
			MarkNew()
		End Sub

        ''' <summary>
        ''' Unlike the parameterless constructor, this overload never calls SetDefaults. With true,
        ''' ForceDefaults applies the column defaults; with false, values are left unset before
        ''' MarkNew.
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
		''' SetSQLProps runs before LoadByKey, so BaseSchema is populated by the time the key lookup
		''' needs it.
		''' </summary>
		Public Sub New(ByVal keyID As Object)
			SetSQLProps()
			InitSetDefaults()
			LoadByKey(keyID)
		End Sub

		''' <summary>
		''' Loads by an arbitrary column name and value rather than by the primary key.
		''' </summary>
		Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
			SetSQLProps()
			InitSetDefaults()
			LoadByParam(columnName,columnValue)
		End Sub

		#End Region

		#Region "Schema and Query Accessor"

		''' <summary>
		''' Runs on every construction, but the IsSchemaInitialized guard in GetTableSchema means
		''' only the first call builds anything.
		''' </summary>
		Protected Shared Sub SetSQLProps()
            GetTableSchema()
		End Sub

	'''<summary>
	'''Returns a none typed Table object
	'''</summary>
	Public Shared Shadows ReadOnly Property Schema() As TableSchema.Table
		Get
			' The schema is built lazily here, so shared members such as CreateQuery and the
			' *Column properties work even before any instance has been constructed.
			If BaseSchema Is Nothing Then
                SetSQLProps()
			End If
			Return BaseSchema
		End Get
	End Property

		''' <summary>
		''' Columns are added in a fixed order (0 to 6), and the *Column properties at the end of
		''' the class look them up by those positions.
		''' </summary>
		Private Shared Sub GetTableSchema()
			If Not IsSchemaInitialized Then
				'Schema declaration
				Dim schema As New TableSchema.Table("D_LicencaWeb",TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
				schema.Columns = New TableSchema.TableColumnCollection()
				schema.SchemaName = "dbo"
				'columns

				Dim colvarPkLicencaWeb As New TableSchema.TableColumn(schema)
				colvarPkLicencaWeb.ColumnName = "PK_LicencaWeb"
				colvarPkLicencaWeb.DataType = DbType.Int32
				colvarPkLicencaWeb.MaxLength = 0
				' The key is auto-incremented and non-nullable, so a value assigned to it on
				' insert is not what identifies the new row.
				colvarPkLicencaWeb.AutoIncrement = true
				colvarPkLicencaWeb.IsNullable = false
				colvarPkLicencaWeb.IsPrimaryKey = true
				colvarPkLicencaWeb.IsForeignKey = false
				colvarPkLicencaWeb.IsReadOnly = false
				schema.Columns.Add(colvarPkLicencaWeb)

				Dim colvarFkEscola As New TableSchema.TableColumn(schema)
				colvarFkEscola.ColumnName = "FK_Escola"
				colvarFkEscola.DataType = DbType.Int32
				colvarFkEscola.MaxLength = 0
				colvarFkEscola.AutoIncrement = false
				colvarFkEscola.IsNullable = true
				colvarFkEscola.IsPrimaryKey = false
				colvarFkEscola.IsForeignKey = false
				colvarFkEscola.IsReadOnly = false
				schema.Columns.Add(colvarFkEscola)

				Dim colvarLicenca As New TableSchema.TableColumn(schema)
				colvarLicenca.ColumnName = "Licenca"
				colvarLicenca.DataType = DbType.AnsiString
				' Integer.MaxValue is used as the length for the unbounded text column.
				colvarLicenca.MaxLength = Integer.MaxValue
				colvarLicenca.AutoIncrement = false
				colvarLicenca.IsNullable = true
				colvarLicenca.IsPrimaryKey = false
				colvarLicenca.IsForeignKey = false
				colvarLicenca.IsReadOnly = false
				schema.Columns.Add(colvarLicenca)

				Dim colvarCreatedOn As New TableSchema.TableColumn(schema)
				colvarCreatedOn.ColumnName = "CreatedOn"
				colvarCreatedOn.DataType = DbType.DateTime
				colvarCreatedOn.MaxLength = 0
				colvarCreatedOn.AutoIncrement = false
				colvarCreatedOn.IsNullable = true
				colvarCreatedOn.IsPrimaryKey = false
				colvarCreatedOn.IsForeignKey = false
				colvarCreatedOn.IsReadOnly = false
				schema.Columns.Add(colvarCreatedOn)

				Dim colvarCreatedBy As New TableSchema.TableColumn(schema)
				colvarCreatedBy.ColumnName = "CreatedBy"
				colvarCreatedBy.DataType = DbType.AnsiString
				' The audit user-name columns, CreatedBy here and ModifiedBy below, are limited to
				' 50 characters.
				colvarCreatedBy.MaxLength = 50
				colvarCreatedBy.AutoIncrement = false
				colvarCreatedBy.IsNullable = true
				colvarCreatedBy.IsPrimaryKey = false
				colvarCreatedBy.IsForeignKey = false
				colvarCreatedBy.IsReadOnly = false
				schema.Columns.Add(colvarCreatedBy)

				Dim colvarModifiedOn As New TableSchema.TableColumn(schema)
				colvarModifiedOn.ColumnName = "ModifiedOn"
				colvarModifiedOn.DataType = DbType.DateTime
				colvarModifiedOn.MaxLength = 0
				colvarModifiedOn.AutoIncrement = false
				colvarModifiedOn.IsNullable = true
				colvarModifiedOn.IsPrimaryKey = false
				colvarModifiedOn.IsForeignKey = false
				colvarModifiedOn.IsReadOnly = false
				schema.Columns.Add(colvarModifiedOn)

				Dim colvarModifiedBy As New TableSchema.TableColumn(schema)
				colvarModifiedBy.ColumnName = "ModifiedBy"
				colvarModifiedBy.DataType = DbType.AnsiString
				colvarModifiedBy.MaxLength = 50
				colvarModifiedBy.AutoIncrement = false
				colvarModifiedBy.IsNullable = true
				colvarModifiedBy.IsPrimaryKey = false
				colvarModifiedBy.IsForeignKey = false
				colvarModifiedBy.IsReadOnly = false
				schema.Columns.Add(colvarModifiedBy)

				' Setting BaseSchema is what makes the Schema property skip rebuilding.
				' Registering the schema under the table name lets the provider resolve later
				' queries against this table.
				BaseSchema = schema
				'add this schema to the provider
				'so we can query it later
                DataService.Providers("SubSonicProviderTelsaTra").AddSchema("D_LicencaWeb",schema)
			End If
		End Sub

		#End Region

		#Region "Query Accessor"
	    ''' <summary>
	    ''' Uses the shared Schema property, so the query can be created without an instance.
	    ''' </summary>
	    Public Shared Function CreateQuery() As Query
	        Return New Query(Schema)
	    End Function
		#End Region

		#Region "Properties"

		<XmlAttribute("Pk_LicencaWeb")> _
        Public Property Pk_LicencaWeb() As Integer
			Get
				Return GetColumnValue(Of Integer)(Columns.Pk_LicencaWeb)
			End Get
			Set(ByVal value As Integer)
				SetColumnValue(Columns.Pk_LicencaWeb, value)
			End Set
		End Property

		<XmlAttribute("Fk_Escola")> _
        Public Property Fk_Escola() As Integer
			Get
				' A null FK_Escola comes back as 0, because Nothing converts to an Integer's
				' default value. Use Fk_EscolaHasValue to tell a null apart from a stored 0.
				Dim result As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_Escola)
                If result Is Nothing Then
                    Return Nothing
                Else
                    Return result
                End If
			End Get
			Set(ByVal value As Integer)
				SetColumnValue(Columns.Fk_Escola, value)
			End Set
		End Property
		
		<XmlIgnore()> _
		Public Property Fk_EscolaHasValue() As Boolean
		Get
			If GetColumnValue(Of Integer?)(Columns.Fk_Escola) Is Nothing Then
				Return False
			Else
				return True
			End If
		End Get
		Set
			' Setting False writes a database null. Setting True fills in 0 only when the column
			' is currently null; for example, null becomes 0, while a stored 5 stays 5.
			Dim current as Integer? = GetColumnValue(Of Integer?)(Columns.Fk_Escola)
			If Not value Then
				SetColumnValue(Columns.Fk_Escola, Nothing)
			Else If value And current Is Nothing then
				SetColumnValue(Columns.Fk_Escola,0)
			End If
		End Set
	End Property
		<XmlAttribute("Licenca")> _
        Public Property Licenca() As String
			Get
				Return GetColumnValue(Of String)(Columns.Licenca)
			End Get
			Set(ByVal value As String)
				SetColumnValue(Columns.Licenca, value)
			End Set
		End Property

		<XmlAttribute("CreatedOn")> _
        Public Property CreatedOn() As DateTime
			Get
				' A null CreatedOn is read as a fixed sentinel date rather than an exception, so
				' callers must check CreatedOnHasValue to detect a missing value.
				Dim result As DateTime? = GetColumnValue(Of DateTime?)(Columns.CreatedOn)
                If result Is Nothing Then
                    Return New DateTime(1900, 1, 1)
                Else
                    Return result
                End If
			End Get
			Set(ByVal value As DateTime)
				SetColumnValue(Columns.CreatedOn, value)
			End Set
		End Property
		
		<XmlIgnore()> _
		Public Property CreatedOnHasValue() As Boolean
		Get
			If GetColumnValue(Of DateTime?)(Columns.CreatedOn) Is Nothing Then
				Return False
			Else
				return True
			End If
		End Get
		Set
			' Setting False nulls the column. Setting True substitutes the same sentinel date the
			' getter uses, and only when the column is null, so an existing date is kept.
			Dim current as DateTime? = GetColumnValue(Of DateTime?)(Columns.CreatedOn)
			If Not value Then
				SetColumnValue(Columns.CreatedOn, Nothing)
			Else If value And current Is Nothing then
				SetColumnValue(Columns.CreatedOn,New DateTime(1900, 1, 1))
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
				' A null ModifiedOn is returned as the same sentinel date that CreatedOn uses.
				Dim result As DateTime? = GetColumnValue(Of DateTime?)(Columns.ModifiedOn)
                If result Is Nothing Then
                    Return New DateTime(1900, 1, 1)
                Else
                    Return result
                End If
			End Get
			Set(ByVal value As DateTime)
				SetColumnValue(Columns.ModifiedOn, value)
			End Set
		End Property
		
		<XmlIgnore()> _
		Public Property ModifiedOnHasValue() As Boolean
		Get
			If GetColumnValue(Of DateTime?)(Columns.ModifiedOn) Is Nothing Then
				Return False
			Else
				return True
			End If
		End Get
		Set
			' Behaves the same as CreatedOnHasValue, but for ModifiedOn.
			Dim current as DateTime? = GetColumnValue(Of DateTime?)(Columns.ModifiedOn)
			If Not value Then
				SetColumnValue(Columns.ModifiedOn, Nothing)
			Else If value And current Is Nothing then
				SetColumnValue(Columns.ModifiedOn,New DateTime(1900, 1, 1))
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
		
		#Region "Table Struct"
	    ''' <summary>
	    ''' These names are the keys that the properties pass to GetColumnValue and SetColumnValue,
	    ''' so they must match the ColumnName values set in GetTableSchema.
	    ''' </summary>
	    Public Structure Columns
	        Dim x As Integer
	        Public Shared Pk_LicencaWeb As String = "PK_LicencaWeb"
	        Public Shared Fk_Escola As String = "FK_Escola"
	        Public Shared Licenca As String = "Licenca"
	        Public Shared CreatedOn As String = "CreatedOn"
	        Public Shared CreatedBy As String = "CreatedBy"
	        Public Shared ModifiedOn As String = "ModifiedOn"
	        Public Shared ModifiedBy As String = "ModifiedBy"
	    End Structure
		
		#End Region
		
		#Region "Methods"
	
         ''' <summary>
         ''' The parameterless constructor marks the item as new, so Save inserts a row. The audit
         ''' user is the HTTP request's identity when running under a web context, and otherwise the
         ''' current thread principal's identity.
         ''' </summary>
         Public Shared Sub Insert(ByVal varFk_Escola As Integer,ByVal varLicenca As String,ByVal varCreatedOn As DateTime,ByVal varCreatedBy As String,ByVal varModifiedOn As DateTime,ByVal varModifiedBy As String)
	        Dim item As New LicencaWeb()
	        
	        item.Fk_Escola = varFk_Escola
	        item.Licenca = varLicenca
	        item.CreatedOn = varCreatedOn
	        item.CreatedBy = varCreatedBy
	        item.ModifiedOn = varModifiedOn
	        item.ModifiedBy = varModifiedBy
        
	        If System.Web.HttpContext.Current IsNot Nothing Then
	            item.Save(System.Web.HttpContext.Current.User.Identity.Name)
	        Else
	            item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
	        End If
	    End Sub
	
        ''' <summary>
        ''' Updates the row without loading it first. Setting the key and IsNew = False makes Save
        ''' target the existing row, and every column is overwritten with the arguments, including
        ''' the Created* values.
        ''' </summary>
        Public Shared Sub Update(ByVal varPk_LicencaWeb As Integer,ByVal varFk_Escola As Integer,ByVal varLicenca As String,ByVal varCreatedOn As DateTime,ByVal varCreatedBy As String,ByVal varModifiedOn As DateTime,ByVal varModifiedBy As String)
            Dim item As New LicencaWeb()
        
			item.Pk_LicencaWeb = varPk_LicencaWeb
			item.Fk_Escola = varFk_Escola
			item.Licenca = varLicenca
			item.CreatedOn = varCreatedOn
			item.CreatedBy = varCreatedBy
			item.ModifiedOn = varModifiedOn
			item.ModifiedBy = varModifiedBy
			item.IsNew = False
        
			If System.Web.HttpContext.Current IsNot Nothing Then
				item.Save(System.Web.HttpContext.Current.User.Identity.Name)
			Else
				item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
			End If
		End Sub
		
		#End Region
	
		#Region "Columns Struct"
        ''' <summary>
        ''' These indexes mirror the order in which GetTableSchema adds the columns, so reordering
        ''' that method changes what each property returns.
        ''' </summary>
        Public Shared ReadOnly Property Pk_LicencaWebColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(0)
        End Get
        End Property
        Public Shared ReadOnly Property Fk_EscolaColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(1)
        End Get
        End Property
        Public Shared ReadOnly Property LicencaColumn() As TableSchema.TableColumn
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

	End Class
#End Region
End Namespace
