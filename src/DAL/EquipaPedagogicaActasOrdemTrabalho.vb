' Maps one table row to an object whose properties read and write column values through the
' ActiveRecord base class. Every constructor first calls SetSQLProps, which builds the table
' schema once and registers it with the provider, so later loads, queries and the position-based
' column accessors can find it. Nullable integer and date columns expose a typed value plus a
' companion HasValue flag that sets or clears the null. The shared Insert and Update helpers fill
' a fresh object from plain arguments and save it under the current user's name.
Option Strict On
Option Explicit On

Imports System
Imports SubSonic
Imports System.Data
Imports System.Data.SqlClient
Imports System.Xml.Serialization


Namespace DAL


    ''' <summary>
    ''' An ActiveRecord class which wraps the M_EquipaPedagogicaActasOrdemTrabalhos table.
    ''' </summary>
    <Serializable()> _
    Public Class EquipaPedagogicaActasOrdemTrabalho
        Inherits ActiveRecord(Of EquipaPedagogicaActasOrdemTrabalho)

#Region ".ctors and Default Settings"

        ''' <summary>
        ''' Starts a new unsaved record in a fixed order: schema first, then the default column
        ''' values, then MarkNew so a later Save inserts rather than updates.
        ''' </summary>
        Public Sub New()
            SetSQLProps()
            InitSetDefaults()
            MarkNew()
        End Sub

        ''' <summary>
        ''' Skips InitSetDefaults, so when useDatabaseDefaults is False neither SetDefaults nor
        ''' ForceDefaults runs and the record is only given its schema and marked new.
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
        ''' SetDefaults runs before LoadByKey, so values loaded from the row replace the defaults;
        ''' MarkNew is not called here because the record comes from an existing row.
        ''' </summary>
        Public Sub New(ByVal keyID As Object)
            SetSQLProps()
            InitSetDefaults()
            LoadByKey(keyID)
        End Sub

        ''' <summary>
        ''' Loads by matching one named column to a value; pass a name from the Columns struct so it
        ''' matches a column declared in GetTableSchema.
        ''' </summary>
        Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
            SetSQLProps()
            InitSetDefaults()
            LoadByParam(columnName, columnValue)
        End Sub

        ''' <summary>
        ''' Called at the start of every constructor and by Schema; the build happens only once
        ''' because GetTableSchema checks IsSchemaInitialized before doing any work.
        ''' </summary>
        Protected Shared Sub SetSQLProps()
            GetTableSchema()
        End Sub

#End Region

#Region "Schema and Query Accessor  "

        ''' <summary>
        ''' Builds the schema on first access, so shared members such as CreateQuery and the typed
        ''' column accessors work before any instance has been created.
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
            ' The guard keeps repeated constructor calls from rebuilding the column list and
            ' registering the table with the provider again.
            If Not IsSchemaInitialized Then
                'Schema declaration
                Dim schemaTable As TableSchema.Table = New TableSchema.Table("M_EquipaPedagogicaActasOrdemTrabalhos", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
                schemaTable.Columns = New TableSchema.TableColumnCollection()
                schemaTable.SchemaName = "dbo"
                'Column declarations
                Dim idColumn As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
                Dim fk_EquipaPedagogicaActasColumn As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
                Dim ordemTrabalhosColumn As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
                Dim createdOnColumn As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
                Dim createdByColumn As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
                Dim modifiedOnColumn As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
                Dim modifiedByColumn As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)

                ' The key column is auto-incremented, which is why Insert leaves it unset and the
                ' database supplies it.
                idColumn.ColumnName = "PK_EquipaPedagogicaActasOrdemTrabalhos"
                idColumn.DataType = DbType.Int32
                idColumn.MaxLength = 0
                idColumn.AutoIncrement = True
                idColumn.IsNullable = False
                idColumn.IsPrimaryKey = True
                idColumn.IsForeignKey = False
                idColumn.IsReadOnly = False

                ' Columns are added in a fixed order, and the typed column properties below fetch
                ' them by position 0 to 6, so reordering these Add calls changes what those
                ' properties return.
                schemaTable.Columns.Add(idColumn)

                fk_EquipaPedagogicaActasColumn.ColumnName = "FK_EquipaPedagogicaActas"
                fk_EquipaPedagogicaActasColumn.DataType = DbType.Int32
                fk_EquipaPedagogicaActasColumn.MaxLength = 0
                fk_EquipaPedagogicaActasColumn.AutoIncrement = False
                fk_EquipaPedagogicaActasColumn.IsNullable = True
                fk_EquipaPedagogicaActasColumn.IsPrimaryKey = False
                ' The schema declares no foreign-key relation here, so the column is handled as a
                ' plain nullable integer.
                fk_EquipaPedagogicaActasColumn.IsForeignKey = False
                fk_EquipaPedagogicaActasColumn.IsReadOnly = False

                schemaTable.Columns.Add(fk_EquipaPedagogicaActasColumn)

                ordemTrabalhosColumn.ColumnName = "OrdemTrabalhos"
                ordemTrabalhosColumn.DataType = DbType.AnsiString
                ' Holds up to 255 non-Unicode characters; CreatedBy and ModifiedBy below allow 50.
                ordemTrabalhosColumn.MaxLength = 255
                ordemTrabalhosColumn.AutoIncrement = False
                ordemTrabalhosColumn.IsNullable = True
                ordemTrabalhosColumn.IsPrimaryKey = False
                ordemTrabalhosColumn.IsForeignKey = False
                ordemTrabalhosColumn.IsReadOnly = False

                schemaTable.Columns.Add(ordemTrabalhosColumn)

                createdOnColumn.ColumnName = "CreatedOn"
                createdOnColumn.DataType = DbType.DateTime
                createdOnColumn.MaxLength = 0
                createdOnColumn.AutoIncrement = False
                createdOnColumn.IsNullable = True
                createdOnColumn.IsPrimaryKey = False
                createdOnColumn.IsForeignKey = False
                createdOnColumn.IsReadOnly = False

                schemaTable.Columns.Add(createdOnColumn)

                createdByColumn.ColumnName = "CreatedBy"
                createdByColumn.DataType = DbType.AnsiString
                createdByColumn.MaxLength = 50
                createdByColumn.AutoIncrement = False
                createdByColumn.IsNullable = True
                createdByColumn.IsPrimaryKey = False
                createdByColumn.IsForeignKey = False
                createdByColumn.IsReadOnly = False

                schemaTable.Columns.Add(createdByColumn)

                modifiedOnColumn.ColumnName = "ModifiedOn"
                modifiedOnColumn.DataType = DbType.DateTime
                modifiedOnColumn.MaxLength = 0
                modifiedOnColumn.AutoIncrement = False
                modifiedOnColumn.IsNullable = True
                modifiedOnColumn.IsPrimaryKey = False
                modifiedOnColumn.IsForeignKey = False
                modifiedOnColumn.IsReadOnly = False

                schemaTable.Columns.Add(modifiedOnColumn)

                modifiedByColumn.ColumnName = "ModifiedBy"
                modifiedByColumn.DataType = DbType.AnsiString
                modifiedByColumn.MaxLength = 50
                modifiedByColumn.AutoIncrement = False
                modifiedByColumn.IsNullable = True
                modifiedByColumn.IsPrimaryKey = False
                modifiedByColumn.IsForeignKey = False
                modifiedByColumn.IsReadOnly = False

                schemaTable.Columns.Add(modifiedByColumn)

                ' BaseSchema is set before the table is registered with the provider, so from here
                ' on the Schema property returns this table without rebuilding it.
                BaseSchema = schemaTable
                'add this schema to the provider
                'so we can query it later
                DataService.Providers("SubSonicProviderTelsaTra").AddSchema("M_EquipaPedagogicaActasOrdemTrabalhos", schemaTable)
            End If
        End Sub

        ''' <summary>
        ''' Returns a new query bound to this table's schema, building the schema first if it does
        ''' not yet exist.
        ''' </summary>
        Public Shared Function CreateQuery() As Query
            Return New Query(Schema)
        End Function

#End Region

#Region "Props"

        <XmlAttribute("Pk_EquipaPedagogicaActasOrdemTrabalhos")> _
        Public Property Pk_EquipaPedagogicaActasOrdemTrabalhos() As Integer
            Get
                Return GetColumnValue(Of Integer)(Columns.Pk_EquipaPedagogicaActasOrdemTrabalhos)
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Pk_EquipaPedagogicaActasOrdemTrabalhos, value)
            End Set
        End Property

        ''' <summary>
        ''' Reading a null column returns 0, because Return Nothing in an Integer property yields
        ''' the type's default; use Fk_EquipaPedagogicaActasHasValue to tell a null apart from a
        ''' stored 0.
        ''' </summary>
        <XmlAttribute("Fk_EquipaPedagogicaActas")> _
        Public Property Fk_EquipaPedagogicaActas() As Integer
            Get
                Dim retFk_EquipaPedagogicaActas As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_EquipaPedagogicaActas)
                If retFk_EquipaPedagogicaActas Is Nothing Then
                    Return Nothing
                Else
                    Return retFk_EquipaPedagogicaActas.Value
                End If
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Fk_EquipaPedagogicaActas, value)
            End Set
        End Property

        ''' <summary>
        ''' Marked XmlIgnore so only the value property is written when the record is serialized.
        ''' </summary>
        <XmlIgnore()> _
        Public Property Fk_EquipaPedagogicaActasHasValue() As Boolean
            Get
                Dim retFk_EquipaPedagogicaActas As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_EquipaPedagogicaActas)
                If retFk_EquipaPedagogicaActas Is Nothing Then
                    Return False
                End If
                Return True

            End Get
            Set(ByVal value As Boolean)
                Dim retFk_EquipaPedagogicaActas As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_EquipaPedagogicaActas)
                ' False writes a null to the column. True only fills a null with 0 and leaves an
                ' existing value alone: a stored 42 stays 42, while a null becomes 0.
                If value = False Then
                    SetColumnValue(Columns.Fk_EquipaPedagogicaActas, Nothing)
                Else
                    If value And IsNothing(retFk_EquipaPedagogicaActas) Then
                        SetColumnValue(Columns.Fk_EquipaPedagogicaActas, 0)
                    End If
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

        ''' <summary>
        ''' A null CreatedOn reads back as the fixed DateTime the getter constructs rather than as a
        ''' null, so CreatedOnHasValue is the way to detect a missing value.
        ''' </summary>
        <XmlAttribute("CreatedOn")> _
        Public Property CreatedOn() As DateTime
            Get
                Dim retCreatedOn As DateTime? = GetColumnValue(Of DateTime?)(Columns.CreatedOn)
                If retCreatedOn Is Nothing Then
                    Return New DateTime(1900, 1, 1)
                Else
                    Return retCreatedOn.Value
                End If
            End Get
            Set(ByVal value As DateTime)
                SetColumnValue(Columns.CreatedOn, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property CreatedOnHasValue() As Boolean
            Get
                Dim retCreatedOn As DateTime? = GetColumnValue(Of DateTime?)(Columns.CreatedOn)
                If retCreatedOn Is Nothing Then
                    Return False
                End If
                Return True

            End Get
            Set(ByVal value As Boolean)
                Dim retCreatedOn As DateTime? = GetColumnValue(Of DateTime?)(Columns.CreatedOn)
                ' Same rule as the foreign-key flag: False clears the column to null, and True
                ' replaces only a null, here with the same fixed DateTime the getter returns for
                ' null.
                If value = False Then
                    SetColumnValue(Columns.CreatedOn, Nothing)
                Else
                    If value And IsNothing(retCreatedOn) Then
                        SetColumnValue(Columns.CreatedOn, New DateTime(1900, 1, 1))
                    End If
                End If
            End Set
        End Property

        <XmlAttribute("CreatedBy")> _
        Public Property CreatedBy() As String
            Get
                Return GetColumnValue(Of String)(Columns.[CreatedBy])
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.[CreatedBy], value)
            End Set
        End Property

        ''' <summary>
        ''' Same null handling as CreatedOn: a null column reads as the fixed DateTime constructed
        ''' below.
        ''' </summary>
        <XmlAttribute("ModifiedOn")> _
        Public Property ModifiedOn() As DateTime
            Get
                Dim retModifiedOn As DateTime? = GetColumnValue(Of DateTime?)(Columns.ModifiedOn)
                If retModifiedOn Is Nothing Then
                    Return New DateTime(1900, 1, 1)
                Else
                    Return retModifiedOn.Value
                End If
            End Get
            Set(ByVal value As DateTime)
                SetColumnValue(Columns.ModifiedOn, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property ModifiedOnHasValue() As Boolean
            Get
                Dim retModifiedOn As DateTime? = GetColumnValue(Of DateTime?)(Columns.ModifiedOn)
                If retModifiedOn Is Nothing Then
                    Return False
                End If
                Return True

            End Get
            Set(ByVal value As Boolean)
                Dim retModifiedOn As DateTime? = GetColumnValue(Of DateTime?)(Columns.ModifiedOn)
                ' False nulls ModifiedOn; True writes the fixed DateTime only when the column is
                ' currently null.
                If value = False Then
                    SetColumnValue(Columns.ModifiedOn, Nothing)
                Else
                    If value And IsNothing(retModifiedOn) Then
                        SetColumnValue(Columns.ModifiedOn, New DateTime(1900, 1, 1))
                    End If
                End If
            End Set
        End Property

        <XmlAttribute("ModifiedBy")> _
        Public Property ModifiedBy() As String
            Get
                Return GetColumnValue(Of String)(Columns.[ModifiedBy])
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.[ModifiedBy], value)
            End Set
        End Property

#End Region

#Region "Inserts updates and deletes"

        ''' <summary>
        ''' Inserts a record, can be used with the Object Data Source
        ''' </summary>
        Public Shared Sub Insert(ByVal varFk_EquipaPedagogicaActas As Integer, ByVal varOrdemTrabalhos As String, ByVal varCreatedOn As DateTime, ByVal varCreatedBy As String, ByVal varModifiedOn As DateTime, ByVal varModifiedBy As String)
            ' Every non-key column is assigned, so the foreign key and both dates are always
            ' written as values and never as null; the key is left for the database to generate.
            Dim item As New EquipaPedagogicaActasOrdemTrabalho()

            item.Fk_EquipaPedagogicaActas = varFk_EquipaPedagogicaActas
            item.OrdemTrabalhos = varOrdemTrabalhos
            item.CreatedOn = varCreatedOn
            item.CreatedBy = varCreatedBy
            item.ModifiedOn = varModifiedOn
            item.ModifiedBy = varModifiedBy

            ' Inside a web request the signed-in web user's name is passed to Save; outside one,
            ' such as in a service or a test, the current thread principal's name is used instead.
            If System.Web.HttpContext.Current IsNot Nothing Then
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        End Sub

        ''' <summary>
        ''' Updates a record, can be used with the Object Data Source
        ''' </summary>
        Public Shared Sub Update(ByVal varPk_EquipaPedagogicaActasOrdemTrabalhos As Integer, ByVal varFk_EquipaPedagogicaActas As Integer, ByVal varOrdemTrabalhos As String, ByVal varCreatedOn As DateTime, ByVal varCreatedBy As String, ByVal varModifiedOn As DateTime, ByVal varModifiedBy As String)
            ' Builds the record from the arguments without loading the row first, so every column,
            ' including CreatedOn and CreatedBy, is overwritten with whatever the caller passes.
            Dim item As New EquipaPedagogicaActasOrdemTrabalho()
            item.Pk_EquipaPedagogicaActasOrdemTrabalhos = varPk_EquipaPedagogicaActasOrdemTrabalhos
            item.Fk_EquipaPedagogicaActas = varFk_EquipaPedagogicaActas
            item.OrdemTrabalhos = varOrdemTrabalhos
            item.CreatedOn = varCreatedOn
            item.CreatedBy = varCreatedBy
            item.ModifiedOn = varModifiedOn
            item.ModifiedBy = varModifiedBy

            ' Clearing IsNew makes Save update the row whose key was set above instead of
            ' inserting a new row.
            item.IsNew = False

            If System.Web.HttpContext.Current IsNot Nothing Then
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        End Sub


#End Region

#Region "Typed Columns"

        ''' <summary>
        ''' Each of these positional lookups depends on its index matching the order in which
        ''' GetTableSchema adds the columns.
        ''' </summary>
        Public Shared ReadOnly Property Pk_EquipaPedagogicaActasOrdemTrabalhosColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(0)
            End Get
        End Property

        Public Shared ReadOnly Property Fk_EquipaPedagogicaActasColumn() As TableSchema.TableColumn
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

        Public Structure Columns
            ''' <summary>
            ''' A Visual Basic structure must declare at least one instance member; x meets that
            ''' rule while the shared strings carry the column names.
            ''' </summary>
            Dim x As Integer
            ''' <summary>
            ''' These strings must match the ColumnName values set in GetTableSchema, because the
            ''' property accessors look columns up by these names.
            ''' </summary>
            Public Shared Pk_EquipaPedagogicaActasOrdemTrabalhos As String = "PK_EquipaPedagogicaActasOrdemTrabalhos"
            Public Shared Fk_EquipaPedagogicaActas As String = "FK_EquipaPedagogicaActas"
            Public Shared OrdemTrabalhos As String = "OrdemTrabalhos"
            Public Shared CreatedOn As String = "CreatedOn"
            Public Shared CreatedBy As String = "CreatedBy"
            Public Shared ModifiedOn As String = "ModifiedOn"
            Public Shared ModifiedBy As String = "ModifiedBy"
        End Structure

#End Region
    End Class

End Namespace
