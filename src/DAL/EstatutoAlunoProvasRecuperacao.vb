' Maps the dbo table M_EstatutoAlunoProvasRecuperacao to a SubSonic active record with typed
' properties, shared Insert and Update helpers, and column accessors. Every constructor first
' calls SetSQLProps, which builds the table schema once into the shared BaseSchema and registers
' it with the SubSonicProviderTelsaTra provider. All instances, and each Query from CreateQuery,
' then use that one schema. Property getters and setters read and write values by the string names
' in the Columns structure. The ...Column properties fetch schema columns by position, so both
' depend on GetTableSchema adding columns with exactly those names in exactly that order.
#Region " Namespaces "

Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Xml.Serialization

Imports SubSonic
Imports SubSonic.Utilities

#End Region

Namespace DAL
    #Region " Table Struct "
    ''' <summary>
    ''' Active-record mapping of dbo.M_EstatutoAlunoProvasRecuperacao on the
    ''' SubSonicProviderTelsaTra provider. Every instance reads and writes through one
    ''' shared schema, built once in GetTableSchema.
    ''' </summary>
    <Serializable()> _
    Public Class EstatutoAlunoProvasRecuperacao
        Inherits ActiveRecord(Of EstatutoAlunoProvasRecuperacao)
        #Region ".ctors and Default Settings"
        
        ''' <summary>
        ''' SetSQLProps runs first in every constructor so the shared schema exists before any
        ''' column value is set, defaulted or loaded.
        ''' </summary>
        Public Sub New()
            SetSQLProps()
            InitSetDefaults()
            ' MarkNew flags the record so the next Save inserts a row; Update clears this again by
            ' setting IsNew to False.
            MarkNew
        End Sub
        
        ''' <summary>
        ''' With useDatabaseDefaults False no defaults are applied at all, neither SetDefaults nor
        ''' ForceDefaults, unlike the parameterless constructor; with True, ForceDefaults is used in
        ''' place of SetDefaults.
        ''' </summary>
        Public Sub New(useDatabaseDefaults As Boolean)
            SetSQLProps()
            If useDatabaseDefaults Then
                ForceDefaults()
            End If
            MarkNew
        End Sub
        
        
        Private Sub InitSetDefaults()
            SetDefaults
        End Sub
        
        ''' <summary>
        ''' Loads the row whose PK_EstatutoAlunoProvasRecuperacao equals keyID; MarkNew is not
        ''' called here, so the record's new or loaded state is left to LoadByKey.
        ''' </summary>
        Public Sub New(keyID As Object)
            SetSQLProps()
            InitSetDefaults()
            LoadByKey(keyID)
        End Sub
        
        ''' <summary>
        ''' columnName is expected to be one of the database names held in Columns, for example
        ''' Columns.Fk_Matricula, which carries FK_Matricula.
        ''' </summary>
        Public Sub New(columnName As String, columnValue As Object)
            SetSQLProps()
            InitSetDefaults()
            LoadByParam(columnName,columnValue)
        End Sub
        
        ''' <summary>
        ''' Can be called repeatedly: GetTableSchema does nothing once IsSchemaInitialized is true,
        ''' so each constructor may call it without rebuilding or re-registering the schema.
        ''' </summary>
        Protected Shared Sub SetSQLProps()
            GetTableSchema()
        End Sub
        
        #End Region
        
        #Region ".Schema Access"
        
        ''' <summary>
        '''  Table Schema
        ''' </summary>
        Public Shared ReadOnly Property Schema As TableSchema.Table
            Get
                ' Shared callers such as CreateQuery and the ...Column properties can run before
                ' any instance exists, so the schema is built here on first use.
                If BaseSchema Is Nothing Then
                    SetSQLProps
                End If
                Return BaseSchema
            End Get
        End Property
        
        
        ''' <summary>
        ''' Columns are added in a fixed order, index 0 for the key through index 11 for ModifiedBy;
        ''' the ...Column properties read them by these positions, so inserting or reordering a
        ''' column here shifts every later index.
        ''' </summary>
        Private Shared Sub GetTableSchema()
            If Not IsSchemaInitialized Then
                'Schema declaration
                Dim tblSchema As TableSchema.Table = New TableSchema.Table("M_EstatutoAlunoProvasRecuperacao", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
                tblSchema.Columns = New TableSchema.TableColumnCollection()
                tblSchema.SchemaName = "dbo"
                'columns
                
                Dim colvarPkEstatutoAlunoProvasRecuperacao As TableSchema.TableColumn = New TableSchema.TableColumn(tblSchema)
                colvarPkEstatutoAlunoProvasRecuperacao.ColumnName = "PK_EstatutoAlunoProvasRecuperacao"
                ' Int32 is fixed-size, so MaxLength 0 sets no length limit here; only the
                ' AnsiString columns below carry a length.
                colvarPkEstatutoAlunoProvasRecuperacao.DataType = DbType.Int32
                colvarPkEstatutoAlunoProvasRecuperacao.MaxLength = 0
                ' AutoIncrement on the primary key means the database assigns the value on insert,
                ' which is why Insert takes no key parameter.
                colvarPkEstatutoAlunoProvasRecuperacao.AutoIncrement = true
                colvarPkEstatutoAlunoProvasRecuperacao.IsNullable = false
                colvarPkEstatutoAlunoProvasRecuperacao.IsPrimaryKey = true
                colvarPkEstatutoAlunoProvasRecuperacao.IsForeignKey = false
                colvarPkEstatutoAlunoProvasRecuperacao.IsReadOnly = false
                tblSchema.Columns.Add(colvarPkEstatutoAlunoProvasRecuperacao)
                
                Dim colvarFkMatricula As TableSchema.TableColumn = New TableSchema.TableColumn(tblSchema)
                colvarFkMatricula.ColumnName = "FK_Matricula"
                colvarFkMatricula.DataType = DbType.Int32
                colvarFkMatricula.MaxLength = 0
                colvarFkMatricula.AutoIncrement = false
                colvarFkMatricula.IsNullable = true
                colvarFkMatricula.IsPrimaryKey = false
                ' Every column, the FK_ ones included, is declared with IsForeignKey false, so
                ' this schema records no link from these columns to another table.
                colvarFkMatricula.IsForeignKey = false
                colvarFkMatricula.IsReadOnly = false
                tblSchema.Columns.Add(colvarFkMatricula)
                
                Dim colvarFkMatrizCurricular As TableSchema.TableColumn = New TableSchema.TableColumn(tblSchema)
                colvarFkMatrizCurricular.ColumnName = "FK_MatrizCurricular"
                colvarFkMatrizCurricular.DataType = DbType.Int32
                colvarFkMatrizCurricular.MaxLength = 0
                colvarFkMatrizCurricular.AutoIncrement = false
                colvarFkMatrizCurricular.IsNullable = true
                colvarFkMatrizCurricular.IsPrimaryKey = false
                colvarFkMatrizCurricular.IsForeignKey = false
                colvarFkMatrizCurricular.IsReadOnly = false
                tblSchema.Columns.Add(colvarFkMatrizCurricular)
                
                Dim colvarData As TableSchema.TableColumn = New TableSchema.TableColumn(tblSchema)
                colvarData.ColumnName = "Data"
                ' The date and count columns are all nullable, which is why their properties below
                ' come with HasValue companions that separate NULL from the substitute values the
                ' getters return.
                colvarData.DataType = DbType.DateTime
                colvarData.MaxLength = 0
                colvarData.AutoIncrement = false
                colvarData.IsNullable = true
                colvarData.IsPrimaryKey = false
                colvarData.IsForeignKey = false
                colvarData.IsReadOnly = false
                tblSchema.Columns.Add(colvarData)
                
                Dim colvarModalidade As TableSchema.TableColumn = New TableSchema.TableColumn(tblSchema)
                colvarModalidade.ColumnName = "Modalidade"
                colvarModalidade.DataType = DbType.AnsiString
                ' AnsiString is a non-Unicode string type; Modalidade and Avaliacao allow 255
                ' characters, while CreatedBy and ModifiedBy below allow 50.
                colvarModalidade.MaxLength = 255
                colvarModalidade.AutoIncrement = false
                colvarModalidade.IsNullable = true
                colvarModalidade.IsPrimaryKey = false
                colvarModalidade.IsForeignKey = false
                colvarModalidade.IsReadOnly = false
                tblSchema.Columns.Add(colvarModalidade)
                
                Dim colvarAvaliacao As TableSchema.TableColumn = New TableSchema.TableColumn(tblSchema)
                colvarAvaliacao.ColumnName = "Avaliacao"
                colvarAvaliacao.DataType = DbType.AnsiString
                colvarAvaliacao.MaxLength = 255
                colvarAvaliacao.AutoIncrement = false
                colvarAvaliacao.IsNullable = true
                colvarAvaliacao.IsPrimaryKey = false
                colvarAvaliacao.IsForeignKey = false
                colvarAvaliacao.IsReadOnly = false
                tblSchema.Columns.Add(colvarAvaliacao)
                
                Dim colvarFaltasJustificadasRecupera As TableSchema.TableColumn = New TableSchema.TableColumn(tblSchema)
                colvarFaltasJustificadasRecupera.ColumnName = "FaltasJustificadasRecupera"
                colvarFaltasJustificadasRecupera.DataType = DbType.Int32
                colvarFaltasJustificadasRecupera.MaxLength = 0
                colvarFaltasJustificadasRecupera.AutoIncrement = false
                colvarFaltasJustificadasRecupera.IsNullable = true
                colvarFaltasJustificadasRecupera.IsPrimaryKey = false
                colvarFaltasJustificadasRecupera.IsForeignKey = false
                colvarFaltasJustificadasRecupera.IsReadOnly = false
                tblSchema.Columns.Add(colvarFaltasJustificadasRecupera)
                
                Dim colvarFaltasInJustificadasRecupera As TableSchema.TableColumn = New TableSchema.TableColumn(tblSchema)
                colvarFaltasInJustificadasRecupera.ColumnName = "FaltasInJustificadasRecupera"
                colvarFaltasInJustificadasRecupera.DataType = DbType.Int32
                colvarFaltasInJustificadasRecupera.MaxLength = 0
                colvarFaltasInJustificadasRecupera.AutoIncrement = false
                colvarFaltasInJustificadasRecupera.IsNullable = true
                colvarFaltasInJustificadasRecupera.IsPrimaryKey = false
                colvarFaltasInJustificadasRecupera.IsForeignKey = false
                colvarFaltasInJustificadasRecupera.IsReadOnly = false
                tblSchema.Columns.Add(colvarFaltasInJustificadasRecupera)
                
                Dim colvarCreatedOn As TableSchema.TableColumn = New TableSchema.TableColumn(tblSchema)
                colvarCreatedOn.ColumnName = "CreatedOn"
                colvarCreatedOn.DataType = DbType.DateTime
                colvarCreatedOn.MaxLength = 0
                colvarCreatedOn.AutoIncrement = false
                colvarCreatedOn.IsNullable = true
                colvarCreatedOn.IsPrimaryKey = false
                colvarCreatedOn.IsForeignKey = false
                colvarCreatedOn.IsReadOnly = false
                tblSchema.Columns.Add(colvarCreatedOn)
                
                Dim colvarCreatedBy As TableSchema.TableColumn = New TableSchema.TableColumn(tblSchema)
                colvarCreatedBy.ColumnName = "CreatedBy"
                colvarCreatedBy.DataType = DbType.AnsiString
                colvarCreatedBy.MaxLength = 50
                colvarCreatedBy.AutoIncrement = false
                colvarCreatedBy.IsNullable = true
                colvarCreatedBy.IsPrimaryKey = false
                colvarCreatedBy.IsForeignKey = false
                colvarCreatedBy.IsReadOnly = false
                tblSchema.Columns.Add(colvarCreatedBy)
                
                Dim colvarModifiedOn As TableSchema.TableColumn = New TableSchema.TableColumn(tblSchema)
                colvarModifiedOn.ColumnName = "ModifiedOn"
                colvarModifiedOn.DataType = DbType.DateTime
                colvarModifiedOn.MaxLength = 0
                colvarModifiedOn.AutoIncrement = false
                colvarModifiedOn.IsNullable = true
                colvarModifiedOn.IsPrimaryKey = false
                colvarModifiedOn.IsForeignKey = false
                colvarModifiedOn.IsReadOnly = false
                tblSchema.Columns.Add(colvarModifiedOn)
                
                Dim colvarModifiedBy As TableSchema.TableColumn = New TableSchema.TableColumn(tblSchema)
                colvarModifiedBy.ColumnName = "ModifiedBy"
                colvarModifiedBy.DataType = DbType.AnsiString
                colvarModifiedBy.MaxLength = 50
                colvarModifiedBy.AutoIncrement = false
                colvarModifiedBy.IsNullable = true
                colvarModifiedBy.IsPrimaryKey = false
                colvarModifiedBy.IsForeignKey = false
                colvarModifiedBy.IsReadOnly = false
                tblSchema.Columns.Add(colvarModifiedBy)
                
                ' BaseSchema is set before registration, so the instance side and the provider
                ' share the same schema object.
                BaseSchema = tblSchema
                'add this schema to the provider
                'so we can query it later
                DataService.Providers("SubSonicProviderTelsaTra").AddSchema("M_EstatutoAlunoProvasRecuperacao",tblSchema)
            End If
        End Sub
        
        #End Region
        
        #Region "Query Accessor"
        ''' <summary>
        ''' Goes through Schema rather than BaseSchema, so a query can be created before any record
        ''' is constructed.
        ''' </summary>
        Public Shared Function CreateQuery() As Query
            Return New Query(Schema)
        End Function
        #End Region
        
        #Region ".Properties"
        
        <XmlAttribute("Pk_EstatutoAlunoProvasRecuperacao")> _
        Public Property Pk_EstatutoAlunoProvasRecuperacao As Integer
            Get
                ' Read as a plain Integer with no NULL handling because the key column is declared
                ' not nullable.
                Return GetColumnValue(Of Integer)(Columns.Pk_EstatutoAlunoProvasRecuperacao)
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Pk_EstatutoAlunoProvasRecuperacao, value)
            End Set
        End Property
        
        <XmlAttribute("Fk_Matricula")> _
        Public Property Fk_Matricula As Integer
            Get
                ' A NULL column reads as 0, so 0 alone cannot tell a stored zero from a missing
                ' value; for example a row with FK_Matricula NULL gives Fk_Matricula = 0 and
                ' Fk_MatriculaHasValue = False.
                Dim t_value As Nullable(Of System.Int32) = GetColumnValue(Of Nullable(Of System.Int32))(Columns.Fk_Matricula)
                Return If(t_value Is Nothing, 0, t_value)
            End Get
            Set(ByVal value As Integer)
                ' The setter takes a plain Integer, so it can only store a number, never NULL;
                ' clear the column with Fk_MatriculaHasValue = False.
                SetColumnValue(Columns.Fk_Matricula, value)
            End Set
        End Property
        ''' <summary>
        ''' XmlIgnore keeps this derived flag out of XML serialization; the column itself travels as
        ''' the Fk_Matricula attribute.
        ''' </summary>
        <XmlIgnore()> _
        Public Property Fk_MatriculaHasValue As Boolean
            Get
                Dim t_Value As Nullable(Of System.Int32) = GetColumnValue(Of Nullable(Of System.Int32))(Columns.Fk_Matricula)
                Return If(t_Value Is Nothing, False, True)
            End Get
            Set(ByVal value As Boolean)
                Dim t_Value As Nullable(Of System.Int32) = GetColumnValue(Of Nullable(Of System.Int32))(Columns.Fk_Matricula)
                ' Setting False writes NULL; setting True writes 0 only when the column is
                ' currently NULL and leaves any stored value alone, so 42 stays 42.
                If Not value Then
                    SetColumnValue(Columns.Fk_Matricula, Nothing)
                ElseIf value And t_Value Is Nothing Then
                    SetColumnValue(Columns.Fk_Matricula, 0)
                End If
            End Set
        End Property
        
        <XmlAttribute("Fk_MatrizCurricular")> _
        Public Property Fk_MatrizCurricular As Integer
            Get
                ' Same NULL-reads-as-0 rule as Fk_Matricula; Fk_MatrizCurricularHasValue separates
                ' NULL from a stored 0.
                Dim t_value As Nullable(Of System.Int32) = GetColumnValue(Of Nullable(Of System.Int32))(Columns.Fk_MatrizCurricular)
                Return If(t_value Is Nothing, 0, t_value)
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Fk_MatrizCurricular, value)
            End Set
        End Property
        <XmlIgnore()> _
        Public Property Fk_MatrizCurricularHasValue As Boolean
            Get
                Dim t_Value As Nullable(Of System.Int32) = GetColumnValue(Of Nullable(Of System.Int32))(Columns.Fk_MatrizCurricular)
                Return If(t_Value Is Nothing, False, True)
            End Get
            Set(ByVal value As Boolean)
                Dim t_Value As Nullable(Of System.Int32) = GetColumnValue(Of Nullable(Of System.Int32))(Columns.Fk_MatrizCurricular)
                ' False clears the column to NULL; True fills in 0 only when it is NULL and keeps
                ' any existing value.
                If Not value Then
                    SetColumnValue(Columns.Fk_MatrizCurricular, Nothing)
                ElseIf value And t_Value Is Nothing Then
                    SetColumnValue(Columns.Fk_MatrizCurricular, 0)
                End If
            End Set
        End Property
        
        <XmlAttribute("Data")> _
        Public Property Data As DateTime
            Get
                Dim t_value As Nullable(Of System.DateTime) = GetColumnValue(Of Nullable(Of System.DateTime))(Columns.Data)
                ' A NULL date reads as the fixed sentinel New DateTime(1900,1,1); DataHasValue
                ' separates NULL from a date really stored with that value.
                Return If(t_value Is Nothing, New DateTime(1900,1,1), t_value)
            End Get
            Set(ByVal value As DateTime)
                SetColumnValue(Columns.Data, value)
            End Set
        End Property
        <XmlIgnore()> _
        Public Property DataHasValue As Boolean
            Get
                Dim t_Value As Nullable(Of System.DateTime) = GetColumnValue(Of Nullable(Of System.DateTime))(Columns.Data)
                Return If(t_Value Is Nothing, False, True)
            End Get
            Set(ByVal value As Boolean)
                Dim t_Value As Nullable(Of System.DateTime) = GetColumnValue(Of Nullable(Of System.DateTime))(Columns.Data)
                If Not value Then
                    SetColumnValue(Columns.Data, Nothing)
                ElseIf value And t_Value Is Nothing Then
                    ' Turning the flag on for a NULL date stores that same sentinel, so the Data
                    ' getter returns the same value as before but DataHasValue now reads True.
                    SetColumnValue(Columns.Data, New DateTime(1900,1,1))
                End If
            End Set
        End Property
        
        <XmlAttribute("Modalidade")> _
        Public Property Modalidade As String
            Get
                ' No substitute value is applied to the string columns, unlike the integer and
                ' date getters, and they have no HasValue companion, so callers handle an absent
                ' value themselves.
                Return GetColumnValue(Of String)(Columns.Modalidade)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.Modalidade, value)
            End Set
        End Property
        
        <XmlAttribute("Avaliacao")> _
        Public Property Avaliacao As String
            Get
                Return GetColumnValue(Of String)(Columns.Avaliacao)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.Avaliacao, value)
            End Set
        End Property
        
        <XmlAttribute("FaltasJustificadasRecupera")> _
        Public Property FaltasJustificadasRecupera As Integer
            Get
                Dim t_value As Nullable(Of System.Int32) = GetColumnValue(Of Nullable(Of System.Int32))(Columns.FaltasJustificadasRecupera)
                ' NULL reads as 0 as with the other nullable integer columns;
                ' FaltasJustificadasRecuperaHasValue tells a NULL from a stored 0.
                Return If(t_value Is Nothing, 0, t_value)
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.FaltasJustificadasRecupera, value)
            End Set
        End Property
        <XmlIgnore()> _
        Public Property FaltasJustificadasRecuperaHasValue As Boolean
            Get
                Dim t_Value As Nullable(Of System.Int32) = GetColumnValue(Of Nullable(Of System.Int32))(Columns.FaltasJustificadasRecupera)
                Return If(t_Value Is Nothing, False, True)
            End Get
            Set(ByVal value As Boolean)
                Dim t_Value As Nullable(Of System.Int32) = GetColumnValue(Of Nullable(Of System.Int32))(Columns.FaltasJustificadasRecupera)
                If Not value Then
                    SetColumnValue(Columns.FaltasJustificadasRecupera, Nothing)
                ElseIf value And t_Value Is Nothing Then
                    SetColumnValue(Columns.FaltasJustificadasRecupera, 0)
                End If
            End Set
        End Property
        
        <XmlAttribute("FaltasInJustificadasRecupera")> _
        Public Property FaltasInJustificadasRecupera As Integer
            Get
                Dim t_value As Nullable(Of System.Int32) = GetColumnValue(Of Nullable(Of System.Int32))(Columns.FaltasInJustificadasRecupera)
                ' NULL reads as 0 here too; check FaltasInJustificadasRecuperaHasValue before
                ' treating 0 as a stored count.
                Return If(t_value Is Nothing, 0, t_value)
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.FaltasInJustificadasRecupera, value)
            End Set
        End Property
        <XmlIgnore()> _
        Public Property FaltasInJustificadasRecuperaHasValue As Boolean
            Get
                Dim t_Value As Nullable(Of System.Int32) = GetColumnValue(Of Nullable(Of System.Int32))(Columns.FaltasInJustificadasRecupera)
                Return If(t_Value Is Nothing, False, True)
            End Get
            Set(ByVal value As Boolean)
                Dim t_Value As Nullable(Of System.Int32) = GetColumnValue(Of Nullable(Of System.Int32))(Columns.FaltasInJustificadasRecupera)
                If Not value Then
                    SetColumnValue(Columns.FaltasInJustificadasRecupera, Nothing)
                ElseIf value And t_Value Is Nothing Then
                    SetColumnValue(Columns.FaltasInJustificadasRecupera, 0)
                End If
            End Set
        End Property
        
        <XmlAttribute("CreatedOn")> _
        Public Property CreatedOn As DateTime
            Get
                Dim t_value As Nullable(Of System.DateTime) = GetColumnValue(Of Nullable(Of System.DateTime))(Columns.CreatedOn)
                ' NULL reads as the same New DateTime(1900,1,1) sentinel used by Data;
                ' CreatedOnHasValue tells the two apart.
                Return If(t_value Is Nothing, New DateTime(1900,1,1), t_value)
            End Get
            Set(ByVal value As DateTime)
                SetColumnValue(Columns.CreatedOn, value)
            End Set
        End Property
        <XmlIgnore()> _
        Public Property CreatedOnHasValue As Boolean
            Get
                Dim t_Value As Nullable(Of System.DateTime) = GetColumnValue(Of Nullable(Of System.DateTime))(Columns.CreatedOn)
                Return If(t_Value Is Nothing, False, True)
            End Get
            Set(ByVal value As Boolean)
                Dim t_Value As Nullable(Of System.DateTime) = GetColumnValue(Of Nullable(Of System.DateTime))(Columns.CreatedOn)
                If Not value Then
                    SetColumnValue(Columns.CreatedOn, Nothing)
                ElseIf value And t_Value Is Nothing Then
                    SetColumnValue(Columns.CreatedOn, New DateTime(1900,1,1))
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
                Dim t_value As Nullable(Of System.DateTime) = GetColumnValue(Of Nullable(Of System.DateTime))(Columns.ModifiedOn)
                ' Same sentinel rule as CreatedOn; ModifiedOnHasValue reports whether the column
                ' holds a real value.
                Return If(t_value Is Nothing, New DateTime(1900,1,1), t_value)
            End Get
            Set(ByVal value As DateTime)
                SetColumnValue(Columns.ModifiedOn, value)
            End Set
        End Property
        <XmlIgnore()> _
        Public Property ModifiedOnHasValue As Boolean
            Get
                Dim t_Value As Nullable(Of System.DateTime) = GetColumnValue(Of Nullable(Of System.DateTime))(Columns.ModifiedOn)
                Return If(t_Value Is Nothing, False, True)
            End Get
            Set(ByVal value As Boolean)
                Dim t_Value As Nullable(Of System.DateTime) = GetColumnValue(Of Nullable(Of System.DateTime))(Columns.ModifiedOn)
                If Not value Then
                    SetColumnValue(Columns.ModifiedOn, Nothing)
                ElseIf value And t_Value Is Nothing Then
                    SetColumnValue(Columns.ModifiedOn, New DateTime(1900,1,1))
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
        
        #Region "Primary Key Query Helpers"
        #End Region
        
        #Region "Objects"
        #End Region
        
        #Region ".Methods"
        
        #Region "Insert, Update, Delete"
        
        
        ''' <summary>
        ''' Inserts a new row from the given values; no key is passed because the database generates
        ''' it, and the generated key is not returned. Every integer and date parameter goes through
        ''' a non-nullable setter, so none of those columns can be written as NULL this way: passing
        ''' 0 stores 0.
        ''' </summary>
        Public Shared Sub Insert(varFk_Matricula As Integer,varFk_MatrizCurricular As Integer,varData As DateTime,varModalidade As String,varAvaliacao As String,varFaltasJustificadasRecupera As Integer,varFaltasInJustificadasRecupera As Integer,varCreatedOn As DateTime,varCreatedBy As String,varModifiedOn As DateTime,varModifiedBy As String)
        
            Dim item As EstatutoAlunoProvasRecuperacao = New EstatutoAlunoProvasRecuperacao()
            
            item.Fk_Matricula = varFk_Matricula
        
            item.Fk_MatrizCurricular = varFk_MatrizCurricular
        
            item.Data = varData
        
            item.Modalidade = varModalidade
        
            item.Avaliacao = varAvaliacao
        
            item.FaltasJustificadasRecupera = varFaltasJustificadasRecupera
        
            item.FaltasInJustificadasRecupera = varFaltasInJustificadasRecupera
        
            item.CreatedOn = varCreatedOn
        
            item.CreatedBy = varCreatedBy
        
            item.ModifiedOn = varModifiedOn
        
            item.ModifiedBy = varModifiedBy
        
            ' Inside an HTTP request HttpContext.Current is set and the request's user name is
            ' passed to Save; outside one, the current thread's principal supplies the name, so
            ' the same call works from web and non-web code.
            If (System.Web.HttpContext.Current Is Nothing = False) Then
              item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
              item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        
        End Sub
        
    
        ''' <summary>
        ''' Overwrites every non-key column of the row with key varPk_EstatutoAlunoProvasRecuperacao
        ''' without reading it first, so columns meant to stay unchanged must be passed with their
        ''' current values; as in Insert, NULL cannot be written through these parameters.
        ''' </summary>
        Public Shared Sub Update(varPk_EstatutoAlunoProvasRecuperacao As Integer,varFk_Matricula As Integer,varFk_MatrizCurricular As Integer,varData As DateTime,varModalidade As String,varAvaliacao As String,varFaltasJustificadasRecupera As Integer,varFaltasInJustificadasRecupera As Integer,varCreatedOn As DateTime,varCreatedBy As String,varModifiedOn As DateTime,varModifiedBy As String)
        
            ' A fresh instance is filled in place of loading the row; the IsNew = False step below
            ' is what makes Save treat it as an existing row.
            Dim item As EstatutoAlunoProvasRecuperacao = New EstatutoAlunoProvasRecuperacao()
        
            item.Pk_EstatutoAlunoProvasRecuperacao = varPk_EstatutoAlunoProvasRecuperacao
        
            item.Fk_Matricula = varFk_Matricula
        
            item.Fk_MatrizCurricular = varFk_MatrizCurricular
        
            item.Data = varData
        
            item.Modalidade = varModalidade
        
            item.Avaliacao = varAvaliacao
        
            item.FaltasJustificadasRecupera = varFaltasJustificadasRecupera
        
            item.FaltasInJustificadasRecupera = varFaltasInJustificadasRecupera
        
            item.CreatedOn = varCreatedOn
        
            item.CreatedBy = varCreatedBy
        
            item.ModifiedOn = varModifiedOn
        
            item.ModifiedBy = varModifiedBy
        
            ' Without this the record keeps the new flag set by the constructor's MarkNew, and
            ' Save would insert a second row instead of updating the one with this key.
            item.IsNew = false
        
            If (System.Web.HttpContext.Current Is Nothing = False) Then
              item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
              item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        
        End Sub
        
        #End Region
        
        #End Region
    
        #Region "Columns Struct"
        ''' <summary>
        ''' Returns the schema column at position 0; this and the following accessors rely on the
        ''' add order in GetTableSchema, for example index 3 is Data and index 11 is ModifiedBy.
        ''' </summary>
        Public Shared ReadOnly Property Pk_EstatutoAlunoProvasRecuperacaoColumn() As TableSchema.TableColumn
            Get
                    Return Schema.Columns(0)
            End Get
        End Property
        
        Public Shared ReadOnly Property Fk_MatriculaColumn() As TableSchema.TableColumn
            Get
                    Return Schema.Columns(1)
            End Get
        End Property
        
        Public Shared ReadOnly Property Fk_MatrizCurricularColumn() As TableSchema.TableColumn
            Get
                    Return Schema.Columns(2)
            End Get
        End Property
        
        Public Shared ReadOnly Property DataColumn() As TableSchema.TableColumn
            Get
                    Return Schema.Columns(3)
            End Get
        End Property
        
        Public Shared ReadOnly Property ModalidadeColumn() As TableSchema.TableColumn
            Get
                    Return Schema.Columns(4)
            End Get
        End Property
        
        Public Shared ReadOnly Property AvaliacaoColumn() As TableSchema.TableColumn
            Get
                    Return Schema.Columns(5)
            End Get
        End Property
        
        Public Shared ReadOnly Property FaltasJustificadasRecuperaColumn() As TableSchema.TableColumn
            Get
                    Return Schema.Columns(6)
            End Get
        End Property
        
        Public Shared ReadOnly Property FaltasInJustificadasRecuperaColumn() As TableSchema.TableColumn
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
        ''' Database column names used as keys by GetColumnValue and SetColumnValue; each must equal
        ''' the ColumnName given in GetTableSchema, with the database's own capitalisation, such as
        ''' FK_Matricula for Fk_Matricula.
        ''' </summary>
        Public Structure Columns
            ''' <summary>
            ''' A Visual Basic structure must declare at least one instance member; this field fills
            ''' that role, and the shared fields carry the names.
            ''' </summary>
            Dim x As Integer
            Public Shared Pk_EstatutoAlunoProvasRecuperacao As String = "PK_EstatutoAlunoProvasRecuperacao"
            Public Shared Fk_Matricula As String = "FK_Matricula"
            Public Shared Fk_MatrizCurricular As String = "FK_MatrizCurricular"
            Public Shared Data As String = "Data"
            Public Shared Modalidade As String = "Modalidade"
            Public Shared Avaliacao As String = "Avaliacao"
            Public Shared FaltasJustificadasRecupera As String = "FaltasJustificadasRecupera"
            Public Shared FaltasInJustificadasRecupera As String = "FaltasInJustificadasRecupera"
            Public Shared CreatedOn As String = "CreatedOn"
            Public Shared CreatedBy As String = "CreatedBy"
            Public Shared ModifiedOn As String = "ModifiedOn"
            Public Shared ModifiedBy As String = "ModifiedBy"
        End Structure
    
        #End Region
    
    End Class
End Namespace
    #End Region
