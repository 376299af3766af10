' Maps one row of the M_EpocaRecuperacao table to a SubSonic ActiveRecord object. Every
' constructor first makes sure a shared table schema has been built and registered, then either
' starts a new record or loads an existing one by key or by column value. Typed properties read
' and write values through GetColumnValue and SetColumnValue, using the names in the nested
' Columns structure. Nullable columns have a paired HasValue property, because the plain property
' replaces null with a fixed default. The shared Insert and Update methods fill a fresh object
' from their arguments and save it under the current user's name, while the shared *Column
' properties return schema columns by position, so they depend on the order in which
' GetTableSchema adds columns.
Imports System.Data.Common
Imports System.Xml.Serialization
Imports SubSonic

Namespace DAL

''' <summary>
''' A class which represents the M_EpocaRecuperacao table in the TelsaTra Database.
''' </summary>
<Serializable()> _
Public Class EpocaRecuperacao
    Inherits ActiveRecord(Of EpocaRecuperacao)

#Region " Constructors "

    ''' <summary>
    ''' Creates a new, unsaved record. The schema must exist before SetDefaults runs, and MarkNew
    ''' flags the object so that its first Save inserts rather than updates.
    ''' </summary>
    Public Sub New()
        SetSQLProps()
        InitSetDefaults()
        MarkNew()
    End Sub

    ''' <summary>
    ''' Unlike the parameterless constructor, this one never calls SetDefaults. Database defaults
    ''' are applied through ForceDefaults only when useDatabaseDefaults is True, so passing False
    ''' applies no defaults at all before MarkNew.
    ''' </summary>
    Public Sub New(ByVal useDatabaseDefaults As Boolean)
        SetSQLProps()
        If useDatabaseDefaults Then
            ForceDefaults()
        End If
        MarkNew()
    End Sub

    ''' <summary>
    ''' This is the single place where the constructors call SetDefaults; the Boolean constructor
    ''' bypasses it.
    ''' </summary>
    Private Sub InitSetDefaults()
        SetDefaults()
    End Sub

    ''' <summary>
    ''' Loads the row whose primary key equals keyID. SetDefaults runs before LoadByKey, so the
    ''' loaded values are applied on top of the defaults. Unlike the two constructors above, this
    ''' one does not call MarkNew.
    ''' </summary>
    Public Sub New(ByVal keyID As Object)
        SetSQLProps()
        InitSetDefaults()
        LoadByKey(keyID)
    End Sub

    ''' <summary>
    ''' Same as the key constructor, but selects by any column, e.g. New
    ''' EpocaRecuperacao(Columns.NomeEpoca, someName). columnName should be one of the strings in
    ''' the Columns structure so that it matches the schema.
    ''' </summary>
    Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
        SetSQLProps()
        InitSetDefaults()
        LoadByParam(columnName, columnValue)
    End Sub

    ''' <summary>
    ''' Called at the start of every constructor and from Schema. The real work is in
    ''' GetTableSchema, which does nothing once IsSchemaInitialized is True, so repeated calls are
    ''' cheap.
    ''' </summary>
    Protected Shared Sub SetSQLProps()
        GetTableSchema()
    End Sub

#End Region

#Region " Schema and Query Accessor  "

    ''' <summary>
    ''' Builds the schema on first access. Because of this, shared members such as CreateQuery and
    ''' the *Column properties work even before any instance has been constructed.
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
    ''' Builds the table description once. It adds eleven columns in a fixed order, stores the table
    ''' in BaseSchema and registers it with the SubSonicProviderTelsaTra provider under the table
    ''' name. The IsSchemaInitialized guard keeps later calls from rebuilding and re-registering it.
    ''' </summary>
    Private Shared Sub GetTableSchema()
        If Not IsSchemaInitialized Then
            'Schema declaration
            Dim tbl As TableSchema.Table = New TableSchema.Table("M_EpocaRecuperacao", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
            ' The collection starts empty and each Add below appends to it. A column's index
            ' therefore equals its position in this method, and it must stay in step with the
            ' indexes used by the *Column properties further down.
            tbl.Columns = New TableSchema.TableColumnCollection()
            tbl.SchemaName = "dbo"
            'columns

            Dim colvarPkEpocaRecuperacao As TableSchema.TableColumn = New TableSchema.TableColumn(tbl)
            ' The key is declared AutoIncrement and not nullable. Insert accordingly takes no key
            ' argument and leaves its value to the database.
            colvarPkEpocaRecuperacao.ColumnName = "PK_EpocaRecuperacao"
            colvarPkEpocaRecuperacao.DataType = DbType.Int32
            ' Every non-string column here uses MaxLength 0; only the four AnsiString columns
            ' carry a length (50, 255, 50, 50).
            colvarPkEpocaRecuperacao.MaxLength = 0
            colvarPkEpocaRecuperacao.AutoIncrement = True
            colvarPkEpocaRecuperacao.IsNullable = False
            colvarPkEpocaRecuperacao.IsPrimaryKey = True
            colvarPkEpocaRecuperacao.IsForeignKey = False
            colvarPkEpocaRecuperacao.IsReadOnly = False

            tbl.Columns.Add(colvarPkEpocaRecuperacao)

            Dim colvarFkEscola As TableSchema.TableColumn = New TableSchema.TableColumn(tbl)
            colvarFkEscola.ColumnName = "FK_Escola"
            colvarFkEscola.DataType = DbType.Int32
            colvarFkEscola.MaxLength = 0
            colvarFkEscola.AutoIncrement = False
            colvarFkEscola.IsNullable = True
            colvarFkEscola.IsPrimaryKey = False
            ' FK_Escola is declared nullable with IsForeignKey False, so this schema describes no
            ' relation for it despite the name.
            colvarFkEscola.IsForeignKey = False
            colvarFkEscola.IsReadOnly = False

            tbl.Columns.Add(colvarFkEscola)

            Dim colvarAno As TableSchema.TableColumn = New TableSchema.TableColumn(tbl)
            colvarAno.ColumnName = "Ano"
            colvarAno.DataType = DbType.Int32
            colvarAno.MaxLength = 0
            colvarAno.AutoIncrement = False
            colvarAno.IsNullable = True
            colvarAno.IsPrimaryKey = False
            colvarAno.IsForeignKey = False
            colvarAno.IsReadOnly = False

            tbl.Columns.Add(colvarAno)

            Dim colvarAnoLectivo As TableSchema.TableColumn = New TableSchema.TableColumn(tbl)
            colvarAnoLectivo.ColumnName = "AnoLectivo"
            ' AnsiString with MaxLength 50 describes non-Unicode text of at most 50 characters.
            ' NomeEpoca below allows 255, and CreatedBy and ModifiedBy allow 50.
            colvarAnoLectivo.DataType = DbType.AnsiString
            colvarAnoLectivo.MaxLength = 50
            colvarAnoLectivo.AutoIncrement = False
            colvarAnoLectivo.IsNullable = True
            colvarAnoLectivo.IsPrimaryKey = False
            colvarAnoLectivo.IsForeignKey = False
            colvarAnoLectivo.IsReadOnly = False

            tbl.Columns.Add(colvarAnoLectivo)

            Dim colvarNomeEpoca As TableSchema.TableColumn = New TableSchema.TableColumn(tbl)
            colvarNomeEpoca.ColumnName = "NomeEpoca"
            colvarNomeEpoca.DataType = DbType.AnsiString
            colvarNomeEpoca.MaxLength = 255
            colvarNomeEpoca.AutoIncrement = False
            colvarNomeEpoca.IsNullable = True
            colvarNomeEpoca.IsPrimaryKey = False
            colvarNomeEpoca.IsForeignKey = False
            colvarNomeEpoca.IsReadOnly = False

            tbl.Columns.Add(colvarNomeEpoca)

            Dim colvarActivo As TableSchema.TableColumn = New TableSchema.TableColumn(tbl)
            colvarActivo.ColumnName = "Activo"
            ' Activo and Bloqueado are nullable Booleans, which gives them three states (True,
            ' False, null) in the table. Their properties expose only two of these, plus a
            ' HasValue flag.
            colvarActivo.DataType = DbType.Boolean
            colvarActivo.MaxLength = 0
            colvarActivo.AutoIncrement = False
            colvarActivo.IsNullable = True
            colvarActivo.IsPrimaryKey = False
            colvarActivo.IsForeignKey = False
            colvarActivo.IsReadOnly = False

            tbl.Columns.Add(colvarActivo)

            Dim colvarCreatedOn As TableSchema.TableColumn = New TableSchema.TableColumn(tbl)
            colvarCreatedOn.ColumnName = "CreatedOn"
            colvarCreatedOn.DataType = DbType.DateTime
            colvarCreatedOn.MaxLength = 0
            colvarCreatedOn.AutoIncrement = False
            colvarCreatedOn.IsNullable = True
            colvarCreatedOn.IsPrimaryKey = False
            colvarCreatedOn.IsForeignKey = False
            colvarCreatedOn.IsReadOnly = False

            tbl.Columns.Add(colvarCreatedOn)

            Dim colvarCreatedBy As TableSchema.TableColumn = New TableSchema.TableColumn(tbl)
            colvarCreatedBy.ColumnName = "CreatedBy"
            colvarCreatedBy.DataType = DbType.AnsiString
            colvarCreatedBy.MaxLength = 50
            colvarCreatedBy.AutoIncrement = False
            colvarCreatedBy.IsNullable = True
            colvarCreatedBy.IsPrimaryKey = False
            colvarCreatedBy.IsForeignKey = False
            colvarCreatedBy.IsReadOnly = False

            tbl.Columns.Add(colvarCreatedBy)

            Dim colvarModifiedOn As TableSchema.TableColumn = New TableSchema.TableColumn(tbl)
            colvarModifiedOn.ColumnName = "ModifiedOn"
            colvarModifiedOn.DataType = DbType.DateTime
            colvarModifiedOn.MaxLength = 0
            colvarModifiedOn.AutoIncrement = False
            colvarModifiedOn.IsNullable = True
            colvarModifiedOn.IsPrimaryKey = False
            colvarModifiedOn.IsForeignKey = False
            colvarModifiedOn.IsReadOnly = False

            tbl.Columns.Add(colvarModifiedOn)

            Dim colvarModifiedBy As TableSchema.TableColumn = New TableSchema.TableColumn(tbl)
            colvarModifiedBy.ColumnName = "ModifiedBy"
            colvarModifiedBy.DataType = DbType.AnsiString
            colvarModifiedBy.MaxLength = 50
            colvarModifiedBy.AutoIncrement = False
            colvarModifiedBy.IsNullable = True
            colvarModifiedBy.IsPrimaryKey = False
            colvarModifiedBy.IsForeignKey = False
            colvarModifiedBy.IsReadOnly = False

            tbl.Columns.Add(colvarModifiedBy)

            Dim colvarBloqueado As TableSchema.TableColumn = New TableSchema.TableColumn(tbl)
            colvarBloqueado.ColumnName = "Bloqueado"
            colvarBloqueado.DataType = DbType.Boolean
            colvarBloqueado.MaxLength = 0
            colvarBloqueado.AutoIncrement = False
            colvarBloqueado.IsNullable = True
            colvarBloqueado.IsPrimaryKey = False
            colvarBloqueado.IsForeignKey = False
            colvarBloqueado.IsReadOnly = False

            tbl.Columns.Add(colvarBloqueado)

            ' From here on, the Schema property returns this stored table without calling
            ' SetSQLProps again.
            BaseSchema = tbl
            ' add this schema to the provider
            ' so we can query it later
            DataService.Providers("SubSonicProviderTelsaTra").AddSchema("M_EpocaRecuperacao", tbl)
        End If
    End Sub

#End Region

#Region "Query Accessor"

    ''' <summary>
    ''' Returns a new SubSonic Query over this table. Going through Schema means the table is built
    ''' on demand if no constructor has built it yet.
    ''' </summary>
    Public Shared Function CreateQuery() As Query
        Return New Query(Schema)
    End Function

#End Region

#Region " Columns "

    ''' <summary>
    ''' Read with GetColumnValue(Of Integer) and no null handling, since the schema marks the key as
    ''' not nullable.
    ''' </summary>
    <XmlAttribute("Pk_EpocaRecuperacao")> _
    Public Property Pk_EpocaRecuperacao() As Integer
        Get
            Return GetColumnValue(Of Integer)(Columns.Pk_EpocaRecuperacao)
        End Get
        Set(ByVal value As Integer)
            SetColumnValue(Columns.Pk_EpocaRecuperacao, value)
        End Set
    End Property

    ''' <summary>
    ''' The column is nullable but the property is a plain Integer, so a null reads as 0. Callers
    ''' cannot tell a stored null from a real 0 without Fk_EscolaHasValue.
    ''' </summary>
    <XmlAttribute("Fk_Escola")> _
    Public Property Fk_Escola() As Integer
        Get
            Dim current As System.Nullable(Of Integer) = GetColumnValue(Of System.Nullable(Of Integer))(Columns.Fk_Escola)
            If Not current.HasValue Then
                Return 0
            Else
                Return current.Value
            End If
        End Get
        Set(ByVal value As Integer)
            SetColumnValue(Columns.Fk_Escola, value)
        End Set
    End Property

    ''' <summary>
    ''' Reports or changes whether FK_Escola is null. Setting it to False writes Nothing, which
    ''' stores a null. Setting it to True writes 0 only when the column is currently null and leaves
    ''' an existing value such as 7 unchanged. Example: start with null, set True, and Fk_Escola
    ''' then reads 0 while this property reads True.
    ''' </summary>
    <XmlIgnore()> _
    Public Property Fk_EscolaHasValue() As Boolean
        Get
            Dim current As System.Nullable(Of Integer) = GetColumnValue(Of System.Nullable(Of Integer))(Columns.Fk_Escola)
            If current.HasValue Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            Dim current As System.Nullable(Of Integer) = GetColumnValue(Of System.Nullable(Of Integer))(Columns.Fk_Escola)
            If Not value Then
                SetColumnValue(Columns.Fk_Escola, Nothing)
            ElseIf value And Not current.HasValue Then
                SetColumnValue(Columns.Fk_Escola, 0)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same null-to-0 mapping as Fk_Escola. Writing 0 stores a real 0, not a null.
    ''' </summary>
    <XmlAttribute("Ano")> _
    Public Property Ano() As Integer
        Get
            Dim current As System.Nullable(Of Integer) = GetColumnValue(Of System.Nullable(Of Integer))(Columns.Ano)
            If Not current.HasValue Then
                Return 0
            Else
                Return current.Value
            End If
        End Get
        Set(ByVal value As Integer)
            SetColumnValue(Columns.Ano, value)
        End Set
    End Property

    ''' <summary>
    ''' Same three cases as Fk_EscolaHasValue, applied to Ano.
    ''' </summary>
    <XmlIgnore()> _
    Public Property AnoHasValue() As Boolean
        Get
            Dim current As System.Nullable(Of Integer) = GetColumnValue(Of System.Nullable(Of Integer))(Columns.Ano)
            If current.HasValue Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            Dim current As System.Nullable(Of Integer) = GetColumnValue(Of System.Nullable(Of Integer))(Columns.Ano)
            If Not value Then
                SetColumnValue(Columns.Ano, Nothing)
            ElseIf value And Not current.HasValue Then
                SetColumnValue(Columns.Ano, 0)
            End If
        End Set
    End Property

    ''' <summary>
    ''' String columns need no HasValue companion, because a null is returned directly as Nothing
    ''' rather than replaced by a default.
    ''' </summary>
    <XmlAttribute("AnoLectivo")> _
    Public Property AnoLectivo() As String
        Get
            Return GetColumnValue(Of String)(Columns.AnoLectivo)
        End Get
        Set(ByVal value As String)
            SetColumnValue(Columns.AnoLectivo, value)
        End Set
    End Property

    <XmlAttribute("NomeEpoca")> _
    Public Property NomeEpoca() As String
        Get
            Return GetColumnValue(Of String)(Columns.NomeEpoca)
        End Get
        Set(ByVal value As String)
            SetColumnValue(Columns.NomeEpoca, value)
        End Set
    End Property

    ''' <summary>
    ''' A null Activo reads as False. Use ActivoHasValue to tell an unset flag from an explicit
    ''' False.
    ''' </summary>
    <XmlAttribute("Activo")> _
    Public Property Activo() As Boolean
        Get
            Dim current As System.Nullable(Of Boolean) = GetColumnValue(Of System.Nullable(Of Boolean))(Columns.Activo)
            If Not current.HasValue Then
                Return False
            Else
                Return current.Value
            End If
        End Get
        Set(ByVal value As Boolean)
            SetColumnValue(Columns.Activo, value)
        End Set
    End Property

    ''' <summary>
    ''' Setting True on a null column stores False, so the column becomes non-null but Activo still
    ''' reads False. Setting False stores a null.
    ''' </summary>
    <XmlIgnore()> _
    Public Property ActivoHasValue() As Boolean
        Get
            Dim current As System.Nullable(Of Boolean) = GetColumnValue(Of System.Nullable(Of Boolean))(Columns.Activo)
            If current.HasValue Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            Dim current As System.Nullable(Of Boolean) = GetColumnValue(Of System.Nullable(Of Boolean))(Columns.Activo)
            If Not value Then
                SetColumnValue(Columns.Activo, Nothing)
            ElseIf value And Not current.HasValue Then
                SetColumnValue(Columns.Activo, False)
            End If
        End Set
    End Property

    ''' <summary>
    ''' A null CreatedOn reads as 1 January 1900. That date is indistinguishable from a stored
    ''' 1900-01-01 unless CreatedOnHasValue is checked.
    ''' </summary>
    <XmlAttribute("CreatedOn")> _
    Public Property CreatedOn() As DateTime
        Get
            Dim current As System.Nullable(Of DateTime) = GetColumnValue(Of System.Nullable(Of DateTime))(Columns.CreatedOn)
            If Not current.HasValue Then
                Return New DateTime(1900, 1, 1)
            Else
                Return current.Value
            End If
        End Get
        Set(ByVal value As DateTime)
            SetColumnValue(Columns.CreatedOn, value)
        End Set
    End Property

    ''' <summary>
    ''' Setting True while the column is null stores 1900-01-01, the same date the getter
    ''' substitutes for null. An existing date is kept.
    ''' </summary>
    <XmlIgnore()> _
    Public Property CreatedOnHasValue() As Boolean
        Get
            Dim current As System.Nullable(Of DateTime) = GetColumnValue(Of System.Nullable(Of DateTime))(Columns.CreatedOn)
            If current.HasValue Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            Dim current As System.Nullable(Of DateTime) = GetColumnValue(Of System.Nullable(Of DateTime))(Columns.CreatedOn)
            If Not value Then
                SetColumnValue(Columns.CreatedOn, Nothing)
            ElseIf value And Not current.HasValue Then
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

    ''' <summary>
    ''' Same 1 January 1900 substitution for null as CreatedOn.
    ''' </summary>
    <XmlAttribute("ModifiedOn")> _
    Public Property ModifiedOn() As DateTime
        Get
            Dim current As System.Nullable(Of DateTime) = GetColumnValue(Of System.Nullable(Of DateTime))(Columns.ModifiedOn)
            If Not current.HasValue Then
                Return New DateTime(1900, 1, 1)
            Else
                Return current.Value
            End If
        End Get
        Set(ByVal value As DateTime)
            SetColumnValue(Columns.ModifiedOn, value)
        End Set
    End Property

    ''' <summary>
    ''' Same rules as CreatedOnHasValue: False stores a null, and True fills only a null with
    ''' 1900-01-01.
    ''' </summary>
    <XmlIgnore()> _
    Public Property ModifiedOnHasValue() As Boolean
        Get
            Dim current As System.Nullable(Of DateTime) = GetColumnValue(Of System.Nullable(Of DateTime))(Columns.ModifiedOn)
            If current.HasValue Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            Dim current As System.Nullable(Of DateTime) = GetColumnValue(Of System.Nullable(Of DateTime))(Columns.ModifiedOn)
            If Not value Then
                SetColumnValue(Columns.ModifiedOn, Nothing)
            ElseIf value And Not current.HasValue Then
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
    ''' A null Bloqueado reads as False, in the same way as Activo.
    ''' </summary>
    <XmlAttribute("Bloqueado")> _
    Public Property Bloqueado() As Boolean
        Get
            Dim current As System.Nullable(Of Boolean) = GetColumnValue(Of System.Nullable(Of Boolean))(Columns.Bloqueado)
            If Not current.HasValue Then
                Return False
            Else
                Return current.Value
            End If
        End Get
        Set(ByVal value As Boolean)
            SetColumnValue(Columns.Bloqueado, value)
        End Set
    End Property

    ''' <summary>
    ''' Setting True on a null column stores False, and setting False stores a null. An existing
    ''' True or False is left alone when True is assigned.
    ''' </summary>
    <XmlIgnore()> _
    Public Property BloqueadoHasValue() As Boolean
        Get
            Dim current As System.Nullable(Of Boolean) = GetColumnValue(Of System.Nullable(Of Boolean))(Columns.Bloqueado)
            If current.HasValue Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            Dim current As System.Nullable(Of Boolean) = GetColumnValue(Of System.Nullable(Of Boolean))(Columns.Bloqueado)
            If Not value Then
                SetColumnValue(Columns.Bloqueado, Nothing)
            ElseIf value And Not current.HasValue Then
                SetColumnValue(Columns.Bloqueado, False)
            End If
        End Set
    End Property

#End Region

#Region " Typed Columns "

    ''' <summary>
    ''' Builds a new record from the arguments and saves it. Every nullable column receives a plain
    ''' value, so this method cannot store nulls; e.g. varAno 0 is saved as 0, not null. The key is
    ''' not a parameter and is left to the database. The audit fields CreatedOn, CreatedBy,
    ''' ModifiedOn and ModifiedBy are written exactly as passed.
    ''' </summary>
    Public Shared Sub Insert(ByVal varFk_Escola As Integer, ByVal varAno As Integer, ByVal varAnoLectivo As String, ByVal varNomeEpoca As String, ByVal varActivo As Boolean, ByVal varCreatedOn As DateTime, ByVal varCreatedBy As String, ByVal varModifiedOn As DateTime, ByVal varModifiedBy As String, ByVal varBloqueado As Boolean)
        Dim item As New EpocaRecuperacao()

        item.Fk_Escola = varFk_Escola

        item.Ano = varAno

        item.AnoLectivo = varAnoLectivo

        item.NomeEpoca = varNomeEpoca

        item.Activo = varActivo

        item.CreatedOn = varCreatedOn

        item.CreatedBy = varCreatedBy

        item.ModifiedOn = varModifiedOn

        item.ModifiedBy = varModifiedBy

        item.Bloqueado = varBloqueado

        ' The user name passed to Save comes from the web request when one exists, and otherwise
        ' from the current thread's principal. This lets the method run outside an ASP.NET request
        ' as well.
        If Not System.Web.HttpContext.Current Is Nothing Then
            item.Save(System.Web.HttpContext.Current.User.Identity.Name)
        Else
            item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
        End If
    End Sub

    ''' <summary>
    ''' Writes the row with the given key without reading it first. The object is built fresh, so
    ''' every data column, including CreatedOn and CreatedBy, is overwritten by the arguments, and
    ''' none can be set to null through this method.
    ''' </summary>
    Public Shared Sub Update(ByVal varPk_EpocaRecuperacao As Integer, ByVal varFk_Escola As Integer, ByVal varAno As Integer, ByVal varAnoLectivo As String, ByVal varNomeEpoca As String, ByVal varActivo As Boolean, ByVal varCreatedOn As DateTime, ByVal varCreatedBy As String, ByVal varModifiedOn As DateTime, ByVal varModifiedBy As String, ByVal varBloqueado As Boolean)
        Dim item As New EpocaRecuperacao()

        item.Pk_EpocaRecuperacao = varPk_EpocaRecuperacao

        item.Fk_Escola = varFk_Escola

        item.Ano = varAno

        item.AnoLectivo = varAnoLectivo

        item.NomeEpoca = varNomeEpoca

        item.Activo = varActivo

        item.CreatedOn = varCreatedOn

        item.CreatedBy = varCreatedBy

        item.ModifiedOn = varModifiedOn

        item.ModifiedBy = varModifiedBy

        item.Bloqueado = varBloqueado

        ' The constructor marked the object as new. Clearing IsNew makes Save update the existing
        ' row identified by varPk_EpocaRecuperacao instead of inserting a new one.
        item.IsNew = False
        If Not System.Web.HttpContext.Current Is Nothing Then
            item.Save(System.Web.HttpContext.Current.User.Identity.Name)
        Else
            item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
        End If
    End Sub

    ''' <summary>
    ''' Positional lookup. Index 0 is the first column added in GetTableSchema, and reordering those
    ''' Adds would make each of these properties return the wrong column.
    ''' </summary>
    Public Shared ReadOnly Property Pk_EpocaRecuperacaoColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(0)
        End Get
    End Property

    Public Shared ReadOnly Property Fk_EscolaColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(1)
        End Get
    End Property

    Public Shared ReadOnly Property AnoColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(2)
        End Get
    End Property

    Public Shared ReadOnly Property AnoLectivoColumn() As TableSchema.TableColumn
        Get
            ' Index 3 is AnoLectivo, the fourth column added, after the key, FK_Escola and Ano.
            Return Schema.Columns(3)
        End Get
    End Property

    Public Shared ReadOnly Property NomeEpocaColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(4)
        End Get
    End Property

    Public Shared ReadOnly Property ActivoColumn() As TableSchema.TableColumn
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
            Return Schema.Columns(9)
        End Get
    End Property

    Public Shared ReadOnly Property BloqueadoColumn() As TableSchema.TableColumn
        Get
            ' Index 10 is Bloqueado, the last of the eleven columns. An index beyond 10 has no
            ' column.
            Return Schema.Columns(10)
        End Get
    End Property

#End Region

#Region "Columns Struct"
    ''' <summary>
    ''' Holds the database column names as shared strings, so the typed properties and callers of
    ''' LoadByParam use the same spellings as the schema.
    ''' </summary>
    Public Structure Columns

        ''' <summary>
        ''' A Visual Basic Structure must declare at least one instance member. x is not used
        ''' anywhere in this class.
        ''' </summary>
        Dim x As Integer

        ''' <summary>
        ''' The member name differs in case from the stored name PK_EpocaRecuperacao. The string
        ''' value, not the member name, is what is matched against the schema.
        ''' </summary>
        Public Shared Pk_EpocaRecuperacao As String = "PK_EpocaRecuperacao"
        Public Shared Fk_Escola As String = "FK_Escola"
        Public Shared Ano As String = "Ano"
        Public Shared AnoLectivo As String = "AnoLectivo"
        Public Shared NomeEpoca As String = "NomeEpoca"
        Public Shared Activo As String = "Activo"
        Public Shared CreatedOn As String = "CreatedOn"
        Public Shared CreatedBy As String = "CreatedBy"
        Public Shared ModifiedOn As String = "ModifiedOn"
        Public Shared ModifiedBy As String = "ModifiedBy"
        Public Shared Bloqueado As String = "Bloqueado"

    End Structure
#End Region
End Class
End Namespace
