' Maps rows of the dbo table D_EncarregadoEducacao to a SubSonic ActiveRecord object, with one
' typed property per column. Every constructor first calls SetSQLProps, which builds the column
' schema once, stores it in BaseSchema and registers it with the named provider, so loading,
' defaults and queries all work from the same table description. Properties read and write through
' the base class's GetColumnValue and SetColumnValue, keyed by the name constants in the nested
' Columns structure. Nullable integer and date columns get a companion HasValue property because
' their getters cannot return null. The shared Insert and Update methods fill a new object from
' arguments and save it under the caller's identity name, and the shared column accessors select
' columns by the position they were added in.
Imports SubSonic
Imports System.Xml.Serialization

Namespace DAL
''' <summary>
''' Serializable and the XmlAttribute markers on the column properties let an instance be written
''' out as XML, but the HasValue properties are XmlIgnore. A null integer column is therefore
''' written as 0 and a null DataNascimento as the getter's fixed date, and reading that XML back
''' stores those values rather than null.
''' </summary>
<System.Serializable()> _
Public Class EncarregadoEducacao
    Inherits ActiveRecord(Of EncarregadoEducacao)
#Region ".ctors and Default Settings"
    
    ''' <summary>
    ''' Constructor for a new row. The schema must exist before SetDefaults runs, and MarkNew makes
    ''' a later Save insert rather than update.
    ''' </summary>
    Public Sub New()
      SetSQLProps
      InitSetDefaults
      MarkNew()
    End Sub
    
    ''' <summary>
    ''' Unlike the parameterless constructor, this one never calls InitSetDefaults. With
    ''' useDatabaseDefaults True, ForceDefaults supplies the values; with False, the columns stay as
    ''' the base class holds them.
    ''' </summary>
    Public Sub New(useDatabaseDefaults As Boolean)
		SetSQLProps
		if useDatabaseDefaults
			ForceDefaults()
		End If
		' The instance is marked new in both branches, so a Save from it inserts.
		MarkNew()
    End Sub
    
    ''' <summary>
    ''' Runs the base SetDefaults. Every constructor that calls it does so only after SetSQLProps,
    ''' so the schema the defaults are drawn from is already built.
    ''' </summary>
    Private Sub InitSetDefaults()
    SetDefaults()
    End Sub
    
	
	''' <summary>
	''' Defaults are set first, then LoadByKey overwrites the columns it fills from the row whose
	''' primary key matches keyID. There is no MarkNew call here, unlike the constructors for new
	''' rows.
	''' </summary>
	Public Sub New(keyID As Object)
		SetSQLProps
		InitSetDefaults
		' keyID is typed Object, but the only key column in this schema is Int32.
		LoadByKey(keyID)
	End Sub
	
	''' <summary>
	''' Same sequence as the key constructor, but the row is found by matching columnName to
	''' columnValue. columnName is a database column name such as the Columns constants, e.g.
	''' Columns.Nif gives "NIF", not the property name.
	''' </summary>
	Public Sub New(columnName As String, columnValue As Object)
		SetSQLProps
		InitSetDefaults
		LoadByParam(columnName,columnValue)
	End Sub
	
	''' <summary>
	''' Can be called repeatedly: GetTableSchema returns at once when the schema is already
	''' initialized, so each constructor can call this without rebuilding the columns.
	''' </summary>
	Protected Shared Sub SetSQLProps()
	
	GetTableSchema()
	
	End Sub
#End Region

#Region "Schema and Query Accessor"
	''' <summary>
	''' Builds the schema on first use for callers that never constructed an instance, such as
	''' CreateQuery or the positional column accessors.
	''' </summary>
	Public Shared ReadOnly Property Schema() As TableSchema.Table
        Get
            If BaseSchema Is Nothing Then
                SetSQLProps
            End If
            Return BaseSchema
        End Get
    End Property

    ''' <summary>
    ''' Builds the 22-column description of the table. The order of the Columns.Add calls fixes each
    ''' column's index, and the Column accessor properties near the end of the class read columns by
    ''' that number. Inserting, removing or reordering a block here shifts which column those
    ''' accessors return.
    ''' </summary>
    Private Shared Sub GetTableSchema()
		' When the schema is already initialized, the whole build is skipped and the existing
		' BaseSchema stays in place.
		If Not IsSchemaInitialized
			'Schema declaration
			Dim schemaTable As TableSchema.Table
			' This provider name must match the one passed to DataService.Providers at the end of
			' this method. Otherwise the schema would be built for one provider and registered
			' with another.
			schemaTable = New TableSchema.Table("D_EncarregadoEducacao", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
			schemaTable.Columns = new TableSchema.TableColumnCollection()
			schemaTable.SchemaName = "dbo"
			'columns
			
			Dim colvarPkEncarregadoEducacao As TableSchema.TableColumn
			' Index 0 and the only primary key. AutoIncrement means the database assigns the
			' value, which is why Insert never sets Pk_EncarregadoEducacao.
			colvarPkEncarregadoEducacao = New TableSchema.TableColumn(schemaTable)
			colvarPkEncarregadoEducacao.ColumnName = "PK_EncarregadoEducacao"
			colvarPkEncarregadoEducacao.DataType = DbType.Int32
			colvarPkEncarregadoEducacao.MaxLength = 0
			colvarPkEncarregadoEducacao.AutoIncrement = true
			colvarPkEncarregadoEducacao.IsNullable = false
			colvarPkEncarregadoEducacao.IsPrimaryKey = true
			colvarPkEncarregadoEducacao.IsForeignKey = false
			colvarPkEncarregadoEducacao.IsReadOnly = false
			schemaTable.Columns.Add(colvarPkEncarregadoEducacao)
			
			' Every column after the key is nullable. This is why the integer and date properties
			' below each pair with a HasValue property.
			Dim colvarTipo As TableSchema.TableColumn
			colvarTipo = New TableSchema.TableColumn(schemaTable)
			colvarTipo.ColumnName = "Tipo"
			colvarTipo.DataType = DbType.Int32
			colvarTipo.MaxLength = 0
			colvarTipo.AutoIncrement = false
			colvarTipo.IsNullable = true
			colvarTipo.IsPrimaryKey = false
			colvarTipo.IsForeignKey = false
			colvarTipo.IsReadOnly = false
			schemaTable.Columns.Add(colvarTipo)
			
			Dim colvarNome As TableSchema.TableColumn
			colvarNome = New TableSchema.TableColumn(schemaTable)
			colvarNome.ColumnName = "Nome"
			colvarNome.DataType = DbType.AnsiString
			' MaxLength records the column size in the schema, e.g. 255 for Nome and 50 for
			' Telefone, Telemovel and Fax. The property setters below do not check string length
			' themselves.
			colvarNome.MaxLength = 255
			colvarNome.AutoIncrement = false
			colvarNome.IsNullable = true
			colvarNome.IsPrimaryKey = false
			colvarNome.IsForeignKey = false
			colvarNome.IsReadOnly = false
			schemaTable.Columns.Add(colvarNome)
			
			Dim colvarResidencia As TableSchema.TableColumn
			colvarResidencia = New TableSchema.TableColumn(schemaTable)
			colvarResidencia.ColumnName = "Residencia"
			colvarResidencia.DataType = DbType.AnsiString
			colvarResidencia.MaxLength = 255
			colvarResidencia.AutoIncrement = false
			colvarResidencia.IsNullable = true
			colvarResidencia.IsPrimaryKey = false
			colvarResidencia.IsForeignKey = false
			colvarResidencia.IsReadOnly = false
			schemaTable.Columns.Add(colvarResidencia)
			
			' The FK_ columns are declared as plain Int32 with IsForeignKey False, so the schema
			' records no link to other tables for them.
			Dim colvarFkCodigoPostal As TableSchema.TableColumn
			colvarFkCodigoPostal = New TableSchema.TableColumn(schemaTable)
			colvarFkCodigoPostal.ColumnName = "FK_CodigoPostal"
			colvarFkCodigoPostal.DataType = DbType.Int32
			colvarFkCodigoPostal.MaxLength = 0
			colvarFkCodigoPostal.AutoIncrement = false
			colvarFkCodigoPostal.IsNullable = true
			colvarFkCodigoPostal.IsPrimaryKey = false
			colvarFkCodigoPostal.IsForeignKey = false
			colvarFkCodigoPostal.IsReadOnly = false
			schemaTable.Columns.Add(colvarFkCodigoPostal)
			
			Dim colvarTelefone As TableSchema.TableColumn
			colvarTelefone = New TableSchema.TableColumn(schemaTable)
			colvarTelefone.ColumnName = "Telefone"
			colvarTelefone.DataType = DbType.AnsiString
			colvarTelefone.MaxLength = 50
			colvarTelefone.AutoIncrement = false
			colvarTelefone.IsNullable = true
			colvarTelefone.IsPrimaryKey = false
			colvarTelefone.IsForeignKey = false
			colvarTelefone.IsReadOnly = false
			schemaTable.Columns.Add(colvarTelefone)
			
			Dim colvarTelemovel As TableSchema.TableColumn
			colvarTelemovel = New TableSchema.TableColumn(schemaTable)
			colvarTelemovel.ColumnName = "Telemovel"
			colvarTelemovel.DataType = DbType.AnsiString
			colvarTelemovel.MaxLength = 50
			colvarTelemovel.AutoIncrement = false
			colvarTelemovel.IsNullable = true
			colvarTelemovel.IsPrimaryKey = false
			colvarTelemovel.IsForeignKey = false
			colvarTelemovel.IsReadOnly = false
			schemaTable.Columns.Add(colvarTelemovel)
			
			Dim colvarFax As TableSchema.TableColumn
			colvarFax = New TableSchema.TableColumn(schemaTable)
			colvarFax.ColumnName = "Fax"
			colvarFax.DataType = DbType.AnsiString
			colvarFax.MaxLength = 50
			colvarFax.AutoIncrement = false
			colvarFax.IsNullable = true
			colvarFax.IsPrimaryKey = false
			colvarFax.IsForeignKey = false
			colvarFax.IsReadOnly = false
			schemaTable.Columns.Add(colvarFax)
			
			Dim colvarEmail As TableSchema.TableColumn
			colvarEmail = New TableSchema.TableColumn(schemaTable)
			colvarEmail.ColumnName = "Email"
			colvarEmail.DataType = DbType.AnsiString
			colvarEmail.MaxLength = 255
			colvarEmail.AutoIncrement = false
			colvarEmail.IsNullable = true
			colvarEmail.IsPrimaryKey = false
			colvarEmail.IsForeignKey = false
			colvarEmail.IsReadOnly = false
			schemaTable.Columns.Add(colvarEmail)
			
			' Exposed through the Nif property. The constant Columns.Nif holds the upper-case
			' "NIF" that matches this ColumnName.
			Dim colvarNif As TableSchema.TableColumn
			colvarNif = New TableSchema.TableColumn(schemaTable)
			colvarNif.ColumnName = "NIF"
			colvarNif.DataType = DbType.Int32
			colvarNif.MaxLength = 0
			colvarNif.AutoIncrement = false
			colvarNif.IsNullable = true
			colvarNif.IsPrimaryKey = false
			colvarNif.IsForeignKey = false
			colvarNif.IsReadOnly = false
			schemaTable.Columns.Add(colvarNif)
			
			Dim colvarFkNacionalidade As TableSchema.TableColumn
			colvarFkNacionalidade = New TableSchema.TableColumn(schemaTable)
			colvarFkNacionalidade.ColumnName = "FK_Nacionalidade"
			colvarFkNacionalidade.DataType = DbType.Int32
			colvarFkNacionalidade.MaxLength = 0
			colvarFkNacionalidade.AutoIncrement = false
			colvarFkNacionalidade.IsNullable = true
			colvarFkNacionalidade.IsPrimaryKey = false
			colvarFkNacionalidade.IsForeignKey = false
			colvarFkNacionalidade.IsReadOnly = false
			schemaTable.Columns.Add(colvarFkNacionalidade)
			
			Dim colvarFkNaturalidade As TableSchema.TableColumn
			colvarFkNaturalidade = New TableSchema.TableColumn(schemaTable)
			colvarFkNaturalidade.ColumnName = "FK_Naturalidade"
			colvarFkNaturalidade.DataType = DbType.Int32
			colvarFkNaturalidade.MaxLength = 0
			colvarFkNaturalidade.AutoIncrement = false
			colvarFkNaturalidade.IsNullable = true
			colvarFkNaturalidade.IsPrimaryKey = false
			colvarFkNaturalidade.IsForeignKey = false
			colvarFkNaturalidade.IsReadOnly = false
			schemaTable.Columns.Add(colvarFkNaturalidade)
			
			Dim colvarFkDistrito As TableSchema.TableColumn
			colvarFkDistrito = New TableSchema.TableColumn(schemaTable)
			colvarFkDistrito.ColumnName = "FK_Distrito"
			colvarFkDistrito.DataType = DbType.Int32
			colvarFkDistrito.MaxLength = 0
			colvarFkDistrito.AutoIncrement = false
			colvarFkDistrito.IsNullable = true
			colvarFkDistrito.IsPrimaryKey = false
			colvarFkDistrito.IsForeignKey = false
			colvarFkDistrito.IsReadOnly = false
			schemaTable.Columns.Add(colvarFkDistrito)
			
			Dim colvarFkConcelho As TableSchema.TableColumn
			colvarFkConcelho = New TableSchema.TableColumn(schemaTable)
			colvarFkConcelho.ColumnName = "FK_Concelho"
			colvarFkConcelho.DataType = DbType.Int32
			colvarFkConcelho.MaxLength = 0
			colvarFkConcelho.AutoIncrement = false
			colvarFkConcelho.IsNullable = true
			colvarFkConcelho.IsPrimaryKey = false
			colvarFkConcelho.IsForeignKey = false
			colvarFkConcelho.IsReadOnly = false
			schemaTable.Columns.Add(colvarFkConcelho)
			
			Dim colvarFkFreguesia As TableSchema.TableColumn
			colvarFkFreguesia = New TableSchema.TableColumn(schemaTable)
			colvarFkFreguesia.ColumnName = "FK_Freguesia"
			colvarFkFreguesia.DataType = DbType.Int32
			colvarFkFreguesia.MaxLength = 0
			colvarFkFreguesia.AutoIncrement = false
			colvarFkFreguesia.IsNullable = true
			colvarFkFreguesia.IsPrimaryKey = false
			colvarFkFreguesia.IsForeignKey = false
			colvarFkFreguesia.IsReadOnly = false
			schemaTable.Columns.Add(colvarFkFreguesia)
			
			Dim colvarFkFormacaoProfissional As TableSchema.TableColumn
			colvarFkFormacaoProfissional = New TableSchema.TableColumn(schemaTable)
			colvarFkFormacaoProfissional.ColumnName = "FK_FormacaoProfissional"
			colvarFkFormacaoProfissional.DataType = DbType.Int32
			colvarFkFormacaoProfissional.MaxLength = 0
			colvarFkFormacaoProfissional.AutoIncrement = false
			colvarFkFormacaoProfissional.IsNullable = true
			colvarFkFormacaoProfissional.IsPrimaryKey = false
			colvarFkFormacaoProfissional.IsForeignKey = false
			colvarFkFormacaoProfissional.IsReadOnly = false
			schemaTable.Columns.Add(colvarFkFormacaoProfissional)
			
			Dim colvarFkProfissao As TableSchema.TableColumn
			colvarFkProfissao = New TableSchema.TableColumn(schemaTable)
			colvarFkProfissao.ColumnName = "FK_Profissao"
			colvarFkProfissao.DataType = DbType.Int32
			colvarFkProfissao.MaxLength = 0
			colvarFkProfissao.AutoIncrement = false
			colvarFkProfissao.IsNullable = true
			colvarFkProfissao.IsPrimaryKey = false
			colvarFkProfissao.IsForeignKey = false
			colvarFkProfissao.IsReadOnly = false
			schemaTable.Columns.Add(colvarFkProfissao)
			
			Dim colvarFkSituacaoEmprego As TableSchema.TableColumn
			colvarFkSituacaoEmprego = New TableSchema.TableColumn(schemaTable)
			colvarFkSituacaoEmprego.ColumnName = "FK_SituacaoEmprego"
			colvarFkSituacaoEmprego.DataType = DbType.Int32
			colvarFkSituacaoEmprego.MaxLength = 0
			colvarFkSituacaoEmprego.AutoIncrement = false
			colvarFkSituacaoEmprego.IsNullable = true
			colvarFkSituacaoEmprego.IsPrimaryKey = false
			colvarFkSituacaoEmprego.IsForeignKey = false
			colvarFkSituacaoEmprego.IsReadOnly = false
			schemaTable.Columns.Add(colvarFkSituacaoEmprego)
			
			' The only DateTime column. Its property substitutes a fixed date for null, where the
			' integer properties substitute 0.
			Dim colvarDataNascimento As TableSchema.TableColumn
			colvarDataNascimento = New TableSchema.TableColumn(schemaTable)
			colvarDataNascimento.ColumnName = "DataNascimento"
			colvarDataNascimento.DataType = DbType.DateTime
			colvarDataNascimento.MaxLength = 0
			colvarDataNascimento.AutoIncrement = false
			colvarDataNascimento.IsNullable = true
			colvarDataNascimento.IsPrimaryKey = false
			colvarDataNascimento.IsForeignKey = false
			colvarDataNascimento.IsReadOnly = false
			schemaTable.Columns.Add(colvarDataNascimento)
			
			Dim colvarIdTipoDoc As TableSchema.TableColumn
			colvarIdTipoDoc = New TableSchema.TableColumn(schemaTable)
			colvarIdTipoDoc.ColumnName = "IdTipoDoc"
			colvarIdTipoDoc.DataType = DbType.Int32
			colvarIdTipoDoc.MaxLength = 0
			colvarIdTipoDoc.AutoIncrement = false
			colvarIdTipoDoc.IsNullable = true
			colvarIdTipoDoc.IsPrimaryKey = false
			colvarIdTipoDoc.IsForeignKey = false
			colvarIdTipoDoc.IsReadOnly = false
			schemaTable.Columns.Add(colvarIdTipoDoc)
			
			Dim colvarDocIdent As TableSchema.TableColumn
			colvarDocIdent = New TableSchema.TableColumn(schemaTable)
			colvarDocIdent.ColumnName = "DocIdent"
			colvarDocIdent.DataType = DbType.AnsiString
			colvarDocIdent.MaxLength = 100
			colvarDocIdent.AutoIncrement = false
			colvarDocIdent.IsNullable = true
			colvarDocIdent.IsPrimaryKey = false
			colvarDocIdent.IsForeignKey = false
			colvarDocIdent.IsReadOnly = false
			schemaTable.Columns.Add(colvarDocIdent)
			
			Dim colvarSexo As TableSchema.TableColumn
			colvarSexo = New TableSchema.TableColumn(schemaTable)
			colvarSexo.ColumnName = "Sexo"
			colvarSexo.DataType = DbType.AnsiString
			colvarSexo.MaxLength = 10
			colvarSexo.AutoIncrement = false
			colvarSexo.IsNullable = true
			colvarSexo.IsPrimaryKey = false
			colvarSexo.IsForeignKey = false
			colvarSexo.IsReadOnly = false
			schemaTable.Columns.Add(colvarSexo)
			
			' Schema returns this BaseSchema value. Adding the schema to the provider under the
			' table name lets queries built through that provider resolve this table later.
			BaseSchema = schemaTable
			'add this schema to the provider
			'so we can query it later
			DataService.Providers("SubSonicProviderTelsaTra").AddSchema("D_EncarregadoEducacao",schemaTable)
		End If
	End Sub
	
	''' <summary>
	''' Going through Schema ensures the schema exists even when no instance has been created yet.
	''' </summary>
	Public Shared Function CreateQuery() As Query
		Return New Query(Schema)
	End Function
#End Region

#Region "Props"
	  
	''' <summary>
	''' No HasValue companion here, because the schema marks this column as not nullable; the value
	''' is read directly as Integer.
	''' </summary>
	<XmlAttribute("Pk_EncarregadoEducacao")> _
	Public Property Pk_EncarregadoEducacao As Integer 
		Get
			Return GetColumnValue(Of Integer)(Columns.Pk_EncarregadoEducacao)
		End Get
		Set
			SetColumnValue(Columns.Pk_EncarregadoEducacao, Value)
		End Set
	End Property
		
	''' <summary>
	''' An Integer getter cannot return null: Return Nothing in an Integer function yields 0. A NULL
	''' Tipo and a stored 0 therefore both read as 0, and TipoHasValue is the only way to tell them
	''' apart. The same holds for every Integer property below that has a HasValue pair.
	''' </summary>
	<XmlAttribute("Tipo")> _
	Public Property Tipo As Integer 
		Get
			Dim temp As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Tipo)
			If Not temp.HasValue Then
				Return Nothing
			Else
				Return temp.Value
			End If
		End Get
		Set
			' The setter always stores an Integer, so it can never write NULL. Clearing the column
			' is done by setting TipoHasValue to False.
			SetColumnValue(Columns.Tipo, Value)
		End Set
	End Property
	
	''' <summary>
	''' Reads the raw nullable value, so unlike Tipo it distinguishes a null column from a stored 0.
	''' </summary>
	<XmlIgnore()> _
	Public Property TipoHasValue As Boolean
		Get
			Dim temp As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Tipo)
			If temp.HasValue Then
				Return True
			Else
				Return False
			End If
		End Get
		Set
			' Setter rules: False clears the column to null; True on a null column stores 0; True
			' on a column that already holds a value leaves it unchanged. For example, with Tipo
			' at 7, setting True keeps 7, while setting False makes TipoHasValue False and Tipo
			' read as 0.
			Dim temp As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Tipo)
			If Not Value Then
				SetColumnValue(Columns.Tipo, Nothing)
			ElseIf Value and Not temp.HasValue Then
				SetColumnValue(Columns.Tipo, 0)
			End If
		End Set
	End Property
		
	''' <summary>
	''' String properties have no HasValue companion. The value passes to and from GetColumnValue
	''' and SetColumnValue with no conversion.
	''' </summary>
	<XmlAttribute("Nome")> _
	Public Property Nome As String 
		Get
			Return GetColumnValue(Of String)(Columns.Nome)
		End Get
		Set
			SetColumnValue(Columns.Nome, Value)
		End Set
	End Property
		
	<XmlAttribute("Residencia")> _
	Public Property Residencia As String 
		Get
			Return GetColumnValue(Of String)(Columns.Residencia)
		End Get
		Set
			SetColumnValue(Columns.Residencia, Value)
		End Set
	End Property
		
	''' <summary>
	''' Same pattern as Tipo: a null reads as 0, and only Fk_CodigoPostalHasValue can make the
	''' column null again.
	''' </summary>
	<XmlAttribute("Fk_CodigoPostal")> _
	Public Property Fk_CodigoPostal As Integer 
		Get
			Dim temp As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_CodigoPostal)
			If Not temp.HasValue Then
				Return Nothing
			Else
				Return temp.Value
			End If
		End Get
		Set
			SetColumnValue(Columns.Fk_CodigoPostal, Value)
		End Set
	End Property
	
	<XmlIgnore()> _
	Public Property Fk_CodigoPostalHasValue As Boolean
		Get
			Dim temp As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_CodigoPostal)
			If temp.HasValue Then
				Return True
			Else
				Return False
			End If
		End Get
		Set
			Dim temp As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_CodigoPostal)
			If Not Value Then
				SetColumnValue(Columns.Fk_CodigoPostal, Nothing)
			ElseIf Value and Not temp.HasValue Then
				SetColumnValue(Columns.Fk_CodigoPostal, 0)
			End If
		End Set
	End Property
		
	<XmlAttribute("Telefone")> _
	Public Property Telefone As String 
		Get
			Return GetColumnValue(Of String)(Columns.Telefone)
		End Get
		Set
			SetColumnValue(Columns.Telefone, Value)
		End Set
	End Property
		
	<XmlAttribute("Telemovel")> _
	Public Property Telemovel As String 
		Get
			Return GetColumnValue(Of String)(Columns.Telemovel)
		End Get
		Set
			SetColumnValue(Columns.Telemovel, Value)
		End Set
	End Property
		
	<XmlAttribute("Fax")> _
	Public Property Fax As String 
		Get
			Return GetColumnValue(Of String)(Columns.Fax)
		End Get
		Set
			SetColumnValue(Columns.Fax, Value)
		End Set
	End Property
		
	<XmlAttribute("Email")> _
	Public Property Email As String 
		Get
			Return GetColumnValue(Of String)(Columns.Email)
		End Get
		Set
			SetColumnValue(Columns.Email, Value)
		End Set
	End Property
		
	''' <summary>
	''' The schema types NIF as Int32, so only values in the Integer range can be held. A null reads
	''' as 0 like the other integer properties.
	''' </summary>
	<XmlAttribute("Nif")> _
	Public Property Nif As Integer 
		Get
			Dim temp As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Nif)
			If Not temp.HasValue Then
				Return Nothing
			Else
				Return temp.Value
			End If
		End Get
		Set
			SetColumnValue(Columns.Nif, Value)
		End Set
	End Property
	
	<XmlIgnore()> _
	Public Property NifHasValue As Boolean
		Get
			Dim temp As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Nif)
			If temp.HasValue Then
				Return True
			Else
				Return False
			End If
		End Get
		Set
			Dim temp As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Nif)
			If Not Value Then
				SetColumnValue(Columns.Nif, Nothing)
			ElseIf Value and Not temp.HasValue Then
				SetColumnValue(Columns.Nif, 0)
			End If
		End Set
	End Property
		
	<XmlAttribute("Fk_Nacionalidade")> _
	Public Property Fk_Nacionalidade As Integer 
		Get
			Dim temp As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Nacionalidade)
			If Not temp.HasValue Then
				Return Nothing
			Else
				Return temp.Value
			End If
		End Get
		Set
			SetColumnValue(Columns.Fk_Nacionalidade, Value)
		End Set
	End Property
	
	<XmlIgnore()> _
	Public Property Fk_NacionalidadeHasValue As Boolean
		Get
			Dim temp As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Nacionalidade)
			If temp.HasValue Then
				Return True
			Else
				Return False
			End If
		End Get
		Set
			Dim temp As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Nacionalidade)
			If Not Value Then
				SetColumnValue(Columns.Fk_Nacionalidade, Nothing)
			ElseIf Value and Not temp.HasValue Then
				SetColumnValue(Columns.Fk_Nacionalidade, 0)
			End If
		End Set
	End Property
		
	<XmlAttribute("Fk_Naturalidade")> _
	Public Property Fk_Naturalidade As Integer 
		Get
			Dim temp As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Naturalidade)
			If Not temp.HasValue Then
				Return Nothing
			Else
				Return temp.Value
			End If
		End Get
		Set
			SetColumnValue(Columns.Fk_Naturalidade, Value)
		End Set
	End Property
	
	<XmlIgnore()> _
	Public Property Fk_NaturalidadeHasValue As Boolean
		Get
			Dim temp As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Naturalidade)
			If temp.HasValue Then
				Return True
			Else
				Return False
			End If
		End Get
		Set
			Dim temp As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Naturalidade)
			If Not Value Then
				SetColumnValue(Columns.Fk_Naturalidade, Nothing)
			ElseIf Value and Not temp.HasValue Then
				SetColumnValue(Columns.Fk_Naturalidade, 0)
			End If
		End Set
	End Property
		
	<XmlAttribute("Fk_Distrito")> _
	Public Property Fk_Distrito As Integer 
		Get
			Dim temp As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Distrito)
			If Not temp.HasValue Then
				Return Nothing
			Else
				Return temp.Value
			End If
		End Get
		Set
			SetColumnValue(Columns.Fk_Distrito, Value)
		End Set
	End Property
	
	<XmlIgnore()> _
	Public Property Fk_DistritoHasValue As Boolean
		Get
			Dim temp As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Distrito)
			If temp.HasValue Then
				Return True
			Else
				Return False
			End If
		End Get
		Set
			Dim temp As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Distrito)
			If Not Value Then
				SetColumnValue(Columns.Fk_Distrito, Nothing)
			ElseIf Value and Not temp.HasValue Then
				SetColumnValue(Columns.Fk_Distrito, 0)
			End If
		End Set
	End Property
		
	<XmlAttribute("Fk_Concelho")> _
	Public Property Fk_Concelho As Integer 
		Get
			Dim temp As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Concelho)
			If Not temp.HasValue Then
				Return Nothing
			Else
				Return temp.Value
			End If
		End Get
		Set
			SetColumnValue(Columns.Fk_Concelho, Value)
		End Set
	End Property
	
	<XmlIgnore()> _
	Public Property Fk_ConcelhoHasValue As Boolean
		Get
			Dim temp As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Concelho)
			If temp.HasValue Then
				Return True
			Else
				Return False
			End If
		End Get
		Set
			Dim temp As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Concelho)
			If Not Value Then
				SetColumnValue(Columns.Fk_Concelho, Nothing)
			ElseIf Value and Not temp.HasValue Then
				SetColumnValue(Columns.Fk_Concelho, 0)
			End If
		End Set
	End Property
		
	<XmlAttribute("Fk_Freguesia")> _
	Public Property Fk_Freguesia As Integer 
		Get
			Dim temp As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Freguesia)
			If Not temp.HasValue Then
				Return Nothing
			Else
				Return temp.Value
			End If
		End Get
		Set
			SetColumnValue(Columns.Fk_Freguesia, Value)
		End Set
	End Property
	
	<XmlIgnore()> _
	Public Property Fk_FreguesiaHasValue As Boolean
		Get
			Dim temp As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Freguesia)
			If temp.HasValue Then
				Return True
			Else
				Return False
			End If
		End Get
		Set
			Dim temp As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Freguesia)
			If Not Value Then
				SetColumnValue(Columns.Fk_Freguesia, Nothing)
			ElseIf Value and Not temp.HasValue Then
				SetColumnValue(Columns.Fk_Freguesia, 0)
			End If
		End Set
	End Property
		
	<XmlAttribute("Fk_FormacaoProfissional")> _
	Public Property Fk_FormacaoProfissional As Integer 
		Get
			Dim temp As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_FormacaoProfissional)
			If Not temp.HasValue Then
				Return Nothing
			Else
				Return temp.Value
			End If
		End Get
		Set
			SetColumnValue(Columns.Fk_FormacaoProfissional, Value)
		End Set
	End Property
	
	<XmlIgnore()> _
	Public Property Fk_FormacaoProfissionalHasValue As Boolean
		Get
			Dim temp As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_FormacaoProfissional)
			If temp.HasValue Then
				Return True
			Else
				Return False
			End If
		End Get
		Set
			Dim temp As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_FormacaoProfissional)
			If Not Value Then
				SetColumnValue(Columns.Fk_FormacaoProfissional, Nothing)
			ElseIf Value and Not temp.HasValue Then
				SetColumnValue(Columns.Fk_FormacaoProfissional, 0)
			End If
		End Set
	End Property
		
	<XmlAttribute("Fk_Profissao")> _
	Public Property Fk_Profissao As Integer 
		Get
			Dim temp As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Profissao)
			If Not temp.HasValue Then
				Return Nothing
			Else
				Return temp.Value
			End If
		End Get
		Set
			SetColumnValue(Columns.Fk_Profissao, Value)
		End Set
	End Property
	
	<XmlIgnore()> _
	Public Property Fk_ProfissaoHasValue As Boolean
		Get
			Dim temp As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Profissao)
			If temp.HasValue Then
				Return True
			Else
				Return False
			End If
		End Get
		Set
			Dim temp As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Profissao)
			If Not Value Then
				SetColumnValue(Columns.Fk_Profissao, Nothing)
			ElseIf Value and Not temp.HasValue Then
				SetColumnValue(Columns.Fk_Profissao, 0)
			End If
		End Set
	End Property
		
	<XmlAttribute("Fk_SituacaoEmprego")> _
	Public Property Fk_SituacaoEmprego As Integer 
		Get
			Dim temp As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_SituacaoEmprego)
			If Not temp.HasValue Then
				Return Nothing
			Else
				Return temp.Value
			End If
		End Get
		Set
			SetColumnValue(Columns.Fk_SituacaoEmprego, Value)
		End Set
	End Property
	
	<XmlIgnore()> _
	Public Property Fk_SituacaoEmpregoHasValue As Boolean
		Get
			Dim temp As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_SituacaoEmprego)
			If temp.HasValue Then
				Return True
			Else
				Return False
			End If
		End Get
		Set
			Dim temp As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_SituacaoEmprego)
			If Not Value Then
				SetColumnValue(Columns.Fk_SituacaoEmprego, Nothing)
			ElseIf Value and Not temp.HasValue Then
				SetColumnValue(Columns.Fk_SituacaoEmprego, 0)
			End If
		End Set
	End Property
		
	''' <summary>
	''' A null column reads as the fixed DateTime built in this getter, not as Nothing or
	''' DateTime.MinValue. Code comparing against that date cannot tell a stored value of that date
	''' from null; DataNascimentoHasValue can.
	''' </summary>
	<XmlAttribute("DataNascimento")> _
	Public Property DataNascimento As DateTime 
		Get
			Dim temp As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.DataNascimento)
			If Not temp.HasValue Then
				Return new DateTime(1900, 1, 1)
			Else
				Return temp.Value
			End If
		End Get
		Set
			SetColumnValue(Columns.DataNascimento, Value)
		End Set
	End Property
	
	<XmlIgnore()> _
	Public Property DataNascimentoHasValue As Boolean
		Get
			Dim temp As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.DataNascimento)
			If temp.HasValue Then
				Return True
			Else
				Return False
			End If
		End Get
		Set
			Dim temp As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.DataNascimento)
			' False writes null. True on a null column stores the same fixed DateTime the getter
			' returns for null, so DataNascimento reads the same before and after, and only
			' DataNascimentoHasValue changes.
			If Not Value Then
				SetColumnValue(Columns.DataNascimento, Nothing)
			ElseIf Value and Not temp.HasValue Then
				SetColumnValue(Columns.DataNascimento, new DateTime(1900, 1, 1))
			End If
		End Set
	End Property
		
	<XmlAttribute("IdTipoDoc")> _
	Public Property IdTipoDoc As Integer 
		Get
			Dim temp As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.IdTipoDoc)
			If Not temp.HasValue Then
				Return Nothing
			Else
				Return temp.Value
			End If
		End Get
		Set
			SetColumnValue(Columns.IdTipoDoc, Value)
		End Set
	End Property
	
	<XmlIgnore()> _
	Public Property IdTipoDocHasValue As Boolean
		Get
			Dim temp As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.IdTipoDoc)
			If temp.HasValue Then
				Return True
			Else
				Return False
			End If
		End Get
		Set
			Dim temp As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.IdTipoDoc)
			If Not Value Then
				SetColumnValue(Columns.IdTipoDoc, Nothing)
			ElseIf Value and Not temp.HasValue Then
				SetColumnValue(Columns.IdTipoDoc, 0)
			End If
		End Set
	End Property
		
	<XmlAttribute("DocIdent")> _
	Public Property DocIdent As String 
		Get
			Return GetColumnValue(Of String)(Columns.DocIdent)
		End Get
		Set
			SetColumnValue(Columns.DocIdent, Value)
		End Set
	End Property
		
	<XmlAttribute("Sexo")> _
	Public Property Sexo As String 
		Get
			Return GetColumnValue(Of String)(Columns.Sexo)
		End Get
		Set
			SetColumnValue(Columns.Sexo, Value)
		End Set
	End Property
		
#End Region


#Region "Inserts"
	
	' Simple insert
	Public Shared Sub Insert(varTipo As Integer,varNome As String,varResidencia As String,varFk_CodigoPostal As Integer,varTelefone As String,varTelemovel As String,varFax As String,varEmail As String,varNif As Integer,varFk_Nacionalidade As Integer,varFk_Naturalidade As Integer,varFk_Distrito As Integer,varFk_Concelho As Integer,varFk_Freguesia As Integer,varFk_FormacaoProfissional As Integer,varFk_Profissao As Integer,varFk_SituacaoEmprego As Integer,varDataNascimento As DateTime,varIdTipoDoc As Integer,varDocIdent As String,varSexo As String)
		' The object starts from the parameterless constructor, so it is marked new and holds the
		' defaults until each argument overwrites its column. The key is not assigned because the
		' database generates it. All integer and date parameters are non-nullable, so this method
		' gives each of those columns a value, 0 included, and cannot leave them null. Only the
		' String arguments can be Nothing.
		Dim item As EncarregadoEducacao = New EncarregadoEducacao()
		
		item.Tipo = varTipo
		
		item.Nome = varNome
		
		item.Residencia = varResidencia
		
		item.Fk_CodigoPostal = varFk_CodigoPostal
		
		item.Telefone = varTelefone
		
		item.Telemovel = varTelemovel
		
		item.Fax = varFax
		
		item.Email = varEmail
		
		item.Nif = varNif
		
		item.Fk_Nacionalidade = varFk_Nacionalidade
		
		item.Fk_Naturalidade = varFk_Naturalidade
		
		item.Fk_Distrito = varFk_Distrito
		
		item.Fk_Concelho = varFk_Concelho
		
		item.Fk_Freguesia = varFk_Freguesia
		
		item.Fk_FormacaoProfissional = varFk_FormacaoProfissional
		
		item.Fk_Profissao = varFk_Profissao
		
		item.Fk_SituacaoEmprego = varFk_SituacaoEmprego
		
		' Assigning a DateTime always stores a value. Passing the getter's fixed fallback date
		' therefore saves that date rather than null.
		item.DataNascimento = varDataNascimento
		
		item.IdTipoDoc = varIdTipoDoc
		
		item.DocIdent = varDocIdent
		
		item.Sexo = varSexo
		
	
		' Chooses the name passed to Save. Inside a web request it is the request user's identity
		' name; otherwise, for example outside a web context, it is the current thread principal's
		' identity name.
		if System.Web.HttpContext.Current IsNot Nothing
		  item.Save(System.Web.HttpContext.Current.User.Identity.Name)
		Else   
		  item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
		End If
	End Sub
	
#End Region


#Region "Updates"
	
	' Update auto-generated method
	Public Shared Sub Update(varPk_EncarregadoEducacao As Integer,varTipo As Integer,varNome As String,varResidencia As String,varFk_CodigoPostal As Integer,varTelefone As String,varTelemovel As String,varFax As String,varEmail As String,varNif As Integer,varFk_Nacionalidade As Integer,varFk_Naturalidade As Integer,varFk_Distrito As Integer,varFk_Concelho As Integer,varFk_Freguesia As Integer,varFk_FormacaoProfissional As Integer,varFk_Profissao As Integer,varFk_SituacaoEmprego As Integer,varDataNascimento As DateTime,varIdTipoDoc As Integer,varDocIdent As String,varSexo As String)
		' Builds a fresh object instead of loading the existing row, so the values saved come only
		' from the arguments. The same non-nullable limits as Insert apply, and the key from
		' varPk_EncarregadoEducacao selects the target row.
		Dim item As EncarregadoEducacao = New EncarregadoEducacao()
		
		    item.Pk_EncarregadoEducacao = varPk_EncarregadoEducacao
		    
		    item.Tipo = varTipo
		    
		    item.Nome = varNome
		    
		    item.Residencia = varResidencia
		    
		    item.Fk_CodigoPostal = varFk_CodigoPostal
		    
		    item.Telefone = varTelefone
		    
		    item.Telemovel = varTelemovel
		    
		    item.Fax = varFax
		    
		    item.Email = varEmail
		    
		    item.Nif = varNif
		    
		    item.Fk_Nacionalidade = varFk_Nacionalidade
		    
		    item.Fk_Naturalidade = varFk_Naturalidade
		    
		    item.Fk_Distrito = varFk_Distrito
		    
		    item.Fk_Concelho = varFk_Concelho
		    
		    item.Fk_Freguesia = varFk_Freguesia
		    
		    item.Fk_FormacaoProfissional = varFk_FormacaoProfissional
		    
		    item.Fk_Profissao = varFk_Profissao
		    
		    item.Fk_SituacaoEmprego = varFk_SituacaoEmprego
		    
		    item.DataNascimento = varDataNascimento
		    
		    item.IdTipoDoc = varIdTipoDoc
		    
		    item.DocIdent = varDocIdent
		    
		    item.Sexo = varSexo
		    
	      ' Marking the object as not new makes Save update the row with the assigned key. Without
	      ' this, the parameterless constructor's MarkNew would make Save attempt an insert.
	      item.IsNew = false
		
		if System.Web.HttpContext.Current IsNot Nothing
		  item.Save(System.Web.HttpContext.Current.User.Identity.Name)
		Else   
		  item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
		End If
	End Sub
	
#End Region

#Region "Columns Struct"
	''' <summary>
	''' Each positional accessor returns Schema.Columns at the index its column was added in
	''' GetTableSchema, from 0 for the key through 21 for Sexo. They depend on that order, not on
	''' the column name.
	''' </summary>
	Public Shared ReadOnly Property Pk_EncarregadoEducacaoColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(0)
		End Get
	End Property
	
	Public Shared ReadOnly Property TipoColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(1)
		End Get
	End Property
	
	Public Shared ReadOnly Property NomeColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(2)
		End Get
	End Property
	
	Public Shared ReadOnly Property ResidenciaColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(3)
		End Get
	End Property
	
	Public Shared ReadOnly Property Fk_CodigoPostalColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(4)
		End Get
	End Property
	
	Public Shared ReadOnly Property TelefoneColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(5)
		End Get
	End Property
	
	Public Shared ReadOnly Property TelemovelColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(6)
		End Get
	End Property
	
	Public Shared ReadOnly Property FaxColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(7)
		End Get
	End Property
	
	Public Shared ReadOnly Property EmailColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(8)
		End Get
	End Property
	
	Public Shared ReadOnly Property NifColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(9)
		End Get
	End Property
	
	Public Shared ReadOnly Property Fk_NacionalidadeColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(10)
		End Get
	End Property
	
	Public Shared ReadOnly Property Fk_NaturalidadeColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(11)
		End Get
	End Property
	
	Public Shared ReadOnly Property Fk_DistritoColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(12)
		End Get
	End Property
	
	Public Shared ReadOnly Property Fk_ConcelhoColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(13)
		End Get
	End Property
	
	Public Shared ReadOnly Property Fk_FreguesiaColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(14)
		End Get
	End Property
	
	Public Shared ReadOnly Property Fk_FormacaoProfissionalColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(15)
		End Get
	End Property
	
	Public Shared ReadOnly Property Fk_ProfissaoColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(16)
		End Get
	End Property
	
	Public Shared ReadOnly Property Fk_SituacaoEmpregoColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(17)
		End Get
	End Property
	
	Public Shared ReadOnly Property DataNascimentoColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(18)
		End Get
	End Property
	
	Public Shared ReadOnly Property IdTipoDocColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(19)
		End Get
	End Property
	
	Public Shared ReadOnly Property DocIdentColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(20)
		End Get
	End Property
	
	''' <summary>
	''' Sexo is the last of the 22 columns, at index 21. A column added after it in GetTableSchema
	''' would take index 22.
	''' </summary>
	Public Shared ReadOnly Property SexoColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(21)
		End Get
	End Property
	
#End Region	

#Region "Columns Struct"
	''' <summary>
	''' Holds the database column names that every property uses as keys. Some differ from the
	''' property names, e.g. Pk_EncarregadoEducacao maps to "PK_EncarregadoEducacao" and Nif to
	''' "NIF". These strings, not the property names, must match ColumnName in GetTableSchema.
	''' </summary>
	Public Structure Columns
		
		 ''' <summary>
		 ''' A Visual Basic Structure must declare at least one instance member variable, and every
		 ''' other member here is Shared. This field satisfies that rule; nothing in the class reads
		 ''' it.
		 ''' </summary>
		 Dim x as Integer
		Public Shared Pk_EncarregadoEducacao As String = "PK_EncarregadoEducacao"
		Public Shared Tipo As String = "Tipo"
		Public Shared Nome As String = "Nome"
		Public Shared Residencia As String = "Residencia"
		Public Shared Fk_CodigoPostal As String = "FK_CodigoPostal"
		Public Shared Telefone As String = "Telefone"
		Public Shared Telemovel As String = "Telemovel"
		Public Shared Fax As String = "Fax"
		Public Shared Email As String = "Email"
		Public Shared Nif As String = "NIF"
		Public Shared Fk_Nacionalidade As String = "FK_Nacionalidade"
		Public Shared Fk_Naturalidade As String = "FK_Naturalidade"
		Public Shared Fk_Distrito As String = "FK_Distrito"
		Public Shared Fk_Concelho As String = "FK_Concelho"
		Public Shared Fk_Freguesia As String = "FK_Freguesia"
		Public Shared Fk_FormacaoProfissional As String = "FK_FormacaoProfissional"
		Public Shared Fk_Profissao As String = "FK_Profissao"
		Public Shared Fk_SituacaoEmprego As String = "FK_SituacaoEmprego"
		Public Shared DataNascimento As String = "DataNascimento"
		Public Shared IdTipoDoc As String = "IdTipoDoc"
		Public Shared DocIdent As String = "DocIdent"
		Public Shared Sexo As String = "Sexo"
		
	End Structure
#End Region	
End Class

End Namespace
