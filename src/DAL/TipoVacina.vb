' Maps the D_TipoVacina table in the dbo schema to an active-record class with six columns. Each
' constructor first makes sure the shared table schema exists, then either marks the object as a
' new row or loads an existing one. The schema is built once, stored in BaseSchema and registered
' with the SubSonicProviderTelsaTra provider, so queries made through that provider can use it.
' Properties read and write values by the column-name strings in the Columns structure. Nullable
' database columns are exposed as plain values with fallback defaults, and each has a companion
' HasValue property that reports or controls the null state.
Imports System
Imports System.Data
Imports System.Xml.Serialization
Imports SubSonic

Namespace DAL
    ''' <summary>
    ''' Table: D_TipoVacina
    ''' Primary Key: PK_TipoVacina
    ''' </summary>
    <Serializable()> _
    Public Class TipoVacina
        Inherits ActiveRecord(Of TipoVacina)

#Region "Default Settings"
        ''' <summary>
        ''' Runs SetDefaults. The parameterless, key and column constructors call it, but the
        ''' Boolean constructor does not.
        ''' </summary>
        Private Sub InitSetDefaults()

            SetDefaults()
        End Sub
#End Region

#Region ".ctors and Default Settings"


        ''' <summary>
        ''' Creates a new row: the schema is built, defaults are applied, and MarkNew flags the
        ''' object so that a later Save inserts it.
        ''' </summary>
        Public Sub New()
            SetSQLProps()
            InitSetDefaults()
            MarkNew()
        End Sub

        ''' <summary>
        ''' When useDatabaseDefaults is True, ForceDefaults is used in place of InitSetDefaults.
        ''' When it is False, neither default step runs before MarkNew.
        ''' </summary>
        Public Sub New(ByVal useDatabaseDefaults As Boolean)
            SetSQLProps()
            If useDatabaseDefaults Then
                ForceDefaults()
            End If
            MarkNew()
        End Sub


        ''' <summary>
        ''' Loads an existing row by primary key. MarkNew is not called here, so the loaded state
        ''' decides whether a Save updates or inserts.
        ''' </summary>
        Public Sub New(ByVal keyID As Object)
            SetSQLProps()
            InitSetDefaults()
            LoadByKey(keyID)
        End Sub

        ''' <summary>
        ''' Loads a row by matching one column, named as in the Columns structure, against a value.
        ''' </summary>
        Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
            SetSQLProps()
            InitSetDefaults()
            LoadByParam(columnName, columnValue)
        End Sub

        ''' <summary>
        ''' The schema is shared by the type, so this can run on every construction; GetTableSchema
        ''' skips the work once IsSchemaInitialized is set.
        ''' </summary>
        Protected Shared Sub SetSQLProps()
            GetTableSchema()
        End Sub

#End Region

#Region "Schema and Query Accessor"
        ''' <summary>
        ''' Builds the schema on first access when BaseSchema is still Nothing. CreateQuery and the
        ''' typed column accessors depend on this, so they work even before any instance has been
        ''' created.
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
        ''' Columns are added in a fixed order: PK_TipoVacina, Vacina, Obrigatoria, ID_Utilizador,
        ''' ID_Posto, Data_Hora_Alt. The typed column properties rely on that order, reading
        ''' positions 0 to 5. Reordering or inserting a column here shifts those indexes.
        ''' </summary>
        Private Shared Sub GetTableSchema()

            If Not IsSchemaInitialized Then
                'Schema declaration
                Dim schemaTable As New TableSchema.Table("D_TipoVacina", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
                schemaTable.Columns = New TableSchema.TableColumnCollection()
                schemaTable.SchemaName = "dbo"
                'columns

                Dim colvarPkTipoVacina As New TableSchema.TableColumn(schemaTable)
                ' The key is an auto-increment integer and cannot be null, which is why Insert
                ' never assigns it.
                colvarPkTipoVacina.ColumnName = "PK_TipoVacina"
                colvarPkTipoVacina.DataType = DbType.Int32
                colvarPkTipoVacina.MaxLength = 0
                colvarPkTipoVacina.AutoIncrement = True
                colvarPkTipoVacina.IsNullable = False
                colvarPkTipoVacina.IsPrimaryKey = True
                colvarPkTipoVacina.IsForeignKey = False
                colvarPkTipoVacina.IsReadOnly = False
                schemaTable.Columns.Add(colvarPkTipoVacina)

                Dim colvarVacina As New TableSchema.TableColumn(schemaTable)
                colvarVacina.ColumnName = "Vacina"
                ' Non-Unicode text limited to 50 characters. It is the only column with a
                ' MaxLength other than 0.
                colvarVacina.DataType = DbType.AnsiString
                colvarVacina.MaxLength = 50
                colvarVacina.AutoIncrement = False
                colvarVacina.IsNullable = True
                colvarVacina.IsPrimaryKey = False
                colvarVacina.IsForeignKey = False
                colvarVacina.IsReadOnly = False
                schemaTable.Columns.Add(colvarVacina)

                Dim colvarObrigatoria As New TableSchema.TableColumn(schemaTable)
                colvarObrigatoria.ColumnName = "Obrigatoria"
                colvarObrigatoria.DataType = DbType.Boolean
                colvarObrigatoria.MaxLength = 0
                colvarObrigatoria.AutoIncrement = False
                colvarObrigatoria.IsNullable = True
                colvarObrigatoria.IsPrimaryKey = False
                colvarObrigatoria.IsForeignKey = False
                colvarObrigatoria.IsReadOnly = False
                schemaTable.Columns.Add(colvarObrigatoria)

                Dim colvarId_Utilizador As New TableSchema.TableColumn(schemaTable)
                colvarId_Utilizador.ColumnName = "ID_Utilizador"
                colvarId_Utilizador.DataType = DbType.Int32
                colvarId_Utilizador.MaxLength = 0
                colvarId_Utilizador.AutoIncrement = False
                colvarId_Utilizador.IsNullable = True
                colvarId_Utilizador.IsPrimaryKey = False
                colvarId_Utilizador.IsForeignKey = False
                colvarId_Utilizador.IsReadOnly = False
                schemaTable.Columns.Add(colvarId_Utilizador)

                Dim colvarId_Posto As New TableSchema.TableColumn(schemaTable)
                colvarId_Posto.ColumnName = "ID_Posto"
                colvarId_Posto.DataType = DbType.Int32
                colvarId_Posto.MaxLength = 0
                colvarId_Posto.AutoIncrement = False
                colvarId_Posto.IsNullable = True
                colvarId_Posto.IsPrimaryKey = False
                colvarId_Posto.IsForeignKey = False
                colvarId_Posto.IsReadOnly = False
                schemaTable.Columns.Add(colvarId_Posto)

                Dim colvarData_Hora_Alt As New TableSchema.TableColumn(schemaTable)
                colvarData_Hora_Alt.ColumnName = "Data_Hora_Alt"
                colvarData_Hora_Alt.DataType = DbType.DateTime
                colvarData_Hora_Alt.MaxLength = 0
                colvarData_Hora_Alt.AutoIncrement = False
                colvarData_Hora_Alt.IsNullable = True
                colvarData_Hora_Alt.IsPrimaryKey = False
                colvarData_Hora_Alt.IsForeignKey = False
                colvarData_Hora_Alt.IsReadOnly = False
                schemaTable.Columns.Add(colvarData_Hora_Alt)


                ' BaseSchema is assigned before the provider registration; the Schema property
                ' tests BaseSchema to decide whether to build.
                BaseSchema = schemaTable
                'add this schema to the provider
                'so we can query it later
                DataService.Providers("SubSonicProviderTelsaTra").AddSchema("D_TipoVacina", schemaTable)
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

        <XmlAttribute("Pk_TipoVacina")> _
        Public Property Pk_TipoVacina() As Integer
            Get
                ' The key column is not nullable, so it is read directly as Integer with no
                ' fallback.
                Return GetColumnValue(Of Integer)(Columns.Pk_TipoVacina)
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Pk_TipoVacina, value)
            End Set
        End Property

        <XmlAttribute("Vacina")> _
        Public Property Vacina() As String
            Get
                Return GetColumnValue(Of String)(Columns.Vacina)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.Vacina, value)
            End Set
        End Property

        <XmlAttribute("Obrigatoria")> _
        Public Property Obrigatoria() As Boolean
            Get
                ' A database null reads as False, so False alone cannot tell "not required" from
                ' "unset"; ObrigatoriaHasValue makes that distinction.
                Dim Result As Boolean? = GetColumnValue(Of Boolean?)(Columns.Obrigatoria)
                If Not Result.HasValue Then
                    Return False
                End If
                Return Result.Value
            End Get
            Set(ByVal value As Boolean)
                SetColumnValue(Columns.Obrigatoria, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property ObrigatoriaHasValue() As Boolean
            Get
                ' True only when the stored value is not null. It is XmlIgnore, so only the value
                ' property is serialized.
                If GetColumnValue(Of Boolean?)(Columns.Obrigatoria) Is Nothing Then
                    Return False
                Else
                    Return True
                End If
            End Get
            Set(ByVal value As Boolean)
                ' Setting False writes a database null. Setting True writes False only when the
                ' column is currently null, and leaves an existing value untouched. For example,
                ' with Obrigatoria null, setting this to True stores False and HasValue then reads
                ' True. With Obrigatoria already True, setting this to True changes nothing.
                Dim Current As Boolean? = GetColumnValue(Of Boolean?)(Columns.Obrigatoria)
                If value = False Then
                    SetColumnValue(Columns.Obrigatoria, Nothing)
                ElseIf value And Current Is Nothing Then
                    SetColumnValue(Columns.Obrigatoria, False)
                End If
            End Set
        End Property

        <XmlAttribute("Id_Utilizador")> _
        Public Property Id_Utilizador() As Integer
            Get
                ' A database null reads as 0, which cannot be told apart from a stored 0 without
                ' Id_UtilizadorHasValue.
                Dim Result As Integer? = GetColumnValue(Of Integer?)(Columns.Id_Utilizador)
                If Not Result.HasValue Then
                    Return 0
                End If
                Return Result.Value
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Id_Utilizador, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property Id_UtilizadorHasValue() As Boolean
            Get
                If GetColumnValue(Of Integer?)(Columns.Id_Utilizador) Is Nothing Then
                    Return False
                Else
                    Return True
                End If
            End Get
            Set(ByVal value As Boolean)
                ' Same rule as the other HasValue setters: False clears the column to null, and
                ' True fills a null with 0 but keeps any existing number.
                Dim Current As Integer? = GetColumnValue(Of Integer?)(Columns.Id_Utilizador)
                If value = False Then
                    SetColumnValue(Columns.Id_Utilizador, Nothing)
                ElseIf value And Current Is Nothing Then
                    SetColumnValue(Columns.Id_Utilizador, 0)
                End If
            End Set
        End Property

        <XmlAttribute("Id_Posto")> _
        Public Property Id_Posto() As Integer
            Get
                ' A database null reads as 0; check Id_PostoHasValue to tell it apart from a
                ' stored 0.
                Dim Result As Integer? = GetColumnValue(Of Integer?)(Columns.Id_Posto)
                If Not Result.HasValue Then
                    Return 0
                End If
                Return Result.Value
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Id_Posto, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property Id_PostoHasValue() As Boolean
            Get
                If GetColumnValue(Of Integer?)(Columns.Id_Posto) Is Nothing Then
                    Return False
                Else
                    Return True
                End If
            End Get
            Set(ByVal value As Boolean)
                ' False writes null; True writes 0 only when the column is currently null.
                Dim Current As Integer? = GetColumnValue(Of Integer?)(Columns.Id_Posto)
                If value = False Then
                    SetColumnValue(Columns.Id_Posto, Nothing)
                ElseIf value And Current Is Nothing Then
                    SetColumnValue(Columns.Id_Posto, 0)
                End If
            End Set
        End Property

        <XmlAttribute("Data_Hora_Alt")> _
        Public Property Data_Hora_Alt() As DateTime
            Get
                ' A null date reads as 1 January 1900, not as DateTime.MinValue.
                Dim Result As DateTime? = GetColumnValue(Of DateTime?)(Columns.Data_Hora_Alt)
                If Not Result.HasValue Then
                    Dim defaultDateTime As New DateTime(1900, 1, 1)
                    Return defaultDateTime
                End If
                Return Result.Value
            End Get
            Set(ByVal value As DateTime)
                SetColumnValue(Columns.Data_Hora_Alt, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property Data_Hora_AltHasValue() As Boolean
            Get
                If GetColumnValue(Of DateTime?)(Columns.Data_Hora_Alt) Is Nothing Then
                    Return False
                Else
                    Return True
                End If
            End Get
            Set(ByVal value As Boolean)
                ' True stores the same 1900-01-01 placeholder that the getter returns for null.
                ' Afterwards the value reads the same as before, but HasValue becomes True and the
                ' date is saved as a real value.
                Dim Current As DateTime? = GetColumnValue(Of DateTime?)(Columns.Data_Hora_Alt)
                If value = False Then
                    SetColumnValue(Columns.Data_Hora_Alt, Nothing)
                ElseIf value And Current Is Nothing Then
                    Dim defaultDateTime As New DateTime(1900, 1, 1)
                    SetColumnValue(Columns.Data_Hora_Alt, defaultDateTime)
                End If
            End Set
        End Property
#End Region


#Region "Inserts and Updates"
        ''' <summary>
        ''' Inserts a record
        ''' </summary>
        Public Shared Sub Insert(ByVal varVacina As String, ByVal varObrigatoria As Boolean, ByVal varId_Utilizador As Integer, ByVal varId_Posto As Integer, ByVal varData_Hora_Alt As DateTime)
            ' The parameterless constructor marks the item as new, so the Save below inserts. All
            ' parameters are non-nullable, so this route always writes a value to every nullable
            ' column and never a null. The key comes from the auto-increment column.
            Dim item As New TipoVacina()

            item.Vacina = varVacina

            item.Obrigatoria = varObrigatoria

            item.Id_Utilizador = varId_Utilizador

            item.Id_Posto = varId_Posto

            item.Data_Hora_Alt = varData_Hora_Alt

            ' The name passed to Save comes from the web request's user when an HTTP context
            ' exists, and otherwise from the current thread's principal. Background callers
            ' therefore need a principal set on their thread.
            If System.Web.HttpContext.Current IsNot Nothing Then
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        End Sub

        ''' <summary>
        ''' Updates a record
        ''' </summary>
        Public Shared Sub Update(ByVal varPk_TipoVacina As Integer, ByVal varVacina As String, ByVal varObrigatoria As Boolean, ByVal varId_Utilizador As Integer, ByVal varId_Posto As Integer, ByVal varData_Hora_Alt As DateTime)
            ' Builds a fresh object instead of loading the row, so every column is overwritten
            ' from the parameters. Any column not passed in would take this object's default
            ' rather than the stored value.
            Dim item As New TipoVacina()

            item.Pk_TipoVacina = varPk_TipoVacina

            item.Vacina = varVacina

            item.Obrigatoria = varObrigatoria

            item.Id_Utilizador = varId_Utilizador

            item.Id_Posto = varId_Posto

            item.Data_Hora_Alt = varData_Hora_Alt

            ' Clears the new flag set by the constructor so that Save updates the row identified
            ' by varPk_TipoVacina instead of inserting a new one.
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
        ''' Index 0 is valid only because PK_TipoVacina is the first column added in GetTableSchema;
        ''' the same holds for indexes 1 to 5 below.
        ''' </summary>
        Public Shared ReadOnly Property Pk_TipoVacinaColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(0)
            End Get
        End Property

        Public Shared ReadOnly Property VacinaColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(1)
            End Get
        End Property

        Public Shared ReadOnly Property ObrigatoriaColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(2)
            End Get
        End Property

        Public Shared ReadOnly Property Id_UtilizadorColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(3)
            End Get
        End Property

        Public Shared ReadOnly Property Id_PostoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(4)
            End Get
        End Property

        Public Shared ReadOnly Property Data_Hora_AltColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(5)
            End Get
        End Property

#End Region

#Region "Columns Struct"
        ''' <summary>
        ''' The strings must match the ColumnName values set in GetTableSchema, not the property
        ''' names. For example, the Pk_TipoVacina field holds "PK_TipoVacina" and Id_Posto holds
        ''' "ID_Posto".
        ''' </summary>
        Public Structure Columns
            Dim x As Integer
            Public Shared Pk_TipoVacina As String = "PK_TipoVacina"
            Public Shared Vacina As String = "Vacina"
            Public Shared Obrigatoria As String = "Obrigatoria"
            Public Shared Id_Utilizador As String = "ID_Utilizador"
            Public Shared Id_Posto As String = "ID_Posto"
            Public Shared Data_Hora_Alt As String = "Data_Hora_Alt"
        End Structure

#End Region

    End Class
End Namespace
