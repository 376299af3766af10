' Maps the dbo.D_ProfissaoMISI table to a SubSonic ActiveRecord class: an auto-increment integer
' key plus five nullable columns. GetTableSchema builds the table schema once, stores it in
' BaseSchema and registers it with the SubSonicProviderTelsaTra provider. Every constructor calls
' SetSQLProps first, so the schema exists before defaults are set or a row is loaded. Typed
' properties read and write values through the name strings in Columns. The static Insert and
' Update fill a fresh instance through those properties and save it under the current identity
' name, and the typed column accessors index the schema in the order its columns were added.
Imports SubSonic
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace DAL

''' <summary>
''' This is an ActiveRecord class which wraps the D_ProfissaoMISI table.
''' </summary>
<Serializable()> _
Public Class ProfissaoMISI
    Inherits ActiveRecord(Of ProfissaoMISI)
    
    #Region " Constructors "

        ''' <summary>
        ''' Builds an empty record in three steps: schema first, then SetDefaults, then MarkNew, so
        ''' a later Save treats it as a row still to be inserted.
        ''' </summary>
        Public Sub New()
        
            SetSQLProps()
            InitSetDefaults()
            MarkNew()
        
        End Sub


        ''' <summary>
        ''' This constructor never calls InitSetDefaults. With True it applies ForceDefaults
        ''' instead, and with False no defaults are applied at all before MarkNew.
        ''' </summary>
        Public Sub New(useDatabaseDefaults as Boolean)
        
            SetSQLProps()
            if useDatabaseDefaults = True then
                ForceDefaults()
            End if
            MarkNew()
            
        End Sub
        
        
        ''' <summary>
        ''' Set Defaults is invoked on construction or Load
        ''' Place calls here that are needed to initialize the class when constructed.
        ''' </summary>
        Private Sub InitSetDefaults()
            SetDefaults()
        End Sub


        ''' <summary>
        ''' Loads the row whose primary key equals keyID. SetDefaults runs before LoadByKey, so the
        ''' load happens on top of the defaulted values.
        ''' </summary>
        Public Sub New(keyID As Object)
        
            SetSQLProps()
            InitSetDefaults()
            LoadByKey(keyID)

        End Sub

        ''' <summary>
        ''' Loads by a column other than the key. columnName is a database column name such as the
        ''' strings held in Columns, for example Columns.CodProf.
        ''' </summary>
        Public Sub New(columnName As String, columnValue As Object)
        
            SetSQLProps()
            InitSetDefaults()
            LoadByParam(columnName,columnValue)

        End Sub


    #End Region

    #Region "Default Settings"
    
        ''' <summary>
        ''' Shared entry point that every constructor and the Schema getter use to make sure the
        ''' table schema exists; it only delegates to GetTableSchema.
        ''' </summary>
        Protected Shared Sub SetSQLProps()
            GetTableSchema()
        End Sub

    #End Region

    
    #Region "Schema and Query Accessor"
    
        Public Shared ReadOnly Property Schema() As TableSchema.Table
            Get
                ' Lazy path: while BaseSchema is still Nothing, the schema is built before being
                ' returned. Static callers such as CreateQuery and the typed column accessors
                ' therefore work before any instance is constructed.
                If BaseSchema Is Nothing Then
                    SetSQLProps()
                End If
                Return BaseSchema
            End Get
        End Property
        
        Private Shared Sub GetTableSchema()
            
            ' Guard so the table and its columns are built and registered once; later calls from
            ' constructors fall straight through.
            If Not IsSchemaInitialized Then
            'Schema declaration
            Dim schemaTable As TableSchema.Table = New TableSchema.Table("D_ProfissaoMISI",TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
            ' The column collection starts empty, and the order of the Add calls below fixes each
            ' column's index.
            schemaTable.Columns = New TableSchema.TableColumnCollection()
            schemaTable.SchemaName = "dbo"
            'columns
            
                Dim colvarPkProfissaoMISI As New TableSchema.TableColumn(schemaTable)
                ' The key is added first, so it is Columns(0) for Pk_ProfissaoMISIColumn, and each
                ' later Add takes the next index.
                colvarPkProfissaoMISI.ColumnName = "PK_ProfissaoMISI"
                colvarPkProfissaoMISI.DataType = DbType.Int32
                colvarPkProfissaoMISI.MaxLength = 0
                ' The database assigns this key on insert, which is why Insert never sets
                ' Pk_ProfissaoMISI while Update must.
                colvarPkProfissaoMISI.AutoIncrement = true
                colvarPkProfissaoMISI.IsNullable = false
                colvarPkProfissaoMISI.IsPrimaryKey = true
                colvarPkProfissaoMISI.IsForeignKey = false
                colvarPkProfissaoMISI.IsReadOnly = false
                        
                schemaTable.Columns.Add(colvarPkProfissaoMISI)
                
                Dim colvarCodProf As New TableSchema.TableColumn(schemaTable)
                colvarCodProf.ColumnName = "CodProf"
                ' AnsiString is a non-Unicode string type; MaxLength gives its width, 50 here and
                ' 255 for Profissao.
                colvarCodProf.DataType = DbType.AnsiString
                colvarCodProf.MaxLength = 50
                colvarCodProf.AutoIncrement = false
                colvarCodProf.IsNullable = true
                colvarCodProf.IsPrimaryKey = false
                colvarCodProf.IsForeignKey = false
                colvarCodProf.IsReadOnly = false
                        
                schemaTable.Columns.Add(colvarCodProf)
                
                Dim colvarProfissao As New TableSchema.TableColumn(schemaTable)
                colvarProfissao.ColumnName = "Profissao"
                colvarProfissao.DataType = DbType.AnsiString
                colvarProfissao.MaxLength = 255
                colvarProfissao.AutoIncrement = false
                colvarProfissao.IsNullable = true
                colvarProfissao.IsPrimaryKey = false
                colvarProfissao.IsForeignKey = false
                colvarProfissao.IsReadOnly = false
                        
                schemaTable.Columns.Add(colvarProfissao)
                
                Dim colvarClasse_Id As New TableSchema.TableColumn(schemaTable)
                ' Spelled Classe_id with a lowercase d. Columns.Classe_Id holds the same spelling,
                ' and the two strings have to stay identical for the property to reach this
                ' column.
                colvarClasse_Id.ColumnName = "Classe_id"
                colvarClasse_Id.DataType = DbType.AnsiString
                colvarClasse_Id.MaxLength = 50
                colvarClasse_Id.AutoIncrement = false
                colvarClasse_Id.IsNullable = true
                colvarClasse_Id.IsPrimaryKey = false
                colvarClasse_Id.IsForeignKey = false
                colvarClasse_Id.IsReadOnly = false
                        
                schemaTable.Columns.Add(colvarClasse_Id)
                
                Dim colvarIDWingaN As New TableSchema.TableColumn(schemaTable)
                colvarIDWingaN.ColumnName = "IDWingaN"
                ' Nullable integer column; the Integer property IDWingaN cannot show NULL, so
                ' IDWingaNHasValue exposes that state.
                colvarIDWingaN.DataType = DbType.Int32
                colvarIDWingaN.MaxLength = 0
                colvarIDWingaN.AutoIncrement = false
                colvarIDWingaN.IsNullable = true
                colvarIDWingaN.IsPrimaryKey = false
                colvarIDWingaN.IsForeignKey = false
                colvarIDWingaN.IsReadOnly = false
                        
                schemaTable.Columns.Add(colvarIDWingaN)
                
                Dim colvarIDWingaT As New TableSchema.TableColumn(schemaTable)
                colvarIDWingaT.ColumnName = "IDWingaT"
                colvarIDWingaT.DataType = DbType.AnsiString
                colvarIDWingaT.MaxLength = 50
                colvarIDWingaT.AutoIncrement = false
                colvarIDWingaT.IsNullable = true
                colvarIDWingaT.IsPrimaryKey = false
                colvarIDWingaT.IsForeignKey = false
                colvarIDWingaT.IsReadOnly = false
                        
                schemaTable.Columns.Add(colvarIDWingaT)
                
                ' Assigning BaseSchema here is what later makes the Schema getter skip rebuilding.
                BaseSchema = schemaTable
                'add this schema to the provider
                'so we can query it later
                DataService.Providers("SubSonicProviderTelsaTra").AddSchema("D_ProfissaoMISI",schemaTable)
            End If
        End Sub
        
        Public Shared Function CreateQuery() As Query
        
            ' Goes through Schema, so the schema is created first if no instance has done so yet.
            Return New Query(Schema)
        
        End Function
        
    #End Region
    
    
    #Region "Props"
  
        <XmlAttribute("Pk_ProfissaoMISI")> _
        Public Property Pk_ProfissaoMISI As Integer
            Get
                ' Values live in the base record's column data, addressed by the name string in
                ' Columns rather than by a backing field.
                Return GetColumnValue(Of Integer)(Columns.Pk_ProfissaoMISI)
            End Get
            Set(value As Integer)
                SetColumnValue(Columns.Pk_ProfissaoMISI, value)
            End Set
        End Property
  
        <XmlAttribute("CodProf")> _
        Public Property CodProf As String
            Get
                Return GetColumnValue(Of String)(Columns.CodProf)
            End Get
            Set(value As String)
                SetColumnValue(Columns.CodProf, value)
            End Set
        End Property
  
        <XmlAttribute("Profissao")> _
        Public Property Profissao As String
            Get
                Return GetColumnValue(Of String)(Columns.Profissao)
            End Get
            Set(value As String)
                SetColumnValue(Columns.Profissao, value)
            End Set
        End Property
  
        ''' <summary>
        ''' The XML attribute is named Classe_Id, while the database column it reads through
        ''' Columns.Classe_Id is Classe_id.
        ''' </summary>
        <XmlAttribute("Classe_Id")> _
        Public Property Classe_Id As String
            Get
                Return GetColumnValue(Of String)(Columns.Classe_Id)
            End Get
            Set(value As String)
                SetColumnValue(Columns.Classe_Id, value)
            End Set
        End Property
  
        <XmlAttribute("IDWingaN")> _
        Public Property IDWingaN As Integer
            Get
               ' Reads the column as a nullable Integer.
               Dim result = GetColumnValue(Of Nullable(Of Integer))(Columns.IDWingaN)
               ' NULL becomes 0, so a NULL column and a stored 0 both read as 0; only
               ' IDWingaNHasValue tells them apart.
               Return If(result Is Nothing, 0, result.Value)
            End Get
            Set(value As Integer)
                SetColumnValue(Columns.IDWingaN, value)
            End Set
        End Property
        
        ''' <summary>
        ''' Kept out of XML, so serialization carries only IDWingaN itself.
        ''' </summary>
        <XmlIgnore()> _
        Public Property IDWingaNHasValue As Boolean
            Get
               if GetColumnValue(Of Nullable(Of Integer))(Columns.IDWingaN) IsNot Nothing Then
                   Return True
               Else
                   Return False
               End If
            End Get
            Set(ByVal value As Boolean)
                Dim current = GetColumnValue(Of Nullable(Of Integer))(Columns.IDWingaN)
                If Not value Then
                    ' Setting False writes Nothing, making the column NULL again whatever it held.
                    SetColumnValue(Columns.IDWingaN, Nothing)
                ElseIf (value And current Is Nothing) Then
                    ' Setting True acts only when the column is NULL. CType(Nothing, Integer) is
                    ' 0, so the column becomes 0, while an existing value such as 7 is left
                    ' unchanged.
                    SetColumnValue(Columns.IDWingaN, CType(Nothing, Integer))
                End If
            End Set
        End Property
        
        <XmlAttribute("IDWingaT")> _
        Public Property IDWingaT As String
            Get
                Return GetColumnValue(Of String)(Columns.IDWingaT)
            End Get
            Set(value As String)
                SetColumnValue(Columns.IDWingaT, value)
            End Set
        End Property
  
  
    #End Region
    
    'no foreign key tables defined (0)
    
    #Region "ObjectDataSource support"
    
        ''' <summary>
        ''' Inserts a record, can be used with the Object Data Source
        ''' </summary>
        Public Shared Sub Insert(ByVal varCodProf As String, ByVal varProfissao As String, ByVal varClasse_Id As String, ByVal varIDWingaN As Integer, ByVal varIDWingaT As String)
            ' The new instance is marked new and no key is set, so Save inserts a row and the
            ' database supplies PK_ProfissaoMISI.
            Dim item As ProfissaoMISI = New ProfissaoMISI()
            item.CodProf = varCodProf
            item.Profissao = varProfissao
            item.Classe_Id = varClasse_Id
            ' varIDWingaN is a plain Integer, so an inserted row always gets a number here and
            ' never NULL.
            item.IDWingaN = varIDWingaN
            item.IDWingaT = varIDWingaT
            ' Inside an ASP.NET request the web user's name is passed to Save; outside one, the
            ' current thread principal's name is used instead.
            If System.Web.HttpContext.Current IsNot Nothing Then
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        End Sub
        
        ''' <summary>
        ''' Updates a record, can be used with the Object Data Source
        ''' </summary>
        Public Shared Sub Update(ByVal varPk_ProfissaoMISI As Integer, ByVal varCodProf As String, ByVal varProfissao As String, ByVal varClasse_Id As String, ByVal varIDWingaN As Integer, ByVal varIDWingaT As String)
            ' Starts from an empty instance rather than loading the row first; only the key set
            ' next identifies which row is changed.
            Dim item As ProfissaoMISI = New ProfissaoMISI()
            item.Pk_ProfissaoMISI = varPk_ProfissaoMISI
            item.CodProf = varCodProf
            item.Profissao = varProfissao
            item.Classe_Id = varClasse_Id
            item.IDWingaN = varIDWingaN
            item.IDWingaT = varIDWingaT
            ' Clearing IsNew makes Save update the row with this key instead of inserting a new
            ' one.
            item.IsNew = False
            If System.Web.HttpContext.Current IsNot Nothing Then
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        End Sub
        
    #End Region
    
    #Region "Typed Columns"
    
        Public Shared ReadOnly Property Pk_ProfissaoMISIColumn() As TableSchema.TableColumn
            Get
                ' Indexes 0 to 5 follow the order in which GetTableSchema adds the columns;
                ' reordering those Add calls changes which column each accessor returns.
                Return Schema.Columns(0)
            End Get
        End Property
        
        Public Shared ReadOnly Property CodProfColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(1)
            End Get
        End Property
        
        Public Shared ReadOnly Property ProfissaoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(2)
            End Get
        End Property
        
        Public Shared ReadOnly Property Classe_IdColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(3)
            End Get
        End Property
        
        Public Shared ReadOnly Property IDWingaNColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(4)
            End Get
        End Property
        
        Public Shared ReadOnly Property IDWingaTColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(5)
            End Get
        End Property
        
    #End Region
    
    #Region "Columns Struct"
    ''' <summary>
    ''' Database column names passed to GetColumnValue and SetColumnValue; each string must equal a
    ''' ColumnName set in GetTableSchema.
    ''' </summary>
    Public Structure Columns
        
         Dim x As Integer
         ''' <summary>
         ''' The names are Shared, so they are read as Columns.Pk_ProfissaoMISI and the like without
         ''' an instance.
         ''' </summary>
         Public Shared Pk_ProfissaoMISI As String = "PK_ProfissaoMISI"
         Public Shared CodProf As String = "CodProf"
         Public Shared Profissao As String = "Profissao"
         Public Shared Classe_Id As String = "Classe_id"
         Public Shared IDWingaN As String = "IDWingaN"
         Public Shared IDWingaT As String = "IDWingaT"

    End Structure
    #End Region
    
End Class
End Namespace
