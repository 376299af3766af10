' Maps the dbo.D_SituacaoEmpregoMISI table to a SubSonic record class and to a list class that can
' filter loaded records in memory. The table has an identity key, a nullable integer code and a
' string of up to 255 characters. Every constructor and the Schema property first run
' GetTableSchema. It builds the column schema once and registers it with the
' SubSonicProviderTelsaTra provider, so queries and the index-based column accessors rely on its
' column order. Property accessors read and write values by the names held in Columns, and the
' shared Insert and Update build a record from plain arguments and save it under the current user
' name.
Imports SubSonic
Imports System.Collections.Generic
Imports System.Xml.Serialization

Namespace DAL
''' <summary>
''' Strongly-typed collection for the SituacaoEmpregoMISI class.
''' </summary>
<Serializable()> _
Public Class SituacaoEmpregoMISICollection
    Inherits ActiveList(Of SituacaoEmpregoMISI, SituacaoEmpregoMISICollection)

#Region "Filter"

    ''' <summary>
    ''' Removes, in place, every loaded entry that fails an Equals condition in wheres, and returns
    ''' the same list rather than a copy. Conditions with any other Comparison never remove
    ''' anything. One failing condition is enough to drop an entry, so the conditions act as an AND.
    ''' For example, with the single condition CodSitEmp = 5 and entries holding 5, 3 and a null
    ''' code, only the first entry stays.
    ''' </summary>
    Public Function Filter() As SituacaoEmpregoMISICollection
        ' Walks from the last index down, so removing an entry never shifts an entry that has not
        ' been visited yet.
        For i As Integer = Me.Count - 1 To 0 Step -1
            Dim entry As SituacaoEmpregoMISI = Me(i)
            For Each condition As Where In Me.wheres
                Dim shouldRemove As Boolean = False

                ' ColumnName is used as a property name. It is matched to a public instance property
                ' of the entry type ignoring case, so "PK_SituacaoEmpregoMISI" finds
                ' Pk_SituacaoEmpregoMISI.
                Dim property_info As Reflection.PropertyInfo = entry.GetType().GetProperty(condition.ColumnName, Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.IgnoreCase)
                If property_info.CanRead Then
                    ' Values come through the property getters, so a null CodSitEmp reads as 0 and
                    ' matches a condition whose value is 0.
                    Dim value As Object = property_info.GetValue(entry, Nothing)
                    Select Case condition.Comparison
                        Case Comparison.Equals
                            ' Object.Equals also compares runtime types, so a condition value
                            ' boxed as Long 5 does not match the Integer 5 read from the property.
                            If Not Object.Equals(value, condition.ParameterValue) Then shouldRemove = True
                    End Select
                End If
                If shouldRemove Then
                    Me.Remove(entry)
                    ' Once the entry is gone, no further conditions are checked for it.
                    Exit For
                End If
            Next
        Next
        Return Me
    End Function

#End Region

End Class

''' <summary>
''' This is an ActiveRecord class which wraps the D_SituacaoEmpregoMISI table.
''' </summary>
<Serializable()> _
Public Class SituacaoEmpregoMISI
    Inherits ActiveRecord(Of SituacaoEmpregoMISI)

#Region "Default Settings"
    ''' <summary>
    ''' Shared, so the Schema property can build the schema before any instance exists.
    ''' </summary>
    Protected Shared Sub SetSQLProps()
        GetTableSchema()
    End Sub
    Private Sub InitSetDefaults()
        SetDefaults()
    End Sub

#End Region

#Region "Constructors"
    ''' <summary>
    ''' Creates an unsaved record that holds the defaults from SetDefaults and is marked new, so
    ''' Save inserts it.
    ''' </summary>
    Public Sub New()
        SetSQLProps()
        InitSetDefaults()
        MarkNew()
    End Sub

    ''' <summary>
    ''' Unlike the parameterless constructor, this skips SetDefaults. Database defaults are applied
    ''' only when useDatabaseDefaults is True; otherwise the columns start unset.
    ''' </summary>
    Public Sub New(ByVal useDatabaseDefaults As Boolean)
        SetSQLProps()
        If useDatabaseDefaults Then
            ForceDefaults()
        End If
        MarkNew()
    End Sub


    ''' <summary>
    ''' Loads the row whose primary key equals keyID, and the record is not marked new.
    ''' </summary>
    Public Sub New(ByVal keyID As Object)
        SetSQLProps()
        InitSetDefaults()
        LoadByKey(keyID)
    End Sub

    ''' <summary>
    ''' columnName is a database column name, such as one of the strings in Columns.
    ''' </summary>
    Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
        SetSQLProps()
        InitSetDefaults()
        LoadByParam(columnName, columnValue)
    End Sub

#End Region

#Region "Schema and Query Accessor"
    ''' <summary>
    ''' Builds the schema lazily, so shared members such as CreateQuery and the typed column
    ''' accessors work before any record has been constructed.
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
        ' Because of this guard, the schema is built and registered with the provider once, and
        ' later calls return at once.
        If Not IsSchemaInitialized Then
            'Schema declaration
            Dim schemaTable As New TableSchema.Table("D_SituacaoEmpregoMISI", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
            schemaTable.Columns = New TableSchema.TableColumnCollection()
            schemaTable.SchemaName = "dbo"
            'columns

            Dim colvarPk_SituacaoEmpregoMISI As New TableSchema.TableColumn(schemaTable)
            colvarPk_SituacaoEmpregoMISI.ColumnName = "PK_SituacaoEmpregoMISI"
            colvarPk_SituacaoEmpregoMISI.DataType = DbType.Int32
            colvarPk_SituacaoEmpregoMISI.MaxLength = 0
            ' The column is an identity, so the database assigns the key on insert; Insert never
            ' sets it.
            colvarPk_SituacaoEmpregoMISI.AutoIncrement = True
            colvarPk_SituacaoEmpregoMISI.IsNullable = False
            colvarPk_SituacaoEmpregoMISI.IsPrimaryKey = True
            colvarPk_SituacaoEmpregoMISI.IsForeignKey = False
            colvarPk_SituacaoEmpregoMISI.IsReadOnly = False
            schemaTable.Columns.Add(colvarPk_SituacaoEmpregoMISI)

            Dim colvarCodSitEmp As New TableSchema.TableColumn(schemaTable)
            colvarCodSitEmp.ColumnName = "CodSitEmp"
            colvarCodSitEmp.DataType = DbType.Int32
            colvarCodSitEmp.MaxLength = 0
            colvarCodSitEmp.AutoIncrement = False
            colvarCodSitEmp.IsNullable = True
            colvarCodSitEmp.IsPrimaryKey = False
            colvarCodSitEmp.IsForeignKey = False
            colvarCodSitEmp.IsReadOnly = False
            schemaTable.Columns.Add(colvarCodSitEmp)

            Dim colvarSituacaoEmp As New TableSchema.TableColumn(schemaTable)
            colvarSituacaoEmp.ColumnName = "SituacaoEmp"
            colvarSituacaoEmp.DataType = DbType.AnsiString
            colvarSituacaoEmp.MaxLength = 255
            colvarSituacaoEmp.AutoIncrement = False
            colvarSituacaoEmp.IsNullable = True
            colvarSituacaoEmp.IsPrimaryKey = False
            colvarSituacaoEmp.IsForeignKey = False
            colvarSituacaoEmp.IsReadOnly = False
            schemaTable.Columns.Add(colvarSituacaoEmp)

            ' Columns were added in the order key, CodSitEmp, SituacaoEmp, and the index-based
            ' typed column properties below depend on that order.
            BaseSchema = schemaTable
            'add this schema to the provider
            'so we can query it later
            DataService.Providers("SubSonicProviderTelsaTra").AddSchema("D_SituacaoEmpregoMISI", schemaTable)
        End If
    End Sub

    Public Shared Function CreateQuery() As Query
        Return New Query(Schema)
    End Function
#End Region

#Region "Props"
    <XmlAttribute("Pk_SituacaoEmpregoMISI")> _
    Public Property Pk_SituacaoEmpregoMISI() As Integer
        Get
            Return GetColumnValue(Of Integer)(Columns.Pk_SituacaoEmpregoMISI)
        End Get
        Set(ByVal value As Integer)
            SetColumnValue(Columns.Pk_SituacaoEmpregoMISI, value)
        End Set
    End Property

    <XmlAttribute("CodSitEmp")> _
    Public Property CodSitEmp() As Integer
        Get
            ' A null column reads as 0 here, so callers that must tell null from 0 use
            ' CodSitEmpHasValue.
            Dim temp As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.CodSitEmp)
            If temp Is Nothing Then
                Return 0
            Else
                Return temp.Value
            End If
        End Get
        Set(ByVal value As Integer)
            SetColumnValue(Columns.CodSitEmp, value)
        End Set
    End Property
    <XmlIgnore()> _
    Public Property CodSitEmpHasValue() As Boolean
        Get
            If GetColumnValue(Of Nullable(Of Integer))(Columns.CodSitEmp) Is Nothing Then
                Return False
            Else
                Return True
            End If
        End Get
        Set(ByVal value As Boolean)
            ' Setting False clears the column to null. Setting True writes 0 only when the column
            ' is null, so an existing value such as 7 stays 7.
            Dim temp = GetColumnValue(Of Nullable(Of Integer))(Columns.CodSitEmp)
            If Not value Then
                SetColumnValue(Columns.CodSitEmp, Nothing)
            ElseIf value And Not temp.HasValue Then
                SetColumnValue(Columns.CodSitEmp, 0)
            End If
        End Set
    End Property

    <XmlAttribute("SituacaoEmp")> _
    Public Property SituacaoEmp() As String
        Get
            Return GetColumnValue(Of String)(Columns.SituacaoEmp)
        End Get
        Set(ByVal value As String)
            SetColumnValue(Columns.SituacaoEmp, value)
        End Set
    End Property

#End Region

#Region "ObjectDataSource support"
    ''' <summary>
    ''' Always assigns CodSitEmp, so an insert through here never leaves that column null. The key
    ''' is left for the database to generate.
    ''' </summary>
    Public Shared Sub Insert(ByVal varCodSitEmp As Integer, ByVal varSituacaoEmp As String)
        Dim entity As SituacaoEmpregoMISI = New SituacaoEmpregoMISI()
        entity.CodSitEmp = varCodSitEmp
        entity.SituacaoEmp = varSituacaoEmp
        ' Inside an ASP.NET request, the record is saved under the request user's name; otherwise
        ' it is saved under the current thread principal's name.
        If System.Web.HttpContext.Current IsNot Nothing Then
            entity.Save(System.Web.HttpContext.Current.User.Identity.Name)
        Else
            entity.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
        End If
    End Sub

    ''' <summary>
    ''' Builds a fresh record instead of loading the row, so every non-key column is overwritten
    ''' with the given values.
    ''' </summary>
    Public Shared Sub Update(ByVal varPk_SituacaoEmpregoMISI As Integer, ByVal varCodSitEmp As Integer, ByVal varSituacaoEmp As String)
        Dim entity As SituacaoEmpregoMISI = New SituacaoEmpregoMISI()
        entity.Pk_SituacaoEmpregoMISI = varPk_SituacaoEmpregoMISI
        entity.CodSitEmp = varCodSitEmp
        entity.SituacaoEmp = varSituacaoEmp
        ' Clearing IsNew makes Save treat the record as the existing row identified by
        ' varPk_SituacaoEmpregoMISI rather than as a new one.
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
    ''' Index 0 is the first column added in GetTableSchema; reordering that method changes what
    ''' each of these accessors returns.
    ''' </summary>
    Public Shared ReadOnly Property Pk_SituacaoEmpregoMISIColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(0)
        End Get
    End Property

    Public Shared ReadOnly Property CodSitEmpColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(1)
        End Get
    End Property

    Public Shared ReadOnly Property SituacaoEmpColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(2)
        End Get
    End Property
#End Region

#Region "Columns Struct"
    ''' <summary>
    ''' Holds the database column names that the property accessors use as keys. They must match the
    ''' ColumnName values set in GetTableSchema, hence the uppercase PK prefix while the property is
    ''' spelled Pk_.
    ''' </summary>
    Public Structure Columns

        Dim x As Integer
        Public Shared Pk_SituacaoEmpregoMISI As String = "PK_SituacaoEmpregoMISI"
        Public Shared CodSitEmp As String = "CodSitEmp"
        Public Shared SituacaoEmp As String = "SituacaoEmp"

    End Structure

#End Region
End Class
End Namespace
