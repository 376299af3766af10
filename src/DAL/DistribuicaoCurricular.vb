' Maps one row of the dbo.C_DistribuicaoCurricular table onto a SubSonic ActiveRecord whose ten
' columns are described once in a shared schema. Every constructor first calls SetSQLProps, which
' builds that schema on first use and registers it with the SubSonicProviderTelsaTra provider, so
' loading, saving and CreateQuery all work from the same column list. Typed properties read and
' write values by the column names held in the Columns structure, and each nullable numeric or
' date column also has a HasValue flag. The shared Insert and Update methods build an instance
' from flat arguments and save it under the current identity's name, while the Column accessors
' return schema columns by position.
Imports System
Imports SubSonic
Imports SubSonic.Utilities
Imports System.Data
Imports System.Linq.Expressions
Imports System.Web
Imports System.Xml.Serialization

Namespace DAL
#Region " Table Struct "
<Serializable()> _
Public Partial Class DistribuicaoCurricular
    Inherits ActiveRecord(Of DistribuicaoCurricular)
#Region " Default Settings "
#Region " Constructors "
    ''' <summary>
    ''' Creates an unsaved record in a fixed order: schema first, then the defaults applied through
    ''' SetDefaults, then MarkNew so that a later Save inserts a row rather than updating one.
    ''' </summary>
    Public Sub New()
        SetSQLProps
        InitSetDefaults
        MarkNew
    End Sub
    
    ''' <summary>
    ''' Alternative blank record: with True, ForceDefaults runs instead of SetDefaults; with False
    ''' neither default step runs, and the record is still marked new.
    ''' </summary>
    Public Sub New(ByVal useDatabaseDefaults As Boolean)
        SetSQLProps
        if(useDatabaseDefaults)
            ForceDefaults
        End If
        MarkNew
    End Sub

    ''' <summary>
    ''' Shared by the parameterless, key and column-value constructors; the Boolean constructor
    ''' never calls it.
    ''' </summary>
    Private Sub InitSetDefaults()
        SetDefaults
    End Sub

    ''' <summary>
    ''' Loads an existing row by its primary key, PK_DistribuicaoCurricular; defaults are set before
    ''' LoadByKey, so the loaded values are applied after them, and MarkNew is not called.
    ''' </summary>
    Public Sub New(ByVal keyID As Object)
        SetSQLProps
        InitSetDefaults
        LoadByKey(keyID)
    End Sub
     
    ''' <summary>
    ''' Loads by any single column; pass a name from the Columns structure, for example Columns.Ano
    ''' with 3, so the name matches a column in the schema.
    ''' </summary>
    Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
        SetSQLProps
        InitSetDefaults
        LoadByParam(columnName, columnValue)
    End Sub
    
    ''' <summary>
    ''' Must run before any column access, because the typed properties and Save depend on the
    ''' shared schema; repeated calls cost little since GetTableSchema does nothing once the schema
    ''' is initialized.
    ''' </summary>
    Protected Shared Sub SetSQLProps
        GetTableSchema
    End Sub
#End Region

#Region " Schema and Query Accessor  "
    ''' <summary>
    ''' Builds the schema on demand while BaseSchema is still Nothing, so shared callers such as
    ''' CreateQuery and the Column accessors work before any instance has been created.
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
    ''' The body runs only while IsSchemaInitialized is False. Columns are added in a fixed order
    ''' that the Column accessors rely on by index, so inserting or reordering a column here shifts
    ''' every accessor after it.
    ''' </summary>
    Private Shared Sub GetTableSchema()
        If Not IsSchemaInitialized Then
            'Schema declaration
            Dim schemaTable as TableSchema.Table
            ' The table is bound to the SubSonicProviderTelsaTra provider; the same provider name
            ' is used when the schema is registered at the end, and the two must agree.
            schemaTable = New TableSchema.Table("C_DistribuicaoCurricular", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
            schemaTable.Columns = new TableSchema.TableColumnCollection()
            schemaTable.SchemaName = "dbo"
            'columns
            
            Dim colvarPk_DistribuicaoCurricular As TableSchema.TableColumn
            colvarPk_DistribuicaoCurricular = new TableSchema.TableColumn(schemaTable)
            colvarPk_DistribuicaoCurricular.ColumnName = "PK_DistribuicaoCurricular"
            colvarPk_DistribuicaoCurricular.DataType = DbType.Int32
            colvarPk_DistribuicaoCurricular.MaxLength = 0
            ' The key is generated by the database, so Insert never assigns it, while Update sets
            ' it to choose the row that is written.
            colvarPk_DistribuicaoCurricular.AutoIncrement = True
            colvarPk_DistribuicaoCurricular.IsNullable = False
            colvarPk_DistribuicaoCurricular.IsPrimaryKey = True
            colvarPk_DistribuicaoCurricular.IsForeignKey = False
            colvarPk_DistribuicaoCurricular.IsReadOnly = False
            
                ' Adding this first gives the key index 0, which Pk_DistribuicaoCurricularColumn
                ' reads.
                schemaTable.Columns.Add(colvarPk_DistribuicaoCurricular)
            
            Dim colvarFk_MatrizCurricular As TableSchema.TableColumn
            colvarFk_MatrizCurricular = new TableSchema.TableColumn(schemaTable)
            colvarFk_MatrizCurricular.ColumnName = "FK_MatrizCurricular"
            colvarFk_MatrizCurricular.DataType = DbType.Int32
            colvarFk_MatrizCurricular.MaxLength = 0
            colvarFk_MatrizCurricular.AutoIncrement = False
            ' FK_MatrizCurricular and Ano are not nullable, which is why their properties read
            ' plain Int32 values while the three columns after them go through Nullable.
            colvarFk_MatrizCurricular.IsNullable = False
            colvarFk_MatrizCurricular.IsPrimaryKey = False
            colvarFk_MatrizCurricular.IsForeignKey = False
            colvarFk_MatrizCurricular.IsReadOnly = False
            
                schemaTable.Columns.Add(colvarFk_MatrizCurricular)
            
            Dim colvarAno As TableSchema.TableColumn
            colvarAno = new TableSchema.TableColumn(schemaTable)
            colvarAno.ColumnName = "Ano"
            colvarAno.DataType = DbType.Int32
            colvarAno.MaxLength = 0
            colvarAno.AutoIncrement = False
            colvarAno.IsNullable = False
            colvarAno.IsPrimaryKey = False
            colvarAno.IsForeignKey = False
            colvarAno.IsReadOnly = False
            
                schemaTable.Columns.Add(colvarAno)
            
            Dim colvarOrdem As TableSchema.TableColumn
            colvarOrdem = new TableSchema.TableColumn(schemaTable)
            colvarOrdem.ColumnName = "Ordem"
            colvarOrdem.DataType = DbType.Int32
            colvarOrdem.MaxLength = 0
            colvarOrdem.AutoIncrement = False
            ' Ordem, CargaHorariaMaxima and FK_Escola accept NULL; their properties map NULL to 0
            ' and pair with a separate HasValue flag.
            colvarOrdem.IsNullable = True
            colvarOrdem.IsPrimaryKey = False
            colvarOrdem.IsForeignKey = False
            colvarOrdem.IsReadOnly = False
            
                schemaTable.Columns.Add(colvarOrdem)
            
            Dim colvarCargaHorariaMaxima As TableSchema.TableColumn
            colvarCargaHorariaMaxima = new TableSchema.TableColumn(schemaTable)
            colvarCargaHorariaMaxima.ColumnName = "CargaHorariaMaxima"
            colvarCargaHorariaMaxima.DataType = DbType.Int32
            colvarCargaHorariaMaxima.MaxLength = 0
            colvarCargaHorariaMaxima.AutoIncrement = False
            colvarCargaHorariaMaxima.IsNullable = True
            colvarCargaHorariaMaxima.IsPrimaryKey = False
            colvarCargaHorariaMaxima.IsForeignKey = False
            colvarCargaHorariaMaxima.IsReadOnly = False
            
                schemaTable.Columns.Add(colvarCargaHorariaMaxima)
            
            Dim colvarFk_Escola As TableSchema.TableColumn
            colvarFk_Escola = new TableSchema.TableColumn(schemaTable)
            colvarFk_Escola.ColumnName = "FK_Escola"
            colvarFk_Escola.DataType = DbType.Int32
            colvarFk_Escola.MaxLength = 0
            colvarFk_Escola.AutoIncrement = False
            colvarFk_Escola.IsNullable = True
            colvarFk_Escola.IsPrimaryKey = False
            colvarFk_Escola.IsForeignKey = False
            colvarFk_Escola.IsReadOnly = False
            
                schemaTable.Columns.Add(colvarFk_Escola)
            
            Dim colvarCreatedOn As TableSchema.TableColumn
            colvarCreatedOn = new TableSchema.TableColumn(schemaTable)
            colvarCreatedOn.ColumnName = "CreatedOn"
            colvarCreatedOn.DataType = DbType.DateTime
            colvarCreatedOn.MaxLength = 0
            colvarCreatedOn.AutoIncrement = False
            colvarCreatedOn.IsNullable = True
            colvarCreatedOn.IsPrimaryKey = False
            colvarCreatedOn.IsForeignKey = False
            colvarCreatedOn.IsReadOnly = False
            ' CreatedOn and ModifiedOn are the only columns in this schema that carry a default
            ' setting, the database expression getdate().
            colvarCreatedOn.DefaultSetting = "(getdate())"
            
                schemaTable.Columns.Add(colvarCreatedOn)
            
            Dim colvarCreatedBy As TableSchema.TableColumn
            colvarCreatedBy = new TableSchema.TableColumn(schemaTable)
            colvarCreatedBy.ColumnName = "CreatedBy"
            colvarCreatedBy.DataType = DbType.AnsiString
            ' CreatedBy and ModifiedBy are ANSI strings with a declared length of 50 characters.
            colvarCreatedBy.MaxLength = 50
            colvarCreatedBy.AutoIncrement = False
            colvarCreatedBy.IsNullable = True
            colvarCreatedBy.IsPrimaryKey = False
            colvarCreatedBy.IsForeignKey = False
            colvarCreatedBy.IsReadOnly = False
            
                schemaTable.Columns.Add(colvarCreatedBy)
            
            Dim colvarModifiedOn As TableSchema.TableColumn
            colvarModifiedOn = new TableSchema.TableColumn(schemaTable)
            colvarModifiedOn.ColumnName = "ModifiedOn"
            colvarModifiedOn.DataType = DbType.DateTime
            colvarModifiedOn.MaxLength = 0
            colvarModifiedOn.AutoIncrement = False
            colvarModifiedOn.IsNullable = True
            colvarModifiedOn.IsPrimaryKey = False
            colvarModifiedOn.IsForeignKey = False
            colvarModifiedOn.IsReadOnly = False
            colvarModifiedOn.DefaultSetting = "(getdate())"
            
                schemaTable.Columns.Add(colvarModifiedOn)
            
            Dim colvarModifiedBy As TableSchema.TableColumn
            colvarModifiedBy = new TableSchema.TableColumn(schemaTable)
            colvarModifiedBy.ColumnName = "ModifiedBy"
            colvarModifiedBy.DataType = DbType.AnsiString
            colvarModifiedBy.MaxLength = 50
            colvarModifiedBy.AutoIncrement = False
            colvarModifiedBy.IsNullable = True
            colvarModifiedBy.IsPrimaryKey = False
            colvarModifiedBy.IsForeignKey = False
            colvarModifiedBy.IsReadOnly = False
            
                schemaTable.Columns.Add(colvarModifiedBy)
            
            ' BaseSchema is assigned before the provider registration, so from here on the Schema
            ' property returns this table without rebuilding it.
            BaseSchema = schemaTable
            'add this schema to the provider
            'so we can query it later
            DataService.Providers("SubSonicProviderTelsaTra").AddSchema("C_DistribuicaoCurricular", schemaTable)
        End If
    End Sub
#End Region

#Region " Query Accessor "
    ''' <summary>
    ''' Returns a SubSonic Query bound to this table; going through the Schema property builds the
    ''' schema first if no instance has done so.
    ''' </summary>
    Public Shared Function CreateQuery() As Query
        Return New Query(Schema)
    End Function
#End Region

#End Region

#Region " Props "
    
    ''' <summary>
    ''' Identity key of the row: a record built by Insert never assigns it, while Update sets it to
    ''' pick the target row.
    ''' </summary>
    <XmlAttribute("Pk_DistribuicaoCurricular")> _
    Public Property Pk_DistribuicaoCurricular as Int32
        Get
            Return GetColumnValue(Of Int32)(Columns.Pk_DistribuicaoCurricular)
        End Get
        Set(Value as Int32)
             SetColumnValue(Columns.Pk_DistribuicaoCurricular, Value)
        End Set
    End Property
          
    
    <XmlAttribute("Fk_MatrizCurricular")> _
    Public Property Fk_MatrizCurricular as Int32
        Get
            Return GetColumnValue(Of Int32)(Columns.Fk_MatrizCurricular)
        End Get
        Set(Value as Int32)
             SetColumnValue(Columns.Fk_MatrizCurricular, Value)
        End Set
    End Property
          
    
    <XmlAttribute("Ano")> _
    Public Property Ano as Int32
        Get
            Return GetColumnValue(Of Int32)(Columns.Ano)
        End Get
        Set(Value as Int32)
             SetColumnValue(Columns.Ano, Value)
        End Set
    End Property
          
    
    <XmlAttribute("Ordem")> _
    Public Property Ordem as Int32
        Get
            ' A stored NULL and a stored 0 read the same here, both as 0, so check OrdemHasValue
            ' to tell them apart.
            Dim current as System.Nullable(Of Int32) = GetColumnValue(of System.Nullable(Of Int32))(Columns.Ordem)
            If Not current.HasValue then
                Return 0
            Else
                Return current.Value
            End If
        End Get
        Set(Value as Int32)
             ' Assigning any Int32, including 0, makes the column non-NULL; to store NULL, set
             ' OrdemHasValue to False instead.
             SetColumnValue(Columns.Ordem, Value)
        End Set
    End Property
    
    ''' <summary>
    ''' XmlIgnore keeps this flag out of serialized output, since it only reports whether Ordem is
    ''' NULL.
    ''' </summary>
    <XmlIgnore()> _
    Public Property OrdemHasValue() as Boolean
        Get
            If GetColumnValue(of System.Nullable(Of Int32))(Columns.Ordem).HasValue then
                Return True
            Else
                Return false
            end if
        End Get
        Set(Value as Boolean)
            ' Setter cases: False stores NULL; True on a NULL column stores 0; True on a column
            ' already holding, say, 7 leaves the 7 unchanged.
            Dim current as System.Nullable(Of Int32) = GetColumnValue(of System.Nullable(Of Int32))(Columns.Ordem)
            if Not Value then
                SetColumnValue(Columns.Ordem, nothing)
            Elseif Value and Not current.HasValue then
                SetColumnValue(Columns.Ordem, 0)
            End If
        End Set
    End Property
          
    
    <XmlAttribute("CargaHorariaMaxima")> _
    Public Property CargaHorariaMaxima as Int32
        Get
            ' Same NULL-to-0 mapping as Ordem: a stored 0 and a NULL look identical unless
            ' CargaHorariaMaximaHasValue is checked.
            Dim current as System.Nullable(Of Int32) = GetColumnValue(of System.Nullable(Of Int32))(Columns.CargaHorariaMaxima)
            If Not current.HasValue then
                Return 0
            Else
                Return current.Value
            End If
        End Get
        Set(Value as Int32)
             SetColumnValue(Columns.CargaHorariaMaxima, Value)
        End Set
    End Property
    
    <XmlIgnore()> _
    Public Property CargaHorariaMaximaHasValue() as Boolean
        Get
            If GetColumnValue(of System.Nullable(Of Int32))(Columns.CargaHorariaMaxima).HasValue then
                Return True
            Else
                Return false
            end if
        End Get
        Set(Value as Boolean)
            ' Mirrors OrdemHasValue: False clears the column to NULL, and True writes 0 only when
            ' the column is NULL.
            Dim current as System.Nullable(Of Int32) = GetColumnValue(of System.Nullable(Of Int32))(Columns.CargaHorariaMaxima)
            if Not Value then
                SetColumnValue(Columns.CargaHorariaMaxima, nothing)
            Elseif Value and Not current.HasValue then
                SetColumnValue(Columns.CargaHorariaMaxima, 0)
            End If
        End Set
    End Property
          
    
    <XmlAttribute("Fk_Escola")> _
    Public Property Fk_Escola as Int32
        Get
            ' FK_Escola may be NULL, in which case this getter returns 0; check Fk_EscolaHasValue
            ' before treating the result as a real key.
            Dim current as System.Nullable(Of Int32) = GetColumnValue(of System.Nullable(Of Int32))(Columns.Fk_Escola)
            If Not current.HasValue then
                Return 0
            Else
                Return current.Value
            End If
        End Get
        Set(Value as Int32)
             SetColumnValue(Columns.Fk_Escola, Value)
        End Set
    End Property
    
    <XmlIgnore()> _
    Public Property Fk_EscolaHasValue() as Boolean
        Get
            If GetColumnValue(of System.Nullable(Of Int32))(Columns.Fk_Escola).HasValue then
                Return True
            Else
                Return false
            end if
        End Get
        Set(Value as Boolean)
            ' Turning the flag on for a NULL column stores 0, not a key taken from anywhere else.
            Dim current as System.Nullable(Of Int32) = GetColumnValue(of System.Nullable(Of Int32))(Columns.Fk_Escola)
            if Not Value then
                SetColumnValue(Columns.Fk_Escola, nothing)
            Elseif Value and Not current.HasValue then
                SetColumnValue(Columns.Fk_Escola, 0)
            End If
        End Set
    End Property
          
    
    <XmlAttribute("CreatedOn")> _
    Public Property CreatedOn as DateTime
        Get
            ' A NULL CreatedOn is returned as the fixed DateTime built on the next lines, never as
            ' Nothing, so use CreatedOnHasValue rather than testing the date.
            Dim current as System.Nullable(Of DateTime) = GetColumnValue(of System.Nullable(Of DateTime))(Columns.CreatedOn)
            If Not current.HasValue then
                Return new datetime(1900,1,1)
            Else
                Return current.Value
            End If
        End Get
        Set(Value as DateTime)
             SetColumnValue(Columns.CreatedOn, Value)
        End Set
    End Property
    
    <XmlIgnore()> _
    Public Property CreatedOnHasValue() as Boolean
        Get
            If GetColumnValue(of System.Nullable(Of DateTime))(Columns.CreatedOn).HasValue then
                Return True
            Else
                Return false
            end if
        End Get
        Set(Value as Boolean)
            ' Turning the flag on for a NULL column stores that same fixed DateTime, so the getter
            ' returns the same value before and after the flag is set.
            Dim current as System.Nullable(Of DateTime) = GetColumnValue(of System.Nullable(Of DateTime))(Columns.CreatedOn)
            if Not Value then
                SetColumnValue(Columns.CreatedOn, nothing)
            Elseif Value and Not current.HasValue then
                SetColumnValue(Columns.CreatedOn, new datetime(1900,1,1))
            End If
        End Set
    End Property
          
    
    <XmlAttribute("CreatedBy")> _
    Public Property CreatedBy as String
        Get
            ' The string columns have no HasValue companion; the getter passes on whatever
            ' GetColumnValue returns for the column.
            Return GetColumnValue(Of String)(Columns.CreatedBy)
        End Get
        Set(Value as String)
             SetColumnValue(Columns.CreatedBy, Value)
        End Set
    End Property
          
    
    <XmlAttribute("ModifiedOn")> _
    Public Property ModifiedOn as DateTime
        Get
            ' Same DateTime substitution for NULL as CreatedOn.
            Dim current as System.Nullable(Of DateTime) = GetColumnValue(of System.Nullable(Of DateTime))(Columns.ModifiedOn)
            If Not current.HasValue then
                Return new datetime(1900,1,1)
            Else
                Return current.Value
            End If
        End Get
        Set(Value as DateTime)
             SetColumnValue(Columns.ModifiedOn, Value)
        End Set
    End Property
    
    <XmlIgnore()> _
    Public Property ModifiedOnHasValue() as Boolean
        Get
            If GetColumnValue(of System.Nullable(Of DateTime))(Columns.ModifiedOn).HasValue then
                Return True
            Else
                Return false
            end if
        End Get
        Set(Value as Boolean)
            ' False clears ModifiedOn to NULL; True fills the fixed DateTime only when the column
            ' is NULL.
            Dim current as System.Nullable(Of DateTime) = GetColumnValue(of System.Nullable(Of DateTime))(Columns.ModifiedOn)
            if Not Value then
                SetColumnValue(Columns.ModifiedOn, nothing)
            Elseif Value and Not current.HasValue then
                SetColumnValue(Columns.ModifiedOn, new datetime(1900,1,1))
            End If
        End Set
    End Property
          
    
    <XmlAttribute("ModifiedBy")> _
    Public Property ModifiedBy as String
        Get
            Return GetColumnValue(Of String)(Columns.ModifiedBy)
        End Get
        Set(Value as String)
             SetColumnValue(Columns.ModifiedBy, Value)
        End Set
    End Property
          
    
#End Region

#Region " ForeignKey Properties "

#End Region

#Region " Methods "
    
#Region " Shared Enhanced Methods "


#End Region

#Region " Shared Non-Enhanced Methods "
        
    '''<summary>
    '''Inserts a record, can be used with the Object Data Source
    '''</summary>
    Public Shared Sub Insert(varFk_MatrizCurricular as Int32,varAno as Int32,varOrdem as Int32,varCargaHorariaMaxima as Int32,varFk_Escola as Int32,varCreatedOn as DateTime,varCreatedBy as String,varModifiedOn as DateTime,varModifiedBy as String)
        ' The parameterless constructor marks the record new, so the Save below performs an insert
        ' and the key is left to the database.
        Dim item As New DistribuicaoCurricular()
        
            item.Fk_MatrizCurricular = varFk_MatrizCurricular
        
            item.Ano = varAno
        
            ' Because the nullable properties take plain Int32 and DateTime arguments, a row
            ' created here always stores non-NULL Ordem, CargaHorariaMaxima, FK_Escola, CreatedOn
            ' and ModifiedOn.
            item.Ordem = varOrdem
        
            item.CargaHorariaMaxima = varCargaHorariaMaxima
        
            item.Fk_Escola = varFk_Escola
        
            item.CreatedOn = varCreatedOn
        
            item.CreatedBy = varCreatedBy
        
            item.ModifiedOn = varModifiedOn
        
            item.ModifiedBy = varModifiedBy
        
        ' HttpContext.Current is Nothing outside an ASP.NET request, so other callers fall back to
        ' the thread's current principal for the user name passed to Save.
        If HttpContext.Current IsNot Nothing Then
            item.Save(HttpContext.Current.User.Identity.Name)
        Else
            item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
        End If
    End Sub

    '''<summary>
    '''Updates a record, can be used with the Object Data Source
    '''</summary>
    Public Shared Sub Update(varPk_DistribuicaoCurricular as Int32,varFk_MatrizCurricular as Int32,varAno as Int32,varOrdem as Int32,varCargaHorariaMaxima as Int32,varFk_Escola as Int32,varCreatedOn as DateTime,varCreatedBy as String,varModifiedOn as DateTime,varModifiedBy as String)
        ' Does not load the existing row first; every saved value comes from the arguments, so
        ' callers must pass the current values of any columns they do not mean to change.
        Dim item As New DistribuicaoCurricular()
        
            ' The key selects the row, for example 12 writes to the row whose
            ' PK_DistribuicaoCurricular is 12.
            item.Pk_DistribuicaoCurricular = varPk_DistribuicaoCurricular
        
            item.Fk_MatrizCurricular = varFk_MatrizCurricular
        
            item.Ano = varAno
        
            item.Ordem = varOrdem
        
            item.CargaHorariaMaxima = varCargaHorariaMaxima
        
            item.Fk_Escola = varFk_Escola
        
            item.CreatedOn = varCreatedOn
        
            item.CreatedBy = varCreatedBy
        
            item.ModifiedOn = varModifiedOn
        
            item.ModifiedBy = varModifiedBy
        
        ' The constructor marked the record new; clearing IsNew makes Save update the row with the
        ' given key instead of inserting a new one.
        item.IsNew = false
        
        ' Same choice of user name as in Insert.
        If HttpContext.Current IsNot Nothing Then
            item.Save(HttpContext.Current.User.Identity.Name)
        Else
            item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
        End If
    End Sub
    
#End Region
    
#End Region
End Class

#End Region    

#Region " Columns Struct "
Partial Public Class DistribuicaoCurricular
    ''' <summary>
    ''' Positional lookup: indexes 0 to 9 follow the order in which GetTableSchema adds the columns,
    ''' so these accessors must change whenever that order does.
    ''' </summary>
    Public Shared ReadOnly Property Pk_DistribuicaoCurricularColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(0)
        End Get
    End Property
    
    Public Shared ReadOnly Property Fk_MatrizCurricularColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(1)
        End Get
    End Property
    
    Public Shared ReadOnly Property AnoColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(2)
        End Get
    End Property
    
    Public Shared ReadOnly Property OrdemColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(3)
        End Get
    End Property
    
    Public Shared ReadOnly Property CargaHorariaMaximaColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(4)
        End Get
    End Property
    
    Public Shared ReadOnly Property Fk_EscolaColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(5)
        End Get
    End Property
    
    Public Shared ReadOnly Property CreatedOnColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(6)
        End Get
    End Property
    
    Public Shared ReadOnly Property CreatedByColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(7)
        End Get
    End Property
    
    Public Shared ReadOnly Property ModifiedOnColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(8)
        End Get
    End Property
    
    Public Shared ReadOnly Property ModifiedByColumn() As TableSchema.TableColumn
        Get
            ' Index 9 is ModifiedBy, the tenth and last column added.
            Return Schema.Columns(9)
        End Get
    End Property
    
    ''' <summary>
    ''' Column names as spelled in the table, used by the typed properties; some differ only in
    ''' letter case from their property names, for example FK_Escola against Fk_Escola.
    ''' </summary>
    Public Structure Columns
        Public x As Integer
        Public Shared Pk_DistribuicaoCurricular As String = "PK_DistribuicaoCurricular"
        Public Shared Fk_MatrizCurricular As String = "FK_MatrizCurricular"
        Public Shared Ano As String = "Ano"
        Public Shared Ordem As String = "Ordem"
        Public Shared CargaHorariaMaxima As String = "CargaHorariaMaxima"
        Public Shared Fk_Escola As String = "FK_Escola"
        Public Shared CreatedOn As String = "CreatedOn"
        Public Shared CreatedBy As String = "CreatedBy"
        Public Shared ModifiedOn As String = "ModifiedOn"
        Public Shared ModifiedBy As String = "ModifiedBy"
        
    End Structure
End Class
#End Region

End Namespace
