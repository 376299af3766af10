' Holds the SubSonic mapping for the dbo.D_ClasseProfissaoMISI table: a record class and a list
' class for it. The record builds its table schema once per type, registers it with the provider
' and exposes an identity key plus three nullable text columns. It reads and writes them through
' the names in the Columns structure. The list class removes loaded records that fail any Equals
' clause among its where conditions. Static Insert and Update build a record from plain strings
' and save it under the current user's name.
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
''' Strongly-typed collection for the ClasseProfissaoMISI class.
''' </summary>
<Serializable()> _
Public Class ClasseProfissaoMISICollection
    Inherits ActiveList(Of ClasseProfissaoMISI, ClasseProfissaoMISICollection)
    Public Function Filter() As ClasseProfissaoMISICollection
        ' Backward iteration keeps indexes valid while items are removed.
        For i As Integer = Me.Count - 1 To 0 Step -1
            Dim item As ClasseProfissaoMISI = Me(i)
            For Each where As SubSonic.Where In Me.wheres
                Dim shouldRemove As Boolean = False
                ' ColumnName must name a property of ClasseProfissaoMISI, since the lookup
                ' is by reflection; case is ignored.
                Dim p As System.Reflection.PropertyInfo = item.[GetType]().GetProperty(where.ColumnName, System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.IgnoreCase)

                ' Matching uses the property's value, so a clause on "CodClasseProf" compares the
                ' string read through the CodClasseProf getter.
                If p.CanRead Then
                    Dim propertyValue As Object = p.GetValue(item, Nothing)
                    ' Only Equals filters. Strings compare by exact characters, so a clause value
                    ' "a1" removes an item whose code is "A1".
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
                    ' Exits after removal so the same item is not removed again by a later clause.
                    Exit For
                End If
            Next
        Next
        ' Returns this same list, now reduced in place.
        Return Me
    End Function

End Class
''' <summary>
''' This is an ActiveRecord class which wraps the D_ClasseProfissaoMISI table.
''' </summary>
<Serializable()> _
Public Class ClasseProfissaoMISI
    Inherits ActiveRecord(Of ClasseProfissaoMISI)
#Region ".ctors and Default Settings"

    ''' <summary>
    ''' Schema, defaults, then MarkNew, so the first Save inserts a row.
    ''' </summary>
    Public Sub New()
        SetSQLProps()
        InitSetDefaults()
        MarkNew()
    End Sub


    ''' <summary>
    ''' Skips SetDefaults. ForceDefaults runs only when useDatabaseDefaults is True, and the record
    ''' is marked new in both cases.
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
    ''' Loads by PK_ClasseProfissaoMISI, the one primary key column declared in GetTableSchema.
    ''' </summary>
    Public Sub New(ByVal keyID As Object)
        SetSQLProps()
        InitSetDefaults()
        LoadByKey(keyID)
    End Sub

    ''' <summary>
    ''' Loads the row where the named database column, for example "CodClasseProf", equals
    ''' columnValue.
    ''' </summary>
    Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
        SetSQLProps()
        InitSetDefaults()
        LoadByParam(columnName, columnValue)
    End Sub

    ''' <summary>
    ''' Safe to call repeatedly, because the schema build runs only when IsSchemaInitialized is
    ''' False.
    ''' </summary>
    Protected Shared Sub SetSQLProps()
        GetTableSchema()
    End Sub

#End Region

#Region "Schema and Query Accessor"
    ''' <summary>
    ''' Builds the schema on demand so static members work before any instance exists.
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
        ' Builds and registers the schema only on the first call for this type.
        If Not IsSchemaInitialized Then
            'Schema declaration
            Dim schema As TableSchema.Table = New TableSchema.Table("D_ClasseProfissaoMISI", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
            schema.Columns = New TableSchema.TableColumnCollection()
            schema.SchemaName = "dbo"
            'columns

            Dim colvarPk_ClasseProfissaoMISI As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarPk_ClasseProfissaoMISI.ColumnName = "PK_ClasseProfissaoMISI"
            colvarPk_ClasseProfissaoMISI.DataType = DbType.Int32
            colvarPk_ClasseProfissaoMISI.MaxLength = 0
            ' Identity key filled in by the database, which is why Insert takes only the three
            ' text values.
            colvarPk_ClasseProfissaoMISI.AutoIncrement = True
            colvarPk_ClasseProfissaoMISI.IsNullable = False
            colvarPk_ClasseProfissaoMISI.IsPrimaryKey = True
            colvarPk_ClasseProfissaoMISI.IsForeignKey = False
            colvarPk_ClasseProfissaoMISI.IsReadOnly = False
            ' Add order sets the indexes: key 0, CodClasseProf 1, Classe_Profissao 2, IDWinga 3.
            ' The Column accessors read these indexes.
            schema.Columns.Add(colvarPk_ClasseProfissaoMISI)

            Dim colvarCodClasseProf As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarCodClasseProf.ColumnName = "CodClasseProf"
            colvarCodClasseProf.DataType = DbType.AnsiString
            ' Up to 50 non-Unicode characters. Classe_Profissao below allows 255, and IDWinga
            ' allows 50.
            colvarCodClasseProf.MaxLength = 50
            colvarCodClasseProf.AutoIncrement = False
            colvarCodClasseProf.IsNullable = True
            colvarCodClasseProf.IsPrimaryKey = False
            colvarCodClasseProf.IsForeignKey = False
            colvarCodClasseProf.IsReadOnly = False
            schema.Columns.Add(colvarCodClasseProf)

            Dim colvarClasse_Profissao As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarClasse_Profissao.ColumnName = "Classe_Profissao"
            colvarClasse_Profissao.DataType = DbType.AnsiString
            colvarClasse_Profissao.MaxLength = 255
            colvarClasse_Profissao.AutoIncrement = False
            colvarClasse_Profissao.IsNullable = True
            colvarClasse_Profissao.IsPrimaryKey = False
            colvarClasse_Profissao.IsForeignKey = False
            colvarClasse_Profissao.IsReadOnly = False
            schema.Columns.Add(colvarClasse_Profissao)

            Dim colvarIDWinga As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarIDWinga.ColumnName = "IDWinga"
            colvarIDWinga.DataType = DbType.AnsiString
            colvarIDWinga.MaxLength = 50
            colvarIDWinga.AutoIncrement = False
            colvarIDWinga.IsNullable = True
            colvarIDWinga.IsPrimaryKey = False
            colvarIDWinga.IsForeignKey = False
            colvarIDWinga.IsReadOnly = False
            schema.Columns.Add(colvarIDWinga)

            ' BaseSchema is assigned before the schema is registered under
            ' "D_ClasseProfissaoMISI", so Schema and provider queries share one object.
            BaseSchema = schema
            'add this schema to the provider
            'so we can query it later
            DataService.Providers("SubSonicProviderTelsaTra").AddSchema("D_ClasseProfissaoMISI", schema)
        End If
    End Sub

    ''' <summary>
    ''' Returns a fresh Query over this table each time.
    ''' </summary>
    Public Shared Function CreateQuery() As Query
        Return New Query(Schema)
    End Function

#End Region

#Region "Props"

    <XmlAttribute("Pk_ClasseProfissaoMISI")> _
    Public Property Pk_ClasseProfissaoMISI() As Integer
        Get
            ' The key column is declared not nullable, so it is read as a plain Integer without
            ' the Nullable handling used elsewhere.
            Return GetColumnValue(Of Integer)(Columns.Pk_ClasseProfissaoMISI)
        End Get
        Set(ByVal value As Integer)
            SetColumnValue(Columns.Pk_ClasseProfissaoMISI, value)
        End Set
    End Property

    <XmlAttribute("CodClasseProf")> _
    Public Property CodClasseProf() As String
        Get
            ' Returns Nothing when the column is NULL. There is no HasValue flag for the text
            ' columns.
            Return GetColumnValue(Of String)(Columns.CodClasseProf)
        End Get
        Set(ByVal value As String)
            SetColumnValue(Columns.CodClasseProf, value)
        End Set
    End Property

    <XmlAttribute("Classe_Profissao")> _
    Public Property Classe_Profissao() As String
        Get
            ' Values longer than 255 characters exceed the declared column length.
            Return GetColumnValue(Of String)(Columns.Classe_Profissao)
        End Get
        Set(ByVal value As String)
            SetColumnValue(Columns.Classe_Profissao, value)
        End Set
    End Property

    <XmlAttribute("IDWinga")> _
    Public Property IDWinga() As String
        Get
            Return GetColumnValue(Of String)(Columns.IDWinga)
        End Get
        Set(ByVal value As String)
            SetColumnValue(Columns.IDWinga, value)
        End Set
    End Property


#End Region

    'no foreign key tables defined (0)



    '!!! no Many to Many tables defined (0)


#Region "ObjectDataSource support"

    ''' <summary>
    ''' Inserts a record, can be used with the Object Data Source
    ''' </summary>
    Public Shared Sub Insert(ByVal varCodClasseProf As String, ByVal varClasse_Profissao As String, ByVal varIDWinga As String)
        ' New record with defaults. The key is left to the database identity.
        Dim item As New ClasseProfissaoMISI()

        item.CodClasseProf = varCodClasseProf

        item.Classe_Profissao = varClasse_Profissao

        item.IDWinga = varIDWinga


        ' Uses the ASP.NET request's user name when a request context exists, and otherwise the
        ' thread principal's name.
        If System.Web.HttpContext.Current IsNot Nothing Then
            item.Save(System.Web.HttpContext.Current.User.Identity.Name)
        Else
            item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
        End If
    End Sub

    ''' <summary>
    ''' Updates a record, can be used with the Object Data Source
    ''' </summary>
    Public Shared Sub Update(ByVal varPk_ClasseProfissaoMISI As Integer, ByVal varCodClasseProf As String, ByVal varClasse_Profissao As String, ByVal varIDWinga As String)
        ' Builds a detached record, so all three text columns are written from the arguments.
        ' Passing Nothing for one of them stores Nothing for that column.
        Dim item As New ClasseProfissaoMISI()

        item.Pk_ClasseProfissaoMISI = varPk_ClasseProfissaoMISI

        item.CodClasseProf = varCodClasseProf

        item.Classe_Profissao = varClasse_Profissao

        item.IDWinga = varIDWinga

        ' With IsNew False, Save updates the row whose key is varPk_ClasseProfissaoMISI.
        item.IsNew = False

        If System.Web.HttpContext.Current IsNot Nothing Then
            item.Save(System.Web.HttpContext.Current.User.Identity.Name)
        Else
            item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
        End If
    End Sub

#End Region

#Region "Columns Struct"
    Public Shared ReadOnly Property Pk_ClasseProfissaoMISIColumn() As TableSchema.TableColumn
        Get
            ' Index 0 is the key only because it is added first in GetTableSchema.
            Return Schema.Columns(0)
        End Get
    End Property

    Public Shared ReadOnly Property CodClasseProfColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(1)
        End Get
    End Property

    Public Shared ReadOnly Property Classe_ProfissaoColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(2)
        End Get
    End Property

    Public Shared ReadOnly Property IDWingaColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(3)
        End Get
    End Property


    ''' <summary>
    ''' Database column names used for column access and queries. The key name starts with "PK_",
    ''' unlike its property.
    ''' </summary>
    Public Structure Columns
        Public x As Integer
        Public Shared Pk_ClasseProfissaoMISI As String = "PK_ClasseProfissaoMISI"
        Public Shared CodClasseProf As String = "CodClasseProf"
        Public Shared Classe_Profissao As String = "Classe_Profissao"
        Public Shared IDWinga As String = "IDWinga"
    End Structure

#End Region

End Class
End Namespace
