' ModuloCurricular maps rows of the dbo.C_ModuloCurricular table as a SubSonic ActiveRecord.
' GetTableSchema builds the table schema once, stores it in BaseSchema and registers it with the
' "SubSonicProviderTelsaTra" provider. Every constructor calls SetSQLProps first, so the schema
' exists before defaults are applied or a row is loaded. Typed properties read and write column
' values through the names held in the Columns structure, and each nullable non-string column has
' a HasValue companion that reports or clears the stored null. The shared Insert and Update
' methods build a detached instance from their arguments and save it under the current user's
' name, while the indexed column accessors return schema columns by position.
Option Explicit On 

Imports System
Imports System.Data
Imports System.Xml.Serialization
Imports SubSonic
Imports SubSonic.Utilities


Namespace DAL
    ''' <summary>
    ''' ActiveRecord class for C_ModuloCurricular
    ''' </summary>
    <Serializable()> _
    Public Class ModuloCurricular
        Inherits ActiveRecord(Of ModuloCurricular)

#Region "Constructors"

        ''' <summary>
        ''' Default constructor for C_ModuloCurricular
        ''' </summary>
        Public Sub New()
            ' The schema must exist before SetDefaults runs, because the defaults come from the
            ' column definitions built in GetTableSchema.
            SetSQLProps()
            InitSetDefaults()
            ' Marking the object as new makes a later Save insert a row instead of updating one.
            MarkNew()
        End Sub

        ''' <summary>
        ''' If useDatabaseDefaults is False, no defaults are applied at all, so every column starts
        ''' unset; if it is True, ForceDefaults replaces the SetDefaults call that the other
        ''' constructors make.
        ''' </summary>
        Public Sub New(useDatabaseDefaults As Boolean)
            SetSQLProps()
            If useDatabaseDefaults Then
                ForceDefaults()
            End If
            ' The object is marked new on both branches, so saving it always inserts a row.
            MarkNew()
        End Sub

        ''' <summary>
        ''' Wraps SetDefaults so that three of the constructors share one call site for the column
        ''' defaults.
        ''' </summary>
        Private Sub InitSetDefaults()
            SetDefaults()
        End Sub

        ''' <summary>
        ''' Constructor to initialize object by ID
        ''' </summary>
        Public Sub New(keyID As Object)
            ' Defaults are applied before loading, so columns that the load fills overwrite them,
            ' and the rest keep the default values.
            SetSQLProps()
            InitSetDefaults()
            ' The key is matched against the primary key column, PK_ModuloCurricular. This
            ' constructor does not call MarkNew, so whether the object counts as new after loading
            ' depends on LoadByKey.
            LoadByKey(keyID)
        End Sub

        ''' <summary>
        ''' Constructor to initialize objectby a column name and value
        ''' </summary>
        Public Sub New(columnName As String, columnValue As Object)
            SetSQLProps()
            InitSetDefaults()
            ' columnName should be one of the strings in the Columns structure, since those
            ' strings are the schema's column names.
            LoadByParam(columnName, columnValue)
        End Sub

        ''' <summary>
        ''' Called by every constructor and by the Schema getter. The guard in GetTableSchema makes
        ''' repeat calls do nothing.
        ''' </summary>
        Protected Shared Sub SetSQLProps()
            GetTableSchema()
        End Sub

#End Region

#Region "Schema accessor"

        ''' <summary>
        ''' Shared, so callers such as CreateQuery can reach the schema without creating an
        ''' instance.
        ''' </summary>
        Public Shared ReadOnly Property Schema() As TableSchema.Table
            Get
                ' The schema is built lazily on first access if no constructor has built it yet.
                If BaseSchema Is Nothing Then
                    SetSQLProps()
                End If
                Return BaseSchema
            End Get
        End Property

        Private Shared Sub GetTableSchema()
            ' Without this guard, each construction would build a new schema and register it with
            ' the provider again.
            If Not IsSchemaInitialized Then
                'Schema declaration
                Dim tableSchema As New TableSchema.Table("C_ModuloCurricular", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
                ' Columns are added in a fixed order, and the positions 0 to 11 used by the column
                ' accessors further down depend on that order.
                tableSchema.Columns = New TableSchema.TableColumnCollection()
                tableSchema.SchemaName = "dbo"
                'columns

                Dim colvarPk_ModuloCurricular As New TableSchema.TableColumn(tableSchema)
                colvarPk_ModuloCurricular.ColumnName = "PK_ModuloCurricular"
                colvarPk_ModuloCurricular.DataType = DbType.Int32
                colvarPk_ModuloCurricular.MaxLength = 0
                ' The database generates the key value, which is why Insert never assigns
                ' Pk_ModuloCurricular.
                colvarPk_ModuloCurricular.AutoIncrement = True
                colvarPk_ModuloCurricular.IsNullable = False
                colvarPk_ModuloCurricular.IsPrimaryKey = True
                colvarPk_ModuloCurricular.IsForeignKey = False
                colvarPk_ModuloCurricular.IsReadOnly = False
                tableSchema.Columns.Add(colvarPk_ModuloCurricular)

                Dim colvarNumero As New TableSchema.TableColumn(tableSchema)
                colvarNumero.ColumnName = "Numero"
                colvarNumero.DataType = DbType.Int32
                colvarNumero.MaxLength = 0
                colvarNumero.AutoIncrement = False
                colvarNumero.IsNullable = True
                colvarNumero.IsPrimaryKey = False
                colvarNumero.IsForeignKey = False
                colvarNumero.IsReadOnly = False
                tableSchema.Columns.Add(colvarNumero)

                Dim colvarCodigo As New TableSchema.TableColumn(tableSchema)
                colvarCodigo.ColumnName = "Codigo"
                colvarCodigo.DataType = DbType.AnsiString
                ' AnsiString with MaxLength 50 describes a 50-character non-Unicode column.
                ' Designacao at 255 follows the same pattern.
                colvarCodigo.MaxLength = 50
                colvarCodigo.AutoIncrement = False
                colvarCodigo.IsNullable = True
                colvarCodigo.IsPrimaryKey = False
                colvarCodigo.IsForeignKey = False
                colvarCodigo.IsReadOnly = False
                tableSchema.Columns.Add(colvarCodigo)

                Dim colvarDesignacao As New TableSchema.TableColumn(tableSchema)
                colvarDesignacao.ColumnName = "Designacao"
                colvarDesignacao.DataType = DbType.AnsiString
                colvarDesignacao.MaxLength = 255
                colvarDesignacao.AutoIncrement = False
                colvarDesignacao.IsNullable = True
                colvarDesignacao.IsPrimaryKey = False
                colvarDesignacao.IsForeignKey = False
                colvarDesignacao.IsReadOnly = False
                tableSchema.Columns.Add(colvarDesignacao)

                Dim colvarCargaHoraria As New TableSchema.TableColumn(tableSchema)
                colvarCargaHoraria.ColumnName = "CargaHoraria"
                ' Stored as a double, so CargaHoraria can hold fractional hours, for example 1.5.
                colvarCargaHoraria.DataType = DbType.Double
                colvarCargaHoraria.MaxLength = 0
                colvarCargaHoraria.AutoIncrement = False
                colvarCargaHoraria.IsNullable = True
                colvarCargaHoraria.IsPrimaryKey = False
                colvarCargaHoraria.IsForeignKey = False
                colvarCargaHoraria.IsReadOnly = False
                tableSchema.Columns.Add(colvarCargaHoraria)

                Dim colvarNaoEditavel As New TableSchema.TableColumn(tableSchema)
                colvarNaoEditavel.ColumnName = "NaoEditavel"
                colvarNaoEditavel.DataType = DbType.Boolean
                colvarNaoEditavel.MaxLength = 0
                colvarNaoEditavel.AutoIncrement = False
                colvarNaoEditavel.IsNullable = True
                colvarNaoEditavel.IsPrimaryKey = False
                colvarNaoEditavel.IsForeignKey = False
                colvarNaoEditavel.IsReadOnly = False
                tableSchema.Columns.Add(colvarNaoEditavel)

                Dim colvarFk_Escola As New TableSchema.TableColumn(tableSchema)
                ' The column name keeps the upper-case "FK_" spelling, while the matching property
                ' and Columns field use "Fk_Escola". The column is flagged as not a foreign key,
                ' so no relation is declared in this schema.
                colvarFk_Escola.ColumnName = "FK_Escola"
                colvarFk_Escola.DataType = DbType.Int32
                colvarFk_Escola.MaxLength = 0
                colvarFk_Escola.AutoIncrement = False
                colvarFk_Escola.IsNullable = True
                colvarFk_Escola.IsPrimaryKey = False
                colvarFk_Escola.IsForeignKey = False
                colvarFk_Escola.IsReadOnly = False
                tableSchema.Columns.Add(colvarFk_Escola)

                Dim colvarCreatedOn As New TableSchema.TableColumn(tableSchema)
                colvarCreatedOn.ColumnName = "CreatedOn"
                colvarCreatedOn.DataType = DbType.DateTime
                colvarCreatedOn.MaxLength = 0
                colvarCreatedOn.AutoIncrement = False
                colvarCreatedOn.IsNullable = True
                colvarCreatedOn.IsPrimaryKey = False
                colvarCreatedOn.IsForeignKey = False
                colvarCreatedOn.IsReadOnly = False
                ' The default is recorded as the SQL Server getdate() expression, which the
                ' database evaluates, not a fixed value.
                colvarCreatedOn.DefaultSetting = "(getdate())"
                tableSchema.Columns.Add(colvarCreatedOn)

                Dim colvarCreatedBy As New TableSchema.TableColumn(tableSchema)
                colvarCreatedBy.ColumnName = "CreatedBy"
                colvarCreatedBy.DataType = DbType.AnsiString
                colvarCreatedBy.MaxLength = 50
                colvarCreatedBy.AutoIncrement = False
                colvarCreatedBy.IsNullable = True
                colvarCreatedBy.IsPrimaryKey = False
                colvarCreatedBy.IsForeignKey = False
                colvarCreatedBy.IsReadOnly = False
                tableSchema.Columns.Add(colvarCreatedBy)

                Dim colvarModifiedOn As New TableSchema.TableColumn(tableSchema)
                colvarModifiedOn.ColumnName = "ModifiedOn"
                colvarModifiedOn.DataType = DbType.DateTime
                colvarModifiedOn.MaxLength = 0
                colvarModifiedOn.AutoIncrement = False
                ' Apart from the primary key, ModifiedOn is the only column marked non-nullable.
                ' For that reason its property reads a plain DateTime and has no HasValue
                ' companion.
                colvarModifiedOn.IsNullable = False
                colvarModifiedOn.IsPrimaryKey = False
                colvarModifiedOn.IsForeignKey = False
                colvarModifiedOn.IsReadOnly = False
                colvarModifiedOn.DefaultSetting = "(getdate())"
                tableSchema.Columns.Add(colvarModifiedOn)

                Dim colvarModifiedBy As New TableSchema.TableColumn(tableSchema)
                colvarModifiedBy.ColumnName = "ModifiedBy"
                colvarModifiedBy.DataType = DbType.AnsiString
                colvarModifiedBy.MaxLength = 50
                colvarModifiedBy.AutoIncrement = False
                colvarModifiedBy.IsNullable = True
                colvarModifiedBy.IsPrimaryKey = False
                colvarModifiedBy.IsForeignKey = False
                colvarModifiedBy.IsReadOnly = False
                tableSchema.Columns.Add(colvarModifiedBy)

                Dim colvarCodigoInterno As New TableSchema.TableColumn(tableSchema)
                colvarCodigoInterno.ColumnName = "CodigoInterno"
                colvarCodigoInterno.DataType = DbType.Int32
                colvarCodigoInterno.MaxLength = 0
                colvarCodigoInterno.AutoIncrement = False
                colvarCodigoInterno.IsNullable = True
                colvarCodigoInterno.IsPrimaryKey = False
                colvarCodigoInterno.IsForeignKey = False
                colvarCodigoInterno.IsReadOnly = False
                tableSchema.Columns.Add(colvarCodigoInterno)

                ' The schema is stored on the class first, then registered with the same provider
                ' under the table name, so that queries resolved through the provider can find it.
                BaseSchema = tableSchema
                'add this schema to the provider
                'so we can query it later
                DataService.Providers("SubSonicProviderTelsaTra").AddSchema("C_ModuloCurricular", tableSchema)
            End If
        End Sub

        ''' <summary>
        ''' Goes through the Schema property, so the schema is built if needed before the query is
        ''' created.
        ''' </summary>
        Public Shared Function CreateQuery() As Query
            Return New Query(Schema)
        End Function
#End Region

#Region "Props"

        <XmlAttribute("Pk_ModuloCurricular")> _
        Public Property Pk_ModuloCurricular As Integer
            Get
                ' Read as a plain Integer because the key column is non-nullable.
                Return GetColumnValue(Of Integer)(Columns.Pk_ModuloCurricular)
            End Get
            Set(value As Integer)
                SetColumnValue(Columns.Pk_ModuloCurricular, value)
            End Set
        End Property

        <XmlAttribute("Numero")> _
        Public Property Numero As Integer
            Get
                ' Read as a nullable Integer first, so a database null does not fail the
                ' conversion to Integer.
                Dim resultval As Integer? = GetColumnValue(Of Integer?)(Columns.Numero)
                ' A null column reads as 0, so a stored 0 and a null look the same here;
                ' NumeroHasValue tells them apart.
                Return If(resultval Is Nothing, 0, resultval.Value)
            End Get
            Set(value As Integer)
                SetColumnValue(Columns.Numero, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property NumeroHasValue As Boolean
            Get
                ' Reports True only when the column holds a value, including 0.
                If GetColumnValue(Of Integer?)(Columns.Numero) IsNot Nothing Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(value As Boolean)
                Dim currentval As Integer? = GetColumnValue(Of Integer?)(Columns.Numero)
                ' False clears the column to null. True fills in 0 only when the column is null.
                ' For example, Numero 7 stays 7, while null becomes 0.
                If (value = False) Then
                    SetColumnValue(Columns.Numero, Nothing)
                ElseIf (value = True And currentval Is Nothing) Then
                    SetColumnValue(Columns.Numero, 0)
                End If
            End Set
        End Property

        <XmlAttribute("Codigo")> _
        Public Property Codigo As String
            Get
                Return GetColumnValue(Of String)(Columns.Codigo)
            End Get
            Set(value As String)
                SetColumnValue(Columns.Codigo, value)
            End Set
        End Property

        <XmlAttribute("Designacao")> _
        Public Property Designacao As String
            Get
                Return GetColumnValue(Of String)(Columns.Designacao)
            End Get
            Set(value As String)
                SetColumnValue(Columns.Designacao, value)
            End Set
        End Property

        <XmlAttribute("CargaHoraria")> _
        Public Property CargaHoraria As Double
            Get
                Dim resultval As Double? = GetColumnValue(Of Double?)(Columns.CargaHoraria)
                ' A null CargaHoraria reads as 0.0, just as Numero reads as 0.
                Return If(resultval Is Nothing, 0.0, resultval.Value)
            End Get
            Set(value As Double)
                SetColumnValue(Columns.CargaHoraria, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property CargaHorariaHasValue As Boolean
            Get
                If GetColumnValue(Of Double?)(Columns.CargaHoraria) IsNot Nothing Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(value As Boolean)
                Dim currentval As Double? = GetColumnValue(Of Double?)(Columns.CargaHoraria)
                If (value = False) Then
                    SetColumnValue(Columns.CargaHoraria, Nothing)
                ElseIf (value = True And currentval Is Nothing) Then
                    ' This only runs when the column was null, so an existing value such as 2.5 is
                    ' kept.
                    SetColumnValue(Columns.CargaHoraria, 0)
                End If
            End Set
        End Property

        <XmlAttribute("NaoEditavel")> _
        Public Property NaoEditavel As Boolean
            Get
                Dim resultval As Boolean? = GetColumnValue(Of Boolean?)(Columns.NaoEditavel)
                ' A null NaoEditavel reads as False, so only NaoEditavelHasValue can show that no
                ' value is stored.
                Return If(resultval Is Nothing, False, resultval.Value)
            End Get
            Set(value As Boolean)
                SetColumnValue(Columns.NaoEditavel, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property NaoEditavelHasValue As Boolean
            Get
                If GetColumnValue(Of Boolean?)(Columns.NaoEditavel) IsNot Nothing Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(value As Boolean)
                Dim currentval As Boolean? = GetColumnValue(Of Boolean?)(Columns.NaoEditavel)
                If (value = False) Then
                    SetColumnValue(Columns.NaoEditavel, Nothing)
                ElseIf (value = True And currentval Is Nothing) Then
                    ' Turning HasValue on for a null column stores False, which matches what the
                    ' getter already reported for the null.
                    SetColumnValue(Columns.NaoEditavel, False)
                End If
            End Set
        End Property

        <XmlAttribute("Fk_Escola")> _
        Public Property Fk_Escola As Integer
            Get
                Dim resultval As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_Escola)
                ' A null FK_Escola reads as 0, so callers checking for "no school" need
                ' Fk_EscolaHasValue.
                Return If(resultval Is Nothing, 0, resultval.Value)
            End Get
            Set(value As Integer)
                SetColumnValue(Columns.Fk_Escola, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property Fk_EscolaHasValue As Boolean
            Get
                If GetColumnValue(Of Integer?)(Columns.Fk_Escola) IsNot Nothing Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(value As Boolean)
                Dim currentval As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_Escola)
                If (value = False) Then
                    SetColumnValue(Columns.Fk_Escola, Nothing)
                ElseIf (value = True And currentval Is Nothing) Then
                    SetColumnValue(Columns.Fk_Escola, 0)
                End If
            End Set
        End Property

        <XmlAttribute("CreatedOn")> _
        Public Property CreatedOn As DateTime
            Get
                Dim resultval As DateTime? = GetColumnValue(Of DateTime?)(Columns.CreatedOn)
                ' A null CreatedOn reads as a fixed fallback DateTime built here instead of
                ' failing. The HasValue setter below writes the same fallback value.
                Return If(resultval Is Nothing, New DateTime(1900, 1, 1), resultval.Value)
            End Get
            Set(value As DateTime)
                SetColumnValue(Columns.CreatedOn, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property CreatedOnHasValue As Boolean
            Get
                If GetColumnValue(Of DateTime?)(Columns.CreatedOn) IsNot Nothing Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(value As Boolean)
                Dim currentval As DateTime? = GetColumnValue(Of DateTime?)(Columns.CreatedOn)
                If (value = False) Then
                    SetColumnValue(Columns.CreatedOn, Nothing)
                ElseIf (value = True And currentval Is Nothing) Then
                    ' Uses the same fallback value as the getter, so setting HasValue to True on a
                    ' null column does not change what CreatedOn reads.
                    SetColumnValue(Columns.CreatedOn, New DateTime(1900, 1, 1))
                End If
            End Set
        End Property

        <XmlAttribute("CreatedBy")> _
        Public Property CreatedBy As String
            Get
                Return GetColumnValue(Of String)(Columns.CreatedBy)
            End Get
            Set(value As String)
                SetColumnValue(Columns.CreatedBy, value)
            End Set
        End Property

        <XmlAttribute("ModifiedOn")> _
        Public Property ModifiedOn As DateTime
            Get
                ' A direct non-nullable read, since the schema marks ModifiedOn as not nullable.
                Return GetColumnValue(Of DateTime)(Columns.ModifiedOn)
            End Get
            Set(value As DateTime)
                SetColumnValue(Columns.ModifiedOn, value)
            End Set
        End Property

        <XmlAttribute("ModifiedBy")> _
        Public Property ModifiedBy As String
            Get
                Return GetColumnValue(Of String)(Columns.ModifiedBy)
            End Get
            Set(value As String)
                SetColumnValue(Columns.ModifiedBy, value)
            End Set
        End Property

        <XmlAttribute("CodigoInterno")> _
        Public Property CodigoInterno As Integer
            Get
                Dim resultval As Integer? = GetColumnValue(Of Integer?)(Columns.CodigoInterno)
                ' A null CodigoInterno reads as 0, so CodigoInternoHasValue is needed to tell a
                ' stored 0 from null.
                Return If(resultval Is Nothing, 0, resultval.Value)
            End Get
            Set(value As Integer)
                SetColumnValue(Columns.CodigoInterno, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property CodigoInternoHasValue As Boolean
            Get
                If GetColumnValue(Of Integer?)(Columns.CodigoInterno) IsNot Nothing Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(value As Boolean)
                Dim currentval As Integer? = GetColumnValue(Of Integer?)(Columns.CodigoInterno)
                If (value = False) Then
                    SetColumnValue(Columns.CodigoInterno, Nothing)
                ElseIf (value = True And currentval Is Nothing) Then
                    SetColumnValue(Columns.CodigoInterno, 0)
                End If
            End Set
        End Property


#End Region


#Region "Active Record Methods"

        ''' <summary>
        ''' Every parameter has a non-nullable type, so each nullable column is written with a
        ''' concrete value (0, False or the given date) and never null. The generated key is not
        ''' returned to the caller.
        ''' </summary>
        Public Shared Sub Insert(varNumero As Integer, varCodigo As String, varDesignacao As String, varCargaHoraria As Double, varNaoEditavel As Boolean, varFk_Escola As Integer, varCreatedOn As DateTime, varCreatedBy As String, varModifiedOn As DateTime, varModifiedBy As String, varCodigoInterno As Integer)
            ' The default constructor applies the column defaults and marks the item new, so Save
            ' inserts a row.
            Dim item As New ModuloCurricular()
            item.Numero = varNumero
            item.Codigo = varCodigo
            item.Designacao = varDesignacao
            item.CargaHoraria = varCargaHoraria
            item.NaoEditavel = varNaoEditavel
            item.Fk_Escola = varFk_Escola
            item.CreatedOn = varCreatedOn
            item.CreatedBy = varCreatedBy
            item.ModifiedOn = varModifiedOn
            item.ModifiedBy = varModifiedBy
            item.CodigoInterno = varCodigoInterno
            ' Inside a web request, the request user's name is passed to Save; otherwise the
            ' current thread principal's name is used.
            If System.Web.HttpContext.Current IsNot Nothing Then
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        End Sub

        ''' <summary>
        ''' The row is not loaded first. Every column, including CreatedOn and CreatedBy, is
        ''' overwritten with the given arguments.
        ''' </summary>
        Public Shared Sub Update(varPk_ModuloCurricular As Integer, varNumero As Integer, varCodigo As String, varDesignacao As String, varCargaHoraria As Double, varNaoEditavel As Boolean, varFk_Escola As Integer, varCreatedOn As DateTime, varCreatedBy As String, varModifiedOn As DateTime, varModifiedBy As String, varCodigoInterno As Integer)
            Dim item As New ModuloCurricular()
            ' Setting the key makes the update target this row.
            item.Pk_ModuloCurricular = varPk_ModuloCurricular
            item.Numero = varNumero
            item.Codigo = varCodigo
            item.Designacao = varDesignacao
            item.CargaHoraria = varCargaHoraria
            item.NaoEditavel = varNaoEditavel
            item.Fk_Escola = varFk_Escola
            item.CreatedOn = varCreatedOn
            item.CreatedBy = varCreatedBy
            item.ModifiedOn = varModifiedOn
            item.ModifiedBy = varModifiedBy
            item.CodigoInterno = varCodigoInterno
            ' The default constructor marked the item as new, so without this line Save would
            ' insert a new row instead of updating the one identified by varPk_ModuloCurricular.
            item.IsNew = False
            If System.Web.HttpContext.Current IsNot Nothing Then
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        End Sub

#End Region

#Region "Columns Struct"
        Public Shared ReadOnly Property Pk_ModuloCurricularColumn() As TableSchema.TableColumn
            Get
                ' Each accessor returns a column by its position in the order GetTableSchema adds
                ' them. Reordering the Add calls would make these properties return the wrong
                ' columns.
                Return Schema.Columns(0)
            End Get
        End Property

        Public Shared ReadOnly Property NumeroColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(1)
            End Get
        End Property

        Public Shared ReadOnly Property CodigoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(2)
            End Get
        End Property

        Public Shared ReadOnly Property DesignacaoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(3)
            End Get
        End Property

        Public Shared ReadOnly Property CargaHorariaColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(4)
            End Get
        End Property

        Public Shared ReadOnly Property NaoEditavelColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(5)
            End Get
        End Property

        Public Shared ReadOnly Property Fk_EscolaColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(6)
            End Get
        End Property

        Public Shared ReadOnly Property CreatedOnColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(7)
            End Get
        End Property

        Public Shared ReadOnly Property CreatedByColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(8)
            End Get
        End Property

        Public Shared ReadOnly Property ModifiedOnColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(9)
            End Get
        End Property

        Public Shared ReadOnly Property ModifiedByColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(10)
            End Get
        End Property

        Public Shared ReadOnly Property CodigoInternoColumn() As TableSchema.TableColumn
            Get
                ' Index 11 is the twelfth and last column added, CodigoInterno.
                Return Schema.Columns(11)
            End Get
        End Property

        ''' <summary>
        ''' Holds the column-name strings that the properties pass to GetColumnValue and
        ''' SetColumnValue. Each string must match a ColumnName set in GetTableSchema.
        ''' </summary>
        Public Structure Columns
            Public x As Integer
            ''' <summary>
            ''' The key column name is spelled with an upper-case "PK_", unlike the property name.
            ''' </summary>
            Public Shared Pk_ModuloCurricular As String = "PK_ModuloCurricular"
            Public Shared Numero As String = "Numero"
            Public Shared Codigo As String = "Codigo"
            Public Shared Designacao As String = "Designacao"
            Public Shared CargaHoraria As String = "CargaHoraria"
            Public Shared NaoEditavel As String = "NaoEditavel"
            ''' <summary>
            ''' The value is "FK_Escola", matching the database column, while the field name is
            ''' Fk_Escola.
            ''' </summary>
            Public Shared Fk_Escola As String = "FK_Escola"
            Public Shared CreatedOn As String = "CreatedOn"
            Public Shared CreatedBy As String = "CreatedBy"
            Public Shared ModifiedOn As String = "ModifiedOn"
            Public Shared ModifiedBy As String = "ModifiedBy"
            Public Shared CodigoInterno As String = "CodigoInterno"
        End Structure

#End Region
    End Class
End Namespace
