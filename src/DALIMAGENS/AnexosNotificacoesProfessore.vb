' Maps one row of the AnexosNotificacoesProfessores table, reached through the
' SubSonicProviderImagens data provider, onto a SubSonic ActiveRecord object, and adds shared
' helpers to insert or update a whole row in one call. Each constructor first builds the shared
' table schema, then either applies defaults and marks the object new, or loads an existing row.
' Typed properties read and write column values through the base class by column name, using the
' names held in the Columns structure. The positional column accessors and the Columns names both
' depend on the order and spelling used when the schema is built, so the three must be changed
' together.
Option Strict Off
Option Explicit On

Imports System
Imports System.Xml.Serialization
Imports SubSonic

Namespace DALIMAGENS

    ''' <summary>
    ''' This is an ActiveRecord class which wraps the AnexosNotificacoesProfessores table.
    ''' </summary>
    <Serializable()> _
    Public Class AnexosNotificacoesProfessore
        Inherits ActiveRecord(Of AnexosNotificacoesProfessore)

        #Region ".ctors and Default Settings"

        ''' <summary>
        ''' Builds the schema, applies the in-code defaults from SetDefaults, and then marks the
        ''' record as new, so a later Save inserts a row.
        ''' </summary>
        Public Sub New()
            SetSQLProps()
            InitSetDefaults()
            MarkNew()
        End Sub

        ''' <summary>
        ''' Passing True replaces the in-code defaults with ForceDefaults. Passing False applies no
        ''' defaults at all, so every column starts unset until assigned.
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
        ''' Unlike the other constructors, this one does not call MarkNew, because the record is
        ''' filled from the row whose primary key equals keyID.
        ''' </summary>
        Public Sub New(ByVal keyID As Object)
            SetSQLProps()
            InitSetDefaults()
            LoadByKey(keyID)
        End Sub

        ''' <summary>
        ''' Loads the record by a single column match, such as Columns.NomeAnexo and a file name,
        ''' rather than by primary key.
        ''' </summary>
        Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
            SetSQLProps()
            InitSetDefaults()
            LoadByParam(columnName, columnValue)
        End Sub

        ''' <summary>
        ''' Every constructor calls this first, so the schema exists before any column value is
        ''' read, set or loaded.
        ''' </summary>
        Protected Shared Sub SetSQLProps()
            GetTableSchema()
        End Sub

        #End Region

        #Region "Schema and Query Accessor"
        ''' <summary>
        ''' Builds the schema on first access if it is still missing, so CreateQuery and the column
        ''' accessors work even before any instance has been constructed.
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
        ''' The IsSchemaInitialized guard makes this run at most once while the schema is
        ''' registered, so repeated construction reuses the same table definition.
        ''' </summary>
        Private Shared Sub GetTableSchema()
            If (Not IsSchemaInitialized) Then
                'Schema declaration
                Dim schema As TableSchema.Table = New TableSchema.Table("AnexosNotificacoesProfessores", TableType.Table, DataService.GetInstance("SubSonicProviderImagens"))
                ' Columns are added in the same order that the accessor properties index them,
                ' from 0 for the primary key to 7 for ModifiedBy. Inserting or reordering a column
                ' here shifts every accessor after it.
                schema.Columns = New TableSchema.TableColumnCollection()
                schema.SchemaName = "dbo"
                'columns

                Dim colvarPk_AnexosNotificacoesProfessores As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                ' The column name uses a capital PK, while the property uses Pk; the Columns
                ' structure holds the exact spelling that is passed to the base class.
                colvarPk_AnexosNotificacoesProfessores.ColumnName = "PK_AnexosNotificacoesProfessores"
                colvarPk_AnexosNotificacoesProfessores.DataType = DbType.Int32
                colvarPk_AnexosNotificacoesProfessores.MaxLength = 0
                ' Because the column is auto-incremented, the database supplies the key on insert.
                ' Insert leaves it unassigned, while Update must set it.
                colvarPk_AnexosNotificacoesProfessores.AutoIncrement = True
                colvarPk_AnexosNotificacoesProfessores.IsNullable = False
                colvarPk_AnexosNotificacoesProfessores.IsPrimaryKey = True
                colvarPk_AnexosNotificacoesProfessores.IsForeignKey = False
                colvarPk_AnexosNotificacoesProfessores.IsReadOnly = False

                schema.Columns.Add(colvarPk_AnexosNotificacoesProfessores)

                Dim colvarFk_NotificacaoProfessor As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarFk_NotificacaoProfessor.ColumnName = "FK_NotificacaoProfessor"
                colvarFk_NotificacaoProfessor.DataType = DbType.Int32
                colvarFk_NotificacaoProfessor.MaxLength = 0
                colvarFk_NotificacaoProfessor.AutoIncrement = False
                ' The column is nullable, but the integer property maps null to 0. Use
                ' Fk_NotificacaoProfessorHasValue to tell a stored 0 from a missing value.
                colvarFk_NotificacaoProfessor.IsNullable = True
                colvarFk_NotificacaoProfessor.IsPrimaryKey = False
                colvarFk_NotificacaoProfessor.IsForeignKey = False
                colvarFk_NotificacaoProfessor.IsReadOnly = False

                schema.Columns.Add(colvarFk_NotificacaoProfessor)

                Dim colvarNomeAnexo As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarNomeAnexo.ColumnName = "NomeAnexo"
                colvarNomeAnexo.DataType = DbType.AnsiString
                colvarNomeAnexo.MaxLength = 255
                colvarNomeAnexo.AutoIncrement = False
                colvarNomeAnexo.IsNullable = True
                colvarNomeAnexo.IsPrimaryKey = False
                colvarNomeAnexo.IsForeignKey = False
                colvarNomeAnexo.IsReadOnly = False

                schema.Columns.Add(colvarNomeAnexo)

                Dim colvarFicheiroAnexo As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarFicheiroAnexo.ColumnName = "FicheiroAnexo"
                colvarFicheiroAnexo.DataType = DbType.Binary
                ' 2147483647 is Int32.MaxValue, so the schema places no practical length limit on
                ' the attachment bytes.
                colvarFicheiroAnexo.MaxLength = 2147483647
                colvarFicheiroAnexo.AutoIncrement = False
                colvarFicheiroAnexo.IsNullable = True
                colvarFicheiroAnexo.IsPrimaryKey = False
                colvarFicheiroAnexo.IsForeignKey = False
                colvarFicheiroAnexo.IsReadOnly = False

                schema.Columns.Add(colvarFicheiroAnexo)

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

                ' Stores the schema in the shared base field before registering it, so the Schema
                ' property and later constructors see it as already built.
                BaseSchema = schema
                'add this schema to the provider
                'so we can query it later
                DataService.Providers("SubSonicProviderImagens").AddSchema("AnexosNotificacoesProfessores", schema)
            End If
        End Sub

        ''' <summary>
        ''' Returns a SubSonic query bound to this table's schema, building the schema first if
        ''' needed.
        ''' </summary>
        Public Shared Function CreateQuery() As Query
            Return New Query(Schema)
        End Function

        #End Region

        #Region "Props"

        <XmlAttribute("Pk_AnexosNotificacoesProfessores")> _
        Public Property Pk_AnexosNotificacoesProfessores() As Integer
            Get
                ' The key column is declared non-nullable, so it is read as a plain Integer with
                ' no null handling.
                Return GetColumnValue(Of Integer)(Columns.Pk_AnexosNotificacoesProfessores)
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Pk_AnexosNotificacoesProfessores, value)
            End Set
        End Property

        <XmlAttribute("Fk_NotificacaoProfessor")> _
        Public Property Fk_NotificacaoProfessor() As Integer
            Get
                ' Reads the column as a nullable integer, so a database null becomes 0 instead of
                ' failing the conversion to Integer.
                Dim result As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_NotificacaoProfessor)
                If Not result.HasValue Then
                    Return 0
                Else
                    Return result.Value
                End If
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Fk_NotificacaoProfessor, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property Fk_NotificacaoProfessorHasValue() As Boolean
            Get
                ' True only when the column holds a value, including a stored 0. This is the only
                ' way to tell that case from a null.
                Return Not GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_NotificacaoProfessor) Is Nothing
            End Get
            Set(ByVal value As Boolean)
                ' Setting False clears the column to null. Setting True fills in 0 only when the
                ' column is null, and leaves an existing value unchanged.
                Dim col As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_NotificacaoProfessor)
                If Not value Then
                    SetColumnValue(Columns.Fk_NotificacaoProfessor, Nothing)
                ElseIf value And Not col.HasValue Then
                    'the caller intends to use the default, so set the default
                    SetColumnValue(Columns.Fk_NotificacaoProfessor, 0)
                End If
            End Set
        End Property

        <XmlAttribute("NomeAnexo")> _
        Public Property NomeAnexo() As String
            Get
                Return GetColumnValue(Of String)(Columns.NomeAnexo)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.NomeAnexo, value)
            End Set
        End Property

        <XmlAttribute("FicheiroAnexo")> _
        Public Property FicheiroAnexo() As Byte()
            Get
                ' Returns whatever the base class holds for the column, which is Nothing when no
                ' attachment bytes are stored.
                Return GetColumnValue(Of Byte())(Columns.FicheiroAnexo)
            End Get
            Set(ByVal value As Byte())
                SetColumnValue(Columns.FicheiroAnexo, value)
            End Set
        End Property

        <XmlAttribute("CreatedOn")> _
        Public Property CreatedOn() As DateTime
            Get
                ' A null CreatedOn is returned as 1 January 1900, so callers cannot tell a real
                ' date of 1900-01-01 from a missing one without CreatedOnHasValue.
                Dim result = GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn)
                If result Is Nothing Then
                    Dim val As DateTime = New DateTime(1900, 1, 1)
                    Return val
                Else
                    Return result
                End If
            End Get
            Set(ByVal value As DateTime)
                SetColumnValue(Columns.CreatedOn, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property CreatedOnHasValue() As Boolean
            Get
                Return Not GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn) Is Nothing
            End Get
            Set(ByVal value As Boolean)
                ' It follows the same pattern as Fk_NotificacaoProfessorHasValue: False stores
                ' null, and True stores 1900-01-01 only when the column is null.
                Dim col As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn)
                If Not value Then
                    SetColumnValue(Columns.CreatedOn, Nothing)
                ElseIf value And Not col.HasValue Then
                    'the caller intends to use the default, so set the default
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
                ' Like CreatedOn, a null value is reported as 1 January 1900 instead of Nothing.
                Dim result = GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn)
                If result Is Nothing Then
                    Dim val As DateTime = New DateTime(1900, 1, 1)
                    Return val
                Else
                    Return result
                End If
            End Get
            Set(ByVal value As DateTime)
                SetColumnValue(Columns.ModifiedOn, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property ModifiedOnHasValue() As Boolean
            Get
                Return Not GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn) Is Nothing
            End Get
            Set(ByVal value As Boolean)
                ' False stores null, and True stores 1900-01-01 only when the column is currently
                ' null. An existing date is kept.
                Dim col As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn)
                If Not value Then
                    SetColumnValue(Columns.ModifiedOn, Nothing)
                ElseIf value And Not col.HasValue Then
                    'the caller intends to use the default, so set the default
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

        #Region "Insert with All Values"
        ''' <summary>
        ''' Inserts a record, can be used with the Object Data Source
        ''' </summary>
        Public Shared Sub Insert(ByVal varFk_NotificacaoProfessor As Integer, ByVal varNomeAnexo As String, ByVal varFicheiroAnexo As Byte(), ByVal varCreatedOn As DateTime, ByVal varCreatedBy As String, ByVal varModifiedOn As DateTime, ByVal varModifiedBy As String)
            ' A parameterless construction applies defaults and marks the item new, so the Save
            ' below inserts a row and the database assigns the key.
            Dim item As New AnexosNotificacoesProfessore()

            ' Every column is assigned from a non-nullable parameter, so this method always writes
            ' a value and never null. For example, passing 0 stores 0 rather than null.
            item.Fk_NotificacaoProfessor = varFk_NotificacaoProfessor

            item.NomeAnexo = varNomeAnexo

            item.FicheiroAnexo = varFicheiroAnexo

            item.CreatedOn = varCreatedOn

            item.CreatedBy = varCreatedBy

            item.ModifiedOn = varModifiedOn

            item.ModifiedBy = varModifiedBy

            ' The user name recorded by Save comes from the web request when one is active, and
            ' otherwise from the current thread's principal, so the method also works outside
            ' ASP.NET.
            If System.Web.HttpContext.Current IsNot Nothing Then
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        End Sub

        #End Region

        #Region "Update with All Values"
        ''' <summary>
        ''' Updates a record, can be used with the Object Data Source
        ''' </summary>
        Public Shared Sub Update(ByVal varPk_AnexosNotificacoesProfessores As Integer, ByVal varFk_NotificacaoProfessor As Integer, ByVal varNomeAnexo As String, ByVal varFicheiroAnexo As Byte(), ByVal varCreatedOn As DateTime, ByVal varCreatedBy As String, ByVal varModifiedOn As DateTime, ByVal varModifiedBy As String)
            ' No row is loaded first. The item is filled entirely from the arguments, so any
            ' column the caller omits or passes a placeholder for is overwritten with that value.
            Dim item As New AnexosNotificacoesProfessore()

            ' The primary key identifies which row the update targets, so it must be the key of an
            ' existing row.
            item.Pk_AnexosNotificacoesProfessores = varPk_AnexosNotificacoesProfessores

            item.Fk_NotificacaoProfessor = varFk_NotificacaoProfessor

            item.NomeAnexo = varNomeAnexo

            item.FicheiroAnexo = varFicheiroAnexo

            item.CreatedOn = varCreatedOn

            item.CreatedBy = varCreatedBy

            item.ModifiedOn = varModifiedOn

            item.ModifiedBy = varModifiedBy

            ' The parameterless constructor marked the item new. Clearing IsNew makes Save update
            ' the existing row instead of inserting a duplicate.
            item.IsNew = False
            If System.Web.HttpContext.Current IsNot Nothing Then
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        End Sub

        #End Region

        #Region "Shared Column Schema"

        Public Shared ReadOnly Property Pk_AnexosNotificacoesProfessoresColumn() As TableSchema.TableColumn
            Get
                ' The column is fetched by position, which holds only while the schema adds the
                ' primary key first.
                Return Schema.Columns(0)
            End Get
        End Property

        Public Shared ReadOnly Property Fk_NotificacaoProfessorColumn() As TableSchema.TableColumn
            Get
                ' Index 1 matches FK_NotificacaoProfessor being the second column added to the
                ' schema.
                Return Schema.Columns(1)
            End Get
        End Property

        Public Shared ReadOnly Property NomeAnexoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(2)
            End Get
        End Property

        Public Shared ReadOnly Property FicheiroAnexoColumn() As TableSchema.TableColumn
            Get
                ' Index 3 matches FicheiroAnexo being the fourth column added to the schema.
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
                ' Index 7 is the last column added, so appending new columns after ModifiedBy
                ' keeps every existing index valid.
                Return Schema.Columns(7)
            End Get
        End Property

        #End Region

        #Region "Columns Struct"
        Public Structure Columns

            ''' <summary>
            ''' A Visual Basic Structure must declare at least one instance member, so this field
            ''' lets the structure compile while the shared names carry the actual data.
            ''' </summary>
            Public x As Integer
            ''' <summary>
            ''' The property accessors pass these strings to the base class by name, so each must
            ''' match a ColumnName set in GetTableSchema exactly.
            ''' </summary>
            Public Shared Pk_AnexosNotificacoesProfessores As String = "PK_AnexosNotificacoesProfessores"
            Public Shared Fk_NotificacaoProfessor As String = "FK_NotificacaoProfessor"
            Public Shared NomeAnexo As String = "NomeAnexo"
            Public Shared FicheiroAnexo As String = "FicheiroAnexo"
            Public Shared CreatedOn As String = "CreatedOn"
            Public Shared CreatedBy As String = "CreatedBy"
            Public Shared ModifiedOn As String = "ModifiedOn"
            Public Shared ModifiedBy As String = "ModifiedBy"

        End Structure

        #End Region

    End Class
End Namespace
