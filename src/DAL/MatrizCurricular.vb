' Maps the dbo.C_MatrizCurricular table to a SubSonic ActiveRecord in which each instance holds
' one row. Column values are read and written through GetColumnValue and SetColumnValue, keyed by
' the database column names in Columns. GetTableSchema builds the table schema once, stores it in
' BaseSchema and registers it with the SubSonicProviderTelsaTra provider. The constructors,
' Schema, CreateQuery and the typed column properties all reach that schema before they touch it,
' so it exists before any row is loaded or queried. Each nullable column pairs a value property,
' which returns a fixed fallback for NULL, with a HasValue property that reads or sets NULL. The
' shared Insert and Update methods build a row from parameters and save it under the current
' identity name.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports SubSonic
Imports SubSonic.Utilities
Imports System.ComponentModel
Imports System.Web
Imports System.Xml.Serialization

Namespace DAL

	''' <summary>
	''' This is an ActiveRecord class which wraps the C_MatrizCurricular table.
	''' </summary>
    <Serializable()> _
	Public Class MatrizCurricular
        Inherits ActiveRecord(Of MatrizCurricular)

        #Region ".ctors and Default Settings"

        ''' <summary>
        ''' Builds a new, unsaved row. The schema is made ready first, then SetDefaults fills in
        ''' default values. MarkNew flags the object so that a later Save inserts it rather than
        ''' updating an existing row.
        ''' </summary>
        Public Sub New()
            SetSQLProps()
            InitSetDefaults()
            MarkNew()
        End Sub

        ''' <summary>
        ''' Unlike the parameterless constructor, this one calls SetDefaults in neither case. With
        ''' True, ForceDefaults runs instead; with False, no defaults are applied at all. Either way
        ''' the object is marked new, so Save inserts it.
        ''' </summary>
        Public Sub New(ByVal useDatabaseDefaults As Boolean)
            SetSQLProps()
            If useDatabaseDefaults Then
                ForceDefaults()
            End If
            MarkNew()
        End Sub


        ''' <summary>
        ''' Shared by the parameterless constructor and both loading constructors so that defaults
        ''' are applied the same way before LoadByKey or LoadByParam runs.
        ''' </summary>
        Private Sub InitSetDefaults()
            SetDefaults()
        End Sub

        ''' <summary>
        ''' Loads an existing row by its primary key, PK_MatrizCurricular. SetSQLProps has to run
        ''' first because the load needs the schema to know the table and its key column. This
        ''' constructor does not call MarkNew.
        ''' </summary>
        Public Sub New(ByVal keyID As Object)
            SetSQLProps()
            InitSetDefaults()
            LoadByKey(keyID)
        End Sub

        ''' <summary>
        ''' Loads by any single column. columnName should be the database name held in Columns, not
        ''' the property name. For example, Columns.Fk_Curso gives "FK_Curso".
        ''' </summary>
        Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
            SetSQLProps()
            InitSetDefaults()
            LoadByParam(columnName, columnValue)
        End Sub

        ''' <summary>
        ''' Simply forwards to GetTableSchema. The IsSchemaInitialized guard there makes the call
        ''' from every constructor do no work after the first one.
        ''' </summary>
        Protected Shared Sub SetSQLProps()
            GetTableSchema()
        End Sub

        #End Region
        
        #Region "Schema Accessor"

        ''' <summary>
        ''' Builds the schema lazily on first access. This lets shared members such as CreateQuery
        ''' and the typed column properties work before any instance has been constructed.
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
        ''' Adds the columns in a fixed order that the typed column properties rely on, since they
        ''' fetch columns by index 0 to 14. Inserting, removing or reordering an Add here shifts
        ''' every later index, and those properties then return the wrong column. A new column is
        ''' safest appended just before BaseSchema is assigned.
        ''' </summary>
        Private Shared Sub GetTableSchema()         
            If Not IsSchemaInitialized Then        
        		'Schema declaration
                Dim schema As TableSchema.Table
                ' The table name and provider name used here are the same strings passed to
                ' AddSchema at the end. Queries built from this schema therefore find it
                ' registered under the provider it was created for.
                schema = New TableSchema.Table("C_MatrizCurricular", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
                schema.Columns = New TableSchema.TableColumnCollection()
                schema.SchemaName = "dbo"
                'columns
                Dim colvarPkMatrizCurricular As TableSchema.TableColumn
                colvarPkMatrizCurricular = New TableSchema.TableColumn(schema)
                colvarPkMatrizCurricular.ColumnName = "PK_MatrizCurricular"
                colvarPkMatrizCurricular.DataType = DbType.Int32
                colvarPkMatrizCurricular.MaxLength = 0
                ' AutoIncrement marks the key as generated by the database. Insert never assigns
                ' it; only Update sets it, to identify the row being changed.
                colvarPkMatrizCurricular.AutoIncrement = True
                colvarPkMatrizCurricular.IsNullable = False
                colvarPkMatrizCurricular.IsPrimaryKey = True
                colvarPkMatrizCurricular.IsForeignKey = False
                colvarPkMatrizCurricular.IsReadOnly = False
                schema.Columns.Add(colvarPkMatrizCurricular)
                
                Dim colvarFkCurso As TableSchema.TableColumn
                colvarFkCurso = New TableSchema.TableColumn(schema)
                colvarFkCurso.ColumnName = "FK_Curso"
                colvarFkCurso.DataType = DbType.Int32
                colvarFkCurso.MaxLength = 0
                colvarFkCurso.AutoIncrement = False
                colvarFkCurso.IsNullable = False
                colvarFkCurso.IsPrimaryKey = False
                ' This column, like every column in this schema, is declared with IsForeignKey
                ' False. The schema therefore records no relationships, and the ForeignKey
                ' Properties region below is empty.
                colvarFkCurso.IsForeignKey = False
                colvarFkCurso.IsReadOnly = False
                schema.Columns.Add(colvarFkCurso)
                
                Dim colvarOrdem As TableSchema.TableColumn
                colvarOrdem = New TableSchema.TableColumn(schema)
                colvarOrdem.ColumnName = "Ordem"
                colvarOrdem.DataType = DbType.Int32
                colvarOrdem.MaxLength = 0
                colvarOrdem.AutoIncrement = False
                colvarOrdem.IsNullable = False
                colvarOrdem.IsPrimaryKey = False
                colvarOrdem.IsForeignKey = False
                colvarOrdem.IsReadOnly = False
                schema.Columns.Add(colvarOrdem)
                
                Dim colvarCargaHorariaTotal As TableSchema.TableColumn
                colvarCargaHorariaTotal = New TableSchema.TableColumn(schema)
                colvarCargaHorariaTotal.ColumnName = "CargaHorariaTotal"
                ' CargaHorariaTotal is the only Double column and it is nullable. Its property
                ' returns 0 for NULL, so CargaHorariaTotalHasValue is the only way to tell a
                ' stored 0 from a missing value.
                colvarCargaHorariaTotal.DataType = DbType.Double
                colvarCargaHorariaTotal.MaxLength = 0
                colvarCargaHorariaTotal.AutoIncrement = False
                colvarCargaHorariaTotal.IsNullable = True
                colvarCargaHorariaTotal.IsPrimaryKey = False
                colvarCargaHorariaTotal.IsForeignKey = False
                colvarCargaHorariaTotal.IsReadOnly = False
                schema.Columns.Add(colvarCargaHorariaTotal)
                
                Dim colvarFkDisciplina As TableSchema.TableColumn
                colvarFkDisciplina = New TableSchema.TableColumn(schema)
                colvarFkDisciplina.ColumnName = "FK_Disciplina"
                colvarFkDisciplina.DataType = DbType.Int32
                colvarFkDisciplina.MaxLength = 0
                colvarFkDisciplina.AutoIncrement = False
                colvarFkDisciplina.IsNullable = False
                colvarFkDisciplina.IsPrimaryKey = False
                colvarFkDisciplina.IsForeignKey = False
                colvarFkDisciplina.IsReadOnly = False
                schema.Columns.Add(colvarFkDisciplina)
                
                Dim colvarFkGrupoOpcaoDisciplinar As TableSchema.TableColumn
                colvarFkGrupoOpcaoDisciplinar = New TableSchema.TableColumn(schema)
                colvarFkGrupoOpcaoDisciplinar.ColumnName = "FK_GrupoOpcaoDisciplinar"
                colvarFkGrupoOpcaoDisciplinar.DataType = DbType.Int32
                colvarFkGrupoOpcaoDisciplinar.MaxLength = 0
                colvarFkGrupoOpcaoDisciplinar.AutoIncrement = False
                ' Nullable, unlike the other FK_ columns. This column therefore gets a HasValue
                ' companion property below, while FK_Curso, FK_Disciplina, FK_ComponenteFormacao
                ' and FK_TipoAvaliacao are read as plain Integers.
                colvarFkGrupoOpcaoDisciplinar.IsNullable = True
                colvarFkGrupoOpcaoDisciplinar.IsPrimaryKey = False
                colvarFkGrupoOpcaoDisciplinar.IsForeignKey = False
                colvarFkGrupoOpcaoDisciplinar.IsReadOnly = False
                schema.Columns.Add(colvarFkGrupoOpcaoDisciplinar)
                
                Dim colvarFkComponenteFormacao As TableSchema.TableColumn
                colvarFkComponenteFormacao = New TableSchema.TableColumn(schema)
                colvarFkComponenteFormacao.ColumnName = "FK_ComponenteFormacao"
                colvarFkComponenteFormacao.DataType = DbType.Int32
                colvarFkComponenteFormacao.MaxLength = 0
                colvarFkComponenteFormacao.AutoIncrement = False
                colvarFkComponenteFormacao.IsNullable = False
                colvarFkComponenteFormacao.IsPrimaryKey = False
                colvarFkComponenteFormacao.IsForeignKey = False
                colvarFkComponenteFormacao.IsReadOnly = False
                schema.Columns.Add(colvarFkComponenteFormacao)
                
                Dim colvarTemAvaliacaoExterna As TableSchema.TableColumn
                colvarTemAvaliacaoExterna = New TableSchema.TableColumn(schema)
                colvarTemAvaliacaoExterna.ColumnName = "TemAvaliacaoExterna"
                colvarTemAvaliacaoExterna.DataType = DbType.Boolean
                colvarTemAvaliacaoExterna.MaxLength = 0
                colvarTemAvaliacaoExterna.AutoIncrement = False
                colvarTemAvaliacaoExterna.IsNullable = False
                colvarTemAvaliacaoExterna.IsPrimaryKey = False
                colvarTemAvaliacaoExterna.IsForeignKey = False
                colvarTemAvaliacaoExterna.IsReadOnly = False
                ' DefaultSetting stores the default as the parenthesised expression text SQL
                ' Server reports. Both this flag and FK_TipoAvaliacao are non-nullable and default
                ' to 0.
                colvarTemAvaliacaoExterna.DefaultSetting = "((0))"
                schema.Columns.Add(colvarTemAvaliacaoExterna)
                
                Dim colvarFkTipoAvaliacao As TableSchema.TableColumn
                colvarFkTipoAvaliacao = New TableSchema.TableColumn(schema)
                colvarFkTipoAvaliacao.ColumnName = "FK_TipoAvaliacao"
                colvarFkTipoAvaliacao.DataType = DbType.Int32
                colvarFkTipoAvaliacao.MaxLength = 0
                colvarFkTipoAvaliacao.AutoIncrement = False
                colvarFkTipoAvaliacao.IsNullable = False
                colvarFkTipoAvaliacao.IsPrimaryKey = False
                colvarFkTipoAvaliacao.IsForeignKey = False
                colvarFkTipoAvaliacao.IsReadOnly = False
                colvarFkTipoAvaliacao.DefaultSetting = "((0))"
                schema.Columns.Add(colvarFkTipoAvaliacao)
                
                Dim colvarCreatedOn As TableSchema.TableColumn
                colvarCreatedOn = New TableSchema.TableColumn(schema)
                colvarCreatedOn.ColumnName = "CreatedOn"
                colvarCreatedOn.DataType = DbType.DateTime
                colvarCreatedOn.MaxLength = 0
                colvarCreatedOn.AutoIncrement = False
                colvarCreatedOn.IsNullable = True
                colvarCreatedOn.IsPrimaryKey = False
                colvarCreatedOn.IsForeignKey = False
                colvarCreatedOn.IsReadOnly = False
                ' CreatedOn and ModifiedOn have getdate() as their database default, yet both are
                ' nullable. Their properties return DateTime(1900, 1, 1) for NULL, so that value
                ' does not prove a date was ever stored.
                colvarCreatedOn.DefaultSetting = "(getdate())"
                schema.Columns.Add(colvarCreatedOn)
                
                Dim colvarCreatedBy As TableSchema.TableColumn
                colvarCreatedBy = New TableSchema.TableColumn(schema)
                colvarCreatedBy.ColumnName = "CreatedBy"
                colvarCreatedBy.DataType = DbType.AnsiString
                ' CreatedBy and ModifiedBy are AnsiString columns limited to 50 characters. Insert
                ' and Update pass caller-supplied strings to them as they are.
                colvarCreatedBy.MaxLength = 50
                colvarCreatedBy.AutoIncrement = False
                colvarCreatedBy.IsNullable = True
                colvarCreatedBy.IsPrimaryKey = False
                colvarCreatedBy.IsForeignKey = False
                colvarCreatedBy.IsReadOnly = False
                schema.Columns.Add(colvarCreatedBy)
                
                Dim colvarModifiedOn As TableSchema.TableColumn
                colvarModifiedOn = New TableSchema.TableColumn(schema)
                colvarModifiedOn.ColumnName = "ModifiedOn"
                colvarModifiedOn.DataType = DbType.DateTime
                colvarModifiedOn.MaxLength = 0
                colvarModifiedOn.AutoIncrement = False
                colvarModifiedOn.IsNullable = True
                colvarModifiedOn.IsPrimaryKey = False
                colvarModifiedOn.IsForeignKey = False
                colvarModifiedOn.IsReadOnly = False
                colvarModifiedOn.DefaultSetting = "(getdate())"
                schema.Columns.Add(colvarModifiedOn)
                
                Dim colvarModifiedBy As TableSchema.TableColumn
                colvarModifiedBy = New TableSchema.TableColumn(schema)
                colvarModifiedBy.ColumnName = "ModifiedBy"
                colvarModifiedBy.DataType = DbType.AnsiString
                colvarModifiedBy.MaxLength = 50
                colvarModifiedBy.AutoIncrement = False
                colvarModifiedBy.IsNullable = True
                colvarModifiedBy.IsPrimaryKey = False
                colvarModifiedBy.IsForeignKey = False
                colvarModifiedBy.IsReadOnly = False
                schema.Columns.Add(colvarModifiedBy)
                
                Dim colvarMatrizOficial As TableSchema.TableColumn
                colvarMatrizOficial = New TableSchema.TableColumn(schema)
                colvarMatrizOficial.ColumnName = "MatrizOficial"
                colvarMatrizOficial.DataType = DbType.Boolean
                colvarMatrizOficial.MaxLength = 0
                colvarMatrizOficial.AutoIncrement = False
                colvarMatrizOficial.IsNullable = True
                colvarMatrizOficial.IsPrimaryKey = False
                colvarMatrizOficial.IsForeignKey = False
                colvarMatrizOficial.IsReadOnly = False
                schema.Columns.Add(colvarMatrizOficial)
                
                Dim colvarAtivo As TableSchema.TableColumn
                colvarAtivo = New TableSchema.TableColumn(schema)
                colvarAtivo.ColumnName = "Ativo"
                colvarAtivo.DataType = DbType.Boolean
                colvarAtivo.MaxLength = 0
                colvarAtivo.AutoIncrement = False
                colvarAtivo.IsNullable = True
                colvarAtivo.IsPrimaryKey = False
                colvarAtivo.IsForeignKey = False
                colvarAtivo.IsReadOnly = False
                schema.Columns.Add(colvarAtivo)
                
                ' BaseSchema is set before the schema is registered. From here on, Schema sees a
                ' non-null value and no longer calls SetSQLProps.
                BaseSchema = schema
                'add this schema to the provider
                'so we can query it later
                DataService.Providers("SubSonicProviderTelsaTra").AddSchema("C_MatrizCurricular", schema)
            End If
        End Sub

        #End Region

        #Region "Query Accessor"
            ''' <summary>
            ''' Returns a new SubSonic Query on this table for each call. Going through Schema
            ''' ensures the table definition is built before the query needs it.
            ''' </summary>
            Public Shared Function CreateQuery() As Query
                Return New Query(Schema)
            End Function
        #End Region
        #Region "Columns Struct"
            ''' <summary>
            ''' Holds the exact database column names that every property getter and setter uses as
            ''' keys. A renamed column then needs its string changed only here. The strings can
            ''' differ in case from the property names; for example, property Pk_MatrizCurricular
            ''' uses "PK_MatrizCurricular".
            ''' </summary>
            Public Structure Columns
				''' <summary>
				''' A Visual Basic Structure must declare at least one instance member, and every
				''' other field here is Shared. x is therefore needed for the Structure to compile,
				''' and it carries no column name.
				''' </summary>
				Dim x As Integer
				Public Shared Pk_MatrizCurricular As String = "PK_MatrizCurricular"
				Public Shared Fk_Curso As String = "FK_Curso"
				Public Shared Ordem As String = "Ordem"
				Public Shared CargaHorariaTotal As String = "CargaHorariaTotal"
				Public Shared Fk_Disciplina As String = "FK_Disciplina"				
                Public Shared Fk_GrupoOpcaoDisciplinar As String = "FK_GrupoOpcaoDisciplinar"				
                Public Shared Fk_ComponenteFormacao As String = "FK_ComponenteFormacao"								
                Public Shared TemAvaliacaoExterna As String = "TemAvaliacaoExterna"
				Public Shared Fk_TipoAvaliacao As String = "FK_TipoAvaliacao"				
                Public Shared CreatedOn As String = "CreatedOn"
                Public Shared CreatedBy As String = "CreatedBy"
                Public Shared ModifiedOn As String = "ModifiedOn"
                Public Shared ModifiedBy As String = "ModifiedBy"
				Public Shared MatrizOficial As String = "MatrizOficial"				
				Public Shared Ativo As String = "Ativo"							
				
            End Structure
        #End Region
        
		#Region "Properties"
	    		
		''' <summary>
		''' The value lives in the base class's column store under Columns.Pk_MatrizCurricular. The
		''' XmlAttribute name sets the serialized attribute name, which matches the property rather
		''' than the database column.
		''' </summary>
		<XmlAttribute("Pk_MatrizCurricular")> _
		Public Property Pk_MatrizCurricular As Integer
			Get
				Return GetColumnValue(Of Integer)(Columns.Pk_MatrizCurricular)
			End Get
			Set(ByVal value As Integer)
				SetColumnValue(Columns.Pk_MatrizCurricular, value)
			End Set
		End Property
		
		  		
		<XmlAttribute("Fk_Curso")> _
		Public Property Fk_Curso As Integer
			Get
				Return GetColumnValue(Of Integer)(Columns.Fk_Curso)
			End Get
			Set(ByVal value As Integer)
				SetColumnValue(Columns.Fk_Curso, value)
			End Set
		End Property
		
		  		
		<XmlAttribute("Ordem")> _
		Public Property Ordem As Integer
			Get
				Return GetColumnValue(Of Integer)(Columns.Ordem)
			End Get
			Set(ByVal value As Integer)
				SetColumnValue(Columns.Ordem, value)
			End Set
		End Property
		
		  		
		<XmlAttribute("CargaHorariaTotal")> _
		Public Property CargaHorariaTotal As Double
			Get
				' Reads the column as Nullable(Of Double) so that NULL can be detected, then
				' returns NULL as 0. A row with no total and a row with a total of 0 therefore
				' look the same through this property.
				Dim ret As System.Nullable(Of Double) = GetColumnValue(Of System.Nullable(Of Double))(Columns.CargaHorariaTotal)
                If Not ret.HasValue Then Return 0
                Return ret.Value
			End Get
			Set(ByVal value As Double)
				SetColumnValue(Columns.CargaHorariaTotal, value)
			End Set
		End Property
		  
		''' <summary>
		''' XmlIgnore keeps this flag out of serialized output because it only reports whether
		''' CargaHorariaTotal is NULL.
		''' </summary>
		<XmlIgnore()> _
		Public Property CargaHorariaTotalHasValue As Boolean
            Get
                Return GetColumnValue(Of System.Nullable(Of Double))(Columns.CargaHorariaTotal).HasValue
            End Get
            Set(ByVal value As Boolean)
                ' Setting False writes NULL. Setting True writes 0 only when the column is
                ' currently NULL and otherwise leaves the stored value alone. For example, a total
                ' of 40 stays 40 after setting True, while a NULL total becomes 0.
                Dim current As System.Nullable(Of Double) = GetColumnValue(Of System.Nullable(Of Double))(Columns.CargaHorariaTotal)
                If Not value Then
                    SetColumnValue(Columns.CargaHorariaTotal, CType(Nothing, System.Nullable(Of Double)))
                Else
                    ' Inside this Else branch value is already True, so the test comes down to
                    ' whether the column is currently NULL. And evaluates both operands, which has
                    ' no side effect here.
                    If value And Not current.HasValue Then
                        SetColumnValue(Columns.CargaHorariaTotal, 0)
                    End If
                End If
            End Set
        End Property
		  		
		<XmlAttribute("Fk_Disciplina")> _
		Public Property Fk_Disciplina As Integer
			Get
				Return GetColumnValue(Of Integer)(Columns.Fk_Disciplina)
			End Get
			Set(ByVal value As Integer)
				SetColumnValue(Columns.Fk_Disciplina, value)
			End Set
		End Property
		
		  		
		<XmlAttribute("Fk_GrupoOpcaoDisciplinar")> _
		Public Property Fk_GrupoOpcaoDisciplinar As Integer
			Get
				' NULL is returned as 0, so a caller that needs to know whether a group is set
				' should read Fk_GrupoOpcaoDisciplinarHasValue rather than compare this value with
				' 0.
				Dim ret As System.Nullable(Of Integer) = GetColumnValue(Of System.Nullable(Of Integer))(Columns.Fk_GrupoOpcaoDisciplinar)
                If Not ret.HasValue Then Return 0
                Return ret.Value
			End Get
			Set(ByVal value As Integer)
				SetColumnValue(Columns.Fk_GrupoOpcaoDisciplinar, value)
			End Set
		End Property
		  
		<XmlIgnore()> _
		Public Property Fk_GrupoOpcaoDisciplinarHasValue As Boolean
            Get
                Return GetColumnValue(Of System.Nullable(Of Integer))(Columns.Fk_GrupoOpcaoDisciplinar).HasValue
            End Get
            Set(ByVal value As Boolean)
                ' Follows the same rule as CargaHorariaTotalHasValue: False stores NULL, and True
                ' stores 0 only if the column is NULL.
                Dim current As System.Nullable(Of Integer) = GetColumnValue(Of System.Nullable(Of Integer))(Columns.Fk_GrupoOpcaoDisciplinar)
                If Not value Then
                    SetColumnValue(Columns.Fk_GrupoOpcaoDisciplinar, CType(Nothing, System.Nullable(Of Integer)))
                Else
                    If value And Not current.HasValue Then
                        SetColumnValue(Columns.Fk_GrupoOpcaoDisciplinar, CType(0, System.Nullable(Of Integer)))
                    End If
                End If
            End Set
        End Property
		  		
		<XmlAttribute("Fk_ComponenteFormacao")> _
		Public Property Fk_ComponenteFormacao As Integer
			Get
				Return GetColumnValue(Of Integer)(Columns.Fk_ComponenteFormacao)
			End Get
			Set(ByVal value As Integer)
				SetColumnValue(Columns.Fk_ComponenteFormacao, value)
			End Set
		End Property
		
		  		
		<XmlAttribute("TemAvaliacaoExterna")> _
		Public Property TemAvaliacaoExterna As Boolean
			Get
				' Read as a plain Boolean because the column is non-nullable and defaults to 0 in
				' the database, which maps to False.
				Return GetColumnValue(Of Boolean)(Columns.TemAvaliacaoExterna)
			End Get
			Set(ByVal value As Boolean)
				SetColumnValue(Columns.TemAvaliacaoExterna, value)
			End Set
		End Property
		
		  		
		<XmlAttribute("Fk_TipoAvaliacao")> _
		Public Property Fk_TipoAvaliacao As Integer
			Get
				Return GetColumnValue(Of Integer)(Columns.Fk_TipoAvaliacao)
			End Get
			Set(ByVal value As Integer)
				SetColumnValue(Columns.Fk_TipoAvaliacao, value)
			End Set
		End Property
		
		  		
		<XmlAttribute("CreatedOn")> _
		Public Property CreatedOn As DateTime
			Get
				' NULL comes back as DateTime(1900, 1, 1) rather than DateTime.MinValue. Use
				' CreatedOnHasValue to tell that fallback from a date actually stored.
				Dim ret As System.Nullable(Of DateTime) = GetColumnValue(Of System.Nullable(Of DateTime))(Columns.CreatedOn)
                If Not ret.HasValue Then Return New DateTime(1900, 1, 1)
                Return ret.Value
			End Get
			Set(ByVal value As DateTime)
				SetColumnValue(Columns.CreatedOn, value)
			End Set
		End Property
		  
		<XmlIgnore()> _
		Public Property CreatedOnHasValue As Boolean
            Get
                Return GetColumnValue(Of System.Nullable(Of DateTime))(Columns.CreatedOn).HasValue
            End Get
            Set(ByVal value As Boolean)
                ' Setting True on a NULL CreatedOn stores the same 1900 fallback that the getter
                ' returns. The value read does not change, but the column is no longer NULL and is
                ' written as that date on Save.
                Dim current As System.Nullable(Of DateTime) = GetColumnValue(Of System.Nullable(Of DateTime))(Columns.CreatedOn)
                If Not value Then
                    SetColumnValue(Columns.CreatedOn, CType(Nothing, System.Nullable(Of DateTime)))
                Else
                    If value And Not current.HasValue Then
                        SetColumnValue(Columns.CreatedOn, CType(New DateTime(1900, 1, 1), System.Nullable(Of DateTime)))
                    End If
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
		
		  		
		<XmlAttribute("ModifiedOn")> _
		Public Property ModifiedOn As DateTime
			Get
				' Follows the same NULL rule as CreatedOn: a missing value reads as DateTime(1900,
				' 1, 1), and ModifiedOnHasValue tells it apart.
				Dim ret As System.Nullable(Of DateTime) = GetColumnValue(Of System.Nullable(Of DateTime))(Columns.ModifiedOn)
                If Not ret.HasValue Then Return New DateTime(1900, 1, 1)
                Return ret.Value
			End Get
			Set(ByVal value As DateTime)
				SetColumnValue(Columns.ModifiedOn, value)
			End Set
		End Property
		  
		<XmlIgnore()> _
		Public Property ModifiedOnHasValue As Boolean
            Get
                Return GetColumnValue(Of System.Nullable(Of DateTime))(Columns.ModifiedOn).HasValue
            End Get
            Set(ByVal value As Boolean)
                ' Setting False stores NULL. Setting True on a NULL value stores the 1900
                ' fallback, matching what the getter already returned.
                Dim current As System.Nullable(Of DateTime) = GetColumnValue(Of System.Nullable(Of DateTime))(Columns.ModifiedOn)
                If Not value Then
                    SetColumnValue(Columns.ModifiedOn, CType(Nothing, System.Nullable(Of DateTime)))
                Else
                    If value And Not current.HasValue Then
                        SetColumnValue(Columns.ModifiedOn, CType(New DateTime(1900, 1, 1), System.Nullable(Of DateTime)))
                    End If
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
		
		  		
		<XmlAttribute("MatrizOficial")> _
		Public Property MatrizOficial As Boolean
			Get
				' NULL reads as False, the same as a stored False. MatrizOficialHasValue is the
				' only way to tell the two apart.
				Dim ret As System.Nullable(Of Boolean) = GetColumnValue(Of System.Nullable(Of Boolean))(Columns.MatrizOficial)
                If Not ret.HasValue Then Return False
                Return ret.Value
			End Get
			Set(ByVal value As Boolean)
				SetColumnValue(Columns.MatrizOficial, value)
			End Set
		End Property
		  
		<XmlIgnore()> _
		Public Property MatrizOficialHasValue As Boolean
            Get
                Return GetColumnValue(Of System.Nullable(Of Boolean))(Columns.MatrizOficial).HasValue
            End Get
            Set(ByVal value As Boolean)
                ' Setting True on a NULL flag stores False. The getter still returns False, but
                ' the column becomes non-NULL.
                Dim current As System.Nullable(Of Boolean) = GetColumnValue(Of System.Nullable(Of Boolean))(Columns.MatrizOficial)
                If Not value Then
                    SetColumnValue(Columns.MatrizOficial, CType(Nothing, System.Nullable(Of Boolean)))
                Else
                    If value And Not current.HasValue Then
                        SetColumnValue(Columns.MatrizOficial, CType(False, System.Nullable(Of Boolean)))
                    End If
                End If
            End Set
        End Property
		  		
		<XmlAttribute("Ativo")> _
		Public Property Ativo As Boolean
			Get
				' NULL reads as False, so a row with no Ativo value looks the same as one
				' explicitly set inactive.
				Dim ret As System.Nullable(Of Boolean) = GetColumnValue(Of System.Nullable(Of Boolean))(Columns.Ativo)
                If Not ret.HasValue Then Return False
                Return ret.Value
			End Get
			Set(ByVal value As Boolean)
				SetColumnValue(Columns.Ativo, value)
			End Set
		End Property
		  
		<XmlIgnore()> _
		Public Property AtivoHasValue As Boolean
            Get
                Return GetColumnValue(Of System.Nullable(Of Boolean))(Columns.Ativo).HasValue
            End Get
            Set(ByVal value As Boolean)
                ' Follows the same rule as MatrizOficialHasValue: False stores NULL, and True
                ' stores False only when the column is NULL.
                Dim current As System.Nullable(Of Boolean) = GetColumnValue(Of System.Nullable(Of Boolean))(Columns.Ativo)
                If Not value Then
                    SetColumnValue(Columns.Ativo, CType(Nothing, System.Nullable(Of Boolean)))
                Else
                    If value And Not current.HasValue Then
                        SetColumnValue(Columns.Ativo, CType(False, System.Nullable(Of Boolean)))
                    End If
                End If
            End Set
        End Property
		
		#End Region
			
		#Region "ForeignKey Properties"
		
		#End Region
		
		
		#Region "Methods"
		
		''' <summary>
        ''' Inserts a record, can be used with the Object Data Source
        ''' </summary>
 		Public Shared Sub Insert(varFk_Curso As Integer,varOrdem As Integer,varCargaHorariaTotal As Double,varFk_Disciplina As Integer,varFk_GrupoOpcaoDisciplinar As Integer,varFk_ComponenteFormacao As Integer,varTemAvaliacaoExterna As Boolean,varFk_TipoAvaliacao As Integer,varCreatedOn As DateTime,varCreatedBy As String,varModifiedOn As DateTime,varModifiedBy As String,varMatrizOficial As Boolean,varAtivo As Boolean)
            ' The parameterless constructor applies defaults and marks the item new, so Save
            ' inserts it. PK_MatrizCurricular is left unset because the database generates it.
            ' Every parameter is a non-nullable type, so this method always writes a concrete
            ' value to CargaHorariaTotal, FK_GrupoOpcaoDisciplinar, MatrizOficial and Ativo, and
            ' can never write NULL to them.
            Dim item As New MatrizCurricular()
            
			item.Fk_Curso = varFk_Curso			
			item.Ordem = varOrdem			
			item.CargaHorariaTotal = varCargaHorariaTotal			
			item.Fk_Disciplina = varFk_Disciplina			
			' Passing 0 here stores 0, not NULL. To store NULL, build an instance and set
			' Fk_GrupoOpcaoDisciplinarHasValue to False instead.
			item.Fk_GrupoOpcaoDisciplinar = varFk_GrupoOpcaoDisciplinar			
			item.Fk_ComponenteFormacao = varFk_ComponenteFormacao			
			item.TemAvaliacaoExterna = varTemAvaliacaoExterna			
			item.Fk_TipoAvaliacao = varFk_TipoAvaliacao			
			item.CreatedOn = varCreatedOn			
			item.CreatedBy = varCreatedBy			
			item.ModifiedOn = varModifiedOn			
			item.ModifiedBy = varModifiedBy			
			item.MatrizOficial = varMatrizOficial			
			item.Ativo = varAtivo			
			
            ' Inside a web request, the identity name passed to Save comes from HttpContext.
            ' Outside one, such as on a background thread, it comes from the thread's
            ' CurrentPrincipal.
            If Not System.Web.HttpContext.Current Is Nothing Then        
                item.Save(HttpContext.Current.User.Identity.Name)
                
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
     
            End If
        End Sub
		
	
        ''' <summary>
        ''' Updates a record, can be used with the Object Data Source
        ''' </summary>
		
		Public Shared Sub Update(varPk_MatrizCurricular As Integer,varFk_Curso As Integer,varOrdem As Integer,varCargaHorariaTotal As Double,varFk_Disciplina As Integer,varFk_GrupoOpcaoDisciplinar As Integer,varFk_ComponenteFormacao As Integer,varTemAvaliacaoExterna As Boolean,varFk_TipoAvaliacao As Integer,varCreatedOn As DateTime,varCreatedBy As String,varModifiedOn As DateTime,varModifiedBy As String,varMatrizOficial As Boolean,varAtivo As Boolean)
            ' The row is not read from the database first. A fresh instance is filled entirely
            ' from the parameters, so every column, including CreatedOn and CreatedBy, is written
            ' with whatever the caller supplies.
            Dim item As New MatrizCurricular()
            
			' The key selects which existing row Save changes.
			item.Pk_MatrizCurricular = varPk_MatrizCurricular			
			item.Fk_Curso = varFk_Curso			
			item.Ordem = varOrdem			
			item.CargaHorariaTotal = varCargaHorariaTotal			
			item.Fk_Disciplina = varFk_Disciplina			
			item.Fk_GrupoOpcaoDisciplinar = varFk_GrupoOpcaoDisciplinar			
			item.Fk_ComponenteFormacao = varFk_ComponenteFormacao			
			item.TemAvaliacaoExterna = varTemAvaliacaoExterna			
			item.Fk_TipoAvaliacao = varFk_TipoAvaliacao			
			item.CreatedOn = varCreatedOn			
			item.CreatedBy = varCreatedBy			
			item.ModifiedOn = varModifiedOn			
			item.ModifiedBy = varModifiedBy			
			item.MatrizOficial = varMatrizOficial			
			item.Ativo = varAtivo			
			' Clearing IsNew after the constructor's MarkNew makes Save update the row matching
			' PK_MatrizCurricular. Without this line, the item would still be treated as new and
			' inserted as another row.
			item.IsNew = false
			
			' Chooses the identity the same way as Insert does.
			If Not System.Web.HttpContext.Current Is Nothing Then        
				item.Save(HttpContext.Current.User.Identity.Name)
                           
			Else
				item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)      
			End If
        End Sub
		
		#End Region
		
		#Region "Typed Columns"
		
        
        ''' <summary>
        ''' Fetched by position, so index 0 must remain the first column added in GetTableSchema.
        ''' </summary>
        Public Shared ReadOnly Property Pk_MatrizCurricularColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(0)
            End Get
        End Property
        
        
        
        Public Shared ReadOnly Property Fk_CursoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(1)
            End Get
        End Property
        
        
        
        Public Shared ReadOnly Property OrdemColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(2)
            End Get
        End Property
        
        
        
        ''' <summary>
        ''' Index 3 is CargaHorariaTotal only because it is the fourth Add in GetTableSchema.
        ''' </summary>
        Public Shared ReadOnly Property CargaHorariaTotalColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(3)
            End Get
        End Property
        
        
        
        Public Shared ReadOnly Property Fk_DisciplinaColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(4)
            End Get
        End Property
        
        
        
        Public Shared ReadOnly Property Fk_GrupoOpcaoDisciplinarColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(5)
            End Get
        End Property
        
        
        
        ''' <summary>
        ''' Index 6 is FK_ComponenteFormacao only because it follows FK_GrupoOpcaoDisciplinar in
        ''' GetTableSchema.
        ''' </summary>
        Public Shared ReadOnly Property Fk_ComponenteFormacaoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(6)
            End Get
        End Property
        
        
        
        Public Shared ReadOnly Property TemAvaliacaoExternaColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(7)
            End Get
        End Property
        
        
        
        Public Shared ReadOnly Property Fk_TipoAvaliacaoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(8)
            End Get
        End Property
        
        
        
        ''' <summary>
        ''' Index 9 is CreatedOn because the audit columns follow FK_TipoAvaliacao in
        ''' GetTableSchema.
        ''' </summary>
        Public Shared ReadOnly Property CreatedOnColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(9)
            End Get
        End Property
        
        
        
        Public Shared ReadOnly Property CreatedByColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(10)
            End Get
        End Property
        
        
        
        Public Shared ReadOnly Property ModifiedOnColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(11)
            End Get
        End Property
        
        
        
        Public Shared ReadOnly Property ModifiedByColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(12)
            End Get
        End Property
        
        
        
        Public Shared ReadOnly Property MatrizOficialColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(13)
            End Get
        End Property
        
        
        
        Public Shared ReadOnly Property AtivoColumn() As TableSchema.TableColumn
            Get
                ' Index 14 is the last of the 15 columns added in GetTableSchema. A column
                ' appended there would take index 15 and leave these indexes valid.
                Return Schema.Columns(14)
            End Get
        End Property
        
        
		#End Region	
	End Class
End Namespace
