' Maps one row of a database table to an active record whose typed properties read and write
' values held by the ActiveRecord base through GetColumnValue and SetColumnValue, keyed by the
' names in the Columns structure. A shared schema describing seven columns is built once and
' registered with the named provider. Every constructor builds that schema before it applies
' defaults and then either marks the record new or loads it. The shared Insert and Update methods
' fill a record from their arguments and save it under the current user name. Each nullable column
' has a companion HasValue property that tells a real null apart from the placeholder value its
' typed getter returns.
#Region " Namespace Imports "
Imports System
Imports System.Data
Imports System.Xml
Imports System.Xml.Serialization
Imports SubSonic
Imports SubSonic.Utilities
#End Region

Namespace DAL

#Region " ActiveRecord Class "
    ''' <summary>
    ''' Active record for one row of dbo.C_ModuloDisciplina on the
    ''' "SubSonicProviderTelsaTra" provider, linking a curricular module to a curriculum
    ''' matrix and carrying audit columns.
    ''' </summary>
    <Serializable()> _
    Public Class ModuloDisciplina
        Inherits ActiveRecord(Of ModuloDisciplina)

#Region " Default Settings"

#Region " Constructors "
        ''' <summary>
        ''' Builds the schema first so that SetDefaults and MarkNew have column metadata to work on;
        ''' MarkNew makes a later Save insert a row.
        ''' </summary>
        Public Sub New()
            Me.SetSQLProps()
            InitSetDefaults()
            MarkNew()
        End Sub

        ''' <summary>
        ''' With True, ForceDefaults replaces SetDefaults; with False, neither one runs and the
        ''' columns start unset. The record is marked new in both cases.
        ''' </summary>
        Public Sub New(ByVal useDatabaseDefaults As Boolean)
            Me.SetSQLProps()
            If useDatabaseDefaults Then
                ForceDefaults()
            End If
            MarkNew()
        End Sub

        Private Sub InitSetDefaults()
            SetDefaults()
        End Sub

        ''' <summary>
        ''' Loads the row whose primary key equals keyID; MarkNew is not called, so a later Save
        ''' goes down the base class's path for existing records.
        ''' </summary>
        Public Sub New(ByVal keyID As Object)
            Me.SetSQLProps()
            InitSetDefaults()
            LoadByKey(keyID)
        End Sub

        ''' <summary>
        ''' columnName is expected to be one of the database column names held in Columns, such as
        ''' "FK_MatrizCurricular".
        ''' </summary>
        Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
            Me.SetSQLProps()
            InitSetDefaults()
            LoadByParam(columnName, columnValue)
        End Sub
#End Region

#Region " Schema and Query Accessor  "
        ''' <summary>
        ''' Safe to call repeatedly, because GetTableSchema does the work only while
        ''' IsSchemaInitialized is false.
        ''' </summary>
        Protected Shared Sub SetSQLProps()
            GetTableSchema()
        End Sub

        ''' <summary>
        ''' Builds the schema lazily, so shared members such as CreateQuery and the column accessors
        ''' work before any instance exists.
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
        ''' The order in which columns are added here sets indexes 0 to 6, and the shared column
        ''' accessors at the end of the class rely on those indexes; reordering or inserting a
        ''' column shifts them.
        ''' </summary>
        Private Shared Sub GetTableSchema()
            If (Not IsSchemaInitialized) Then
                'Schema declaration
                Dim schema As TableSchema.Table = New TableSchema.Table("C_ModuloDisciplina", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
                ' The table is bound to the "SubSonicProviderTelsaTra" provider, and the same name
                ' is used when the schema is registered below, so the two must stay in step.
                schema.Columns = New TableSchema.TableColumnCollection()
                schema.SchemaName = "dbo"
                'columns

                Dim colvarPk_ModuloDisciplina As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarPk_ModuloDisciplina.ColumnName = "PK_ModuloDisciplina"
                colvarPk_ModuloDisciplina.DataType = DbType.Int32
                colvarPk_ModuloDisciplina.MaxLength = 0
                ' An auto-increment primary key, so the database assigns the value on insert and
                ' Insert leaves Pk_ModuloDisciplina unset.
                colvarPk_ModuloDisciplina.AutoIncrement = True
                colvarPk_ModuloDisciplina.IsNullable = False
                colvarPk_ModuloDisciplina.IsPrimaryKey = True
                colvarPk_ModuloDisciplina.IsForeignKey = False
                colvarPk_ModuloDisciplina.IsReadOnly = False
                schema.Columns.Add(colvarPk_ModuloDisciplina)

                Dim colvarFk_ModuloCurricular As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarFk_ModuloCurricular.ColumnName = "FK_ModuloCurricular"
                colvarFk_ModuloCurricular.DataType = DbType.Int32
                colvarFk_ModuloCurricular.MaxLength = 0
                colvarFk_ModuloCurricular.AutoIncrement = False
                colvarFk_ModuloCurricular.IsNullable = True
                colvarFk_ModuloCurricular.IsPrimaryKey = False
                ' The column is not flagged as a foreign key, so this schema declares no relation
                ' to another table.
                colvarFk_ModuloCurricular.IsForeignKey = False
                colvarFk_ModuloCurricular.IsReadOnly = False
                schema.Columns.Add(colvarFk_ModuloCurricular)

                Dim colvarFk_MatrizCurricular As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarFk_MatrizCurricular.ColumnName = "FK_MatrizCurricular"
                colvarFk_MatrizCurricular.DataType = DbType.Int32
                colvarFk_MatrizCurricular.MaxLength = 0
                colvarFk_MatrizCurricular.AutoIncrement = False
                colvarFk_MatrizCurricular.IsNullable = True
                colvarFk_MatrizCurricular.IsPrimaryKey = False
                colvarFk_MatrizCurricular.IsForeignKey = False
                colvarFk_MatrizCurricular.IsReadOnly = False
                schema.Columns.Add(colvarFk_MatrizCurricular)

                Dim colvarCreatedOn As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarCreatedOn.ColumnName = "CreatedOn"
                colvarCreatedOn.DataType = DbType.DateTime
                colvarCreatedOn.MaxLength = 0
                colvarCreatedOn.AutoIncrement = False
                colvarCreatedOn.IsNullable = True
                colvarCreatedOn.IsPrimaryKey = False
                colvarCreatedOn.IsForeignKey = False
                colvarCreatedOn.IsReadOnly = False
                ' Records the SQL Server expression getdate() as the column's default setting; the
                ' ModifiedOn column below carries the same setting.
                colvarCreatedOn.DefaultSetting = "(getdate())"
                schema.Columns.Add(colvarCreatedOn)

                Dim colvarCreatedBy As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarCreatedBy.ColumnName = "CreatedBy"
                colvarCreatedBy.DataType = DbType.AnsiString
                ' An AnsiString of length 50 maps to a non-Unicode column of at most 50
                ' characters. ModifiedBy has the same limit, and the user names passed to Save
                ' must fit within it.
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
                colvarModifiedOn.DefaultSetting = "(getdate())"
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
                ' BaseSchema is assigned before the provider registration, so Schema returns this
                ' table once the method finishes; the registration is what lets provider-level
                ' queries find "C_ModuloDisciplina" by name.
                BaseSchema = schema
                'add this schema to the provider
                'so we can query it later
                DataService.Providers("SubSonicProviderTelsaTra").AddSchema("C_ModuloDisciplina", schema)
            End If
        End Sub

        ''' <summary>
        ''' Reading Schema here builds the schema if it does not exist yet, so queries work without
        ''' first creating a record.
        ''' </summary>
        Public Shared Function CreateQuery() As Query
            Return New Query(Schema)
        End Function
#End Region

#End Region

#Region " Props "

        <XmlAttribute("Pk_ModuloDisciplina")> _
        Public Property Pk_ModuloDisciplina() As Integer
            Get
                ' The primary key is non-nullable, so it is read directly as Integer with no null
                ' mapping.
                Return GetColumnValue(Of Integer)(Columns.Pk_ModuloDisciplina)
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Pk_ModuloDisciplina, value)
            End Set
        End Property

        <XmlAttribute("Fk_ModuloCurricular")> _
        Public Property Fk_ModuloCurricular() As Integer
            Get
                ' A null column reads as 0, which looks the same as a stored 0; check
                ' Fk_ModuloCurricularHasValue to tell them apart.
                Dim temp As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_ModuloCurricular)
                If Not temp.HasValue Then
                    Return 0
                End If
                Return temp.Value
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Fk_ModuloCurricular, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property Fk_ModuloCurricularHasValue() As Boolean
            Get
                If GetColumnValue(Of Integer?)(Columns.Fk_ModuloCurricular).HasValue Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(ByVal value As Boolean)
                ' False always sets the column to null. True stores 0 only when the column is null
                ' and otherwise leaves it alone, so setting True on a column that holds 5 keeps 5.
                Dim originalValue As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_ModuloCurricular)
                If Not value Then
                    SetColumnValue(Columns.Fk_ModuloCurricular, Nothing)
                ElseIf value And Not originalValue.HasValue Then
                    SetColumnValue(Columns.Fk_ModuloCurricular, 0)
                End If
            End Set
        End Property

        <XmlAttribute("Fk_MatrizCurricular")> _
        Public Property Fk_MatrizCurricular() As Integer
            Get
                ' As with Fk_ModuloCurricular, a null column reads as 0, and
                ' Fk_MatrizCurricularHasValue is the only way to detect the null.
                Dim temp As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_MatrizCurricular)
                If Not temp.HasValue Then
                    Return 0
                End If
                Return temp.Value
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Fk_MatrizCurricular, value)
            End Set
        End Property
        <XmlIgnore()> _
        Public Property Fk_MatrizCurricularHasValue() As Boolean
            Get
                If GetColumnValue(Of Integer?)(Columns.Fk_MatrizCurricular).HasValue Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(ByVal value As Boolean)
                Dim originalValue As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_MatrizCurricular)
                If Not value Then
                    SetColumnValue(Columns.Fk_MatrizCurricular, Nothing)
                ElseIf value And Not originalValue.HasValue Then
                    SetColumnValue(Columns.Fk_MatrizCurricular, 0)
                End If
            End Set
        End Property

        <XmlAttribute("CreatedOn")> _
        Public Property CreatedOn() As DateTime
            Get
                Dim temp As DateTime? = GetColumnValue(Of DateTime?)(Columns.CreatedOn)
                If Not temp.HasValue Then
                    ' A null CreatedOn reads as 1 January 1900 instead of throwing, so callers
                    ' comparing dates will see that value for missing data.
                    Return New DateTime(1900, 1, 1)
                End If
                Return temp.Value
            End Get
            Set(ByVal value As DateTime)
                SetColumnValue(Columns.CreatedOn, value)
            End Set
        End Property
        <XmlIgnore()> _
        Public Property CreatedOnHasValue() As Boolean
            Get
                If GetColumnValue(Of DateTime?)(Columns.CreatedOn).HasValue Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(ByVal value As Boolean)
                Dim originalValue As DateTime? = GetColumnValue(Of DateTime?)(Columns.CreatedOn)
                If Not value Then
                    SetColumnValue(Columns.CreatedOn, Nothing)
                ElseIf value And Not originalValue.HasValue Then
                    ' True on a null column stores the same 1900-01-01 value that the getter
                    ' returns for null, so the getter gives the same result either way while
                    ' HasValue switches to True.
                    SetColumnValue(Columns.CreatedOn, New DateTime(1900, 1, 1))
                End If
            End Set
        End Property

        <XmlAttribute("CreatedBy")> _
        Public Property CreatedBy() As String
            Get
                ' No placeholder is applied here; a null column comes back as whatever
                ' GetColumnValue(Of String) yields.
                Return GetColumnValue(Of String)(Columns.CreatedBy)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.CreatedBy, value)
            End Set
        End Property

        <XmlAttribute("ModifiedOn")> _
        Public Property ModifiedOn() As DateTime
            Get
                Dim temp As DateTime? = GetColumnValue(Of DateTime?)(Columns.ModifiedOn)
                If Not temp.HasValue Then
                    ' Same null mapping as CreatedOn: a missing ModifiedOn reads as 1 January
                    ' 1900.
                    Return New DateTime(1900, 1, 1)
                End If
                Return temp.Value
            End Get
            Set(ByVal value As DateTime)
                SetColumnValue(Columns.ModifiedOn, value)
            End Set
        End Property
        <XmlIgnore()> _
        Public Property ModifiedOnHasValue() As Boolean
            Get
                If GetColumnValue(Of DateTime?)(Columns.ModifiedOn).HasValue Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(ByVal value As Boolean)
                Dim originalValue As DateTime? = GetColumnValue(Of DateTime?)(Columns.ModifiedOn)
                If Not value Then
                    SetColumnValue(Columns.ModifiedOn, Nothing)
                ElseIf value And Not originalValue.HasValue Then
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

#Region " Columns Struct"
        ''' <summary>
        ''' Holds the exact database column names used as keys for GetColumnValue and
        ''' SetColumnValue. The key field, for example, is "PK_ModuloDisciplina" while the property
        ''' is Pk_ModuloDisciplina.
        ''' </summary>
        Public Structure Columns
            Dim x As Integer

            Public Shared Pk_ModuloDisciplina As String = "PK_ModuloDisciplina"
            Public Shared Fk_ModuloCurricular As String = "FK_ModuloCurricular"
            Public Shared Fk_MatrizCurricular As String = "FK_MatrizCurricular"
            Public Shared CreatedOn As String = "CreatedOn"
            Public Shared CreatedBy As String = "CreatedBy"
            Public Shared ModifiedOn As String = "ModifiedOn"
            Public Shared ModifiedBy As String = "ModifiedBy"

        End Structure
#End Region

#Region " Methods "
        ''' <summary>
        ''' Creates a new record, assigns each non-key column from the arguments and saves it as an
        ''' insert, because the constructor called MarkNew. Both dates and both user columns are
        ''' taken exactly as passed.
        ''' </summary>
        Public Shared Sub Insert(ByVal varFk_ModuloCurricular As Integer, ByVal varFk_MatrizCurricular As Integer, ByVal varCreatedOn As DateTime, ByVal varCreatedBy As String, ByVal varModifiedOn As DateTime, ByVal varModifiedBy As String)
            Dim item As New ModuloDisciplina()
            item.Fk_ModuloCurricular = varFk_ModuloCurricular
            item.Fk_MatrizCurricular = varFk_MatrizCurricular
            item.CreatedOn = varCreatedOn
            item.CreatedBy = varCreatedBy
            item.ModifiedOn = varModifiedOn
            item.ModifiedBy = varModifiedBy
            ' During a web request the name comes from the request's user; outside one, such as in
            ' a service or test, it comes from the thread's current principal.
            If System.Web.HttpContext.Current IsNot Nothing Then
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        End Sub

        ''' <summary>
        ''' Builds a record from the arguments without loading the existing row, so every column,
        ''' including CreatedOn and CreatedBy, is overwritten with the values passed in.
        ''' </summary>
        Public Shared Sub Update(ByVal varPk_ModuloDisciplina As Integer, ByVal varFk_ModuloCurricular As Integer, ByVal varFk_MatrizCurricular As Integer, ByVal varCreatedOn As DateTime, ByVal varCreatedBy As String, ByVal varModifiedOn As DateTime, ByVal varModifiedBy As String)
            Dim item As New ModuloDisciplina()
            item.Pk_ModuloDisciplina = varPk_ModuloDisciplina
            item.Fk_ModuloCurricular = varFk_ModuloCurricular
            item.Fk_MatrizCurricular = varFk_MatrizCurricular
            item.CreatedOn = varCreatedOn
            item.CreatedBy = varCreatedBy
            item.ModifiedOn = varModifiedOn
            item.ModifiedBy = varModifiedBy
            ' The parameterless constructor marked the record as new; clearing IsNew here makes
            ' Save update the row identified by varPk_ModuloDisciplina instead of inserting a new
            ' one.
            item.IsNew = False
            If System.Web.HttpContext.Current IsNot Nothing Then
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        End Sub

#End Region

#Region " Schema Accessor "

        Public Shared ReadOnly Property Pk_ModuloDisciplinaColumn() As TableSchema.TableColumn
            Get
                ' Index 0 is the first column added in GetTableSchema; each accessor below uses
                ' the next index in the same order, up to ModifiedBy at 6.
                Return Schema.Columns(0)
            End Get
        End Property

        Public Shared ReadOnly Property Fk_ModuloCurricularColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(1)
            End Get
        End Property

        Public Shared ReadOnly Property Fk_MatrizCurricularColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(2)
            End Get
        End Property

        Public Shared ReadOnly Property CreatedOnColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(3)
            End Get
        End Property

        Public Shared ReadOnly Property CreatedByColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(4)
            End Get
        End Property

        Public Shared ReadOnly Property ModifiedOnColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(5)
            End Get
        End Property

        Public Shared ReadOnly Property ModifiedByColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(6)
            End Get
        End Property
#End Region

    End Class
#End Region

End Namespace
