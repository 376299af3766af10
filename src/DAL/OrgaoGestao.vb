' Wraps the D_OrgaoGestao table in an ActiveRecord class, alongside a typed list of those records.
' The table has an auto-incremented key, a text description of up to 255 characters and a nullable
' integer code. The collection's Filter trims an already loaded list in memory against its where
' conditions instead of querying again. The record obtains its schema through SetSQLProps and
' GetTableSchema, which register it with the named provider, and every property reads and writes
' through the column names in Columns. The shared Insert and Update helpers fill a fresh record
' and save it under the current user's name.
Imports SubSonic
Imports SubSonic.Utilities
Imports System
Imports System.Collections.Generic
Imports System.Xml.Serialization

Namespace DAL

    ''' <summary>
    ''' Strongly-typed collection for the OrgaoGestao class.
    ''' </summary>
    <Serializable()> _
    Public Class OrgaoGestaoCollection
        Inherits ActiveList(Of OrgaoGestao, OrgaoGestaoCollection)

        Public Sub New()
        End Sub


        ''' <summary>
        ''' Keeps only items that pass every where condition and returns the same list, changed in
        ''' place. For example, one Equals condition on Descricao against "A" with items "A", "B",
        ''' "A" removes the "B" item and leaves two; with no conditions nothing is removed.
        ''' </summary>
        Public Function Filter() As OrgaoGestaoCollection
            ' Walks from the last index down, so removing an item does not shift the items still
            ' to be visited.
            For i As Integer = Me.Count - 1 To 0 Step -1
                Dim item As OrgaoGestao = Me(i)
                For Each whereItem As Where In Me.wheres
                    Dim compare As Boolean = True
                    ' ColumnName is looked up as a property name on the record, ignoring case.
                    Dim pi = item.GetType().GetProperty(whereItem.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                    If (pi.CanRead) Then
                        Dim propValue = pi.GetValue(item, Nothing)
                        ' Only Equals can remove an item. Any other comparison leaves compare True,
                        ' and the item is kept.
                        Select Case whereItem.Comparison
                            Case SubSonic.Comparison.Equals
                                ' Object.Equals defers to the value's own Equals, so the types
                                ' must match as well: a boxed Integer 5 against a Long 5 gives
                                ' False and drops the item, while Nothing against Nothing gives
                                ' True.
                                compare = Object.Equals(propValue, whereItem.ParameterValue)
                        End Select
                    End If
                    If compare = False Then
                        Me.Remove(item)
                        ' One failed condition is enough to drop the item, so the remaining
                        ' conditions for it are skipped.
                        Exit For
                    End If
                Next
            Next
            Return Me
        End Function


    End Class

    ''' <summary>
    ''' This is an ActiveRecord class which wraps the D_OrgaoGestao table.
    ''' </summary>
    <Serializable()> _
    Public Class OrgaoGestao
        Inherits ActiveRecord(Of OrgaoGestao)


#Region ".ctors and Default Settings"

        ''' <summary>
        ''' Schema setup precedes SetDefaults and MarkNew, so the new record knows its columns
        ''' before defaults are applied and is saved as an insert.
        ''' </summary>
        Public Sub New()
            SetSQLProps()
            InitSetDefaults()
            MarkNew()
        End Sub

        ''' <summary>
        ''' False leaves the columns without defaults of either kind; True uses ForceDefaults
        ''' instead of SetDefaults.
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
        ''' Shared code reaches the schema here; a Nothing BaseSchema triggers the build, so
        ''' CreateQuery and the column accessors need no instance.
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

            ' If IsSchemaInitialized is already true, both the column build and the provider
            ' registration below are skipped.
            If Not IsSchemaInitialized Then
                'Schema declaration
                Dim schema As TableSchema.Table = New TableSchema.Table("D_OrgaoGestao", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
                schema.Columns = New TableSchema.TableColumnCollection()
                schema.SchemaName = "dbo"
                'columns

                Dim colvarPk_OrgaoGestao As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarPk_OrgaoGestao.ColumnName = "PK_OrgaoGestao"
                colvarPk_OrgaoGestao.DataType = DbType.Int32
                colvarPk_OrgaoGestao.MaxLength = 0
                colvarPk_OrgaoGestao.AutoIncrement = True
                colvarPk_OrgaoGestao.IsNullable = False
                colvarPk_OrgaoGestao.IsPrimaryKey = True
                colvarPk_OrgaoGestao.IsForeignKey = False
                colvarPk_OrgaoGestao.IsReadOnly = False

                ' Columns are added in the order 0, 1, 2 that the accessors at the end of the
                ' class rely on; inserting a column earlier here would shift those indexes.
                schema.Columns.Add(colvarPk_OrgaoGestao)

                Dim colvarDescricao As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarDescricao.ColumnName = "Descricao"
                ' Descricao is an ANSI string column limited to 255 characters; the Descricao
                ' property passes strings through as they are, with no length check of its own.
                colvarDescricao.DataType = DbType.AnsiString
                colvarDescricao.MaxLength = 255
                colvarDescricao.AutoIncrement = False
                colvarDescricao.IsNullable = True
                colvarDescricao.IsPrimaryKey = False
                colvarDescricao.IsForeignKey = False
                colvarDescricao.IsReadOnly = False

                schema.Columns.Add(colvarDescricao)

                Dim colvarCodigoDAPP As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colvarCodigoDAPP.ColumnName = "CodigoDAPP"
                colvarCodigoDAPP.DataType = DbType.Int32
                colvarCodigoDAPP.MaxLength = 0
                colvarCodigoDAPP.AutoIncrement = False
                colvarCodigoDAPP.IsNullable = True
                colvarCodigoDAPP.IsPrimaryKey = False
                colvarCodigoDAPP.IsForeignKey = False
                colvarCodigoDAPP.IsReadOnly = False

                schema.Columns.Add(colvarCodigoDAPP)

                BaseSchema = schema
                'add this schema to the provider
                'so we can query it later
                DataService.Providers("SubSonicProviderTelsaTra").AddSchema("D_OrgaoGestao", schema)
            End If
        End Sub

#End Region

#Region "Query Accessor"
        Public Shared Function CreateQuery() As Query
            Return New Query(Schema)
        End Function
#End Region

#Region "Props"

        <XmlAttribute("Pk_OrgaoGestao")> _
        Public Property Pk_OrgaoGestao() As Integer
            Get
                Return GetColumnValue(Of Integer)(Columns.Pk_OrgaoGestao)
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Pk_OrgaoGestao, value)
            End Set
        End Property

        <XmlAttribute("Descricao")> _
        Public Property Descricao() As String
            Get
                ' A NULL description comes back as Nothing; unlike the integer code there is no
                ' HasValue companion, because a String can hold Nothing itself.
                Return GetColumnValue(Of String)(Columns.Descricao)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.Descricao, value)
            End Set
        End Property

        <XmlAttribute("CodigoDAPP")> _
        Public Property CodigoDAPP() As Integer
            Get
                ' NULL is turned into 0 here, so CodigoDAPPHasValue is the only way to tell a NULL
                ' from a stored 0.
                Dim temp As Integer? = GetColumnValue(Of Integer?)(Columns.CodigoDAPP)
                If temp IsNot Nothing Then
                    Return temp
                Else
                    Return 0
                End If
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.CodigoDAPP, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property CodigoDAPPHasValue() As Boolean
            Get
                If GetColumnValue(Of Integer?)(Columns.CodigoDAPP) IsNot Nothing Then
                    Return True
                End If
                Return False
            End Get
            Set(ByVal value As Boolean)
                ' The current value is read so that True fills only a NULL (with 0); False writes
                ' NULL whatever the column held.
                Dim val As Integer? = GetColumnValue(Of Integer?)(Columns.CodigoDAPP)
                If Not value Then
                    SetColumnValue(Columns.CodigoDAPP, Nothing)
                ElseIf value And val Is Nothing Then
                    SetColumnValue(Columns.CodigoDAPP, 0)
                End If
            End Set
        End Property

#End Region


#Region "Inserts, Updates, and Deletes"
        ''' <summary>
        ''' Inserts a record, can be used with the Object Data Source
        ''' </summary>
        Public Shared Sub Insert(ByVal varDescricao As String, varCodigoDAPP As Integer)
            ' New() marks the record new, so Save inserts it; the key is left to the
            ' auto-increment, and CodigoDAPP is written as given, so 0 is stored as 0.
            Dim item As OrgaoGestao = New OrgaoGestao()

            item.Descricao = varDescricao

            item.CodigoDAPP = varCodigoDAPP

            ' HttpContext.Current is Nothing outside an ASP.NET request; there the thread
            ' principal's name is passed to Save instead.
            If System.Web.HttpContext.Current Is Nothing Then
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            Else
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            End If
        End Sub

        ''' <summary>
        ''' Updates a record, can be used with the Object Data Source
        ''' </summary>
        Public Shared Sub Update(ByVal varPk_OrgaoGestao As Integer, varDescricao As String, varCodigoDAPP As Integer)
            Dim item As OrgaoGestao = New OrgaoGestao()

            item.Pk_OrgaoGestao = varPk_OrgaoGestao

            item.Descricao = varDescricao

            item.CodigoDAPP = varCodigoDAPP

            ' The record is built rather than loaded, so IsNew = False is what makes Save update
            ' the row with key varPk_OrgaoGestao; Descricao and CodigoDAPP are both overwritten
            ' with the arguments.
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
            ''' A Visual Basic Structure needs at least one instance member, which x provides; the
            ''' Shared strings carry the column names.
            ''' </summary>
            Dim x As Integer
            Public Shared Pk_OrgaoGestao As String = "PK_OrgaoGestao"
            Public Shared Descricao As String = "Descricao"
            Public Shared CodigoDAPP As String = "CodigoDAPP"
        End Structure

#End Region

        Public Shared ReadOnly Property Pk_OrgaoGestaoColumn() As TableSchema.TableColumn
            Get
                ' Returns the column added first in GetTableSchema, by position rather than by
                ' name.
                Return Schema.Columns(0)
            End Get
        End Property
        Public Shared ReadOnly Property DescricaoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(1)
            End Get
        End Property
        Public Shared ReadOnly Property CodigoDAPPColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(2)
            End Get
        End Property


    End Class

End Namespace
