' Maps rows of the M_ActasDireccaoCursoOrdemTrabalhos table to SubSonic ActiveRecord objects: an
' integer identity key, a nullable integer reference column, a text column and four audit columns.
' Every constructor, and the Schema property when needed, first builds the shared table schema
' once and registers it with the data provider, so queries and column lookups work before any
' instance exists. Typed properties read and write through GetColumnValue and SetColumnValue,
' keyed by the name strings in Columns, and map database NULL to 0 or to 1 January 1900, with
' companion HasValue flags. Shared Insert and Update build a fresh instance and save it under the
' current user's name.
Imports System
Imports System.Data
Imports System.Data.SqlClient

Imports System.Xml.Serialization

Imports SubSonic
Imports SubSonic.Utilities



Namespace DAL

    ''' <summary>
    ''' This is an ActiveRecord class which wraps the M_ActasDireccaoCursoOrdemTrabalhos table.
    ''' </summary>
    <Serializable()> _
    Public Class ActasDireccaoCursoOrdemTrabalho
        Inherits ActiveRecord(Of ActasDireccaoCursoOrdemTrabalho)

#Region ".ctors and Default Settings"

        ''' <summary>
        ''' Creates an unsaved record with code-side defaults; SetSQLProps runs first so the schema
        ''' is in place before SetDefaults and MarkNew act on the record.
        ''' </summary>
        Public Sub New()
            SetSQLProps()
            InitSetDefaults()
            MarkNew()
        End Sub

        ''' <summary>
        ''' When useDatabaseDefaults is True, ForceDefaults is used instead of SetDefaults; when
        ''' False, no defaults are applied at all, yet the record is still marked new.
        ''' </summary>
        Public Sub New(ByVal useDatabaseDefaults As Boolean)
            SetSQLProps()
            If useDatabaseDefaults Then
                ForceDefaults()
            End If
            MarkNew()
        End Sub

        Private Sub InitSetDefaults()
            SetDefaults()
        End Sub

        ''' <summary>
        ''' Loads the existing row whose primary key equals keyID; defaults are applied before the
        ''' load.
        ''' </summary>
        Public Sub New(ByVal keyID As Object)
            SetSQLProps()
            InitSetDefaults()
            LoadByKey(keyID)
        End Sub

        ''' <summary>
        ''' Loads by matching an arbitrary column name against a value instead of by the key.
        ''' </summary>
        Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
            SetSQLProps()
            InitSetDefaults()
            LoadByParam(columnName, columnValue)
        End Sub

        ''' <summary>
        ''' Shared entry point used by every constructor and by Schema; repeated calls are harmless
        ''' because GetTableSchema checks IsSchemaInitialized.
        ''' </summary>
        Protected Shared Sub SetSQLProps()
            GetTableSchema()
        End Sub

#End Region

#Region "Schema and Query Accessor"

        ''' <summary>
        ''' Builds the schema lazily on first access, so shared helpers such as CreateQuery and the
        ''' positional column properties work without creating an instance.
        ''' </summary>
        Public Shared ReadOnly Property Schema() As TableSchema.Table
            Get
                If BaseSchema Is Nothing Then
                    SetSQLProps()
                End If
                Return BaseSchema
            End Get
        End Property

        Private Shared Sub GetTableSchema()
            ' The guard makes schema construction happen once per type; without it each
            ' construction would rebuild the columns and register the schema with the provider
            ' again.
            If Not IsSchemaInitialized Then
                'Schema declaration
                Dim schema As TableSchema.Table = New TableSchema.Table("M_ActasDireccaoCursoOrdemTrabalhos", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
                ' Columns are added in a fixed order, and the positional column properties read
                ' them back by index 0 to 6, so reordering or inserting a column here shifts those
                ' indexes.
                schema.Columns = New TableSchema.TableColumnCollection()
                schema.SchemaName = "dbo"
                'columns

                Dim colvarPk_ActaDireccaoCursoOrdemTrabalhos As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarPk_ActaDireccaoCursoOrdemTrabalhos.ColumnName = "PK_ActaDireccaoCursoOrdemTrabalhos"
                colvarPk_ActaDireccaoCursoOrdemTrabalhos.DataType = DbType.Int32
                colvarPk_ActaDireccaoCursoOrdemTrabalhos.MaxLength = 0
                ' Identity column: the database generates the key on insert, which is why Insert
                ' never assigns it.
                colvarPk_ActaDireccaoCursoOrdemTrabalhos.AutoIncrement = True
                colvarPk_ActaDireccaoCursoOrdemTrabalhos.IsNullable = False
                colvarPk_ActaDireccaoCursoOrdemTrabalhos.IsPrimaryKey = True
                colvarPk_ActaDireccaoCursoOrdemTrabalhos.IsForeignKey = False
                colvarPk_ActaDireccaoCursoOrdemTrabalhos.IsReadOnly = False
                schema.Columns.Add(colvarPk_ActaDireccaoCursoOrdemTrabalhos)

                Dim colvarFk_ActaDireccaoCurso As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarFk_ActaDireccaoCurso.ColumnName = "FK_ActaDireccaoCurso"
                colvarFk_ActaDireccaoCurso.DataType = DbType.Int32
                colvarFk_ActaDireccaoCurso.MaxLength = 0
                colvarFk_ActaDireccaoCurso.AutoIncrement = False
                colvarFk_ActaDireccaoCurso.IsNullable = True
                colvarFk_ActaDireccaoCurso.IsPrimaryKey = False
                ' IsForeignKey is False, so this schema describes no link to a related table for
                ' this column.
                colvarFk_ActaDireccaoCurso.IsForeignKey = False
                colvarFk_ActaDireccaoCurso.IsReadOnly = False
                schema.Columns.Add(colvarFk_ActaDireccaoCurso)

                Dim colvarOrdemTrabalhos As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarOrdemTrabalhos.ColumnName = "OrdemTrabalhos"
                colvarOrdemTrabalhos.DataType = DbType.AnsiString
                ' 255 is the declared length limit for this ANSI text column.
                colvarOrdemTrabalhos.MaxLength = 255
                colvarOrdemTrabalhos.AutoIncrement = False
                colvarOrdemTrabalhos.IsNullable = True
                colvarOrdemTrabalhos.IsPrimaryKey = False
                colvarOrdemTrabalhos.IsForeignKey = False
                colvarOrdemTrabalhos.IsReadOnly = False
                schema.Columns.Add(colvarOrdemTrabalhos)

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

                ' Later Schema calls return the schema assigned to BaseSchema here; registering it
                ' under the table name lets provider-level queries resolve this table by name.
                BaseSchema = schema
                'add this schema to the provider
                'so we can query it later
                DataService.Providers("SubSonicProviderTelsaTra").AddSchema("M_ActasDireccaoCursoOrdemTrabalhos", schema)
            End If
        End Sub

        ''' <summary>
        ''' Returns a query bound to this table's schema, building the schema first if needed.
        ''' </summary>
        Public Shared Function CreateQuery() As Query
            Return New Query(Schema)
        End Function

#End Region

#Region "Props"

        ''' <summary>
        ''' Read directly as Integer with no NULL mapping, since the column is declared
        ''' non-nullable.
        ''' </summary>
        <XmlAttribute("Pk_ActaDireccaoCursoOrdemTrabalhos")> _
        Public Property Pk_ActaDireccaoCursoOrdemTrabalhos() As Integer
            Get
                Return GetColumnValue(Of Integer)(Columns.Pk_ActaDireccaoCursoOrdemTrabalhos)
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Pk_ActaDireccaoCursoOrdemTrabalhos, value)
            End Set
        End Property

        <XmlAttribute("Fk_ActaDireccaoCurso")> _
        Public Property Fk_ActaDireccaoCurso() As Integer
            Get
                ' A NULL column comes back as 0, so this getter cannot tell NULL from a stored 0;
                ' Fk_ActaDireccaoCursoHasValue makes that distinction.
                Dim varFk_ActaDireccaoCurso As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_ActaDireccaoCurso)
                If varFk_ActaDireccaoCurso Is Nothing Then
                    Return 0
                Else
                    Return varFk_ActaDireccaoCurso
                End If
            End Get
            Set(ByVal value As Integer)
                ' Any assignment, including 0, makes the column non-NULL, so
                ' Fk_ActaDireccaoCursoHasValue then returns True.
                SetColumnValue(Columns.Fk_ActaDireccaoCurso, value)
            End Set
        End Property

        ''' <summary>
        ''' The getter reports whether the column is non-NULL. In the setter, False writes NULL, and
        ''' True writes 0 only when the column is currently NULL: a stored 7 stays 7, while NULL
        ''' becomes 0. XmlIgnore keeps this flag out of serialized output.
        ''' </summary>
        <XmlIgnore()> _
        Public Property Fk_ActaDireccaoCursoHasValue() As Boolean
            Get
                Dim varFk_ActaDireccaoCurso As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_ActaDireccaoCurso)
                If varFk_ActaDireccaoCurso IsNot Nothing Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(ByVal value As Boolean)
                Dim varFk_ActaDireccaoCurso As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_ActaDireccaoCurso)
                If Not value Then
                    SetColumnValue(Columns.Fk_ActaDireccaoCurso, Nothing)
                ElseIf value And varFk_ActaDireccaoCurso Is Nothing Then
                    SetColumnValue(Columns.Fk_ActaDireccaoCurso, 0)
                End If
            End Set
        End Property

        <XmlAttribute("OrdemTrabalhos")> _
        Public Property OrdemTrabalhos() As String
            Get
                Return GetColumnValue(Of String)(Columns.OrdemTrabalhos)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.OrdemTrabalhos, value)
            End Set
        End Property

        <XmlAttribute("CreatedOn")> _
        Public Property CreatedOn() As DateTime
            Get
                ' NULL is reported as 1 January 1900 rather than DateTime.MinValue;
                ' CreatedOnHasValue tells that placeholder apart from a date actually stored.
                Dim varCreatedOn As DateTime? = GetColumnValue(Of DateTime?)(Columns.CreatedOn)
                If varCreatedOn Is Nothing Then
                    Return New DateTime(1900, 1, 1)
                Else
                    Return varCreatedOn
                End If
            End Get
            Set(ByVal value As DateTime)
                ' The setter always stores a concrete date, so any assignment here makes
                ' CreatedOnHasValue True.
                SetColumnValue(Columns.CreatedOn, value)
            End Set
        End Property

        ''' <summary>
        ''' Same pattern as the reference-column flag: False clears the column to NULL, True on a
        ''' NULL column stores 1 January 1900, and True on an existing date changes nothing.
        ''' </summary>
        <XmlIgnore()> _
        Public Property CreatedOnHasValue() As Boolean
            Get
                Dim varCreatedOn As DateTime? = GetColumnValue(Of DateTime?)(Columns.CreatedOn)
                If varCreatedOn IsNot Nothing Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(ByVal value As Boolean)
                Dim varCreatedOn As DateTime? = GetColumnValue(Of DateTime?)(Columns.CreatedOn)
                If Not value Then
                    SetColumnValue(Columns.CreatedOn, Nothing)
                ElseIf value And varCreatedOn Is Nothing Then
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
                ' Same NULL-to-1900 mapping as CreatedOn, with ModifiedOnHasValue as its companion
                ' flag.
                Dim varModifiedOn As DateTime? = GetColumnValue(Of DateTime?)(Columns.ModifiedOn)
                If varModifiedOn Is Nothing Then
                    Return New DateTime(1900, 1, 1)
                Else
                    Return varModifiedOn
                End If
            End Get
            Set(ByVal value As DateTime)
                SetColumnValue(Columns.ModifiedOn, value)
            End Set
        End Property

        ''' <summary>
        ''' False clears ModifiedOn to NULL; True fills it with 1 January 1900 only when it is
        ''' currently NULL.
        ''' </summary>
        <XmlIgnore()> _
        Public Property ModifiedOnHasValue() As Boolean
            Get
                Dim varModifiedOn As DateTime? = GetColumnValue(Of DateTime?)(Columns.ModifiedOn)
                If varModifiedOn IsNot Nothing Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(ByVal value As Boolean)
                Dim varModifiedOn As DateTime? = GetColumnValue(Of DateTime?)(Columns.ModifiedOn)
                If Not value Then
                    SetColumnValue(Columns.ModifiedOn, Nothing)
                ElseIf value And varModifiedOn Is Nothing Then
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

#Region "Insert, UPDATE and DELETE"

        ''' <summary>
        ''' Inserts a record, can be used with the Object Data Source
        ''' </summary>
        Public Shared Sub Insert(ByVal varFk_ActaDireccaoCurso As Integer, ByVal varOrdemTrabalhos As String, ByVal varCreatedOn As DateTime, ByVal varCreatedBy As String, ByVal varModifiedOn As DateTime, ByVal varModifiedBy As String)
            ' The parameterless constructor applies SetDefaults and MarkNew, so Save treats this
            ' as an insert; the key is left out because the database generates it.
            Dim item As New ActasDireccaoCursoOrdemTrabalho()

            ' Every parameter is non-nullable, so this path writes 0 and concrete dates rather
            ' than NULL into the nullable columns.
            item.Fk_ActaDireccaoCurso = varFk_ActaDireccaoCurso

            item.OrdemTrabalhos = varOrdemTrabalhos

            item.CreatedOn = varCreatedOn

            item.CreatedBy = varCreatedBy

            item.ModifiedOn = varModifiedOn

            item.ModifiedBy = varModifiedBy

            ' Outside a web request HttpContext.Current is Nothing, so the name falls back to the
            ' thread's current principal; the chosen name is passed to Save as the acting user.
            If System.Web.HttpContext.Current IsNot Nothing Then
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        End Sub

        ''' <summary>
        ''' Updates a record, can be used with the Object Data Source
        ''' </summary>
        Public Shared Sub Update(ByVal varPk_ActaDireccaoCursoOrdemTrabalhos As Integer, ByVal varFk_ActaDireccaoCurso As Integer, ByVal varOrdemTrabalhos As String, ByVal varCreatedOn As DateTime, ByVal varCreatedBy As String, ByVal varModifiedOn As DateTime, ByVal varModifiedBy As String)
            ' Builds a detached instance from the arguments instead of loading the row, so every
            ' column is written from the parameters and no current database value is kept.
            Dim item As New ActasDireccaoCursoOrdemTrabalho()

            ' The key identifies which row the update targets.
            item.Pk_ActaDireccaoCursoOrdemTrabalhos = varPk_ActaDireccaoCursoOrdemTrabalhos

            item.Fk_ActaDireccaoCurso = varFk_ActaDireccaoCurso

            item.OrdemTrabalhos = varOrdemTrabalhos

            item.CreatedOn = varCreatedOn

            item.CreatedBy = varCreatedBy

            item.ModifiedOn = varModifiedOn

            item.ModifiedBy = varModifiedBy

            ' The constructor marked the instance as new; clearing IsNew makes Save update the row
            ' with this key instead of inserting a new one.
            item.IsNew = False

            If System.Web.HttpContext.Current IsNot Nothing Then
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        End Sub

#End Region

#End Region

#Region "Columns Struct"

        ''' <summary>
        ''' Positional access: index 0 matches the first column added in GetTableSchema, and indexes
        ''' 1 to 6 below follow the same order.
        ''' </summary>
        Public Shared ReadOnly Property Pk_ActaDireccaoCursoOrdemTrabalhosColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(0)
            End Get
        End Property

        Public Shared ReadOnly Property Fk_ActaDireccaoCursoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(1)
            End Get
        End Property

        Public Shared ReadOnly Property OrdemTrabalhosColumn() As TableSchema.TableColumn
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

#Region "Columns Struct"

        ''' <summary>
        ''' Holds the column-name strings used as keys for GetColumnValue and SetColumnValue; each
        ''' must match a ColumnName set in GetTableSchema.
        ''' </summary>
        Public Structure Columns

            Dim x As Integer

            Public Shared Pk_ActaDireccaoCursoOrdemTrabalhos As String = "PK_ActaDireccaoCursoOrdemTrabalhos"

            Public Shared Fk_ActaDireccaoCurso As String = "FK_ActaDireccaoCurso"

            Public Shared OrdemTrabalhos As String = "OrdemTrabalhos"

            Public Shared CreatedOn As String = "CreatedOn"

            Public Shared CreatedBy As String = "CreatedBy"

            Public Shared ModifiedOn As String = "ModifiedOn"

            Public Shared ModifiedBy As String = "ModifiedBy"

        End Structure

#End Region

    End Class

End Namespace
