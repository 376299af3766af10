' Wraps the D_SituacaoMatriculaNivelEnsino table as an ActiveRecord: each row pairs a nullable
' FK_SituacaoMatricula with a nullable FK_NivelEnsino under an auto-increment primary key. Every
' constructor calls SetSQLProps first, so the shared table description exists before defaults are
' applied or a row is loaded. That description is built once, kept in BaseSchema and registered
' with the "SubSonicProviderTelsaTra" provider. Properties read and write column values by the
' names in the Columns structure. The shared Insert and Update methods build a fresh instance and
' save it under the current user's name.
Imports System
Imports System.Xml.Serialization
Imports SubSonic
Imports SubSonic.Utilities

Namespace DAL
    ''' <summary>
    ''' This is an ActiveRecord class which wraps the D_SituacaoMatriculaNivelEnsino table.
    ''' </summary>
    <Serializable()> _
    Public Class SituacaoMatriculaNivelEnsino
        Inherits ActiveRecord(Of SituacaoMatriculaNivelEnsino)
#Region " ctors "
        ''' <summary>
        ''' Builds the schema, applies defaults, then marks the record new, so a later Save inserts
        ''' a row.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            SetSQLProps()
            InitSetDefaults()
            MarkNew()
        End Sub


        ''' <summary>
        ''' When useDatabaseDefaults is True, ForceDefaults replaces the SetDefaults call that the
        ''' other constructors make. When it is False, no defaults are applied at all.
        ''' </summary>
        Public Sub New(ByVal useDatabaseDefaults As Boolean)
            MyBase.New()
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
        ''' Defaults are applied before LoadByKey, so the values the load reads replace them.
        ''' </summary>
        Public Sub New(ByVal keyID As Object)
            SetSQLProps()
            InitSetDefaults()
            LoadByKey(keyID)
        End Sub

        ''' <summary>
        ''' Loads by any single column, for example Columns.Fk_NivelEnsino with the value 3.
        ''' </summary>
        Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
            SetSQLProps()
            InitSetDefaults()
            LoadByParam(columnName, columnValue)
        End Sub

#End Region

#Region " Schema and Query Accessor  "

        ''' <summary>
        ''' Repeated calls are cheap, because GetTableSchema does nothing once IsSchemaInitialized
        ''' is true.
        ''' </summary>
        Protected Shared Sub SetSQLProps()
            GetTableSchema()
        End Sub

        ''' <summary>
        ''' Lazily builds the schema on first access, so shared callers such as CreateQuery and the
        ''' column accessors need no instance.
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
            If (Not IsSchemaInitialized) Then
                'Schema declaration
                Dim _TableView As New TableSchema.Table("D_SituacaoMatriculaNivelEnsino", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
                _TableView.Columns = New TableSchema.TableColumnCollection()
                _TableView.SchemaName = "dbo"
                'columns

                Dim colvarPk_SituacaoMatriculaNivelEnsino As New TableSchema.TableColumn(_TableView)
                colvarPk_SituacaoMatriculaNivelEnsino.ColumnName = "PK_SituacaoMatriculaNivelEnsino"
                colvarPk_SituacaoMatriculaNivelEnsino.DataType = DbType.Int32
                colvarPk_SituacaoMatriculaNivelEnsino.MaxLength = 0
                colvarPk_SituacaoMatriculaNivelEnsino.AutoIncrement = True
                colvarPk_SituacaoMatriculaNivelEnsino.IsNullable = False
                colvarPk_SituacaoMatriculaNivelEnsino.IsPrimaryKey = True
                colvarPk_SituacaoMatriculaNivelEnsino.IsForeignKey = False
                colvarPk_SituacaoMatriculaNivelEnsino.IsReadOnly = False
                _TableView.Columns.Add(colvarPk_SituacaoMatriculaNivelEnsino)

                ' This column is nullable. The Fk_SituacaoMatricula property turns a null here
                ' into 0.
                Dim colvarFk_SituacaoMatricula As New TableSchema.TableColumn(_TableView)
                colvarFk_SituacaoMatricula.ColumnName = "FK_SituacaoMatricula"
                colvarFk_SituacaoMatricula.DataType = DbType.Int32
                colvarFk_SituacaoMatricula.MaxLength = 0
                colvarFk_SituacaoMatricula.AutoIncrement = False
                colvarFk_SituacaoMatricula.IsNullable = True
                colvarFk_SituacaoMatricula.IsPrimaryKey = False
                colvarFk_SituacaoMatricula.IsForeignKey = False
                colvarFk_SituacaoMatricula.IsReadOnly = False
                _TableView.Columns.Add(colvarFk_SituacaoMatricula)

                Dim colvarFk_NivelEnsino As New TableSchema.TableColumn(_TableView)
                colvarFk_NivelEnsino.ColumnName = "FK_NivelEnsino"
                colvarFk_NivelEnsino.DataType = DbType.Int32
                colvarFk_NivelEnsino.MaxLength = 0
                colvarFk_NivelEnsino.AutoIncrement = False
                colvarFk_NivelEnsino.IsNullable = True
                colvarFk_NivelEnsino.IsPrimaryKey = False
                colvarFk_NivelEnsino.IsForeignKey = False
                colvarFk_NivelEnsino.IsReadOnly = False
                _TableView.Columns.Add(colvarFk_NivelEnsino)

                'Cache only applies to TableSchema.Table, not TableSchema.View
                BaseSchema = _TableView

                'Now add our DataService to the cache
                'In most schema cases, the DataProvider name won't
                'differ across the tables or views in a schema,
                'but it can differ between schema sections.
                'So, instead of depending on the database, we cache
                'based on the table/view being fetched.
                DataService.Providers("SubSonicProviderTelsaTra").AddSchema("D_SituacaoMatriculaNivelEnsino", _TableView)
            End If
        End Sub

        ''' <summary>
        ''' Returns a Query bound to this table's schema, building the schema first if needed.
        ''' </summary>
        Public Shared Function CreateQuery() As Query
            Return New Query(Schema)
        End Function

#End Region

#Region " Props "

        <XmlAttribute("Pk_SituacaoMatriculaNivelEnsino")> _
        Public Property Pk_SituacaoMatriculaNivelEnsino() As Integer
            Get
                ' The key column is not nullable, so it is read straight as an Integer.
                Return GetColumnValue(Of Integer)(Columns.Pk_SituacaoMatriculaNivelEnsino)
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Pk_SituacaoMatriculaNivelEnsino, value)
            End Set
        End Property


        <XmlAttribute("Fk_SituacaoMatricula")> _
        Public Property Fk_SituacaoMatricula() As Integer
            Get
                ' A database null comes back as 0, so a 0 result is ambiguous: check
                ' Fk_SituacaoMatriculaHasValue to tell null apart from a stored 0.
                Dim columnValue As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_SituacaoMatricula)
                If Not columnValue.HasValue Then
                    Return 0
                Else
                    Return columnValue.Value
                End If
            End Get
            Set(ByVal value As Integer)
                ' Any Integer written here, 0 included, stores a non-null value. Only the HasValue
                ' setter can write null.
                SetColumnValue(Columns.Fk_SituacaoMatricula, value)
            End Set
        End Property
        <XmlIgnore()> _
        Public Property Fk_SituacaoMatriculaHasValue() As Boolean
            Get
                If GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_SituacaoMatricula).HasValue Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(ByVal value As Boolean)
                ' Setting False stores null. Setting True stores 0 only when the column is
                ' currently null, so an existing value such as 5 stays 5.
                Dim columnValue As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_SituacaoMatricula)
                If Not value Then
                    SetColumnValue(Columns.Fk_SituacaoMatricula, Nothing)
                ElseIf value And Not columnValue.HasValue Then
                    SetColumnValue(Columns.Fk_SituacaoMatricula, 0)
                End If
            End Set
        End Property

        <XmlAttribute("Fk_NivelEnsino")> _
        Public Property Fk_NivelEnsino() As Integer
            Get
                ' Same rule as Fk_SituacaoMatricula: a null becomes 0.
                Dim columnValue As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_NivelEnsino)
                If Not columnValue.HasValue Then
                    Return 0
                Else
                    Return columnValue.Value
                End If
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Fk_NivelEnsino, value)
            End Set
        End Property
        <XmlIgnore()> _
        Public Property Fk_NivelEnsinoHasValue() As Boolean
            Get
                If GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_NivelEnsino).HasValue Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(ByVal value As Boolean)
                ' Same rule as Fk_SituacaoMatriculaHasValue: False writes null, and True writes 0
                ' only if the column is null.
                Dim columnValue As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_NivelEnsino)
                If Not value Then
                    SetColumnValue(Columns.Fk_NivelEnsino, Nothing)
                ElseIf value And Not columnValue.HasValue Then
                    SetColumnValue(Columns.Fk_NivelEnsino, 0)
                End If
            End Set
        End Property
#End Region


#Region "Inserts and Ups"
        ''' <summary>
        ''' Inserts a record into the D_SituacaoMatriculaNivelEnsino table.
        ''' </summary>
        Public Shared Sub Insert(ByVal varFk_SituacaoMatricula As Integer, ByVal varFk_NivelEnsino As Integer)
            ' The default constructor marks the item new, and the key is left for the database to
            ' assign.
            Dim item As New SituacaoMatriculaNivelEnsino()

            item.Fk_SituacaoMatricula = varFk_SituacaoMatricula
            item.Fk_NivelEnsino = varFk_NivelEnsino



            ' Save receives the name of the web request's user when a HttpContext exists, and
            ' otherwise the name of the current thread's principal.
            If System.Web.HttpContext.Current IsNot Nothing Then
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If


        End Sub

        ''' <summary>
        ''' Updates an existing record in the D_SituacaoMatriculaNivelEnsino table.
        ''' </summary>
        Public Shared Sub Update(ByVal varPk_SituacaoMatriculaNivelEnsino As Integer, ByVal varFk_SituacaoMatricula As Integer, ByVal varFk_NivelEnsino As Integer)
            ' The row is not loaded first. Both foreign keys are overwritten with the arguments,
            ' so callers must pass every value, not just the changed one.
            Dim item As New SituacaoMatriculaNivelEnsino()

            item.Pk_SituacaoMatriculaNivelEnsino = varPk_SituacaoMatriculaNivelEnsino
            item.Fk_SituacaoMatricula = varFk_SituacaoMatricula
            item.Fk_NivelEnsino = varFk_NivelEnsino


            ' Clearing IsNew makes Save update the row with the given key instead of inserting a
            ' new one.
            item.IsNew = False

            If System.Web.HttpContext.Current IsNot Nothing Then
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If


        End Sub

#End Region

#Region " Columns Struct "
        ''' <summary>
        ''' These accessors go by position: indexes 0, 1 and 2 follow the order in which
        ''' GetTableSchema adds the columns, so reordering those adds changes what each accessor
        ''' returns.
        ''' </summary>
        Public Shared ReadOnly Property Pk_SituacaoMatriculaNivelEnsinoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(0)
            End Get
        End Property

        Public Shared ReadOnly Property Fk_SituacaoMatriculaColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(1)
            End Get
        End Property

        Public Shared ReadOnly Property Fk_NivelEnsinoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(2)
            End Get
        End Property

        ''' <summary>
        ''' Holds the column names used by the properties. The field x exists because a Visual Basic
        ''' Structure must declare at least one instance member.
        ''' </summary>
        Public Structure Columns

            Dim x As Integer
            ''' <summary>
            ''' Each name must equal a ColumnName set in GetTableSchema, or the property lookups
            ''' will not find the column.
            ''' </summary>
            Public Shared Pk_SituacaoMatriculaNivelEnsino As String = "PK_SituacaoMatriculaNivelEnsino"
            Public Shared Fk_SituacaoMatricula As String = "FK_SituacaoMatricula"
            Public Shared Fk_NivelEnsino As String = "FK_NivelEnsino"
        End Structure

#End Region
    End Class
End Namespace
