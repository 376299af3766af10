' Maps the D_EscolasMISI and D_EscolasPrivadoMISI tables to SubSonic ActiveRecord classes, and
' provides in-memory filtered collections for them and for EstatutoAlunoMedidasCorrectiva records.
' Each record class builds its table schema once and registers it with the
' SubSonicProviderTelsaTra provider. After that, it reads and writes column values by name through
' the base class accessors. Constructors run SetSQLProps first, because the column names used by
' the properties, loads and saves are the ones declared in that schema. The static Insert and
' Update helpers build a record, fill every column and save it under the current web or thread
' user name, while each collection's Filter removes loaded items that fail its Equals conditions.
Imports System
Imports SubSonic
Imports SubSonic.Utilities
Imports System.Data
Imports System.Web
Imports System.Xml.Serialization

Namespace DAL
#Region "MISI_Escolas"
    ''' <summary>
    ''' Strongly-typed collection for the EscolasMISI class.
    ''' </summary>
    <Serializable()> _
    Public Class EscolasMISICollection
        Inherits ActiveList(Of EscolasMISI, EscolasMISICollection)
        ''' <summary>
        ''' Takes no arguments and adds no items, so a new collection is empty until items are put
        ''' into it.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Applies the collection's where conditions to items already in memory rather than in a
        ''' database query. It changes this list in place and returns the same instance, so
        ''' coll.Filter().Count sees the reduced list. With no conditions, nothing is removed.
        ''' </summary>
        Public Function Filter() As EscolasMISICollection
            ' Walking from the last index down to 0 means a removal only shifts items already
            ' visited. For example, in a list of 3, removing index 1 moves the old index 2 down,
            ' but index 0 is checked next and has not moved.
            For i As Integer = Me.Count - 1 To 0 Step -1
                Dim item As EscolasMISI = Me(i)
                For Each _where As Where In Me.wheres
                    ' Reset for each condition, so only the condition just evaluated decides
                    ' whether the item goes.
                    Dim shouldRemove As Boolean = False
                    ' The condition's ColumnName is used as the name of a property on the item, so
                    ' it has to match a readable property name on the class, ignoring case.
                    Dim _property = item.[GetType]().GetProperty(_where.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                    ' A property that cannot be read is skipped, so its condition never removes an
                    ' item.
                    If _property.CanRead Then
                        Dim val As Object = _property.GetValue(item, Nothing)
                        ' Only Comparison.Equals is acted on; any other comparison leaves
                        ' shouldRemove False, so such a condition keeps every item.
                        Select Case _where.Comparison
                            Case Comparison.Equals
                                ' The item fails the condition when its value differs. For example, a
                                ' where Nome = "A" against an item whose Nome is "B" sets it, and
                                ' that item is then dropped. The comparison uses the value's own
                                ' Equals, so a boxed Integer property is not equal to a Long
                                ' parameter of the same number.
                                If Not Object.Equals(val, _where.ParameterValue) Then
                                    shouldRemove = True
                                End If
                        End Select
                    End If
                    ' An item is dropped as soon as one condition fails, so several conditions
                    ' combine as AND: an item stays only if it matches all of them.
                    If shouldRemove Then
                        Me.Remove(item)
                        ' The item is already gone, so its remaining conditions are not evaluated.
                        Exit For
                    End If
                Next
            Next
            Return Me
        End Function


    End Class
    ''' <summary>
    ''' This is an ActiveRecord class which wraps the D_EscolasMISI table.
    ''' </summary>
    <Serializable()> _
    Public Class EscolasMISI
        Inherits ActiveRecord(Of EscolasMISI)
#Region "Constructors"
        ''' <summary>
        ''' Builds a new unsaved record in a fixed order: schema first, then the column defaults,
        ''' then MarkNew so that a later Save treats it as new.
        ''' </summary>
        Public Sub New()
            SetSQLProps()
            InitSetDefaults()
            MarkNew()
        End Sub

        ''' <summary>
        ''' Skips SetDefaults entirely. Passing True calls ForceDefaults instead, and passing False
        ''' leaves the columns without either kind of default. Either way the record ends up marked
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
        ''' Lets the constructors share one call to the base SetDefaults.
        ''' </summary>
        Private Sub InitSetDefaults()
            SetDefaults()
        End Sub

        ''' <summary>
        ''' Schema and defaults are set up before LoadByKey, so the load has the column definitions
        ''' to read the row into.
        ''' </summary>
        Public Sub New(ByVal keyID As Object)
            SetSQLProps()
            InitSetDefaults()
            LoadByKey(keyID)
        End Sub

        ''' <summary>
        ''' Loads by a single column condition; columnName should be one of the names held in
        ''' Columns, such as Columns.Nome.
        ''' </summary>
        Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
            SetSQLProps()
            InitSetDefaults()
            LoadByParam(columnName, columnValue)
        End Sub

        ''' <summary>
        ''' Shared, so every instance and the static Schema property go through the same one-time
        ''' schema setup.
        ''' </summary>
        Protected Shared Sub SetSQLProps()
            GetTableSchema()
        End Sub
#End Region


#Region "Schema and Query Accessor"
        ''' <summary>
        ''' Builds the schema on first use, so CreateQuery and the typed column accessors work
        ''' before any instance has been constructed.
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
        ''' The body runs only while IsSchemaInitialized is False, which makes later calls cheap.
        ''' The order in which columns are added here fixes their indexes, and the Typed Columns
        ''' accessors read them by position.
        ''' </summary>
        Private Shared Sub GetTableSchema()
            If Not IsSchemaInitialized Then
                'Schema declaration
                Dim schema As New TableSchema.Table("D_EscolasMISI", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
                schema.Columns = New TableSchema.TableColumnCollection()
                schema.SchemaName = "dbo"
                'columns

                Dim colvarPkEscolaMISI As New TableSchema.TableColumn(schema)
                ' The key is AutoIncrement, so Insert leaves it unset and the database assigns it.
                colvarPkEscolaMISI.ColumnName = "PK_EscolaMISI"
                colvarPkEscolaMISI.DataType = DbType.Int32
                colvarPkEscolaMISI.MaxLength = 0
                colvarPkEscolaMISI.AutoIncrement = True
                colvarPkEscolaMISI.IsNullable = False
                colvarPkEscolaMISI.IsPrimaryKey = True
                colvarPkEscolaMISI.IsForeignKey = False
                colvarPkEscolaMISI.IsReadOnly = False
                schema.Columns.Add(colvarPkEscolaMISI)

                Dim colvarCodEscola As New TableSchema.TableColumn(schema)
                ' Cod_Escola is a nullable integer. Its property getter maps a database null to 0,
                ' and Cod_EscolaHasValue tells the two apart.
                colvarCodEscola.ColumnName = "Cod_Escola"
                colvarCodEscola.DataType = DbType.Int32
                colvarCodEscola.MaxLength = 0
                colvarCodEscola.AutoIncrement = False
                colvarCodEscola.IsNullable = True
                colvarCodEscola.IsPrimaryKey = False
                colvarCodEscola.IsForeignKey = False
                colvarCodEscola.IsReadOnly = False
                schema.Columns.Add(colvarCodEscola)


                Dim colvarAgrupId As New TableSchema.TableColumn(schema)
                colvarAgrupId.ColumnName = "Agrup_ID"
                colvarAgrupId.DataType = DbType.Int32
                colvarAgrupId.MaxLength = 0
                colvarAgrupId.AutoIncrement = False
                colvarAgrupId.IsNullable = True
                colvarAgrupId.IsPrimaryKey = False
                colvarAgrupId.IsForeignKey = False
                colvarAgrupId.IsReadOnly = False
                schema.Columns.Add(colvarAgrupId)

                Dim colvarNome As New TableSchema.TableColumn(schema)
                colvarNome.ColumnName = "Nome"
                ' AnsiString with MaxLength 255 describes a non-Unicode text column of up to 255
                ' characters; the same holds for Sede and Freguesia.
                colvarNome.DataType = DbType.AnsiString
                colvarNome.MaxLength = 255
                colvarNome.AutoIncrement = False
                colvarNome.IsNullable = True
                colvarNome.IsPrimaryKey = False
                colvarNome.IsForeignKey = False
                colvarNome.IsReadOnly = False
                schema.Columns.Add(colvarNome)

                Dim colvarSede As New TableSchema.TableColumn(schema)
                colvarSede.ColumnName = "Sede"
                colvarSede.DataType = DbType.AnsiString
                colvarSede.MaxLength = 255
                colvarSede.AutoIncrement = False
                colvarSede.IsNullable = True
                colvarSede.IsPrimaryKey = False
                colvarSede.IsForeignKey = False
                colvarSede.IsReadOnly = False
                schema.Columns.Add(colvarSede)

                Dim colvarFreguesia As New TableSchema.TableColumn(schema)
                colvarFreguesia.ColumnName = "Freguesia"
                colvarFreguesia.DataType = DbType.AnsiString
                colvarFreguesia.MaxLength = 255
                colvarFreguesia.AutoIncrement = False
                colvarFreguesia.IsNullable = True
                colvarFreguesia.IsPrimaryKey = False
                colvarFreguesia.IsForeignKey = False
                colvarFreguesia.IsReadOnly = False
                schema.Columns.Add(colvarFreguesia)

                ' BaseSchema is assigned before registration, and from then on the Schema property
                ' returns this object without rebuilding it.
                BaseSchema = schema
                'add this schema to the provider
                'so we can query it later
                DataService.Providers("SubSonicProviderTelsaTra").AddSchema("D_EscolasMISI", schema)
            End If
        End Sub
#End Region

#Region "Query Accessor"
        ''' <summary>
        ''' Starts a query against this table; reading Schema triggers the schema setup if no
        ''' instance has done it yet.
        ''' </summary>
        Public Shared Function CreateQuery() As Query
            Return New Query(Schema)
        End Function
#End Region

#Region "Properties"

        ''' <summary>
        ''' The XML attribute name differs in case from the database column PK_EscolaMISI. Data
        ''' access uses only the Columns constant.
        ''' </summary>
        <XmlAttribute("Pk_EscolaMISI")> _
        Public Property Pk_EscolaMISI() As Integer
            Get
                Return MyBase.GetColumnValue(Of Integer)(EscolasMISI.Columns.Pk_EscolaMISI)
            End Get
            Set(ByVal value As Integer)
                MyBase.SetColumnValue(EscolasMISI.Columns.Pk_EscolaMISI, value)
            End Set
        End Property

        <XmlAttribute("Cod_Escola")> _
        Public Property Cod_Escola() As Integer
            Get
                ' A null Cod_Escola comes back as 0, so a stored 0 and a null read the same here.
                ' The Else branch returns the Nullable converted to Integer.
                Dim temp As Nullable(Of Integer) = MyBase.GetColumnValue(Of Nullable(Of Integer))(Columns.Cod_Escola)
                If temp Is Nothing Then
                    Return 0
                Else
                    Return temp
                End If
            End Get
            Set(ByVal value As Integer)
                ' The setter always writes an Integer and cannot store null; set
                ' Cod_EscolaHasValue to False for that.
                MyBase.SetColumnValue(EscolasMISI.Columns.Cod_Escola, value)
            End Set
        End Property

        ''' <summary>
        ''' XmlIgnore keeps this helper out of serialized output, so only the Cod_Escola attribute
        ''' carries the value.
        ''' </summary>
        <XmlIgnore()> _
        Public Property Cod_EscolaHasValue() As Boolean
            Get
                If MyBase.GetColumnValue(Of Nullable(Of Integer))(Columns.Cod_Escola) Is Nothing Then
                    Return False
                Else
                    Return True
                End If
            End Get
            Set(ByVal value As Boolean)
                ' Setting False writes null whatever the current value. Setting True writes 0 only
                ' when the column is null, so an existing value such as 7 stays 7.
                Dim testValue As Nullable(Of Integer) = MyBase.GetColumnValue(Of Nullable(Of Integer))(Columns.Cod_Escola)
                If Not value Then
                    MyBase.SetColumnValue(EscolasMISI.Columns.Cod_Escola, Nothing)
                ElseIf value And (testValue Is Nothing) Then
                    MyBase.SetColumnValue(EscolasMISI.Columns.Cod_Escola, 0)
                End If
            End Set
        End Property

        <XmlAttribute("Agrup_Id")> _
        Public Property Agrup_Id() As Integer
            Get
                ' Same null-to-0 mapping as Cod_Escola. Columns.Agrup_Id holds "Agrup_ID",
                ' matching the column name declared in the schema.
                Dim temp As Nullable(Of Integer) = MyBase.GetColumnValue(Of Nullable(Of Integer))(Columns.Agrup_Id)
                If temp Is Nothing Then
                    Return 0
                Else
                    Return temp
                End If
            End Get
            Set(ByVal value As Integer)
                MyBase.SetColumnValue(EscolasMISI.Columns.Agrup_Id, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property Agrup_IdHasValue() As Boolean
            Get
                If MyBase.GetColumnValue(Of Nullable(Of Integer))(Columns.Agrup_Id) Is Nothing Then
                    Return False
                Else
                    Return True
                End If
            End Get
            Set(ByVal value As Boolean)
                ' Same rules as Cod_EscolaHasValue: False stores null, and True fills in 0 only
                ' when the column is null.
                Dim testValue As Nullable(Of Integer) = MyBase.GetColumnValue(Of Nullable(Of Integer))(Columns.Agrup_Id)
                If Not value Then
                    MyBase.SetColumnValue(EscolasMISI.Columns.Agrup_Id, Nothing)
                ElseIf value And (testValue Is Nothing) Then
                    MyBase.SetColumnValue(EscolasMISI.Columns.Agrup_Id, 0)
                End If
            End Set
        End Property

        <XmlAttribute("Nome")> _
        Public Property Nome() As String
            Get
                ' Unlike the integer properties, the text properties apply no mapping for null.
                Return MyBase.GetColumnValue(Of String)(EscolasMISI.Columns.Nome)
            End Get
            Set(ByVal value As String)
                MyBase.SetColumnValue(EscolasMISI.Columns.Nome, value)
            End Set
        End Property

        <XmlAttribute("Sede")> _
        Public Property Sede() As String
            Get
                Return MyBase.GetColumnValue(Of String)(EscolasMISI.Columns.Sede)
            End Get
            Set(ByVal value As String)
                MyBase.SetColumnValue(EscolasMISI.Columns.Sede, value)
            End Set
        End Property

        <XmlAttribute("Freguesia")> _
        Public Property Freguesia() As String
            Get
                Return MyBase.GetColumnValue(Of String)(EscolasMISI.Columns.Freguesia)
            End Get
            Set(ByVal value As String)
                MyBase.SetColumnValue(EscolasMISI.Columns.Freguesia, value)
            End Set
        End Property

#End Region


#Region "Helpers"
        ''' <summary>
        ''' Works on a freshly constructed record, so it is marked new and the key is left for the
        ''' database to assign. Cod_Escola and Agrup_Id go through their Integer setters, so this
        ''' helper never stores null in them; passing 0 stores 0.
        ''' </summary>
        Public Shared Sub Insert(ByVal varCod_Escola As Integer, ByVal varAgrup_Id As Integer, ByVal varNome As String, ByVal varSede As String, ByVal varFreguesia As String)
            Dim item As New EscolasMISI()

            item.Cod_Escola = varCod_Escola

            item.Agrup_Id = varAgrup_Id

            item.Nome = varNome

            item.Sede = varSede

            item.Freguesia = varFreguesia

            ' Outside a web request HttpContext.Current is Nothing, so the user name comes from
            ' the current thread's principal instead. Save receives that name as the user making
            ' the change.
            If Not HttpContext.Current Is Nothing Then
                item.Save(HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        End Sub

        ''' <summary>
        ''' Sets every column, including the key, on a fresh object and then clears IsNew, so Save
        ''' writes to the existing row with that key rather than inserting. Every column is written
        ''' from the arguments, so a column that should not change must be passed its current value.
        ''' </summary>
        Public Shared Sub Update(ByVal varPk_EscolaMISI As Integer, ByVal varCod_Escola As Integer, ByVal varAgrup_Id As Integer, ByVal varNome As String, ByVal varSede As String, ByVal varFreguesia As String)
            Dim item As New EscolasMISI()

            item.Pk_EscolaMISI = varPk_EscolaMISI

            item.Cod_Escola = varCod_Escola

            item.Agrup_Id = varAgrup_Id

            item.Nome = varNome

            item.Sede = varSede

            item.Freguesia = varFreguesia

            ' Must come after construction, because the parameterless constructor has just marked
            ' the record new.
            item.IsNew = False

            If Not HttpContext.Current Is Nothing Then
                item.Save(HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        End Sub
#End Region


#Region "Typed Columns"
        ''' <summary>
        ''' Index 0 is the first column added in GetTableSchema. Each index in this region follows
        ''' that add order, so inserting a column before Nome there would make NomeColumn return a
        ''' different column.
        ''' </summary>
        Public Shared ReadOnly Property Pk_EscolaMISIColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(0)
            End Get
        End Property

        Public Shared ReadOnly Property Cod_EscolaColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(1)
            End Get
        End Property

        Public Shared ReadOnly Property Agrup_IdColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(2)
            End Get
        End Property

        Public Shared ReadOnly Property NomeColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(3)
            End Get
        End Property

        Public Shared ReadOnly Property SedeColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(4)
            End Get
        End Property

        Public Shared ReadOnly Property FreguesiaColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(5)
            End Get
        End Property
#End Region


#Region "Columns Struct"
        ''' <summary>
        ''' Holds the database column names as shared strings. The values must match the ColumnName
        ''' values in GetTableSchema; for example, Agrup_Id holds "Agrup_ID".
        ''' </summary>
        Public Structure Columns
            ''' <summary>
            ''' A Visual Basic structure needs at least one instance member, and this field provides
            ''' it without holding data.
            ''' </summary>
            Dim x As Integer
            Public Shared Pk_EscolaMISI As String = "PK_EscolaMISI"
            Public Shared Cod_Escola As String = "Cod_Escola"
            Public Shared Agrup_Id As String = "Agrup_ID"
            Public Shared Nome As String = "Nome"
            Public Shared Sede As String = "Sede"
            Public Shared Freguesia As String = "Freguesia"

        End Structure

#End Region
    End Class
#End Region

#Region "MISI_Escolas_Privado"
    ''' <summary>
    ''' Strongly-typed collection for the EscolasPrivadoMISI class.
    ''' </summary>
    <Serializable()> _
    Public Class EscolasPrivadoMISICollection
        Inherits ActiveList(Of EscolasPrivadoMISI, EscolasPrivadoMISICollection)
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Same in-place filtering as EscolasMISICollection.Filter: a backward walk, Equals-only
        ''' conditions and AND across conditions.
        ''' </summary>
        Public Function Filter() As EscolasPrivadoMISICollection
            For i As Integer = Me.Count - 1 To 0 Step -1
                Dim item As EscolasPrivadoMISI = Me(i)
                For Each _where As Where In Me.wheres
                    Dim shouldRemove As Boolean = False
                    ' ColumnName is matched against property names without regard to case, so a
                    ' where on "DRE" finds the Dre property here.
                    Dim _property = item.[GetType]().GetProperty(_where.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                    If _property.CanRead Then
                        Dim val As Object = _property.GetValue(item, Nothing)
                        Select Case _where.Comparison
                            Case Comparison.Equals
                                ' Uses the value's own Equals, so a condition on Codigo must pass
                                ' a String; the number 5 does not equal "5".
                                If Not Object.Equals(val, _where.ParameterValue) Then
                                    shouldRemove = True
                                End If
                        End Select
                    End If
                    ' One failed condition is enough to drop the item.
                    If shouldRemove Then
                        Me.Remove(item)
                        Exit For
                    End If
                Next
            Next
            Return Me
        End Function


    End Class
    ''' <summary>
    ''' This is an ActiveRecord class which wraps the D_EscolasPrivadoMISI table.
    ''' </summary>
    <Serializable()> _
    Public Class EscolasPrivadoMISI
        Inherits ActiveRecord(Of EscolasPrivadoMISI)
#Region "Constructors"
        ''' <summary>
        ''' Same construction order as EscolasMISI: schema, defaults, then MarkNew.
        ''' </summary>
        Public Sub New()
            SetSQLProps()
            InitSetDefaults()
            MarkNew()
        End Sub

        ''' <summary>
        ''' True calls ForceDefaults in place of SetDefaults; False applies no defaults.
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
        ''' Loads the row with this primary key after the schema and defaults are in place.
        ''' </summary>
        Public Sub New(ByVal keyID As Object)
            SetSQLProps()
            InitSetDefaults()
            LoadByKey(keyID)
        End Sub

        ''' <summary>
        ''' columnName should be one of the names in Columns, such as Columns.Codigo.
        ''' </summary>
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
        ''' <summary>
        ''' Builds the schema on first static use, as for EscolasMISI.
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
        ''' Declares four columns in add order, so the Typed Columns accessors below use indexes 0
        ''' to 3.
        ''' </summary>
        Private Shared Sub GetTableSchema()
            If Not IsSchemaInitialized Then
                'Schema declaration
                Dim schema As New TableSchema.Table("D_EscolasPrivadoMISI", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
                schema.Columns = New TableSchema.TableColumnCollection()
                schema.SchemaName = "dbo"
                'columns

                Dim colvarPkEscolasPrivadoMISI As New TableSchema.TableColumn(schema)
                colvarPkEscolasPrivadoMISI.ColumnName = "PK_EscolasPrivadoMISI"
                colvarPkEscolasPrivadoMISI.DataType = DbType.Int32
                colvarPkEscolasPrivadoMISI.MaxLength = 0
                ' Auto-assigned by the database, which is why Insert takes no key argument.
                colvarPkEscolasPrivadoMISI.AutoIncrement = True
                colvarPkEscolasPrivadoMISI.IsNullable = False
                colvarPkEscolasPrivadoMISI.IsPrimaryKey = True
                colvarPkEscolasPrivadoMISI.IsForeignKey = False
                colvarPkEscolasPrivadoMISI.IsReadOnly = False
                schema.Columns.Add(colvarPkEscolasPrivadoMISI)

                Dim colvarCodigo As New TableSchema.TableColumn(schema)
                colvarCodigo.ColumnName = "Codigo"
                colvarCodigo.DataType = DbType.AnsiString
                ' Codigo is text of up to 50 characters, unlike the integer Cod_Escola of
                ' D_EscolasMISI.
                colvarCodigo.MaxLength = 50
                colvarCodigo.AutoIncrement = False
                colvarCodigo.IsNullable = True
                colvarCodigo.IsPrimaryKey = False
                colvarCodigo.IsForeignKey = False
                colvarCodigo.IsReadOnly = False
                schema.Columns.Add(colvarCodigo)

                Dim colvarDesignacao As New TableSchema.TableColumn(schema)
                colvarDesignacao.ColumnName = "Designacao"
                colvarDesignacao.DataType = DbType.AnsiString
                colvarDesignacao.MaxLength = 255
                colvarDesignacao.AutoIncrement = False
                colvarDesignacao.IsNullable = True
                colvarDesignacao.IsPrimaryKey = False
                colvarDesignacao.IsForeignKey = False
                colvarDesignacao.IsReadOnly = False
                schema.Columns.Add(colvarDesignacao)

                Dim colvarDre As New TableSchema.TableColumn(schema)
                ' The database name is uppercase DRE while the property is Dre; Columns.Dre holds
                ' "DRE" so data access uses the database spelling.
                colvarDre.ColumnName = "DRE"
                colvarDre.DataType = DbType.AnsiString
                colvarDre.MaxLength = 100
                colvarDre.AutoIncrement = False
                colvarDre.IsNullable = True
                colvarDre.IsPrimaryKey = False
                colvarDre.IsForeignKey = False
                colvarDre.IsReadOnly = False
                schema.Columns.Add(colvarDre)

                ' Stored before registration so the Schema property stops rebuilding it.
                BaseSchema = schema
                'add this schema to the provider
                'so we can query it later
                DataService.Providers("SubSonicProviderTelsaTra").AddSchema("D_EscolasPrivadoMISI", schema)
            End If
        End Sub
#End Region

#Region "Query Accessor"
        ''' <summary>
        ''' Reading Schema here ensures the table is declared and registered before the query is
        ''' built.
        ''' </summary>
        Public Shared Function CreateQuery() As Query
            Return New Query(Schema)
        End Function
#End Region

#Region "Properties"

        <XmlAttribute("Pk_EscolasPrivadoMISI")> _
        Public Property Pk_EscolasPrivadoMISI() As Integer
            Get
                Return MyBase.GetColumnValue(Of Integer)(EscolasPrivadoMISI.Columns.Pk_EscolasPrivadoMISI)
            End Get
            Set(ByVal value As Integer)
                MyBase.SetColumnValue(EscolasPrivadoMISI.Columns.Pk_EscolasPrivadoMISI, value)
            End Set
        End Property

        <XmlAttribute("Codigo")> _
        Public Property Codigo() As String
            Get
                ' The text columns have no HasValue helpers, since a String property can hold
                ' Nothing itself.
                Return MyBase.GetColumnValue(Of String)(EscolasPrivadoMISI.Columns.Codigo)
            End Get
            Set(ByVal value As String)
                MyBase.SetColumnValue(EscolasPrivadoMISI.Columns.Codigo, value)
            End Set
        End Property

        <XmlAttribute("Designacao")> _
        Public Property Designacao() As String
            Get
                Return MyBase.GetColumnValue(Of String)(EscolasPrivadoMISI.Columns.Designacao)
            End Get
            Set(ByVal value As String)
                MyBase.SetColumnValue(EscolasPrivadoMISI.Columns.Designacao, value)
            End Set
        End Property

        ''' <summary>
        ''' The XML attribute is spelled Dre, not the database's DRE.
        ''' </summary>
        <XmlAttribute("Dre")> _
        Public Property Dre() As String
            Get
                Return MyBase.GetColumnValue(Of String)(EscolasPrivadoMISI.Columns.Dre)
            End Get
            Set(ByVal value As String)
                MyBase.SetColumnValue(EscolasPrivadoMISI.Columns.Dre, value)
            End Set
        End Property

#End Region


#Region "Helpers"
        ''' <summary>
        ''' Creates a new record, sets the three text columns and saves it; the key comes from the
        ''' database.
        ''' </summary>
        Public Shared Sub Insert(ByVal varCodigo As String, ByVal varDesignacao As String, ByVal varDre As String)
            Dim item As New EscolasPrivadoMISI()

            item.Codigo = varCodigo

            item.Designacao = varDesignacao

            item.Dre = varDre

            ' Takes the user name from the web request when there is one, otherwise from the
            ' thread principal.
            If Not HttpContext.Current Is Nothing Then
                item.Save(HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        End Sub

        ''' <summary>
        ''' Overwrites all three text columns of the row with this key, because IsNew is cleared
        ''' before Save; pass current values for any column that should stay unchanged.
        ''' </summary>
        Public Shared Sub Update(ByVal varPk_EscolasPrivadoMISI As Integer, ByVal varCodigo As String, ByVal varDesignacao As String, ByVal varDre As String)
            Dim item As New EscolasPrivadoMISI()

            item.Pk_EscolasPrivadoMISI = varPk_EscolasPrivadoMISI

            item.Codigo = varCodigo

            item.Designacao = varDesignacao

            item.Dre = varDre

            item.IsNew = False

            If Not HttpContext.Current Is Nothing Then
                item.Save(HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        End Sub
#End Region


#Region "Typed Columns"
        ''' <summary>
        ''' Positions follow the add order in GetTableSchema: key 0, Codigo 1, Designacao 2, DRE 3.
        ''' </summary>
        Public Shared ReadOnly Property Pk_EscolasPrivadoMISIColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(0)
            End Get
        End Property

        Public Shared ReadOnly Property CodigoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(1)
            End Get
        End Property

        Public Shared ReadOnly Property DesignacaoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(2)
            End Get
        End Property

        Public Shared ReadOnly Property DreColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(3)
            End Get
        End Property
#End Region


#Region "Columns Struct"
        ''' <summary>
        ''' Column name constants; each must equal the ColumnName declared in GetTableSchema.
        ''' </summary>
        Public Structure Columns
            ''' <summary>
            ''' Present only because a Visual Basic structure needs an instance member.
            ''' </summary>
            Dim x As Integer
            Public Shared Pk_EscolasPrivadoMISI As String = "PK_EscolasPrivadoMISI"
            Public Shared Codigo As String = "Codigo"
            Public Shared Designacao As String = "Designacao"
            Public Shared Dre As String = "DRE"

        End Structure

#End Region
    End Class
#End Region

#Region "Estatuto_Aluno"
    ''' <summary>
    ''' Strongly-typed collection for the EstatutoAlunoMedidasCorrectiva class.
    ''' </summary>
    <Serializable()> _
    Public Class EstatutoAlunoMedidasCorrectivaCollection
        Inherits ActiveList(Of EstatutoAlunoMedidasCorrectiva, EstatutoAlunoMedidasCorrectivaCollection)
        ''' <summary>
        ''' Creates an empty collection.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Filters loaded EstatutoAlunoMedidasCorrectiva items in place with the same rules as the
        ''' other collections in this namespace, and returns this same list.
        ''' </summary>
        Public Function Filter() As EstatutoAlunoMedidasCorrectivaCollection
            ' The backward walk keeps unvisited indexes stable while items are removed.
            For i As Integer = Me.Count - 1 To 0 Step -1
                Dim item As EstatutoAlunoMedidasCorrectiva = Me(i)
                For Each _where As Where In Me.wheres
                    Dim shouldRemove As Boolean = False
                    ' The condition's ColumnName must match a public readable property of the item
                    ' type, ignoring case.
                    Dim _property = item.[GetType]().GetProperty(_where.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                    If _property.CanRead Then
                        Dim val As Object = _property.GetValue(item, Nothing)
                        ' Only Equals conditions remove items; any other comparison keeps them.
                        Select Case _where.Comparison
                            Case Comparison.Equals
                                If Not Object.Equals(val, _where.ParameterValue) Then
                                    shouldRemove = True
                                End If
                        End Select
                    End If
                    ' The first failed condition removes the item and ends its checks.
                    If shouldRemove Then
                        Me.Remove(item)
                        Exit For
                    End If
                Next
            Next
            Return Me
        End Function


    End Class
#End Region

End Namespace
