' Maps rows of the C_Alineas table in the dbo schema to an ActiveRecord object with an
' auto-increment key, two text fields and created/modified audit columns. Every constructor first
' builds the shared table schema once, then either applies defaults and marks the record new or
' loads an existing row. Typed properties read and write column values through the names in the
' Columns structure. The shared Insert and Update helpers fill a fresh instance and save it under
' the current web or thread user's name. The positional column accessors depend on the order in
' which the schema adds its columns.
Imports SubSonic
Imports System.Web
Imports System.Xml.Serialization

Namespace DAL
    ''' <summary>
    ''' ActiveRecord class which wraps the C_Alineas table.
    ''' </summary>
    <Serializable()> _
    Public Class Alinea
        Inherits ActiveRecord(Of Alinea)

        ''' <summary>
        ''' Creates an unsaved record with the class defaults applied. SetSQLProps runs first in
        ''' every constructor, so the shared schema is in place before defaults or loading touch any
        ''' column.
        ''' </summary>
        Public Sub New()
            SetSQLProps()
            InitSetDefaults()
            MarkNew()
        End Sub

        ''' <summary>
        ''' When useDatabaseDefaults is True, the defaults come from ForceDefaults instead of
        ''' SetDefaults. When it is False, neither is called, so columns stay unset until assigned.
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
        ''' Applies the defaults first and then loads the row whose primary key equals keyID on top
        ''' of them.
        ''' </summary>
        Public Sub New(ByVal keyID As Object)
            SetSQLProps()
            InitSetDefaults()
            LoadByKey(keyID)
        End Sub

        ''' <summary>
        ''' Loads by any single column, for example New Alinea(Alinea.Columns.Sigla, value), so
        ''' columnName should be one of the Columns constants.
        ''' </summary>
        Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
            SetSQLProps()
            InitSetDefaults()
            LoadByParam(columnName, columnValue)
        End Sub

        ''' <summary>
        ''' Shared entry point used by every constructor and by the Schema property. The real work
        ''' in GetTableSchema is guarded, so repeated calls do nothing after the first build.
        ''' </summary>
        Protected Shared Sub SetSQLProps()
            GetTableSchema()
        End Sub

        ''' <summary>
        ''' Builds the schema on first access, so shared helpers such as CreateQuery and the *Column
        ''' properties work before any instance exists.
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
        ''' Builds the table description only while IsSchemaInitialized is False, then publishes it
        ''' as BaseSchema and registers it with the provider. The provider name appears twice here,
        ''' and both uses must name the same configured provider.
        ''' </summary>
        Private Shared Sub GetTableSchema()
            If Not IsSchemaInitialized Then
                Dim tbl As TableSchema.Table = New TableSchema.Table("C_Alineas", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
                tbl.Columns = New TableSchema.TableColumnCollection()
                tbl.SchemaName = "dbo"

                ' Column order matters: the positional *Column properties below read Columns(0) to
                ' Columns(6) in exactly this order. Inserting or reordering a column here shifts
                ' those indexes.
                Dim colvarPkAlineas As TableSchema.TableColumn = New TableSchema.TableColumn(tbl)
                colvarPkAlineas.ColumnName = "PK_Alineas"
                colvarPkAlineas.DataType = DbType.Int32
                colvarPkAlineas.MaxLength = 0
                ' The key is auto-increment, so the database assigns it on insert, which is why
                ' Insert never sets Pk_Alineas.
                colvarPkAlineas.AutoIncrement = True
                colvarPkAlineas.IsNullable = False
                colvarPkAlineas.IsPrimaryKey = True
                colvarPkAlineas.IsForeignKey = False
                colvarPkAlineas.IsReadOnly = False
                tbl.Columns.Add(colvarPkAlineas)

                Dim colvarSigla As TableSchema.TableColumn = New TableSchema.TableColumn(tbl)
                colvarSigla.ColumnName = "Sigla"
                colvarSigla.DataType = DbType.AnsiString
                ' MaxLength is 50 for Sigla, CreatedBy and ModifiedBy, and 500 for Descricao.
                ' Longer strings exceed the declared width.
                colvarSigla.MaxLength = 50
                colvarSigla.AutoIncrement = False
                colvarSigla.IsNullable = True
                colvarSigla.IsPrimaryKey = False
                colvarSigla.IsForeignKey = False
                colvarSigla.IsReadOnly = False
                tbl.Columns.Add(colvarSigla)

                Dim colvarDescricao As TableSchema.TableColumn = New TableSchema.TableColumn(tbl)
                colvarDescricao.ColumnName = "Descricao"
                colvarDescricao.DataType = DbType.AnsiString
                colvarDescricao.MaxLength = 500
                colvarDescricao.AutoIncrement = False
                colvarDescricao.IsNullable = True
                colvarDescricao.IsPrimaryKey = False
                colvarDescricao.IsForeignKey = False
                colvarDescricao.IsReadOnly = False
                tbl.Columns.Add(colvarDescricao)

                Dim colvarCreatedOn As TableSchema.TableColumn = New TableSchema.TableColumn(tbl)
                colvarCreatedOn.ColumnName = "CreatedOn"
                colvarCreatedOn.DataType = DbType.DateTime
                colvarCreatedOn.MaxLength = 0
                colvarCreatedOn.AutoIncrement = False
                colvarCreatedOn.IsNullable = True
                colvarCreatedOn.IsPrimaryKey = False
                colvarCreatedOn.IsForeignKey = False
                colvarCreatedOn.IsReadOnly = False
                tbl.Columns.Add(colvarCreatedOn)

                Dim colvarCreatedBy As TableSchema.TableColumn = New TableSchema.TableColumn(tbl)
                colvarCreatedBy.ColumnName = "CreatedBy"
                colvarCreatedBy.DataType = DbType.AnsiString
                colvarCreatedBy.MaxLength = 50
                colvarCreatedBy.AutoIncrement = False
                colvarCreatedBy.IsNullable = True
                colvarCreatedBy.IsPrimaryKey = False
                colvarCreatedBy.IsForeignKey = False
                colvarCreatedBy.IsReadOnly = False
                tbl.Columns.Add(colvarCreatedBy)

                Dim colvarModifiedOn As TableSchema.TableColumn = New TableSchema.TableColumn(tbl)
                colvarModifiedOn.ColumnName = "ModifiedOn"
                colvarModifiedOn.DataType = DbType.DateTime
                colvarModifiedOn.MaxLength = 0
                colvarModifiedOn.AutoIncrement = False
                colvarModifiedOn.IsNullable = True
                colvarModifiedOn.IsPrimaryKey = False
                colvarModifiedOn.IsForeignKey = False
                colvarModifiedOn.IsReadOnly = False
                tbl.Columns.Add(colvarModifiedOn)

                Dim colvarModifiedBy As TableSchema.TableColumn = New TableSchema.TableColumn(tbl)
                colvarModifiedBy.ColumnName = "ModifiedBy"
                colvarModifiedBy.DataType = DbType.AnsiString
                colvarModifiedBy.MaxLength = 50
                colvarModifiedBy.AutoIncrement = False
                colvarModifiedBy.IsNullable = True
                colvarModifiedBy.IsPrimaryKey = False
                colvarModifiedBy.IsForeignKey = False
                colvarModifiedBy.IsReadOnly = False
                tbl.Columns.Add(colvarModifiedBy)

                ' Assigning BaseSchema is what stops the Schema property from calling SetSQLProps
                ' again on later accesses.
                BaseSchema = tbl
                ' Registering under the table name makes this schema available to provider-level
                ' lookups by that name.
                DataService.Providers("SubSonicProviderTelsaTra").AddSchema("C_Alineas", tbl)
            End If
        End Sub

        ''' <summary>
        ''' Returns a SubSonic Query over C_Alineas, built from the lazily initialised schema.
        ''' </summary>
        Public Shared Function CreateQuery() As Query
            Return New Query(Schema)
        End Function

        ''' <summary>
        ''' Each property reads and writes through a Columns constant, and XML serialisation writes
        ''' it as an attribute of the given name.
        ''' </summary>
        <XmlAttribute("Pk_Alineas")> _
        Public Property Pk_Alineas() As Integer
            Get
                Return GetColumnValue(Of Integer)(Columns.Pk_Alineas)
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Pk_Alineas, value)
            End Set
        End Property

        <XmlAttribute("Sigla")> _
        Public Property Sigla() As String
            Get
                Return GetColumnValue(Of String)(Columns.Sigla)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.Sigla, value)
            End Set
        End Property

        <XmlAttribute("Descricao")> _
        Public Property Descricao() As String
            Get
                Return GetColumnValue(Of String)(Columns.Descricao)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.Descricao, value)
            End Set
        End Property

        <XmlAttribute("CreatedOn")> _
        Public Property CreatedOn() As DateTime
            Get
                ' A null CreatedOn is reported as the fallback date built below rather than
                ' Nothing. A stored value equal to that date therefore cannot be told apart from
                ' null here, so CreatedOnHasValue is the way to check for null.
                Dim result As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn)
                If Not result.HasValue Then
                    Return New DateTime(1900, 1, 1)
                Else
                    Return result.Value
                End If
            End Get
            Set(ByVal value As DateTime)
                SetColumnValue(Columns.CreatedOn, value)
            End Set
        End Property

        ''' <summary>
        ''' Excluded from XML; reports and controls whether CreatedOn is null.
        ''' </summary>
        <XmlIgnore()> _
        Public Property CreatedOnHasValue() As Boolean
            Get
                If GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn).HasValue Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(ByVal value As Boolean)
                ' Setting False writes Nothing, making the column null. Setting True fills in the
                ' fallback date only when the column is currently null, and an existing date is
                ' left untouched. Example: a null column set True reads back as the fallback date
                ' with HasValue True, while a stored date set True keeps its value.
                Dim current As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn)
                If Not value Then
                    SetColumnValue(Columns.CreatedOn, Nothing)
                ElseIf value And Not current.HasValue Then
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
                ' Same null handling as CreatedOn: a null value reads back as the fallback date,
                ' and ModifiedOnHasValue tells the two cases apart.
                Dim result As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn)
                If Not result.HasValue Then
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
                If GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn).HasValue Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(ByVal value As Boolean)
                ' Mirrors CreatedOnHasValue: False clears the column, and True sets the fallback
                ' date only if the column is null.
                Dim current As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn)
                If Not value Then
                    SetColumnValue(Columns.ModifiedOn, Nothing)
                ElseIf value And Not current.HasValue Then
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

        ''' <summary>
        ''' Creates and saves a new row in one call. The date parameters are non-nullable DateTime,
        ''' so both date columns always receive a value through this path.
        ''' </summary>
        Public Shared Sub Insert(ByVal varSigla As String, ByVal varDescricao As String, ByVal varCreatedOn As DateTime, ByVal varCreatedBy As String, ByVal varModifiedOn As DateTime, ByVal varModifiedBy As String)
            Dim item As Alinea = New Alinea()
            item.Sigla = varSigla
            item.Descricao = varDescricao
            item.CreatedOn = varCreatedOn
            item.CreatedBy = varCreatedBy
            item.ModifiedOn = varModifiedOn
            item.ModifiedBy = varModifiedBy
            ' Under ASP.NET the request user's name is passed to Save; outside a web request, the
            ' current thread principal's name is used instead.
            If HttpContext.Current IsNot Nothing Then
                item.Save(HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        End Sub

        ''' <summary>
        ''' Writes all seven columns for the row with key varPk_Alineas without loading it first.
        ''' Every column takes the passed value, and nothing is kept from the stored row.
        ''' </summary>
        Public Shared Sub Update(ByVal varPk_Alineas As Integer, ByVal varSigla As String, ByVal varDescricao As String, ByVal varCreatedOn As DateTime, ByVal varCreatedBy As String, ByVal varModifiedOn As DateTime, ByVal varModifiedBy As String)
            Dim item As Alinea = New Alinea()
            item.Pk_Alineas = varPk_Alineas
            item.Sigla = varSigla
            item.Descricao = varDescricao
            item.CreatedOn = varCreatedOn
            item.CreatedBy = varCreatedBy
            item.ModifiedOn = varModifiedOn
            item.ModifiedBy = varModifiedBy
            ' Marking the fresh instance as not new makes Save treat it as the existing row
            ' identified by Pk_Alineas instead of inserting a new one.
            item.IsNew = False
            If HttpContext.Current IsNot Nothing Then
                item.Save(HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        End Sub

        ''' <summary>
        ''' Index 0 is the first column added in GetTableSchema. Each of these positional accessors
        ''' relies on that insertion order.
        ''' </summary>
        Public Shared ReadOnly Property Pk_AlineasColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(0)
            End Get
        End Property

        Public Shared ReadOnly Property SiglaColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(1)
            End Get
        End Property

        Public Shared ReadOnly Property DescricaoColumn() As TableSchema.TableColumn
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

        ''' <summary>
        ''' Column-name constants used by the property getters and setters and available to
        ''' LoadByParam callers. They must equal the ColumnName values set in GetTableSchema,
        ''' including the upper-case PK in PK_Alineas.
        ''' </summary>
        Public Structure Columns
            ''' <summary>
            ''' Gives the structure the non-shared member Visual Basic requires; the shared fields
            ''' hold the names.
            ''' </summary>
            Dim x As Integer
            Public Shared Pk_Alineas As String = "PK_Alineas"
            Public Shared Sigla As String = "Sigla"
            Public Shared Descricao As String = "Descricao"
            Public Shared CreatedOn As String = "CreatedOn"
            Public Shared CreatedBy As String = "CreatedBy"
            Public Shared ModifiedOn As String = "ModifiedOn"
            Public Shared ModifiedBy As String = "ModifiedBy"
        End Structure
    End Class
End Namespace
