' Wraps the D_ParentescoMISI table in an ActiveRecord class, alongside a typed list of those
' records. The table has an auto-incremented ID, a nullable integer CodPar, a text Parentesco of
' up to 255 characters and a nullable integer IDWinga. The collection's Filter removes loaded
' items that fail its where conditions, checking each item through reflection on its public
' properties. Each record builds or reuses the shared schema before applying defaults or loading,
' maps its properties to columns by the names in Columns, and is written by Insert or Update under
' the current user's name.
Imports SubSonic
Imports SubSonic.Utilities
Imports System
Imports System.Collections.Generic
Imports System.Xml.Serialization

Namespace DAL

    ''' <summary>
    ''' Strongly-typed collection for the ParentescoMISI class.
    ''' </summary>
    <Serializable()> _
    Public Class ParentescoMISICollection
        Inherits ActiveList(Of ParentescoMISI, ParentescoMISICollection)

        Public Sub New()
        End Sub


        ''' <summary>
        ''' Narrows the loaded list in place and returns it. For example, with one Equals condition
        ''' on CodPar against 3 and items with CodPar 3, 5 and 3, the item with 5 is removed and the
        ''' two with 3 remain.
        ''' </summary>
        Public Function Filter() As ParentescoMISICollection
            ' Iterating from Count - 1 down to 0 lets Remove run inside the loop without skipping
            ' the item that would slide into a visited index.
            For i As Integer = Me.Count - 1 To 0 Step -1
                Dim item As ParentescoMISI = Me(i)
                For Each whereItem As Where In Me.wheres
                    Dim compare As Boolean = True
                    ' IgnoreCase lets a condition on column "ID" find the Id property and
                    ' "idwinga" find IDWinga. The name is matched against public instance
                    ' properties, not schema columns, so a name such as CodParHasValue would also
                    ' match.
                    Dim pi = item.GetType().GetProperty(whereItem.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                    If (pi.CanRead) Then
                        ' propValue comes from the typed getter, so a NULL CodPar arrives as 0: a
                        ' condition value of 0 keeps that item, while a condition value of Nothing
                        ' removes it.
                        Dim propValue = pi.GetValue(item, Nothing)
                        ' Comparisons other than Equals leave compare True, so they keep the item.
                        Select Case whereItem.Comparison
                            Case SubSonic.Comparison.Equals
                                ' For Parentesco the comparison is String.Equals, which is ordinal
                                ' and case-sensitive, so "Abc" against "abc" is False and the item
                                ' is removed.
                                compare = Object.Equals(propValue, whereItem.ParameterValue)
                        End Select
                    End If
                    If compare = False Then
                        Me.Remove(item)
                        Exit For
                    End If
                Next
            Next
            ' The same instance is returned, so a call can be chained on the list it was invoked
            ' on.
            Return Me
        End Function


    End Class

    ''' <summary>
    ''' This is an ActiveRecord class which wraps the D_ParentescoMISI table.
    ''' </summary>
    <Serializable()> _
    Public Class ParentescoMISI
        Inherits ActiveRecord(Of ParentescoMISI)


#Region ".ctors and Default Settings"

        ''' <summary>
        ''' SetSQLProps runs before SetDefaults so the defaults have columns to apply to; MarkNew
        ''' makes a later Save insert a row.
        ''' </summary>
        Public Sub New()
            SetSQLProps()
            InitSetDefaults()
            MarkNew()
        End Sub

        ''' <summary>
        ''' Only True applies any defaults, and then ForceDefaults is used instead of SetDefaults.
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

        Protected Shared Sub SetSQLProps()
            GetTableSchema()
        End Sub
        ''' <summary>
        ''' A Nothing BaseSchema triggers the build, so shared members can use Schema before any
        ''' record is constructed.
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

            ' When IsSchemaInitialized is true, the existing schema is left as it is and not
            ' registered again.
            If Not IsSchemaInitialized Then
                'Schema declaration
                Dim schema As TableSchema.Table = New TableSchema.Table("D_ParentescoMISI", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
                schema.Columns = New TableSchema.TableColumnCollection()
                schema.SchemaName = "dbo"
                'columns

                Dim colvarId As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                ' The table column is "ID" while the property is Id; GetColumnValue and
                ' SetColumnValue use the string in Columns.Id, so that string must keep matching
                ' this name.
                colvarId.ColumnName = "ID"
                colvarId.DataType = DbType.Int32
                colvarId.MaxLength = 0
                colvarId.AutoIncrement = True
                colvarId.IsNullable = False
                colvarId.IsPrimaryKey = True
                colvarId.IsForeignKey = False
                colvarId.IsReadOnly = False

                ' Add order gives ID index 0, CodPar 1, Parentesco 2 and IDWinga 3; IdColumn
                ' through IDWingaColumn read these fixed positions.
                schema.Columns.Add(colvarId)

                Dim colvarCodPar As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarCodPar.ColumnName = "CodPar"
                colvarCodPar.DataType = DbType.Int32
                colvarCodPar.MaxLength = 0
                colvarCodPar.AutoIncrement = False
                colvarCodPar.IsNullable = True
                colvarCodPar.IsPrimaryKey = False
                colvarCodPar.IsForeignKey = False
                colvarCodPar.IsReadOnly = False

                schema.Columns.Add(colvarCodPar)

                Dim colvarParentesco As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarParentesco.ColumnName = "Parentesco"
                ' Parentesco is an ANSI string column capped at 255 characters; its property
                ' passes values through without checking length.
                colvarParentesco.DataType = DbType.AnsiString
                colvarParentesco.MaxLength = 255
                colvarParentesco.AutoIncrement = False
                colvarParentesco.IsNullable = True
                colvarParentesco.IsPrimaryKey = False
                colvarParentesco.IsForeignKey = False
                colvarParentesco.IsReadOnly = False

                schema.Columns.Add(colvarParentesco)

                Dim colvarIDWinga As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarIDWinga.ColumnName = "IDWinga"
                colvarIDWinga.DataType = DbType.Int32
                colvarIDWinga.MaxLength = 0
                colvarIDWinga.AutoIncrement = False
                colvarIDWinga.IsNullable = True
                colvarIDWinga.IsPrimaryKey = False
                colvarIDWinga.IsForeignKey = False
                colvarIDWinga.IsReadOnly = False

                schema.Columns.Add(colvarIDWinga)

                BaseSchema = schema
                'add this schema to the provider
                'so we can query it later
                DataService.Providers("SubSonicProviderTelsaTra").AddSchema("D_ParentescoMISI", schema)
            End If
        End Sub

#End Region

#Region "Query Accessor"
        Public Shared Function CreateQuery() As Query
            Return New Query(Schema)
        End Function
#End Region

#Region "Props"

        <XmlAttribute("Id")> _
        Public Property Id() As Integer
            Get
                ' Read as a plain Integer with no NULL handling, since the column is declared
                ' non-nullable; on a record that has not been saved yet the value comes from
                ' whatever the defaults set.
                Return GetColumnValue(Of Integer)(Columns.Id)
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Id, value)
            End Set
        End Property

        <XmlAttribute("CodPar")> _
        Public Property CodPar() As Integer
            Get
                ' A NULL CodPar is returned as 0; CodParHasValue separates that case from a stored
                ' 0.
                Dim temp As Integer? = GetColumnValue(Of Integer?)(Columns.CodPar)
                If temp IsNot Nothing Then
                    Return temp
                Else
                    Return 0
                End If
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.CodPar, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property CodParHasValue() As Boolean
            Get
                If GetColumnValue(Of Integer?)(Columns.CodPar) IsNot Nothing Then
                    Return True
                End If
                Return False
            End Get
            Set(ByVal value As Boolean)
                ' Setting True on a NULL column stores 0, setting True on an existing value such
                ' as 4 changes nothing, and setting False stores NULL.
                Dim val As Integer? = GetColumnValue(Of Integer?)(Columns.CodPar)
                If Not value Then
                    SetColumnValue(Columns.CodPar, Nothing)
                ElseIf value And val Is Nothing Then
                    SetColumnValue(Columns.CodPar, 0)
                End If
            End Set
        End Property

        <XmlAttribute("Parentesco")> _
        Public Property Parentesco() As String
            Get
                Return GetColumnValue(Of String)(Columns.Parentesco)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.Parentesco, value)
            End Set
        End Property

        <XmlAttribute("IDWinga")> _
        Public Property IDWinga() As Integer
            Get
                ' Same NULL-to-0 rule as CodPar: a NULL IDWinga reads as 0 and shows up as 0 in
                ' XML output, because IDWingaHasValue is excluded by XmlIgnore.
                Dim temp As Integer? = GetColumnValue(Of Integer?)(Columns.IDWinga)
                If temp IsNot Nothing Then
                    Return temp
                Else
                    Return 0
                End If
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.IDWinga, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property IDWingaHasValue() As Boolean
            Get
                If GetColumnValue(Of Integer?)(Columns.IDWinga) IsNot Nothing Then
                    Return True
                End If
                Return False
            End Get
            Set(ByVal value As Boolean)
                ' The existing value is read so that True fills only a NULL (with 0); False clears
                ' the column to NULL.
                Dim val As Integer? = GetColumnValue(Of Integer?)(Columns.IDWinga)
                If Not value Then
                    SetColumnValue(Columns.IDWinga, Nothing)
                ElseIf value And val Is Nothing Then
                    SetColumnValue(Columns.IDWinga, 0)
                End If
            End Set
        End Property

#End Region


#Region "Inserts, Updates, and Deletes"
        ''' <summary>
        ''' Inserts a record, can be used with the Object Data Source
        ''' </summary>
        Public Shared Sub Insert(ByVal varCodPar As Integer, varParentesco As String, varIDWinga As Integer)
            ' The parameterless constructor marks the record new, so Save inserts it, and Id is
            ' left for the auto-increment to assign. Both integer arguments go through Integer
            ' setters, so 0 is saved as 0, not NULL.
            Dim item As ParentescoMISI = New ParentescoMISI()

            item.CodPar = varCodPar

            item.Parentesco = varParentesco

            item.IDWinga = varIDWinga

            ' The name passed to Save comes from the web request's user inside ASP.NET, or from
            ' the thread's principal when there is no HttpContext.
            If System.Web.HttpContext.Current Is Nothing Then
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            Else
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            End If
        End Sub

        ''' <summary>
        ''' Updates a record, can be used with the Object Data Source
        ''' </summary>
        Public Shared Sub Update(ByVal varId As Integer, varCodPar As Integer, varParentesco As String, varIDWinga As Integer)
            ' A fresh record is filled rather than an existing row being loaded, so all three data
            ' columns are overwritten with the arguments, including a Nothing Parentesco.
            Dim item As ParentescoMISI = New ParentescoMISI()

            item.Id = varId

            item.CodPar = varCodPar

            item.Parentesco = varParentesco

            item.IDWinga = varIDWinga

            ' Clearing IsNew makes Save update the row whose ID equals varId instead of inserting
            ' a new one.
            item.IsNew = False

            If System.Web.HttpContext.Current Is Nothing Then
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            Else
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            End If
        End Sub

#End Region

#Region "Columns Struct"
        Public Structure Columns
            ''' <summary>
            ''' x exists because a Visual Basic Structure must have at least one instance member;
            ''' the column names are Shared and need no instance.
            ''' </summary>
            Dim x As Integer
            Public Shared Id As String = "ID"
            Public Shared CodPar As String = "CodPar"
            Public Shared Parentesco As String = "Parentesco"
            Public Shared IDWinga As String = "IDWinga"
        End Structure

#End Region

        Public Shared ReadOnly Property IdColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(0)
            End Get
        End Property
        Public Shared ReadOnly Property CodParColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(1)
            End Get
        End Property
        Public Shared ReadOnly Property ParentescoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(2)
            End Get
        End Property
        Public Shared ReadOnly Property IDWingaColumn() As TableSchema.TableColumn
            Get
                ' Index 3 is IDWinga only as long as it stays the fourth column added in
                ' GetTableSchema.
                Return Schema.Columns(3)
            End Get
        End Property


    End Class

End Namespace
