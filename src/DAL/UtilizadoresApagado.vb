' Wraps the RM_UtilizadoresApagados table on the "SubSonicProviderTelsaTra" provider as a SubSonic
' ActiveRecord. Every constructor first calls SetSQLProps, which builds the table schema once,
' stores it in BaseSchema and registers it with the provider, so defaults and loading always run
' against a ready schema. Properties read and write the record through GetColumnValue and
' SetColumnValue, keyed by the names in the Columns structure. Nullable integer and date columns
' are exposed as non-nullable values with a fallback, and each has a HasValue companion that tells
' a real value from the fallback. The shared Insert and Update build a fresh instance, copy every
' argument into it and save it under the current user's name.
Imports System
Imports System.Data
Imports System.Web
Imports SubSonic
Imports SubSonic.Schema
Imports SubSonic.DataService
Imports SubSonic.SqlGeneration.Schema
Imports System.Xml.Serialization

Namespace DAL
	''' <summary>
	''' This is an ActiveRecord class which wraps the RM_UtilizadoresApagados table.
	''' </summary>
	<Serializable> _
	Public Class UtilizadoresApagado
		Inherits ActiveRecord(Of UtilizadoresApagado)
		
		#Region ".ctors and Default Settings"
		
		''' <summary>
		''' Order matters: the schema must exist before the base defaults are applied, and MarkNew
		''' comes last so a later Save inserts a row rather than updating one.
		''' </summary>
		Public Sub New()
			SetSQLProps()
			InitSetDefaults()
			MarkNew()
		End Sub
		
		''' <summary>
		''' When useDatabaseDefaults is False, no defaults are applied at all, because
		''' InitSetDefaults is not called on this path. When it is True, ForceDefaults is used
		''' instead.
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
		''' Unlike the parameterless constructor, this one does not call MarkNew, so the record's
		''' state after construction comes from LoadByKey.
		''' </summary>
		Public Sub New(ByVal keyID As Object)
			SetSQLProps()
			InitSetDefaults()
			LoadByKey(keyID)
		End Sub
		
		''' <summary>
		''' Loads through the base LoadByParam, using a database column name such as one of the
		''' Columns values and the value to match.
		''' </summary>
		Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
			SetSQLProps()
			InitSetDefaults()
			LoadByParam(columnName,columnValue)
		End Sub
		
		 ''' <summary>
		 ''' Safe to call from every constructor, because GetTableSchema does no work once
		 ''' IsSchemaInitialized is set.
		 ''' </summary>
		 Protected Shared Sub SetSQLProps()
			GetTableSchema()
		End Sub
		
		#End Region
		
		#Region "Schema and Query Accessor"
		    ''' <summary>
		    ''' Builds the schema lazily, so shared members such as CreateQuery and the column
		    ''' accessors work even before any instance has been constructed.
		    ''' </summary>
		    Public Shared ReadOnly Property Schema() As TableSchema.Table
			Get
			If BaseSchema Is Nothing Then
				SetSQLProps()
			End If
			Return BaseSchema
			End Get
		End Property
		
		''' <summary>
		''' The order in which columns are added defines their positions in schema.Columns, and the
		''' accessors in the Schema Accessor region depend on those positions. For example,
		''' PasswordColumn returns Columns(7), the eighth column added here. Inserting or reordering
		''' a column therefore shifts every later index.
		''' </summary>
		Private Shared Sub GetTableSchema()			
			If Not IsSchemaInitialized Then		
			'Schema declaration
			Dim schema As TableSchema.Table = New TableSchema.Table("RM_UtilizadoresApagados", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
			schema.Columns = new TableSchema.TableColumnCollection()
			schema.SchemaName = "dbo"
			'columns
			
			Dim colvarPkUtilizadorApagado As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
			' The key is marked auto-increment and non-nullable. For that reason Insert never
			' assigns Pk_UtilizadorApagado, and Update must supply it.
			colvarPkUtilizadorApagado.ColumnName = "PK_UtilizadorApagado"
			colvarPkUtilizadorApagado.DataType = DbType.Int32
			colvarPkUtilizadorApagado.MaxLength = 0
			colvarPkUtilizadorApagado.AutoIncrement = true
			colvarPkUtilizadorApagado.IsNullable = false
			colvarPkUtilizadorApagado.IsPrimaryKey = true
			colvarPkUtilizadorApagado.IsForeignKey = false
			colvarPkUtilizadorApagado.IsReadOnly = false
			
				schema.Columns.Add(colvarPkUtilizadorApagado)
				
			' This column and FK_Utilizador and FK_Professor all carry the FK_ prefix, but each is
			' flagged IsForeignKey = false. This matches the empty ForeignKey Properties region
			' further down.
			Dim colvarFkEscola As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
			colvarFkEscola.ColumnName = "FK_Escola"
			colvarFkEscola.DataType = DbType.Int32
			colvarFkEscola.MaxLength = 0
			colvarFkEscola.AutoIncrement = false
			colvarFkEscola.IsNullable = true
			colvarFkEscola.IsPrimaryKey = false
			colvarFkEscola.IsForeignKey = false
			colvarFkEscola.IsReadOnly = false
			
				schema.Columns.Add(colvarFkEscola)
				
			Dim colvarFkUtilizador As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
			colvarFkUtilizador.ColumnName = "FK_Utilizador"
			colvarFkUtilizador.DataType = DbType.Int32
			colvarFkUtilizador.MaxLength = 0
			colvarFkUtilizador.AutoIncrement = false
			colvarFkUtilizador.IsNullable = true
			colvarFkUtilizador.IsPrimaryKey = false
			colvarFkUtilizador.IsForeignKey = false
			colvarFkUtilizador.IsReadOnly = false
			
				schema.Columns.Add(colvarFkUtilizador)
				
			Dim colvarFkProfessor As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
			colvarFkProfessor.ColumnName = "FK_Professor"
			colvarFkProfessor.DataType = DbType.Int32
			colvarFkProfessor.MaxLength = 0
			colvarFkProfessor.AutoIncrement = false
			colvarFkProfessor.IsNullable = true
			colvarFkProfessor.IsPrimaryKey = false
			colvarFkProfessor.IsForeignKey = false
			colvarFkProfessor.IsReadOnly = false
			
				schema.Columns.Add(colvarFkProfessor)
				
			Dim colvarPerfis As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
			colvarPerfis.ColumnName = "Perfis"
			' MaxLength is schema metadata only. Nothing in this class checks string lengths
			' before SetColumnValue.
			colvarPerfis.DataType = DbType.AnsiString
			colvarPerfis.MaxLength = 50
			colvarPerfis.AutoIncrement = false
			colvarPerfis.IsNullable = true
			colvarPerfis.IsPrimaryKey = false
			colvarPerfis.IsForeignKey = false
			colvarPerfis.IsReadOnly = false
			
				schema.Columns.Add(colvarPerfis)
				
			Dim colvarNomeUtilizador As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
			colvarNomeUtilizador.ColumnName = "NomeUtilizador"
			colvarNomeUtilizador.DataType = DbType.AnsiString
			colvarNomeUtilizador.MaxLength = 255
			colvarNomeUtilizador.AutoIncrement = false
			colvarNomeUtilizador.IsNullable = true
			colvarNomeUtilizador.IsPrimaryKey = false
			colvarNomeUtilizador.IsForeignKey = false
			colvarNomeUtilizador.IsReadOnly = false
			
				schema.Columns.Add(colvarNomeUtilizador)
				
			Dim colvarLogin As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
			colvarLogin.ColumnName = "Login"
			colvarLogin.DataType = DbType.AnsiString
			colvarLogin.MaxLength = 255
			colvarLogin.AutoIncrement = false
			colvarLogin.IsNullable = true
			colvarLogin.IsPrimaryKey = false
			colvarLogin.IsForeignKey = false
			colvarLogin.IsReadOnly = false
			
				schema.Columns.Add(colvarLogin)
				
			Dim colvarPassword As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
			colvarPassword.ColumnName = "Password"
			colvarPassword.DataType = DbType.AnsiString
			colvarPassword.MaxLength = 255
			colvarPassword.AutoIncrement = false
			colvarPassword.IsNullable = true
			colvarPassword.IsPrimaryKey = false
			colvarPassword.IsForeignKey = false
			colvarPassword.IsReadOnly = false
			
				schema.Columns.Add(colvarPassword)
				
			Dim colvarCreatedOn As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
			colvarCreatedOn.ColumnName = "CreatedOn"
			colvarCreatedOn.DataType = DbType.DateTime
			colvarCreatedOn.MaxLength = 0
			colvarCreatedOn.AutoIncrement = false
			colvarCreatedOn.IsNullable = true
			colvarCreatedOn.IsPrimaryKey = false
			colvarCreatedOn.IsForeignKey = false
			colvarCreatedOn.IsReadOnly = false
			
				schema.Columns.Add(colvarCreatedOn)
				
			Dim colvarCreatedBy As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
			colvarCreatedBy.ColumnName = "CreatedBy"
			colvarCreatedBy.DataType = DbType.AnsiString
			colvarCreatedBy.MaxLength = 50
			colvarCreatedBy.AutoIncrement = false
			colvarCreatedBy.IsNullable = true
			colvarCreatedBy.IsPrimaryKey = false
			colvarCreatedBy.IsForeignKey = false
			colvarCreatedBy.IsReadOnly = false
			
				schema.Columns.Add(colvarCreatedBy)
				
			Dim colvarModifiedOn As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
			colvarModifiedOn.ColumnName = "ModifiedOn"
			colvarModifiedOn.DataType = DbType.DateTime
			colvarModifiedOn.MaxLength = 0
			colvarModifiedOn.AutoIncrement = false
			colvarModifiedOn.IsNullable = true
			colvarModifiedOn.IsPrimaryKey = false
			colvarModifiedOn.IsForeignKey = false
			colvarModifiedOn.IsReadOnly = false
			
				schema.Columns.Add(colvarModifiedOn)
				
			Dim colvarModifiedBy As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
			colvarModifiedBy.ColumnName = "ModifiedBy"
			colvarModifiedBy.DataType = DbType.AnsiString
			colvarModifiedBy.MaxLength = 50
			colvarModifiedBy.AutoIncrement = false
			colvarModifiedBy.IsNullable = true
			colvarModifiedBy.IsPrimaryKey = false
			colvarModifiedBy.IsForeignKey = false
			colvarModifiedBy.IsReadOnly = false
			
				schema.Columns.Add(colvarModifiedBy)
				
				' BaseSchema is assigned only after all twelve columns have been added, so the
				' Schema getter never returns a half-built table.
				BaseSchema = schema
				'add this schema to the provider
				'so we can query it later
				DataService.Providers("SubSonicProviderTelsaTra").AddSchema("RM_UtilizadoresApagados", schema)
			End If
		End Sub
		
		''' <summary>
		''' Goes through the Schema property, so the query is built against the lazily initialized
		''' schema.
		''' </summary>
		Public Shared Function CreateQuery() As Query
			Return New Query(Schema)
		End Function
		#End Region
		
		#Region "Props"
		  
		<XmlAttribute("Pk_UtilizadorApagado")> _
		Public Property Pk_UtilizadorApagado As Integer 
			  Get
				  Return GetColumnValue(Of Integer)(Columns.Pk_UtilizadorApagado)
			  End Get
		  Set(value As Integer)
				  SetColumnValue(Columns.Pk_UtilizadorApagado, value)
		  End Set
		End Property
		  
		<XmlAttribute("Fk_Escola")> _
		Public Property Fk_Escola As Integer 
			  Get
				  ' A NULL in the database reads as 0, so a stored 0 and a NULL look the same
				  ' through this property. Use Fk_EscolaHasValue to tell them apart.
				  Dim oValue As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_Escola)
					If oValue Is Nothing Then
				      Return 0
					Else
				      Return oValue
					End If
			  End Get
		  Set(value As Integer)
				  SetColumnValue(Columns.Fk_Escola, value)
		  End Set
		End Property
		
		  <XmlIgnore()> _
		Public Property Fk_EscolaHasValue As Boolean
			Get
				' True exactly when the underlying column value is not Nothing, whatever the
				' integer getter above returns.
				Return If(GetColumnValue(Of Integer?)(Columns.Fk_Escola) Is Nothing, False, True)
			End Get
			Set(ByVal value As Boolean)
				' Setting False writes Nothing, which clears the column to NULL. Setting True only
				' writes 0 when the column is currently null, so an existing value is kept. For
				' example, a stored 5 stays 5, and a NULL becomes 0.
				Dim colVal as Integer? = GetColumnValue(Of Integer?)(Columns.Fk_Escola)
				If Not value Then
					SetColumnValue(Columns.Fk_Escola, Nothing)
				ElseIf value And colVal Is Nothing Then
					SetColumnValue(Columns.Fk_Escola, 0)
				End If
		    End Set
		End Property
		
		<XmlAttribute("Fk_Utilizador")> _
		Public Property Fk_Utilizador As Integer 
			  Get
				  ' Same NULL-to-0 fallback as Fk_Escola. Check Fk_UtilizadorHasValue to tell a
				  ' NULL apart from a stored 0.
				  Dim oValue As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_Utilizador)
					If oValue Is Nothing Then
				      Return 0
					Else
				      Return oValue
					End If
			  End Get
		  Set(value As Integer)
				  SetColumnValue(Columns.Fk_Utilizador, value)
		  End Set
		End Property
		
		  <XmlIgnore()> _
		Public Property Fk_UtilizadorHasValue As Boolean
			Get
				Return If(GetColumnValue(Of Integer?)(Columns.Fk_Utilizador) Is Nothing, False, True)
			End Get
			Set(ByVal value As Boolean)
				' Same rules as Fk_EscolaHasValue: False clears the column to NULL, and True fills
				' in 0 only when the column is currently null.
				Dim colVal as Integer? = GetColumnValue(Of Integer?)(Columns.Fk_Utilizador)
				If Not value Then
					SetColumnValue(Columns.Fk_Utilizador, Nothing)
				ElseIf value And colVal Is Nothing Then
					SetColumnValue(Columns.Fk_Utilizador, 0)
				End If
		    End Set
		End Property
		
		<XmlAttribute("Fk_Professor")> _
		Public Property Fk_Professor As Integer 
			  Get
				  ' Same NULL-to-0 fallback as Fk_Escola. Check Fk_ProfessorHasValue to tell a
				  ' NULL apart from a stored 0.
				  Dim oValue As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_Professor)
					If oValue Is Nothing Then
				      Return 0
					Else
				      Return oValue
					End If
			  End Get
		  Set(value As Integer)
				  SetColumnValue(Columns.Fk_Professor, value)
		  End Set
		End Property
		
		  <XmlIgnore()> _
		Public Property Fk_ProfessorHasValue As Boolean
			Get
				Return If(GetColumnValue(Of Integer?)(Columns.Fk_Professor) Is Nothing, False, True)
			End Get
			Set(ByVal value As Boolean)
				' Same rules as Fk_EscolaHasValue: False clears the column, and True writes 0 only
				' over a NULL.
				Dim colVal as Integer? = GetColumnValue(Of Integer?)(Columns.Fk_Professor)
				If Not value Then
					SetColumnValue(Columns.Fk_Professor, Nothing)
				ElseIf value And colVal Is Nothing Then
					SetColumnValue(Columns.Fk_Professor, 0)
				End If
		    End Set
		End Property
		
		<XmlAttribute("Perfis")> _
		Public Property Perfis As String 
			  Get
				  ' String columns have no fallback. A NULL comes back as whatever GetColumnValue
				  ' returns for it, with no empty-string substitution here.
				  Return GetColumnValue(Of String)(Columns.Perfis)
			  End Get
		  Set(value As String)
				  SetColumnValue(Columns.Perfis, value)
		  End Set
		End Property
		  
		<XmlAttribute("NomeUtilizador")> _
		Public Property NomeUtilizador As String 
			  Get
				  Return GetColumnValue(Of String)(Columns.NomeUtilizador)
			  End Get
		  Set(value As String)
				  SetColumnValue(Columns.NomeUtilizador, value)
		  End Set
		End Property
		  
		<XmlAttribute("Login")> _
		Public Property Login As String 
			  Get
				  Return GetColumnValue(Of String)(Columns.Login)
			  End Get
		  Set(value As String)
				  SetColumnValue(Columns.Login, value)
		  End Set
		End Property
		  
		<XmlAttribute("Password")> _
		Public Property Password As String 
			  Get
				  Return GetColumnValue(Of String)(Columns.Password)
			  End Get
		  Set(value As String)
				  SetColumnValue(Columns.Password, value)
		  End Set
		End Property
		  
		<XmlAttribute("CreatedOn")> _
		Public Property CreatedOn As DateTime 
			  Get
				  ' A NULL date reads as 1 January 1900 rather than DateTime.MinValue. Check
				  ' CreatedOnHasValue to tell a NULL apart from a stored date.
				  Dim oValue As DateTime? = GetColumnValue(Of DateTime?)(Columns.CreatedOn)
					If oValue Is Nothing Then
				      Return #1/1/1900#
					Else
				      Return oValue
					End If
			  End Get
		  Set(value As DateTime)
				  SetColumnValue(Columns.CreatedOn, value)
		  End Set
		End Property
		
		  <XmlIgnore()> _
		Public Property CreatedOnHasValue As Boolean
			Get
				Return If(GetColumnValue(Of DateTime?)(Columns.CreatedOn) Is Nothing, False, True)
			End Get
			Set(ByVal value As Boolean)
				' Setting True on a null column writes the 1900 fallback as a real value, which a
				' later Save then persists.
				Dim colVal as DateTime? = GetColumnValue(Of DateTime?)(Columns.CreatedOn)
				If Not value Then
					SetColumnValue(Columns.CreatedOn, Nothing)
				ElseIf value And colVal Is Nothing Then
					SetColumnValue(Columns.CreatedOn, #1/1/1900#)
				End If
		    End Set
		End Property
		
		<XmlAttribute("CreatedBy")> _
		Public Property CreatedBy As String 
			  Get
				  Return GetColumnValue(Of String)(Columns.CreatedBy)
			  End Get
		  Set(value As String)
				  SetColumnValue(Columns.CreatedBy, value)
		  End Set
		End Property
		  
		<XmlAttribute("ModifiedOn")> _
		Public Property ModifiedOn As DateTime 
			  Get
				  ' Same 1 January 1900 fallback as CreatedOn. Check ModifiedOnHasValue to tell a
				  ' NULL apart from a stored date.
				  Dim oValue As DateTime? = GetColumnValue(Of DateTime?)(Columns.ModifiedOn)
					If oValue Is Nothing Then
				      Return #1/1/1900#
					Else
				      Return oValue
					End If
			  End Get
		  Set(value As DateTime)
				  SetColumnValue(Columns.ModifiedOn, value)
		  End Set
		End Property
		
		  <XmlIgnore()> _
		Public Property ModifiedOnHasValue As Boolean
			Get
				Return If(GetColumnValue(Of DateTime?)(Columns.ModifiedOn) Is Nothing, False, True)
			End Get
			Set(ByVal value As Boolean)
				' Same rules as CreatedOnHasValue: False clears the column, and True writes the
				' 1900 date only over a NULL.
				Dim colVal as DateTime? = GetColumnValue(Of DateTime?)(Columns.ModifiedOn)
				If Not value Then
					SetColumnValue(Columns.ModifiedOn, Nothing)
				ElseIf value And colVal Is Nothing Then
					SetColumnValue(Columns.ModifiedOn, #1/1/1900#)
				End If
		    End Set
		End Property
		
		<XmlAttribute("ModifiedBy")> _
		Public Property ModifiedBy As String 
			  Get
				  Return GetColumnValue(Of String)(Columns.ModifiedBy)
			  End Get
		  Set(value As String)
				  SetColumnValue(Columns.ModifiedBy, value)
		  End Set
		End Property
		#End Region

		#Region "ForeignKey Properties"
		
		#End Region
		
		#Region "Shared Sub Inserts"
		''' <summary>
		''' Inserts a record, can be used with the Object Data Source
		''' </summary>
		Public Shared Sub Insert(varFk_Escola As Integer,varFk_Utilizador As Integer,varFk_Professor As Integer,varPerfis As String,varNomeUtilizador As String,varLogin As String,varPassword As String,varCreatedOn As DateTime,varCreatedBy As String,varModifiedOn As DateTime,varModifiedBy As String)
			' The parameterless constructor marks the instance new, so Save inserts a row. The key
			' is left unset for the database to generate.
			Dim item As UtilizadoresApagado = New UtilizadoresApagado()
			
			' The integer and date parameters are non-nullable, so Insert always stores a concrete
			' value, such as 0 or a date, and never NULL in those columns.
			item.Fk_Escola = varFk_Escola
				
			item.Fk_Utilizador = varFk_Utilizador
				
			item.Fk_Professor = varFk_Professor
				
			item.Perfis = varPerfis
				
			item.NomeUtilizador = varNomeUtilizador
				
			item.Login = varLogin
				
			item.Password = varPassword
				
			item.CreatedOn = varCreatedOn
				
			item.CreatedBy = varCreatedBy
				
			item.ModifiedOn = varModifiedOn
				
			item.ModifiedBy = varModifiedBy
			
		
			' The user name passed to Save comes from the web request's user when an HttpContext
			' exists. Otherwise it comes from the current thread's principal, for example in code
			' that runs outside a request.
			If HttpContext.Current IsNot Nothing Then
				item.Save(HttpContext.Current.User.Identity.Name)
			Else
				item.Save(Threading.Thread.CurrentPrincipal.Identity.Name)
			End If
		End Sub
	
		#End Region
	
		#Region "Shared Sub Updates"
		
		''' <summary>
		''' Updates a record, can be used with the Object Data Source
		''' </summary>
		Public Shared Sub Update(varPk_UtilizadorApagado As Integer,varFk_Escola As Integer,varFk_Utilizador As Integer,varFk_Professor As Integer,varPerfis As String,varNomeUtilizador As String,varLogin As String,varPassword As String,varCreatedOn As DateTime,varCreatedBy As String,varModifiedOn As DateTime,varModifiedBy As String)
			' No row is loaded first. The instance is filled entirely from the arguments, so every
			' column of the target row is overwritten, including the audit columns.
			Dim item As UtilizadoresApagado = New UtilizadoresApagado()
            
			' The key selects which row the update applies to, so it must match an existing
			' PK_UtilizadorApagado.
			item.Pk_UtilizadorApagado = varPk_UtilizadorApagado
				
			item.Fk_Escola = varFk_Escola
				
			item.Fk_Utilizador = varFk_Utilizador
				
			item.Fk_Professor = varFk_Professor
				
			item.Perfis = varPerfis
				
			item.NomeUtilizador = varNomeUtilizador
				
			item.Login = varLogin
				
			item.Password = varPassword
				
			item.CreatedOn = varCreatedOn
				
			item.CreatedBy = varCreatedBy
				
			item.ModifiedOn = varModifiedOn
				
			item.ModifiedBy = varModifiedBy
			
			' Overrides the MarkNew set by the constructor, so the base Save treats this as an
			' existing row instead of inserting a new one.
			item.IsNew = False
	        
			If HttpContext.Current IsNot Nothing Then
				item.Save(HttpContext.Current.User.Identity.Name)
			Else
				item.Save(Threading.Thread.CurrentPrincipal.Identity.Name)
			End If
		End Sub
		#End Region
		
		#Region "Schema Accessor"
	
		Public Shared ReadOnly Property Pk_UtilizadorApagadoColumn() As TableSchema.TableColumn
			Get
				' These positional indexes must stay in step with the order of the
				' schema.Columns.Add calls in GetTableSchema.
				Return Schema.Columns(0)
			End Get
		End Property
		
		Public Shared ReadOnly Property Fk_EscolaColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(1)
			End Get
		End Property
		
		Public Shared ReadOnly Property Fk_UtilizadorColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(2)
			End Get
		End Property
		
		Public Shared ReadOnly Property Fk_ProfessorColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(3)
			End Get
		End Property
		
		Public Shared ReadOnly Property PerfisColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(4)
			End Get
		End Property
		
		Public Shared ReadOnly Property NomeUtilizadorColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(5)
			End Get
		End Property
		
		Public Shared ReadOnly Property LoginColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(6)
			End Get
		End Property
		
		Public Shared ReadOnly Property PasswordColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(7)
			End Get
		End Property
		
		Public Shared ReadOnly Property CreatedOnColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(8)
			End Get
		End Property
		
		Public Shared ReadOnly Property CreatedByColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(9)
			End Get
		End Property
		
		Public Shared ReadOnly Property ModifiedOnColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(10)
			End Get
		End Property
		
		Public Shared ReadOnly Property ModifiedByColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(11)
			End Get
		End Property
		
		#End Region	
		
		#Region "Columns Struct"
		''' <summary>
		''' The shared strings are the database column names used by GetColumnValue and
		''' SetColumnValue. They must match the ColumnName values in GetTableSchema exactly. Some
		''' differ in case from the property names; for example, the Pk_UtilizadorApagado field
		''' holds "PK_UtilizadorApagado".
		''' </summary>
		Public Structure Columns
			 
			 Public x As Integer
			 Public Shared Pk_UtilizadorApagado As String = "PK_UtilizadorApagado"
			 Public Shared Fk_Escola As String = "FK_Escola"
			 Public Shared Fk_Utilizador As String = "FK_Utilizador"
			 Public Shared Fk_Professor As String = "FK_Professor"
			 Public Shared Perfis As String = "Perfis"
			 Public Shared NomeUtilizador As String = "NomeUtilizador"
			 Public Shared Login As String = "Login"
			 Public Shared Password As String = "Password"
			 Public Shared CreatedOn As String = "CreatedOn"
			 Public Shared CreatedBy As String = "CreatedBy"
			 Public Shared ModifiedOn As String = "ModifiedOn"
			 Public Shared ModifiedBy As String = "ModifiedBy"
			
		End Structure
		#End Region
		
	End Class
	
End Namespace
