' Maps one row of the T_CODIGOS_POSTAIS table to an object through SubSonic's ActiveRecord base. A
' row holds an auto-numbered key, an optional integer reference, three text fields and an optional
' flag. Every constructor first builds or reuses the shared table schema, then either starts a new
' record or loads one from the database. Typed properties read and write column values by the
' names in the nested Columns structure. The shared Insert and Update helpers fill a fresh
' instance and save it under the current user's name. The schema's column order, the Columns names
' and the typed column indexes must stay in step.
Option Strict On
Option Explicit On

Imports System
Imports SubSonic
Imports SubSonic.Schema
Imports SubSonic.Query
Imports SubSonic.Utilities
Imports System.ComponentModel
Imports System.Web
Imports System.Web.UI.WebControls
Imports System.Xml.Serialization

Namespace DAL

    ''' <summary>
    ''' This is an ActiveRecord class which wraps the T_CODIGOS_POSTAIS table.
    ''' </summary>
    <Serializable()> _
    Public Class T_Codigos_Postai
        Inherits ActiveRecord(Of T_Codigos_Postai)

#Region ".ctors and Default Settings"

        ''' <summary>
        ''' Starts an unsaved record. The schema is set up first because SetDefaults and the column
        ''' accessors depend on it, and MarkNew then makes a later Save insert a row rather than
        ''' update one.
        ''' </summary>
        Public Sub New()
            SetSQLProps()
            InitSetDefaults()
            MarkNew()
        End Sub

        ''' <summary>
        ''' Like the parameterless constructor, but SetDefaults is skipped. With True, the base
        ''' class's ForceDefaults runs instead; with False, neither defaults routine runs before
        ''' MarkNew.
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
        ''' Loads the row whose ID equals keyID. MarkNew is not called because the record comes from
        ''' the database.
        ''' </summary>
        Public Sub New(ByVal keyID As Object)
            SetSQLProps()
            InitSetDefaults()
            LoadByKey(keyID)
        End Sub

        ''' <summary>
        ''' Loads a record by matching columnName against columnValue. columnName should be one of
        ''' the Columns names, for example Columns.Codigo.
        ''' </summary>
        Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
            SetSQLProps()
            InitSetDefaults()
            LoadByParam(columnName, columnValue)
        End Sub

#End Region

#Region "Schema and Query Accessor"

        ''' <summary>
        ''' Every constructor and the Schema property call this so that the table definition exists
        ''' before any column is touched.
        ''' </summary>
        Protected Shared Sub SetSQLProps()
            GetTableSchema()
        End Sub

        ''' <summary>
        ''' Builds the schema on first access if the base class holds none yet. This lets shared
        ''' members such as CreateQuery and the typed column properties work before any instance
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

        Private Shared Sub GetTableSchema()
            ' Builds the table definition only while the base class reports it uninitialized.
            ' Columns are added in a fixed order, and the typed column properties below depend on
            ' that order.
            If Not IsSchemaInitialized Then
                'Schema declaration
                Dim schemaTable As TableSchema.Table = New TableSchema.Table("T_CODIGOS_POSTAIS", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
                schemaTable.Columns = New TableSchema.TableColumnCollection()
                schemaTable.SchemaName = "dbo"
                'columns

                Dim colvarId As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
                ' ID is an auto-incremented, non-null primary key, so the database assigns it on
                ' insert and Update finds the row by it.
                colvarId.ColumnName = "ID"
                colvarId.DataType = DbType.Int32
                colvarId.MaxLength = 0
                colvarId.AutoIncrement = True
                colvarId.IsNullable = False
                colvarId.IsPrimaryKey = True
                colvarId.IsForeignKey = False
                colvarId.IsReadOnly = False
                schemaTable.Columns.Add(colvarId)

                Dim colvarIDCodigoPostal_Winga As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
                colvarIDCodigoPostal_Winga.ColumnName = "IDCodigoPostal_Winga"
                colvarIDCodigoPostal_Winga.DataType = DbType.Int32
                colvarIDCodigoPostal_Winga.MaxLength = 0
                colvarIDCodigoPostal_Winga.AutoIncrement = False
                colvarIDCodigoPostal_Winga.IsNullable = True
                colvarIDCodigoPostal_Winga.IsPrimaryKey = False
                colvarIDCodigoPostal_Winga.IsForeignKey = False
                colvarIDCodigoPostal_Winga.IsReadOnly = False
                schemaTable.Columns.Add(colvarIDCodigoPostal_Winga)

                Dim colvarCodigo As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
                colvarCodigo.ColumnName = "Codigo"
                colvarCodigo.DataType = DbType.AnsiString
                ' Text columns are AnsiString with a declared MaxLength: 50 here and for CP3, 255
                ' for Localidade.
                colvarCodigo.MaxLength = 50
                colvarCodigo.AutoIncrement = False
                colvarCodigo.IsNullable = True
                colvarCodigo.IsPrimaryKey = False
                colvarCodigo.IsForeignKey = False
                colvarCodigo.IsReadOnly = False
                schemaTable.Columns.Add(colvarCodigo)

                Dim colvarCP3 As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
                colvarCP3.ColumnName = "CP3"
                colvarCP3.DataType = DbType.AnsiString
                colvarCP3.MaxLength = 50
                colvarCP3.AutoIncrement = False
                colvarCP3.IsNullable = True
                colvarCP3.IsPrimaryKey = False
                colvarCP3.IsForeignKey = False
                colvarCP3.IsReadOnly = False
                schemaTable.Columns.Add(colvarCP3)

                Dim colvarLocalidade As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
                colvarLocalidade.ColumnName = "Localidade"
                colvarLocalidade.DataType = DbType.AnsiString
                colvarLocalidade.MaxLength = 255
                colvarLocalidade.AutoIncrement = False
                colvarLocalidade.IsNullable = True
                colvarLocalidade.IsPrimaryKey = False
                colvarLocalidade.IsForeignKey = False
                colvarLocalidade.IsReadOnly = False
                schemaTable.Columns.Add(colvarLocalidade)

                Dim colvarAntigos As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
                colvarAntigos.ColumnName = "Antigos"
                ' Antigos is a nullable Boolean column. Its property reads null as False, and
                ' AntigosHasValue tells the two cases apart.
                colvarAntigos.DataType = DbType.Boolean
                colvarAntigos.MaxLength = 0
                colvarAntigos.AutoIncrement = False
                colvarAntigos.IsNullable = True
                colvarAntigos.IsPrimaryKey = False
                colvarAntigos.IsForeignKey = False
                colvarAntigos.IsReadOnly = False
                schemaTable.Columns.Add(colvarAntigos)

                ' The finished table is stored as the base class schema before it is registered
                ' with the provider, so Schema returns it from now on.
                BaseSchema = schemaTable
                'add this schema to the provider
                'so we can query it later
                DataService.Providers("SubSonicProviderTelsaTra").AddSchema("T_CODIGOS_POSTAIS", schemaTable)
            End If
        End Sub

        ''' <summary>
        ''' Returns a query bound to this table. Reading Schema builds the definition if it does not
        ''' exist yet.
        ''' </summary>
        Public Shared Function CreateQuery() As Query
            Return New Query(Schema)
        End Function


#End Region

#Region "Props"

        ''' <summary>
        ''' The key is read as a plain Integer because the column is not nullable. The XmlAttribute
        ''' names decide each property's attribute in XML serialization.
        ''' </summary>
        <XmlAttribute("Id")> _
        Public Property Id() As Integer
            Get
                Return GetColumnValue(Of Integer)(Columns.Id)
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Id, value)
            End Set
        End Property

        <XmlAttribute("IDCodigoPostal_Winga")> _
        Public Property IDCodigoPostal_Winga() As Integer
            Get
                ' Reads the column as Integer? so that a database null comes back as 0. Callers
                ' that must tell null from a stored 0 use IDCodigoPostal_WingaHasValue.
                Dim columnValue As Integer? = GetColumnValue(Of Integer?)(Columns.IDCodigoPostal_Winga)
                Return If(columnValue Is Nothing, 0, columnValue.Value)
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.IDCodigoPostal_Winga, value)
            End Set
        End Property

        ''' <summary>
        ''' Excluded from XML. The getter is True whenever the column holds a value, including 0.
        ''' </summary>
        <XmlIgnore()> _
        Public Property IDCodigoPostal_WingaHasValue() As Boolean
            Get
                Return GetColumnValue(Of Integer?)(Columns.IDCodigoPostal_Winga) IsNot Nothing
            End Get
            Set(ByVal value As Boolean)
                Dim columnValueExists As Boolean = GetColumnValue(Of Integer?)(Columns.IDCodigoPostal_Winga) IsNot Nothing

                ' False clears the column to null, and True on a null column stores 0. True on a
                ' column that already has a value leaves it alone, so setting True after
                ' IDCodigoPostal_Winga = 7 keeps 7.
                If Not value Then
                    SetColumnValue(Columns.IDCodigoPostal_Winga, Nothing)
                ElseIf value And Not columnValueExists Then
                    SetColumnValue(Columns.IDCodigoPostal_Winga, 0)
                End If
            End Set
        End Property

        <XmlAttribute("Codigo")> _
        Public Property Codigo() As String
            Get
                Return GetColumnValue(Of String)(Columns.Codigo)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.Codigo, value)
            End Set
        End Property

        <XmlAttribute("CP3")> _
        Public Property CP3() As String
            Get
                Return GetColumnValue(Of String)(Columns.CP3)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.CP3, value)
            End Set
        End Property

        <XmlAttribute("Localidade")> _
        Public Property Localidade() As String
            Get
                Return GetColumnValue(Of String)(Columns.Localidade)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.Localidade, value)
            End Set
        End Property

        <XmlAttribute("Antigos")> _
        Public Property Antigos() As Boolean
            Get
                ' Same null handling as IDCodigoPostal_Winga: a null Antigos reads as False.
                Dim columnValue As Boolean? = GetColumnValue(Of Boolean?)(Columns.Antigos)
                Return If(columnValue Is Nothing, False, columnValue.Value)
            End Get
            Set(ByVal value As Boolean)
                SetColumnValue(Columns.Antigos, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property AntigosHasValue() As Boolean
            Get
                Return GetColumnValue(Of Boolean?)(Columns.Antigos) IsNot Nothing
            End Get
            Set(ByVal value As Boolean)
                Dim columnValueExists As Boolean = GetColumnValue(Of Boolean?)(Columns.Antigos) IsNot Nothing

                ' Mirrors IDCodigoPostal_WingaHasValue. False clears the column to null, True on a
                ' null column stores False, and otherwise the current value stays.
                If Not value Then
                    SetColumnValue(Columns.Antigos, Nothing)
                ElseIf value And Not columnValueExists Then
                    SetColumnValue(Columns.Antigos, False)
                End If
            End Set
        End Property

#End Region

#Region "Typed Columns"

        Public Shared ReadOnly Property IdColumn() As TableSchema.TableColumn
            Get
                ' Each typed column property reads by position, and index 0 matches only because
                ' ID is added first in GetTableSchema. Reordering the Add calls would make these
                ' properties return the wrong columns.
                Return Schema.Columns(0)
            End Get
        End Property

        Public Shared ReadOnly Property IDCodigoPostal_WingaColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(1)
            End Get
        End Property

        Public Shared ReadOnly Property CodigoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(2)
            End Get
        End Property

        Public Shared ReadOnly Property CP3Column() As TableSchema.TableColumn
            Get
                Return Schema.Columns(3)
            End Get
        End Property

        Public Shared ReadOnly Property LocalidadeColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(4)
            End Get
        End Property

        Public Shared ReadOnly Property AntigosColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(5)
            End Get
        End Property

#End Region

#Region "Columns Struct"

        ''' <summary>
        ''' Holds the column names used by the properties and by LoadByParam. Each string must equal
        ''' the ColumnName given in GetTableSchema.
        ''' </summary>
        Public Structure Columns

            ''' <summary>
            ''' A Visual Basic structure needs at least one instance member, and every name below is
            ''' Shared, so this field is what makes the structure valid.
            ''' </summary>
            Dim x As Integer
            Public Shared Id As String = "ID"
            Public Shared IDCodigoPostal_Winga As String = "IDCodigoPostal_Winga"
            Public Shared Codigo As String = "Codigo"
            Public Shared CP3 As String = "CP3"
            Public Shared Localidade As String = "Localidade"
            Public Shared Antigos As String = "Antigos"

        End Structure

#End Region

#Region "Shared Insert, Update, Save"

        ''' <summary>
        ''' Creates a record marked new, copies in every non-key value and saves it, so the database
        ''' assigns ID. The parameters are not nullable, so IDCodigoPostal_Winga and Antigos are
        ''' always written as the values passed (such as 0 or False), never as null.
        ''' </summary>
        Public Shared Sub Insert(ByVal varIDCodigoPostal_Winga As Integer, ByVal varCodigo As String, ByVal varCP3 As String, ByVal varLocalidade As String, ByVal varAntigos As Boolean)
            Dim item As New T_Codigos_Postai()

            item.IDCodigoPostal_Winga = varIDCodigoPostal_Winga

            item.Codigo = varCodigo

            item.CP3 = varCP3

            item.Localidade = varLocalidade

            item.Antigos = varAntigos

            ' Inside a web request, the save is recorded under the request user's name. Outside
            ' one, the current thread principal's name is used.
            If (HttpContext.Current IsNot Nothing) Then
                item.Save(HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        End Sub

        ''' <summary>
        ''' Overwrites every column of the row with ID varId from the arguments, without loading the
        ''' row first. Any column that should not change must still be passed its current value.
        ''' </summary>
        Public Shared Sub Update(ByVal varId As Integer, ByVal varIDCodigoPostal_Winga As Integer, ByVal varCodigo As String, ByVal varCP3 As String, ByVal varLocalidade As String, ByVal varAntigos As Boolean)
            Dim item As New T_Codigos_Postai()

            item.Id = varId

            item.IDCodigoPostal_Winga = varIDCodigoPostal_Winga

            item.Codigo = varCodigo

            item.CP3 = varCP3

            item.Localidade = varLocalidade

            item.Antigos = varAntigos

            ' Overrides the MarkNew done by the constructor, so Save updates the row with ID varId
            ' instead of inserting a new row.
            item.IsNew = False

            If (HttpContext.Current IsNot Nothing) Then
                item.Save(HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        End Sub

#End Region

    End Class

End Namespace
