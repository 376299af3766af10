' Maps one row of the M_ExameRecuperacao table onto a SubSonic ActiveRecord object, describing its
' seventeen columns in a shared schema and exposing each column as a typed property. The schema is
' built on first need by GetTableSchema, kept in the shared BaseSchema and registered with the
' data provider, and every constructor, the Schema accessor and CreateQuery reach it before any
' column data is touched. Properties read and write through GetColumnValue and SetColumnValue,
' keyed by the column-name strings in the Columns structure, and each nullable integer, date or
' boolean column is paired with a HasValue property that reports or controls its null state. The
' shared Insert and Update methods fill a fresh instance from a full argument list and save it
' under the current web or thread user name, while the column accessors return schema columns by
' their position in the build order.
Imports SubSonic
Imports System.Xml.Serialization

Namespace DAL
''' <summary>
''' Marked serializable, and the column properties carry XmlAttribute markers, so an instance's
''' column values can be written out as attributes named after the properties; the HasValue flags
''' are XmlIgnore and are left out.
''' </summary>
<System.Serializable()> _
Public Class ExameRecuperacao
    Inherits ActiveRecord(Of ExameRecuperacao)
#Region " .ctors and Default Settings "
    
    ''' <summary>
    ''' Builds an empty row ready for insertion: the schema must exist first because SetDefaults and
    ''' the column setters work against it, and MarkNew makes a later Save issue an insert rather
    ''' than an update.
    ''' </summary>
    Public Sub New()
        SetSQLProps()
        InitSetDefaults()
        MarkNew()
    End Sub
     
    ''' <summary>
    ''' Unlike the parameterless constructor, this one skips SetDefaults entirely; when
    ''' useDatabaseDefaults is False the row starts with no defaults applied, and when True
    ''' ForceDefaults is used instead.
    ''' </summary>
    Public Sub New(ByVal useDatabaseDefaults As Boolean)
        SetSQLProps()
        If useDatabaseDefaults Then
            ForceDefaults()
        End If
        MarkNew()
    End Sub

    ''' <summary>
    ''' Single place where the library's SetDefaults is invoked for the constructors that want it,
    ''' so the two loading constructors and the parameterless one start from the same initial
    ''' values.
    ''' </summary>
    Private Sub InitSetDefaults()
    SetDefaults()
    End Sub
    
    ''' <summary>
    ''' Loads an existing row by primary key; no MarkNew call is made, so whether the instance
    ''' counts as new or existing after the load is left to LoadByKey.
    ''' </summary>
    Public Sub New(ByVal keyID As Object)
       SetSQLProps()
        InitSetDefaults()
        LoadByKey(keyID)
    End Sub
     
    ''' <summary>
    ''' Loads a row by matching one column to a value; columnName should be a database column name
    ''' such as those in the Columns structure, e.g. Columns.Fk_Disciplina, which holds
    ''' "FK_Disciplina".
    ''' </summary>
    Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
        SetSQLProps()
        InitSetDefaults()
        LoadByParam(columnName,columnValue)
    End Sub
    
    ''' <summary>
    ''' Shared entry point that every constructor and the Schema accessor call so the table
    ''' description is in place before any column access; repeated calls are cheap because
    ''' GetTableSchema checks IsSchemaInitialized.
    ''' </summary>
    Protected Shared Sub SetSQLProps()
        GetTableSchema()
    End Sub
    
#End Region

#Region " Schema and Query Accessor  "
    ''' <summary>
    ''' Lazy accessor for the shared table description: the first read with no BaseSchema triggers
    ''' the build, and later reads return the same object, so all instances and queries share one
    ''' schema.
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
    ''' Builds the table description once per process run, guarded by IsSchemaInitialized, and
    ''' publishes it both to BaseSchema and to the provider's schema list so query code can find the
    ''' table by name.
    ''' </summary>
    Private Shared Sub GetTableSchema()         
        If Not IsSchemaInitialized Then        
            'Schema declaration
            Dim schema As TableSchema.Table = New TableSchema.Table("M_ExameRecuperacao", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
            ' Columns are appended in a fixed order, and the shared column accessors further down
            ' fetch them by index (0 for the key through 16 for FK_SalaOral), so inserting,
            ' removing or reordering an Add call here shifts every later accessor onto the wrong
            ' column.
            schema.Columns = New TableSchema.TableColumnCollection()
		    Dim schemaName As String
            schemaName = "dbo"
            ' The schema name is set separately from the table name passed to the constructor
            ' above, so generated SQL can qualify the table with it.
            schema.SchemaName = schemaName       
            
            
            ' Index 0: the only primary key and the only auto-increment, non-nullable column; the
            ' database assigns its value on insert, which is why Insert never sets it.
            Dim colvarPk_ExameRecuperacao As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarPk_ExameRecuperacao.ColumnName = "PK_ExameRecuperacao"
            colvarPk_ExameRecuperacao.DataType = DbType.Int32
            colvarPk_ExameRecuperacao.MaxLength = 0
            colvarPk_ExameRecuperacao.AutoIncrement = True
            colvarPk_ExameRecuperacao.IsNullable = False
            colvarPk_ExameRecuperacao.IsPrimaryKey = True
            colvarPk_ExameRecuperacao.IsForeignKey = False
            colvarPk_ExameRecuperacao.IsReadOnly = False
            schema.Columns.Add(colvarPk_ExameRecuperacao)
            ' Index 1; like the other FK_ columns it is a nullable Int32 and is declared with
            ' IsForeignKey False, so the schema records no relation to another table for it.
            Dim colvarFk_EpocaRecuperacao As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarFk_EpocaRecuperacao.ColumnName = "FK_EpocaRecuperacao"
            colvarFk_EpocaRecuperacao.DataType = DbType.Int32
            colvarFk_EpocaRecuperacao.MaxLength = 0
            colvarFk_EpocaRecuperacao.AutoIncrement = False
            colvarFk_EpocaRecuperacao.IsNullable = True
            colvarFk_EpocaRecuperacao.IsPrimaryKey = False
            colvarFk_EpocaRecuperacao.IsForeignKey = False
            colvarFk_EpocaRecuperacao.IsReadOnly = False
            schema.Columns.Add(colvarFk_EpocaRecuperacao)
            Dim colvarFk_Disciplina As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarFk_Disciplina.ColumnName = "FK_Disciplina"
            colvarFk_Disciplina.DataType = DbType.Int32
            colvarFk_Disciplina.MaxLength = 0
            colvarFk_Disciplina.AutoIncrement = False
            colvarFk_Disciplina.IsNullable = True
            colvarFk_Disciplina.IsPrimaryKey = False
            colvarFk_Disciplina.IsForeignKey = False
            colvarFk_Disciplina.IsReadOnly = False
            schema.Columns.Add(colvarFk_Disciplina)
            Dim colvarFk_GrupoOpcaoDisciplinar As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarFk_GrupoOpcaoDisciplinar.ColumnName = "FK_GrupoOpcaoDisciplinar"
            colvarFk_GrupoOpcaoDisciplinar.DataType = DbType.Int32
            colvarFk_GrupoOpcaoDisciplinar.MaxLength = 0
            colvarFk_GrupoOpcaoDisciplinar.AutoIncrement = False
            colvarFk_GrupoOpcaoDisciplinar.IsNullable = True
            colvarFk_GrupoOpcaoDisciplinar.IsPrimaryKey = False
            colvarFk_GrupoOpcaoDisciplinar.IsForeignKey = False
            colvarFk_GrupoOpcaoDisciplinar.IsReadOnly = False
            schema.Columns.Add(colvarFk_GrupoOpcaoDisciplinar)
            ' Index 4: a nullable DateTime; its property maps a null here to 1 January 1900 when
            ' read.
            Dim colvarDataExEscrito As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarDataExEscrito.ColumnName = "DataExEscrito"
            colvarDataExEscrito.DataType = DbType.DateTime
            colvarDataExEscrito.MaxLength = 0
            colvarDataExEscrito.AutoIncrement = False
            colvarDataExEscrito.IsNullable = True
            colvarDataExEscrito.IsPrimaryKey = False
            colvarDataExEscrito.IsForeignKey = False
            colvarDataExEscrito.IsReadOnly = False
            schema.Columns.Add(colvarDataExEscrito)
            ' Index 5: hours are kept as free text up to 50 characters, not as a time type, so no
            ' time validation happens at this level.
            Dim colvarHoraExEscrito As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarHoraExEscrito.ColumnName = "HoraExEscrito"
            colvarHoraExEscrito.DataType = DbType.AnsiString
            colvarHoraExEscrito.MaxLength = 50
            colvarHoraExEscrito.AutoIncrement = False
            colvarHoraExEscrito.IsNullable = True
            colvarHoraExEscrito.IsPrimaryKey = False
            colvarHoraExEscrito.IsForeignKey = False
            colvarHoraExEscrito.IsReadOnly = False
            schema.Columns.Add(colvarHoraExEscrito)
            Dim colvarSalaExEscrito As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarSalaExEscrito.ColumnName = "SalaExEscrito"
            colvarSalaExEscrito.DataType = DbType.AnsiString
            colvarSalaExEscrito.MaxLength = 50
            colvarSalaExEscrito.AutoIncrement = False
            colvarSalaExEscrito.IsNullable = True
            colvarSalaExEscrito.IsPrimaryKey = False
            colvarSalaExEscrito.IsForeignKey = False
            colvarSalaExEscrito.IsReadOnly = False
            schema.Columns.Add(colvarSalaExEscrito)
            ' Index 7: a single text field of up to 50 characters; the shown code does not
            ' interpret its contents.
            Dim colvarIDsModulos As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarIDsModulos.ColumnName = "IDsModulos"
            colvarIDsModulos.DataType = DbType.AnsiString
            colvarIDsModulos.MaxLength = 50
            colvarIDsModulos.AutoIncrement = False
            colvarIDsModulos.IsNullable = True
            colvarIDsModulos.IsPrimaryKey = False
            colvarIDsModulos.IsForeignKey = False
            colvarIDsModulos.IsReadOnly = False
            schema.Columns.Add(colvarIDsModulos)
            ' Indexes 8 to 11 hold the creation and modification stamps; they are ordinary
            ' nullable columns and Insert and Update write whatever values the caller passes.
            Dim colvarCreatedOn As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarCreatedOn.ColumnName = "CreatedOn"
            colvarCreatedOn.DataType = DbType.DateTime
            colvarCreatedOn.MaxLength = 0
            colvarCreatedOn.AutoIncrement = False
            colvarCreatedOn.IsNullable = True
            colvarCreatedOn.IsPrimaryKey = False
            colvarCreatedOn.IsForeignKey = False
            colvarCreatedOn.IsReadOnly = False
            schema.Columns.Add(colvarCreatedOn)
            Dim colvarCreatedBy As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarCreatedBy.ColumnName = "CreatedBy"
            colvarCreatedBy.DataType = DbType.AnsiString
            colvarCreatedBy.MaxLength = 50
            colvarCreatedBy.AutoIncrement = False
            colvarCreatedBy.IsNullable = True
            colvarCreatedBy.IsPrimaryKey = False
            colvarCreatedBy.IsForeignKey = False
            colvarCreatedBy.IsReadOnly = False
            schema.Columns.Add(colvarCreatedBy)
            Dim colvarModifiedOn As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarModifiedOn.ColumnName = "ModifiedOn"
            colvarModifiedOn.DataType = DbType.DateTime
            colvarModifiedOn.MaxLength = 0
            colvarModifiedOn.AutoIncrement = False
            colvarModifiedOn.IsNullable = True
            colvarModifiedOn.IsPrimaryKey = False
            colvarModifiedOn.IsForeignKey = False
            colvarModifiedOn.IsReadOnly = False
            schema.Columns.Add(colvarModifiedOn)
            Dim colvarModifiedBy As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarModifiedBy.ColumnName = "ModifiedBy"
            colvarModifiedBy.DataType = DbType.AnsiString
            colvarModifiedBy.MaxLength = 50
            colvarModifiedBy.AutoIncrement = False
            colvarModifiedBy.IsNullable = True
            colvarModifiedBy.IsPrimaryKey = False
            colvarModifiedBy.IsForeignKey = False
            colvarModifiedBy.IsReadOnly = False
            schema.Columns.Add(colvarModifiedBy)
            Dim colvarDataExOral As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarDataExOral.ColumnName = "DataExOral"
            colvarDataExOral.DataType = DbType.DateTime
            colvarDataExOral.MaxLength = 0
            colvarDataExOral.AutoIncrement = False
            colvarDataExOral.IsNullable = True
            colvarDataExOral.IsPrimaryKey = False
            colvarDataExOral.IsForeignKey = False
            colvarDataExOral.IsReadOnly = False
            schema.Columns.Add(colvarDataExOral)
            ' Indexes 13 and 14 allow 100 characters, twice the width of the matching written-exam
            ' columns at indexes 5 and 6.
            Dim colvarHoraExOral As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarHoraExOral.ColumnName = "HoraExOral"
            colvarHoraExOral.DataType = DbType.AnsiString
            colvarHoraExOral.MaxLength = 100
            colvarHoraExOral.AutoIncrement = False
            colvarHoraExOral.IsNullable = True
            colvarHoraExOral.IsPrimaryKey = False
            colvarHoraExOral.IsForeignKey = False
            colvarHoraExOral.IsReadOnly = False
            schema.Columns.Add(colvarHoraExOral)
            Dim colvarSalaExOral As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarSalaExOral.ColumnName = "SalaExOral"
            colvarSalaExOral.DataType = DbType.AnsiString
            colvarSalaExOral.MaxLength = 100
            colvarSalaExOral.AutoIncrement = False
            colvarSalaExOral.IsNullable = True
            colvarSalaExOral.IsPrimaryKey = False
            colvarSalaExOral.IsForeignKey = False
            colvarSalaExOral.IsReadOnly = False
            schema.Columns.Add(colvarSalaExOral)
            ' Index 15: the only Boolean column; a null here reads back as False through its
            ' property.
            Dim colvarSujeitoExameOral As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarSujeitoExameOral.ColumnName = "SujeitoExameOral"
            colvarSujeitoExameOral.DataType = DbType.Boolean
            colvarSujeitoExameOral.MaxLength = 0
            colvarSujeitoExameOral.AutoIncrement = False
            colvarSujeitoExameOral.IsNullable = True
            colvarSujeitoExameOral.IsPrimaryKey = False
            colvarSujeitoExameOral.IsForeignKey = False
            colvarSujeitoExameOral.IsReadOnly = False
            schema.Columns.Add(colvarSujeitoExameOral)
            ' Index 16 and the last column; its accessor uses Schema.Columns(16), so any column
            ' added later must be appended after this one to keep existing indexes valid.
            Dim colvarFk_SalaOral As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarFk_SalaOral.ColumnName = "FK_SalaOral"
            colvarFk_SalaOral.DataType = DbType.Int32
            colvarFk_SalaOral.MaxLength = 0
            colvarFk_SalaOral.AutoIncrement = False
            colvarFk_SalaOral.IsNullable = True
            colvarFk_SalaOral.IsPrimaryKey = False
            colvarFk_SalaOral.IsForeignKey = False
            colvarFk_SalaOral.IsReadOnly = False
            schema.Columns.Add(colvarFk_SalaOral)
            
            ' BaseSchema is assigned before the provider registration, so Schema returns the built
            ' table even if the registration call throws.
            BaseSchema = schema
            'add this schema to the provider
            'so we can query it later
            DataService.Providers("SubSonicProviderTelsaTra").AddSchema("M_ExameRecuperacao",schema)
        End If
    End Sub
    
    ''' <summary>
    ''' Returns a new Query over this table each call; reading Schema here builds the table
    ''' description if nothing has done so yet.
    ''' </summary>
    Public Shared Function CreateQuery() As Query
        Return New Query(Schema)
    End Function
#End Region

#Region " Props "
          
    ''' <summary>
    ''' Non-nullable key, read as a plain Integer; on a new, unsaved row it holds whatever the
    ''' defaults left, and Update relies on it being set to the target row's key.
    ''' </summary>
    <XmlAttribute("Pk_ExameRecuperacao")> _
    Public Property Pk_ExameRecuperacao() As Integer
        Get
            Return GetColumnValue(Of Integer)(Columns.Pk_ExameRecuperacao)
        End Get
        Set(ByVal value As Integer)
            SetColumnValue(Columns.Pk_ExameRecuperacao, value)
        End Set
    End Property
      
    ''' <summary>
    ''' A null column reads as 0, so for example a row with FK_EpocaRecuperacao NULL returns 0 here;
    ''' callers that must tell NULL from a stored 0 have to check Fk_EpocaRecuperacaoHasValue.
    ''' </summary>
    <XmlAttribute("Fk_EpocaRecuperacao")> _
    Public Property Fk_EpocaRecuperacao() As Integer
        Get
            ' The nullable read keeps a database NULL visible as Nothing; the second read converts
            ' the non-null Integer? to Integer for the return.
            If Not GetColumnValue(Of Integer?)(Columns.Fk_EpocaRecuperacao) Is Nothing Then
                Return GetColumnValue(Of Integer?)(Columns.Fk_EpocaRecuperacao)
            Else
                Return 0
            End If
        End Get
        Set(ByVal value As Integer)
            ' Any assignment stores a concrete number, including 0, so this setter cannot make the
            ' column NULL; only the HasValue setter can.
            SetColumnValue(Columns.Fk_EpocaRecuperacao, value)
        End Set
    End Property
         ''' <summary>
         ''' Getter is True exactly when the stored value is not null. Setting False clears the
         ''' column to NULL; setting True on a null column stores 0, and setting True on a column
         ''' that already holds a value leaves it unchanged.
         ''' </summary>
         <XmlIgnore()> _
    Public Property Fk_EpocaRecuperacaoHasValue() As Boolean
        Get
            If Not GetColumnValue(Of Integer?)(Columns.Fk_EpocaRecuperacao) Is Nothing Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            If Not value Then
                SetColumnValue(Columns.Fk_EpocaRecuperacao, Nothing)
            ElseIf value And GetColumnValue(Of Integer?)(Columns.Fk_EpocaRecuperacao) Is Nothing Then
                SetColumnValue(Columns.Fk_EpocaRecuperacao, 0)
            End If
        End Set
    End Property
      
    ''' <summary>
    ''' Same null handling as Fk_EpocaRecuperacao: NULL reads as 0 and the setter always stores the
    ''' given integer.
    ''' </summary>
    <XmlAttribute("Fk_Disciplina")> _
    Public Property Fk_Disciplina() As Integer
        Get
            If Not GetColumnValue(Of Integer?)(Columns.Fk_Disciplina) Is Nothing Then
                Return GetColumnValue(Of Integer?)(Columns.Fk_Disciplina)
            Else
                Return 0
            End If
        End Get
        Set(ByVal value As Integer)
            SetColumnValue(Columns.Fk_Disciplina, value)
        End Set
    End Property
         ''' <summary>
         ''' Paired with Fk_Disciplina; False writes NULL, True only fills a NULL with 0 and never
         ''' overwrites an existing value.
         ''' </summary>
         <XmlIgnore()> _
    Public Property Fk_DisciplinaHasValue() As Boolean
        Get
            If Not GetColumnValue(Of Integer?)(Columns.Fk_Disciplina) Is Nothing Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            If Not value Then
                SetColumnValue(Columns.Fk_Disciplina, Nothing)
            ElseIf value And GetColumnValue(Of Integer?)(Columns.Fk_Disciplina) Is Nothing Then
                SetColumnValue(Columns.Fk_Disciplina, 0)
            End If
        End Set
    End Property
      
    ''' <summary>
    ''' NULL reads as 0; writing 0 stores a real 0, after which Fk_GrupoOpcaoDisciplinarHasValue
    ''' reports True.
    ''' </summary>
    <XmlAttribute("Fk_GrupoOpcaoDisciplinar")> _
    Public Property Fk_GrupoOpcaoDisciplinar() As Integer
        Get
            If Not GetColumnValue(Of Integer?)(Columns.Fk_GrupoOpcaoDisciplinar) Is Nothing Then
                Return GetColumnValue(Of Integer?)(Columns.Fk_GrupoOpcaoDisciplinar)
            Else
                Return 0
            End If
        End Get
        Set(ByVal value As Integer)
            SetColumnValue(Columns.Fk_GrupoOpcaoDisciplinar, value)
        End Set
    End Property
         ''' <summary>
         ''' Clearing with False and then setting True yields 0, not the previous value, because the
         ''' earlier value is lost when NULL is written.
         ''' </summary>
         <XmlIgnore()> _
    Public Property Fk_GrupoOpcaoDisciplinarHasValue() As Boolean
        Get
            If Not GetColumnValue(Of Integer?)(Columns.Fk_GrupoOpcaoDisciplinar) Is Nothing Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            If Not value Then
                SetColumnValue(Columns.Fk_GrupoOpcaoDisciplinar, Nothing)
            ElseIf value And GetColumnValue(Of Integer?)(Columns.Fk_GrupoOpcaoDisciplinar) Is Nothing Then
                SetColumnValue(Columns.Fk_GrupoOpcaoDisciplinar, 0)
            End If
        End Set
    End Property
      
    ''' <summary>
    ''' A NULL date reads as 1 January 1900; a real date of 1900-01-01 cannot be told apart from
    ''' NULL here, only through DataExEscritoHasValue.
    ''' </summary>
    <XmlAttribute("DataExEscrito")> _
    Public Property DataExEscrito() As DateTime
        Get
            If Not GetColumnValue(Of DateTime?)(Columns.DataExEscrito) Is Nothing Then
                Return GetColumnValue(Of DateTime?)(Columns.DataExEscrito)
            Else
                Return New DateTime(1900, 1, 1) 
            End If
        End Get
        Set(ByVal value As DateTime)
            SetColumnValue(Columns.DataExEscrito, value)
        End Set
    End Property
         ''' <summary>
         ''' Setting True on a NULL date stores 1 January 1900, the same value the getter reports
         ''' for NULL, so the visible date stays the same while HasValue flips from False to True.
         ''' </summary>
         <XmlIgnore()> _
    Public Property DataExEscritoHasValue() As Boolean
        Get
            If Not GetColumnValue(Of DateTime?)(Columns.DataExEscrito) Is Nothing Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            If Not value Then
                SetColumnValue(Columns.DataExEscrito, Nothing)
            ElseIf value And GetColumnValue(Of DateTime?)(Columns.DataExEscrito) Is Nothing Then
                SetColumnValue(Columns.DataExEscrito, New DateTime(1900, 1, 1))
            End If
        End Set
    End Property
      
    ''' <summary>
    ''' String columns have no HasValue pair; the value is passed through as given, and the schema
    ''' declares a 50-character limit for this one.
    ''' </summary>
    <XmlAttribute("HoraExEscrito")> _
    Public Property HoraExEscrito() As String
        Get
            Return GetColumnValue(Of String)(Columns.HoraExEscrito)
        End Get
        Set(ByVal value As String)
            SetColumnValue(Columns.HoraExEscrito, value)
        End Set
    End Property
      
    <XmlAttribute("SalaExEscrito")> _
    Public Property SalaExEscrito() As String
        Get
            Return GetColumnValue(Of String)(Columns.SalaExEscrito)
        End Get
        Set(ByVal value As String)
            SetColumnValue(Columns.SalaExEscrito, value)
        End Set
    End Property
      
    ''' <summary>
    ''' Passed through unchanged; no splitting or checking of its contents happens here.
    ''' </summary>
    <XmlAttribute("IDsModulos")> _
    Public Property IDsModulos() As String
        Get
            Return GetColumnValue(Of String)(Columns.IDsModulos)
        End Get
        Set(ByVal value As String)
            SetColumnValue(Columns.IDsModulos, value)
        End Set
    End Property
      
    ''' <summary>
    ''' Same 1900-01-01 substitute for NULL as the other date columns; Insert and Update overwrite
    ''' this column with the caller's value on every call.
    ''' </summary>
    <XmlAttribute("CreatedOn")> _
    Public Property CreatedOn() As DateTime
        Get
            If Not GetColumnValue(Of DateTime?)(Columns.CreatedOn) Is Nothing Then
                Return GetColumnValue(Of DateTime?)(Columns.CreatedOn)
            Else
                Return New DateTime(1900, 1, 1) 
            End If
        End Get
        Set(ByVal value As DateTime)
            SetColumnValue(Columns.CreatedOn, value)
        End Set
    End Property
         ''' <summary>
         ''' False clears the creation date to NULL; True fills a NULL with 1 January 1900 and
         ''' leaves an existing date alone.
         ''' </summary>
         <XmlIgnore()> _
    Public Property CreatedOnHasValue() As Boolean
        Get
            If Not GetColumnValue(Of DateTime?)(Columns.CreatedOn) Is Nothing Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            If Not value Then
                SetColumnValue(Columns.CreatedOn, Nothing)
            ElseIf value And GetColumnValue(Of DateTime?)(Columns.CreatedOn) Is Nothing Then
                SetColumnValue(Columns.CreatedOn, New DateTime(1900, 1, 1))
            End If
        End Set
    End Property
      
    ''' <summary>
    ''' Plain string pass-through, limited to 50 characters in the schema.
    ''' </summary>
    <XmlAttribute("CreatedBy")> _
    Public Property CreatedBy() As String
        Get
            Return GetColumnValue(Of String)(Columns.CreatedBy)
        End Get
        Set(ByVal value As String)
            SetColumnValue(Columns.CreatedBy, value)
        End Set
    End Property
      
    ''' <summary>
    ''' NULL reads as 1 January 1900; Update writes the caller's value here, so the stamp reflects
    ''' only what the caller passes.
    ''' </summary>
    <XmlAttribute("ModifiedOn")> _
    Public Property ModifiedOn() As DateTime
        Get
            If Not GetColumnValue(Of DateTime?)(Columns.ModifiedOn) Is Nothing Then
                Return GetColumnValue(Of DateTime?)(Columns.ModifiedOn)
            Else
                Return New DateTime(1900, 1, 1) 
            End If
        End Get
        Set(ByVal value As DateTime)
            SetColumnValue(Columns.ModifiedOn, value)
        End Set
    End Property
         ''' <summary>
         ''' Same contract as the other date HasValue properties: False writes NULL, True fills NULL
         ''' with 1 January 1900.
         ''' </summary>
         <XmlIgnore()> _
    Public Property ModifiedOnHasValue() As Boolean
        Get
            If Not GetColumnValue(Of DateTime?)(Columns.ModifiedOn) Is Nothing Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            If Not value Then
                SetColumnValue(Columns.ModifiedOn, Nothing)
            ElseIf value And GetColumnValue(Of DateTime?)(Columns.ModifiedOn) Is Nothing Then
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
      
    ''' <summary>
    ''' Date of the oral exam; NULL reads as 1 January 1900, so a row with no oral date still
    ''' returns a usable DateTime.
    ''' </summary>
    <XmlAttribute("DataExOral")> _
    Public Property DataExOral() As DateTime
        Get
            If Not GetColumnValue(Of DateTime?)(Columns.DataExOral) Is Nothing Then
                Return GetColumnValue(Of DateTime?)(Columns.DataExOral)
            Else
                Return New DateTime(1900, 1, 1) 
            End If
        End Get
        Set(ByVal value As DateTime)
            SetColumnValue(Columns.DataExOral, value)
        End Set
    End Property
         ''' <summary>
         ''' Same contract as DataExEscritoHasValue; the two date columns are cleared and filled
         ''' independently.
         ''' </summary>
         <XmlIgnore()> _
    Public Property DataExOralHasValue() As Boolean
        Get
            If Not GetColumnValue(Of DateTime?)(Columns.DataExOral) Is Nothing Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            If Not value Then
                SetColumnValue(Columns.DataExOral, Nothing)
            ElseIf value And GetColumnValue(Of DateTime?)(Columns.DataExOral) Is Nothing Then
                SetColumnValue(Columns.DataExOral, New DateTime(1900, 1, 1))
            End If
        End Set
    End Property
      
    ''' <summary>
    ''' Text column of up to 100 characters, stored as given.
    ''' </summary>
    <XmlAttribute("HoraExOral")> _
    Public Property HoraExOral() As String
        Get
            Return GetColumnValue(Of String)(Columns.HoraExOral)
        End Get
        Set(ByVal value As String)
            SetColumnValue(Columns.HoraExOral, value)
        End Set
    End Property
      
    <XmlAttribute("SalaExOral")> _
    Public Property SalaExOral() As String
        Get
            Return GetColumnValue(Of String)(Columns.SalaExOral)
        End Get
        Set(ByVal value As String)
            SetColumnValue(Columns.SalaExOral, value)
        End Set
    End Property
      
    ''' <summary>
    ''' A NULL reads as False, so an unset flag looks the same as an explicit False unless
    ''' SujeitoExameOralHasValue is checked.
    ''' </summary>
    <XmlAttribute("SujeitoExameOral")> _
    Public Property SujeitoExameOral() As Boolean
        Get
            If Not GetColumnValue(Of Boolean?)(Columns.SujeitoExameOral) Is Nothing Then
                Return GetColumnValue(Of Boolean?)(Columns.SujeitoExameOral)
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            SetColumnValue(Columns.SujeitoExameOral, value)
        End Set
    End Property
         ''' <summary>
         ''' Setting True on a NULL flag stores False, so the flag reads the same afterwards and
         ''' only the HasValue state changes; False writes NULL.
         ''' </summary>
         <XmlIgnore()> _
    Public Property SujeitoExameOralHasValue() As Boolean
        Get
            If Not GetColumnValue(Of Boolean?)(Columns.SujeitoExameOral) Is Nothing Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            If Not value Then
                SetColumnValue(Columns.SujeitoExameOral, Nothing)
            ElseIf value And GetColumnValue(Of Boolean?)(Columns.SujeitoExameOral) Is Nothing Then
                SetColumnValue(Columns.SujeitoExameOral, False)
            End If
        End Set
    End Property
      
    ''' <summary>
    ''' Integer column with NULL reading as 0; unlike SalaExOral, which holds text, this holds a
    ''' number.
    ''' </summary>
    <XmlAttribute("Fk_SalaOral")> _
    Public Property Fk_SalaOral() As Integer
        Get
            If Not GetColumnValue(Of Integer?)(Columns.Fk_SalaOral) Is Nothing Then
                Return GetColumnValue(Of Integer?)(Columns.Fk_SalaOral)
            Else
                Return 0
            End If
        End Get
        Set(ByVal value As Integer)
            SetColumnValue(Columns.Fk_SalaOral, value)
        End Set
    End Property
         ''' <summary>
         ''' False writes NULL; True fills a NULL with 0 and keeps any existing value.
         ''' </summary>
         <XmlIgnore()> _
    Public Property Fk_SalaOralHasValue() As Boolean
        Get
            If Not GetColumnValue(Of Integer?)(Columns.Fk_SalaOral) Is Nothing Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            If Not value Then
                SetColumnValue(Columns.Fk_SalaOral, Nothing)
            ElseIf value And GetColumnValue(Of Integer?)(Columns.Fk_SalaOral) Is Nothing Then
                SetColumnValue(Columns.Fk_SalaOral, 0)
            End If
        End Set
    End Property
    
#End Region

    
#Region " Public Methods "
      
    ''' <summary>
    ''' Inserts one row from a full set of values; because each typed setter stores a concrete
    ''' value, every Integer, DateTime and Boolean column is written non-null (0, a date or False),
    ''' and only the string columns can be written as Nothing.
    ''' </summary>
    Public Shared Sub Insert(varFk_EpocaRecuperacao As Integer,varFk_Disciplina As Integer,varFk_GrupoOpcaoDisciplinar As Integer,varDataExEscrito As DateTime,varHoraExEscrito As String,varSalaExEscrito As String,varIDsModulos As String,varCreatedOn As DateTime,varCreatedBy As String,varModifiedOn As DateTime,varModifiedBy As String,varDataExOral As DateTime,varHoraExOral As String,varSalaExOral As String,varSujeitoExameOral As Boolean,varFk_SalaOral As Integer)
        ' The parameterless constructor builds the schema, applies defaults and marks the item
        ' new, which makes the Save below an insert; the key is left for the database to assign.
        Dim item As New ExameRecuperacao()
        
        item.Fk_EpocaRecuperacao = varFk_EpocaRecuperacao
        
        item.Fk_Disciplina = varFk_Disciplina
        
        item.Fk_GrupoOpcaoDisciplinar = varFk_GrupoOpcaoDisciplinar
        
        item.DataExEscrito = varDataExEscrito
        
        item.HoraExEscrito = varHoraExEscrito
        
        item.SalaExEscrito = varSalaExEscrito
        
        item.IDsModulos = varIDsModulos
        
        item.CreatedOn = varCreatedOn
        
        item.CreatedBy = varCreatedBy
        
        item.ModifiedOn = varModifiedOn
        
        item.ModifiedBy = varModifiedBy
        
        item.DataExOral = varDataExOral
        
        item.HoraExOral = varHoraExOral
        
        item.SalaExOral = varSalaExOral
        
        item.SujeitoExameOral = varSujeitoExameOral
        
        item.Fk_SalaOral = varFk_SalaOral
        
	    ' The user name handed to Save comes from the current web request's user when running
	    ' under ASP.NET, otherwise from the thread's current principal.
	    If System.Web.HttpContext.Current Is Nothing Then
            item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
        Else
            item.Save(System.Web.HttpContext.Current.User.Identity.Name)
        End If
    End Sub
    
        
    ''' <summary>
    ''' Overwrites every column of the row whose key is varPk_ExameRecuperacao, without reading it
    ''' first, so each argument, including the creation stamp, replaces what is stored.
    ''' </summary>
    Public Shared Sub Update(varPk_ExameRecuperacao As Integer,varFk_EpocaRecuperacao As Integer,varFk_Disciplina As Integer,varFk_GrupoOpcaoDisciplinar As Integer,varDataExEscrito As DateTime,varHoraExEscrito As String,varSalaExEscrito As String,varIDsModulos As String,varCreatedOn As DateTime,varCreatedBy As String,varModifiedOn As DateTime,varModifiedBy As String,varDataExOral As DateTime,varHoraExOral As String,varSalaExOral As String,varSujeitoExameOral As Boolean,varFk_SalaOral As Integer)
        ' A fresh instance is used instead of loading the row; the parameterless constructor marks
        ' it new, which the IsNew assignment below reverses.
        Dim item As New ExameRecuperacao()
        
	    ' The key must be set because it is the only value that identifies which row the update
	    ' targets.
	    item.Pk_ExameRecuperacao = varPk_ExameRecuperacao
	    
        item.Fk_EpocaRecuperacao = varFk_EpocaRecuperacao
        
        item.Fk_Disciplina = varFk_Disciplina
        
        item.Fk_GrupoOpcaoDisciplinar = varFk_GrupoOpcaoDisciplinar
        
        item.DataExEscrito = varDataExEscrito
        
        item.HoraExEscrito = varHoraExEscrito
        
        item.SalaExEscrito = varSalaExEscrito
        
        item.IDsModulos = varIDsModulos
        
        item.CreatedOn = varCreatedOn
        
        item.CreatedBy = varCreatedBy
        
        item.ModifiedOn = varModifiedOn
        
        item.ModifiedBy = varModifiedBy
        
        item.DataExOral = varDataExOral
        
        item.HoraExOral = varHoraExOral
        
        item.SalaExOral = varSalaExOral
        
        item.SujeitoExameOral = varSujeitoExameOral
        
        item.Fk_SalaOral = varFk_SalaOral
        
        ' Without this the instance would still be marked new and Save would try to insert a
        ' second row instead of updating the existing one.
        item.IsNew = False
        ' Same user-name choice as Insert, written with the test inverted: web request user first,
        ' thread principal otherwise.
        If System.Web.HttpContext.Current IsNot Nothing Then
            item.Save(System.Web.HttpContext.Current.User.Identity.Name)
        Else
       	    item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
        End If
    End Sub
    
#End Region


#Region " Columns Struct "
    ''' <summary>
    ''' Returns the key column by position; correct only while GetTableSchema adds
    ''' PK_ExameRecuperacao first. Reading Schema builds the table description if needed.
    ''' </summary>
    Public Shared ReadOnly Property Pk_ExameRecuperacaoColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(0)
        End Get
    End Property
    
    ''' <summary>
    ''' Position 1 matches the second Add in GetTableSchema; each accessor in this region depends on
    ''' that build order in the same way.
    ''' </summary>
    Public Shared ReadOnly Property Fk_EpocaRecuperacaoColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(1)
        End Get
    End Property
    
    Public Shared ReadOnly Property Fk_DisciplinaColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(2)
        End Get
    End Property
    
    Public Shared ReadOnly Property Fk_GrupoOpcaoDisciplinarColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(3)
        End Get
    End Property
    
    Public Shared ReadOnly Property DataExEscritoColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(4)
        End Get
    End Property
    
    Public Shared ReadOnly Property HoraExEscritoColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(5)
        End Get
    End Property
    
    Public Shared ReadOnly Property SalaExEscritoColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(6)
        End Get
    End Property
    
    Public Shared ReadOnly Property IDsModulosColumn() As TableSchema.TableColumn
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
    
    Public Shared ReadOnly Property DataExOralColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(12)
        End Get
    End Property
    
    Public Shared ReadOnly Property HoraExOralColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(13)
        End Get
    End Property
    
    Public Shared ReadOnly Property SalaExOralColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(14)
        End Get
    End Property
    
    Public Shared ReadOnly Property SujeitoExameOralColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(15)
        End Get
    End Property
    
    ''' <summary>
    ''' Last position, 16, matching the seventeenth and final column added in GetTableSchema.
    ''' </summary>
    Public Shared ReadOnly Property Fk_SalaOralColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(16)
        End Get
    End Property
    
#End Region
    
    
#Region " Columns Struct "
    ''' <summary>
    ''' Holds the database column names as shared strings so property code and callers can name
    ''' columns without literals; note that several differ in case from the property names, for
    ''' example Pk_ExameRecuperacao maps to "PK_ExameRecuperacao".
    ''' </summary>
    Public Structure Columns
        ''' <summary>
        ''' A Visual Basic structure must declare at least one instance member, and this field is
        ''' the only one here; all the column names are shared.
        ''' </summary>
        Dim x as integer
         ''' <summary>
         ''' These are Public Shared fields, not constants, so any code can reassign them, and every
         ''' property and LoadByParam call that uses them would then address the new name.
         ''' </summary>
         Public Shared Pk_ExameRecuperacao As String = "PK_ExameRecuperacao"
         Public Shared Fk_EpocaRecuperacao As String = "FK_EpocaRecuperacao"
         Public Shared Fk_Disciplina As String = "FK_Disciplina"
         Public Shared Fk_GrupoOpcaoDisciplinar As String = "FK_GrupoOpcaoDisciplinar"
         Public Shared DataExEscrito As String = "DataExEscrito"
         Public Shared HoraExEscrito As String = "HoraExEscrito"
         Public Shared SalaExEscrito As String = "SalaExEscrito"
         Public Shared IDsModulos As String = "IDsModulos"
         Public Shared CreatedOn As String = "CreatedOn"
         Public Shared CreatedBy As String = "CreatedBy"
         Public Shared ModifiedOn As String = "ModifiedOn"
         Public Shared ModifiedBy As String = "ModifiedBy"
         Public Shared DataExOral As String = "DataExOral"
         Public Shared HoraExOral As String = "HoraExOral"
         Public Shared SalaExOral As String = "SalaExOral"
         Public Shared SujeitoExameOral As String = "SujeitoExameOral"
         Public Shared Fk_SalaOral As String = "FK_SalaOral"
    End Structure
#End Region
    
End Class
End Namespace
