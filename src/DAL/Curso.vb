' Maps one row of the C_Curso table onto a SubSonic ActiveRecord object, exposing each column as a
' typed property that is read and written through the base class's GetColumnValue and
' SetColumnValue. Every constructor first calls SetSQLProps, which builds the table schema once
' and registers it with the named provider, so column metadata exists before any value is loaded
' or assigned. The shared Insert and Update helpers fill a fresh instance from flat parameters and
' save it under the current identity name. Nullable columns pair a value property with a HasValue
' property, and the positional column accessors depend on the order in which columns are added to
' the schema.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Xml.Serialization
Imports SubSonic
Imports SubSonic.Utilities


Namespace DAL
	''' <summary>
	''' This is an ActiveRecord class which wraps the C_Curso table.
	''' </summary>
	<Serializable> _
	Public Class Curso
		Inherits ActiveRecord(Of Curso)
		#Region ".ctors and Default Settings"
		
		''' <summary>
		''' Creates an unsaved record. The schema is ensured first, then the base class default
		''' routine runs, and MarkNew flags the instance so that a later Save inserts a row rather
		''' than updating one. Both Insert and Update start from this constructor.
		''' </summary>
		Public Sub New()
			SetSQLProps()
			InitSetDefaults()
			MarkNew()
		End Sub
		
		''' <summary>
		''' This variant skips SetDefaults entirely. Database defaults are applied through
		''' ForceDefaults only when useDatabaseDefaults is True, so passing False runs no defaults
		''' step at all. The record is still marked new afterwards.
		''' </summary>
		Public Sub New(ByVal useDatabaseDefaults As Boolean)
			SetSQLProps()
			' ForceDefaults runs only here, and only after SetSQLProps, because the defaults come
			' from the DefaultSetting values declared on the schema columns.
			If useDatabaseDefaults Then
				ForceDefaults()
			End If
			MarkNew()
		End Sub
		
		''' <summary>
		''' Wrapper shared by the parameterless, key and column-value constructors. The Boolean
		''' constructor does not call it.
		''' </summary>
		Private Sub InitSetDefaults()
			SetDefaults()
		End Sub
		
		''' <summary>
		''' Loads an existing row by its primary key value. Defaults are set before LoadByKey runs,
		''' so values read from the row replace them. MarkNew is not called here.
		''' </summary>
		Public Sub New(ByVal keyID As Object)
			SetSQLProps()
			InitSetDefaults()
			LoadByKey(keyID)
		End Sub
		
		''' <summary>
		''' Loads by an arbitrary column instead of the key. columnName should be one of the
		''' database names held in the Columns structure, for example Columns.Nome, because those
		''' are the names registered in the schema.
		''' </summary>
		Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
			SetSQLProps()
			InitSetDefaults()
			LoadByParam(columnName,columnValue)
		End Sub
		
		''' <summary>
		''' Every constructor and the Schema property route through here. Because GetTableSchema
		''' checks IsSchemaInitialized, calls after the first do no further work.
		''' </summary>
		Protected Shared Sub SetSQLProps()
			GetTableSchema()
		End Sub
		
#End Region
		
#Region "Schema and Query Accessor"
	    ''' <summary>
	    ''' Shared, lazy entry point for the table metadata. If nothing has built BaseSchema yet,
	    ''' for instance when a query is created before any instance exists, the property builds it
	    ''' on demand. All positional column accessors and CreateQuery go through this property.
	    ''' </summary>
	    Public Shared ReadOnly Property Schema() As TableSchema.Table
            Get
                ' A null BaseSchema means the schema has not been built yet, so building it here
                ' keeps callers from receiving Nothing.
                If BaseSchema Is Nothing Then
                    SetSQLProps()
                End If
                Return BaseSchema
            End Get
        End Property
		
		''' <summary>
		''' Builds the table metadata only while IsSchemaInitialized is False. Columns are added in
		''' a fixed order, and that order is the contract for the index-based accessors further
		''' down. Inserting or reordering an Add call shifts every later index.
		''' </summary>
		Private Shared Sub GetTableSchema()
			If Not IsSchemaInitialized Then
				'Schema declaration
				Dim schemaTable As TableSchema.Table = New TableSchema.Table("C_Curso", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
				' The table is declared as a plain table in the dbo schema of the named provider.
				' Each column below is attached to this table instance and appended to its
				' collection.
				schemaTable.Columns = New TableSchema.TableColumnCollection()
				schemaTable.SchemaName = "dbo"
				'columns
				
				Dim colvarPk_Curso As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
				' The database name is PK_Curso, while the property is spelled Pk_Curso. Lookups
				' go through the Columns structure strings, which keep the database spelling.
				colvarPk_Curso.ColumnName = "PK_Curso"
				colvarPk_Curso.DataType = DbType.Int32
				colvarPk_Curso.MaxLength = 0
				' This is the identity column, marked auto-increment and primary key, so an
				' inserted record gets its value from the database. That is why Insert never
				' assigns Pk_Curso, while Update must.
				colvarPk_Curso.AutoIncrement = true
				colvarPk_Curso.IsNullable = false
				colvarPk_Curso.IsPrimaryKey = true
				colvarPk_Curso.IsForeignKey = false
				colvarPk_Curso.IsReadOnly = false
				' This first Add fixes PK_Curso at index 0, which Pk_CursoColumn returns.
				schemaTable.Columns.Add(colvarPk_Curso)
				
				Dim colvarNome As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
				colvarNome.ColumnName = "Nome"
				colvarNome.DataType = DbType.AnsiString
				' Nome is a non-nullable AnsiString of up to 200 characters. AnsiString
				' corresponds to a non-Unicode character column.
				colvarNome.MaxLength = 200
				colvarNome.AutoIncrement = false
				colvarNome.IsNullable = false
				colvarNome.IsPrimaryKey = false
				colvarNome.IsForeignKey = false
				colvarNome.IsReadOnly = false
				schemaTable.Columns.Add(colvarNome)
				
				Dim colvarAbreviatura As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
				colvarAbreviatura.ColumnName = "Abreviatura"
				colvarAbreviatura.DataType = DbType.AnsiString
				colvarAbreviatura.MaxLength = 255
				colvarAbreviatura.AutoIncrement = false
				colvarAbreviatura.IsNullable = true
				colvarAbreviatura.IsPrimaryKey = false
				colvarAbreviatura.IsForeignKey = false
				colvarAbreviatura.IsReadOnly = false
				schemaTable.Columns.Add(colvarAbreviatura)
				
				Dim colvarAnoInicial As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
				colvarAnoInicial.ColumnName = "AnoInicial"
				colvarAnoInicial.DataType = DbType.Int32
				colvarAnoInicial.MaxLength = 0
				colvarAnoInicial.AutoIncrement = false
				colvarAnoInicial.IsNullable = false
				colvarAnoInicial.IsPrimaryKey = false
				colvarAnoInicial.IsForeignKey = false
				colvarAnoInicial.IsReadOnly = false
				' DefaultSetting holds the SQL Server default expression text for the column, here
				' the constant 1 in SQL Server's doubled-parenthesis form. Duracao below carries
				' the same default.
				colvarAnoInicial.DefaultSetting = "((1))"
				schemaTable.Columns.Add(colvarAnoInicial)
				
				Dim colvarDuracao As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
				colvarDuracao.ColumnName = "Duracao"
				colvarDuracao.DataType = DbType.Int32
				colvarDuracao.MaxLength = 0
				colvarDuracao.AutoIncrement = false
				colvarDuracao.IsNullable = false
				colvarDuracao.IsPrimaryKey = false
				colvarDuracao.IsForeignKey = false
				colvarDuracao.IsReadOnly = false
				colvarDuracao.DefaultSetting = "((1))"
				schemaTable.Columns.Add(colvarDuracao)
				
				Dim colvarFk_SistemaEnsino As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
				colvarFk_SistemaEnsino.ColumnName = "FK_SistemaEnsino"
				colvarFk_SistemaEnsino.DataType = DbType.Int32
				colvarFk_SistemaEnsino.MaxLength = 0
				colvarFk_SistemaEnsino.AutoIncrement = false
				colvarFk_SistemaEnsino.IsNullable = false
				colvarFk_SistemaEnsino.IsPrimaryKey = false
				colvarFk_SistemaEnsino.IsForeignKey = false
				colvarFk_SistemaEnsino.IsReadOnly = false
				schemaTable.Columns.Add(colvarFk_SistemaEnsino)
				
				Dim colvarFk_NivelEnsino As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
				colvarFk_NivelEnsino.ColumnName = "FK_NivelEnsino"
				colvarFk_NivelEnsino.DataType = DbType.Int32
				colvarFk_NivelEnsino.MaxLength = 0
				colvarFk_NivelEnsino.AutoIncrement = false
				colvarFk_NivelEnsino.IsNullable = false
				colvarFk_NivelEnsino.IsPrimaryKey = false
				colvarFk_NivelEnsino.IsForeignKey = false
				colvarFk_NivelEnsino.IsReadOnly = false
				schemaTable.Columns.Add(colvarFk_NivelEnsino)
				
				Dim colvarFk_TipoAvaliacao As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
				colvarFk_TipoAvaliacao.ColumnName = "FK_TipoAvaliacao"
				colvarFk_TipoAvaliacao.DataType = DbType.Int32
				colvarFk_TipoAvaliacao.MaxLength = 0
				colvarFk_TipoAvaliacao.AutoIncrement = false
				colvarFk_TipoAvaliacao.IsNullable = false
				colvarFk_TipoAvaliacao.IsPrimaryKey = false
				colvarFk_TipoAvaliacao.IsForeignKey = false
				colvarFk_TipoAvaliacao.IsReadOnly = false
				schemaTable.Columns.Add(colvarFk_TipoAvaliacao)
				
				Dim colvarFk_TipologiaCurso As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
				colvarFk_TipologiaCurso.ColumnName = "FK_TipologiaCurso"
				colvarFk_TipologiaCurso.DataType = DbType.Int32
				colvarFk_TipologiaCurso.MaxLength = 0
				colvarFk_TipologiaCurso.AutoIncrement = false
				colvarFk_TipologiaCurso.IsNullable = false
				colvarFk_TipologiaCurso.IsPrimaryKey = false
				colvarFk_TipologiaCurso.IsForeignKey = false
				colvarFk_TipologiaCurso.IsReadOnly = false
				schemaTable.Columns.Add(colvarFk_TipologiaCurso)
				
				Dim colvarFk_AreaFormacao As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
				colvarFk_AreaFormacao.ColumnName = "FK_AreaFormacao"
				colvarFk_AreaFormacao.DataType = DbType.Int32
				colvarFk_AreaFormacao.MaxLength = 0
				colvarFk_AreaFormacao.AutoIncrement = false
				colvarFk_AreaFormacao.IsNullable = false
				colvarFk_AreaFormacao.IsPrimaryKey = false
				colvarFk_AreaFormacao.IsForeignKey = false
				colvarFk_AreaFormacao.IsReadOnly = false
				schemaTable.Columns.Add(colvarFk_AreaFormacao)
				
				Dim colvarFk_AreaFormacaoMisi As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
				colvarFk_AreaFormacaoMisi.ColumnName = "FK_AreaFormacaoMisi"
				colvarFk_AreaFormacaoMisi.DataType = DbType.Int32
				colvarFk_AreaFormacaoMisi.MaxLength = 0
				colvarFk_AreaFormacaoMisi.AutoIncrement = false
				' This is the first nullable integer column. Its property reports a database null
				' as 0 and pairs with Fk_AreaFormacaoMisiHasValue. The five FK_ columns above it
				' are non-nullable.
				colvarFk_AreaFormacaoMisi.IsNullable = true
				colvarFk_AreaFormacaoMisi.IsPrimaryKey = false
				colvarFk_AreaFormacaoMisi.IsForeignKey = false
				colvarFk_AreaFormacaoMisi.IsReadOnly = false
				schemaTable.Columns.Add(colvarFk_AreaFormacaoMisi)
				
				Dim colvarSaidaProfissional As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
				colvarSaidaProfissional.ColumnName = "SaidaProfissional"
				colvarSaidaProfissional.DataType = DbType.AnsiString
				colvarSaidaProfissional.MaxLength = 100
				colvarSaidaProfissional.AutoIncrement = false
				colvarSaidaProfissional.IsNullable = true
				colvarSaidaProfissional.IsPrimaryKey = false
				colvarSaidaProfissional.IsForeignKey = false
				colvarSaidaProfissional.IsReadOnly = false
				schemaTable.Columns.Add(colvarSaidaProfissional)
				
				Dim colvarFamiliaProfissional As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
				colvarFamiliaProfissional.ColumnName = "FamiliaProfissional"
				colvarFamiliaProfissional.DataType = DbType.AnsiString
				colvarFamiliaProfissional.MaxLength = 100
				colvarFamiliaProfissional.AutoIncrement = false
				colvarFamiliaProfissional.IsNullable = true
				colvarFamiliaProfissional.IsPrimaryKey = false
				colvarFamiliaProfissional.IsForeignKey = false
				colvarFamiliaProfissional.IsReadOnly = false
				schemaTable.Columns.Add(colvarFamiliaProfissional)
				
				Dim colvarPortaria As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
				colvarPortaria.ColumnName = "Portaria"
				colvarPortaria.DataType = DbType.AnsiString
				colvarPortaria.MaxLength = 200
				colvarPortaria.AutoIncrement = false
				colvarPortaria.IsNullable = true
				colvarPortaria.IsPrimaryKey = false
				colvarPortaria.IsForeignKey = false
				colvarPortaria.IsReadOnly = false
				schemaTable.Columns.Add(colvarPortaria)
				
				Dim colvarDataPortaria As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
				colvarDataPortaria.ColumnName = "DataPortaria"
				colvarDataPortaria.DataType = DbType.AnsiString
				colvarDataPortaria.MaxLength = 100
				colvarDataPortaria.AutoIncrement = false
				colvarDataPortaria.IsNullable = true
				colvarDataPortaria.IsPrimaryKey = false
				colvarDataPortaria.IsForeignKey = false
				colvarDataPortaria.IsReadOnly = false
				schemaTable.Columns.Add(colvarDataPortaria)
				
				Dim colvarFk_Escola As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
				colvarFk_Escola.ColumnName = "FK_Escola"
				colvarFk_Escola.DataType = DbType.Int32
				colvarFk_Escola.MaxLength = 0
				colvarFk_Escola.AutoIncrement = false
				colvarFk_Escola.IsNullable = true
				colvarFk_Escola.IsPrimaryKey = false
				colvarFk_Escola.IsForeignKey = false
				colvarFk_Escola.IsReadOnly = false
				schemaTable.Columns.Add(colvarFk_Escola)
				
				Dim colvarCreatedOn As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
				colvarCreatedOn.ColumnName = "CreatedOn"
				colvarCreatedOn.DataType = DbType.DateTime
				colvarCreatedOn.MaxLength = 0
				colvarCreatedOn.AutoIncrement = false
				colvarCreatedOn.IsNullable = false
				colvarCreatedOn.IsPrimaryKey = false
				colvarCreatedOn.IsForeignKey = false
				colvarCreatedOn.IsReadOnly = false
				' getdate() is the SQL Server default that stamps the current server time.
				' ModifiedOn below declares the same expression.
				colvarCreatedOn.DefaultSetting = "(getdate())"
				schemaTable.Columns.Add(colvarCreatedOn)
				
				Dim colvarCreatedBy As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
				colvarCreatedBy.ColumnName = "CreatedBy"
				colvarCreatedBy.DataType = DbType.AnsiString
				colvarCreatedBy.MaxLength = 50
				colvarCreatedBy.AutoIncrement = false
				colvarCreatedBy.IsNullable = true
				colvarCreatedBy.IsPrimaryKey = false
				colvarCreatedBy.IsForeignKey = false
				colvarCreatedBy.IsReadOnly = false
				schemaTable.Columns.Add(colvarCreatedBy)
				
				Dim colvarModifiedOn As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
				colvarModifiedOn.ColumnName = "ModifiedOn"
				colvarModifiedOn.DataType = DbType.DateTime
				colvarModifiedOn.MaxLength = 0
				colvarModifiedOn.AutoIncrement = false
				colvarModifiedOn.IsNullable = false
				colvarModifiedOn.IsPrimaryKey = false
				colvarModifiedOn.IsForeignKey = false
				colvarModifiedOn.IsReadOnly = false
				colvarModifiedOn.DefaultSetting = "(getdate())"
				schemaTable.Columns.Add(colvarModifiedOn)
				
				Dim colvarModifiedBy As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
				colvarModifiedBy.ColumnName = "ModifiedBy"
				colvarModifiedBy.DataType = DbType.AnsiString
				colvarModifiedBy.MaxLength = 50
				colvarModifiedBy.AutoIncrement = false
				colvarModifiedBy.IsNullable = true
				colvarModifiedBy.IsPrimaryKey = false
				colvarModifiedBy.IsForeignKey = false
				colvarModifiedBy.IsReadOnly = false
				schemaTable.Columns.Add(colvarModifiedBy)
				
				Dim colvarCod_Me As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
				' The database name Cod_ME differs in case from the property Cod_Me.
				' Columns.Cod_Me holds the database spelling, so use that constant, not the
				' property name, when building queries.
				colvarCod_Me.ColumnName = "Cod_ME"
				colvarCod_Me.DataType = DbType.Int32
				colvarCod_Me.MaxLength = 0
				colvarCod_Me.AutoIncrement = false
				colvarCod_Me.IsNullable = true
				colvarCod_Me.IsPrimaryKey = false
				colvarCod_Me.IsForeignKey = false
				colvarCod_Me.IsReadOnly = false
				schemaTable.Columns.Add(colvarCod_Me)
				
				Dim colvarCodigoInterno As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
				colvarCodigoInterno.ColumnName = "CodigoInterno"
				colvarCodigoInterno.DataType = DbType.AnsiString
				colvarCodigoInterno.MaxLength = 50
				colvarCodigoInterno.AutoIncrement = false
				colvarCodigoInterno.IsNullable = true
				colvarCodigoInterno.IsPrimaryKey = false
				colvarCodigoInterno.IsForeignKey = false
				colvarCodigoInterno.IsReadOnly = false
				schemaTable.Columns.Add(colvarCodigoInterno)
				
				Dim colvarCursoOficial As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
				colvarCursoOficial.ColumnName = "CursoOficial"
				' This is the only Boolean column, and it is nullable, so the CursoOficial
				' property alone cannot tell null from False.
				colvarCursoOficial.DataType = DbType.Boolean
				colvarCursoOficial.MaxLength = 0
				colvarCursoOficial.AutoIncrement = false
				colvarCursoOficial.IsNullable = true
				colvarCursoOficial.IsPrimaryKey = false
				colvarCursoOficial.IsForeignKey = false
				colvarCursoOficial.IsReadOnly = false
				schemaTable.Columns.Add(colvarCursoOficial)
				
				' BaseSchema is assigned only after every column has been added, so the Schema
				' property never returns a partly built table from this path.
				BaseSchema = schemaTable
				'add this schema to the provider
				'so we can query it later
				DataService.Providers("SubSonicProviderTelsaTra").AddSchema("C_Curso",schemaTable)
			End If
		End Sub
		
		''' <summary>
		''' Starts a SubSonic Query against this table. Going through Schema means the query works
		''' even if no Curso instance has been constructed yet.
		''' </summary>
		Public Shared Function CreateQuery() As Query
			Return New Query(Schema)
		End Function
#End Region
		
#Region "Props"
		
		''' <summary>
		''' XmlAttribute makes each column serialize as an attribute with the property's name.
		''' Assigning Pk_Curso matters only for Update, which sets it before saving.
		''' </summary>
		<XmlAttribute("Pk_Curso")> _
		Public Property Pk_Curso() As Integer
			Get
				Return GetColumnValue(Of Integer)(Columns.Pk_Curso)
			End Get
			Set
				SetColumnValue(Columns.Pk_Curso, value)
			End Set
		End Property
		  		
		''' <summary>
		''' Reference-typed columns read straight through GetColumnValue, so a database null comes
		''' back as Nothing rather than as a substitute value.
		''' </summary>
		<XmlAttribute("Nome")> _
		Public Property Nome() As String
			Get
				Return GetColumnValue(Of String)(Columns.Nome)
			End Get
			Set
				SetColumnValue(Columns.Nome, value)
			End Set
		End Property
		  		
		<XmlAttribute("Abreviatura")> _
		Public Property Abreviatura() As String
			Get
				Return GetColumnValue(Of String)(Columns.Abreviatura)
			End Get
			Set
				SetColumnValue(Columns.Abreviatura, value)
			End Set
		End Property
		  		
		<XmlAttribute("AnoInicial")> _
		Public Property AnoInicial() As Integer
			Get
				Return GetColumnValue(Of Integer)(Columns.AnoInicial)
			End Get
			Set
				SetColumnValue(Columns.AnoInicial, value)
			End Set
		End Property
		  		
		<XmlAttribute("Duracao")> _
		Public Property Duracao() As Integer
			Get
				Return GetColumnValue(Of Integer)(Columns.Duracao)
			End Get
			Set
				SetColumnValue(Columns.Duracao, value)
			End Set
		End Property
		  		
		<XmlAttribute("Fk_SistemaEnsino")> _
		Public Property Fk_SistemaEnsino() As Integer
			Get
				Return GetColumnValue(Of Integer)(Columns.Fk_SistemaEnsino)
			End Get
			Set
				SetColumnValue(Columns.Fk_SistemaEnsino, value)
			End Set
		End Property
		  		
		<XmlAttribute("Fk_NivelEnsino")> _
		Public Property Fk_NivelEnsino() As Integer
			Get
				Return GetColumnValue(Of Integer)(Columns.Fk_NivelEnsino)
			End Get
			Set
				SetColumnValue(Columns.Fk_NivelEnsino, value)
			End Set
		End Property
		  		
		<XmlAttribute("Fk_TipoAvaliacao")> _
		Public Property Fk_TipoAvaliacao() As Integer
			Get
				Return GetColumnValue(Of Integer)(Columns.Fk_TipoAvaliacao)
			End Get
			Set
				SetColumnValue(Columns.Fk_TipoAvaliacao, value)
			End Set
		End Property
		  		
		<XmlAttribute("Fk_TipologiaCurso")> _
		Public Property Fk_TipologiaCurso() As Integer
			Get
				Return GetColumnValue(Of Integer)(Columns.Fk_TipologiaCurso)
			End Get
			Set
				SetColumnValue(Columns.Fk_TipologiaCurso, value)
			End Set
		End Property
		  		
		<XmlAttribute("Fk_AreaFormacao")> _
		Public Property Fk_AreaFormacao() As Integer
			Get
				Return GetColumnValue(Of Integer)(Columns.Fk_AreaFormacao)
			End Get
			Set
				SetColumnValue(Columns.Fk_AreaFormacao, value)
			End Set
		End Property
		  		
		<XmlAttribute("Fk_AreaFormacaoMisi")> _
		Public Property Fk_AreaFormacaoMisi() As Integer
			Get
				' Reads the column as a nullable integer so that a database null can be detected.
				' A null becomes 0 on the way out, so 0 is ambiguous. Check
				' Fk_AreaFormacaoMisiHasValue to tell a real 0 from no value.
				Dim temp As System.Nullable(Of Integer) = GetColumnValue(Of System.Nullable(Of Integer))(Columns.Fk_AreaFormacaoMisi)
				If (temp.HasValue) Then
					' This line is reached only when temp has a value, so the implicit narrowing
					' from Nullable(Of Integer) to Integer never meets a null here.
					Return temp
				Else
					Return 0
				End If
			End Get
			Set
				' The setter takes a plain Integer, so this property can never write null.
				' Clearing the column goes through Fk_AreaFormacaoMisiHasValue = False.
				SetColumnValue(Columns.Fk_AreaFormacaoMisi, value)
			End Set
		End Property
		
		''' <summary>
		''' XmlIgnore keeps this helper out of serialized output, since it only reflects the null
		''' state of the column above.
		''' </summary>
		<XmlIgnore()> _
		Public Property Fk_AreaFormacaoMisiHasValue() As Boolean
			Get
				Dim temp As System.Nullable(Of Integer) = GetColumnValue(Of System.Nullable(Of Integer))(Columns.Fk_AreaFormacaoMisi)
			
			    If (temp.HasValue) then
                    Return True
                Else
                    Return False
                End if
			End Get
			Set
				Dim temp As System.Nullable(Of Integer) = GetColumnValue(Of System.Nullable(Of Integer))(Columns.Fk_AreaFormacaoMisi)
				' Setting False writes Nothing, which clears the column to null. Setting True on a
				' null column writes 0 so that the column holds a value. Setting True when a value
				' already exists changes nothing. Example: null, then True, gives 0 with HasValue
				' True; a stored 7, then True, stays 7.
				If Not value Then
					SetColumnValue(Columns.Fk_AreaFormacaoMisi, Nothing)
				ElseIf value And Not temp.HasValue Then
					SetColumnValue(Columns.Fk_AreaFormacaoMisi, 0)
				End If
			End Set
		End Property
		  		
		<XmlAttribute("SaidaProfissional")> _
		Public Property SaidaProfissional() As String
			Get
				Return GetColumnValue(Of String)(Columns.SaidaProfissional)
			End Get
			Set
				SetColumnValue(Columns.SaidaProfissional, value)
			End Set
		End Property
		  		
		<XmlAttribute("FamiliaProfissional")> _
		Public Property FamiliaProfissional() As String
			Get
				Return GetColumnValue(Of String)(Columns.FamiliaProfissional)
			End Get
			Set
				SetColumnValue(Columns.FamiliaProfissional, value)
			End Set
		End Property
		  		
		<XmlAttribute("Portaria")> _
		Public Property Portaria() As String
			Get
				Return GetColumnValue(Of String)(Columns.Portaria)
			End Get
			Set
				SetColumnValue(Columns.Portaria, value)
			End Set
		End Property
		  		
		<XmlAttribute("DataPortaria")> _
		Public Property DataPortaria() As String
			Get
				Return GetColumnValue(Of String)(Columns.DataPortaria)
			End Get
			Set
				SetColumnValue(Columns.DataPortaria, value)
			End Set
		End Property
		  		
		<XmlAttribute("Fk_Escola")> _
		Public Property Fk_Escola() As Integer
			Get
				' Same null handling as Fk_AreaFormacaoMisi: a null FK_Escola reads as 0.
				Dim temp As System.Nullable(Of Integer) = GetColumnValue(Of System.Nullable(Of Integer))(Columns.Fk_Escola)
				If (temp.HasValue) Then
					Return temp
				Else
					Return 0
				End If
			End Get
			Set
				SetColumnValue(Columns.Fk_Escola, value)
			End Set
		End Property
		
		''' <summary>
		''' Companion flag for FK_Escola with the same set rules: False clears the column to null,
		''' and True on a null column stores 0.
		''' </summary>
		<XmlIgnore()> _
		Public Property Fk_EscolaHasValue() As Boolean
			Get
				Dim temp As System.Nullable(Of Integer) = GetColumnValue(Of System.Nullable(Of Integer))(Columns.Fk_Escola)
			
			    If (temp.HasValue) then
                    Return True
                Else
                    Return False
                End if
			End Get
			Set
				Dim temp As System.Nullable(Of Integer) = GetColumnValue(Of System.Nullable(Of Integer))(Columns.Fk_Escola)
				If Not value Then
					SetColumnValue(Columns.Fk_Escola, Nothing)
				ElseIf value And Not temp.HasValue Then
					SetColumnValue(Columns.Fk_Escola, 0)
				End If
			End Set
		End Property
		  		
		''' <summary>
		''' CreatedOn is non-nullable, so it reads as a plain DateTime and has no HasValue
		''' companion.
		''' </summary>
		<XmlAttribute("CreatedOn")> _
		Public Property CreatedOn() As DateTime
			Get
				Return GetColumnValue(Of DateTime)(Columns.CreatedOn)
			End Get
			Set
				SetColumnValue(Columns.CreatedOn, value)
			End Set
		End Property
		  		
		<XmlAttribute("CreatedBy")> _
		Public Property CreatedBy() As String
			Get
				Return GetColumnValue(Of String)(Columns.CreatedBy)
			End Get
			Set
				SetColumnValue(Columns.CreatedBy, value)
			End Set
		End Property
		  		
		<XmlAttribute("ModifiedOn")> _
		Public Property ModifiedOn() As DateTime
			Get
				Return GetColumnValue(Of DateTime)(Columns.ModifiedOn)
			End Get
			Set
				SetColumnValue(Columns.ModifiedOn, value)
			End Set
		End Property
		  		
		<XmlAttribute("ModifiedBy")> _
		Public Property ModifiedBy() As String
			Get
				Return GetColumnValue(Of String)(Columns.ModifiedBy)
			End Get
			Set
				SetColumnValue(Columns.ModifiedBy, value)
			End Set
		End Property
		  		
		<XmlAttribute("Cod_Me")> _
		Public Property Cod_Me() As Integer
			Get
				' A null Cod_ME reads as 0, so check Cod_MeHasValue before treating 0 as a real
				' code.
				Dim temp As System.Nullable(Of Integer) = GetColumnValue(Of System.Nullable(Of Integer))(Columns.Cod_Me)
				If (temp.HasValue) Then
					Return temp
				Else
					Return 0
				End If
			End Get
			Set
				SetColumnValue(Columns.Cod_Me, value)
			End Set
		End Property
		
		<XmlIgnore()> _
		Public Property Cod_MeHasValue() As Boolean
			Get
				Dim temp As System.Nullable(Of Integer) = GetColumnValue(Of System.Nullable(Of Integer))(Columns.Cod_Me)
			
			    If (temp.HasValue) then
                    Return True
                Else
                    Return False
                End if
			End Get
			Set
				' As with the other companions, temp is read first so that True can tell a null
				' column, which gets 0, from one already holding a code, which is left alone.
				Dim temp As System.Nullable(Of Integer) = GetColumnValue(Of System.Nullable(Of Integer))(Columns.Cod_Me)
				If Not value Then
					SetColumnValue(Columns.Cod_Me, Nothing)
				ElseIf value And Not temp.HasValue Then
					SetColumnValue(Columns.Cod_Me, 0)
				End If
			End Set
		End Property
		  		
		<XmlAttribute("CodigoInterno")> _
		Public Property CodigoInterno() As String
			Get
				Return GetColumnValue(Of String)(Columns.CodigoInterno)
			End Get
			Set
				SetColumnValue(Columns.CodigoInterno, value)
			End Set
		End Property
		  		
		<XmlAttribute("CursoOficial")> _
		Public Property CursoOficial() As Boolean
			Get
				' Reads a nullable Boolean so that a database null can be detected before
				' converting.
				Dim temp As System.Nullable(Of Boolean) = GetColumnValue(Of System.Nullable(Of Boolean))(Columns.CursoOficial)
				If (temp.HasValue) Then
					Return temp
				Else
					' Returning Nothing from a Boolean property yields False, so a null and a
					' stored False look identical through this getter. CursoOficialHasValue tells
					' them apart.
					Return Nothing
				End If
			End Get
			Set
				SetColumnValue(Columns.CursoOficial, value)
			End Set
		End Property
		
		<XmlIgnore()> _
		Public Property CursoOficialHasValue() As Boolean
			Get
				Dim temp As System.Nullable(Of Boolean) = GetColumnValue(Of System.Nullable(Of Boolean))(Columns.CursoOficial)
			
			    If (temp.HasValue) then
                    Return True
                Else
                    Return False
                End if
			End Get
			Set
				Dim temp As System.Nullable(Of Boolean) = GetColumnValue(Of System.Nullable(Of Boolean))(Columns.CursoOficial)
				If Not value Then
					SetColumnValue(Columns.CursoOficial, Nothing)
				ElseIf value And Not temp.HasValue Then
					' For this column the placeholder written on True is False rather than 0.
					' Flagging a null CursoOficial as present therefore makes it read False, with
					' HasValue True.
					SetColumnValue(Columns.CursoOficial, False)
				End If
			End Set
		End Property
		
#End Region
		
	
#Region "ActiveRecord Support Methods"
		
		''' <summary>
        ''' Inserts a record, can be used with the Object Data Source
        ''' </summary>
        Public Shared Sub Insert(varNome As String,varAbreviatura As String,varAnoInicial As Integer,varDuracao As Integer,varFk_SistemaEnsino As Integer,varFk_NivelEnsino As Integer,varFk_TipoAvaliacao As Integer,varFk_TipologiaCurso As Integer,varFk_AreaFormacao As Integer,varFk_AreaFormacaoMisi As Integer,varSaidaProfissional As String,varFamiliaProfissional As String,varPortaria As String,varDataPortaria As String,varFk_Escola As Integer,varCreatedOn As DateTime,varCreatedBy As String,varModifiedOn As DateTime,varModifiedBy As String,varCod_Me As Integer,varCodigoInterno As String,varCursoOficial As Boolean)
	        ' The default constructor marks the instance new, so the Save at the end inserts.
	        ' Every property is assigned, including nullable ones, so Fk_AreaFormacaoMisi,
	        ' Fk_Escola and Cod_Me are stored as the passed integers and never as null. Pk_Curso
	        ' is left to the identity column.
	        Dim item As New Curso()
			
			item.Nome = varNome
			
			item.Abreviatura = varAbreviatura
			
			item.AnoInicial = varAnoInicial
			
			item.Duracao = varDuracao
			
			item.Fk_SistemaEnsino = varFk_SistemaEnsino
			
			item.Fk_NivelEnsino = varFk_NivelEnsino
			
			item.Fk_TipoAvaliacao = varFk_TipoAvaliacao
			
			item.Fk_TipologiaCurso = varFk_TipologiaCurso
			
			item.Fk_AreaFormacao = varFk_AreaFormacao
			
			' Through the Integer setter, passing 0 here stores 0, not null.
			item.Fk_AreaFormacaoMisi = varFk_AreaFormacaoMisi
			
			item.SaidaProfissional = varSaidaProfissional
			
			item.FamiliaProfissional = varFamiliaProfissional
			
			item.Portaria = varPortaria
			
			item.DataPortaria = varDataPortaria
			
			item.Fk_Escola = varFk_Escola
			
			item.CreatedOn = varCreatedOn
			
			item.CreatedBy = varCreatedBy
			
			item.ModifiedOn = varModifiedOn
			
			item.ModifiedBy = varModifiedBy
			
			item.Cod_Me = varCod_Me
			
			item.CodigoInterno = varCodigoInterno
			
			' Through the Boolean setter, False is stored as False, never as null.
			item.CursoOficial = varCursoOficial
			
		    ' The user name for Save comes from the web request's identity when code runs inside
		    ' an ASP.NET request. Otherwise it comes from the thread's principal, such as in a
		    ' service or a test.
		    If System.Web.HttpContext.Current IsNot Nothing Then
			    item.Save(System.Web.HttpContext.Current.User.Identity.Name)
			Else
			    item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
			End If
		End Sub
		
		
		
		''' <summary>
        ''' Updates a record, can be used with the Object Data Source
        ''' </summary>
		Public Shared Sub Update(varPk_Curso As Integer,varNome As String,varAbreviatura As String,varAnoInicial As Integer,varDuracao As Integer,varFk_SistemaEnsino As Integer,varFk_NivelEnsino As Integer,varFk_TipoAvaliacao As Integer,varFk_TipologiaCurso As Integer,varFk_AreaFormacao As Integer,varFk_AreaFormacaoMisi As Integer,varSaidaProfissional As String,varFamiliaProfissional As String,varPortaria As String,varDataPortaria As String,varFk_Escola As Integer,varCreatedOn As DateTime,varCreatedBy As String,varModifiedOn As DateTime,varModifiedBy As String,varCod_Me As Integer,varCodigoInterno As String,varCursoOficial As Boolean)
			' Update builds a blank instance rather than loading the existing row, so every column
			' is written from the parameters. A caller cannot leave a column unchanged, and the
			' nullable integer columns end up with the passed value, never null.
			Dim item As New Curso()
			
	 		' The key selects which row the save targets. It is the only column that identifies
	 		' the row being updated.
	 		item.Pk_Curso = varPk_Curso
			
	 		item.Nome = varNome
			
	 		item.Abreviatura = varAbreviatura
			
	 		item.AnoInicial = varAnoInicial
			
	 		item.Duracao = varDuracao
			
	 		item.Fk_SistemaEnsino = varFk_SistemaEnsino
			
	 		item.Fk_NivelEnsino = varFk_NivelEnsino
			
	 		item.Fk_TipoAvaliacao = varFk_TipoAvaliacao
			
	 		item.Fk_TipologiaCurso = varFk_TipologiaCurso
			
	 		item.Fk_AreaFormacao = varFk_AreaFormacao
			
	 		item.Fk_AreaFormacaoMisi = varFk_AreaFormacaoMisi
			
	 		item.SaidaProfissional = varSaidaProfissional
			
	 		item.FamiliaProfissional = varFamiliaProfissional
			
	 		item.Portaria = varPortaria
			
	 		item.DataPortaria = varDataPortaria
			
	 		item.Fk_Escola = varFk_Escola
			
	 		item.CreatedOn = varCreatedOn
			
	 		item.CreatedBy = varCreatedBy
			
	 		item.ModifiedOn = varModifiedOn
			
	 		item.ModifiedBy = varModifiedBy
			
	 		item.Cod_Me = varCod_Me
			
	 		item.CodigoInterno = varCodigoInterno
			
	 		item.CursoOficial = varCursoOficial
			
		    ' Clearing IsNew after the constructor's MarkNew makes Save issue an update for
		    ' Pk_Curso instead of inserting a new row.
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
		''' These are positional accessors: each index must match the order of the Add calls in
		''' GetTableSchema. Index 0 is PK_Curso because it is added first.
		''' </summary>
		Public Shared ReadOnly Property Pk_CursoColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(0)
			End Get
		End Property
		
		Public Shared ReadOnly Property NomeColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(1)
			End Get
		End Property
		
		Public Shared ReadOnly Property AbreviaturaColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(2)
			End Get
		End Property
		
		Public Shared ReadOnly Property AnoInicialColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(3)
			End Get
		End Property
		
		Public Shared ReadOnly Property DuracaoColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(4)
			End Get
		End Property
		
		Public Shared ReadOnly Property Fk_SistemaEnsinoColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(5)
			End Get
		End Property
		
		Public Shared ReadOnly Property Fk_NivelEnsinoColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(6)
			End Get
		End Property
		
		Public Shared ReadOnly Property Fk_TipoAvaliacaoColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(7)
			End Get
		End Property
		
		Public Shared ReadOnly Property Fk_TipologiaCursoColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(8)
			End Get
		End Property
		
		Public Shared ReadOnly Property Fk_AreaFormacaoColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(9)
			End Get
		End Property
		
		Public Shared ReadOnly Property Fk_AreaFormacaoMisiColumn() As TableSchema.TableColumn
			Get
				' Index 10 is the eleventh Add call. PK_Curso, Nome, Abreviatura, AnoInicial and
				' Duracao take 0 to 4, and the five FK columns through FK_AreaFormacao take 5 to
				' 9, so FK_AreaFormacaoMisi lands at 10.
				Return Schema.Columns(10)
			End Get
		End Property
		
		Public Shared ReadOnly Property SaidaProfissionalColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(11)
			End Get
		End Property
		
		Public Shared ReadOnly Property FamiliaProfissionalColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(12)
			End Get
		End Property
		
		Public Shared ReadOnly Property PortariaColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(13)
			End Get
		End Property
		
		Public Shared ReadOnly Property DataPortariaColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(14)
			End Get
		End Property
		
		Public Shared ReadOnly Property Fk_EscolaColumn() As TableSchema.TableColumn
			Get
				' FK_Escola is the sixteenth column added, after the four text columns at 11 to
				' 14, so its index is 15.
				Return Schema.Columns(15)
			End Get
		End Property
		
		Public Shared ReadOnly Property CreatedOnColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(16)
			End Get
		End Property
		
		Public Shared ReadOnly Property CreatedByColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(17)
			End Get
		End Property
		
		Public Shared ReadOnly Property ModifiedOnColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(18)
			End Get
		End Property
		
		Public Shared ReadOnly Property ModifiedByColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(19)
			End Get
		End Property
		
		Public Shared ReadOnly Property Cod_MeColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(20)
			End Get
		End Property
		
		Public Shared ReadOnly Property CodigoInternoColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(21)
			End Get
		End Property
		
		Public Shared ReadOnly Property CursoOficialColumn() As TableSchema.TableColumn
			Get
				' CursoOficial is the last of 23 columns added, so 22 is the highest valid index.
				' A column appended after it would take 23.
				Return Schema.Columns(22)
			End Get
		End Property
		
#End Region
		
#Region "Columns Struct"
		''' <summary>
		''' Holds the database column names as shared strings. The property getters and setters pass
		''' these names to the base class, so each value must match the ColumnName set in
		''' GetTableSchema exactly, including the upper-case spellings.
		''' </summary>
		Public Structure Columns
			 Dim x As Integer
			 ''' <summary>
			 ''' The value uses the schema's upper-case PK_ prefix, while the field name uses Pk_.
			 ''' </summary>
			 Public Shared Pk_Curso As String = "PK_Curso"
			 Public Shared Nome As String = "Nome"
			 Public Shared Abreviatura As String = "Abreviatura"
			 Public Shared AnoInicial As String = "AnoInicial"
			 Public Shared Duracao As String = "Duracao"
			 Public Shared Fk_SistemaEnsino As String = "FK_SistemaEnsino"
			 Public Shared Fk_NivelEnsino As String = "FK_NivelEnsino"
			 Public Shared Fk_TipoAvaliacao As String = "FK_TipoAvaliacao"
			 Public Shared Fk_TipologiaCurso As String = "FK_TipologiaCurso"
			 Public Shared Fk_AreaFormacao As String = "FK_AreaFormacao"
			 Public Shared Fk_AreaFormacaoMisi As String = "FK_AreaFormacaoMisi"
			 Public Shared SaidaProfissional As String = "SaidaProfissional"
			 Public Shared FamiliaProfissional As String = "FamiliaProfissional"
			 Public Shared Portaria As String = "Portaria"
			 Public Shared DataPortaria As String = "DataPortaria"
			 Public Shared Fk_Escola As String = "FK_Escola"
			 Public Shared CreatedOn As String = "CreatedOn"
			 Public Shared CreatedBy As String = "CreatedBy"
			 Public Shared ModifiedOn As String = "ModifiedOn"
			 Public Shared ModifiedBy As String = "ModifiedBy"
			 ''' <summary>
			 ''' Cod_ME is kept in the database casing even though every member that uses it is
			 ''' spelled Cod_Me.
			 ''' </summary>
			 Public Shared Cod_Me As String = "Cod_ME"
			 Public Shared CodigoInterno As String = "CodigoInterno"
			 Public Shared CursoOficial As String = "CursoOficial"
				
		End Structure
#End Region
		
	End Class
End Namespace
