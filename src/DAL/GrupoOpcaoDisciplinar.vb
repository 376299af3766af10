' Maps the dbo.C_GrupoOpcaoDisciplinar table through SubSonic, with an ActiveRecord class for
' single rows and an ActiveList collection that can be narrowed in memory. Each record constructor
' builds and registers the shared column schema before applying defaults or loading. Typed
' properties then read and write values by the names in the Columns structure. Minimo and Maximo
' are nullable integers surfaced as 0, each with a HasValue flag. Shared Insert and Update helpers
' build a fresh record and save it under the current web or thread user name.
Imports System
Imports System.Xml.Serialization
Imports SubSonic
Imports SubSonic.Utilities

Namespace DAL

    ''' <summary>
    ''' Strongly-typed collection for the GrupoOpcaoDisciplinar class.
    ''' </summary>
    <Serializable()> _
    Public Class GrupoOpcaoDisciplinarCollection
        Inherits ActiveList(Of GrupoOpcaoDisciplinar, GrupoOpcaoDisciplinarCollection)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Filters an existing collection based on the set criteria. This is an in-memory filter
        ''' </summary>
        ''' <returns>GrupoOpcaoDisciplinarCollection</returns>
        Public Function Filter() As GrupoOpcaoDisciplinarCollection
            ' Walks backward from the last index, so removing an item never shifts the positions
            ' still to be visited.
            For i As Integer = Me.Count - 1 To 0 Step -1
                Dim item As GrupoOpcaoDisciplinar = Me(i)
                Dim remove As Boolean = False
                Dim testPropInfo As Reflection.PropertyInfo
                ' wheres is the criteria list inherited from ActiveList. An item is dropped as
                ' soon as any one criterion fails, so an item stays only when every criterion
                ' matches.
                For Each whereItem As Where In wheres
                    ' The property lookup ignores case, so a criterion on the column name
                    ' "PK_GrupoOpcaoDisciplinar" still finds the property
                    ' Pk_GrupoOpcaoDisciplinar. Each criterion's column name must therefore match
                    ' a property name apart from case.
                    testPropInfo = item.GetType().GetProperty(whereItem.ColumnName, Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.IgnoreCase)

                    If testPropInfo.CanRead Then
                        Dim val As Object = testPropInfo.GetValue(item, Nothing)
                        ' Only Comparison.Equals is evaluated; a criterion with any other
                        ' comparison never sets remove, so it keeps every item.
                        Select Case whereItem.Comparison
                            Case Comparison.Equals
                                ' Object.Equals compares the boxed type as well as the value, so
                                ' an Integer 3 does not equal a Long 3 or the string "3". A null
                                ' property and a null parameter count as equal.
                                If Not Object.Equals(val, whereItem.ParameterValue) Then
                                    remove = True
                                End If
                        End Select
                    End If

                    If remove Then
                        ' After removing the item, Exit For skips its remaining criteria.
                        Me.Remove(item)
                        Exit For
                    End If
                Next
            Next
            ' Returns this same collection, now reduced, so calls can be chained; the removed
            ' items are not kept anywhere.
            Return Me
        End Function

    End Class

    ''' <summary>
    ''' This is an ActiveRecord class which wraps the C_GrupoOpcaoDisciplinar table.
    ''' </summary>
    <Serializable()> _
    Public Class GrupoOpcaoDisciplinar
        Inherits ActiveRecord(Of GrupoOpcaoDisciplinar)

#Region " .ctors and Default Settings "

        ''' <summary>
        ''' Order matters: the schema is built first, then defaults are applied, then MarkNew makes
        ''' the next Save an insert.
        ''' </summary>
        Public Sub New()
            SetSQLProps()
            InitSetDefaults()
            MarkNew()
        End Sub

        ''' <summary>
        ''' With False, no defaults are applied before the record is marked new.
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
        ''' Loads by primary key. The defaults set just before are replaced by any column the load
        ''' fills.
        ''' </summary>
        Public Sub New(ByVal keyID As Object)
            SetSQLProps()
            InitSetDefaults()
            LoadByKey(keyID)
        End Sub

        ''' <summary>
        ''' Loads by one column equality, for example ("Designacao", "Opção A"). Using a Columns
        ''' member for the name keeps it aligned with the schema.
        ''' </summary>
        Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
            SetSQLProps()
            InitSetDefaults()
            LoadByParam(columnName, columnValue)
        End Sub

        ''' <summary>
        ''' Shared, so Schema can call it without an instance. GetTableSchema's guard keeps repeated
        ''' calls from rebuilding the table.
        ''' </summary>
        Protected Shared Sub SetSQLProps()
            GetTableSchema()
        End Sub

#End Region

#Region " Schema and Query Accessor  "

        ''' <summary>
        ''' Builds the schema lazily, so CreateQuery and the column accessors work before any record
        ''' exists.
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
        ''' Adds the columns in the order the Schema Accessor properties index them, from 0 for the
        ''' key to 4 for Maximo. Reordering these blocks changes what each accessor returns.
        ''' </summary>
        Private Shared Sub GetTableSchema()
            If Not IsSchemaInitialized Then
                'Schema declaration
                Dim schemaTable As TableSchema.Table = New TableSchema.Table("C_GrupoOpcaoDisciplinar", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
                schemaTable.Columns = New TableSchema.TableColumnCollection()
                schemaTable.SchemaName = "dbo"
                'columns

                Dim colvarPkGrupoOpcaoDisciplinar As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
                ' Auto-incremented identity key, so Insert omits it and Update must be given it.
                colvarPkGrupoOpcaoDisciplinar.ColumnName = "PK_GrupoOpcaoDisciplinar"
                colvarPkGrupoOpcaoDisciplinar.DataType = DbType.Int32
                colvarPkGrupoOpcaoDisciplinar.MaxLength = 0
                colvarPkGrupoOpcaoDisciplinar.AutoIncrement = True
                colvarPkGrupoOpcaoDisciplinar.IsNullable = False
                colvarPkGrupoOpcaoDisciplinar.IsPrimaryKey = True
                colvarPkGrupoOpcaoDisciplinar.IsForeignKey = False
                colvarPkGrupoOpcaoDisciplinar.IsReadOnly = False
                schemaTable.Columns.Add(colvarPkGrupoOpcaoDisciplinar)

                ' The only non-nullable data column, up to 255 characters.
                Dim colvarDesignacao As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
                colvarDesignacao.ColumnName = "Designacao"
                colvarDesignacao.DataType = DbType.AnsiString
                colvarDesignacao.MaxLength = 255
                colvarDesignacao.AutoIncrement = False
                colvarDesignacao.IsNullable = False
                colvarDesignacao.IsPrimaryKey = False
                colvarDesignacao.IsForeignKey = False
                colvarDesignacao.IsReadOnly = False
                schemaTable.Columns.Add(colvarDesignacao)

                ' Same length as Designacao but nullable; the string property returns null for a
                ' missing value.
                Dim colvarAbreviatura As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
                colvarAbreviatura.ColumnName = "Abreviatura"
                colvarAbreviatura.DataType = DbType.AnsiString
                colvarAbreviatura.MaxLength = 255
                colvarAbreviatura.AutoIncrement = False
                colvarAbreviatura.IsNullable = True
                colvarAbreviatura.IsPrimaryKey = False
                colvarAbreviatura.IsForeignKey = False
                colvarAbreviatura.IsReadOnly = False
                schemaTable.Columns.Add(colvarAbreviatura)

                ' Nullable Int32 like Maximo; the properties read null as 0 and expose
                ' MinimoHasValue to tell the two apart.
                Dim colvarMinimo As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
                colvarMinimo.ColumnName = "Minimo"
                colvarMinimo.DataType = DbType.Int32
                colvarMinimo.MaxLength = 0
                colvarMinimo.AutoIncrement = False
                colvarMinimo.IsNullable = True
                colvarMinimo.IsPrimaryKey = False
                colvarMinimo.IsForeignKey = False
                colvarMinimo.IsReadOnly = False
                schemaTable.Columns.Add(colvarMinimo)

                Dim colvarMaximo As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
                colvarMaximo.ColumnName = "Maximo"
                colvarMaximo.DataType = DbType.Int32
                colvarMaximo.MaxLength = 0
                colvarMaximo.AutoIncrement = False
                colvarMaximo.IsNullable = True
                colvarMaximo.IsPrimaryKey = False
                colvarMaximo.IsForeignKey = False
                colvarMaximo.IsReadOnly = False
                schemaTable.Columns.Add(colvarMaximo)

                ' The shared base field keeps one table description for every instance of the
                ' class.
                BaseSchema = schemaTable
                'add this schema to the provider
                'so we can query it later
                DataService.Providers("SubSonicProviderTelsaTra").AddSchema("C_GrupoOpcaoDisciplinar", schemaTable)
            End If
        End Sub

#End Region

#Region "Query Accessor"

        ''' <summary>
        ''' Goes through Schema rather than BaseSchema, so the table is built before the query uses
        ''' it.
        ''' </summary>
        Public Shared Function CreateQuery() As Query
            Return New Query(Schema)
        End Function

#End Region

#Region " Properties "

        <XmlAttribute("Pk_GrupoOpcaoDisciplinar")> _
        Public Property Pk_GrupoOpcaoDisciplinar() As Integer
            Get
                ' Read as a non-nullable Integer because the key column cannot be null.
                Return GetColumnValue(Of Integer)(Columns.Pk_GrupoOpcaoDisciplinar)
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Pk_GrupoOpcaoDisciplinar, value)
            End Set
        End Property

        <XmlAttribute("Designacao")> _
        Public Property Designacao() As String
            Get
                Return GetColumnValue(Of String)(Columns.Designacao)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.Designacao, value)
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

        <XmlAttribute("Minimo")> _
        Public Property Minimo() As Integer
            Get
                ' A null Minimo reads as 0, the same as a stored 0; MinimoHasValue distinguishes
                ' them.
                Return GetColumnValue(Of Integer?)(Columns.Minimo).GetValueOrDefault()
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Minimo, value)
            End Set
        End Property

        ''' <summary>
        ''' Kept out of XML by XmlIgnore. False writes null. True writes 0 only when the column is
        ''' null, so a stored 3 stays 3.
        ''' </summary>
        <XmlIgnore()> _
        Public Property MinimoHasValue() As Boolean
            Get
                If GetColumnValue(Of Integer?)(Columns.Minimo) Is Nothing Then
                    Return False
                Else
                    Return True
                End If
            End Get
            Set(ByVal value As Boolean)
                If Not value Then
                    SetColumnValue(Columns.Minimo, Nothing)
                ElseIf value AndAlso GetColumnValue(Of Integer?)(Columns.Minimo) Is Nothing Then
                    SetColumnValue(Columns.Minimo, 0)
                End If
            End Set
        End Property

        <XmlAttribute("Maximo")> _
        Public Property Maximo() As Integer
            Get
                Return GetColumnValue(Of Integer?)(Columns.Maximo).GetValueOrDefault()
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Maximo, value)
            End Set
        End Property

        ''' <summary>
        ''' Same rule as MinimoHasValue: True on a null column stores 0, and True on a set column
        ''' changes nothing.
        ''' </summary>
        <XmlIgnore()> _
        Public Property MaximoHasValue() As Boolean
            Get
                If GetColumnValue(Of Integer?)(Columns.Maximo) Is Nothing Then
                    Return False
                Else
                    Return True
                End If
            End Get
            Set(ByVal value As Boolean)
                If Not value Then
                    SetColumnValue(Columns.Maximo, Nothing)
                ElseIf value AndAlso GetColumnValue(Of Integer?)(Columns.Maximo) Is Nothing Then
                    SetColumnValue(Columns.Maximo, 0)
                End If
            End Set
        End Property

#End Region

#Region " For Foreign Keys "

#End Region

#Region " InnerJoin Methods "

#End Region

#Region " IActiveRecord Methods "

        ''' <summary>
        ''' The key is omitted because the database assigns it. Minimo and Maximo are non-nullable
        ''' Integer arguments, so this path always stores a number in both columns and never null.
        ''' </summary>
        Public Shared Sub Insert(ByVal varDesignacao As String, ByVal varAbreviatura As String, ByVal varMinimo As Integer, ByVal varMaximo As Integer)
            Dim item As GrupoOpcaoDisciplinar = New GrupoOpcaoDisciplinar()

            item.Designacao = varDesignacao
            item.Abreviatura = varAbreviatura
            item.Minimo = varMinimo
            item.Maximo = varMaximo

            ' Inside an ASP.NET request the request user's name is passed to Save; elsewhere the
            ' thread principal's name is used.
            If System.Web.HttpContext.Current IsNot Nothing Then
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        End Sub

        ''' <summary>
        ''' Builds a detached record instead of loading the row, so all four data columns take the
        ''' given values and no stored value is kept.
        ''' </summary>
        Public Shared Sub Update(ByVal varPk_GrupoOpcaoDisciplinar As Integer, ByVal varDesignacao As String, ByVal varAbreviatura As String, ByVal varMinimo As Integer, ByVal varMaximo As Integer)
            Dim item As GrupoOpcaoDisciplinar = New GrupoOpcaoDisciplinar()

            item.Pk_GrupoOpcaoDisciplinar = varPk_GrupoOpcaoDisciplinar
            item.Designacao = varDesignacao
            item.Abreviatura = varAbreviatura
            item.Minimo = varMinimo
            item.Maximo = varMaximo

            ' Clears the new flag set by the constructor's MarkNew, so Save updates the row keyed
            ' by varPk_GrupoOpcaoDisciplinar instead of inserting.
            item.IsNew = False

            If System.Web.HttpContext.Current IsNot Nothing Then
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        End Sub

#End Region

#Region "Schema Accessor"

        ''' <summary>
        ''' Index 0 is the key because it is the first column added; each accessor here relies on
        ''' that insertion order.
        ''' </summary>
        Public Shared ReadOnly Property Pk_GrupoOpcaoDisciplinarColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(0)
            End Get
        End Property

        Public Shared ReadOnly Property DesignacaoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(1)
            End Get
        End Property

        Public Shared ReadOnly Property AbreviaturaColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(2)
            End Get
        End Property

        Public Shared ReadOnly Property MinimoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(3)
            End Get
        End Property

        Public Shared ReadOnly Property MaximoColumn() As TableSchema.TableColumn
            Get
                ' Index 4 is Maximo, the fifth and last column added.
                Return Schema.Columns(4)
            End Get
        End Property

#End Region

#Region "Columns Struct"

        ''' <summary>
        ''' The strings here must equal the ColumnName values in GetTableSchema. The properties look
        ''' up columns by these names, and Filter matches criteria against property names ignoring
        ''' case.
        ''' </summary>
        Public Structure Columns

            Dim x As Integer

            Public Shared Pk_GrupoOpcaoDisciplinar As String = "PK_GrupoOpcaoDisciplinar"
            Public Shared Designacao As String = "Designacao"
            Public Shared Abreviatura As String = "Abreviatura"
            Public Shared Minimo As String = "Minimo"
            Public Shared Maximo As String = "Maximo"

        End Structure

#End Region

    End Class

End Namespace
