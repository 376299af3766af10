' Maps rows of the dbo.P_GrupoAulasConjuntas table to objects through SubSonic's ActiveRecord base
' class. Every constructor first calls SetSQLProps, which builds the column schema once and
' registers it with the SubSonicProviderTelsaTra provider, so that shared schema exists before any
' defaults, loads or saves run. Typed properties read and write column values by the names held in
' the Columns structure. Database nulls surface as 0 or 1 January 1900, with a companion HasValue
' flag for each nullable column. The shared Insert and Update helpers build a fresh record, fill
' every column and save it under the current web or thread user name.
Imports System
Imports System.Xml.Serialization
Imports SubSonic
Imports SubSonic.Utilities

Namespace DAL

    ''' <summary>
    ''' This is an ActiveRecord class which wraps the P_GrupoAulasConjuntas table.
    ''' </summary>
    <Serializable()> _
    Public Class GrupoAulasConjunta
        Inherits ActiveRecord(Of GrupoAulasConjunta)

#Region " .ctors and Default Settings "

        ''' <summary>
        ''' Creates an unsaved record in a fixed order: schema first, then column defaults, then
        ''' MarkNew, so that a later Save inserts a row rather than updating one.
        ''' </summary>
        Public Sub New()
            SetSQLProps()
            InitSetDefaults()
            MarkNew()
        End Sub

        ''' <summary>
        ''' Unlike the parameterless constructor, passing False here applies no defaults at all; in
        ''' both cases the record is still marked new.
        ''' </summary>
        Public Sub New(ByVal useDatabaseDefaults As Boolean)
            SetSQLProps()
            If useDatabaseDefaults Then
                ForceDefaults()
            End If
            MarkNew()
        End Sub

        ''' <summary>
        ''' Every constructor except the Boolean one routes defaults through here, and always after
        ''' SetSQLProps.
        ''' </summary>
        Private Sub InitSetDefaults()
            SetDefaults()
        End Sub

        ''' <summary>
        ''' Loads an existing row by its primary key value. Defaults are set first, so any column
        ''' the load fills replaces them.
        ''' </summary>
        Public Sub New(ByVal keyID As Object)
            SetSQLProps()
            InitSetDefaults()
            LoadByKey(keyID)
        End Sub

        ''' <summary>
        ''' Loads by a single column equality, for example ("Grupo", 3). Taking the name from the
        ''' Columns structure keeps it in line with the schema's column names.
        ''' </summary>
        Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
            SetSQLProps()
            InitSetDefaults()
            LoadByParam(columnName, columnValue)
        End Sub

        ''' <summary>
        ''' Shared so it can run before any instance exists. The build inside GetTableSchema is
        ''' guarded, so the repeated calls from each constructor only repeat the check.
        ''' </summary>
        Protected Shared Sub SetSQLProps()
            GetTableSchema()
        End Sub

#End Region

#Region " Schema and Query Accessor  "

        ''' <summary>
        ''' Builds the schema on first access, so shared members such as CreateQuery and the column
        ''' accessors work without any record having been constructed.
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
        ''' Builds the table description only while the base class reports it uninitialised. The
        ''' order in which columns are added below is the order the Schema Accessor properties index
        ''' by position, so inserting or reordering columns here shifts those indexes.
        ''' </summary>
        Private Shared Sub GetTableSchema()
            If Not IsSchemaInitialized Then
                'Schema declaration
                Dim schemaTable As TableSchema.Table = New TableSchema.Table("P_GrupoAulasConjuntas", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
                schemaTable.Columns = New TableSchema.TableColumnCollection()
                schemaTable.SchemaName = "dbo"
                'columns

                Dim colvarPkGrupoAulasConjuntas As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
                ' Identity key: AutoIncrement lets inserts leave its value to the database, which
                ' is why Insert takes no key argument while Update must be given one.
                colvarPkGrupoAulasConjuntas.ColumnName = "PK_GrupoAulasConjuntas"
                colvarPkGrupoAulasConjuntas.DataType = DbType.Int32
                colvarPkGrupoAulasConjuntas.MaxLength = 0
                colvarPkGrupoAulasConjuntas.AutoIncrement = True
                colvarPkGrupoAulasConjuntas.IsNullable = False
                colvarPkGrupoAulasConjuntas.IsPrimaryKey = True
                colvarPkGrupoAulasConjuntas.IsForeignKey = False
                colvarPkGrupoAulasConjuntas.IsReadOnly = False
                schemaTable.Columns.Add(colvarPkGrupoAulasConjuntas)

                ' A nullable Int32 whose IsForeignKey is False, so the schema declares no relation
                ' for it despite the FK_ prefix. That matches the empty For Foreign Keys region.
                Dim colvarFkOfertaTurnoProfessor As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
                colvarFkOfertaTurnoProfessor.ColumnName = "FK_OfertaTurnoProfessor"
                colvarFkOfertaTurnoProfessor.DataType = DbType.Int32
                colvarFkOfertaTurnoProfessor.MaxLength = 0
                colvarFkOfertaTurnoProfessor.AutoIncrement = False
                colvarFkOfertaTurnoProfessor.IsNullable = True
                colvarFkOfertaTurnoProfessor.IsPrimaryKey = False
                colvarFkOfertaTurnoProfessor.IsForeignKey = False
                colvarFkOfertaTurnoProfessor.IsReadOnly = False
                schemaTable.Columns.Add(colvarFkOfertaTurnoProfessor)

                ' Nullable, so a row may have no group; the Grupo property reads that case as 0.
                Dim colvarGrupo As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
                colvarGrupo.ColumnName = "Grupo"
                colvarGrupo.DataType = DbType.Int32
                colvarGrupo.MaxLength = 0
                colvarGrupo.AutoIncrement = False
                colvarGrupo.IsNullable = True
                colvarGrupo.IsPrimaryKey = False
                colvarGrupo.IsForeignKey = False
                colvarGrupo.IsReadOnly = False
                schemaTable.Columns.Add(colvarGrupo)

                ' Nullable DateTime; the property layer maps null to 1 January 1900.
                Dim colvarCreatedOn As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
                colvarCreatedOn.ColumnName = "CreatedOn"
                colvarCreatedOn.DataType = DbType.DateTime
                colvarCreatedOn.MaxLength = 0
                colvarCreatedOn.AutoIncrement = False
                colvarCreatedOn.IsNullable = True
                colvarCreatedOn.IsPrimaryKey = False
                colvarCreatedOn.IsForeignKey = False
                colvarCreatedOn.IsReadOnly = False
                schemaTable.Columns.Add(colvarCreatedOn)

                ' AnsiString limited to 50 characters, the same limit as ModifiedBy; both hold a
                ' user name.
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

                ' The shared base field holds this one table description, so every instance of the
                ' class uses the same schema.
                BaseSchema = schemaTable
                'add this schema to the provider
                'so we can query it later
                DataService.Providers("SubSonicProviderTelsaTra").AddSchema("P_GrupoAulasConjuntas", schemaTable)
            End If
        End Sub

#End Region

#Region "Query Accessor"

        ''' <summary>
        ''' Returns a SubSonic Query over this table. Going through the Schema property builds the
        ''' schema first if nothing has yet.
        ''' </summary>
        Public Shared Function CreateQuery() As Query
            Return New Query(Schema)
        End Function

#End Region

#Region " Properties "

        <XmlAttribute("Pk_GrupoAulasConjuntas")> _
        Public Property Pk_GrupoAulasConjuntas() As Integer
            Get
                ' Read as a plain Integer, not a nullable one, because the key column is declared
                ' non-nullable.
                Return GetColumnValue(Of Integer)(Columns.Pk_GrupoAulasConjuntas)
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Pk_GrupoAulasConjuntas, value)
            End Set
        End Property

        <XmlAttribute("Fk_OfertaTurnoProfessor")> _
        Public Property Fk_OfertaTurnoProfessor() As Integer
            Get
                ' A null column reads as 0, so 0 alone cannot tell a stored zero from null; use
                ' Fk_OfertaTurnoProfessorHasValue for that.
                Return GetColumnValue(Of Integer?)(Columns.Fk_OfertaTurnoProfessor).GetValueOrDefault()
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Fk_OfertaTurnoProfessor, value)
            End Set
        End Property

        ''' <summary>
        ''' XmlIgnore keeps this flag out of XML output. Setting it to False writes null. Setting it
        ''' to True writes 0 only when the column is null, so a stored 7 stays 7.
        ''' </summary>
        <XmlIgnore()> _
        Public Property Fk_OfertaTurnoProfessorHasValue() As Boolean
            Get
                If GetColumnValue(Of Integer?)(Columns.Fk_OfertaTurnoProfessor) Is Nothing Then
                    Return False
                Else
                    Return True
                End If
            End Get
            Set(ByVal value As Boolean)
                If Not value Then
                    SetColumnValue(Columns.Fk_OfertaTurnoProfessor, Nothing)
                ElseIf value AndAlso GetColumnValue(Of Integer?)(Columns.Fk_OfertaTurnoProfessor) Is Nothing Then
                    SetColumnValue(Columns.Fk_OfertaTurnoProfessor, 0)
                End If
            End Set
        End Property

        ''' <summary>
        ''' Uses the same null handling as Fk_OfertaTurnoProfessor: null reads as 0, and
        ''' GrupoHasValue tells the two apart.
        ''' </summary>
        <XmlAttribute("Grupo")> _
        Public Property Grupo() As Integer
            Get
                Return GetColumnValue(Of Integer?)(Columns.Grupo).GetValueOrDefault()
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Grupo, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property GrupoHasValue() As Boolean
            Get
                If GetColumnValue(Of Integer?)(Columns.Grupo) Is Nothing Then
                    Return False
                Else
                    Return True
                End If
            End Get
            Set(ByVal value As Boolean)
                If Not value Then
                    SetColumnValue(Columns.Grupo, Nothing)
                ElseIf value AndAlso GetColumnValue(Of Integer?)(Columns.Grupo) Is Nothing Then
                    SetColumnValue(Columns.Grupo, 0)
                End If
            End Set
        End Property

        <XmlAttribute("CreatedOn")> _
        Public Property CreatedOn() As DateTime
            Get
                ' A null date reads as 1 January 1900 rather than DateTime.MinValue, and
                ' CreatedOnHasValue = True stores that same date into a null column.
                Return GetColumnValue(Of DateTime?)(Columns.CreatedOn).GetValueOrDefault(New DateTime(1900, 1, 1))
            End Get
            Set(ByVal value As DateTime)
                SetColumnValue(Columns.CreatedOn, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property CreatedOnHasValue() As Boolean
            Get
                If GetColumnValue(Of DateTime?)(Columns.CreatedOn) Is Nothing Then
                    Return False
                Else
                    Return True
                End If
            End Get
            Set(ByVal value As Boolean)
                If Not value Then
                    SetColumnValue(Columns.CreatedOn, Nothing)
                ElseIf value AndAlso GetColumnValue(Of DateTime?)(Columns.CreatedOn) Is Nothing Then
                    SetColumnValue(Columns.CreatedOn, New DateTime(1900, 1, 1))
                End If
            End Set
        End Property

        ''' <summary>
        ''' String columns pass null through unchanged, so they need no HasValue companion.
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

        <XmlAttribute("ModifiedOn")> _
        Public Property ModifiedOn() As DateTime
            Get
                ' Uses the same 1 January 1900 sentinel as CreatedOn, so code comparing the two
                ' dates sees equal sentinels when both are null.
                Return GetColumnValue(Of DateTime?)(Columns.ModifiedOn).GetValueOrDefault(New DateTime(1900, 1, 1))
            End Get
            Set(ByVal value As DateTime)
                SetColumnValue(Columns.ModifiedOn, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property ModifiedOnHasValue() As Boolean
            Get
                If GetColumnValue(Of DateTime?)(Columns.ModifiedOn) Is Nothing Then
                    Return False
                Else
                    Return True
                End If
            End Get
            Set(ByVal value As Boolean)
                If Not value Then
                    SetColumnValue(Columns.ModifiedOn, Nothing)
                ElseIf value AndAlso GetColumnValue(Of DateTime?)(Columns.ModifiedOn) Is Nothing Then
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

#Region " For Foreign Keys "
#End Region

#Region " InnerJoin Methods "

#End Region

#Region " IActiveRecord Methods "

        ''' <summary>
        ''' The key is left out because the database assigns it. Every argument is a non-nullable
        ''' value type or a string, so this path always stores 0 or a real date in the nullable
        ''' numeric and date columns. Storing null in them needs a record built by hand and the
        ''' HasValue setters.
        ''' </summary>
        Public Shared Sub Insert(ByVal varFk_OfertaTurnoProfessor As Integer, ByVal varGrupo As Integer, ByVal varCreatedOn As DateTime, ByVal varCreatedBy As String, ByVal varModifiedOn As DateTime, ByVal varModifiedBy As String)
            Dim item As GrupoAulasConjunta = New GrupoAulasConjunta()

            item.Fk_OfertaTurnoProfessor = varFk_OfertaTurnoProfessor
            item.Grupo = varGrupo
            item.CreatedOn = varCreatedOn
            item.CreatedBy = varCreatedBy
            item.ModifiedOn = varModifiedOn
            item.ModifiedBy = varModifiedBy

            ' Uses the request user inside an ASP.NET request and the thread principal otherwise;
            ' Save receives that name as the acting user.
            If System.Web.HttpContext.Current IsNot Nothing Then
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        End Sub

        ''' <summary>
        ''' Builds a detached record instead of loading the row. All six data columns are
        ''' overwritten with the given values, including CreatedOn and CreatedBy.
        ''' </summary>
        Public Shared Sub Update(ByVal varPk_GrupoAulasConjuntas As Integer, ByVal varFk_OfertaTurnoProfessor As Integer, ByVal varGrupo As Integer, ByVal varCreatedOn As DateTime, ByVal varCreatedBy As String, ByVal varModifiedOn As DateTime, ByVal varModifiedBy As String)
            Dim item As GrupoAulasConjunta = New GrupoAulasConjunta()

            item.Pk_GrupoAulasConjuntas = varPk_GrupoAulasConjuntas
            item.Fk_OfertaTurnoProfessor = varFk_OfertaTurnoProfessor
            item.Grupo = varGrupo
            item.CreatedOn = varCreatedOn
            item.CreatedBy = varCreatedBy
            item.ModifiedOn = varModifiedOn
            item.ModifiedBy = varModifiedBy

            ' The parameterless constructor called MarkNew. Without clearing IsNew here, Save
            ' would insert a new row instead of updating the one keyed by
            ' varPk_GrupoAulasConjuntas.
            item.IsNew = False

            If System.Web.HttpContext.Current IsNot Nothing Then
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        End Sub

#End Region

#Region "Schema Accessor"

        ''' <summary>
        ''' Index 0 is the first column added in GetTableSchema. Each accessor below depends on that
        ''' insertion order, not on the column name.
        ''' </summary>
        Public Shared ReadOnly Property Pk_GrupoAulasConjuntasColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(0)
            End Get
        End Property

        Public Shared ReadOnly Property Fk_OfertaTurnoProfessorColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(1)
            End Get
        End Property

        Public Shared ReadOnly Property GrupoColumn() As TableSchema.TableColumn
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

        ''' <summary>
        ''' Index 6 is ModifiedBy, the seventh and last column added.
        ''' </summary>
        Public Shared ReadOnly Property ModifiedByColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(6)
            End Get
        End Property

#End Region

#Region "Columns Struct"

        ''' <summary>
        ''' Holds the column names as shared strings used by the properties. Each string must equal
        ''' the ColumnName set in GetTableSchema, or the value lookups will not find the column.
        ''' </summary>
        Public Structure Columns

            Dim x As Integer

            ''' <summary>
            ''' Uppercase PK_ matches the database column name, while the property and this member
            ''' are spelled Pk_.
            ''' </summary>
            Public Shared Pk_GrupoAulasConjuntas As String = "PK_GrupoAulasConjuntas"
            Public Shared Fk_OfertaTurnoProfessor As String = "FK_OfertaTurnoProfessor"
            Public Shared Grupo As String = "Grupo"
            Public Shared CreatedOn As String = "CreatedOn"
            Public Shared CreatedBy As String = "CreatedBy"
            Public Shared ModifiedOn As String = "ModifiedOn"
            Public Shared ModifiedBy As String = "ModifiedBy"

        End Structure

#End Region

    End Class

End Namespace
