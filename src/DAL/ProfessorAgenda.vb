' Maps one row of the P_ProfessorAgenda table to an object through SubSonic's ActiveRecord base. A
' shared schema is built once on first use, registered with the SubSonicProviderTelsaTra provider,
' and then read by every constructor, query and column accessor. Typed properties read and write
' column values by the names held in the Columns structure. Nullable integer and date columns show
' defaults when null, and paired HasValue properties report or set the null state. The shared
' Insert and Update methods fill a fresh instance and save it under the current web or thread user
' name.
Option Strict On
Option Explicit On


Imports System
Imports System.Data
Imports System.Xml.Serialization
Imports SubSonic
Imports SubSonic.DataService

Namespace DAL
    ''' <summary>
    ''' This is an ActiveRecord class which wraps the P_ProfessorAgenda table.
    ''' </summary>
    <Serializable()> _
    Public Class ProfessorAgenda
        Inherits ActiveRecord(Of ProfessorAgenda)


#Region " Constructors "

        ''' <summary>
        ''' Builds a blank record: the schema is ensured first so column lookups work, code defaults
        ''' are applied, and the record is marked new so a later Save inserts it.
        ''' </summary>
        Public Sub New()

            SetSQLProps()
            InitSetDefaults()
            MarkNew()
        End Sub

        ''' <summary>
        ''' Unlike the parameterless constructor, this one skips SetDefaults; with False the columns
        ''' are left unset, and with True the base class's ForceDefaults supplies the defaults
        ''' instead.
        ''' </summary>
        Public Sub New(ByVal useDatabaseDefaults As Boolean)

            SetSQLProps()
            If useDatabaseDefaults Then
                ForceDefaults()
            End If
            MarkNew()
        End Sub

        ''' <summary>
        ''' Wraps the base SetDefaults call so the parameterless, key and column/value constructors
        ''' share one step.
        ''' </summary>
        Private Sub InitSetDefaults()

            SetDefaults()
        End Sub

        ''' <summary>
        ''' Loads an existing row by primary key value. Defaults are applied before the load, so any
        ''' column the load does not fill keeps its default.
        ''' </summary>
        Public Sub New(ByVal keyID As Object)

            SetSQLProps()
            InitSetDefaults()
            LoadByKey(keyID)
        End Sub

        ''' <summary>
        ''' Loads the row whose named column equals the given value; pass a name from the Columns
        ''' structure so it matches the schema.
        ''' </summary>
        Public Sub New(ByVal columnName As String, ByVal columnValue As Object)

            SetSQLProps()
            InitSetDefaults()
            LoadByParam(columnName, columnValue)
        End Sub

#End Region


#Region " Schema and Query Accessor  "

        ''' <summary>
        ''' Shared entry point for schema setup. Every constructor and the Schema property call it,
        ''' and repeat calls do no work once the schema exists.
        ''' </summary>
        Protected Shared Sub SetSQLProps()

            GetTableSchema()
        End Sub

        ''' <summary>
        ''' Builds the schema on first access when BaseSchema is still Nothing, so shared callers
        ''' such as CreateQuery and the column accessors can run before any instance exists.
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
        ''' Defines the 13 table columns in a fixed order. The Schema Accessor properties read them
        ''' back by position 0 to 12, so adding, removing or reordering a column here shifts every
        ''' index there.
        ''' </summary>
        Private Shared Sub GetTableSchema()

            ' The flag check keeps the schema from being built and registered twice when several
            ' callers reach this method.
            If Not IsSchemaInitialized Then
                'Schema declaration
                Dim schema As TableSchema.Table = New TableSchema.Table("P_ProfessorAgenda", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
                schema.Columns = New TableSchema.TableColumnCollection()
                schema.SchemaName = "dbo"

                ' The primary key is the only auto-increment and only non-nullable column; Insert
                ' never sets it, so the database supplies the value.
                Dim colvarPkProfessorAgenda As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarPkProfessorAgenda.ColumnName = "PK_ProfessorAgenda"
                colvarPkProfessorAgenda.DataType = DbType.Int32
                colvarPkProfessorAgenda.MaxLength = 0
                colvarPkProfessorAgenda.AutoIncrement = True
                colvarPkProfessorAgenda.IsNullable = False
                colvarPkProfessorAgenda.IsPrimaryKey = True
                colvarPkProfessorAgenda.IsForeignKey = False
                colvarPkProfessorAgenda.IsReadOnly = False
                schema.Columns.Add(colvarPkProfessorAgenda)

                ' This and the other three FK_ integer columns are nullable and have IsForeignKey
                ' False, so the schema records no link to another table for them.
                Dim colvarFkTurma As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarFkTurma.ColumnName = "FK_Turma"
                colvarFkTurma.DataType = DbType.Int32
                colvarFkTurma.MaxLength = 0
                colvarFkTurma.AutoIncrement = False
                colvarFkTurma.IsNullable = True
                colvarFkTurma.IsPrimaryKey = False
                colvarFkTurma.IsForeignKey = False
                colvarFkTurma.IsReadOnly = False
                schema.Columns.Add(colvarFkTurma)

                Dim colvarFkProfessor As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarFkProfessor.ColumnName = "FK_Professor"
                colvarFkProfessor.DataType = DbType.Int32
                colvarFkProfessor.MaxLength = 0
                colvarFkProfessor.AutoIncrement = False
                colvarFkProfessor.IsNullable = True
                colvarFkProfessor.IsPrimaryKey = False
                colvarFkProfessor.IsForeignKey = False
                colvarFkProfessor.IsReadOnly = False
                schema.Columns.Add(colvarFkProfessor)

                Dim colvarFkDisciplina As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarFkDisciplina.ColumnName = "FK_Disciplina"
                colvarFkDisciplina.DataType = DbType.Int32
                colvarFkDisciplina.MaxLength = 0
                colvarFkDisciplina.AutoIncrement = False
                colvarFkDisciplina.IsNullable = True
                colvarFkDisciplina.IsPrimaryKey = False
                colvarFkDisciplina.IsForeignKey = False
                colvarFkDisciplina.IsReadOnly = False
                schema.Columns.Add(colvarFkDisciplina)

                Dim colvarFkAnoLectivoTempoLectivo As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarFkAnoLectivoTempoLectivo.ColumnName = "FK_AnoLectivoTempoLectivo"
                colvarFkAnoLectivoTempoLectivo.DataType = DbType.Int32
                colvarFkAnoLectivoTempoLectivo.MaxLength = 0
                colvarFkAnoLectivoTempoLectivo.AutoIncrement = False
                colvarFkAnoLectivoTempoLectivo.IsNullable = True
                colvarFkAnoLectivoTempoLectivo.IsPrimaryKey = False
                colvarFkAnoLectivoTempoLectivo.IsForeignKey = False
                colvarFkAnoLectivoTempoLectivo.IsReadOnly = False
                schema.Columns.Add(colvarFkAnoLectivoTempoLectivo)

                ' Data, CreatedOn and ModifiedOn are nullable DateTime columns; their property
                ' getters return 1900-01-01 in place of null.
                Dim colvarData As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarData.ColumnName = "Data"
                colvarData.DataType = DbType.DateTime
                colvarData.MaxLength = 0
                colvarData.AutoIncrement = False
                colvarData.IsNullable = True
                colvarData.IsPrimaryKey = False
                colvarData.IsForeignKey = False
                colvarData.IsReadOnly = False
                schema.Columns.Add(colvarData)

                Dim colvarDescricao As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarDescricao.ColumnName = "Descricao"
                ' Descricao is held as non-Unicode text of up to 255 characters.
                colvarDescricao.DataType = DbType.AnsiString
                colvarDescricao.MaxLength = 255
                colvarDescricao.AutoIncrement = False
                colvarDescricao.IsNullable = True
                colvarDescricao.IsPrimaryKey = False
                colvarDescricao.IsForeignKey = False
                colvarDescricao.IsReadOnly = False
                schema.Columns.Add(colvarDescricao)

                ' Start and end times are stored as non-Unicode strings of up to 50 characters,
                ' not as DateTime, so no time format or ordering is enforced at this level.
                Dim colvarHoraInicio As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarHoraInicio.ColumnName = "HoraInicio"
                colvarHoraInicio.DataType = DbType.AnsiString
                colvarHoraInicio.MaxLength = 50
                colvarHoraInicio.AutoIncrement = False
                colvarHoraInicio.IsNullable = True
                colvarHoraInicio.IsPrimaryKey = False
                colvarHoraInicio.IsForeignKey = False
                colvarHoraInicio.IsReadOnly = False
                schema.Columns.Add(colvarHoraInicio)

                Dim colvarHoraTermo As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarHoraTermo.ColumnName = "HoraTermo"
                colvarHoraTermo.DataType = DbType.AnsiString
                colvarHoraTermo.MaxLength = 50
                colvarHoraTermo.AutoIncrement = False
                colvarHoraTermo.IsNullable = True
                colvarHoraTermo.IsPrimaryKey = False
                colvarHoraTermo.IsForeignKey = False
                colvarHoraTermo.IsReadOnly = False
                schema.Columns.Add(colvarHoraTermo)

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

                ' BaseSchema is set before the provider registration below, so the Schema property
                ' sees a built schema from here on, and the provider can resolve P_ProfessorAgenda
                ' in later queries.
                BaseSchema = schema
                'add this schema to the provider
                'so we can query it later
                DataService.Providers("SubSonicProviderTelsaTra").AddSchema("P_ProfessorAgenda", schema)
            End If
        End Sub

        ''' <summary>
        ''' Going through the Schema property ensures the table definition exists before the Query
        ''' is built, even when no instance has been created yet.
        ''' </summary>
        Public Shared Function CreateQuery() As Query

            Return New Query(Schema)
        End Function

#End Region

#Region "Props"

        ''' <summary>
        ''' Read as a plain Integer with no null handling, because the schema declares this column
        ''' non-nullable.
        ''' </summary>
        <XmlAttribute("Pk_ProfessorAgenda")> _
        Public Property Pk_ProfessorAgenda() As Integer

            Get
                Return GetColumnValue(Of Integer)(Columns.Pk_ProfessorAgenda)
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Pk_ProfessorAgenda, value)
            End Set
        End Property

        ''' <summary>
        ''' A null FK_Turma reads back as 0, so 0 cannot be told apart from a missing value here;
        ''' check Fk_TurmaHasValue for that.
        ''' </summary>
        <XmlAttribute("Fk_Turma")> _
        Public Property Fk_Turma() As Integer

            Get
                ' The value is read as Nullable(Of Integer) first, so a database null becomes
                ' Nothing rather than an error, and is then mapped to 0.
                Dim varFk_Turma As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Turma)
                If varFk_Turma Is Nothing Then
                    Return 0
                Else
                    Return CType(varFk_Turma, Integer)
                End If
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Fk_Turma, value)
            End Set
        End Property

        ''' <summary>
        ''' Reports or controls whether FK_Turma is null. XmlIgnore leaves this helper out of XML
        ''' serialization, so only the value attribute is written.
        ''' </summary>
        <XmlIgnore()> _
       Public Property Fk_TurmaHasValue() As Boolean


            Get
                If Not GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Turma) Is Nothing Then

                    Return True

                Else

                    Return False

                End If
            End Get
            Set(ByVal value As Boolean)
                ' Setting False stores Nothing, which clears the column to null. Setting True
                ' stores 0 only when the column is null; for example, if FK_Turma is 7 it stays 7,
                ' and if it is null it becomes 0.
                If (value = False) Then
                    SetColumnValue(Columns.Fk_Turma, Nothing)
                Else
                    If (value = True And GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Turma) Is Nothing) Then
                        SetColumnValue(Columns.Fk_Turma, 0)
                    End If
                End If
            End Set
        End Property


        ''' <summary>
        ''' Same null-to-0 mapping as Fk_Turma; Fk_ProfessorHasValue tells a stored 0 from null.
        ''' </summary>
        <XmlAttribute("Fk_Professor")> _
        Public Property Fk_Professor() As Integer

            Get
                Dim varFk_Professor As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Professor)
                If varFk_Professor Is Nothing Then
                    Return 0
                Else
                    Return CType(varFk_Professor, Integer)
                End If
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Fk_Professor, value)
            End Set
        End Property

        ''' <summary>
        ''' False nulls FK_Professor; True puts in 0 only when the column is currently null and
        ''' otherwise leaves the value alone.
        ''' </summary>
        <XmlIgnore()> _
       Public Property Fk_ProfessorHasValue() As Boolean


            Get
                If Not GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Professor) Is Nothing Then

                    Return True

                Else

                    Return False

                End If
            End Get
            Set(ByVal value As Boolean)
                If (value = False) Then
                    SetColumnValue(Columns.Fk_Professor, Nothing)
                Else
                    If (value = True And GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Professor) Is Nothing) Then
                        SetColumnValue(Columns.Fk_Professor, 0)
                    End If
                End If
            End Set
        End Property


        ''' <summary>
        ''' Null FK_Disciplina reads as 0; use Fk_DisciplinaHasValue to tell a stored 0 from null.
        ''' </summary>
        <XmlAttribute("Fk_Disciplina")> _
        Public Property Fk_Disciplina() As Integer

            Get
                Dim varFk_Disciplina As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Disciplina)
                If varFk_Disciplina Is Nothing Then
                    Return 0
                Else
                    Return CType(varFk_Disciplina, Integer)
                End If
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Fk_Disciplina, value)
            End Set
        End Property

        ''' <summary>
        ''' False clears FK_Disciplina to null; True sets 0 only if it was null.
        ''' </summary>
        <XmlIgnore()> _
       Public Property Fk_DisciplinaHasValue() As Boolean


            Get
                If Not GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Disciplina) Is Nothing Then

                    Return True

                Else

                    Return False

                End If
            End Get
            Set(ByVal value As Boolean)
                If (value = False) Then
                    SetColumnValue(Columns.Fk_Disciplina, Nothing)
                Else
                    If (value = True And GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Disciplina) Is Nothing) Then
                        SetColumnValue(Columns.Fk_Disciplina, 0)
                    End If
                End If
            End Set
        End Property


        ''' <summary>
        ''' Null FK_AnoLectivoTempoLectivo reads as 0, following the same pattern as the other
        ''' integer FK_ columns.
        ''' </summary>
        <XmlAttribute("Fk_AnoLectivoTempoLectivo")> _
        Public Property Fk_AnoLectivoTempoLectivo() As Integer

            Get
                Dim varFk_AnoLectivoTempoLectivo As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_AnoLectivoTempoLectivo)
                If varFk_AnoLectivoTempoLectivo Is Nothing Then
                    Return 0
                Else
                    Return CType(varFk_AnoLectivoTempoLectivo, Integer)
                End If
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Fk_AnoLectivoTempoLectivo, value)
            End Set
        End Property

        ''' <summary>
        ''' False nulls the column; True fills in 0 only when it is null.
        ''' </summary>
        <XmlIgnore()> _
       Public Property Fk_AnoLectivoTempoLectivoHasValue() As Boolean


            Get
                If Not GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_AnoLectivoTempoLectivo) Is Nothing Then

                    Return True

                Else

                    Return False

                End If
            End Get
            Set(ByVal value As Boolean)
                If (value = False) Then
                    SetColumnValue(Columns.Fk_AnoLectivoTempoLectivo, Nothing)
                Else
                    If (value = True And GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_AnoLectivoTempoLectivo) Is Nothing) Then
                        SetColumnValue(Columns.Fk_AnoLectivoTempoLectivo, 0)
                    End If
                End If
            End Set
        End Property


        ''' <summary>
        ''' A null Data reads back as 1 January 1900. A real stored 1900-01-01 looks the same, so
        ''' DataHasValue is the only way to detect null.
        ''' </summary>
        <XmlAttribute("Data")> _
        Public Property Data() As DateTime

            Get
                Dim varData As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.Data)
                If varData Is Nothing Then
                    Return New DateTime(1900, 1, 1)
                Else
                    Return CType(varData, DateTime)
                End If
            End Get
            Set(ByVal value As DateTime)
                SetColumnValue(Columns.Data, value)
            End Set
        End Property

        ''' <summary>
        ''' Setting True on a null Data stores 1900-01-01, the same value the getter reports for
        ''' null, so the value seen does not change but the column stops being null.
        ''' </summary>
        <XmlIgnore()> _
       Public Property DataHasValue() As Boolean


            Get
                If Not GetColumnValue(Of Nullable(Of DateTime))(Columns.Data) Is Nothing Then

                    Return True

                Else

                    Return False

                End If
            End Get
            Set(ByVal value As Boolean)
                If (value = False) Then
                    SetColumnValue(Columns.Data, Nothing)
                Else
                    If (value = True And GetColumnValue(Of Nullable(Of DateTime))(Columns.Data) Is Nothing) Then
                        SetColumnValue(Columns.Data, New DateTime(1900, 1, 1))
                    End If
                End If
            End Set
        End Property


        ''' <summary>
        ''' String columns have no HasValue pair; a null column comes back as whatever
        ''' GetColumnValue returns for it, and callers should allow for Nothing.
        ''' </summary>
        <XmlAttribute("Descricao")> _
        Public Property Descricao() As String

            Get
                Return GetColumnValue(Of String)(Columns.Descricao)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.Descricao, value)
            End Set
        End Property

        ''' <summary>
        ''' Text up to 50 characters; the schema puts no time format on it.
        ''' </summary>
        <XmlAttribute("HoraInicio")> _
        Public Property HoraInicio() As String

            Get
                Return GetColumnValue(Of String)(Columns.HoraInicio)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.HoraInicio, value)
            End Set
        End Property

        <XmlAttribute("HoraTermo")> _
        Public Property HoraTermo() As String

            Get
                Return GetColumnValue(Of String)(Columns.HoraTermo)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.HoraTermo, value)
            End Set
        End Property

        ''' <summary>
        ''' Null CreatedOn reads as 1900-01-01; CreatedOnHasValue distinguishes a real value.
        ''' </summary>
        <XmlAttribute("CreatedOn")> _
        Public Property CreatedOn() As DateTime

            Get
                Dim varCreatedOn As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn)
                If varCreatedOn Is Nothing Then
                    Return New DateTime(1900, 1, 1)
                Else
                    Return CType(varCreatedOn, DateTime)
                End If
            End Get
            Set(ByVal value As DateTime)
                SetColumnValue(Columns.CreatedOn, value)
            End Set
        End Property

        ''' <summary>
        ''' False clears CreatedOn to null; True stores 1900-01-01 only when it is currently null.
        ''' </summary>
        <XmlIgnore()> _
       Public Property CreatedOnHasValue() As Boolean


            Get
                If Not GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn) Is Nothing Then

                    Return True

                Else

                    Return False

                End If
            End Get
            Set(ByVal value As Boolean)
                If (value = False) Then
                    SetColumnValue(Columns.CreatedOn, Nothing)
                Else
                    If (value = True And GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn) Is Nothing) Then
                        SetColumnValue(Columns.CreatedOn, New DateTime(1900, 1, 1))
                    End If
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
        ''' Null ModifiedOn reads as 1900-01-01, like CreatedOn.
        ''' </summary>
        <XmlAttribute("ModifiedOn")> _
        Public Property ModifiedOn() As DateTime

            Get
                Dim varModifiedOn As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn)
                If varModifiedOn Is Nothing Then
                    Return New DateTime(1900, 1, 1)
                Else
                    Return CType(varModifiedOn, DateTime)
                End If
            End Get
            Set(ByVal value As DateTime)
                SetColumnValue(Columns.ModifiedOn, value)
            End Set
        End Property

        ''' <summary>
        ''' False nulls ModifiedOn; True stores 1900-01-01 only if it is null.
        ''' </summary>
        <XmlIgnore()> _
       Public Property ModifiedOnHasValue() As Boolean


            Get
                If Not GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn) Is Nothing Then

                    Return True

                Else

                    Return False

                End If
            End Get
            Set(ByVal value As Boolean)
                If (value = False) Then
                    SetColumnValue(Columns.ModifiedOn, Nothing)
                Else
                    If (value = True And GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn) Is Nothing) Then
                        SetColumnValue(Columns.ModifiedOn, New DateTime(1900, 1, 1))
                    End If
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


#Region " ActiveRecord Support Methods "

        ''' <summary>
        ''' Inserts a record, can be used with the Object Data Source
        ''' </summary>
        Public Overloads Shared Sub Insert(ByVal varFk_Turma As Integer, ByVal varFk_Professor As Integer, ByVal varFk_Disciplina As Integer, ByVal varFk_AnoLectivoTempoLectivo As Integer, ByVal varData As DateTime, ByVal varDescricao As String, ByVal varHoraInicio As String, ByVal varHoraTermo As String, ByVal varCreatedOn As DateTime, ByVal varCreatedBy As String, ByVal varModifiedOn As DateTime, ByVal varModifiedBy As String)

            ' The parameterless constructor marks the item new, so the Save below inserts a row.
            ' No primary key is assigned, because the database generates it.
            Dim item As ProfessorAgenda = New ProfessorAgenda()

            ' The integer and DateTime setters always write a value, so rows inserted through this
            ' method never hold null in those columns; a caller passing 0 stores 0, not null.
            item.Fk_Turma = varFk_Turma
            item.Fk_Professor = varFk_Professor
            item.Fk_Disciplina = varFk_Disciplina
            item.Fk_AnoLectivoTempoLectivo = varFk_AnoLectivoTempoLectivo
            item.Data = varData
            item.Descricao = varDescricao
            item.HoraInicio = varHoraInicio
            item.HoraTermo = varHoraTermo
            item.CreatedOn = varCreatedOn
            item.CreatedBy = varCreatedBy
            item.ModifiedOn = varModifiedOn
            item.ModifiedBy = varModifiedBy

            ' In a web request the user name comes from HttpContext; otherwise, as in services or
            ' tests, the thread principal's identity name is passed to Save.
            If System.Web.HttpContext.Current IsNot Nothing Then
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        End Sub

        ''' <summary>
        ''' Updates a record, can be used with the Object Data Source
        ''' </summary>
        Public Overloads Shared Sub Update(ByVal varPk_ProfessorAgenda As Integer, ByVal varFk_Turma As Integer, ByVal varFk_Professor As Integer, ByVal varFk_Disciplina As Integer, ByVal varFk_AnoLectivoTempoLectivo As Integer, ByVal varData As DateTime, ByVal varDescricao As String, ByVal varHoraInicio As String, ByVal varHoraTermo As String, ByVal varCreatedOn As DateTime, ByVal varCreatedBy As String, ByVal varModifiedOn As DateTime, ByVal varModifiedBy As String)

            ' The row is not loaded first. A fresh instance is filled from the arguments, so every
            ' column is overwritten, and omitted values become 0, 1900-01-01 or Nothing rather
            ' than keeping their stored values.
            Dim item As ProfessorAgenda = New ProfessorAgenda()

            ' The primary key chooses which row the update targets; a key matching no row changes
            ' nothing in the table.
            item.Pk_ProfessorAgenda = varPk_ProfessorAgenda

            item.Fk_Turma = varFk_Turma
            item.Fk_Professor = varFk_Professor
            item.Fk_Disciplina = varFk_Disciplina
            item.Fk_AnoLectivoTempoLectivo = varFk_AnoLectivoTempoLectivo
            item.Data = varData
            item.Descricao = varDescricao
            item.HoraInicio = varHoraInicio
            item.HoraTermo = varHoraTermo
            item.CreatedOn = varCreatedOn
            item.CreatedBy = varCreatedBy
            item.ModifiedOn = varModifiedOn
            item.ModifiedBy = varModifiedBy
            ' Clearing IsNew makes Save issue an update for this key instead of inserting a new
            ' row.
            item.IsNew = False

            ' The user name is chosen the same way as in Insert.
            If System.Web.HttpContext.Current IsNot Nothing Then
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        End Sub


#End Region

#Region " Schema Accessor "

        ''' <summary>
        ''' Columns are returned by position, so index 0 is valid only while PK_ProfessorAgenda is
        ''' the first column added in GetTableSchema.
        ''' </summary>
        Public Shared ReadOnly Property Pk_ProfessorAgendaColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(0)
            End Get
        End Property

        ''' <summary>
        ''' Index 1 matches FK_Turma, the second column added in GetTableSchema.
        ''' </summary>
        Public Shared ReadOnly Property Fk_TurmaColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(1)
            End Get
        End Property

        Public Shared ReadOnly Property Fk_ProfessorColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(2)
            End Get
        End Property

        Public Shared ReadOnly Property Fk_DisciplinaColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(3)
            End Get
        End Property

        Public Shared ReadOnly Property Fk_AnoLectivoTempoLectivoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(4)
            End Get
        End Property

        ''' <summary>
        ''' Index 5 matches Data, the sixth column added.
        ''' </summary>
        Public Shared ReadOnly Property DataColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(5)
            End Get
        End Property

        Public Shared ReadOnly Property DescricaoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(6)
            End Get
        End Property

        Public Shared ReadOnly Property HoraInicioColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(7)
            End Get
        End Property

        Public Shared ReadOnly Property HoraTermoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(8)
            End Get
        End Property

        Public Shared ReadOnly Property CreatedOnColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(9)
            End Get
        End Property

        Public Shared ReadOnly Property CreatedByColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(10)
            End Get
        End Property

        Public Shared ReadOnly Property ModifiedOnColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(11)
            End Get
        End Property

        Public Shared ReadOnly Property ModifiedByColumn() As TableSchema.TableColumn
            Get
                ' Index 12 is the last of the 13 columns, ModifiedBy.
                Return Schema.Columns(12)
            End Get
        End Property

#End Region

#Region "Columns Struct"

        ''' <summary>
        ''' Holds the column names used by the property getters, setters and LoadByParam. Each
        ''' string must equal the ColumnName set in GetTableSchema, or the lookups will not find the
        ''' column.
        ''' </summary>
        Public Structure Columns

            ''' <summary>
            ''' A Visual Basic Structure must declare at least one instance member, and this field
            ''' meets that rule; the names themselves are the shared fields below.
            ''' </summary>
            Dim x As Integer

            ''' <summary>
            ''' These fields are Shared and not ReadOnly, so assigning to one changes the column
            ''' name seen by every ProfessorAgenda instance.
            ''' </summary>
            Public Shared Pk_ProfessorAgenda As String = "PK_ProfessorAgenda"
            Public Shared Fk_Turma As String = "FK_Turma"
            Public Shared Fk_Professor As String = "FK_Professor"
            Public Shared Fk_Disciplina As String = "FK_Disciplina"
            Public Shared Fk_AnoLectivoTempoLectivo As String = "FK_AnoLectivoTempoLectivo"
            Public Shared Data As String = "Data"
            Public Shared Descricao As String = "Descricao"
            Public Shared HoraInicio As String = "HoraInicio"
            Public Shared HoraTermo As String = "HoraTermo"
            Public Shared CreatedOn As String = "CreatedOn"
            Public Shared CreatedBy As String = "CreatedBy"
            Public Shared ModifiedOn As String = "ModifiedOn"
            Public Shared ModifiedBy As String = "ModifiedBy"

        End Structure

#End Region

    End Class

End Namespace
