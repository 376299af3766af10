' Maps rows of the C_Disciplina table to objects through SubSonic's ActiveRecord base: a shared
' table schema describing twelve columns is built once, stored in BaseSchema and registered with
' the "SubSonicProviderTelsaTra" provider. Each instance reads and writes its fields through
' GetColumnValue and SetColumnValue, keyed by the column-name strings in the Columns structure.
' Every constructor calls SetSQLProps first, so the schema exists before defaults are applied or a
' row is loaded. Nullable columns are exposed as plain values with fallback readings, paired with
' HasValue properties that detect or set the underlying null. The shared Insert and Update methods
' fill a fresh instance from their arguments and save it under the current user's name.
Imports System
Imports System.Data
Imports System.Xml.Serialization
Imports SubSonic
Imports SubSonic.Schema
Imports SubSonic.DataService
Imports SubSonic.SqlGeneration.Schema

Namespace DAL
''' <summary>
''' This is an ActiveRecord class which wraps the C_Disciplina table.
''' </summary>
<Serializable()> _
Public Class Disciplina
    Inherits ActiveRecord(Of Disciplina)

    ''' <summary>
    ''' Builds an empty record: the schema is ensured first, then defaults are applied, then the
    ''' record is marked new so that a later Save inserts a row instead of updating one.
    ''' </summary>
    Public Sub New()
        SetSQLProps()
        InitSetDefaults()
        MarkNew()
    End Sub

    ''' <summary>
    ''' Passing True applies ForceDefaults. Passing False applies no defaults at all, unlike the
    ''' parameterless constructor, which always runs SetDefaults. Either way the record is marked
    ''' new.
    ''' </summary>
    Public Sub New(ByVal useDatabaseDefaults As Boolean)
        SetSQLProps()
        If useDatabaseDefaults Then
            ForceDefaults()
        End If
        MarkNew()
    End Sub

    ''' <summary>
    ''' Thin wrapper so that the constructors share one call site for SetDefaults.
    ''' </summary>
    Private Sub InitSetDefaults()
        SetDefaults()
    End Sub

    ''' <summary>
    ''' Loads an existing row by primary key. The record is not marked new here, so its state after
    ''' loading comes from LoadByKey. Defaults are set before the load, so loaded values overwrite
    ''' them.
    ''' </summary>
    Public Sub New(ByVal keyID As Object)
        SetSQLProps()
        InitSetDefaults()
        LoadByKey(keyID)
    End Sub

    ''' <summary>
    ''' Loads the row matching one column value. The columnName argument is expected to be a
    ''' database column name such as those held in the Columns structure, for example Columns.Sigla.
    ''' </summary>
    Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
        SetSQLProps()
        InitSetDefaults()
        LoadByParam(columnName, columnValue)
    End Sub

    ''' <summary>
    ''' Delegates to GetTableSchema, whose IsSchemaInitialized guard makes the call cheap after the
    ''' first construction. Every constructor depends on it running before any column access.
    ''' </summary>
    Protected Shared Sub SetSQLProps()
        GetTableSchema()
    End Sub

    ''' <summary>
    ''' Lazily builds the schema if no instance has been constructed yet, so shared members such as
    ''' CreateQuery and the *Column properties work before any object exists.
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
    ''' Runs its body only while IsSchemaInitialized is false. The order in which columns are added
    ''' below fixes their positions 0 to 11, and the shared *Column properties read them back by
    ''' those indexes, so reordering these blocks silently changes what those properties return.
    ''' </summary>
    Private Shared Sub GetTableSchema()
        If Not IsSchemaInitialized Then
            ' The provider name here must match the one used when registering the schema at the
            ' end of this method, or the table would be described under one provider and
            ' registered under another.
            Dim tbl As New TableSchema.Table("C_Disciplina", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
            tbl.Columns = New TableSchema.TableColumnCollection()
            tbl.SchemaName = "dbo"

            Dim colvarPk_Disciplina As New TableSchema.TableColumn(tbl)
            colvarPk_Disciplina.ColumnName = "PK_Disciplina"
            colvarPk_Disciplina.DataType = DbType.Int32
            colvarPk_Disciplina.MaxLength = 0
            ' The key is generated by the database, so Insert never assigns it, while Update must
            ' supply it to identify the row.
            colvarPk_Disciplina.AutoIncrement = True
            colvarPk_Disciplina.IsNullable = False
            colvarPk_Disciplina.IsPrimaryKey = True
            colvarPk_Disciplina.IsForeignKey = False
            colvarPk_Disciplina.IsReadOnly = False
            tbl.Columns.Add(colvarPk_Disciplina)

            Dim colvarNomeExtenso As New TableSchema.TableColumn(tbl)
            colvarNomeExtenso.ColumnName = "NomeExtenso"
            colvarNomeExtenso.DataType = DbType.AnsiString
            colvarNomeExtenso.MaxLength = 255
            colvarNomeExtenso.AutoIncrement = False
            ' NomeExtenso is the only column other than the key declared non-nullable. Insert and
            ' Update pass its argument through unchanged, so a Nothing value is not replaced by
            ' anything here.
            colvarNomeExtenso.IsNullable = False
            colvarNomeExtenso.IsPrimaryKey = False
            colvarNomeExtenso.IsForeignKey = False
            colvarNomeExtenso.IsReadOnly = False
            tbl.Columns.Add(colvarNomeExtenso)

            Dim colvarNomeReduzido As New TableSchema.TableColumn(tbl)
            colvarNomeReduzido.ColumnName = "NomeReduzido"
            colvarNomeReduzido.DataType = DbType.AnsiString
            colvarNomeReduzido.MaxLength = 50
            colvarNomeReduzido.AutoIncrement = False
            colvarNomeReduzido.IsNullable = True
            colvarNomeReduzido.IsPrimaryKey = False
            colvarNomeReduzido.IsForeignKey = False
            colvarNomeReduzido.IsReadOnly = False
            tbl.Columns.Add(colvarNomeReduzido)

            Dim colvarSigla As New TableSchema.TableColumn(tbl)
            colvarSigla.ColumnName = "Sigla"
            colvarSigla.DataType = DbType.AnsiString
            colvarSigla.MaxLength = 50
            colvarSigla.AutoIncrement = False
            colvarSigla.IsNullable = True
            colvarSigla.IsPrimaryKey = False
            colvarSigla.IsForeignKey = False
            colvarSigla.IsReadOnly = False
            tbl.Columns.Add(colvarSigla)

            Dim colvarFk_Escola As New TableSchema.TableColumn(tbl)
            colvarFk_Escola.ColumnName = "FK_Escola"
            colvarFk_Escola.DataType = DbType.Int32
            colvarFk_Escola.MaxLength = 0
            colvarFk_Escola.AutoIncrement = False
            colvarFk_Escola.IsNullable = True
            colvarFk_Escola.IsPrimaryKey = False
            colvarFk_Escola.IsForeignKey = False
            colvarFk_Escola.IsReadOnly = False
            tbl.Columns.Add(colvarFk_Escola)

            Dim colvarCreatedOn As New TableSchema.TableColumn(tbl)
            colvarCreatedOn.ColumnName = "CreatedOn"
            colvarCreatedOn.DataType = DbType.DateTime
            colvarCreatedOn.MaxLength = 0
            colvarCreatedOn.AutoIncrement = False
            colvarCreatedOn.IsNullable = True
            colvarCreatedOn.IsPrimaryKey = False
            colvarCreatedOn.IsForeignKey = False
            colvarCreatedOn.IsReadOnly = False
            ' CreatedOn and ModifiedOn are the only columns given a default expression, the SQL
            ' Server getdate() call, as their database default.
            colvarCreatedOn.DefaultSetting = "(getdate())"
            tbl.Columns.Add(colvarCreatedOn)

            Dim colvarCreatedBy As New TableSchema.TableColumn(tbl)
            colvarCreatedBy.ColumnName = "CreatedBy"
            colvarCreatedBy.DataType = DbType.AnsiString
            colvarCreatedBy.MaxLength = 50
            colvarCreatedBy.AutoIncrement = False
            colvarCreatedBy.IsNullable = True
            colvarCreatedBy.IsPrimaryKey = False
            colvarCreatedBy.IsForeignKey = False
            colvarCreatedBy.IsReadOnly = False
            tbl.Columns.Add(colvarCreatedBy)

            Dim colvarModifiedOn As New TableSchema.TableColumn(tbl)
            colvarModifiedOn.ColumnName = "ModifiedOn"
            colvarModifiedOn.DataType = DbType.DateTime
            colvarModifiedOn.MaxLength = 0
            colvarModifiedOn.AutoIncrement = False
            colvarModifiedOn.IsNullable = True
            colvarModifiedOn.IsPrimaryKey = False
            colvarModifiedOn.IsForeignKey = False
            colvarModifiedOn.IsReadOnly = False
            colvarModifiedOn.DefaultSetting = "(getdate())"
            tbl.Columns.Add(colvarModifiedOn)

            Dim colvarModifiedBy As New TableSchema.TableColumn(tbl)
            colvarModifiedBy.ColumnName = "ModifiedBy"
            colvarModifiedBy.DataType = DbType.AnsiString
            colvarModifiedBy.MaxLength = 50
            colvarModifiedBy.AutoIncrement = False
            colvarModifiedBy.IsNullable = True
            colvarModifiedBy.IsPrimaryKey = False
            colvarModifiedBy.IsForeignKey = False
            colvarModifiedBy.IsReadOnly = False
            tbl.Columns.Add(colvarModifiedBy)

            Dim colvarCod_Misi As New TableSchema.TableColumn(tbl)
            colvarCod_Misi.ColumnName = "Cod_MISI"
            colvarCod_Misi.DataType = DbType.Int32
            colvarCod_Misi.MaxLength = 0
            colvarCod_Misi.AutoIncrement = False
            colvarCod_Misi.IsNullable = True
            colvarCod_Misi.IsPrimaryKey = False
            colvarCod_Misi.IsForeignKey = False
            colvarCod_Misi.IsReadOnly = False
            tbl.Columns.Add(colvarCod_Misi)

            Dim colvarPodeMexerCodMISI As New TableSchema.TableColumn(tbl)
            colvarPodeMexerCodMISI.ColumnName = "PodeMexerCodMISI"
            colvarPodeMexerCodMISI.DataType = DbType.Boolean
            colvarPodeMexerCodMISI.MaxLength = 0
            colvarPodeMexerCodMISI.AutoIncrement = False
            colvarPodeMexerCodMISI.IsNullable = True
            colvarPodeMexerCodMISI.IsPrimaryKey = False
            colvarPodeMexerCodMISI.IsForeignKey = False
            colvarPodeMexerCodMISI.IsReadOnly = False
            tbl.Columns.Add(colvarPodeMexerCodMISI)

            Dim colvarParametroDisciplinaMISI As New TableSchema.TableColumn(tbl)
            colvarParametroDisciplinaMISI.ColumnName = "ParametroDisciplinaMISI"
            colvarParametroDisciplinaMISI.DataType = DbType.AnsiString
            colvarParametroDisciplinaMISI.MaxLength = 255
            colvarParametroDisciplinaMISI.AutoIncrement = False
            colvarParametroDisciplinaMISI.IsNullable = True
            colvarParametroDisciplinaMISI.IsPrimaryKey = False
            colvarParametroDisciplinaMISI.IsForeignKey = False
            colvarParametroDisciplinaMISI.IsReadOnly = False
            tbl.Columns.Add(colvarParametroDisciplinaMISI)

            ' The schema is published to BaseSchema and then registered with the provider under
            ' the table name, so lookups of "C_Disciplina" through that provider resolve to this
            ' same column list.
            BaseSchema = tbl
            DataService.Providers("SubSonicProviderTelsaTra").AddSchema("C_Disciplina", tbl)
        End If
    End Sub

    ''' <summary>
    ''' Reading Schema here triggers the lazy schema build, so a query can be created without
    ''' constructing a Disciplina first.
    ''' </summary>
    Public Shared Function CreateQuery() As Query
        Return New Query(Schema)
    End Function

    ''' <summary>
    ''' Serialized as an XML attribute. Like every accessor below, it reads and writes by the string
    ''' name held in Columns instead of a backing field.
    ''' </summary>
    <XmlAttribute("Pk_Disciplina")> _
    Public Property Pk_Disciplina() As Integer
        Get
            Return GetColumnValue(Of Integer)(Columns.Pk_Disciplina)
        End Get
        Set(ByVal value As Integer)
            SetColumnValue(Columns.Pk_Disciplina, value)
        End Set
    End Property

    <XmlAttribute("NomeExtenso")> _
    Public Property NomeExtenso() As String
        Get
            Return GetColumnValue(Of String)(Columns.NomeExtenso)
        End Get
        Set(ByVal value As String)
            SetColumnValue(Columns.NomeExtenso, value)
        End Set
    End Property

    <XmlAttribute("NomeReduzido")> _
    Public Property NomeReduzido() As String
        Get
            Return GetColumnValue(Of String)(Columns.NomeReduzido)
        End Get
        Set(ByVal value As String)
            SetColumnValue(Columns.NomeReduzido, value)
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

    ''' <summary>
    ''' A null FK_Escola reads as 0, so 0 cannot be told apart from a missing value here. Check
    ''' Fk_EscolaHasValue instead. The setter always stores a non-null integer.
    ''' </summary>
    <XmlAttribute("Fk_Escola")> _
    Public Property Fk_Escola() As Integer
        Get
            Dim prop As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Escola)
            If Not prop.HasValue Then
                Return 0
            Else
                Return prop.Value
            End If
        End Get
        Set(ByVal value As Integer)
            SetColumnValue(Columns.Fk_Escola, value)
        End Set
    End Property

    ''' <summary>
    ''' Setting False writes Nothing, which makes the column null. Setting True writes 0 only when
    ''' the column is currently null, and leaves an existing value untouched. Example: null, then
    ''' HasValue = True, stores 0, so Fk_Escola reads 0 and HasValue reads True. Excluded from XML
    ''' serialization.
    ''' </summary>
    <XmlIgnore()> _
    Public Property Fk_EscolaHasValue() As Boolean
        Get
            If GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Escola).HasValue Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            Dim prop As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Escola)
            If Not value Then
                SetColumnValue(Columns.Fk_Escola, Nothing)
            ElseIf value And Not prop.HasValue Then
                SetColumnValue(Columns.Fk_Escola, 0)
            End If
        End Set
    End Property

    ''' <summary>
    ''' A null CreatedOn reads as 1 January 1900. That date is the only marker of a missing value,
    ''' which CreatedOnHasValue reports directly.
    ''' </summary>
    <XmlAttribute("CreatedOn")> _
    Public Property CreatedOn() As DateTime
        Get
            Dim prop As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn)
            If Not prop.HasValue Then
                Return New DateTime(1900, 1, 1)
            Else
                Return prop.Value
            End If
        End Get
        Set(ByVal value As DateTime)
            SetColumnValue(Columns.CreatedOn, value)
        End Set
    End Property

    ''' <summary>
    ''' Same pattern as Fk_EscolaHasValue: False nulls the column, and True on a null column stores
    ''' 1 January 1900, which is also what the getter returns for null. As a result, CreatedOn reads
    ''' the same before and after; only HasValue changes.
    ''' </summary>
    <XmlIgnore()> _
    Public Property CreatedOnHasValue() As Boolean
        Get
            If GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn).HasValue Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            Dim prop As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn)
            If Not value Then
                SetColumnValue(Columns.CreatedOn, Nothing)
            ElseIf value And Not prop.HasValue Then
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
    ''' Same null handling as CreatedOn: a null reads as 1 January 1900.
    ''' </summary>
    <XmlAttribute("ModifiedOn")> _
    Public Property ModifiedOn() As DateTime
        Get
            Dim prop As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn)
            If Not prop.HasValue Then
                Return New DateTime(1900, 1, 1)
            Else
                Return prop.Value
            End If
        End Get
        Set(ByVal value As DateTime)
            SetColumnValue(Columns.ModifiedOn, value)
        End Set
    End Property

    ''' <summary>
    ''' False nulls ModifiedOn. True stores 1 January 1900 only if the column is currently null.
    ''' </summary>
    <XmlIgnore()> _
    Public Property ModifiedOnHasValue() As Boolean
        Get
            If GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn).HasValue Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            Dim prop As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn)
            If Not value Then
                SetColumnValue(Columns.ModifiedOn, Nothing)
            ElseIf value And Not prop.HasValue Then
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
    ''' Same as Fk_Escola: a null Cod_MISI reads as 0, and only Cod_MisiHasValue tells null from a
    ''' stored 0.
    ''' </summary>
    <XmlAttribute("Cod_Misi")> _
    Public Property Cod_Misi() As Integer
        Get
            Dim prop As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Cod_Misi)
            If Not prop.HasValue Then
                Return 0
            Else
                Return prop.Value
            End If
        End Get
        Set(ByVal value As Integer)
            SetColumnValue(Columns.Cod_Misi, value)
        End Set
    End Property

    ''' <summary>
    ''' False nulls Cod_MISI. True stores 0 only if the column is currently null.
    ''' </summary>
    <XmlIgnore()> _
    Public Property Cod_MisiHasValue() As Boolean
        Get
            If GetColumnValue(Of Nullable(Of Integer))(Columns.Cod_Misi).HasValue Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            Dim prop As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Cod_Misi)
            If Not value Then
                SetColumnValue(Columns.Cod_Misi, Nothing)
            ElseIf value And Not prop.HasValue Then
                SetColumnValue(Columns.Cod_Misi, 0)
            End If
        End Set
    End Property

    ''' <summary>
    ''' A null flag reads as False, the same as a stored False. Use PodeMexerCodMISIHasValue to tell
    ''' them apart.
    ''' </summary>
    <XmlAttribute("PodeMexerCodMISI")> _
    Public Property PodeMexerCodMISI() As Boolean
        Get
            Dim prop As Nullable(Of Boolean) = GetColumnValue(Of Nullable(Of Boolean))(Columns.PodeMexerCodMISI)
            If Not prop.HasValue Then
                Return False
            Else
                Return prop.Value
            End If
        End Get
        Set(ByVal value As Boolean)
            SetColumnValue(Columns.PodeMexerCodMISI, value)
        End Set
    End Property

    ''' <summary>
    ''' False nulls the flag. True stores False only if it is currently null, so the getter's result
    ''' does not change, but HasValue becomes True.
    ''' </summary>
    <XmlIgnore()> _
    Public Property PodeMexerCodMISIHasValue() As Boolean
        Get
            If GetColumnValue(Of Nullable(Of Boolean))(Columns.PodeMexerCodMISI).HasValue Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            Dim prop As Nullable(Of Boolean) = GetColumnValue(Of Nullable(Of Boolean))(Columns.PodeMexerCodMISI)
            If Not value Then
                SetColumnValue(Columns.PodeMexerCodMISI, Nothing)
            ElseIf value And Not prop.HasValue Then
                SetColumnValue(Columns.PodeMexerCodMISI, False)
            End If
        End Set
    End Property

    <XmlAttribute("ParametroDisciplinaMISI")> _
    Public Property ParametroDisciplinaMISI() As String
        Get
            Return GetColumnValue(Of String)(Columns.ParametroDisciplinaMISI)
        End Get
        Set(ByVal value As String)
            SetColumnValue(Columns.ParametroDisciplinaMISI, value)
        End Set
    End Property

    ''' <summary>
    ''' Creates a new row from the arguments. Because the nullable integer, date and flag arguments
    ''' are plain value types, each of those columns receives a value and none is left null. For
    ''' example, passing 0 for varFk_Escola stores 0, not null. The key is left unset for the
    ''' database to generate.
    ''' </summary>
    Public Shared Sub Insert(ByVal varNomeExtenso As String, ByVal varNomeReduzido As String, ByVal varSigla As String, ByVal varFk_Escola As Integer, ByVal varCreatedOn As DateTime, ByVal varCreatedBy As String, ByVal varModifiedOn As DateTime, ByVal varModifiedBy As String, ByVal varCod_Misi As Integer, ByVal varPodeMexerCodMISI As Boolean, ByVal varParametroDisciplinaMISI As String)
        Dim item As New Disciplina()
        item.NomeExtenso = varNomeExtenso
        item.NomeReduzido = varNomeReduzido
        item.Sigla = varSigla
        item.Fk_Escola = varFk_Escola
        item.CreatedOn = varCreatedOn
        item.CreatedBy = varCreatedBy
        item.ModifiedOn = varModifiedOn
        item.ModifiedBy = varModifiedBy
        item.Cod_Misi = varCod_Misi
        item.PodeMexerCodMISI = varPodeMexerCodMISI
        item.ParametroDisciplinaMISI = varParametroDisciplinaMISI
        ' Inside a web request the HttpContext user's name is passed to Save. Outside one, such as
        ' in a background thread or a desktop host, the thread's principal is used instead.
        If System.Web.HttpContext.Current IsNot Nothing Then
            item.Save(System.Web.HttpContext.Current.User.Identity.Name)
        Else
            item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
        End If
    End Sub

    ''' <summary>
    ''' Overwrites every column of the row identified by varPk_Disciplina, including CreatedOn and
    ''' CreatedBy, without loading the row first. Whatever is passed replaces the stored values,
    ''' with the same non-null behaviour as Insert.
    ''' </summary>
    Public Shared Sub Update(ByVal varPk_Disciplina As Integer, ByVal varNomeExtenso As String, ByVal varNomeReduzido As String, ByVal varSigla As String, ByVal varFk_Escola As Integer, ByVal varCreatedOn As DateTime, ByVal varCreatedBy As String, ByVal varModifiedOn As DateTime, ByVal varModifiedBy As String, ByVal varCod_Misi As Integer, ByVal varPodeMexerCodMISI As Boolean, ByVal varParametroDisciplinaMISI As String)
        Dim item As New Disciplina()
        item.Pk_Disciplina = varPk_Disciplina
        item.NomeExtenso = varNomeExtenso
        item.NomeReduzido = varNomeReduzido
        item.Sigla = varSigla
        item.Fk_Escola = varFk_Escola
        item.CreatedOn = varCreatedOn
        item.CreatedBy = varCreatedBy
        item.ModifiedOn = varModifiedOn
        item.ModifiedBy = varModifiedBy
        item.Cod_Misi = varCod_Misi
        item.PodeMexerCodMISI = varPodeMexerCodMISI
        item.ParametroDisciplinaMISI = varParametroDisciplinaMISI
        ' The parameterless constructor marked the record new. Clearing the flag makes Save update
        ' the existing row by key instead of inserting a duplicate.
        item.IsNew = False
        If System.Web.HttpContext.Current IsNot Nothing Then
            item.Save(System.Web.HttpContext.Current.User.Identity.Name)
        Else
            item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
        End If
    End Sub

    ''' <summary>
    ''' Each *Column property returns the schema column at a fixed index matching the add order in
    ''' GetTableSchema, with 0 for the key and 11 for ParametroDisciplinaMISI. Reading Schema builds
    ''' the schema on first use.
    ''' </summary>
    Public Shared ReadOnly Property Pk_DisciplinaColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(0)
        End Get
    End Property

    Public Shared ReadOnly Property NomeExtensoColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(1)
        End Get
    End Property

    Public Shared ReadOnly Property NomeReduzidoColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(2)
        End Get
    End Property

    Public Shared ReadOnly Property SiglaColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(3)
        End Get
    End Property

    Public Shared ReadOnly Property Fk_EscolaColumn() As TableSchema.TableColumn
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

    Public Shared ReadOnly Property Cod_MisiColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(9)
        End Get
    End Property

    Public Shared ReadOnly Property PodeMexerCodMISIColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(10)
        End Get
    End Property

    ''' <summary>
    ''' Index 11 is the last column added in GetTableSchema.
    ''' </summary>
    Public Shared ReadOnly Property ParametroDisciplinaMISIColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(11)
        End Get
    End Property

    ''' <summary>
    ''' Holds the database column-name strings that the property accessors pass to GetColumnValue
    ''' and SetColumnValue. Some values differ in case from the field names, for example Cod_Misi
    ''' maps to "Cod_MISI" and Pk_Disciplina to "PK_Disciplina". Accessors read these strings, not
    ''' the field names.
    ''' </summary>
    Public Structure Columns
        Public x As Integer
        Public Shared Pk_Disciplina As String = "PK_Disciplina"
        Public Shared NomeExtenso As String = "NomeExtenso"
        Public Shared NomeReduzido As String = "NomeReduzido"
        Public Shared Sigla As String = "Sigla"
        Public Shared Fk_Escola As String = "FK_Escola"
        Public Shared CreatedOn As String = "CreatedOn"
        Public Shared CreatedBy As String = "CreatedBy"
        Public Shared ModifiedOn As String = "ModifiedOn"
        Public Shared ModifiedBy As String = "ModifiedBy"
        Public Shared Cod_Misi As String = "Cod_MISI"
        Public Shared PodeMexerCodMISI As String = "PodeMexerCodMISI"
        Public Shared ParametroDisciplinaMISI As String = "ParametroDisciplinaMISI"
    End Structure
End Class
End Namespace
