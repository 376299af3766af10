' Maps rows of the EmailEnviadoAnexos table on the SubSonicProviderImagens provider to
' EmailEnviadoAnexo objects through SubSonic's ActiveRecord base. Every constructor, and the
' Schema property, first runs GetTableSchema. It builds the shared column definitions once and
' registers them with the provider, so loading, saving and querying all rest on it. Typed
' properties read and write values by the names in Columns, turning a NULL integer into 0 and a
' NULL date into 1 January 1900. Companion HasValue properties test for NULL or set it. Shared
' Insert and Update build an item from plain arguments and save it under the current user's name.
Imports System
Imports System.Data
Imports System.Xml.Serialization
Imports SubSonic
Imports SubSonic.Utilities


Namespace DALIMAGENS
''' <summary>
''' This is an ActiveRecord class which wraps the EmailEnviadoAnexos table.
''' </summary>
<Serializable()> _
Public Class EmailEnviadoAnexo
    Inherits ActiveRecord(Of EmailEnviadoAnexo)

    ''' <summary>
    ''' Used for a fresh record: the schema is ensured first, then SetDefaults fills default column
    ''' values, and MarkNew flags the item so that Save inserts a row.
    ''' </summary>
    Public Sub New()
        SetSQLProps()
        InitSetDefaults()
        MarkNew()
    End Sub

    ''' <summary>
    ''' Unlike the parameterless constructor, this one skips SetDefaults; ForceDefaults runs only
    ''' when useDatabaseDefaults is True, and the item is still marked new either way.
    ''' </summary>
    Public Sub New(useDatabaseDefaults As Boolean)
        SetSQLProps()
        If useDatabaseDefaults Then
            ForceDefaults()
        End If
        MarkNew()
    End Sub

	''' <summary>
	''' Wrapper so that the parameterless and loading constructors apply the same defaults before
	''' any column is set or loaded.
	''' </summary>
	Private Sub InitSetDefaults()
		SetDefaults()
	End Sub
	
	''' <summary>
	''' Defaults are applied before LoadByKey, so the loaded row's values overwrite them; keyID is
	''' matched against PK_EmailEnviadoAnexo, the only primary-key column in the schema.
	''' </summary>
	Public Sub New(ByVal keyID As Object)
		SetSQLProps()
		InitSetDefaults()
		LoadByKey(keyID)
	End Sub
	
	''' <summary>
	''' Loads by an arbitrary column instead of the key; columnName should be one of the Columns
	''' names, such as Columns.NomeAnexo.
	''' </summary>
	Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
		SetSQLProps()
		InitSetDefaults()
		LoadByParam(columnName,columnValue)
	End Sub
	
	''' <summary>
	''' Every constructor calls this first, because GetColumnValue, SetColumnValue and the load
	''' calls all need the table schema to exist.
	''' </summary>
	Protected Shared Sub SetSQLProps()
	        GetTableSchema()
    End Sub
	
	''' <summary>
	''' Lazily builds the schema on first use, so shared callers such as CreateQuery and the column
	''' accessors work even before any instance exists.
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
	''' Guarded by IsSchemaInitialized, so the column list is built and registered with the provider
	''' at most once per initialisation rather than on every construction.
	''' </summary>
	Private Shared Sub GetTableSchema()
	    If Not IsSchemaInitialized Then
            'Schema declaration
            Dim schema As New TableSchema.Table("EmailEnviadoAnexos", TableType.Table, DataService.GetInstance("SubSonicProviderImagens"))
            schema.Columns = New TableSchema.TableColumnCollection()
            schema.SchemaName = "dbo"
            'columns
            
            Dim colvarPkEmailEnviadoAnexo As New TableSchema.TableColumn(schema)
            ' The key column is auto-increment, so Insert never sets it and the database assigns
            ' the value.
            colvarPkEmailEnviadoAnexo.ColumnName = "PK_EmailEnviadoAnexo"
            colvarPkEmailEnviadoAnexo.DataType = DbType.Int32
            colvarPkEmailEnviadoAnexo.MaxLength = 0
            colvarPkEmailEnviadoAnexo.AutoIncrement = True
            colvarPkEmailEnviadoAnexo.IsNullable = False
            colvarPkEmailEnviadoAnexo.IsPrimaryKey = True
            colvarPkEmailEnviadoAnexo.IsForeignKey = False
            colvarPkEmailEnviadoAnexo.IsReadOnly = False
            
            schema.Columns.Add(colvarPkEmailEnviadoAnexo)
            
            Dim colvarFkEmailEnviado As New TableSchema.TableColumn(schema)
            ' Nullable integer with IsForeignKey False, so the schema itself records no relation
            ' to another table; NULL is surfaced through Fk_EmailEnviadoHasValue.
            colvarFkEmailEnviado.ColumnName = "FK_EmailEnviado"
            colvarFkEmailEnviado.DataType = DbType.Int32
            colvarFkEmailEnviado.MaxLength = 0
            colvarFkEmailEnviado.AutoIncrement = False
            colvarFkEmailEnviado.IsNullable = True
            colvarFkEmailEnviado.IsPrimaryKey = False
            colvarFkEmailEnviado.IsForeignKey = False
            colvarFkEmailEnviado.IsReadOnly = False
            
            schema.Columns.Add(colvarFkEmailEnviado)
            
            Dim colvarNomeAnexo As New TableSchema.TableColumn(schema)
            colvarNomeAnexo.ColumnName = "NomeAnexo"
            ' AnsiString maps to a non-Unicode string of at most 255 characters; CreatedBy and
            ' ModifiedBy below use the same type with 50.
            colvarNomeAnexo.DataType = DbType.AnsiString
            colvarNomeAnexo.MaxLength = 255
            colvarNomeAnexo.AutoIncrement = False
            colvarNomeAnexo.IsNullable = True
            colvarNomeAnexo.IsPrimaryKey = False
            colvarNomeAnexo.IsForeignKey = False
            colvarNomeAnexo.IsReadOnly = False
            
            schema.Columns.Add(colvarNomeAnexo)
            
            Dim colvarFicheiroAnexo As New TableSchema.TableColumn(schema)
            colvarFicheiroAnexo.ColumnName = "FicheiroAnexo"
            colvarFicheiroAnexo.DataType = DbType.Binary
            ' 2147483647 is Int32.MaxValue, so this binary column's length is effectively
            ' unbounded.
            colvarFicheiroAnexo.MaxLength = 2147483647
            colvarFicheiroAnexo.AutoIncrement = False
            colvarFicheiroAnexo.IsNullable = True
            colvarFicheiroAnexo.IsPrimaryKey = False
            colvarFicheiroAnexo.IsForeignKey = False
            colvarFicheiroAnexo.IsReadOnly = False
            
            schema.Columns.Add(colvarFicheiroAnexo)
            
            Dim colvarCreatedOn As New TableSchema.TableColumn(schema)
            colvarCreatedOn.ColumnName = "CreatedOn"
            ' Nullable DateTime; the CreatedOn and ModifiedOn properties below report NULL as 1
            ' January 1900.
            colvarCreatedOn.DataType = DbType.DateTime
            colvarCreatedOn.MaxLength = 0
            colvarCreatedOn.AutoIncrement = False
            colvarCreatedOn.IsNullable = True
            colvarCreatedOn.IsPrimaryKey = False
            colvarCreatedOn.IsForeignKey = False
            colvarCreatedOn.IsReadOnly = False
            
            schema.Columns.Add(colvarCreatedOn)
            
            Dim colvarCreatedBy As New TableSchema.TableColumn(schema)
            colvarCreatedBy.ColumnName = "CreatedBy"
            colvarCreatedBy.DataType = DbType.AnsiString
            colvarCreatedBy.MaxLength = 50
            colvarCreatedBy.AutoIncrement = False
            colvarCreatedBy.IsNullable = True
            colvarCreatedBy.IsPrimaryKey = False
            colvarCreatedBy.IsForeignKey = False
            colvarCreatedBy.IsReadOnly = False
            
            schema.Columns.Add(colvarCreatedBy)
            
            Dim colvarModifiedOn As New TableSchema.TableColumn(schema)
            colvarModifiedOn.ColumnName = "ModifiedOn"
            colvarModifiedOn.DataType = DbType.DateTime
            colvarModifiedOn.MaxLength = 0
            colvarModifiedOn.AutoIncrement = False
            colvarModifiedOn.IsNullable = True
            colvarModifiedOn.IsPrimaryKey = False
            colvarModifiedOn.IsForeignKey = False
            colvarModifiedOn.IsReadOnly = False
            
            schema.Columns.Add(colvarModifiedOn)
            
            Dim colvarModifiedBy As New TableSchema.TableColumn(schema)
            colvarModifiedBy.ColumnName = "ModifiedBy"
            colvarModifiedBy.DataType = DbType.AnsiString
            colvarModifiedBy.MaxLength = 50
            colvarModifiedBy.AutoIncrement = False
            colvarModifiedBy.IsNullable = True
            colvarModifiedBy.IsPrimaryKey = False
            colvarModifiedBy.IsForeignKey = False
            colvarModifiedBy.IsReadOnly = False
            
            schema.Columns.Add(colvarModifiedBy)
            
            ' Columns were added in the order PK, FK, NomeAnexo, FicheiroAnexo, CreatedOn,
            ' CreatedBy, ModifiedOn, ModifiedBy, and the Schema Accessor properties index that
            ' order. Inserting or reordering a column here shifts those indexes.
            BaseSchema = schema
            ' add this schema to the provider
            ' so we can query it later
            DataService.Providers("SubSonicProviderImagens").AddSchema("EmailEnviadoAnexos", schema)
        End If
    End Sub
	
	''' <summary>
	''' Returns a SubSonic Query bound to this table's schema, triggering schema creation if needed.
	''' </summary>
	Public Shared Function CreateQuery() As Query
		Return New Query(Schema)
	End Function
	
	#Region "Columns Struct"
	''' <summary>
	''' Database column names used as keys by every property accessor; Pk_EmailEnviadoAnexo and
	''' Fk_EmailEnviado differ from the column names only in letter case.
	''' </summary>
	Public Structure Columns
	    
        Dim x As Integer ' placeholder to prevent empty struct compile errors
        Public Shared Pk_EmailEnviadoAnexo As String = "PK_EmailEnviadoAnexo"
        Public Shared Fk_EmailEnviado As String = "FK_EmailEnviado"
        Public Shared NomeAnexo As String = "NomeAnexo"
        Public Shared FicheiroAnexo As String = "FicheiroAnexo"
        Public Shared CreatedOn As String = "CreatedOn"
        Public Shared CreatedBy As String = "CreatedBy"
        Public Shared ModifiedOn As String = "ModifiedOn"
        Public Shared ModifiedBy As String = "ModifiedBy"
    End Structure
	#End Region
	#Region "Properties"
	''' <summary>
	''' Written by Update to pick which row is changed; on an inserted item it holds whatever value
	''' the save leaves in it.
	''' </summary>
	<XmlAttribute("Pk_EmailEnviadoAnexo")> _
	Public Property Pk_EmailEnviadoAnexo As Integer
		Get
		    Return GetColumnValue(Of Integer)(Columns.Pk_EmailEnviadoAnexo)
		End Get
		Set(ByVal value As Integer)
			SetColumnValue(Columns.Pk_EmailEnviadoAnexo, value)
		End Set
	End Property
	
	''' <summary>
	''' A NULL column reads as 0, so a stored 0 and NULL look the same here; check
	''' Fk_EmailEnviadoHasValue to tell them apart.
	''' </summary>
	<XmlAttribute("Fk_EmailEnviado")> _
	Public Property Fk_EmailEnviado As Integer
		Get
		    Dim wValue As System.Nullable(Of Integer) = GetColumnValue(Of System.Nullable(Of Integer))(Columns.Fk_EmailEnviado)
		    If Not wValue.HasValue Then
		        Return 0
		    Else
		        Return wValue.Value
		    End If
		End Get
		Set(ByVal value As Integer)
			' The setter always writes a non-NULL integer; to store NULL, set
			' Fk_EmailEnviadoHasValue to False instead.
			SetColumnValue(Columns.Fk_EmailEnviado, value)
		End Set
	End Property
	
	''' <summary>
	''' Not serialised to XML, since it only describes whether Fk_EmailEnviado is NULL.
	''' </summary>
	<XmlIgnore()> _
	Public Property [Fk_EmailEnviadoHasValue]() As Boolean
		Get
			Return Not GetColumnValue(Of System.Nullable(Of Integer))(Columns.Fk_EmailEnviado) Is Nothing
		End Get
		Set(ByVal value As Boolean)  
			Dim wSet = value
			Dim wCurrent As System.Nullable(Of Integer) = GetColumnValue(Of System.Nullable(Of Integer))(Columns.Fk_EmailEnviado)
			' False writes NULL. True writes 0 only when the column is NULL and otherwise keeps
			' the value: with FK_EmailEnviado = 7, setting True leaves 7, while with NULL it
			' becomes 0.
			If Not wSet Then
				SetColumnValue(Columns.Fk_EmailEnviado, Nothing)
			ElseIf wSet And Not wCurrent.HasValue Then
				SetColumnValue(Columns.Fk_EmailEnviado,  0)
			End If	    
		End Set
	End Property
	
	<XmlAttribute("NomeAnexo")> _
	Public Property NomeAnexo As String
		Get
		    Return GetColumnValue(Of String)(Columns.NomeAnexo)
		End Get
		Set(ByVal value As String)
			SetColumnValue(Columns.NomeAnexo, value)
		End Set
	End Property
	
	<XmlAttribute("FicheiroAnexo")> _
	Public Property FicheiroAnexo As Byte()
		Get
		    Return GetColumnValue(Of Byte())(Columns.FicheiroAnexo)
		End Get
		Set(ByVal value As Byte())
			SetColumnValue(Columns.FicheiroAnexo, value)
		End Set
	End Property
	
	''' <summary>
	''' A NULL column reads as New DateTime(1900,1,1), so a stored 1900-01-01 is indistinguishable
	''' from NULL without CreatedOnHasValue.
	''' </summary>
	<XmlAttribute("CreatedOn")> _
	Public Property CreatedOn As DateTime
		Get
		    Dim wValue As System.Nullable(Of DateTime) = GetColumnValue(Of System.Nullable(Of DateTime))(Columns.CreatedOn)
		    If Not wValue.HasValue Then
		        Return New DateTime(1900,1,1)
		    Else
		        Return wValue.Value
		    End If
		End Get
		Set(ByVal value As DateTime)
			SetColumnValue(Columns.CreatedOn, value)
		End Set
	End Property
	
	''' <summary>
	''' Same rules as Fk_EmailEnviadoHasValue, but a NULL column set to True gets 1 January 1900,
	''' the same value the getter reports for NULL.
	''' </summary>
	<XmlIgnore()> _
	Public Property [CreatedOnHasValue]() As Boolean
		Get
			Return Not GetColumnValue(Of System.Nullable(Of DateTime))(Columns.CreatedOn) Is Nothing
		End Get
		Set(ByVal value As Boolean)  
			Dim wSet = value
			Dim wCurrent As System.Nullable(Of DateTime) = GetColumnValue(Of System.Nullable(Of DateTime))(Columns.CreatedOn)
			If Not wSet Then
				SetColumnValue(Columns.CreatedOn, Nothing)
			ElseIf wSet And Not wCurrent.HasValue Then
				SetColumnValue(Columns.CreatedOn,  New DateTime(1900,1,1))
			End If	    
		End Set
	End Property
	
	<XmlAttribute("CreatedBy")> _
	Public Property CreatedBy As String
		Get
		    Return GetColumnValue(Of String)(Columns.CreatedBy)
		End Get
		Set(ByVal value As String)
			SetColumnValue(Columns.CreatedBy, value)
		End Set
	End Property
	
	''' <summary>
	''' Same NULL-to-1900-01-01 rule as CreatedOn.
	''' </summary>
	<XmlAttribute("ModifiedOn")> _
	Public Property ModifiedOn As DateTime
		Get
		    Dim wValue As System.Nullable(Of DateTime) = GetColumnValue(Of System.Nullable(Of DateTime))(Columns.ModifiedOn)
		    If Not wValue.HasValue Then
		        Return New DateTime(1900,1,1)
		    Else
		        Return wValue.Value
		    End If
		End Get
		Set(ByVal value As DateTime)
			SetColumnValue(Columns.ModifiedOn, value)
		End Set
	End Property
	
	''' <summary>
	''' False writes NULL; True on a NULL column writes 1 January 1900, and an existing date is
	''' kept.
	''' </summary>
	<XmlIgnore()> _
	Public Property [ModifiedOnHasValue]() As Boolean
		Get
			Return Not GetColumnValue(Of System.Nullable(Of DateTime))(Columns.ModifiedOn) Is Nothing
		End Get
		Set(ByVal value As Boolean)  
			Dim wSet = value
			Dim wCurrent As System.Nullable(Of DateTime) = GetColumnValue(Of System.Nullable(Of DateTime))(Columns.ModifiedOn)
			If Not wSet Then
				SetColumnValue(Columns.ModifiedOn, Nothing)
			ElseIf wSet And Not wCurrent.HasValue Then
				SetColumnValue(Columns.ModifiedOn,  New DateTime(1900,1,1))
			End If	    
		End Set
	End Property
	
	<XmlAttribute("ModifiedBy")> _
	Public Property ModifiedBy As String
		Get
		    Return GetColumnValue(Of String)(Columns.ModifiedBy)
		End Get
		Set(ByVal value As String)
			SetColumnValue(Columns.ModifiedBy, value)
		End Set
	End Property
	
	#End Region
	
	#Region "Shared Query Accessor"
	
	#End Region
    
    #Region "Recent Query Accessor"
    
    #End Region
	
	#Region "Misc Querys"
	
    ''' <summary>
    ''' Inserts a record, can be used with the Object Data Source
    ''' </summary>
    Public Shared Sub Insert(varFk_EmailEnviado As Integer,varNomeAnexo As String,varFicheiroAnexo As Byte(),varCreatedOn As DateTime,varCreatedBy As String,varModifiedOn As DateTime,varModifiedBy As String)
		' The parameterless constructor marks the item new, so Save inserts a row; the key is left
		' unset for the database to assign.
		Dim item As New EmailEnviadoAnexo()
		
		item.Fk_EmailEnviado = varFk_EmailEnviado
		
		item.NomeAnexo = varNomeAnexo
		
		item.FicheiroAnexo = varFicheiroAnexo
		
		item.CreatedOn = varCreatedOn
		
		item.CreatedBy = varCreatedBy
		
		item.ModifiedOn = varModifiedOn
		
		item.ModifiedBy = varModifiedBy
		
	
		' HttpContext.Current is Nothing outside an ASP.NET request. There the thread principal's
		' identity name is passed to Save; inside a request, the web user's name is used.
		If System.Web.HttpContext.Current Is Nothing Then
		    item.Save(Threading.Thread.CurrentPrincipal.Identity.Name)
		Else
		    item.Save(System.Web.HttpContext.Current.User.Identity.Name)
		End If
	End Sub
	
    ''' <summary>
    ''' Updates a record, can be used with the Object Data Source
    ''' </summary>
    Public Shared Sub Update(varPk_EmailEnviadoAnexo As Integer,varFk_EmailEnviado As Integer,varNomeAnexo As String,varFicheiroAnexo As Byte(),varCreatedOn As DateTime,varCreatedBy As String,varModifiedOn As DateTime,varModifiedBy As String)
		' The item is built from arguments, not loaded from the database, so the values written
		' come from the caller rather than the stored row.
		Dim item As New EmailEnviadoAnexo()
		
		' This value picks which existing row is changed.
		item.Pk_EmailEnviadoAnexo = varPk_EmailEnviadoAnexo
		
		item.Fk_EmailEnviado = varFk_EmailEnviado
		
		item.NomeAnexo = varNomeAnexo
		
		item.FicheiroAnexo = varFicheiroAnexo
		
		item.CreatedOn = varCreatedOn
		
		item.CreatedBy = varCreatedBy
		
		item.ModifiedOn = varModifiedOn
		
		item.ModifiedBy = varModifiedBy
		
	    ' The constructor marked the item new; clearing IsNew makes Save treat it as the existing
	    ' row with this key, so it updates that row instead of inserting one.
	    item.IsNew = False
		
	
		' Same user-name choice as Insert.
		If System.Web.HttpContext.Current Is Nothing Then
		    item.Save(Threading.Thread.CurrentPrincipal.Identity.Name)
		Else
		    item.Save(System.Web.HttpContext.Current.User.Identity.Name)
		End If
    End Sub
	
	#End Region
	
	#Region "Schema Accessor"
	
	''' <summary>
	''' Each accessor reads the column at a fixed index in Schema.Columns, so it depends on the
	''' order in which GetTableSchema added the columns.
	''' </summary>
	Public Shared ReadOnly Property Pk_EmailEnviadoAnexoColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(0)
		End Get
	End Property
	
	Public Shared ReadOnly Property Fk_EmailEnviadoColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(1)
		End Get
	End Property
	
	Public Shared ReadOnly Property NomeAnexoColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(2)
		End Get
	End Property
	
	Public Shared ReadOnly Property FicheiroAnexoColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(3)
		End Get
	End Property
	
	Public Shared ReadOnly Property CreatedOnColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(4)
		End Get
	End Property
	
	Public Shared ReadOnly Property CreatedByColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(5)
		End Get
	End Property
	
	Public Shared ReadOnly Property ModifiedOnColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(6)
		End Get
	End Property
	
	Public Shared ReadOnly Property ModifiedByColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(7)
		End Get
	End Property
	
	#End Region
End Class
End Namespace
