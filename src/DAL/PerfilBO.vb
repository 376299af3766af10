' Holds two types for the RM_Perfil table of the "SubSonicProviderTelsaTra" provider. Perfil is an
' ActiveRecord with a two-column schema, built on first use, plus typed properties and shared
' Insert and Update helpers. PerfilCollection is a list of Perfil that narrows itself in memory:
' Filter keeps only the items whose properties equal every Equals condition in the collection's
' wheres list. Those conditions name columns, and the names are matched against Perfil's public
' property names.
Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports SubSonic
Imports SubSonic.Utilities

Namespace DAL
''' <summary>
''' Strongly-typed collection for the Perfil class.
''' </summary>
<Serializable()> _
Public Class PerfilCollection
    Inherits ActiveList(Of Perfil, PerfilCollection)

    Public Sub New()
    End Sub

#Region "GetItem Overloads"


    ''' <summary>
    ''' Filters in place and returns this same collection, not a copy. Conditions with any
    ''' comparison other than Equals never remove an item, and an empty wheres list keeps every
    ''' item.
    ''' </summary>
    Public Function Filter() As PerfilCollection


        ' Walking from the last index down keeps the indexes still to be visited valid after a
        ' removal. With three items, removing index 2 leaves indexes 1 and 0 in place.
        For i As Integer = Me.Count - 1 To 0 Step -1
            Dim item As Perfil = Me(i)
            For Each where As Where In wheres
                Dim remove As Boolean = False
                ' The property is found by reflection from the where's column name, so that name
                ' must match a public property of Perfil. The lookup ignores case.
                Dim prop = item.[GetType]().GetProperty(where.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                If prop.CanRead Then
                    Dim val = prop.GetValue(item, Nothing)
                    Select Case where.Comparison
                        Case Comparison.Equals
                            ' Object.Equals compares boxed values by type as well as by value. A
                            ' condition value of Long 5 therefore does not match an Integer
                            ' property holding 5, and the item is dropped.
                            If (Object.Equals(val, where.ParameterValue)) = False Then
                                remove = True
                            End If
                    End Select
                End If
                If remove Then
                    Me.Remove(item)
                    ' One failed condition is enough to drop an item, so the remaining conditions
                    ' are not checked for it.
                    Exit For
                End If
            Next
        Next
        Return Me
    End Function

#End Region

End Class


''' <summary>
''' This is an ActiveRecord class which wraps the RM_Perfil table.
''' </summary>
<Serializable()> _
Public Class Perfil
    Inherits ActiveRecord(Of Perfil)
#Region ".ctors and Default Settings"

    ''' <summary>
    ''' Creates an unsaved record with SetDefaults applied and marks it new, so Save inserts.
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

    ''' <summary>
    ''' Loads the row whose PK_Perfil equals keyID; the record is not marked new.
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

    Protected Shared Sub SetSQLProps()
        GetTableSchema()
    End Sub

#End Region


    Public Shared ReadOnly Property Schema() As TableSchema.Table
        Get
            ' Builds the definition lazily, so the shared members work before any Perfil has been
            ' constructed.
            If BaseSchema Is Nothing Then
                SetSQLProps()
            End If
            Return BaseSchema
        End Get
    End Property

    Private Shared Sub GetTableSchema()
        ' Runs once; the finished schema is kept in BaseSchema and registered with the provider
        ' under "RM_Perfil".
        If Not IsSchemaInitialized Then
            'Schema declaration
            Dim schema As New TableSchema.Table("RM_Perfil", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
            schema.Columns = New TableSchema.TableColumnCollection()
            schema.SchemaName = "dbo"
            'columns

            Dim colvarPk_Perfil As New TableSchema.TableColumn(schema)
            colvarPk_Perfil.ColumnName = "PK_Perfil"
            colvarPk_Perfil.DataType = DbType.Int32
            colvarPk_Perfil.MaxLength = 0
            ' The key is marked AutoIncrement, which is why Insert takes only the designation.
            colvarPk_Perfil.AutoIncrement = True
            colvarPk_Perfil.IsNullable = False
            colvarPk_Perfil.IsPrimaryKey = True
            colvarPk_Perfil.IsForeignKey = False
            colvarPk_Perfil.IsReadOnly = False
            schema.Columns.Add(colvarPk_Perfil)

            Dim colvarDesignacao As New TableSchema.TableColumn(schema)
            colvarDesignacao.ColumnName = "Designacao"
            colvarDesignacao.DataType = DbType.AnsiString
            colvarDesignacao.MaxLength = 100
            colvarDesignacao.AutoIncrement = False
            colvarDesignacao.IsNullable = True
            colvarDesignacao.IsPrimaryKey = False
            colvarDesignacao.IsForeignKey = False
            colvarDesignacao.IsReadOnly = False
            schema.Columns.Add(colvarDesignacao)

            ' The typed column properties below read columns by position, so index 0 is PK_Perfil
            ' and index 1 is Designacao only while the Add calls stay in this order.
            BaseSchema = schema
            'add this schema to the provider
            'so we can query it later
            DataService.Providers("SubSonicProviderTelsaTra").AddSchema("RM_Perfil", schema)
        End If
    End Sub

    Public Shared Function CreateQuery() As Query
        Return New Query(Schema)
    End Function

#Region "Props"

    <XmlAttribute("Pk_Perfil")> _
    Public Property Pk_Perfil() As Integer
        Get
            Return GetColumnValue(Of Integer)(Perfil.Columns.Pk_Perfil)
        End Get
        Set(ByVal value As Integer)
            SetColumnValue(Perfil.Columns.Pk_Perfil, value)
        End Set
    End Property

    <XmlAttribute("Designacao")> _
    Public Property Designacao() As String
        Get
            Return GetColumnValue(Of String)(Perfil.Columns.Designacao)
        End Get
        Set(ByVal value As String)
            SetColumnValue(Perfil.Columns.Designacao, value)
        End Set
    End Property

#End Region

#Region "Columns Struct"
    Public Structure Columns
        ''' <summary>
        ''' A Visual Basic structure needs at least one instance field, and x is that field; the
        ''' column names are the Shared members.
        ''' </summary>
        Public x As Integer
        ''' <summary>
        ''' "PK_Perfil" differs in case from the Pk_Perfil property, but Filter's lookup ignores
        ''' case, so a condition on this column still finds the property.
        ''' </summary>
        Public Shared Pk_Perfil As String = "PK_Perfil"
        Public Shared Designacao As String = "Designacao"
    End Structure
#End Region

#Region "Inserts and Updates"

  
    ''' <summary>
    ''' Inserts one row with the given Designacao, saved under the web user's name or, outside a
    ''' request, under the thread principal's name.
    ''' </summary>
    Public Shared Sub Insert(ByVal varDesignacao As String)
        Dim item As New Perfil()

        item.Designacao = varDesignacao

        If System.Web.HttpContext.Current IsNot Nothing Then
            item.Save(System.Web.HttpContext.Current.User.Identity.Name)
        Else
            item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
        End If
    End Sub
    
    Public Shared Sub Update(ByVal varPk_Perfil As Integer, ByVal varDesignacao As String)
        Dim item As New Perfil()

        item.Pk_Perfil = varPk_Perfil

        item.Designacao = varDesignacao

        ' Clearing IsNew makes Save update the row with varPk_Perfil rather than insert a new one;
        ' Designacao is written from the argument.
        item.IsNew = False

        If System.Web.HttpContext.Current IsNot Nothing Then
            item.Save(System.Web.HttpContext.Current.User.Identity.Name)
        Else
            item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
        End If
    End Sub

    
#End Region

#Region "Typed Columns"

    Public Shared ReadOnly Property Pk_PerfilColumn() As TableSchema.TableColumn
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

End Class
End Namespace
