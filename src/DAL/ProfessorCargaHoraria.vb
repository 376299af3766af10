' Maps one row of the dbo P_ProfessorCargaHoraria table onto a SubSonic ActiveRecord, using a
' table schema that is built once and shared by every instance. Each constructor builds the schema
' first, then sets defaults or loads a row. Typed properties read and write column values through
' the names held in Columns. Each nullable column gets two properties: a value property that turns
' null into a fixed placeholder, and a HasValue flag that reports null or forces it. The shared
' Insert and Update methods build a record from their arguments and save it under the current web
' or thread user name.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports SubSonic
Imports SubSonic.Utilities
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.Web

Namespace DAL
    ''' <summary>
    ''' ActiveRecord class which wraps the P_ProfessorCargaHoraria table.
    ''' </summary>
    <Serializable()> _
    Public Class ProfessorCargaHorarium
        Inherits ActiveRecord(Of ProfessorCargaHorarium)

        #Region " Constructors "

        ''' <summary>
        ''' Starts a blank record: the schema is set up before SetDefaults runs so the column list
        ''' exists, and MarkNew makes the next Save an insert.
        ''' </summary>
        Public Sub New()
            SetSQLProps()
            InitSetDefaults
            MarkNew()
        End Sub

        ''' <summary>
        ''' Unlike the parameterless constructor, this one never calls SetDefaults; database
        ''' defaults are applied only when useDatabaseDefaults is True, so False leaves the columns
        ''' unset.
        ''' </summary>
        Public Sub New(ByVal useDatabaseDefaults As Boolean)
            SetSQLProps()
            If useDatabaseDefaults Then
                ForceDefaults()
            End If
            MarkNew()
        End Sub
        ''' <summary>
        ''' Wraps SetDefaults so that three of the four constructors apply column defaults the same
        ''' way before they mark or load the record.
        ''' </summary>
        Private Sub InitSetDefaults()
            SetDefaults()
        End Sub

        ''' <summary>
        ''' Applies defaults first and then loads the row whose primary key matches keyID, so loaded
        ''' values replace the defaults.
        ''' </summary>
        Public Sub New(ByVal keyID As Object)
           SetSQLProps()
           InitSetDefaults
           LoadByKey(keyID)
        End Sub

        ''' <summary>
        ''' Same as the key constructor, but the row is looked up by the column named in columnName,
        ''' which should be one of the Columns names.
        ''' </summary>
        Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
            SetSQLProps()
            InitSetDefaults
            LoadByParam(columnName, columnValue)
        End Sub

        #End Region

        #Region " Schema and Query Accessor  "

        ''' <summary>
        ''' Shared entry point that constructors and Schema use to make sure the table schema
        ''' exists; it only delegates to GetTableSchema.
        ''' </summary>
        Protected Shared Sub SetSQLProps()
            GetTableSchema()
        End Sub

        ''' <summary>
        ''' Builds the schema lazily: the first access with no BaseSchema runs SetSQLProps, so
        ''' shared callers such as CreateQuery and the column accessors work even before any
        ''' instance exists.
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
        ''' Runs its body at most once per initialized schema, guarded by IsSchemaInitialized.
        ''' Columns are added in a fixed order, and the positional accessors in the Columns Struct
        ''' region depend on that order.
        ''' </summary>
        Private Shared Sub GetTableSchema() 
            If Not IsSchemaInitialized Then
                'Schema declaration
                Dim schema As New TableSchema.Table("P_ProfessorCargaHoraria", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
                ' Starts from an empty column collection, so the order of the Add calls below
                ' decides each column's index, from 0 to 9.
                schema.Columns = New TableSchema.TableColumnCollection()
                schema.SchemaName = "dbo"
                'columns

                Dim colvarPk_ProfessorCargaHoraria As New TableSchema.TableColumn(schema)
                ' The key is an auto-incremented, non-nullable Int32, so Insert never sets it and
                ' the database supplies it on save.
                colvarPk_ProfessorCargaHoraria.ColumnName = "PK_ProfessorCargaHoraria"
                colvarPk_ProfessorCargaHoraria.DataType = DbType.Int32
                colvarPk_ProfessorCargaHoraria.MaxLength = 0
                colvarPk_ProfessorCargaHoraria.AutoIncrement = true
                colvarPk_ProfessorCargaHoraria.IsNullable = false
                colvarPk_ProfessorCargaHoraria.IsPrimaryKey = true
                colvarPk_ProfessorCargaHoraria.IsForeignKey = false
                colvarPk_ProfessorCargaHoraria.IsReadOnly = false
                schema.Columns.Add(colvarPk_ProfessorCargaHoraria)

                ' This and the other FK_ columns are nullable Int32 and none of them is flagged as
                ' a foreign key, so the schema itself defines no relations.
                Dim colvarFk_Professor As New TableSchema.TableColumn(schema)
                colvarFk_Professor.ColumnName = "FK_Professor"
                colvarFk_Professor.DataType = DbType.Int32
                colvarFk_Professor.MaxLength = 0
                colvarFk_Professor.AutoIncrement = false
                colvarFk_Professor.IsNullable = true
                colvarFk_Professor.IsPrimaryKey = false
                colvarFk_Professor.IsForeignKey = false
                colvarFk_Professor.IsReadOnly = false
                schema.Columns.Add(colvarFk_Professor)

                Dim colvarFk_Turma As New TableSchema.TableColumn(schema)
                colvarFk_Turma.ColumnName = "FK_Turma"
                colvarFk_Turma.DataType = DbType.Int32
                colvarFk_Turma.MaxLength = 0
                colvarFk_Turma.AutoIncrement = false
                colvarFk_Turma.IsNullable = true
                colvarFk_Turma.IsPrimaryKey = false
                colvarFk_Turma.IsForeignKey = false
                colvarFk_Turma.IsReadOnly = false
                schema.Columns.Add(colvarFk_Turma)

                Dim colvarFk_Disciplina As New TableSchema.TableColumn(schema)
                colvarFk_Disciplina.ColumnName = "FK_Disciplina"
                colvarFk_Disciplina.DataType = DbType.Int32
                colvarFk_Disciplina.MaxLength = 0
                colvarFk_Disciplina.AutoIncrement = false
                colvarFk_Disciplina.IsNullable = true
                colvarFk_Disciplina.IsPrimaryKey = false
                colvarFk_Disciplina.IsForeignKey = false
                colvarFk_Disciplina.IsReadOnly = false
                schema.Columns.Add(colvarFk_Disciplina)

                Dim colvarFk_OfertaTurno As New TableSchema.TableColumn(schema)
                colvarFk_OfertaTurno.ColumnName = "FK_OfertaTurno"
                colvarFk_OfertaTurno.DataType = DbType.Int32
                colvarFk_OfertaTurno.MaxLength = 0
                colvarFk_OfertaTurno.AutoIncrement = false
                colvarFk_OfertaTurno.IsNullable = true
                colvarFk_OfertaTurno.IsPrimaryKey = false
                colvarFk_OfertaTurno.IsForeignKey = false
                colvarFk_OfertaTurno.IsReadOnly = false
                schema.Columns.Add(colvarFk_OfertaTurno)

                Dim colvarCargaHoraria As New TableSchema.TableColumn(schema)
                ' The hours value is stored as a nullable Double, which is why its property falls
                ' back to 0.0 rather than 0.
                colvarCargaHoraria.ColumnName = "CargaHoraria"
                colvarCargaHoraria.DataType = DbType.Double
                colvarCargaHoraria.MaxLength = 0
                colvarCargaHoraria.AutoIncrement = false
                colvarCargaHoraria.IsNullable = true
                colvarCargaHoraria.IsPrimaryKey = false
                colvarCargaHoraria.IsForeignKey = false
                colvarCargaHoraria.IsReadOnly = false
                schema.Columns.Add(colvarCargaHoraria)

                Dim colvarCreatedOn As New TableSchema.TableColumn(schema)
                colvarCreatedOn.ColumnName = "CreatedOn"
                colvarCreatedOn.DataType = DbType.DateTime
                colvarCreatedOn.MaxLength = 0
                colvarCreatedOn.AutoIncrement = false
                colvarCreatedOn.IsNullable = true
                colvarCreatedOn.IsPrimaryKey = false
                colvarCreatedOn.IsForeignKey = false
                colvarCreatedOn.IsReadOnly = false
                schema.Columns.Add(colvarCreatedOn)

                Dim colvarCreatedBy As New TableSchema.TableColumn(schema)
                ' The user-name columns are non-Unicode strings limited to 50 characters; they
                ' hold the values given to the CreatedBy and ModifiedBy properties.
                colvarCreatedBy.ColumnName = "CreatedBy"
                colvarCreatedBy.DataType = DbType.AnsiString
                colvarCreatedBy.MaxLength = 50
                colvarCreatedBy.AutoIncrement = false
                colvarCreatedBy.IsNullable = true
                colvarCreatedBy.IsPrimaryKey = false
                colvarCreatedBy.IsForeignKey = false
                colvarCreatedBy.IsReadOnly = false
                schema.Columns.Add(colvarCreatedBy)

                Dim colvarModifiedOn As New TableSchema.TableColumn(schema)
                colvarModifiedOn.ColumnName = "ModifiedOn"
                colvarModifiedOn.DataType = DbType.DateTime
                colvarModifiedOn.MaxLength = 0
                colvarModifiedOn.AutoIncrement = false
                colvarModifiedOn.IsNullable = true
                colvarModifiedOn.IsPrimaryKey = false
                colvarModifiedOn.IsForeignKey = false
                colvarModifiedOn.IsReadOnly = false
                schema.Columns.Add(colvarModifiedOn)

                Dim colvarModifiedBy As New TableSchema.TableColumn(schema)
                colvarModifiedBy.ColumnName = "ModifiedBy"
                colvarModifiedBy.DataType = DbType.AnsiString
                colvarModifiedBy.MaxLength = 50
                colvarModifiedBy.AutoIncrement = false
                colvarModifiedBy.IsNullable = true
                colvarModifiedBy.IsPrimaryKey = false
                colvarModifiedBy.IsForeignKey = false
                colvarModifiedBy.IsReadOnly = false
                schema.Columns.Add(colvarModifiedBy)

                ' Stores the finished schema as the shared BaseSchema and registers it with the
                ' provider under the table name, so later lookups by name find the same object.
                BaseSchema = schema
                'add this schema to the provider
                'so we can query it later
                DataService.Providers("SubSonicProviderTelsaTra").AddSchema("P_ProfessorCargaHoraria",schema)
            End If
        End Sub


#End Region

#Region "Query Accessor"
	    ''' <summary>
	    ''' Goes through the Schema property rather than BaseSchema, so calling it first on a fresh
	    ''' process still builds the schema.
	    ''' </summary>
	    Public Shared Function CreateQuery() As Query
	        Return New Query(Schema)
	    End Function
#End Region

#Region "Properties"

	''' <summary>
	''' The key is read as a plain Integer with no null fallback, since the schema declares it
	''' non-nullable.
	''' </summary>
	<XmlAttribute("Pk_ProfessorCargaHoraria")> _
	Public Property [Pk_ProfessorCargaHoraria]() As Integer
		Get
			Return GetColumnValue(Of Integer)(Columns.Pk_ProfessorCargaHoraria)
		End Get
		Set
			SetColumnValue(Columns.Pk_ProfessorCargaHoraria, value)
		End Set
	End Property

	<XmlAttribute("Fk_Professor")> _
	Public Property [Fk_Professor]() As Integer
		Get
			' A database null reads as 0, so 0 cannot tell "no professor" apart from a stored 0;
			' use Fk_ProfessorHasValue for that. For example, a NULL FK_Professor gives
			' Fk_Professor = 0 and Fk_ProfessorHasValue = False.
			Return If(GetColumnValue(Of Int32?)(Columns.Fk_Professor), 0)
		End Get
		Set
			SetColumnValue(Columns.Fk_Professor, value)
		End Set
	End Property

  <XmlIgnore()> _
  Public Property [Fk_ProfessorHasValue]() As Boolean
	Get
	    ' True only when the column holds an actual Int32 rather than null.
	    If GetColumnValue(Of Int32?)(Columns.Fk_Professor).HasValue Then Return True Else Return False
	End Get
	Set(value As Boolean)
	    ' Setting False writes null; setting True writes 0 only when the column is currently null,
	    ' so an existing value such as 42 stays as it is.
	    If Not value Then
	        SetColumnValue(Columns.Fk_Professor, CType(Nothing, Int32?))
		ElseIf value And Not GetColumnValue(Of Int32?)(Columns.Fk_Professor).HasValue Then
	        SetColumnValue(Columns.Fk_Professor, CType(0, Int32?))
        End If
	End Set
  End Property

	<XmlAttribute("Fk_Turma")> _
	Public Property [Fk_Turma]() As Integer
		Get
			' Like Fk_Professor, a null FK_Turma reads as 0; check Fk_TurmaHasValue to tell the
			' two apart.
			Return If(GetColumnValue(Of Int32?)(Columns.Fk_Turma), 0)
		End Get
		Set
			SetColumnValue(Columns.Fk_Turma, value)
		End Set
	End Property

  <XmlIgnore()> _
  Public Property [Fk_TurmaHasValue]() As Boolean
	Get
	    If GetColumnValue(Of Int32?)(Columns.Fk_Turma).HasValue Then Return True Else Return False
	End Get
	Set(value As Boolean)
	    ' False clears the column to null; True fills in 0 only if it was null.
	    If Not value Then
	        SetColumnValue(Columns.Fk_Turma, CType(Nothing, Int32?))
		ElseIf value And Not GetColumnValue(Of Int32?)(Columns.Fk_Turma).HasValue Then
	        SetColumnValue(Columns.Fk_Turma, CType(0, Int32?))
        End If
	End Set
  End Property

	<XmlAttribute("Fk_Disciplina")> _
	Public Property [Fk_Disciplina]() As Integer
		Get
			' Null reads as 0; Fk_DisciplinaHasValue gives the real null state.
			Return If(GetColumnValue(Of Int32?)(Columns.Fk_Disciplina), 0)
		End Get
		Set
			SetColumnValue(Columns.Fk_Disciplina, value)
		End Set
	End Property

  <XmlIgnore()> _
  Public Property [Fk_DisciplinaHasValue]() As Boolean
	Get
	    If GetColumnValue(Of Int32?)(Columns.Fk_Disciplina).HasValue Then Return True Else Return False
	End Get
	Set(value As Boolean)
	    If Not value Then
	        SetColumnValue(Columns.Fk_Disciplina, CType(Nothing, Int32?))
		ElseIf value And Not GetColumnValue(Of Int32?)(Columns.Fk_Disciplina).HasValue Then
	        SetColumnValue(Columns.Fk_Disciplina, CType(0, Int32?))
        End If
	End Set
  End Property

	<XmlAttribute("Fk_OfertaTurno")> _
	Public Property [Fk_OfertaTurno]() As Integer
		Get
			' Null reads as 0; Fk_OfertaTurnoHasValue gives the real null state.
			Return If(GetColumnValue(Of Int32?)(Columns.Fk_OfertaTurno), 0)
		End Get
		Set
			SetColumnValue(Columns.Fk_OfertaTurno, value)
		End Set
	End Property

  <XmlIgnore()> _
  Public Property [Fk_OfertaTurnoHasValue]() As Boolean
	Get
	    If GetColumnValue(Of Int32?)(Columns.Fk_OfertaTurno).HasValue Then Return True Else Return False
	End Get
	Set(value As Boolean)
	    If Not value Then
	        SetColumnValue(Columns.Fk_OfertaTurno, CType(Nothing, Int32?))
		ElseIf value And Not GetColumnValue(Of Int32?)(Columns.Fk_OfertaTurno).HasValue Then
	        SetColumnValue(Columns.Fk_OfertaTurno, CType(0, Int32?))
        End If
	End Set
  End Property

	<XmlAttribute("CargaHoraria")> _
	Public Property [CargaHoraria]() As Double
		Get
			' A null CargaHoraria reads as 0.0, the same value as a stored zero.
			Return If(GetColumnValue(Of Double?)(Columns.CargaHoraria), 0.0)
		End Get
		Set
			SetColumnValue(Columns.CargaHoraria, value)
		End Set
	End Property

  <XmlIgnore()> _
  Public Property [CargaHorariaHasValue]() As Boolean
	Get
	    If GetColumnValue(Of Double?)(Columns.CargaHoraria).HasValue Then Return True Else Return False
	End Get
	Set(value As Boolean)
	    ' False writes null; True writes zero only when the column is null, keeping any existing
	    ' figure such as 12.5.
	    If Not value Then
	        SetColumnValue(Columns.CargaHoraria, CType(Nothing, Double?))
		ElseIf value And Not GetColumnValue(Of Double?)(Columns.CargaHoraria).HasValue Then
	        SetColumnValue(Columns.CargaHoraria, 0)
        End If
	End Set
  End Property

	<XmlAttribute("CreatedOn")> _
	Public Property [CreatedOn]() As DateTime
		Get
			' A null CreatedOn reads as 1 January 1900, and setting CreatedOnHasValue to True
			' stores that same date, so the placeholder looks the same whether it comes from null
			' or was stored.
			Return If(GetColumnValue(Of DateTime?)(Columns.CreatedOn), New DateTime(1900, 01, 01))
		End Get
		Set
			SetColumnValue(Columns.CreatedOn, value)
		End Set
	End Property

  <XmlIgnore()> _
  Public Property [CreatedOnHasValue]() As Boolean
	Get
	    If GetColumnValue(Of DateTime?)(Columns.CreatedOn).HasValue Then Return True Else Return False
	End Get
	Set(value As Boolean)
	    If Not value Then
	        SetColumnValue(Columns.CreatedOn, CType(Nothing, DateTime?))
		ElseIf value And Not GetColumnValue(Of DateTime?)(Columns.CreatedOn).HasValue Then
	        ' Stores the same 1900-01-01 placeholder that the getter returns for null.
	        SetColumnValue(Columns.CreatedOn, CType(new DateTime(1900, 01, 01), DateTime?))
        End If
	End Set
  End Property

	<XmlAttribute("CreatedBy")> _
	Public Property [CreatedBy]() As String
		Get
			' Unlike the value-type columns, a null CreatedBy comes back as Nothing with no
			' placeholder.
			Return GetColumnValue(Of String)(Columns.CreatedBy)
		End Get
		Set
			SetColumnValue(Columns.CreatedBy, value)
		End Set
	End Property

	<XmlAttribute("ModifiedOn")> _
	Public Property [ModifiedOn]() As DateTime
		Get
			' A null ModifiedOn reads as 1 January 1900, matching the placeholder that
			' ModifiedOnHasValue writes.
			Return If(GetColumnValue(Of DateTime?)(Columns.ModifiedOn), New DateTime(1900, 01, 01))
		End Get
		Set
			SetColumnValue(Columns.ModifiedOn, value)
		End Set
	End Property

  <XmlIgnore()> _
  Public Property [ModifiedOnHasValue]() As Boolean
	Get
	    If GetColumnValue(Of DateTime?)(Columns.ModifiedOn).HasValue Then Return True Else Return False
	End Get
	Set(value As Boolean)
	    If Not value Then
	        SetColumnValue(Columns.ModifiedOn, CType(Nothing, DateTime?))
		ElseIf value And Not GetColumnValue(Of DateTime?)(Columns.ModifiedOn).HasValue Then
	        SetColumnValue(Columns.ModifiedOn, CType(new DateTime(1900, 01, 01), DateTime?))
        End If
	End Set
  End Property

	<XmlAttribute("ModifiedBy")> _
	Public Property [ModifiedBy]() As String
		Get
			Return GetColumnValue(Of String)(Columns.ModifiedBy)
		End Get
		Set
			SetColumnValue(Columns.ModifiedBy, value)
		End Set
	End Property


#End Region


#Region "ForeignKey Properties"

#End Region

#Region "Methods"
    ''' <summary>
    ''' Every column is assigned from a non-nullable argument, so a row inserted here never has null
    ''' columns; to keep a column null, build the record and use its HasValue property instead. The
    ''' parameterless constructor has already marked the record as new, so Save inserts it.
    ''' </summary>
    Public Shared Sub Insert(varFk_Professor As  Integer ,varFk_Turma As  Integer ,varFk_Disciplina As  Integer ,varFk_OfertaTurno As  Integer ,varCargaHoraria As  Double ,varCreatedOn As  DateTime ,varCreatedBy As  String ,varModifiedOn As  DateTime ,varModifiedBy As  String )
		Dim item As New ProfessorCargaHorarium()
        item.Fk_Professor = varFk_Professor
        item.Fk_Turma = varFk_Turma
        item.Fk_Disciplina = varFk_Disciplina
        item.Fk_OfertaTurno = varFk_OfertaTurno
        item.CargaHoraria = varCargaHoraria
        item.CreatedOn = varCreatedOn
        item.CreatedBy = varCreatedBy
        item.ModifiedOn = varModifiedOn
        item.ModifiedBy = varModifiedBy

	    ' Outside a web request HttpContext.Current is Nothing, so the save is credited to the
	    ' thread principal's name; inside a request it is credited to the request user's name.
	    If HttpContext.Current Is Nothing Then
	        item.Save(Threading.Thread.CurrentPrincipal.Identity.Name)
	    Else
	        item.Save(HttpContext.Current.User.Identity.Name)
	    End If
	End Sub

    ''' <summary>
    ''' Overwrites every column of the row whose key is varPk_ProfessorCargaHoraria without loading
    ''' it first, so any column the caller leaves at a default value is written as that value.
    ''' </summary>
    Public Shared Sub Update(varPk_ProfessorCargaHoraria As  Integer ,varFk_Professor As  Integer ,varFk_Turma As  Integer ,varFk_Disciplina As  Integer ,varFk_OfertaTurno As  Integer ,varCargaHoraria As  Double ,varCreatedOn As  DateTime ,varCreatedBy As  String ,varModifiedOn As  DateTime ,varModifiedBy As  String )
		Dim item As New ProfessorCargaHorarium()
        item.Pk_ProfessorCargaHoraria = varPk_ProfessorCargaHoraria
        item.Fk_Professor = varFk_Professor
        item.Fk_Turma = varFk_Turma
        item.Fk_Disciplina = varFk_Disciplina
        item.Fk_OfertaTurno = varFk_OfertaTurno
        item.CargaHoraria = varCargaHoraria
        item.CreatedOn = varCreatedOn
        item.CreatedBy = varCreatedBy
        item.ModifiedOn = varModifiedOn
        item.ModifiedBy = varModifiedBy
        ' Undoes the MarkNew done by the constructor so that Save updates the existing row instead
        ' of inserting a new one.
        item.IsNew = False

	    If HttpContext.Current Is Nothing Then
	        item.Save(Threading.Thread.CurrentPrincipal.Identity.Name)
	    Else
	        item.Save(HttpContext.Current.User.Identity.Name)
	    End If
	End Sub
	
#End Region

#Region "Columns Struct"
    ''' <summary>
    ''' These accessors read the schema by position, so index 0 here must stay the key column added
    ''' first in GetTableSchema; for example, index 5 is CargaHoraria.
    ''' </summary>
    Public Shared ReadOnly Property [Pk_ProfessorCargaHorariaColumn]() As TableSchema.TableColumn
        Get
            Return Schema.Columns(0)
        End Get
    End Property

    Public Shared ReadOnly Property [Fk_ProfessorColumn]() As TableSchema.TableColumn
        Get
            Return Schema.Columns(1)
        End Get
    End Property

    Public Shared ReadOnly Property [Fk_TurmaColumn]() As TableSchema.TableColumn
        Get
            Return Schema.Columns(2)
        End Get
    End Property

    Public Shared ReadOnly Property [Fk_DisciplinaColumn]() As TableSchema.TableColumn
        Get
            Return Schema.Columns(3)
        End Get
    End Property

    Public Shared ReadOnly Property [Fk_OfertaTurnoColumn]() As TableSchema.TableColumn
        Get
            Return Schema.Columns(4)
        End Get
    End Property

    Public Shared ReadOnly Property [CargaHorariaColumn]() As TableSchema.TableColumn
        Get
            Return Schema.Columns(5)
        End Get
    End Property

    Public Shared ReadOnly Property [CreatedOnColumn]() As TableSchema.TableColumn
        Get
            Return Schema.Columns(6)
        End Get
    End Property

    Public Shared ReadOnly Property [CreatedByColumn]() As TableSchema.TableColumn
        Get
            Return Schema.Columns(7)
        End Get
    End Property

    Public Shared ReadOnly Property [ModifiedOnColumn]() As TableSchema.TableColumn
        Get
            Return Schema.Columns(8)
        End Get
    End Property

    Public Shared ReadOnly Property [ModifiedByColumn]() As TableSchema.TableColumn
        Get
            Return Schema.Columns(9)
        End Get
    End Property

    ''' <summary>
    ''' Holds the database column names that the properties pass to GetColumnValue and
    ''' SetColumnValue and that callers can use to build queries.
    ''' </summary>
    Public Structure Columns
        ''' <summary>
        ''' Visual Basic requires a Structure to declare at least one instance member; all the
        ''' column names below are Shared.
        ''' </summary>
        Dim x As Integer
        Public Shared Pk_ProfessorCargaHoraria As String = "PK_ProfessorCargaHoraria"
        Public Shared Fk_Professor As String = "FK_Professor"
        Public Shared Fk_Turma As String = "FK_Turma"
        Public Shared Fk_Disciplina As String = "FK_Disciplina"
        Public Shared Fk_OfertaTurno As String = "FK_OfertaTurno"
        Public Shared CargaHoraria As String = "CargaHoraria"
        Public Shared CreatedOn As String = "CreatedOn"
        Public Shared CreatedBy As String = "CreatedBy"
        Public Shared ModifiedOn As String = "ModifiedOn"
        Public Shared ModifiedBy As String = "ModifiedBy"
    End Structure

#End Region

End Class
End Namespace
