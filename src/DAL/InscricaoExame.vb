' Maps the dbo.M_InscricaoExame table to an ActiveRecord class. A shared 14-column schema is built
' once and registered with the data provider, and each instance reads and writes row values by
' column name through GetColumnValue and SetColumnValue. Every constructor sets up the schema
' before applying defaults or loading a row. Nullable columns appear as non-nullable properties
' that turn NULL into 0, False or 1900-01-01, and each has a HasValue partner that reports or
' changes its NULL state. Shared Insert and Update fill a fresh instance from their arguments and
' save it under the current web or thread user name.
Imports System
Imports System.Data
Imports System.Xml.Serialization
Imports SubSonic
Imports SubSonic.Utilities
Imports MilaLia.Core
Namespace DAL
''' <summary>
''' This is an ActiveRecord class which wraps the M_InscricaoExame table.
''' </summary>
<Serializable()> _
Public Class InscricaoExame
    Inherits ActiveRecord(Of InscricaoExame)
#Region ".ctors and Default Settings"
    ''' <summary>
    ''' The parameterless constructor builds a new, unsaved record. The schema is set up first so
    ''' that SetDefaults and later column access can find the column list. MarkNew then flags the
    ''' instance so that Save inserts it rather than updating a row. Insert and Update both start
    ''' from this constructor.
    ''' </summary>
    Public Sub New()
        SetSQLProps()
        InitSetDefaults()
        MarkNew()
    End Sub
    ''' <summary>
    ''' With useDatabaseDefaults False this constructor applies no defaults, because it skips
    ''' InitSetDefaults. With True it calls ForceDefaults instead. In both cases the record is
    ''' marked new.
    ''' </summary>
    Public Sub New(ByVal useDatabaseDefaults As Boolean)
        SetSQLProps()
        If useDatabaseDefaults Then
            ForceDefaults()
        End If
        MarkNew()
    End Sub

    ''' <summary>
    ''' Three constructors call this one wrapper, so a change here changes the defaults step for all
    ''' three at once.
    ''' </summary>
    Private Sub InitSetDefaults()
         SetDefaults()
    End Sub

    ''' <summary>
    ''' Loads an existing row by primary key value. For example, New InscricaoExame(42) asks for the
    ''' row whose PK_InscricaoExame is 42. Defaults are applied before the load, so the loaded
    ''' values are written after them.
    ''' </summary>
    Public Sub New(ByVal keyID As Object)
        SetSQLProps()
        InitSetDefaults()
        LoadByKey(keyID)
    End Sub

    ''' <summary>
    ''' Loads by any single column. Pass one of the Columns names, such as Columns.Fk_Aluno, so that
    ''' the string matches a ColumnName in the schema. The schema and defaults steps run in the same
    ''' order as in the other constructors.
    ''' </summary>
    Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
        SetSQLProps()
        InitSetDefaults()
        LoadByParam(columnName, columnValue)
    End Sub

    ''' <summary>
    ''' Every constructor calls this before anything else. It only delegates to GetTableSchema,
    ''' which does the real work once per type.
    ''' </summary>
    Protected Shared Sub SetSQLProps()
        GetTableSchema()
    End Sub
#End Region


#Region "Schema Accessor"
    ''' <summary>
    ''' Shared accessor that needs no instance. CreateQuery and the typed column properties go
    ''' through it, so they work even before any constructor has run.
    ''' </summary>
    Public Shared ReadOnly Property Schema() As TableSchema.Table
        Get
            ' BaseSchema stays Nothing until GetTableSchema assigns it, so the first read of
            ' Schema triggers the build.
            If BaseSchema Is Nothing Then
                SetSQLProps()
            End If
            Return BaseSchema
        End Get
    End Property

    ''' <summary>
    ''' Builds the column list in a fixed order, from PK_InscricaoExame at index 0 to FaltouOral at
    ''' index 13. The typed column properties read Schema.Columns by these positions, so inserting,
    ''' removing or reordering an Add call shifts every later index. The IsSchemaInitialized guard
    ''' limits this to one build, and BaseSchema then shares the result with all instances.
    ''' </summary>
    Private Shared Sub GetTableSchema()
        If Not IsSchemaInitialized Then
            'Schema declaration
            Dim schema As TableSchema.Table = New TableSchema.Table("M_InscricaoExame", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
            schema.Columns = New TableSchema.TableColumnCollection()
            schema.SchemaName = "dbo"
            'columns

            Dim colvarPk_InscricaoExame As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarPk_InscricaoExame.ColumnName = "PK_InscricaoExame"
            colvarPk_InscricaoExame.DataType = DbType.Int32
            colvarPk_InscricaoExame.MaxLength = 0
            ' Marked auto-increment and primary key, so the database generates the value. That is
            ' why Insert never assigns Pk_InscricaoExame, while Update must pass it to identify
            ' the row.
            colvarPk_InscricaoExame.AutoIncrement = True
            colvarPk_InscricaoExame.IsNullable = False
            colvarPk_InscricaoExame.IsPrimaryKey = True
            colvarPk_InscricaoExame.IsForeignKey = False
            colvarPk_InscricaoExame.IsReadOnly = False
            schema.Columns.Add(colvarPk_InscricaoExame)

            Dim colvarFk_Aluno As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarFk_Aluno.ColumnName = "FK_Aluno"
            colvarFk_Aluno.DataType = DbType.Int32
            colvarFk_Aluno.MaxLength = 0
            colvarFk_Aluno.AutoIncrement = False
            colvarFk_Aluno.IsNullable = True
            colvarFk_Aluno.IsPrimaryKey = False
            ' FK_Aluno and FK_ExameRecuperacao are declared as plain nullable Int32 columns with
            ' IsForeignKey False, whatever their names suggest.
            colvarFk_Aluno.IsForeignKey = False
            colvarFk_Aluno.IsReadOnly = False
            schema.Columns.Add(colvarFk_Aluno)

            Dim colvarFk_ExameRecuperacao As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarFk_ExameRecuperacao.ColumnName = "FK_ExameRecuperacao"
            colvarFk_ExameRecuperacao.DataType = DbType.Int32
            colvarFk_ExameRecuperacao.MaxLength = 0
            colvarFk_ExameRecuperacao.AutoIncrement = False
            colvarFk_ExameRecuperacao.IsNullable = True
            colvarFk_ExameRecuperacao.IsPrimaryKey = False
            colvarFk_ExameRecuperacao.IsForeignKey = False
            colvarFk_ExameRecuperacao.IsReadOnly = False
            schema.Columns.Add(colvarFk_ExameRecuperacao)

            Dim colvarNota As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarNota.ColumnName = "Nota"
            ' Nota is Int32, unlike NotaOral and NotaEscrita, which are Double. The property types
            ' below follow these DbTypes, so Nota cannot hold a fractional value.
            colvarNota.DataType = DbType.Int32
            colvarNota.MaxLength = 0
            colvarNota.AutoIncrement = False
            colvarNota.IsNullable = True
            colvarNota.IsPrimaryKey = False
            colvarNota.IsForeignKey = False
            colvarNota.IsReadOnly = False
            schema.Columns.Add(colvarNota)

            Dim colvarFaltou As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarFaltou.ColumnName = "Faltou"
            colvarFaltou.DataType = DbType.Boolean
            colvarFaltou.MaxLength = 0
            colvarFaltou.AutoIncrement = False
            colvarFaltou.IsNullable = True
            colvarFaltou.IsPrimaryKey = False
            colvarFaltou.IsForeignKey = False
            colvarFaltou.IsReadOnly = False
            schema.Columns.Add(colvarFaltou)

            Dim colvarDataAvaliacao As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarDataAvaliacao.ColumnName = "DataAvaliacao"
            colvarDataAvaliacao.DataType = DbType.DateTime
            colvarDataAvaliacao.MaxLength = 0
            colvarDataAvaliacao.AutoIncrement = False
            colvarDataAvaliacao.IsNullable = True
            colvarDataAvaliacao.IsPrimaryKey = False
            colvarDataAvaliacao.IsForeignKey = False
            colvarDataAvaliacao.IsReadOnly = False
            schema.Columns.Add(colvarDataAvaliacao)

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
            ' CreatedBy and ModifiedBy are the only string columns in the schema. They are
            ' AnsiString with MaxLength 50, the only non-zero lengths here.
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

            Dim colvarNotaOral As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarNotaOral.ColumnName = "NotaOral"
            colvarNotaOral.DataType = DbType.Double
            colvarNotaOral.MaxLength = 0
            colvarNotaOral.AutoIncrement = False
            colvarNotaOral.IsNullable = True
            colvarNotaOral.IsPrimaryKey = False
            colvarNotaOral.IsForeignKey = False
            colvarNotaOral.IsReadOnly = False
            schema.Columns.Add(colvarNotaOral)

            Dim colvarNotaEscrita As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarNotaEscrita.ColumnName = "NotaEscrita"
            colvarNotaEscrita.DataType = DbType.Double
            colvarNotaEscrita.MaxLength = 0
            colvarNotaEscrita.AutoIncrement = False
            colvarNotaEscrita.IsNullable = True
            colvarNotaEscrita.IsPrimaryKey = False
            colvarNotaEscrita.IsForeignKey = False
            colvarNotaEscrita.IsReadOnly = False
            schema.Columns.Add(colvarNotaEscrita)

            Dim colvarAdmitidoExameOral As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarAdmitidoExameOral.ColumnName = "AdmitidoExameOral"
            colvarAdmitidoExameOral.DataType = DbType.Boolean
            colvarAdmitidoExameOral.MaxLength = 0
            colvarAdmitidoExameOral.AutoIncrement = False
            colvarAdmitidoExameOral.IsNullable = True
            colvarAdmitidoExameOral.IsPrimaryKey = False
            colvarAdmitidoExameOral.IsForeignKey = False
            colvarAdmitidoExameOral.IsReadOnly = False
            schema.Columns.Add(colvarAdmitidoExameOral)

            Dim colvarFaltouOral As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarFaltouOral.ColumnName = "FaltouOral"
            colvarFaltouOral.DataType = DbType.Boolean
            colvarFaltouOral.MaxLength = 0
            colvarFaltouOral.AutoIncrement = False
            colvarFaltouOral.IsNullable = True
            colvarFaltouOral.IsPrimaryKey = False
            colvarFaltouOral.IsForeignKey = False
            colvarFaltouOral.IsReadOnly = False
            schema.Columns.Add(colvarFaltouOral)

            ' BaseSchema is assigned before the provider registration, so any read of Schema from
            ' this point on sees the finished table.
            BaseSchema = schema
            'add this schema to the provider
            'so we can query it later
            DataService.Providers("SubSonicProviderTelsaTra").AddSchema("M_InscricaoExame", schema)
        End If
    End Sub
#End Region

#Region "Query Accessor"
    Public Shared Function CreateQuery() As Query
        ' Builds a query against this table. Because it goes through Schema, the schema is created
        ' here if no instance has done so yet.
        Return New Query(Schema)
    End Function
#End Region

#Region "Properties"

    <XmlAttribute("Pk_InscricaoExame")> _
    Public Property Pk_InscricaoExame() As Integer
        Get
            ' The primary key is read as a plain Integer. The column is declared not nullable, so
            ' it has no HasValue partner.
            Return GetColumnValue(Of Integer)(Columns.Pk_InscricaoExame)
        End Get
        Set(value As Integer)
            ' Setting the key on an instance is what lets Update pick its row. Insert leaves it
            ' unset.
            SetColumnValue(Columns.Pk_InscricaoExame, value)
        End Set
    End Property

    <XmlAttribute("Fk_Aluno")> _
    Public Property Fk_Aluno() As Integer
        Get
            ' The nullable column is read as Integer? and then flattened, so NULL comes back as 0.
            ' A stored 0 and NULL look the same here; use Fk_AlunoHasValue to tell them apart.
            Dim varFk_Aluno As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_Aluno)
            If Not varFk_Aluno.HasValue Then
                Return 0
            Else
                Return varFk_Aluno.Value
            End If
        End Get
        Set(value As Integer)
            ' Always stores a real number, never NULL. To clear the column, set Fk_AlunoHasValue
            ' to False.
            SetColumnValue(Columns.Fk_Aluno, value)
        End Set
    End Property

    ''' <summary>
    ''' XmlIgnore keeps this helper out of XML serialization, so only the value property appears as
    ''' an attribute.
    ''' </summary>
    <XmlIgnore> _
    Public Property Fk_AlunoHasValue As Boolean
        Get
            If GetColumnValue(Of Integer?)(Columns.Fk_Aluno).HasValue Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(value As Boolean)
            ' The setter has three cases. False writes NULL. True on a NULL column writes 0. True
            ' on a column that already holds, say, 7 leaves the 7 alone. The current value is read
            ' first only so that this last case makes no change.
            Dim Temp_Fk_Aluno As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_Aluno)
            If (Not value) Then
                SetColumnValue(Columns.Fk_Aluno, Nothing)
            ElseIf value And Not Temp_Fk_Aluno.HasValue Then
                SetColumnValue(Columns.Fk_Aluno, 0)
            End If
        End Set
    End Property


    <XmlAttribute("Fk_ExameRecuperacao")> _
    Public Property Fk_ExameRecuperacao() As Integer
        Get
            ' NULL is flattened to 0 here as well. Check Fk_ExameRecuperacaoHasValue to see
            ' whether the column is really set.
            Dim varFk_ExameRecuperacao As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_ExameRecuperacao)
            If Not varFk_ExameRecuperacao.HasValue Then
                Return 0
            Else
                Return varFk_ExameRecuperacao.Value
            End If
        End Get
        Set(value As Integer)
            SetColumnValue(Columns.Fk_ExameRecuperacao, value)
        End Set
    End Property

    <XmlIgnore> _
    Public Property Fk_ExameRecuperacaoHasValue As Boolean
        Get
            If GetColumnValue(Of Integer?)(Columns.Fk_ExameRecuperacao).HasValue Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(value As Boolean)
            ' Follows the same three cases as Fk_AlunoHasValue, with 0 as the value written when a
            ' NULL column is switched to set.
            Dim Temp_Fk_ExameRecuperacao As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_ExameRecuperacao)
            If (Not value) Then
                SetColumnValue(Columns.Fk_ExameRecuperacao, Nothing)
            ElseIf value And Not Temp_Fk_ExameRecuperacao.HasValue Then
                SetColumnValue(Columns.Fk_ExameRecuperacao, 0)
            End If
        End Set
    End Property


    <XmlAttribute("Nota")> _
    Public Property Nota() As Integer
        Get
            ' NULL reads as 0, so a record with no Nota and one with Nota 0 return the same value.
            Dim varNota As Integer? = GetColumnValue(Of Integer?)(Columns.Nota)
            If Not varNota.HasValue Then
                Return 0
            Else
                Return varNota.Value
            End If
        End Get
        Set(value As Integer)
            SetColumnValue(Columns.Nota, value)
        End Set
    End Property

    <XmlIgnore> _
    Public Property NotaHasValue As Boolean
        Get
            If GetColumnValue(Of Integer?)(Columns.Nota).HasValue Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(value As Boolean)
            ' Turning NotaHasValue on for a NULL column stores 0, which the getter above then
            ' returns as a real value.
            Dim Temp_Nota As Integer? = GetColumnValue(Of Integer?)(Columns.Nota)
            If (Not value) Then
                SetColumnValue(Columns.Nota, Nothing)
            ElseIf value And Not Temp_Nota.HasValue Then
                SetColumnValue(Columns.Nota, 0)
            End If
        End Set
    End Property


    <XmlAttribute("Faltou")> _
    Public Property Faltou() As Boolean
        Get
            ' NULL reads as False, so Faltou False can mean either a stored False or a column
            ' never set. FaltouHasValue separates the two.
            Dim varFaltou As Boolean? = GetColumnValue(Of Boolean?)(Columns.Faltou)
            If Not varFaltou.HasValue Then
                Return False
            Else
                Return varFaltou.Value
            End If
        End Get
        Set(value As Boolean)
            ' Writes a real Boolean. To store NULL, set FaltouHasValue to False instead.
            SetColumnValue(Columns.Faltou, value)
        End Set
    End Property

    <XmlIgnore> _
    Public Property FaltouHasValue As Boolean
        Get
            If GetColumnValue(Of Boolean?)(Columns.Faltou).HasValue Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(value As Boolean)
            ' For a Boolean column the placeholder is False. Setting FaltouHasValue True on a NULL
            ' column writes False, and an existing True is kept.
            Dim Temp_Faltou As Boolean? = GetColumnValue(Of Boolean?)(Columns.Faltou)
            If (Not value) Then
                SetColumnValue(Columns.Faltou, Nothing)
            ElseIf value And Not Temp_Faltou.HasValue Then
                SetColumnValue(Columns.Faltou, False)
            End If
        End Set
    End Property


    <XmlAttribute("DataAvaliacao")> _
    Public Property DataAvaliacao() As DateTime
        Get
            ' A NULL date comes back as 1900-01-01, not DateTime.MinValue. That sentinel cannot be
            ' told apart from a stored 1900-01-01, so use DataAvaliacaoHasValue.
            Dim varDataAvaliacao As DateTime? = GetColumnValue(Of DateTime?)(Columns.DataAvaliacao)
            If Not varDataAvaliacao.HasValue Then
                Return New DateTime(1900, 1, 1)
            Else
                Return varDataAvaliacao.Value
            End If
        End Get
        Set(value As DateTime)
            ' Any DateTime is stored as given, including 1900-01-01, which then reads back the
            ' same as a NULL would.
            SetColumnValue(Columns.DataAvaliacao, value)
        End Set
    End Property

    <XmlIgnore> _
    Public Property DataAvaliacaoHasValue As Boolean
        Get
            If GetColumnValue(Of DateTime?)(Columns.DataAvaliacao).HasValue Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(value As Boolean)
            ' Switching this on for a NULL column writes the same 1900-01-01 the getter uses as
            ' its sentinel. The getter then returns the same date, but DataAvaliacaoHasValue now
            ' reports True.
            Dim Temp_DataAvaliacao As DateTime? = GetColumnValue(Of DateTime?)(Columns.DataAvaliacao)
            If (Not value) Then
                SetColumnValue(Columns.DataAvaliacao, Nothing)
            ElseIf value And Not Temp_DataAvaliacao.HasValue Then
                SetColumnValue(Columns.DataAvaliacao, New DateTime(1900, 1, 1))
            End If
        End Set
    End Property


    <XmlAttribute("CreatedOn")> _
    Public Property CreatedOn() As DateTime
        Get
            ' Uses the same 1900-01-01 sentinel for NULL as DataAvaliacao.
            Dim varCreatedOn As DateTime? = GetColumnValue(Of DateTime?)(Columns.CreatedOn)
            If Not varCreatedOn.HasValue Then
                Return New DateTime(1900, 1, 1)
            Else
                Return varCreatedOn.Value
            End If
        End Get
        Set(value As DateTime)
            SetColumnValue(Columns.CreatedOn, value)
        End Set
    End Property

    <XmlIgnore> _
    Public Property CreatedOnHasValue As Boolean
        Get
            If GetColumnValue(Of DateTime?)(Columns.CreatedOn).HasValue Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(value As Boolean)
            ' Follows the same rules as DataAvaliacaoHasValue: False writes NULL, and True fills a
            ' NULL column with 1900-01-01.
            Dim Temp_CreatedOn As DateTime? = GetColumnValue(Of DateTime?)(Columns.CreatedOn)
            If (Not value) Then
                SetColumnValue(Columns.CreatedOn, Nothing)
            ElseIf value And Not Temp_CreatedOn.HasValue Then
                SetColumnValue(Columns.CreatedOn, New DateTime(1900, 1, 1))
            End If
        End Set
    End Property


    <XmlAttribute("CreatedBy")> _
    Public Property CreatedBy() As String
        Get
            ' String is a reference type, so this column has no HasValue partner, and the getter
            ' adds no sentinel value.
            Return GetColumnValue(Of String)(Columns.CreatedBy)
        End Get
        Set(value As String)
            SetColumnValue(Columns.CreatedBy, value)
        End Set
    End Property

    <XmlAttribute("ModifiedOn")> _
    Public Property ModifiedOn() As DateTime
        Get
            ' Uses the same 1900-01-01 sentinel for NULL as CreatedOn.
            Dim varModifiedOn As DateTime? = GetColumnValue(Of DateTime?)(Columns.ModifiedOn)
            If Not varModifiedOn.HasValue Then
                Return New DateTime(1900, 1, 1)
            Else
                Return varModifiedOn.Value
            End If
        End Get
        Set(value As DateTime)
            SetColumnValue(Columns.ModifiedOn, value)
        End Set
    End Property

    <XmlIgnore> _
    Public Property ModifiedOnHasValue As Boolean
        Get
            If GetColumnValue(Of DateTime?)(Columns.ModifiedOn).HasValue Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(value As Boolean)
            ' Follows the same three cases as the other date HasValue setters; an existing date is
            ' left unchanged.
            Dim Temp_ModifiedOn As DateTime? = GetColumnValue(Of DateTime?)(Columns.ModifiedOn)
            If (Not value) Then
                SetColumnValue(Columns.ModifiedOn, Nothing)
            ElseIf value And Not Temp_ModifiedOn.HasValue Then
                SetColumnValue(Columns.ModifiedOn, New DateTime(1900, 1, 1))
            End If
        End Set
    End Property


    <XmlAttribute("ModifiedBy")> _
    Public Property ModifiedBy() As String
        Get
            ' Like CreatedBy, this is read and written without any substitution.
            Return GetColumnValue(Of String)(Columns.ModifiedBy)
        End Get
        Set(value As String)
            SetColumnValue(Columns.ModifiedBy, value)
        End Set
    End Property

    <XmlAttribute("NotaOral")> _
    Public Property NotaOral() As Double
        Get
            ' Double columns also flatten NULL to 0. For example, a row with NotaOral NULL returns
            ' 0.0, while NotaOralHasValue returns False.
            Dim varNotaOral As Double? = GetColumnValue(Of Double?)(Columns.NotaOral)
            If Not varNotaOral.HasValue Then
                Return 0
            Else
                Return varNotaOral.Value
            End If
        End Get
        Set(value As Double)
            SetColumnValue(Columns.NotaOral, value)
        End Set
    End Property

    <XmlIgnore> _
    Public Property NotaOralHasValue As Boolean
        Get
            If GetColumnValue(Of Double?)(Columns.NotaOral).HasValue Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(value As Boolean)
            ' True on a NULL column writes 0. An existing value such as 7.5 is kept.
            Dim Temp_NotaOral As Double? = GetColumnValue(Of Double?)(Columns.NotaOral)
            If (Not value) Then
                SetColumnValue(Columns.NotaOral, Nothing)
            ElseIf value And Not Temp_NotaOral.HasValue Then
                SetColumnValue(Columns.NotaOral, 0)
            End If
        End Set
    End Property


    <XmlAttribute("NotaEscrita")> _
    Public Property NotaEscrita() As Double
        Get
            ' NULL reads as 0, as with NotaOral. Check NotaEscritaHasValue before treating 0 as a
            ' real value.
            Dim varNotaEscrita As Double? = GetColumnValue(Of Double?)(Columns.NotaEscrita)
            If Not varNotaEscrita.HasValue Then
                Return 0
            Else
                Return varNotaEscrita.Value
            End If
        End Get
        Set(value As Double)
            SetColumnValue(Columns.NotaEscrita, value)
        End Set
    End Property

    <XmlIgnore> _
    Public Property NotaEscritaHasValue As Boolean
        Get
            If GetColumnValue(Of Double?)(Columns.NotaEscrita).HasValue Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(value As Boolean)
            ' Follows the same rules as NotaOralHasValue, with 0 as the placeholder.
            Dim Temp_NotaEscrita As Double? = GetColumnValue(Of Double?)(Columns.NotaEscrita)
            If (Not value) Then
                SetColumnValue(Columns.NotaEscrita, Nothing)
            ElseIf value And Not Temp_NotaEscrita.HasValue Then
                SetColumnValue(Columns.NotaEscrita, 0)
            End If
        End Set
    End Property


    <XmlAttribute("AdmitidoExameOral")> _
    Public Property AdmitidoExameOral() As Boolean
        Get
            ' NULL reads as False, so without AdmitidoExameOralHasValue it cannot be told apart
            ' from a stored False.
            Dim varAdmitidoExameOral As Boolean? = GetColumnValue(Of Boolean?)(Columns.AdmitidoExameOral)
            If Not varAdmitidoExameOral.HasValue Then
                Return False
            Else
                Return varAdmitidoExameOral.Value
            End If
        End Get
        Set(value As Boolean)
            SetColumnValue(Columns.AdmitidoExameOral, value)
        End Set
    End Property

    <XmlIgnore> _
    Public Property AdmitidoExameOralHasValue As Boolean
        Get
            If GetColumnValue(Of Boolean?)(Columns.AdmitidoExameOral).HasValue Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(value As Boolean)
            ' False writes NULL. True writes False only when the column is NULL, so an existing
            ' True survives.
            Dim Temp_AdmitidoExameOral As Boolean? = GetColumnValue(Of Boolean?)(Columns.AdmitidoExameOral)
            If (Not value) Then
                SetColumnValue(Columns.AdmitidoExameOral, Nothing)
            ElseIf value And Not Temp_AdmitidoExameOral.HasValue Then
                SetColumnValue(Columns.AdmitidoExameOral, False)
            End If
        End Set
    End Property


    <XmlAttribute("FaltouOral")> _
    Public Property FaltouOral() As Boolean
        Get
            ' NULL reads as False, as with Faltou.
            Dim varFaltouOral As Boolean? = GetColumnValue(Of Boolean?)(Columns.FaltouOral)
            If Not varFaltouOral.HasValue Then
                Return False
            Else
                Return varFaltouOral.Value
            End If
        End Get
        Set(value As Boolean)
            SetColumnValue(Columns.FaltouOral, value)
        End Set
    End Property

    <XmlIgnore> _
    Public Property FaltouOralHasValue As Boolean
        Get
            If GetColumnValue(Of Boolean?)(Columns.FaltouOral).HasValue Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(value As Boolean)
            ' Follows the same rules as FaltouHasValue, writing False as the placeholder for a
            ' NULL column.
            Dim Temp_FaltouOral As Boolean? = GetColumnValue(Of Boolean?)(Columns.FaltouOral)
            If (Not value) Then
                SetColumnValue(Columns.FaltouOral, Nothing)
            ElseIf value And Not Temp_FaltouOral.HasValue Then
                SetColumnValue(Columns.FaltouOral, False)
            End If
        End Set
    End Property

#End Region

#Region "Columns Struct"
    ''' <summary>
    ''' Column-name strings used by every property, and by callers of the column-name constructor.
    ''' Each string must equal the ColumnName given in GetTableSchema. For example,
    ''' Pk_InscricaoExame maps to "PK_InscricaoExame" with its upper-case prefix.
    ''' </summary>
    Public Structure Columns
        ''' <summary>
        ''' A Visual Basic structure must declare at least one instance member. This field meets
        ''' that rule and is not read anywhere in this class.
        ''' </summary>
        Dim x As Integer

        ''' <summary>
        ''' These are Shared fields, not constants. Assigning a different string to one would point
        ''' the matching property at another column.
        ''' </summary>
        Public Shared Pk_InscricaoExame As String = "PK_InscricaoExame"
        Public Shared Fk_Aluno As String = "FK_Aluno"
        Public Shared Fk_ExameRecuperacao As String = "FK_ExameRecuperacao"
        Public Shared Nota As String = "Nota"
        Public Shared Faltou As String = "Faltou"
        Public Shared DataAvaliacao As String = "DataAvaliacao"
        Public Shared CreatedOn As String = "CreatedOn"
        Public Shared CreatedBy As String = "CreatedBy"
        Public Shared ModifiedOn As String = "ModifiedOn"
        Public Shared ModifiedBy As String = "ModifiedBy"
        Public Shared NotaOral As String = "NotaOral"
        Public Shared NotaEscrita As String = "NotaEscrita"
        Public Shared AdmitidoExameOral As String = "AdmitidoExameOral"
        Public Shared FaltouOral As String = "FaltouOral"
    End Structure
#End Region

#Region "Shared Insert Overloads"
    ''' <summary>
    ''' Inserts a record, can be used with the Object Data Source
    ''' </summary>
    Public Shared Sub Insert(varFk_Aluno As Integer, varFk_ExameRecuperacao As Integer, varNota As Integer, varFaltou As Boolean, varDataAvaliacao As DateTime, varCreatedOn As DateTime, varCreatedBy As String, varModifiedOn As DateTime, varModifiedBy As String, varNotaOral As Double, varNotaEscrita As Double, varAdmitidoExameOral As Boolean, varFaltouOral As Boolean)
        ' Starts from the parameterless constructor, so the record is marked new and Save inserts
        ' it. The key is left for the database to assign.
        Dim item As New InscricaoExame()

        ' Each argument goes through the typed setters, which take non-nullable values. This
        ' overload therefore stores a value in every column and cannot write NULL to any of them.
        item.Fk_Aluno = varFk_Aluno

        item.Fk_ExameRecuperacao = varFk_ExameRecuperacao

        item.Nota = varNota

        item.Faltou = varFaltou

        item.DataAvaliacao = varDataAvaliacao

        item.CreatedOn = varCreatedOn

        item.CreatedBy = varCreatedBy

        item.ModifiedOn = varModifiedOn

        item.ModifiedBy = varModifiedBy

        item.NotaOral = varNotaOral

        item.NotaEscrita = varNotaEscrita

        item.AdmitidoExameOral = varAdmitidoExameOral

        item.FaltouOral = varFaltouOral

        ' Save receives a user name: the request user's identity name when an HttpContext exists,
        ' otherwise the identity name of the current thread principal.
        If System.Web.HttpContext.Current IsNot Nothing Then
            item.Save(System.Web.HttpContext.Current.User.Identity.Name)
        Else
            item.Save(Threading.Thread.CurrentPrincipal.Identity.Name)
        End If
    End Sub

#End Region

#Region "Shared Update Overloads"
    ''' <summary>
    ''' Updates a record, can be used with the Object Data Source
    ''' </summary>
    Public Shared Sub Update(varPk_InscricaoExame As Integer, varFk_Aluno As Integer, varFk_ExameRecuperacao As Integer, varNota As Integer, varFaltou As Boolean, varDataAvaliacao As DateTime, varCreatedOn As DateTime, varCreatedBy As String, varModifiedOn As DateTime, varModifiedBy As String, varNotaOral As Double, varNotaEscrita As Double, varAdmitidoExameOral As Boolean, varFaltouOral As Boolean)
        ' Also starts as a new record. The key is assigned explicitly because Update never loads
        ' the existing row.
        Dim item As New InscricaoExame()

        ' This key decides which row Save changes.
        item.Pk_InscricaoExame = varPk_InscricaoExame

        ' Every column is overwritten from the arguments, including CreatedOn and CreatedBy.
        ' Callers must pass the existing values for any field they mean to keep.
        item.Fk_Aluno = varFk_Aluno

        item.Fk_ExameRecuperacao = varFk_ExameRecuperacao

        item.Nota = varNota

        item.Faltou = varFaltou

        item.DataAvaliacao = varDataAvaliacao

        item.CreatedOn = varCreatedOn

        item.CreatedBy = varCreatedBy

        item.ModifiedOn = varModifiedOn

        item.ModifiedBy = varModifiedBy

        item.NotaOral = varNotaOral

        item.NotaEscrita = varNotaEscrita

        item.AdmitidoExameOral = varAdmitidoExameOral

        item.FaltouOral = varFaltouOral

        ' Without this step the record would stay marked new from the constructor, and Save would
        ' treat it as an insert instead of updating the row identified by varPk_InscricaoExame.
        item.IsNew = False

        ' Uses the same choice of user name as Insert: the HttpContext user first, then the thread
        ' principal.
        If System.Web.HttpContext.Current IsNot Nothing Then
            item.Save(System.Web.HttpContext.Current.User.Identity.Name)
        Else
            item.Save(Threading.Thread.CurrentPrincipal.Identity.Name)
        End If
    End Sub

#End Region

#Region "Typed Columns"

    ''' <summary>
    ''' Typed column accessors go through Schema, so they build the schema on first use. They index
    ''' Columns by the position in which each column was added in GetTableSchema; index 0 is
    ''' PK_InscricaoExame.
    ''' </summary>
    Public Shared ReadOnly Property Pk_InscricaoExameColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(0)
        End Get
    End Property

    Public Shared ReadOnly Property Fk_AlunoColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(1)
        End Get
    End Property

    Public Shared ReadOnly Property Fk_ExameRecuperacaoColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(2)
        End Get
    End Property

    Public Shared ReadOnly Property NotaColumn() As TableSchema.TableColumn
        Get
            ' Index 3 is Nota because it was the fourth column added, after PK_InscricaoExame,
            ' FK_Aluno and FK_ExameRecuperacao.
            Return Schema.Columns(3)
        End Get
    End Property

    Public Shared ReadOnly Property FaltouColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(4)
        End Get
    End Property

    Public Shared ReadOnly Property DataAvaliacaoColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(5)
        End Get
    End Property

    Public Shared ReadOnly Property CreatedOnColumn() As TableSchema.TableColumn
        Get
            ' CreatedOn is the seventh column added (index 6), right after DataAvaliacao.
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

    Public Shared ReadOnly Property NotaOralColumn() As TableSchema.TableColumn
        Get
            ' NotaOral through FaltouOral take the last four positions, 10 to 13, in the order
            ' they appear in GetTableSchema.
            Return Schema.Columns(10)
        End Get
    End Property

    Public Shared ReadOnly Property NotaEscritaColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(11)
        End Get
    End Property

    Public Shared ReadOnly Property AdmitidoExameOralColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(12)
        End Get
    End Property

    Public Shared ReadOnly Property FaltouOralColumn() As TableSchema.TableColumn
        Get
            ' Index 13 is the last of the 14 columns. A column added after FaltouOral in
            ' GetTableSchema would need a new accessor at index 14 and would leave these indexes
            ' unchanged.
            Return Schema.Columns(13)
        End Get
    End Property

#End Region


#Region "Values"
#End Region

#Region "Foreign Keys"
#End Region

#Region "Helpers"
#End Region

End Class

End Namespace
