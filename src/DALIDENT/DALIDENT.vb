' Maps two tables reached through the "SubSonicProviderIdentificacao" data provider onto SubSonic
' ActiveRecord classes, and adds a list type for one of them that can prune itself in memory. Each
' record class builds its column schema lazily, stores it as the shared base schema and registers
' it with the provider; constructors, CreateQuery and the typed column accessors all go through
' that one-time setup before touching data. Properties read and write values by the names kept in
' each nested Columns structure. Nullable columns are read back as fixed fallback values, with
' HasValue flags that tell a real null apart. The shared Insert and Update helpers fill a new
' instance from their arguments and save it under the current web or thread user's name.
Imports System
Imports SubSonic
Imports SubSonic.Utilities
Imports System.Data
Imports System.Data.SqlClient
Imports System.Xml.Serialization

Namespace DALIDENT
    #Region " Tabelas "

#Region " Sala "

    ''' <summary>
    ''' This is an ActiveRecord class which wraps the H_Sala table.
    ''' </summary>
    <Serializable()> _
    Public Class Sala
        Inherits ActiveRecord(Of Sala)
#Region ".ctors and Default Settings"

        ''' <summary>
        ''' SetSQLProps runs first so the table schema exists before SetDefaults is applied, and
        ''' MarkNew flags the instance as not yet in the database so a later Save inserts it.
        ''' </summary>
        Public Sub New()
            SetSQLProps()
            InitSetDefaults()
            MarkNew()
        End Sub
        ''' <summary>
        ''' Unlike the parameterless constructor, this one never calls SetDefaults; ForceDefaults
        ''' runs only when useDatabaseDefaults is True, so passing False calls no default step here
        ''' at all.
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
        ''' Loads an existing row by primary key. Defaults are applied before the load, and unlike
        ''' the new-record constructors MarkNew is not called.
        ''' </summary>
        Public Sub New(ByVal keyID As Object)
            SetSQLProps()
            InitSetDefaults()
            LoadByKey(keyID)
        End Sub

        ''' <summary>
        ''' Loads by the value of a single column; the name should be one of the strings in the
        ''' Columns structure.
        ''' </summary>
        Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
            SetSQLProps()
            InitSetDefaults()
            LoadByParam(columnName, columnValue)
        End Sub

        ''' <summary>
        ''' Shared entry point that every constructor and the Schema property use to make sure the
        ''' table schema has been built.
        ''' </summary>
        Protected Shared Sub SetSQLProps()
            GetTableSchema()
        End Sub

#End Region

#Region "Schema and Query Accessor"
        ''' <summary>
        ''' Builds the schema on first access, so shared members such as CreateQuery and the typed
        ''' column properties work before any Sala instance has been constructed.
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
        ''' The body runs only while IsSchemaInitialized is False. This keeps the constructors,
        ''' which all call here, from repeating the build and the provider registration once it
        ''' reports True.
        ''' </summary>
        Private Shared Sub GetTableSchema()
            If Not IsSchemaInitialized Then
                'Schema declaration
                Dim schema As TableSchema.Table = New TableSchema.Table("H_Sala", TableType.Table, DataService.GetInstance("SubSonicProviderIdentificacao"))
                ' The table is bound to the provider named "SubSonicProviderIdentificacao", and
                ' the same name is used for AddSchema below, so the two strings must stay
                ' identical.
                schema.Columns = New TableSchema.TableColumnCollection()

                schema.SchemaName = "dbo"
                'columns

                Dim colvarPkSala As New TableSchema.TableColumn(schema)
                ' The primary key is filled in by the database (AutoIncrement), which is why
                ' Insert never sets Pk_Sala. MaxLength is 0 for every non-string column in this
                ' file.
                colvarPkSala.ColumnName = "PK_Sala"
                colvarPkSala.DataType = DbType.Int32
                colvarPkSala.MaxLength = 0
                colvarPkSala.AutoIncrement = True
                colvarPkSala.IsNullable = False
                colvarPkSala.IsPrimaryKey = True
                colvarPkSala.IsForeignKey = False
                colvarPkSala.IsReadOnly = False

                ' Add order fixes each column's index. The typed column properties at the end of
                ' the class read Schema.Columns(0) to Schema.Columns(5) in exactly this order.
                schema.Columns.Add(colvarPkSala)

                Dim colvarAbreviatura As New TableSchema.TableColumn(schema)
                colvarAbreviatura.ColumnName = "Abreviatura"
                colvarAbreviatura.DataType = DbType.AnsiString
                ' String columns carry their length limit here. Abreviatura, CreatedBy and
                ' ModifiedBy are each 50 characters and nullable.
                colvarAbreviatura.MaxLength = 50
                colvarAbreviatura.AutoIncrement = False
                colvarAbreviatura.IsNullable = True
                colvarAbreviatura.IsPrimaryKey = False
                colvarAbreviatura.IsForeignKey = False
                colvarAbreviatura.IsReadOnly = False

                schema.Columns.Add(colvarAbreviatura)

                Dim colvarCreatedOn As New TableSchema.TableColumn(schema)
                colvarCreatedOn.ColumnName = "CreatedOn"
                colvarCreatedOn.DataType = DbType.DateTime
                colvarCreatedOn.MaxLength = 0
                colvarCreatedOn.AutoIncrement = False
                colvarCreatedOn.IsNullable = True
                colvarCreatedOn.IsPrimaryKey = False
                colvarCreatedOn.IsForeignKey = False
                colvarCreatedOn.IsReadOnly = False

                schema.Columns.Add(colvarCreatedOn)

                Dim colvarCreatedBy As New TableSchema.TableColumn(schema)
                colvarCreatedBy.ColumnName = "CreatedBy"
                colvarCreatedBy.DataType = DbType.AnsiString
                colvarCreatedBy.MaxLength = 50
                colvarCreatedBy.AutoIncrement = False
                colvarCreatedBy.IsNullable = True
                colvarCreatedBy.IsPrimaryKey = False
                colvarCreatedBy.IsForeignKey = False
                colvarCreatedBy.IsReadOnly = False

                schema.Columns.Add(colvarCreatedBy)

                Dim colvarModifiedOn As New TableSchema.TableColumn(schema)
                colvarModifiedOn.ColumnName = "ModifiedOn"
                colvarModifiedOn.DataType = DbType.DateTime
                colvarModifiedOn.MaxLength = 0
                colvarModifiedOn.AutoIncrement = False
                colvarModifiedOn.IsNullable = True
                colvarModifiedOn.IsPrimaryKey = False
                colvarModifiedOn.IsForeignKey = False
                colvarModifiedOn.IsReadOnly = False

                schema.Columns.Add(colvarModifiedOn)

                Dim colvarModifiedBy As New TableSchema.TableColumn(schema)
                colvarModifiedBy.ColumnName = "ModifiedBy"
                colvarModifiedBy.DataType = DbType.AnsiString
                colvarModifiedBy.MaxLength = 50
                colvarModifiedBy.AutoIncrement = False
                colvarModifiedBy.IsNullable = True
                colvarModifiedBy.IsPrimaryKey = False
                colvarModifiedBy.IsForeignKey = False
                colvarModifiedBy.IsReadOnly = False

                schema.Columns.Add(colvarModifiedBy)

                ' BaseSchema is assigned before registration so the Schema property returns this
                ' instance from now on. AddSchema makes the table known to the provider under its
                ' database name so queries built later can resolve it.
                BaseSchema = schema
                'add this schema to the provider
                'so we can query it later
                DataService.Providers("SubSonicProviderIdentificacao").AddSchema("H_Sala", schema)
            End If
        End Sub

#End Region

#Region "Query Accessor"
        ''' <summary>
        ''' Starts a SubSonic query over H_Sala. Going through Schema guarantees the schema is built
        ''' even if no Sala has been created yet.
        ''' </summary>
        Public Shared Function CreateQuery() As Query
            Return New Query(Schema)
        End Function
#End Region

#Region "Props"

        <XmlAttribute("Pk_Sala")> _
        Public Property Pk_Sala() As Integer
            Get
                ' Columns.Pk_Sala holds "PK_Sala", the exact ColumnName given in the schema, which
                ' is what the column lookup is keyed on.
                Return GetColumnValue(Of Integer)(Columns.Pk_Sala)
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Pk_Sala, value)
            End Set
        End Property

        <XmlAttribute("Abreviatura")> _
        Public Property Abreviatura() As String
            Get
                Return GetColumnValue(Of String)(Columns.Abreviatura)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.Abreviatura, value)
            End Set
        End Property

        <XmlAttribute("CreatedOn")> _
        Public Property CreatedOn() As DateTime
            Get
                ' A null CreatedOn reads as 1 January 1900 instead of failing, so a stored date of
                ' that day and a null look the same here; CreatedOnHasValue tells them apart.
                Dim result As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn)
                If result Is Nothing Then
                    Return New DateTime(1900, 1, 1)
                Else
                    Return result.Value
                End If
            End Get
            Set(ByVal value As DateTime)
                SetColumnValue(Columns.CreatedOn, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property CreatedOnHasValue() As Boolean
            Get
                ' True exactly when the stored value is not null, independent of the placeholder
                ' the CreatedOn getter returns for nulls.
                Dim result As Boolean = If(GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn) Is Nothing, False, True)
                Return result
            End Get
            Set(ByVal Value As Boolean)
                'get existing result, or create new
                Dim result As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn)
                ' False clears the column to null. True only fills a null with the 1900-01-01
                ' placeholder and leaves an existing date untouched.
                If Not Value Then
                    SetColumnValue(Columns.CreatedOn, Nothing)
                ElseIf Value And result Is Nothing Then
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
                ' Same null mapping as CreatedOn: a null reads as 1900-01-01, and
                ' ModifiedOnHasValue separates that from a real value.
                Dim result As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn)
                If result Is Nothing Then
                    Return New DateTime(1900, 1, 1)
                Else
                    Return result.Value
                End If
            End Get
            Set(ByVal value As DateTime)
                SetColumnValue(Columns.ModifiedOn, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property ModifiedOnHasValue() As Boolean
            Get
                Dim result As Boolean = If(GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn) Is Nothing, False, True)
                Return result
            End Get
            Set(ByVal Value As Boolean)
                'get existing result, or create new
                Dim result As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn)
                ' Same rules as CreatedOnHasValue: False stores null, and True replaces only a
                ' null, with 1900-01-01.
                If Not Value Then
                    SetColumnValue(Columns.ModifiedOn, Nothing)
                ElseIf Value And result Is Nothing Then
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

#Region "Columns Struct"
        ''' <summary>
        ''' These are the column-name keys used by the property accessors, and each value must equal
        ''' the ColumnName set in GetTableSchema. The instance field x is there because a Visual
        ''' Basic structure must declare at least one instance member.
        ''' </summary>
        Public Structure Columns
            Dim x As Integer
            Public Shared Pk_Sala As String = "PK_Sala"
            Public Shared Abreviatura As String = "Abreviatura"
            Public Shared CreatedOn As String = "CreatedOn"
            Public Shared CreatedBy As String = "CreatedBy"
            Public Shared ModifiedOn As String = "ModifiedOn"
            Public Shared ModifiedBy As String = "ModifiedBy"
        End Structure

#End Region

        ''' <summary>
        ''' PK_Sala is left to the database's auto-increment. Every date argument is a non-nullable
        ''' DateTime, so this method cannot set CreatedOn or ModifiedOn to null.
        ''' </summary>
        Public Shared Sub Insert(ByVal varAbreviatura As String, ByVal varCreatedOn As DateTime, ByVal varCreatedBy As String, ByVal varModifiedOn As DateTime, ByVal varModifiedBy As String)
            Dim item As New Sala()

            item.Abreviatura = varAbreviatura
            item.CreatedOn = varCreatedOn
            item.CreatedBy = varCreatedBy
            item.ModifiedOn = varModifiedOn
            item.ModifiedBy = varModifiedBy

            ' Save receives the current user's name: the web request's user when running under
            ' ASP.NET, otherwise the name of the thread principal's identity.
            If System.Web.HttpContext.Current IsNot Nothing Then
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If

        End Sub

        ''' <summary>
        ''' Updates by key without reading the row first. A fresh instance takes every column from
        ''' the arguments, so callers must pass all current values; any column given a different
        ''' value is overwritten.
        ''' </summary>
        Public Shared Sub Update(ByVal varPk_Sala As Integer, ByVal varAbreviatura As String, ByVal varCreatedOn As DateTime, ByVal varCreatedBy As String, ByVal varModifiedOn As DateTime, ByVal varModifiedBy As String)
            Dim item As New Sala()

            item.Pk_Sala = varPk_Sala
            item.Abreviatura = varAbreviatura
            item.CreatedOn = varCreatedOn
            item.CreatedBy = varCreatedBy
            item.ModifiedOn = varModifiedOn
            item.ModifiedBy = varModifiedBy

            ' The constructor marked the item as new. Clearing IsNew makes Save treat it as the
            ' existing row identified by PK_Sala rather than inserting it.
            item.IsNew = False

            If System.Web.HttpContext.Current IsNot Nothing Then
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If

        End Sub

#Region "Typed Columns"

        ''' <summary>
        ''' These are positional lookups. Indices 0 to 5 follow the Add order in GetTableSchema, so
        ''' inserting or reordering a column there shifts what each of these properties returns.
        ''' </summary>
        Public Shared ReadOnly Property Pk_SalaColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(0)
            End Get
        End Property


        Public Shared ReadOnly Property AbreviaturaColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(1)
            End Get
        End Property


        Public Shared ReadOnly Property CreatedOnColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(2)
            End Get
        End Property


        Public Shared ReadOnly Property CreatedByColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(3)
            End Get
        End Property


        Public Shared ReadOnly Property ModifiedOnColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(4)
            End Get
        End Property


        Public Shared ReadOnly Property ModifiedByColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(5)
            End Get
        End Property

#End Region


    End Class

#End Region

    #End Region

#Region "Stored Procedures"
    Public Class SPs

    End Class
#End Region
#Region " Tipos de Vacinas "

    ''' <summary>
    ''' Strongly-typed collection for the TipoVacina class.
    ''' </summary>
    <Serializable()> _
    Public Class TipoVacinaCollection
        Inherits ActiveList(Of TipoVacina, TipoVacinaCollection)
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Removes from this list, in memory, every item that fails one of the list's Equals where
        ''' clauses, then returns the same list. A clause with any other comparison never removes an
        ''' item.
        ''' </summary>
        Public Function Filter() As TipoVacinaCollection
            ' The loop walks from the last index down, so removing item i does not shift indices
            ' still to be visited. With three items, removing index 2 leaves indices 1 and 0 in
            ' place.
            For i As Integer = Me.Count - 1 To 0 Step -1
                Dim o As TipoVacina = Me(i)
                For Each w As SubSonic.Where In Me.wheres
                    Dim removeItem As Boolean = False
                    ' The clause's column name is matched to a public instance property ignoring
                    ' case, so the where column "PK_TipoVacina" finds property Pk_TipoVacina.
                    Dim pi As System.Reflection.PropertyInfo = o.GetType().GetProperty(w.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                    If pi.CanRead Then
                        Dim propertyValue As Object = pi.GetValue(o, Nothing)
                        Select Case w.Comparison
                            Case SubSonic.Comparison.Equals
                                ' Object.Equals compares boxed values together with their types,
                                ' so a boxed Integer 5 does not equal a boxed Long 5; the clause
                                ' value needs the property's type to match.
                                If Not Object.Equals(propertyValue, w.ParameterValue) Then
                                    removeItem = True
                                End If
                        End Select
                    End If
                    ' Once the item is removed, the remaining clauses are not checked for it, so
                    ' it is removed only once.
                    If removeItem Then
                        Me.Remove(o)
                        Exit For
                    End If
                Next
            Next
            Return Me
        End Function

    End Class

    ''' <summary>
    ''' This is an ActiveRecord class which wraps the D_TipoVacina table.
    ''' </summary>
    <Serializable()> _
    Public Class TipoVacina
        Inherits ActiveRecord(Of TipoVacina)
#Region ".ctors and Default Settings"

        ''' <summary>
        ''' Same construction order as Sala: schema, then defaults, then MarkNew so that Save
        ''' inserts.
        ''' </summary>
        Public Sub New()
            SetSQLProps()
            InitSetDefaults()
            MarkNew()
        End Sub
        ''' <summary>
        ''' As in Sala, no SetDefaults here, and ForceDefaults runs only when asked.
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
        ''' Loads a D_TipoVacina row by its PK_TipoVacina key, without calling MarkNew.
        ''' </summary>
        Public Sub New(ByVal keyID As Object)
            SetSQLProps()
            InitSetDefaults()
            LoadByKey(keyID)
        End Sub

        Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
            SetSQLProps()
            InitSetDefaults()
            LoadByParam(columnName, columnValue)
        End Sub

        Protected Shared Sub SetSQLProps()
            GetTableSchema()
        End Sub

#End Region

#Region "Schema and Query Accessor"
        Public Shared ReadOnly Property Schema() As TableSchema.Table
            Get
                If BaseSchema Is Nothing Then
                    SetSQLProps()
                End If
                Return BaseSchema
            End Get
        End Property

        ''' <summary>
        ''' Same once-only build and provider registration as in Sala, here for D_TipoVacina on the
        ''' same provider.
        ''' </summary>
        Private Shared Sub GetTableSchema()
            If Not IsSchemaInitialized Then
                'Schema declaration
                Dim schema As TableSchema.Table = New TableSchema.Table("D_TipoVacina", TableType.Table, DataService.GetInstance("SubSonicProviderIdentificacao"))
                schema.Columns = New TableSchema.TableColumnCollection()

                schema.SchemaName = "dbo"
                'columns

                Dim colvarPkTipoVacina As New TableSchema.TableColumn(schema)
                ' Auto-increment key assigned by the database, which Insert leaves unset.
                colvarPkTipoVacina.ColumnName = "PK_TipoVacina"
                colvarPkTipoVacina.DataType = DbType.Int32
                colvarPkTipoVacina.MaxLength = 0
                colvarPkTipoVacina.AutoIncrement = True
                colvarPkTipoVacina.IsNullable = False
                colvarPkTipoVacina.IsPrimaryKey = True
                colvarPkTipoVacina.IsForeignKey = False
                colvarPkTipoVacina.IsReadOnly = False

                schema.Columns.Add(colvarPkTipoVacina)

                Dim colvarVacina As New TableSchema.TableColumn(schema)
                colvarVacina.ColumnName = "Vacina"
                colvarVacina.DataType = DbType.AnsiString
                colvarVacina.MaxLength = 255
                colvarVacina.AutoIncrement = False
                colvarVacina.IsNullable = True
                colvarVacina.IsPrimaryKey = False
                colvarVacina.IsForeignKey = False
                colvarVacina.IsReadOnly = False

                schema.Columns.Add(colvarVacina)

                Dim colvarObrigatoria As New TableSchema.TableColumn(schema)
                colvarObrigatoria.ColumnName = "Obrigatoria"
                ' Obrigatoria is a nullable Boolean column, so its getter has to turn a null into
                ' False.
                colvarObrigatoria.DataType = DbType.Boolean
                colvarObrigatoria.MaxLength = 0
                colvarObrigatoria.AutoIncrement = False
                colvarObrigatoria.IsNullable = True
                colvarObrigatoria.IsPrimaryKey = False
                colvarObrigatoria.IsForeignKey = False
                colvarObrigatoria.IsReadOnly = False

                schema.Columns.Add(colvarObrigatoria)

                Dim colvarId_Utilizador As New TableSchema.TableColumn(schema)
                ' ID_Utilizador and ID_Posto are plain nullable integers in this schema and are
                ' not declared as foreign keys.
                colvarId_Utilizador.ColumnName = "ID_Utilizador"
                colvarId_Utilizador.DataType = DbType.Int32
                colvarId_Utilizador.MaxLength = 0
                colvarId_Utilizador.AutoIncrement = False
                colvarId_Utilizador.IsNullable = True
                colvarId_Utilizador.IsPrimaryKey = False
                colvarId_Utilizador.IsForeignKey = False
                colvarId_Utilizador.IsReadOnly = False

                schema.Columns.Add(colvarId_Utilizador)

                Dim colvarId_Posto As New TableSchema.TableColumn(schema)
                colvarId_Posto.ColumnName = "ID_Posto"
                colvarId_Posto.DataType = DbType.Int32
                colvarId_Posto.MaxLength = 0
                colvarId_Posto.AutoIncrement = False
                colvarId_Posto.IsNullable = True
                colvarId_Posto.IsPrimaryKey = False
                colvarId_Posto.IsForeignKey = False
                colvarId_Posto.IsReadOnly = False

                schema.Columns.Add(colvarId_Posto)

                Dim colvarData_Hora_Alt As New TableSchema.TableColumn(schema)
                ' Nullable DateTime column; its getter maps a null to 1900-01-01, as the Sala
                ' dates do.
                colvarData_Hora_Alt.ColumnName = "Data_Hora_Alt"
                colvarData_Hora_Alt.DataType = DbType.DateTime
                colvarData_Hora_Alt.MaxLength = 0
                colvarData_Hora_Alt.AutoIncrement = False
                colvarData_Hora_Alt.IsNullable = True
                colvarData_Hora_Alt.IsPrimaryKey = False
                colvarData_Hora_Alt.IsForeignKey = False
                colvarData_Hora_Alt.IsReadOnly = False

                schema.Columns.Add(colvarData_Hora_Alt)

                ' BaseSchema is assigned before the provider registration, so Schema returns this
                ' instance on later calls.
                BaseSchema = schema
                'add this schema to the provider
                'so we can query it later
                DataService.Providers("SubSonicProviderIdentificacao").AddSchema("D_TipoVacina", schema)
            End If
        End Sub

#End Region

#Region "Query Accessor"
        ''' <summary>
        ''' Goes through Schema so the schema exists before the query is built.
        ''' </summary>
        Public Shared Function CreateQuery() As Query
            Return New Query(Schema)
        End Function
#End Region

#Region "Props"

        <XmlAttribute("Pk_TipoVacina")> _
        Public Property Pk_TipoVacina() As Integer
            Get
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
                Dim tmp As Nullable(Of Boolean)
                ' A null Obrigatoria reads as False, the same as a stored False;
                ' ObrigatoriaHasValue distinguishes the two.
                tmp = GetColumnValue(Of Nullable(Of Boolean))(Columns.Obrigatoria)
                If tmp Is Nothing Then
                    Return False
                Else
                    Return tmp.Value
                End If
            End Get
            Set(ByVal value As Boolean)
                SetColumnValue(Columns.Obrigatoria, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property ObrigatoriaHasValue() As Boolean
            Get
                Dim result As Boolean = If(GetColumnValue(Of Nullable(Of Boolean))(Columns.Obrigatoria) Is Nothing, False, True)
                Return result
            End Get
            Set(ByVal value As Boolean)
                'get existing result, or create new
                Dim result As Nullable(Of Boolean) = GetColumnValue(Of Nullable(Of Boolean))(Columns.Obrigatoria)
                ' False clears the column to null. True fills only a null, with False, so an
                ' existing True stays True.
                If Not value Then
                    SetColumnValue(Columns.Obrigatoria, Nothing)
                ElseIf value And result Is Nothing Then
                    SetColumnValue(Columns.Obrigatoria, False)
                End If
            End Set
        End Property

        <XmlAttribute("Id_Utilizador")> _
        Public Property Id_Utilizador() As Integer
            Get
                Dim tmp As Nullable(Of Integer)
                ' A null ID_Utilizador reads as 0, which cannot be told apart from a stored 0
                ' without Id_UtilizadorHasValue.
                tmp = GetColumnValue(Of Nullable(Of Integer))(Columns.Id_Utilizador)
                If tmp Is Nothing Then
                    Return 0
                Else
                    Return tmp.Value
                End If
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Id_Utilizador, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property Id_UtilizadorHasValue() As Boolean
            Get
                Dim result As Boolean = If(GetColumnValue(Of Nullable(Of Integer))(Columns.Id_Utilizador) Is Nothing, False, True)
                Return result
            End Get
            Set(ByVal value As Boolean)
                'get existing result, or create new
                Dim result As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Id_Utilizador)
                ' False stores null, while True replaces only a null, with 0.
                If Not value Then
                    SetColumnValue(Columns.Id_Utilizador, Nothing)
                ElseIf value And result Is Nothing Then
                    SetColumnValue(Columns.Id_Utilizador, 0)
                End If
            End Set
        End Property

        <XmlAttribute("Id_Posto")> _
        Public Property Id_Posto() As Integer
            Get
                Dim tmp As Nullable(Of Integer)
                ' Same mapping as Id_Utilizador: a null ID_Posto reads as 0.
                tmp = GetColumnValue(Of Nullable(Of Integer))(Columns.Id_Posto)
                If tmp Is Nothing Then
                    Return 0
                Else
                    Return tmp.Value
                End If
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Id_Posto, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property Id_PostoHasValue() As Boolean
            Get
                Dim result As Boolean = If(GetColumnValue(Of Nullable(Of Integer))(Columns.Id_Posto) Is Nothing, False, True)
                Return result
            End Get
            Set(ByVal value As Boolean)
                'get existing result, or create new
                Dim result As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Id_Posto)
                ' False stores null, while True replaces only a null, with 0, leaving any existing
                ' number unchanged.
                If Not value Then
                    SetColumnValue(Columns.Id_Posto, Nothing)
                ElseIf value And result Is Nothing Then
                    SetColumnValue(Columns.Id_Posto, 0)
                End If
            End Set
        End Property

        <XmlAttribute("Data_Hora_Alt")> _
        Public Property Data_Hora_Alt() As DateTime
            Get
                ' A null Data_Hora_Alt reads as 1900-01-01; Data_Hora_AltHasValue reports whether
                ' a real value is stored.
                Dim result As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.Data_Hora_Alt)
                If result Is Nothing Then
                    Return New DateTime(1900, 1, 1)
                Else
                    Return result.Value
                End If
            End Get
            Set(ByVal value As DateTime)
                SetColumnValue(Columns.Data_Hora_Alt, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property Data_Hora_AltHasValue() As Boolean
            Get
                Dim result As Boolean = If(GetColumnValue(Of Nullable(Of DateTime))(Columns.Data_Hora_Alt) Is Nothing, False, True)
                Return result
            End Get
            Set(ByVal Value As Boolean)
                'get existing result, or create new
                Dim result As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.Data_Hora_Alt)
                ' False stores null, while True replaces only a null, with the 1900-01-01
                ' placeholder.
                If Not Value Then
                    SetColumnValue(Columns.Data_Hora_Alt, Nothing)
                ElseIf Value And result Is Nothing Then
                    SetColumnValue(Columns.Data_Hora_Alt, New DateTime(1900, 1, 1))
                End If
            End Set
        End Property

#End Region

#Region "Columns Struct"
        ''' <summary>
        ''' Each value must equal the schema's ColumnName. Property-style names differ in case from
        ''' the column names, for example Id_Utilizador holds "ID_Utilizador".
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

        ''' <summary>
        ''' Obrigatoria, ID_Utilizador and ID_Posto arrive as non-nullable values, so this method
        ''' writes False or 0 for them rather than null, and the key is left to auto-increment.
        ''' </summary>
        Public Shared Sub Insert(ByVal varVacina As String, ByVal varObrigatoria As Boolean, ByVal varId_Utilizador As Integer, ByVal varId_Posto As Integer, ByVal varData_Hora_Alt As DateTime)
            Dim item As New TipoVacina()

            item.Vacina = varVacina
            item.Obrigatoria = varObrigatoria
            item.Id_Utilizador = varId_Utilizador
            item.Id_Posto = varId_Posto
            item.Data_Hora_Alt = varData_Hora_Alt

            ' The user name passed to Save comes from the web request when present, otherwise from
            ' the thread principal.
            If System.Web.HttpContext.Current IsNot Nothing Then
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If

        End Sub

        ''' <summary>
        ''' Overwrites every column of the row with key varPk_TipoVacina without loading it first,
        ''' so callers must supply all current values.
        ''' </summary>
        Public Shared Sub Update(ByVal varPk_TipoVacina As Integer, ByVal varVacina As String, ByVal varObrigatoria As Boolean, ByVal varId_Utilizador As Integer, ByVal varId_Posto As Integer, ByVal varData_Hora_Alt As DateTime)
            Dim item As New TipoVacina()

            item.Pk_TipoVacina = varPk_TipoVacina
            item.Vacina = varVacina
            item.Obrigatoria = varObrigatoria
            item.Id_Utilizador = varId_Utilizador
            item.Id_Posto = varId_Posto
            item.Data_Hora_Alt = varData_Hora_Alt

            ' Clearing the new-record flag set by the constructor makes Save update the existing
            ' row instead of inserting one.
            item.IsNew = False

            If System.Web.HttpContext.Current IsNot Nothing Then
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If

        End Sub

#Region "Typed Columns"

        ''' <summary>
        ''' Indices 0 to 5 follow the Add order in GetTableSchema, so changing that order changes
        ''' what these properties return.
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

    End Class

#End Region

End Namespace
