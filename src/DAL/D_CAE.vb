' Holds the SubSonic mapping for the dbo.D_CAE table: a record class Cae and a list class
' CaeCollection. Cae builds its table schema once per type, registers it with the provider and
' reads or writes its three columns by the names in its Columns structure. Its nullable FK_DRE
' column reports NULL as 0 and has a separate HasValue flag. CaeCollection filters rows already
' loaded in memory against the list's Equals clauses. Static Insert and Update save a record under
' the current user's name.
#Region "Imports"
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections.Generic
Imports System.Xml.Serialization

Imports SubSonic
Imports SubSonic.Utilities
#End Region

Namespace DAL
    ''' <summary>
    ''' Strongly-typed collection for the Cae class.
    ''' </summary>
    <Serializable()> _
    Public Class CaeCollection
        Inherits ActiveList(Of Cae, CaeCollection)
        Public Function Filter() As CaeCollection
            ' Iterates from the last index down, so Remove never moves an item that has not yet
            ' been checked.
            For i As Integer = Me.Count - 1 To 0 Step -1
                Dim item As Cae = Me(i)
                For Each where As SubSonic.Where In Me.wheres
                    Dim shouldRemove As Boolean = False
                    ' The clause's ColumnName must match a public property name of Cae, case aside,
                    ' because the lookup is done by reflection.
                    Dim p As System.Reflection.PropertyInfo = item.[GetType]().GetProperty(where.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)

                    ' The lookup ignores case, so a clause on "FK_DRE" finds the Fk_Dre property.
                    ' Fk_Dre reports NULL as 0, so a clause FK_DRE = 0 keeps rows whose FK_DRE is
                    ' NULL.
                    If p.CanRead Then
                        Dim propertyValue As Object = p.GetValue(item, Nothing)
                        ' Only Equals is applied, and any other comparison leaves the item in
                        ' place. Object.Equals requires matching types as well as values.
                        Select Case where.Comparison
                            Case SubSonic.Comparison.Equals
                                If Not Object.Equals(propertyValue, where.ParameterValue) Then
                                    shouldRemove = True
                                End If
                            Case Else

                        End Select
                    End If
                    If shouldRemove Then
                        Me.Remove(item)
                        ' Leaves the clause loop once the item is gone, since later clauses cannot
                        ' bring it back.
                        Exit For
                    End If
                Next
            Next
            ' Returns the same list after it has been changed in place, not a copy.
            Return Me
        End Function

    End Class
    ''' <summary>
    ''' This is an ActiveRecord class which wraps the D_CAE table.
    ''' </summary>
    <Serializable()> _
    Public Class Cae
        Inherits ActiveRecord(Of Cae)
#Region ".ctors and Default Settings"

        ''' <summary>
        ''' Schema first, then defaults, then MarkNew, so that a later Save inserts a new D_CAE row.
        ''' </summary>
        Public Sub New()
            SetSQLProps()
            InitSetDefaults()
            MarkNew()
        End Sub


        ''' <summary>
        ''' Skips SetDefaults. ForceDefaults runs only when requested, and the record is still
        ''' marked new.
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
        ''' keyID is matched against PK_CAE, the only primary key column declared below.
        ''' </summary>
        Public Sub New(ByVal keyID As Object)
            SetSQLProps()
            InitSetDefaults()
            LoadByKey(keyID)
        End Sub

        ''' <summary>
        ''' columnName is a database column name such as "FK_DRE", as held in Columns.
        ''' </summary>
        Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
            SetSQLProps()
            InitSetDefaults()
            LoadByParam(columnName, columnValue)
        End Sub

        ''' <summary>
        ''' Idempotent, because GetTableSchema does nothing once the schema is initialized.
        ''' </summary>
        Protected Shared Sub SetSQLProps()
            GetTableSchema()
        End Sub

#End Region

#Region "Schema and Query Accessor"
        ''' <summary>
        ''' Builds the schema on first use, so CreateQuery and the Column accessors work without an
        ''' instance.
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
            ' Runs once per type. Later calls reuse BaseSchema and the provider entry.
            If Not IsSchemaInitialized Then
                'Schema declaration
                Dim schema As TableSchema.Table = New TableSchema.Table("D_CAE", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
                schema.Columns = New TableSchema.TableColumnCollection()
                schema.SchemaName = "dbo"
                'columns

                Dim colvarPk_Cae As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarPk_Cae.ColumnName = "PK_CAE"
                colvarPk_Cae.DataType = DbType.Int32
                colvarPk_Cae.MaxLength = 0
                ' The database generates PK_CAE on insert, so Insert takes no key value.
                colvarPk_Cae.AutoIncrement = True
                colvarPk_Cae.IsNullable = False
                colvarPk_Cae.IsPrimaryKey = True
                colvarPk_Cae.IsForeignKey = False
                colvarPk_Cae.IsReadOnly = False
                ' Columns are added as PK_CAE 0, Descricao 1, FK_DRE 2, and the Column accessors
                ' below depend on these positions.
                schema.Columns.Add(colvarPk_Cae)

                Dim colvarDescricao As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarDescricao.ColumnName = "Descricao"
                colvarDescricao.DataType = DbType.AnsiString
                ' Text of up to 255 non-Unicode characters.
                colvarDescricao.MaxLength = 255
                colvarDescricao.AutoIncrement = False
                colvarDescricao.IsNullable = True
                colvarDescricao.IsPrimaryKey = False
                colvarDescricao.IsForeignKey = False
                colvarDescricao.IsReadOnly = False
                schema.Columns.Add(colvarDescricao)

                Dim colvarFk_Dre As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarFk_Dre.ColumnName = "FK_DRE"
                colvarFk_Dre.DataType = DbType.Int32
                colvarFk_Dre.MaxLength = 0
                colvarFk_Dre.AutoIncrement = False
                colvarFk_Dre.IsNullable = True
                colvarFk_Dre.IsPrimaryKey = False
                colvarFk_Dre.IsForeignKey = False
                colvarFk_Dre.IsReadOnly = False
                schema.Columns.Add(colvarFk_Dre)

                ' BaseSchema is assigned before registration so that Schema returns the same
                ' object the provider holds under "D_CAE".
                BaseSchema = schema
                'add this schema to the provider
                'so we can query it later
                DataService.Providers("SubSonicProviderTelsaTra").AddSchema("D_CAE", schema)
            End If
        End Sub

        ''' <summary>
        ''' Each call starts a new, unconstrained Query over D_CAE.
        ''' </summary>
        Public Shared Function CreateQuery() As Query
            Return New Query(Schema)
        End Function

#End Region

#Region "Props"

        <XmlAttribute("Pk_Cae")> _
        Public Property Pk_Cae() As Integer
            Get
                Return GetColumnValue(Of Integer)(Columns.Pk_Cae)
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Pk_Cae, value)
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

        <XmlAttribute("Fk_Dre")> _
        Public Property Fk_Dre() As Integer
            Get
                ' Returns 0 both for NULL and for a stored 0. Fk_DreHasValue tells them apart.
                Dim c As System.Nullable(Of Integer) = GetColumnValue(Of System.Nullable(Of Integer))(Columns.Fk_Dre)
                If Not c.HasValue Then
                    Return 0
                Else
                    Return c.Value
                End If
            End Get
            Set(ByVal value As Integer)
                ' Writes the Integer as given, so 0 is stored as 0 and never as NULL.
                SetColumnValue(Columns.Fk_Dre, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property Fk_DreHasValue() As Boolean
            Get
                ' False only when FK_DRE is NULL in the record's current values.
                If GetColumnValue(Of System.Nullable(Of Integer))(Columns.Fk_Dre) Is Nothing Then
                    Return False
                Else
                    Return True
                End If
            End Get
            Set(ByVal value As Boolean)
                ' False clears FK_DRE to NULL. True writes 0 only if it is NULL, so 12 stays 12.
                Dim o As System.Nullable(Of Integer) = GetColumnValue(Of System.Nullable(Of Integer))(Columns.Fk_Dre)
                If Not value Then
                    SetColumnValue(Columns.Fk_Dre, Nothing)
                Else
                    ' value is always True here, so the null check alone decides.
                    If value And o Is Nothing Then
                        SetColumnValue(Columns.Fk_Dre, 0)
                    End If
                End If
            End Set
        End Property


#End Region

        'no foreign key tables defined (0)



        '!!! no Many to Many tables defined (0)


#Region "ObjectDataSource support"

        ''' <summary>
        ''' Inserts a record, can be used with the Object Data Source
        ''' </summary>
        Public Shared Sub Insert(ByVal varDescricao As String, ByVal varFk_Dre As Integer)
            ' New record with defaults. Fk_Dre always gets an Integer, so an inserted row never
            ' has FK_DRE NULL through this method.
            Dim item As New Cae()

            item.Descricao = varDescricao

            item.Fk_Dre = varFk_Dre


            ' Takes the user name from the HTTP context under ASP.NET, and from the thread
            ' principal otherwise.
            If System.Web.HttpContext.Current IsNot Nothing Then
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        End Sub

        ''' <summary>
        ''' Updates a record, can be used with the Object Data Source
        ''' </summary>
        Public Shared Sub Update(ByVal varPk_Cae As Integer, ByVal varDescricao As String, ByVal varFk_Dre As Integer)
            ' The record is not loaded, so both data columns are replaced by the arguments. Pass
            ' current values for anything that should not change.
            Dim item As New Cae()

            item.Pk_Cae = varPk_Cae

            item.Descricao = varDescricao

            item.Fk_Dre = varFk_Dre

            ' Clearing IsNew makes Save update the row identified by varPk_Cae instead of
            ' inserting.
            item.IsNew = False

            If System.Web.HttpContext.Current IsNot Nothing Then
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        End Sub

#End Region

#Region "Columns Struct"
        Public Shared ReadOnly Property Pk_CaeColumn() As TableSchema.TableColumn
            Get
                ' Relies on PK_CAE being added first in GetTableSchema.
                Return Schema.Columns(0)
            End Get
        End Property

        Public Shared ReadOnly Property DescricaoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(1)
            End Get
        End Property

        Public Shared ReadOnly Property Fk_DreColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(2)
            End Get
        End Property


        ''' <summary>
        ''' Database column names, written as in the table ("PK_CAE", "FK_DRE") rather than in
        ''' property casing.
        ''' </summary>
        Public Structure Columns
            Public x As Integer
            Public Shared Pk_Cae As String = "PK_CAE"
            Public Shared Descricao As String = "Descricao"
            Public Shared Fk_Dre As String = "FK_DRE"
        End Structure

#End Region

    End Class
End Namespace
