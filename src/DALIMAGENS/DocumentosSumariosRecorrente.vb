' Maps rows of the dbo.DocumentosSumariosRecorrente table, reached through the
' "SubSonicProviderImagens" provider, onto a SubSonic ActiveRecord object. Every constructor first
' calls SetSQLProps, which builds the shared table schema once and registers it with the provider.
' After that, the constructor applies defaults, loads a row by key, or loads a row by a column
' value. Properties read and write column values by the names held in the Columns structure. The
' typed column accessors instead pick columns by position, so they rely on the order in which
' GetTableSchema adds the columns. The shared Insert and Update methods fill in a fresh instance
' and save it under the current user's name.
Option Explicit On
Imports System
Imports SubSonic
Imports System.Data
Imports System.Data.SqlClient
Imports System.Xml.Serialization

Namespace DALIMAGENS
    ''' <summary>
    ''' This is an ActiveRecord class which wraps the DocumentosSumariosRecorrente table.
    ''' </summary>
    <Serializable()> _
    Public Class DocumentosSumariosRecorrente
        Inherits ActiveRecord(Of DocumentosSumariosRecorrente)
#Region ".ctors and Default Settings"

        ''' <summary>
        ''' Builds an empty record with the default column values from SetDefaults and marks it as
        ''' new. Because it is marked new, a later Save is treated as an insert unless IsNew is
        ''' changed.
        ''' </summary>
        Public Sub New()
            SetSQLProps()
            InitSetDefaults()
            MarkNew()
        End Sub

        ''' <summary>
        ''' Applies defaults only when useDatabaseDefaults is True; when it is False no defaults are
        ''' applied at all, unlike the parameterless constructor. The record is marked new either
        ''' way.
        ''' </summary>
        Public Sub New(ByVal useDatabaseDefaults As Boolean)
            SetSQLProps()
            If useDatabaseDefaults Then
                ForceDefaults()
            End If
            MarkNew()
        End Sub

        ''' <summary>
        ''' Kept separate so that the constructors share one place where defaults are applied.
        ''' </summary>
        Private Sub InitSetDefaults()
            SetDefaults()
        End Sub

        ''' <summary>
        ''' Loads the row whose primary key equals keyID. SetSQLProps runs first so that the schema
        ''' exists before the load touches any column.
        ''' </summary>
        Public Sub New(ByVal keyID As Object)
            SetSQLProps()
            InitSetDefaults()
            LoadByKey(keyID)
        End Sub

        ''' <summary>
        ''' Loads the row where columnName equals columnValue. columnName should be one of the
        ''' strings in Columns, which match the schema's column names.
        ''' </summary>
        Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
            SetSQLProps()
            InitSetDefaults()
            LoadByParam(columnName, columnValue)
        End Sub

        ''' <summary>
        ''' Safe to call repeatedly: GetTableSchema does nothing once the schema is initialized.
        ''' </summary>
        Protected Shared Sub SetSQLProps()
            GetTableSchema()
        End Sub

#End Region

#Region "Schema and Query Accessor"

        ''' <summary>
        ''' Builds the schema on demand when it is accessed before any instance exists. This lets
        ''' shared members such as CreateQuery and the typed column accessors work without
        ''' constructing a record.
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
        ''' Runs its body only until the schema is initialized. The order of the Columns.Add calls
        ''' fixes the indexes 0 to 8 used by the typed column accessors, so adding or reordering
        ''' columns here must be mirrored there.
        ''' </summary>
        Private Shared Sub GetTableSchema()
            If Not IsSchemaInitialized Then
                'Schema declaration
                Dim tblSchema As TableSchema.Table = New TableSchema.Table("DocumentosSumariosRecorrente", TableType.Table, DataService.GetInstance("SubSonicProviderImagens"))
                tblSchema.Columns = New TableSchema.TableColumnCollection()
                tblSchema.SchemaName = "dbo"
                'columns

                Dim colvarPk_DocumentoSumarioProfissional As TableSchema.TableColumn = New TableSchema.TableColumn(tblSchema)
                colvarPk_DocumentoSumarioProfissional.ColumnName = "PK_DocumentoSumarioProfissional"
                colvarPk_DocumentoSumarioProfissional.DataType = DbType.Int32
                colvarPk_DocumentoSumarioProfissional.MaxLength = 0
                colvarPk_DocumentoSumarioProfissional.AutoIncrement = True
                colvarPk_DocumentoSumarioProfissional.IsNullable = False
                colvarPk_DocumentoSumarioProfissional.IsPrimaryKey = True
                colvarPk_DocumentoSumarioProfissional.IsForeignKey = False
                colvarPk_DocumentoSumarioProfissional.IsReadOnly = False

                tblSchema.Columns.Add(colvarPk_DocumentoSumarioProfissional)

                ' Nullable integer with no foreign key declared, so nothing enforces a link to a
                ' Sumario row at this level.
                Dim colvarFk_Sumario As TableSchema.TableColumn = New TableSchema.TableColumn(tblSchema)
                colvarFk_Sumario.ColumnName = "FK_Sumario"
                colvarFk_Sumario.DataType = DbType.Int32
                colvarFk_Sumario.MaxLength = 0
                colvarFk_Sumario.AutoIncrement = False
                colvarFk_Sumario.IsNullable = True
                colvarFk_Sumario.IsPrimaryKey = False
                colvarFk_Sumario.IsForeignKey = False
                colvarFk_Sumario.IsReadOnly = False

                tblSchema.Columns.Add(colvarFk_Sumario)

                ' AnsiString is non-Unicode text; MaxLength caps it at 255 characters, and
                ' Descricao below at 500.
                Dim colvarNomeFicheiro As TableSchema.TableColumn = New TableSchema.TableColumn(tblSchema)
                colvarNomeFicheiro.ColumnName = "NomeFicheiro"
                colvarNomeFicheiro.DataType = DbType.AnsiString
                colvarNomeFicheiro.MaxLength = 255
                colvarNomeFicheiro.AutoIncrement = False
                colvarNomeFicheiro.IsNullable = True
                colvarNomeFicheiro.IsPrimaryKey = False
                colvarNomeFicheiro.IsForeignKey = False
                colvarNomeFicheiro.IsReadOnly = False

                tblSchema.Columns.Add(colvarNomeFicheiro)

                Dim colvarDescricao As TableSchema.TableColumn = New TableSchema.TableColumn(tblSchema)
                colvarDescricao.ColumnName = "Descricao"
                colvarDescricao.DataType = DbType.AnsiString
                colvarDescricao.MaxLength = 500
                colvarDescricao.AutoIncrement = False
                colvarDescricao.IsNullable = True
                colvarDescricao.IsPrimaryKey = False
                colvarDescricao.IsForeignKey = False
                colvarDescricao.IsReadOnly = False

                tblSchema.Columns.Add(colvarDescricao)

                Dim colvarDocumento As TableSchema.TableColumn = New TableSchema.TableColumn(tblSchema)
                colvarDocumento.ColumnName = "Documento"
                colvarDocumento.DataType = DbType.Binary
                ' 2147483647 is Int32.MaxValue, which marks the binary column as having no
                ' practical size limit.
                colvarDocumento.MaxLength = 2147483647
                colvarDocumento.AutoIncrement = False
                colvarDocumento.IsNullable = True
                colvarDocumento.IsPrimaryKey = False
                colvarDocumento.IsForeignKey = False
                colvarDocumento.IsReadOnly = False

                tblSchema.Columns.Add(colvarDocumento)

                Dim colvarCreatedOn As TableSchema.TableColumn = New TableSchema.TableColumn(tblSchema)
                colvarCreatedOn.ColumnName = "CreatedOn"
                colvarCreatedOn.DataType = DbType.DateTime
                colvarCreatedOn.MaxLength = 0
                colvarCreatedOn.AutoIncrement = False
                colvarCreatedOn.IsNullable = True
                colvarCreatedOn.IsPrimaryKey = False
                colvarCreatedOn.IsForeignKey = False
                colvarCreatedOn.IsReadOnly = False

                tblSchema.Columns.Add(colvarCreatedOn)

                Dim colvarCreatedBy As TableSchema.TableColumn = New TableSchema.TableColumn(tblSchema)
                colvarCreatedBy.ColumnName = "CreatedBy"
                colvarCreatedBy.DataType = DbType.AnsiString
                colvarCreatedBy.MaxLength = 50
                colvarCreatedBy.AutoIncrement = False
                colvarCreatedBy.IsNullable = True
                colvarCreatedBy.IsPrimaryKey = False
                colvarCreatedBy.IsForeignKey = False
                colvarCreatedBy.IsReadOnly = False

                tblSchema.Columns.Add(colvarCreatedBy)

                Dim colvarModifiedOn As TableSchema.TableColumn = New TableSchema.TableColumn(tblSchema)
                colvarModifiedOn.ColumnName = "ModifiedOn"
                colvarModifiedOn.DataType = DbType.DateTime
                colvarModifiedOn.MaxLength = 0
                colvarModifiedOn.AutoIncrement = False
                colvarModifiedOn.IsNullable = True
                colvarModifiedOn.IsPrimaryKey = False
                colvarModifiedOn.IsForeignKey = False
                colvarModifiedOn.IsReadOnly = False

                tblSchema.Columns.Add(colvarModifiedOn)

                Dim colvarModifiedBy As TableSchema.TableColumn = New TableSchema.TableColumn(tblSchema)
                colvarModifiedBy.ColumnName = "ModifiedBy"
                colvarModifiedBy.DataType = DbType.AnsiString
                colvarModifiedBy.MaxLength = 50
                colvarModifiedBy.AutoIncrement = False
                colvarModifiedBy.IsNullable = True
                colvarModifiedBy.IsPrimaryKey = False
                colvarModifiedBy.IsForeignKey = False
                colvarModifiedBy.IsReadOnly = False

                tblSchema.Columns.Add(colvarModifiedBy)

                ' BaseSchema is assigned before the schema is registered, so Schema returns this
                ' table from here on.
                BaseSchema = tblSchema
                'add this schema to the provider
                'so we can query it later
                DataService.Providers("SubSonicProviderImagens").AddSchema("DocumentosSumariosRecorrente", tblSchema)
            End If
        End Sub

#End Region

#Region "Query Accessor"

        ''' <summary>
        ''' Uses Schema rather than BaseSchema, so calling this first also triggers the schema
        ''' build.
        ''' </summary>
        Public Shared Function CreateQuery() As Query
            Return New Query(Schema)
        End Function

#End Region

#Region "Props"

        <XmlAttribute("Pk_DocumentoSumarioProfissional")> _
        Public Property Pk_DocumentoSumarioProfissional() As Integer
            Get
                ' Non-nullable Integer, matching the identity column that is declared not
                ' nullable.
                Return GetColumnValue(Of Integer)(Columns.Pk_DocumentoSumarioProfissional)
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Pk_DocumentoSumarioProfissional, value)
            End Set
        End Property

        <XmlAttribute("Fk_Sumario")> _
        Public Property Fk_Sumario() As Integer
            Get
                ' A database NULL comes back as 0, so 0 cannot be told apart from a missing value
                ' here; check Fk_SumarioHasValue instead. The column value is read twice, once to
                ' test and once to return.
                If GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Sumario) Is Nothing Then
                    Return 0
                Else
                    Return GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Sumario)
                End If
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Fk_Sumario, value)
            End Set
        End Property

        ''' <summary>
        ''' Reports whether FK_Sumario is non-null. Setting it to False writes NULL. Setting it to
        ''' True writes 0 only when the column is currently NULL, and leaves an existing value
        ''' untouched.
        ''' </summary>
        <XmlIgnore()> _
        Public Property Fk_SumarioHasValue() As Boolean
            Get
                If GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Sumario) IsNot Nothing Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(ByVal value As Boolean)
                Dim val As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Sumario)
                If Not value Then
                    SetColumnValue(Columns.Fk_Sumario, Nothing)
                ElseIf value And (val Is Nothing) Then
                    SetColumnValue(Columns.Fk_Sumario, 0)
                End If
            End Set
        End Property

        <XmlAttribute("NomeFicheiro")> _
        Public Property NomeFicheiro() As String
            Get
                Return GetColumnValue(Of String)(Columns.NomeFicheiro)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.NomeFicheiro, value)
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

        <XmlAttribute("Documento")> _
        Public Property Documento() As Byte()
            Get
                ' Returns the raw bytes as stored, or Nothing when the column is NULL.
                Return GetColumnValue(Of Byte())(Columns.Documento)
            End Get
            Set(ByVal value As Byte())
                SetColumnValue(Columns.Documento, value)
            End Set
        End Property

        <XmlAttribute("CreatedOn")> _
        Public Property CreatedOn() As DateTime
            Get
                ' A NULL CreatedOn is reported as 1900-01-01 rather than an error; use
                ' CreatedOnHasValue to tell a real date from this placeholder.
                If GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn) Is Nothing Then
                    Return New DateTime(1900, 1, 1)
                Else
                    Return GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn)
                End If
            End Get
            Set(ByVal value As DateTime)
                ' Always stores a concrete date, so once this setter runs the column is never
                ' NULL; only CreatedOnHasValue = False can clear it.
                SetColumnValue(Columns.CreatedOn, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property CreatedOnHasValue() As Boolean
            Get
                If GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn) IsNot Nothing Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(ByVal value As Boolean)
                Dim val As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn)
                If Not value Then
                    SetColumnValue(Columns.CreatedOn, Nothing)
                ElseIf value And (val Is Nothing) Then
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
                ' Same NULL handling as CreatedOn: a NULL reads as 1900-01-01.
                If GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn) Is Nothing Then
                    Return New DateTime(1900, 1, 1)
                Else
                    Return GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn)
                End If
            End Get
            Set(ByVal value As DateTime)
                SetColumnValue(Columns.ModifiedOn, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property ModifiedOnHasValue() As Boolean
            Get
                If GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn) IsNot Nothing Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(ByVal value As Boolean)
                Dim val As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn)
                If Not value Then
                    SetColumnValue(Columns.ModifiedOn, Nothing)
                ElseIf value And (val Is Nothing) Then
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


#Region "Typed Columns"

        ''' <summary>
        ''' Positional lookup: index 0 is valid only because PK_DocumentoSumarioProfissional is
        ''' added first in GetTableSchema. The other accessors below depend on the same order.
        ''' </summary>
        Public Shared ReadOnly Property Pk_DocumentoSumarioProfissionalColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(0)
            End Get
        End Property

        Public Shared ReadOnly Property Fk_SumarioColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(1)
            End Get
        End Property

        Public Shared ReadOnly Property NomeFicheiroColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(2)
            End Get
        End Property

        Public Shared ReadOnly Property DescricaoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(3)
            End Get
        End Property

        Public Shared ReadOnly Property DocumentoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(4)
            End Get
        End Property

        Public Shared ReadOnly Property CreatedOnColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(5)
            End Get
        End Property

        Public Shared ReadOnly Property CreatedByColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(6)
            End Get
        End Property

        Public Shared ReadOnly Property ModifiedOnColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(7)
            End Get
        End Property

        Public Shared ReadOnly Property ModifiedByColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(8)
            End Get
        End Property

#End Region

        'no foreign key tables defined (0)

        Public Structure Columns

            Dim x As Integer
            ''' <summary>
            ''' Each value equals the ColumnName given in GetTableSchema, including the upper-case
            ''' "PK_" and "FK_" prefixes that the property names do not share. GetColumnValue and
            ''' SetColumnValue use these strings as keys.
            ''' </summary>
            Public Shared Pk_DocumentoSumarioProfissional As String = "PK_DocumentoSumarioProfissional"
            Public Shared Fk_Sumario As String = "FK_Sumario"
            Public Shared NomeFicheiro As String = "NomeFicheiro"
            Public Shared Descricao As String = "Descricao"
            Public Shared Documento As String = "Documento"
            Public Shared CreatedOn As String = "CreatedOn"
            Public Shared CreatedBy As String = "CreatedBy"
            Public Shared ModifiedOn As String = "ModifiedOn"
            Public Shared ModifiedBy As String = "ModifiedBy"

        End Structure

#Region "Update PK Collections"

#End Region

#Region "Deep Save"

#End Region

#Region "CRUD"

        ''' <summary>
        ''' Creates a new record from the given values and saves it as an insert. The primary key is
        ''' left to the database. Fk_Sumario and both dates are plain values, so they are stored as
        ''' given and never as NULL.
        ''' </summary>
        Public Shared Sub Insert(ByVal varFk_Sumario As Integer, ByVal varNomeFicheiro As String, ByVal varDescricao As String, ByVal varDocumento As Byte(), ByVal varCreatedOn As DateTime, ByVal varCreatedBy As String, ByVal varModifiedOn As DateTime, ByVal varModifiedBy As String)
            Dim item As New DocumentosSumariosRecorrente()

            item.Fk_Sumario = varFk_Sumario

            item.NomeFicheiro = varNomeFicheiro

            item.Descricao = varDescricao

            item.Documento = varDocumento

            item.CreatedOn = varCreatedOn

            item.CreatedBy = varCreatedBy

            item.ModifiedOn = varModifiedOn

            item.ModifiedBy = varModifiedBy

            ' HttpContext.Current is set only while handling an ASP.NET request; outside one, the
            ' name comes from the thread's principal instead.
            If System.Web.HttpContext.Current IsNot Nothing Then
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        End Sub


        ''' <summary>
        ''' Saves without loading the existing row first, so every listed column is overwritten with
        ''' the supplied values. The row is matched by varPk_DocumentoSumarioProfissional.
        ''' </summary>
        Public Shared Sub Update(ByVal varPk_DocumentoSumarioProfissional As Integer, ByVal varFk_Sumario As Integer, ByVal varNomeFicheiro As String, ByVal varDescricao As String, ByVal varDocumento As Byte(), ByVal varCreatedOn As DateTime, ByVal varCreatedBy As String, ByVal varModifiedOn As DateTime, ByVal varModifiedBy As String)
            Dim item As New DocumentosSumariosRecorrente()

            item.Pk_DocumentoSumarioProfissional = varPk_DocumentoSumarioProfissional

            item.Fk_Sumario = varFk_Sumario

            item.NomeFicheiro = varNomeFicheiro

            item.Descricao = varDescricao

            item.Documento = varDocumento

            item.CreatedOn = varCreatedOn

            item.CreatedBy = varCreatedBy

            item.ModifiedOn = varModifiedOn

            item.ModifiedBy = varModifiedBy

            ' The constructor called MarkNew, so without this line Save would try to insert a new
            ' row instead of updating the existing one.
            item.IsNew = False

            If System.Web.HttpContext.Current IsNot Nothing Then
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        End Sub

#End Region

    End Class

End Namespace
