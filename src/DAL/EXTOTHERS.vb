' Maps three database tables to SubSonic ActiveRecord classes, and defines list types whose Filter
' method removes loaded records in memory. Each record class builds its table schema once, when
' first constructed or when Schema is first read, and registers it with the named data provider.
' Fields are then read and written through the base class column accessors, keyed by the names
' held in each nested Columns structure. The typed column properties index the schema by position,
' so they depend on the order in which GetTableSchema adds columns. The static Insert and Update
' methods build a record from their arguments and save it under the current web or thread user
' name.
Imports System.ComponentModel
Imports System.Linq.Expressions
Imports SubSonic
Imports SubSonic.Utilities
Imports System.Data.Common
Imports System.Xml.Serialization
Imports QuabeTro.DAL


Namespace DAL

	#Region " D_TipoAbonoFamilium "

    '''<summary>
    ''' This is an ActiveRecord class which wraps the D_TipoAbonoFamilia table.
    '''</summary>
    <Serializable()> _
    Public Class TipoAbonoFamilium
        Inherits ActiveRecord(Of TipoAbonoFamilium)

        #Region ".ctors and Default Settings"

        ''' <summary>
        ''' Every constructor calls SetSQLProps first, so the shared schema exists before defaults
        ''' are applied or a row is loaded. This one then applies the default values and marks the
        ''' record as new, the state that Update later clears through IsNew.
        ''' </summary>
        Public Sub New()
            SetSQLProps()
            InitSetDefaults()
            MarkNew()
        End Sub

        ''' <summary>
        ''' Unlike the other constructors, this one skips SetDefaults. ForceDefaults runs only when
        ''' useDatabaseDefaults is True, so with False no defaults are applied before MarkNew.
        ''' </summary>
        Public Sub New(ByVal useDatabaseDefaults As Boolean)
            SetSQLProps()
            If useDatabaseDefaults Then
                ForceDefaults()
            End If
            MarkNew()
        End Sub

        ''' <summary>
        ''' Wraps the base SetDefaults so that the three constructors that apply defaults share one
        ''' call point.
        ''' </summary>
        Private Sub InitSetDefaults()
            SetDefaults()
        End Sub

        ''' <summary>
        ''' Loads the row whose primary key equals keyID after the defaults are set. MarkNew is not
        ''' called here, unlike in the parameterless constructor.
        ''' </summary>
        Public Sub New(ByVal keyID As Object)
            SetSQLProps()
            InitSetDefaults()
            LoadByKey(keyID)
        End Sub

        ''' <summary>
        ''' Loads by any single column, for example New TipoAbonoFamilium(Columns.Tipo, 3).
        ''' columnName should be one of the database names held in Columns.
        ''' </summary>
        Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
            SetSQLProps()
            InitSetDefaults()
            LoadByParam(columnName, columnValue)
        End Sub

        ''' <summary>
        ''' Protected and Shared so that both the constructors and the static Schema property can
        ''' trigger the one-time schema build.
        ''' </summary>
        Protected Shared Sub SetSQLProps()
            GetTableSchema()
        End Sub

        #End Region

        #Region "Schema and Query Accessor"

        ''' <summary>
        ''' Builds the schema on demand when BaseSchema is still Nothing. This lets static callers
        ''' such as CreateQuery and the typed column properties work before any instance has been
        ''' constructed.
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
        ''' The body runs only while IsSchemaInitialized is false, so later constructor calls reuse
        ''' the schema instead of rebuilding and registering it again. Columns are added in the
        ''' order key, Tipo, Descricao, which fixes the indices 0, 1 and 2 read by the typed column
        ''' properties.
        ''' </summary>
        Private Shared Sub GetTableSchema()
            If Not IsSchemaInitialized Then
                'Schema declaration
                Dim schema As TableSchema.Table = New TableSchema.Table("D_TipoAbonoFamilia", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
                schema.Columns = New TableSchema.TableColumnCollection()
                schema.SchemaName = "dbo"
                'columns

                Dim colvarPk_TipoAbonoFamilia As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarPk_TipoAbonoFamilia.ColumnName = "PK_TipoAbonoFamilia"
                colvarPk_TipoAbonoFamilia.DataType = DbType.Int32
                colvarPk_TipoAbonoFamilia.MaxLength = 0
                ' The key is generated by the database, which is why Insert takes no key argument
                ' and never sets Pk_TipoAbonoFamilia.
                colvarPk_TipoAbonoFamilia.AutoIncrement = True
                colvarPk_TipoAbonoFamilia.IsNullable = False
                colvarPk_TipoAbonoFamilia.IsPrimaryKey = True
                colvarPk_TipoAbonoFamilia.IsForeignKey = False
                colvarPk_TipoAbonoFamilia.IsReadOnly = False
                schema.Columns.Add(colvarPk_TipoAbonoFamilia)

                Dim colvarTipo As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarTipo.ColumnName = "Tipo"
                colvarTipo.DataType = DbType.Int32
                colvarTipo.MaxLength = 0
                colvarTipo.AutoIncrement = False
                ' The column is nullable, which is why the Tipo property reads it as Nullable(Of
                ' Integer) and why TipoHasValue exists.
                colvarTipo.IsNullable = True
                colvarTipo.IsPrimaryKey = False
                colvarTipo.IsForeignKey = False
                colvarTipo.IsReadOnly = False
                schema.Columns.Add(colvarTipo)

                Dim colvarDescricao As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarDescricao.ColumnName = "Descricao"
                colvarDescricao.DataType = DbType.AnsiString
                ' Descricao is declared here with up to 255 characters, while the column of the
                ' same name in D_TipoAvaliacaoQualitativa is declared with 50.
                colvarDescricao.MaxLength = 255
                colvarDescricao.AutoIncrement = False
                colvarDescricao.IsNullable = True
                colvarDescricao.IsPrimaryKey = False
                colvarDescricao.IsForeignKey = False
                colvarDescricao.IsReadOnly = False
                schema.Columns.Add(colvarDescricao)

                ' BaseSchema is assigned before the provider registration, so from here on the
                ' Schema property returns this table without calling SetSQLProps again.
                BaseSchema = schema
                'add this schema to the provider
                'so we can query it later
                DataService.Providers("SubSonicProviderTelsaTra").AddSchema("D_TipoAbonoFamilia", schema)
            End If
        End Sub

        ''' <summary>
        ''' Returns a new Query bound to this table. Going through Schema ensures the schema is
        ''' built first.
        ''' </summary>
        Public Shared Function CreateQuery() As Query
            Return New Query(Schema)
        End Function

        #End Region

        #Region "Props"

        ''' <summary>
        ''' Serialized as an XML attribute. The getter reads the key as a plain Integer because the
        ''' column is declared not nullable.
        ''' </summary>
        <XmlAttribute("Pk_TipoAbonoFamilia")> _
        Public Property [Pk_TipoAbonoFamilia] As Integer 
	    Get
		    Return GetColumnValue(Of Integer)(Columns.Pk_TipoAbonoFamilia)
		End Get
		Set
			SetColumnValue(Columns.Pk_TipoAbonoFamilia, Value)
		End Set
	    End Property
	      
        ''' <summary>
        ''' Reads the nullable column and reports a database null as 0, so a stored 0 and a missing
        ''' value look the same here; TipoHasValue tells them apart. Setting any Integer, including
        ''' 0, stores a non-null value.
        ''' </summary>
        <XmlAttribute("Tipo")> _
        Public Property [Tipo] As Integer
	    Get
            Dim result As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Tipo)
            If Not result.HasValue Then
                Return 0
            Else
                Return result.Value
            End If
		End Get
		Set
			SetColumnValue(Columns.Tipo, Value)
		End Set
	    End Property
		
	  ''' <summary>
	  ''' Excluded from XML, so serialization carries only Tipo itself. Setting False writes null.
	  ''' Setting True writes 0 only when the column is null and otherwise keeps the value: Tipo 7
	  ''' stays 7, while a null Tipo becomes 0.
	  ''' </summary>
	  <XmlIgnore()> _
	  Public Property TipoHasValue() As Boolean
        Get
            Return GetColumnValue(Of Nullable(Of Integer))(Columns.Tipo).HasValue
        End Get
        Set(ByVal value As Boolean)
            'Setting the property to void (null in SQL) if the property has no value.
            Dim val As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Tipo)
            If value = False Then
                SetColumnValue(Columns.Tipo, Nothing)
            Else
                If (value = True) And (Not val.HasValue) Then
                    SetColumnValue(Columns.Tipo, 0)
                End If
            End If
        End Set
      End Property
      	          
        ''' <summary>
        ''' Returns the string as stored, which can be Nothing because the column is nullable.
        ''' Reference types need no HasValue companion.
        ''' </summary>
        <XmlAttribute("Descricao")> _
        Public Property [Descricao] As String 
	    Get
		    Return GetColumnValue(Of String)(Columns.Descricao)
		End Get
		Set
			SetColumnValue(Columns.Descricao, Value)
		End Set
	    End Property
		
        #End Region

        #Region "ObjectDataSource support"

        ''' <summary>
        ''' Creates a new record, leaving the key to the database, copies the arguments and saves
        ''' it. A varTipo of 0 is saved as 0, not null, so this method cannot store a null Tipo.
        ''' </summary>
        Public Shared Sub Insert(ByVal varTipo As Integer, ByVal varDescricao As String)
            Dim item As TipoAbonoFamilium = New TipoAbonoFamilium()
            item.Tipo = varTipo
            item.Descricao = varDescricao
            ' The user name passed to Save comes from the web request when HttpContext.Current
            ' exists, and otherwise from the current thread principal. This lets the method run
            ' outside a web request as well.
            If Not System.Web.HttpContext.Current Is Nothing Then
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        End Sub

        ''' <summary>
        ''' Updates without reading the row first. A new record receives every column from the
        ''' arguments, so all fields of the row whose key is varPk_TipoAbonoFamilia are overwritten,
        ''' including Descricao when varDescricao is Nothing.
        ''' </summary>
        Public Shared Sub Update(ByVal varPk_TipoAbonoFamilia As Integer, ByVal varTipo As Integer, ByVal varDescricao As String)
            Dim item As TipoAbonoFamilium = New TipoAbonoFamilium()
            item.Pk_TipoAbonoFamilia = varPk_TipoAbonoFamilia
            item.Tipo = varTipo
            item.Descricao = varDescricao
            ' Replaces the new state set by the constructor's MarkNew. For that reason it must
            ' come after construction and before Save.
            item.IsNew = False
            If Not System.Web.HttpContext.Current Is Nothing Then
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        End Sub

        #End Region

        #Region "Typed Columns"

        ''' <summary>
        ''' Positional: index 0 is the first column added in GetTableSchema. Reordering the Add
        ''' calls would change what these properties return.
        ''' </summary>
        Public Shared ReadOnly Property Pk_TipoAbonoFamiliaColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(0)
            End Get
        End Property

        Public Shared ReadOnly Property TipoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(1)
            End Get
        End Property

        ''' <summary>
        ''' Index 2 is Descricao only because it is the third column added to the schema.
        ''' </summary>
        Public Shared ReadOnly Property DescricaoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(2)
            End Get
        End Property

        #End Region


        #Region "Columns Struct"
        ''' <summary>
        ''' Holds the database column names used as keys by GetColumnValue and SetColumnValue. These
        ''' names begin with PK_ while the matching property begins with Pk_.
        ''' </summary>
        Public Structure Columns

            Public Shared Pk_TipoAbonoFamilia As String = "PK_TipoAbonoFamilia"
            Public Shared Tipo As String = "Tipo"
            Public Shared Descricao As String = "Descricao"
            ''' <summary>
            ''' Visual Basic requires a structure to declare at least one instance field, and this
            ''' field meets that rule; every other member is Shared.
            ''' </summary>
            Dim x As Int32
        End Structure

        #End Region

	End Class

    #End Region

#Region " D_TipoAvaliacao "

    '''<summary> 
    ''' Strongly-typed collection for the TipoAvaliacao class.
    ''' </summary>
	<Serializable()> _
	Public Class TipoAvaliacaoCollection
        Inherits ActiveList(Of TipoAvaliacao, TipoAvaliacaoCollection)

        ''' <summary>
        ''' Removes from this already loaded list every item that fails an Equals condition in
        ''' wheres, and returns the same list rather than a copy. Only Comparison.Equals is
        ''' evaluated, so a condition with any other comparison never removes an item.
        ''' </summary>
        Public Function Filter() As TipoAvaliacaoCollection
            ' Walks backward so that removing item i does not shift the items not yet visited.
            ' Example: items with Designacao A, B, A and a condition Designacao = A give i=2 kept,
            ' i=1 removed, i=0 kept, leaving two items.
            For i As Integer = Me.Count - 1 To 0 Step -1
                Dim item As TipoAvaliacao = Me(i)

                For Each where As SubSonic.Where In Me.wheres
                    Dim removeItem As Boolean = False
                    ' The Where column name is looked up as a public property name on the record,
                    ' so the two names must match apart from case.
                    Dim pi As System.Reflection.PropertyInfo = item.[GetType]().GetProperty(where.ColumnName, System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.IgnoreCase)
                    ' pi is used without a Nothing check, so each Where column name must resolve
                    ' to a public instance property of the record.
                    If pi.CanRead Then
                        Dim propValue As Object = pi.GetValue(item, Nothing)
                        Select Case where.Comparison
                            Case SubSonic.Comparison.Equals
                                ' Object.Equals compares boxed values by type as well as value. A
                                ' parameter held as a Long 5 therefore never equals an Integer
                                ' property holding 5, and the item is removed.
                                If Not Object.Equals(propValue, where.ParameterValue) Then
                                    removeItem = True
                                End If
                        End Select
                    End If
                    'remove the item if it doesn't match the filter - using the Where object
                    If removeItem Then
                        Me.Remove(item)
                        ' Stops checking the remaining conditions once the item is gone, so each
                        ' item is removed at most once.
                        Exit For
                    End If
                Next
            Next
            ' Returning the same instance lets a caller chain further calls on the filtered list.
            Return Me
        End Function

    End Class

    '''<summary>
    ''' This is an ActiveRecord class which wraps the C_TipoAvaliacao table.
    '''</summary>
    <Serializable()> _
    Public Class TipoAvaliacao
        Inherits ActiveRecord(Of TipoAvaliacao)

        #Region ".ctors and Default Settings"

        ''' <summary>
        ''' Same construction sequence as the other record class: schema first, then defaults, then
        ''' the new state.
        ''' </summary>
        Public Sub New()
            SetSQLProps()
            InitSetDefaults()
            MarkNew()
        End Sub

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
        ''' Builds the two-column schema for C_TipoAvaliacao once. The key is added first and
        ''' Designacao second, which matches indices 0 and 1 in the typed column properties.
        ''' </summary>
        Private Shared Sub GetTableSchema()
            If Not IsSchemaInitialized Then
                'Schema declaration
                Dim schema As TableSchema.Table = New TableSchema.Table("C_TipoAvaliacao", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
                schema.Columns = New TableSchema.TableColumnCollection()
                schema.SchemaName = "dbo"
                'columns

                Dim colvarPk_TipoAvaliacao As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarPk_TipoAvaliacao.ColumnName = "PK_TipoAvaliacao"
                colvarPk_TipoAvaliacao.DataType = DbType.Int32
                colvarPk_TipoAvaliacao.MaxLength = 0
                ' Unlike the other two tables here, this key is not marked as generated, so Insert
                ' receives it from the caller and sets it explicitly.
                colvarPk_TipoAvaliacao.AutoIncrement = False
                colvarPk_TipoAvaliacao.IsNullable = False
                colvarPk_TipoAvaliacao.IsPrimaryKey = True
                colvarPk_TipoAvaliacao.IsForeignKey = False
                colvarPk_TipoAvaliacao.IsReadOnly = False
                schema.Columns.Add(colvarPk_TipoAvaliacao)

                Dim colvarDesignacao As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarDesignacao.ColumnName = "Designacao"
                colvarDesignacao.DataType = DbType.AnsiString
                colvarDesignacao.MaxLength = 50
                colvarDesignacao.AutoIncrement = False
                ' Designacao is declared not nullable, so its property is a plain String accessor
                ' with no HasValue companion.
                colvarDesignacao.IsNullable = False
                colvarDesignacao.IsPrimaryKey = False
                colvarDesignacao.IsForeignKey = False
                colvarDesignacao.IsReadOnly = False
                schema.Columns.Add(colvarDesignacao)

                BaseSchema = schema
                'add this schema to the provider
                'so we can query it later
                DataService.Providers("SubSonicProviderTelsaTra").AddSchema("C_TipoAvaliacao", schema)
            End If
        End Sub

        Public Shared Function CreateQuery() As Query
            Return New Query(Schema)
        End Function

        #End Region

        #Region "Props"

        <XmlAttribute("Pk_TipoAvaliacao")> _
        Public Property [Pk_TipoAvaliacao] As Integer 
	    Get
		    Return GetColumnValue(Of Integer)(Columns.Pk_TipoAvaliacao)
		End Get
		Set
			SetColumnValue(Columns.Pk_TipoAvaliacao, Value)
		End Set
	    End Property
	      
        <XmlAttribute("Designacao")> _
        Public Property [Designacao] As String 
	    Get
		    Return GetColumnValue(Of String)(Columns.Designacao)
		End Get
		Set
			SetColumnValue(Columns.Designacao, Value)
		End Set
	    End Property
		
        #End Region

        #Region "ObjectDataSource support"

        ''' <summary>
        ''' Sets the caller's key before saving, because the schema does not mark that key as
        ''' auto-increment.
        ''' </summary>
        Public Shared Sub Insert(ByVal varPk_TipoAvaliacao As Integer, ByVal varDesignacao As String)
            Dim item As TipoAvaliacao = New TipoAvaliacao()
            item.Pk_TipoAvaliacao = varPk_TipoAvaliacao
            item.Designacao = varDesignacao
            If Not System.Web.HttpContext.Current Is Nothing Then
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        End Sub

        ''' <summary>
        ''' Takes the same arguments as Insert; only the IsNew = False step distinguishes an update
        ''' from an insert.
        ''' </summary>
        Public Shared Sub Update(ByVal varPk_TipoAvaliacao As Integer, ByVal varDesignacao As String)
            Dim item As TipoAvaliacao = New TipoAvaliacao()
            item.Pk_TipoAvaliacao = varPk_TipoAvaliacao
            item.Designacao = varDesignacao
            item.IsNew = False
            If Not System.Web.HttpContext.Current Is Nothing Then
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        End Sub

        #End Region

        #Region "Typed Columns"

        Public Shared ReadOnly Property Pk_TipoAvaliacaoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(0)
            End Get
        End Property

        Public Shared ReadOnly Property DesignacaoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(1)
            End Get
        End Property

        #End Region


        #Region "Columns Struct"
        ''' <summary>
        ''' PK_TipoAvaliacao differs from the property name Pk_TipoAvaliacao only in case, and
        ''' Filter's IgnoreCase lookup relies on this.
        ''' </summary>
        Public Structure Columns

            Public Shared Pk_TipoAvaliacao As String = "PK_TipoAvaliacao"
            Public Shared Designacao As String = "Designacao"
            Dim x As Int32
        End Structure

        #End Region

	End Class

    #End Region

#Region " D_TipoAvaliacaoQualitativa "

    '''<summary> 
    ''' Strongly-typed collection for the TipoAvaliacaoQualitativa class.
    ''' </summary>
	<Serializable()> _
	Public Class TipoAvaliacaoQualitativaCollection
        Inherits ActiveList(Of TipoAvaliacaoQualitativa, TipoAvaliacaoQualitativaCollection)

        ''' <summary>
        ''' Same in-memory Equals filter as TipoAvaliacaoCollection.Filter, applied to
        ''' TipoAvaliacaoQualitativa records.
        ''' </summary>
        Public Function Filter() As TipoAvaliacaoQualitativaCollection
            For i As Integer = Me.Count - 1 To 0 Step -1
                Dim item As TipoAvaliacaoQualitativa = Me(i)

                For Each where As SubSonic.Where In Me.wheres
                    Dim removeItem As Boolean = False
                    ' The Where column name is looked up as a public property name on the record,
                    ' so the two names must match apart from case.
                    Dim pi As System.Reflection.PropertyInfo = item.[GetType]().GetProperty(where.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                    If pi.CanRead Then
                        Dim propValue As Object = pi.GetValue(item, Nothing)
                        Select Case where.Comparison
                            Case SubSonic.Comparison.Equals
                                ' Values are read through the properties, so a null FK_Escola
                                ' reads as 0. With a condition FK_Escola = 4, such an item is
                                ' removed; with a condition value of Integer 0, it is kept
                                ' alongside items that store 0.
                                If Not Object.Equals(propValue, where.ParameterValue) Then
                                    removeItem = True
                                End If
                        End Select
                    End If
                    'remove the item if it doesn't match the filter - using the Where object
                    If removeItem Then
                        Me.Remove(item)
                        Exit For
                    End If
                Next
            Next
            Return Me
        End Function

    End Class

    '''<summary>
    ''' This is an ActiveRecord class which wraps the D_TipoAvaliacaoQualitativa table.
    '''</summary>
    <Serializable()> _
    Public Class TipoAvaliacaoQualitativa
        Inherits ActiveRecord(Of TipoAvaliacaoQualitativa)

        #Region ".ctors and Default Settings"

        ''' <summary>
        ''' Same construction sequence as the other record classes: schema, defaults, then the new
        ''' state.
        ''' </summary>
        Public Sub New()
            SetSQLProps()
            InitSetDefaults()
            MarkNew()
        End Sub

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
        ''' Adds four columns in the order key, Tipo, Descricao, FK_Escola, giving the indices 0 to
        ''' 3 used by the typed column properties.
        ''' </summary>
        Private Shared Sub GetTableSchema()
            If Not IsSchemaInitialized Then
                'Schema declaration
                Dim schema As TableSchema.Table = New TableSchema.Table("D_TipoAvaliacaoQualitativa", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
                schema.Columns = New TableSchema.TableColumnCollection()
                schema.SchemaName = "dbo"
                'columns

                Dim colvarPk_TipoAvaliacaoQualitativa As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarPk_TipoAvaliacaoQualitativa.ColumnName = "PK_TipoAvaliacaoQualitativa"
                colvarPk_TipoAvaliacaoQualitativa.DataType = DbType.Int32
                colvarPk_TipoAvaliacaoQualitativa.MaxLength = 0
                ' The key is generated by the database, so Insert takes no key argument.
                colvarPk_TipoAvaliacaoQualitativa.AutoIncrement = True
                colvarPk_TipoAvaliacaoQualitativa.IsNullable = False
                colvarPk_TipoAvaliacaoQualitativa.IsPrimaryKey = True
                colvarPk_TipoAvaliacaoQualitativa.IsForeignKey = False
                colvarPk_TipoAvaliacaoQualitativa.IsReadOnly = False
                schema.Columns.Add(colvarPk_TipoAvaliacaoQualitativa)

                Dim colvarTipo As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarTipo.ColumnName = "Tipo"
                colvarTipo.DataType = DbType.Int32
                colvarTipo.MaxLength = 0
                colvarTipo.AutoIncrement = False
                colvarTipo.IsNullable = True
                colvarTipo.IsPrimaryKey = False
                colvarTipo.IsForeignKey = False
                colvarTipo.IsReadOnly = False
                schema.Columns.Add(colvarTipo)

                Dim colvarDescricao As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarDescricao.ColumnName = "Descricao"
                colvarDescricao.DataType = DbType.AnsiString
                ' Descricao is declared here with at most 50 characters.
                colvarDescricao.MaxLength = 50
                colvarDescricao.AutoIncrement = False
                colvarDescricao.IsNullable = True
                colvarDescricao.IsPrimaryKey = False
                colvarDescricao.IsForeignKey = False
                colvarDescricao.IsReadOnly = False
                schema.Columns.Add(colvarDescricao)

                Dim colvarFk_Escola As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarFk_Escola.ColumnName = "FK_Escola"
                colvarFk_Escola.DataType = DbType.Int32
                colvarFk_Escola.MaxLength = 0
                colvarFk_Escola.AutoIncrement = False
                colvarFk_Escola.IsNullable = True
                colvarFk_Escola.IsPrimaryKey = False
                colvarFk_Escola.IsForeignKey = False
                colvarFk_Escola.IsReadOnly = False
                schema.Columns.Add(colvarFk_Escola)

                BaseSchema = schema
                'add this schema to the provider
                'so we can query it later
                DataService.Providers("SubSonicProviderTelsaTra").AddSchema("D_TipoAvaliacaoQualitativa", schema)
            End If
        End Sub

        Public Shared Function CreateQuery() As Query
            Return New Query(Schema)
        End Function

        #End Region

        #Region "Props"

        <XmlAttribute("Pk_TipoAvaliacaoQualitativa")> _
        Public Property [Pk_TipoAvaliacaoQualitativa] As Integer 
	    Get
		    Return GetColumnValue(Of Integer)(Columns.Pk_TipoAvaliacaoQualitativa)
		End Get
		Set
			SetColumnValue(Columns.Pk_TipoAvaliacaoQualitativa, Value)
		End Set
	    End Property
	      
        <XmlAttribute("Tipo")> _
        Public Property [Tipo] As Integer
	    Get
            Dim result As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Tipo)
            If Not result.HasValue Then
                Return 0
            Else
                Return result.Value
            End If
		End Get
		Set
			SetColumnValue(Columns.Tipo, Value)
		End Set
	    End Property
		
	  <XmlIgnore()> _
	  Public Property TipoHasValue() As Boolean
        Get
            Return GetColumnValue(Of Nullable(Of Integer))(Columns.Tipo).HasValue
        End Get
        Set(ByVal value As Boolean)
            'Setting the property to void (null in SQL) if the property has no value.
            Dim val As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Tipo)
            If value = False Then
                SetColumnValue(Columns.Tipo, Nothing)
            Else
                If (value = True) And (Not val.HasValue) Then
                    SetColumnValue(Columns.Tipo, 0)
                End If
            End If
        End Set
      End Property
      	          
        <XmlAttribute("Descricao")> _
        Public Property [Descricao] As String 
	    Get
		    Return GetColumnValue(Of String)(Columns.Descricao)
		End Get
		Set
			SetColumnValue(Columns.Descricao, Value)
		End Set
	    End Property
		
        ''' <summary>
        ''' Uses the same null-as-0 mapping as Tipo. A record with no school reads as 0, so
        ''' Fk_EscolaHasValue is how an unset school is told apart from a stored 0.
        ''' </summary>
        <XmlAttribute("Fk_Escola")> _
        Public Property [Fk_Escola] As Integer
	    Get
            Dim result As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Escola)
            If Not result.HasValue Then
                Return 0
            Else
                Return result.Value
            End If
		End Get
		Set
			SetColumnValue(Columns.Fk_Escola, Value)
		End Set
	    End Property
	
	  ''' <summary>
	  ''' Setting False writes null to FK_Escola. Setting True on a null column stores 0; on a
	  ''' column that already has a value, it leaves the value unchanged.
	  ''' </summary>
	  <XmlIgnore()> _
	  Public Property Fk_EscolaHasValue() As Boolean
        Get
            Return GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Escola).HasValue
        End Get
        Set(ByVal value As Boolean)
            'Setting the property to void (null in SQL) if the property has no value.
            Dim val As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Escola)
            If value = False Then
                SetColumnValue(Columns.Fk_Escola, Nothing)
            Else
                If (value = True) And (Not val.HasValue) Then
                    SetColumnValue(Columns.Fk_Escola, 0)
                End If
            End If
        End Set
      End Property 
        #End Region

        #Region "ObjectDataSource support"

        ''' <summary>
        ''' Both Integer setters always write a value, so this method stores 0 rather than null for
        ''' a varTipo or varFk_Escola of 0.
        ''' </summary>
        Public Shared Sub Insert(ByVal varTipo As Integer, ByVal varDescricao As String, ByVal varFk_Escola As Integer)
            Dim item As TipoAvaliacaoQualitativa = New TipoAvaliacaoQualitativa()
            item.Tipo = varTipo
            item.Descricao = varDescricao
            item.Fk_Escola = varFk_Escola
            If Not System.Web.HttpContext.Current Is Nothing Then
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        End Sub

        ''' <summary>
        ''' Overwrites all four columns of the row whose key is varPk_TipoAvaliacaoQualitativa. As
        ''' with Insert, Tipo and FK_Escola end up non-null.
        ''' </summary>
        Public Shared Sub Update(ByVal varPk_TipoAvaliacaoQualitativa As Integer, ByVal varTipo As Integer, ByVal varDescricao As String, ByVal varFk_Escola As Integer)
            Dim item As TipoAvaliacaoQualitativa = New TipoAvaliacaoQualitativa()
            item.Pk_TipoAvaliacaoQualitativa = varPk_TipoAvaliacaoQualitativa
            item.Tipo = varTipo
            item.Descricao = varDescricao
            item.Fk_Escola = varFk_Escola
            item.IsNew = False
            If Not System.Web.HttpContext.Current Is Nothing Then
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        End Sub

        #End Region

        #Region "Typed Columns"

        Public Shared ReadOnly Property Pk_TipoAvaliacaoQualitativaColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(0)
            End Get
        End Property

        Public Shared ReadOnly Property TipoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(1)
            End Get
        End Property

        Public Shared ReadOnly Property DescricaoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(2)
            End Get
        End Property

        Public Shared ReadOnly Property Fk_EscolaColumn() As TableSchema.TableColumn
            Get
                ' Index 3 refers to FK_Escola only because it is the fourth column added in
                ' GetTableSchema.
                Return Schema.Columns(3)
            End Get
        End Property

        #End Region


        #Region "Columns Struct"
        ''' <summary>
        ''' PK_TipoAvaliacaoQualitativa and FK_Escola differ from their property names only in case,
        ''' which the IgnoreCase lookup in Filter tolerates.
        ''' </summary>
        Public Structure Columns

            Public Shared Pk_TipoAvaliacaoQualitativa As String = "PK_TipoAvaliacaoQualitativa"
            Public Shared Tipo As String = "Tipo"
            Public Shared Descricao As String = "Descricao"
            Public Shared Fk_Escola As String = "FK_Escola"
            Dim x As Int32
        End Structure

        #End Region

	End Class

    #End Region

#Region " D_TipoContratoMEMISI "

    '''<summary> 
    ''' Strongly-typed collection for the TipoContratoMEMISI class.
    ''' </summary>
	<Serializable()> _
	Public Class TipoContratoMEMISICollection
        Inherits ActiveList(Of TipoContratoMEMISI, TipoContratoMEMISICollection)

        ''' <summary>
        ''' Same in-memory Equals filter as the other collections, here for TipoContratoMEMISI
        ''' records. Conditions with any comparison other than Equals are ignored.
        ''' </summary>
        Public Function Filter() As TipoContratoMEMISICollection
            For i As Integer = Me.Count - 1 To 0 Step -1
                Dim item As TipoContratoMEMISI = Me(i)

                For Each where As SubSonic.Where In Me.wheres
                    Dim removeItem As Boolean = False
                    ' Looks up the Where column name as a public instance property, ignoring case.
                    ' A database name differing only in case, such as PK_ against Pk_, still finds
                    ' its property.
                    Dim pi As System.Reflection.PropertyInfo = item.[GetType]().GetProperty(where.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                    ' When the property has no getter, removeItem stays False, so that condition
                    ' never removes the item.
                    If pi.CanRead Then
                        Dim propValue As Object = pi.GetValue(item, Nothing)
                        Select Case where.Comparison
                            Case SubSonic.Comparison.Equals
                                If Not Object.Equals(propValue, where.ParameterValue) Then
                                    removeItem = True
                                End If
                        End Select
                    End If
                    'remove the item if it doesn't match the filter - using the Where object
                    If removeItem Then
                        ' Removes by item rather than by index i. Because the loop runs backward,
                        ' the next lower index still points at an unvisited item.
                        Me.Remove(item)
                        Exit For
                    End If
                Next
            Next
            ' Returns this list after the removals, not a new collection.
            Return Me
        End Function

    End Class

    #End Region


End Namespace
