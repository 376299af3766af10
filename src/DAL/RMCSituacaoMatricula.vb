' Maps the dbo.D_SituacaoMatricula table to a SubSonic record class and pairs it with a list class
' that filters already-loaded records in memory. The table has an identity key, a string
' Abreviatura of up to 50 characters and a string Descricao of up to 255 characters. Each
' constructor and the Schema property call GetTableSchema, which creates the table description
' once and registers it with the SubSonicProviderTelsaTra provider. Properties go through
' GetColumnValue and SetColumnValue using the names in Columns, and the shared Insert and Update
' turn argument lists into saved rows.
Imports SubSonic
Imports System.Collections.Generic
Imports System.Xml.Serialization

Namespace DAL
''' <summary>
''' Strongly-typed collection for the SituacaoMatricula class.
''' </summary>
<Serializable()> _
Public Class SituacaoMatriculaCollection
    Inherits ActiveList(Of SituacaoMatricula, SituacaoMatriculaCollection)

#Region "Filter"

    ''' <summary>
    ''' Drops from this list each entry whose property differs from the value of an Equals
    ''' condition, and returns this same list. Conditions using other comparisons are ignored. An
    ''' entry survives only if it passes every Equals condition; with Abreviatura = "X" and
    ''' Descricao = "Y", an entry with "X" and "Z" is removed.
    ''' </summary>
    Public Function Filter() As SituacaoMatriculaCollection
        ' Iterates backwards so each removal leaves the indices still to be visited unchanged.
        For i As Integer = Me.Count - 1 To 0 Step -1
            Dim entry As SituacaoMatricula = Me(i)
            For Each condition As Where In Me.wheres
                Dim shouldRemove As Boolean = False

                ' The condition's ColumnName is looked up as a case-insensitive public property name
                ' on the entry type, not as a database column name.
                Dim property_info As Reflection.PropertyInfo = entry.GetType().GetProperty(condition.ColumnName, Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.IgnoreCase)
                If property_info.CanRead Then
                    Dim value As Object = property_info.GetValue(entry, Nothing)
                    Select Case condition.Comparison
                        Case Comparison.Equals
                            ' Strings compare by value here, and a null property matches only a
                            ' null condition value.
                            If Not Object.Equals(value, condition.ParameterValue) Then shouldRemove = True
                    End Select
                End If
                If shouldRemove Then
                    Me.Remove(entry)
                    ' After a removal, the entry needs no further checks, so the inner loop ends.
                    Exit For
                End If
            Next
        Next
        Return Me
    End Function

#End Region

End Class

''' <summary>
''' This is an ActiveRecord class which wraps the D_SituacaoMatricula table.
''' </summary>
<Serializable()> _
Public Class SituacaoMatricula
    Inherits ActiveRecord(Of SituacaoMatricula)

#Region "Default Settings"
    Protected Shared Sub SetSQLProps()
        GetTableSchema()
    End Sub
    Private Sub InitSetDefaults()
        SetDefaults()
    End Sub

#End Region

#Region "Constructors"
    Public Sub New()
        SetSQLProps()
        InitSetDefaults()
        MarkNew()
    End Sub

    ''' <summary>
    ''' With False, no defaults of any kind are applied, unlike the parameterless constructor; with
    ''' True, database defaults are forced.
    ''' </summary>
    Public Sub New(ByVal useDatabaseDefaults As Boolean)
        SetSQLProps()
        If useDatabaseDefaults Then
            ForceDefaults()
        End If
        MarkNew()
    End Sub


    ''' <summary>
    ''' Fills the record from the row with this primary key rather than marking it new.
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

#End Region

#Region "Schema and Query Accessor"
    ''' <summary>
    ''' The first access from any shared member triggers schema construction, which is why
    ''' CreateQuery works without an instance.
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
        ' Building and registering happen once; once the schema is initialized, this method does
        ' nothing.
        If Not IsSchemaInitialized Then
            'Schema declaration
            Dim schemaTable As New TableSchema.Table("D_SituacaoMatricula", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
            schemaTable.Columns = New TableSchema.TableColumnCollection()
            schemaTable.SchemaName = "dbo"
            'columns

            Dim colvarPk_SituacaoMatricula As New TableSchema.TableColumn(schemaTable)
            colvarPk_SituacaoMatricula.ColumnName = "PK_SituacaoMatricula"
            colvarPk_SituacaoMatricula.DataType = DbType.Int32
            colvarPk_SituacaoMatricula.MaxLength = 0
            ' Identity column: its value comes from the database, which is why Insert takes no key
            ' argument.
            colvarPk_SituacaoMatricula.AutoIncrement = True
            colvarPk_SituacaoMatricula.IsNullable = False
            colvarPk_SituacaoMatricula.IsPrimaryKey = True
            colvarPk_SituacaoMatricula.IsForeignKey = False
            colvarPk_SituacaoMatricula.IsReadOnly = False
            schemaTable.Columns.Add(colvarPk_SituacaoMatricula)

            Dim colvarAbreviatura As New TableSchema.TableColumn(schemaTable)
            colvarAbreviatura.ColumnName = "Abreviatura"
            colvarAbreviatura.DataType = DbType.AnsiString
            colvarAbreviatura.MaxLength = 50
            colvarAbreviatura.AutoIncrement = False
            colvarAbreviatura.IsNullable = True
            colvarAbreviatura.IsPrimaryKey = False
            colvarAbreviatura.IsForeignKey = False
            colvarAbreviatura.IsReadOnly = False
            schemaTable.Columns.Add(colvarAbreviatura)

            Dim colvarDescricao As New TableSchema.TableColumn(schemaTable)
            colvarDescricao.ColumnName = "Descricao"
            colvarDescricao.DataType = DbType.AnsiString
            colvarDescricao.MaxLength = 255
            colvarDescricao.AutoIncrement = False
            colvarDescricao.IsNullable = True
            colvarDescricao.IsPrimaryKey = False
            colvarDescricao.IsForeignKey = False
            colvarDescricao.IsReadOnly = False
            schemaTable.Columns.Add(colvarDescricao)

            ' The column order here, key then Abreviatura then Descricao, fixes the indices used
            ' by the typed column properties.
            BaseSchema = schemaTable
            'add this schema to the provider
            'so we can query it later
            DataService.Providers("SubSonicProviderTelsaTra").AddSchema("D_SituacaoMatricula", schemaTable)
        End If
    End Sub

    Public Shared Function CreateQuery() As Query
        Return New Query(Schema)
    End Function
#End Region

#Region "Props"
    <XmlAttribute("Pk_SituacaoMatricula")> _
    Public Property Pk_SituacaoMatricula() As Integer
        Get
            Return GetColumnValue(Of Integer)(Columns.Pk_SituacaoMatricula)
        End Get
        Set(ByVal value As Integer)
            SetColumnValue(Columns.Pk_SituacaoMatricula, value)
        End Set
    End Property

    <XmlAttribute("Abreviatura")> _
    Public Property Abreviatura() As String
        Get
            ' Unlike integer columns, a null string column is returned as Nothing, so no companion
            ' HasValue property is needed.
            Return GetColumnValue(Of String)(Columns.Abreviatura)
        End Get
        Set(ByVal value As String)
            SetColumnValue(Columns.Abreviatura, value)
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

#End Region

#Region "ObjectDataSource support"
    ''' <summary>
    ''' Both strings are written as given, so passing Nothing stores a null in that column.
    ''' </summary>
    Public Shared Sub Insert(ByVal varAbreviatura As String, ByVal varDescricao As String)
        Dim entity As SituacaoMatricula = New SituacaoMatricula()
        entity.Abreviatura = varAbreviatura
        entity.Descricao = varDescricao
        ' The user name passed to Save comes from the web request when there is one, otherwise
        ' from the thread's current principal.
        If System.Web.HttpContext.Current IsNot Nothing Then
            entity.Save(System.Web.HttpContext.Current.User.Identity.Name)
        Else
            entity.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
        End If
    End Sub

    ''' <summary>
    ''' Writes all three values to the row with the given key without reading it first, so any
    ''' column passed as Nothing is saved as null.
    ''' </summary>
    Public Shared Sub Update(ByVal varPk_SituacaoMatricula As Integer, ByVal varAbreviatura As String, ByVal varDescricao As String)
        Dim entity As SituacaoMatricula = New SituacaoMatricula()
        entity.Pk_SituacaoMatricula = varPk_SituacaoMatricula
        entity.Abreviatura = varAbreviatura
        entity.Descricao = varDescricao
        ' Without this, Save would treat the record as new because the constructor marks it so.
        entity.IsNew = False
        If System.Web.HttpContext.Current IsNot Nothing Then
            entity.Save(System.Web.HttpContext.Current.User.Identity.Name)
        Else
            entity.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
        End If
    End Sub
#End Region

#Region "Typed Columns"
    ''' <summary>
    ''' Relies on the key being the first column added in GetTableSchema.
    ''' </summary>
    Public Shared ReadOnly Property Pk_SituacaoMatriculaColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(0)
        End Get
    End Property

    Public Shared ReadOnly Property AbreviaturaColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(1)
        End Get
    End Property

    Public Shared ReadOnly Property DescricaoColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(2)
        End Get
    End Property
#End Region

#Region "Columns Struct"
    ''' <summary>
    ''' Column names used as keys for reading and writing values; each must equal a ColumnName set
    ''' in GetTableSchema.
    ''' </summary>
    Public Structure Columns

        Dim x As Integer
        Public Shared Pk_SituacaoMatricula As String = "PK_SituacaoMatricula"
        Public Shared Abreviatura As String = "Abreviatura"
        Public Shared Descricao As String = "Descricao"

    End Structure

#End Region
End Class
End Namespace
