' Maps the D_MotivoDisciplinar and D_NacionalidadeMISI tables to SubSonic ActiveRecord classes,
' and provides list types for NacionalidadeMISI and NivelEnsino records that can be filtered in
' memory. Each record class builds its column schema once, on first construction or first Schema
' access. It stores that schema in the shared BaseSchema and registers it with the
' SubSonicProviderTelsaTra provider. Typed properties then read and write column values through
' the names held in the nested Columns structure. Shared Insert and Update helpers fill a fresh
' instance from their arguments and save it under the current web user's name, or the thread
' principal's name. The collection classes' Filter methods use reflection to prune already-loaded
' items that fail their Where conditions.
Imports System
Imports System.Data
Imports System.Reflection
Imports System.Web
Imports System.Xml.Serialization
Imports SubSonic
Imports SubSonic.Utilities
Imports System.ComponentModel


Namespace DAL
    #Region "MotivoDisciplinar"
    ''' <summary>
    ''' This is an ActiveRecord class which wraps the D_MotivoDisciplinar table.
    ''' </summary>
    <Serializable()> _
    Public Class MotivoDisciplinar
        Inherits ActiveRecord(Of MotivoDisciplinar)
#Region "Default Settings"
        ''' <summary>
        ''' Applies the base class defaults; every constructor except the Boolean one calls it,
        ''' always after SetSQLProps has built the schema.
        ''' </summary>
        Private Sub InitSetDefaults()
            SetDefaults()
        End Sub
        ''' <summary>
        ''' Creates an unsaved record. The schema is built first so the defaulting step has columns
        ''' to work on, and MarkNew makes a later Save insert a row rather than update one.
        ''' </summary>
        Public Sub New()
            SetSQLProps()
            InitSetDefaults()
            MarkNew()
        End Sub

        ''' <summary>
        ''' Skips SetDefaults. With True it calls ForceDefaults instead; with False the record
        ''' starts with neither step applied. In both cases the instance is marked new.
        ''' </summary>
        Public Sub New(ByVal useDatabaseDefaults As Boolean)
            SetSQLProps()
            If useDatabaseDefaults Then
                ForceDefaults()
            End If
            MarkNew()
        End Sub

        ''' <summary>
        ''' Builds the schema and applies defaults before loading the row whose primary key equals
        ''' keyID, so the instance starts from the same state a new record would.
        ''' </summary>
        Public Sub New(ByVal keyID As Object)
            SetSQLProps()
            InitSetDefaults()
            LoadByKey(keyID)
        End Sub

        ''' <summary>
        ''' Loads by an arbitrary column; pass one of the Columns names, for example Columns.Codigo,
        ''' so the name matches the schema.
        ''' </summary>
        Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
            SetSQLProps()
            InitSetDefaults()
            LoadByParam(columnName, columnValue)
        End Sub

        ''' <summary>
        ''' Entry point for schema setup; every constructor calls it first, and Schema calls it when
        ''' BaseSchema is still empty.
        ''' </summary>
        Protected Shared Sub SetSQLProps()
            GetTableSchema()
        End Sub
#End Region

#Region "Schema and Query Accessor"
        ''' <summary>
        ''' Builds the schema lazily on first access, so shared helpers such as CreateQuery and the
        ''' *Column accessors work before any instance has been created.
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
        ''' The whole build runs only while IsSchemaInitialized is false, so repeated calls from
        ''' constructors cost a single check.
        ''' </summary>
        Private Shared Sub GetTableSchema()
            If Not IsSchemaInitialized Then
                'Schema declaration
                Dim schemaTable As TableSchema.Table = New TableSchema.Table("D_MotivoDisciplinar", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
                ' The table is bound to the SubSonicProviderTelsaTra data service; the provider
                ' name used for registration at the end of this method must be the same one.
                schemaTable.Columns = New TableSchema.TableColumnCollection()
                schemaTable.SchemaName = "dbo"
                'columns

                Dim colvarPk_MotivoDisciplinar As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
                ' The order of these Add calls fixes the indexes used by the *Column accessors:
                ' PK_MotivoDisciplinar 0, Codigo 1, Descricao 2, FK_Escola 3, CreatedOn 4,
                ' CreatedBy 5, ModifiedOn 6, ModifiedBy 7.
                colvarPk_MotivoDisciplinar.ColumnName = "PK_MotivoDisciplinar"
                colvarPk_MotivoDisciplinar.DataType = DbType.Int32
                colvarPk_MotivoDisciplinar.MaxLength = 0
                ' The database assigns this key on insert, which is why Insert never sets
                ' Pk_MotivoDisciplinar and only Update supplies it.
                colvarPk_MotivoDisciplinar.AutoIncrement = True
                colvarPk_MotivoDisciplinar.IsNullable = False
                colvarPk_MotivoDisciplinar.IsPrimaryKey = True
                colvarPk_MotivoDisciplinar.IsForeignKey = False
                colvarPk_MotivoDisciplinar.IsReadOnly = False
                schemaTable.Columns.Add(colvarPk_MotivoDisciplinar)

                Dim colvarCodigo As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
                colvarCodigo.ColumnName = "Codigo"
                colvarCodigo.DataType = DbType.AnsiString
                ' AnsiString with MaxLength 50 describes a non-Unicode column of up to 50
                ' characters; Descricao below allows 255.
                colvarCodigo.MaxLength = 50
                colvarCodigo.AutoIncrement = False
                colvarCodigo.IsNullable = True
                colvarCodigo.IsPrimaryKey = False
                colvarCodigo.IsForeignKey = False
                colvarCodigo.IsReadOnly = False
                schemaTable.Columns.Add(colvarCodigo)

                Dim colvarDescricao As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
                colvarDescricao.ColumnName = "Descricao"
                colvarDescricao.DataType = DbType.AnsiString
                colvarDescricao.MaxLength = 255
                colvarDescricao.AutoIncrement = False
                colvarDescricao.IsNullable = True
                colvarDescricao.IsPrimaryKey = False
                colvarDescricao.IsForeignKey = False
                colvarDescricao.IsReadOnly = False
                schemaTable.Columns.Add(colvarDescricao)

                Dim colvarFk_Escola As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
                ' IsForeignKey is False despite the name, so the schema records no relationship
                ' for this column, and the ForeignKey Properties region stays empty.
                colvarFk_Escola.ColumnName = "FK_Escola"
                colvarFk_Escola.DataType = DbType.Int32
                colvarFk_Escola.MaxLength = 0
                colvarFk_Escola.AutoIncrement = False
                colvarFk_Escola.IsNullable = True
                colvarFk_Escola.IsPrimaryKey = False
                colvarFk_Escola.IsForeignKey = False
                colvarFk_Escola.IsReadOnly = False
                schemaTable.Columns.Add(colvarFk_Escola)

                Dim colvarCreatedOn As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
                colvarCreatedOn.ColumnName = "CreatedOn"
                ' Both audit date columns are nullable; the properties below map a null value to 1
                ' January 1900.
                colvarCreatedOn.DataType = DbType.DateTime
                colvarCreatedOn.MaxLength = 0
                colvarCreatedOn.AutoIncrement = False
                colvarCreatedOn.IsNullable = True
                colvarCreatedOn.IsPrimaryKey = False
                colvarCreatedOn.IsForeignKey = False
                colvarCreatedOn.IsReadOnly = False
                schemaTable.Columns.Add(colvarCreatedOn)

                Dim colvarCreatedBy As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
                colvarCreatedBy.ColumnName = "CreatedBy"
                colvarCreatedBy.DataType = DbType.AnsiString
                colvarCreatedBy.MaxLength = 50
                colvarCreatedBy.AutoIncrement = False
                colvarCreatedBy.IsNullable = True
                colvarCreatedBy.IsPrimaryKey = False
                colvarCreatedBy.IsForeignKey = False
                colvarCreatedBy.IsReadOnly = False
                schemaTable.Columns.Add(colvarCreatedBy)

                Dim colvarModifiedOn As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
                colvarModifiedOn.ColumnName = "ModifiedOn"
                colvarModifiedOn.DataType = DbType.DateTime
                colvarModifiedOn.MaxLength = 0
                colvarModifiedOn.AutoIncrement = False
                colvarModifiedOn.IsNullable = True
                colvarModifiedOn.IsPrimaryKey = False
                colvarModifiedOn.IsForeignKey = False
                colvarModifiedOn.IsReadOnly = False
                schemaTable.Columns.Add(colvarModifiedOn)

                Dim colvarModifiedBy As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
                colvarModifiedBy.ColumnName = "ModifiedBy"
                colvarModifiedBy.DataType = DbType.AnsiString
                colvarModifiedBy.MaxLength = 50
                colvarModifiedBy.AutoIncrement = False
                colvarModifiedBy.IsNullable = True
                colvarModifiedBy.IsPrimaryKey = False
                colvarModifiedBy.IsForeignKey = False
                colvarModifiedBy.IsReadOnly = False
                schemaTable.Columns.Add(colvarModifiedBy)


                ' Assigning BaseSchema is what makes the Schema property stop rebuilding.
                ' Registering with the provider lets queries find this table by name.
                BaseSchema = schemaTable
                'add this schema to the provider
                'so we can query it later
                DataService.Providers("SubSonicProviderTelsaTra").AddSchema("D_MotivoDisciplinar", schemaTable)
            End If
        End Sub
#End Region

#Region "Query Accessor"
        ''' <summary>
        ''' Returns a SubSonic Query over this table; reading Schema guarantees the schema exists
        ''' before the query is built.
        ''' </summary>
        Public Shared Function CreateQuery() As Query
            Return New Query(Schema)
        End Function
#End Region

#Region "Properties"

        <XmlAttribute("Pk_MotivoDisciplinar")> _
        Public Property Pk_MotivoDisciplinar() As Integer
            Get
                ' Read directly as Integer because the key column is not nullable.
                Return GetColumnValue(Of Integer)(Columns.Pk_MotivoDisciplinar)
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Pk_MotivoDisciplinar, value)
            End Set
        End Property

        <XmlAttribute("Codigo")> _
        Public Property Codigo() As String
            Get
                Return GetColumnValue(Of String)(Columns.Codigo)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.Codigo, value)
            End Set
        End Property

        <XmlAttribute("Descricao")> _
        Public Property Descricao() As String
            Get
                Return GetColumnValue(Of String)(Columns.Descricao)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.Descricao, value)
            End Set
        End Property

        <XmlAttribute("Fk_Escola")> _
        Public Property Fk_Escola() As Integer
            Get
                ' Read as Integer? so that a null column maps to 0 instead of failing; use
                ' Fk_EscolaHasValue to tell a stored 0 apart from a null.
                Dim ret = GetColumnValue(Of Integer?)(Columns.Fk_Escola)
                If ret Is Nothing Then
                    Return 0
                Else
                    Return CType(ret, Integer)
                End If
            End Get
            Set(ByVal value As Integer)
                ' Always stores a concrete value, so this setter cannot put null back; set
                ' Fk_EscolaHasValue to False for that.
                SetColumnValue(Columns.Fk_Escola, value)
            End Set
        End Property

        ''' <summary>
        ''' Excluded from XML, so only Fk_Escola is serialized. For example, after Fk_EscolaHasValue
        ''' = False the column is null and Fk_Escola reads 0; setting Fk_EscolaHasValue = True then
        ''' stores 0.
        ''' </summary>
        <XmlIgnore()> _
        Public Property [Fk_EscolaHasValue]() As Boolean
            Get
                Dim ret As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_Escola)
                Return ret.HasValue
            End Get
            Set(ByVal value As Boolean)
                Dim tmpValue = GetColumnValue(Of Integer?)(Columns.Fk_Escola)
                If Not value Then
                    SetColumnValue(Columns.Fk_Escola, Nothing)
                ElseIf value And tmpValue Is Nothing Then
                    SetColumnValue(Columns.Fk_Escola, 0)
                End If
            End Set
        End Property

        <XmlAttribute("CreatedOn")> _
        Public Property CreatedOn() As DateTime
            Get
                ' A null CreatedOn reads as 1 January 1900 rather than throwing; CreatedOnHasValue
                ' tells that apart from a real stored date.
                Dim ret = GetColumnValue(Of DateTime?)(Columns.CreatedOn)
                If ret Is Nothing Then
                    Return New DateTime(1900, 1, 1)
                Else
                    Return CType(ret, DateTime)
                End If
            End Get
            Set(ByVal value As DateTime)
                SetColumnValue(Columns.CreatedOn, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property [CreatedOnHasValue]() As Boolean
            Get
                Dim ret As DateTime? = GetColumnValue(Of DateTime?)(Columns.CreatedOn)
                Return ret.HasValue
            End Get
            Set(ByVal value As Boolean)
                Dim tmpValue = GetColumnValue(Of DateTime?)(Columns.CreatedOn)
                If Not value Then
                    SetColumnValue(Columns.CreatedOn, Nothing)
                ElseIf value And tmpValue Is Nothing Then
                    ' Stores the same 1900-01-01 that the getter reports for null. CreatedOn
                    ' therefore reads the same before and after, but the column is no longer null
                    ' in the database.
                    SetColumnValue(Columns.CreatedOn, New DateTime(1900, 1, 1))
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
                ' Same null-to-1900-01-01 mapping as CreatedOn; ModifiedOnHasValue reveals whether
                ' the value is real.
                Dim ret = GetColumnValue(Of DateTime?)(Columns.ModifiedOn)
                If ret Is Nothing Then
                    Return New DateTime(1900, 1, 1)
                Else
                    Return CType(ret, DateTime)
                End If
            End Get
            Set(ByVal value As DateTime)
                SetColumnValue(Columns.ModifiedOn, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property [ModifiedOnHasValue]() As Boolean
            Get
                Dim ret As DateTime? = GetColumnValue(Of DateTime?)(Columns.ModifiedOn)
                Return ret.HasValue
            End Get
            Set(ByVal value As Boolean)
                Dim tmpValue = GetColumnValue(Of DateTime?)(Columns.ModifiedOn)
                If Not value Then
                    SetColumnValue(Columns.ModifiedOn, Nothing)
                ElseIf value And tmpValue Is Nothing Then
                    ' As with CreatedOnHasValue, True on a null column writes 1900-01-01 and
                    ' leaves an existing date alone.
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

#End Region

#Region "ForeignKey Properties"

#End Region

#Region "Methods"

        ''' <summary>
        ''' Creates, fills and saves a new row in one call. Fk_Escola, CreatedOn and ModifiedOn
        ''' arrive as non-nullable values, so this helper always writes something into those columns
        ''' and cannot leave them null.
        ''' </summary>
        Public Shared Sub Insert(ByVal varCodigo As String, ByVal varDescricao As String, ByVal varFk_Escola As Integer, ByVal varCreatedOn As DateTime, ByVal varCreatedBy As String, ByVal varModifiedOn As DateTime, ByVal varModifiedBy As String)
            Dim item As New MotivoDisciplinar()

            item.Codigo = varCodigo

            item.Descricao = varDescricao

            item.Fk_Escola = varFk_Escola

            item.CreatedOn = varCreatedOn

            item.CreatedBy = varCreatedBy

            item.ModifiedOn = varModifiedOn

            item.ModifiedBy = varModifiedBy


            ' The user name passed to Save comes from the current HTTP request under ASP.NET, and
            ' from the thread's principal when no request exists, such as in a background task.
            If HttpContext.Current IsNot Nothing Then
                item.Save(HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        End Sub

        ''' <summary>
        ''' Overwrites every column of the row with key varPk_MotivoDisciplinar using the given
        ''' values, without loading it first. Any argument passed as a placeholder, such as a
        ''' CreatedOn of 1900-01-01, replaces what was stored.
        ''' </summary>
        Public Shared Sub Update(ByVal varPk_MotivoDisciplinar As Integer, ByVal varCodigo As String, ByVal varDescricao As String, ByVal varFk_Escola As Integer, ByVal varCreatedOn As DateTime, ByVal varCreatedBy As String, ByVal varModifiedOn As DateTime, ByVal varModifiedBy As String)
            Dim item As New MotivoDisciplinar()

            item.Pk_MotivoDisciplinar = varPk_MotivoDisciplinar

            item.Codigo = varCodigo

            item.Descricao = varDescricao

            item.Fk_Escola = varFk_Escola

            item.CreatedOn = varCreatedOn

            item.CreatedBy = varCreatedBy

            item.ModifiedOn = varModifiedOn

            item.ModifiedBy = varModifiedBy

            ' The parameterless constructor called MarkNew. Without resetting IsNew, Save would
            ' attempt an insert instead of updating the existing row.
            item.IsNew = False

            If HttpContext.Current IsNot Nothing Then
                item.Save(HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        End Sub
#End Region

        ''' <summary>
        ''' These accessors look columns up by position in the schema built above; they return the
        ''' wrong column if the Add order in GetTableSchema changes.
        ''' </summary>
        Public Shared ReadOnly Property Pk_MotivoDisciplinarColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(0)
            End Get
        End Property

        Public Shared ReadOnly Property CodigoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(1)
            End Get
        End Property

        Public Shared ReadOnly Property DescricaoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(2)
            End Get
        End Property

        Public Shared ReadOnly Property Fk_EscolaColumn() As TableSchema.TableColumn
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


#Region "Columns Struct"
        ''' <summary>
        ''' Holds the column names as shared strings for GetColumnValue, SetColumnValue, LoadByParam
        ''' and queries; each must equal the ColumnName set in GetTableSchema.
        ''' </summary>
        Public Structure Columns

            ''' <summary>
            ''' A Visual Basic structure needs at least one instance member, and shared fields do
            ''' not count; this field is what lets the declaration compile, and nothing here reads
            ''' it.
            ''' </summary>
            Dim x As Integer

            Public Shared Pk_MotivoDisciplinar As String = "PK_MotivoDisciplinar"

            Public Shared Codigo As String = "Codigo"

            Public Shared Descricao As String = "Descricao"

            ''' <summary>
            ''' The property is spelled Fk_Escola, but the database name kept here is FK_Escola,
            ''' matching the schema column.
            ''' </summary>
            Public Shared Fk_Escola As String = "FK_Escola"

            Public Shared CreatedOn As String = "CreatedOn"

            Public Shared CreatedBy As String = "CreatedBy"

            Public Shared ModifiedOn As String = "ModifiedOn"

            Public Shared ModifiedBy As String = "ModifiedBy"

        End Structure
#End Region
    End Class
    #End Region

    #Region "NacionalidadeMISI"
    ''' <summary>
    ''' Strongly-typed collection for the NacionalidadeMISI class.
    ''' </summary>
    <Serializable()> _
    Public Class NacionalidadeMISICollection
        Inherits ActiveList(Of NacionalidadeMISI, NacionalidadeMISICollection)
        ''' <summary>
        ''' Starts empty; items and Where conditions are held by the ActiveList base class.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Removes from this already-loaded list every item that fails any stored Where condition,
        ''' comparing property values in memory instead of querying the database.
        ''' </summary>
        Public Function Filter() As NacionalidadeMISICollection
            ' Walks from last to first so that removing an item does not shift the indexes of
            ' items not yet visited; a forward loop would skip the item after each removal.
            For i As Integer = Me.Count - 1 To 0 Step -1
                Dim item As NacionalidadeMISI = Me(i)
                ' A condition list with no entries leaves every item in place, and the method
                ' simply returns the list unchanged.
                For Each condition As Where In Me.wheres
                    ' The lookup ignores case and sees only public instance properties. A
                    ' condition on Columns.Pk_NacionalidadeMISI ("PK_NacionalidadeMISI") therefore
                    ' finds the Pk_NacionalidadeMISI property, and "sigla" finds Sigla.
                    Dim column As PropertyInfo = item.GetType().GetProperty(condition.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                    Dim shouldRemove As Boolean = False
                    Dim itemValue As Object
                    If column.CanRead Then
                        itemValue = column.GetValue(item, Nothing)
                        ' Only Equals comparisons can remove an item; any other comparison leaves
                        ' shouldRemove False, so that condition keeps every item.
                        Select Case condition.Comparison
                            Case Comparison.Equals
                                ' Object.Equals on boxed values checks both type and value. An
                                ' Integer 5 matches IDWinga 5, but a Long 5 does not, so that item
                                ' is removed. A null IDWinga is read through its property as 0.
                                If Not Object.Equals(itemValue, condition.ParameterValue) Then shouldRemove = True
                        End Select
                        If (shouldRemove) Then
                            ' One failed condition is enough; Exit For stops checking the
                            ' remaining conditions for an item that has already been removed.
                            Me.Remove(item)
                            Exit For
                        End If
                    End If
                Next
            Next
            ' Returns this same, now reduced, list rather than a copy, so the caller's collection
            ' has been changed in place.
            Return Me
        End Function

    End Class

    ''' <summary>
    ''' This is an ActiveRecord class which wraps the D_NacionalidadeMISI table.
    ''' </summary>
    <Serializable()> _
    Public Class NacionalidadeMISI
        Inherits ActiveRecord(Of NacionalidadeMISI)
#Region "Default Settings"
        Private Sub InitSetDefaults()
            SetDefaults()
        End Sub
        ''' <summary>
        ''' Same construction order as MotivoDisciplinar: build the schema, apply defaults, then
        ''' mark the record new so Save inserts it.
        ''' </summary>
        Public Sub New()
            SetSQLProps()
            InitSetDefaults()
            MarkNew()
        End Sub

        ''' <summary>
        ''' With False neither SetDefaults nor ForceDefaults runs; the record is still marked new.
        ''' </summary>
        Public Sub New(ByVal useDatabaseDefaults As Boolean)
            SetSQLProps()
            If useDatabaseDefaults Then
                ForceDefaults()
            End If
            MarkNew()
        End Sub

        ''' <summary>
        ''' Builds the schema and applies defaults before loading the row with primary key keyID.
        ''' </summary>
        Public Sub New(ByVal keyID As Object)
            SetSQLProps()
            InitSetDefaults()
            LoadByKey(keyID)
        End Sub

        Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
            SetSQLProps()
            InitSetDefaults()
            LoadByParam(columnName, columnValue)
        End Sub

        Protected Shared Sub SetSQLProps()
            GetTableSchema()
        End Sub
#End Region

#Region "Schema and Query Accessor"
        ''' <summary>
        ''' Builds the schema on first access, so CreateQuery and the *Column accessors can be used
        ''' before any instance exists.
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
        ''' Guarded by IsSchemaInitialized, so only the first call builds and registers the schema.
        ''' </summary>
        Private Shared Sub GetTableSchema()
            If Not IsSchemaInitialized Then
                'Schema declaration
                Dim schemaTable As TableSchema.Table = New TableSchema.Table("D_NacionalidadeMISI", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
                ' The provider name used here and in the AddSchema call at the end of this method
                ' must be the same.
                schemaTable.Columns = New TableSchema.TableColumnCollection()
                schemaTable.SchemaName = "dbo"
                'columns

                Dim colvarPk_NacionalidadeMISI As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
                ' The Add order fixes the accessor indexes: PK_NacionalidadeMISI 0, Sigla 1,
                ' Nacionalidade 2, IDWinga 3.
                colvarPk_NacionalidadeMISI.ColumnName = "PK_NacionalidadeMISI"
                colvarPk_NacionalidadeMISI.DataType = DbType.Int32
                colvarPk_NacionalidadeMISI.MaxLength = 0
                ' The database generates this key on insert, so Insert leaves it unset.
                colvarPk_NacionalidadeMISI.AutoIncrement = True
                colvarPk_NacionalidadeMISI.IsNullable = False
                colvarPk_NacionalidadeMISI.IsPrimaryKey = True
                colvarPk_NacionalidadeMISI.IsForeignKey = False
                colvarPk_NacionalidadeMISI.IsReadOnly = False
                schemaTable.Columns.Add(colvarPk_NacionalidadeMISI)

                Dim colvarSigla As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
                colvarSigla.ColumnName = "Sigla"
                colvarSigla.DataType = DbType.AnsiString
                colvarSigla.MaxLength = 50
                colvarSigla.AutoIncrement = False
                colvarSigla.IsNullable = True
                colvarSigla.IsPrimaryKey = False
                colvarSigla.IsForeignKey = False
                colvarSigla.IsReadOnly = False
                schemaTable.Columns.Add(colvarSigla)

                Dim colvarNacionalidade As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
                colvarNacionalidade.ColumnName = "Nacionalidade"
                colvarNacionalidade.DataType = DbType.AnsiString
                colvarNacionalidade.MaxLength = 255
                colvarNacionalidade.AutoIncrement = False
                colvarNacionalidade.IsNullable = True
                colvarNacionalidade.IsPrimaryKey = False
                colvarNacionalidade.IsForeignKey = False
                colvarNacionalidade.IsReadOnly = False
                schemaTable.Columns.Add(colvarNacionalidade)

                Dim colvarIDWinga As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
                ' Nullable integer column, exposed through the IDWinga and IDWingaHasValue
                ' property pair.
                colvarIDWinga.ColumnName = "IDWinga"
                colvarIDWinga.DataType = DbType.Int32
                colvarIDWinga.MaxLength = 0
                colvarIDWinga.AutoIncrement = False
                colvarIDWinga.IsNullable = True
                colvarIDWinga.IsPrimaryKey = False
                colvarIDWinga.IsForeignKey = False
                colvarIDWinga.IsReadOnly = False
                schemaTable.Columns.Add(colvarIDWinga)


                ' Setting BaseSchema stops later rebuilds; registration lets provider queries
                ' resolve D_NacionalidadeMISI.
                BaseSchema = schemaTable
                'add this schema to the provider
                'so we can query it later
                DataService.Providers("SubSonicProviderTelsaTra").AddSchema("D_NacionalidadeMISI", schemaTable)
            End If
        End Sub
#End Region

#Region "Query Accessor"
        ''' <summary>
        ''' Reading Schema inside the call ensures the table definition exists before the Query is
        ''' created.
        ''' </summary>
        Public Shared Function CreateQuery() As Query
            Return New Query(Schema)
        End Function
#End Region

#Region "Properties"

        <XmlAttribute("Pk_NacionalidadeMISI")> _
        Public Property Pk_NacionalidadeMISI() As Integer
            Get
                Return GetColumnValue(Of Integer)(Columns.Pk_NacionalidadeMISI)
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Pk_NacionalidadeMISI, value)
            End Set
        End Property

        <XmlAttribute("Sigla")> _
        Public Property Sigla() As String
            Get
                Return GetColumnValue(Of String)(Columns.Sigla)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.Sigla, value)
            End Set
        End Property

        <XmlAttribute("Nacionalidade")> _
        Public Property Nacionalidade() As String
            Get
                Return GetColumnValue(Of String)(Columns.Nacionalidade)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.Nacionalidade, value)
            End Set
        End Property

        <XmlAttribute("IDWinga")> _
        Public Property IDWinga() As Integer
            Get
                ' A null IDWinga reads as 0; check IDWingaHasValue to tell it apart from a stored
                ' 0.
                Dim ret = GetColumnValue(Of Integer?)(Columns.IDWinga)
                If ret Is Nothing Then
                    Return 0
                Else
                    Return CType(ret, Integer)
                End If
            End Get
            Set(ByVal value As Integer)
                ' Always writes a concrete integer, so use IDWingaHasValue = False to store null.
                SetColumnValue(Columns.IDWinga, value)
            End Set
        End Property

        ''' <summary>
        ''' Kept out of XML. False nulls the column; True stores 0 only when the column is currently
        ''' null.
        ''' </summary>
        <XmlIgnore()> _
        Public Property [IDWingaHasValue]() As Boolean
            Get
                Dim ret As Integer? = GetColumnValue(Of Integer?)(Columns.IDWinga)
                Return ret.HasValue
            End Get
            Set(ByVal value As Boolean)
                Dim tmpValue = GetColumnValue(Of Integer?)(Columns.IDWinga)
                If Not value Then
                    SetColumnValue(Columns.IDWinga, Nothing)
                ElseIf value And tmpValue Is Nothing Then
                    SetColumnValue(Columns.IDWinga, 0)
                End If
            End Set
        End Property

#End Region

#Region "ForeignKey Properties"

#End Region

#Region "Methods"

        ''' <summary>
        ''' The Integer parameter means IDWinga is always written, so a row inserted here never has
        ''' a null IDWinga.
        ''' </summary>
        Public Shared Sub Insert(ByVal varSigla As String, ByVal varNacionalidade As String, ByVal varIDWinga As Integer)
            Dim item As New NacionalidadeMISI()

            item.Sigla = varSigla

            item.Nacionalidade = varNacionalidade

            item.IDWinga = varIDWinga


            ' Save receives the web request's user name when one exists, otherwise the thread
            ' principal's name.
            If HttpContext.Current IsNot Nothing Then
                item.Save(HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        End Sub

        ''' <summary>
        ''' Replaces Sigla, Nacionalidade and IDWinga on the row with the given key, without reading
        ''' the current values first.
        ''' </summary>
        Public Shared Sub Update(ByVal varPk_NacionalidadeMISI As Integer, ByVal varSigla As String, ByVal varNacionalidade As String, ByVal varIDWinga As Integer)
            Dim item As New NacionalidadeMISI()

            item.Pk_NacionalidadeMISI = varPk_NacionalidadeMISI

            item.Sigla = varSigla

            item.Nacionalidade = varNacionalidade

            item.IDWinga = varIDWinga

            ' Clears the new flag set by the constructor so that Save issues an update for
            ' varPk_NacionalidadeMISI instead of an insert.
            item.IsNew = False

            If HttpContext.Current IsNot Nothing Then
                item.Save(HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        End Sub
#End Region

        ''' <summary>
        ''' Looks the column up by position, so it depends on the Add order in GetTableSchema.
        ''' </summary>
        Public Shared ReadOnly Property Pk_NacionalidadeMISIColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(0)
            End Get
        End Property

        Public Shared ReadOnly Property SiglaColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(1)
            End Get
        End Property

        Public Shared ReadOnly Property NacionalidadeColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(2)
            End Get
        End Property

        Public Shared ReadOnly Property IDWingaColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(3)
            End Get
        End Property


#Region "Columns Struct"
        ''' <summary>
        ''' Column names for this table; Pk_NacionalidadeMISI keeps the database casing
        ''' PK_NacionalidadeMISI, used by LoadByParam and by GetColumnValue and SetColumnValue.
        ''' </summary>
        Public Structure Columns

            ''' <summary>
            ''' A structure needs an instance member to compile, and shared fields do not count;
            ''' nothing here reads this field.
            ''' </summary>
            Dim x As Integer

            Public Shared Pk_NacionalidadeMISI As String = "PK_NacionalidadeMISI"

            Public Shared Sigla As String = "Sigla"

            Public Shared Nacionalidade As String = "Nacionalidade"

            Public Shared IDWinga As String = "IDWinga"

        End Structure
#End Region
    End Class
    #End Region

    #Region "NivelEnsino"
    ''' <summary>
    ''' Strongly-typed collection for the NivelEnsino class.
    ''' </summary>
    <Serializable()> _
    Public Class NivelEnsinoCollection
        Inherits ActiveList(Of NivelEnsino, NivelEnsinoCollection)
        ''' <summary>
        ''' Starts empty; the ActiveList base class supplies the items and the Where conditions that
        ''' Filter reads.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Same in-memory pruning as NacionalidadeMISICollection.Filter, matching each condition's
        ''' name against NivelEnsino's public instance properties, ignoring case.
        ''' </summary>
        Public Function Filter() As NivelEnsinoCollection
            ' Iterates backwards so that removing the current item leaves the positions of the
            ' earlier, still unchecked items intact.
            For i As Integer = Me.Count - 1 To 0 Step -1
                Dim item As NivelEnsino = Me(i)
                For Each condition As Where In Me.wheres
                    Dim column As PropertyInfo = item.GetType().GetProperty(condition.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                    Dim shouldRemove As Boolean = False
                    Dim itemValue As Object
                    If column.CanRead Then
                        itemValue = column.GetValue(item, Nothing)
                        Select Case condition.Comparison
                            Case Comparison.Equals
                                ' Values must match in both type and value under Object.Equals; a
                                ' condition whose comparison is not Equals never removes anything.
                                If Not Object.Equals(itemValue, condition.ParameterValue) Then shouldRemove = True
                        End Select
                        If (shouldRemove) Then
                            Me.Remove(item)
                            ' Leaves the condition loop once the item is removed, so each item is
                            ' removed at most once.
                            Exit For
                        End If
                    End If
                Next
            Next
            ' The list itself is returned after being modified in place; callers holding the
            ' original reference see the removals too.
            Return Me
        End Function

    End Class

    #End Region
 

End Namespace
