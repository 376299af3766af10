' Maps the dbo.D_ProfissoesExemplosMISI table to a SubSonic ActiveRecord class: an auto-increment
' integer key plus four nullable string columns. A list type for the records comes with it, and
' its Filter trims items already in memory. GetTableSchema builds the schema once, keeps it in
' BaseSchema and registers it with the SubSonicProviderTelsaTra provider. Each constructor calls
' SetSQLProps first, so the schema exists before defaults or a load. Properties work through the
' names in Columns, the static Insert and Update save a filled new instance under the current
' identity name, and the typed column accessors index the schema by the order columns were added.
Imports SubSonic
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace DAL

''' <summary>
''' Strongly-typed collection for the ProfissoesExemplosMISI class.
''' </summary>
<Serializable()> _
Public Class ProfissoesExemplosMISICollection
    Inherits ActiveList(Of ProfissoesExemplosMISI, ProfissoesExemplosMISICollection)
    Public Sub New()
    End Sub
  
    ''' <summary>
    ''' Removes, in place, every item that fails any Equals condition in wheres, and returns this
    ''' same list rather than a copy.
    ''' </summary>
    Public Function Filter() As ProfissoesExemplosMISICollection
        ' Walks from the last index down, so removing an item never shifts the ones still to be
        ' visited: with 5 items and index 3 removed, indexes 2, 1 and 0 are unchanged.
        For i As Integer = Me.Count - 1 To 0 Step -1
            Dim item As ProfissoesExemplosMISI = Me(i)
            
            For Each w As Where In wheres
                Dim remove As Boolean = False
                ' The lookup ignores case, so a condition on column ID_Prof_5 finds the Id_Prof_5
                ' property.
                Dim [property] As Reflection.PropertyInfo = item.GetType().GetProperty(w.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                If [property].CanRead Then
                    Dim value As Object = [property].GetValue(item, Nothing)
                    ' Only Comparison.Equals is handled; a condition with any other comparison
                    ' never removes an item.
                    Select Case w.Comparison
                        Case SubSonic.Comparison.Equals
                            ' Object.Equals counts two Nothing values as equal, so a NULL property
                            ' matches a Nothing parameter and the item stays.
                            If Not Object.Equals(value, w.ParameterValue) Then
                                remove = True
                            End If
                    End Select
                End If
                If remove Then
                    Me.Remove(item)
                    ' One failed condition is enough; leaving the inner loop stops further checks
                    ' on an item already removed.
                    Exit For
                End If
            Next
        Next
        Return Me
    End Function
    
End Class

''' <summary>
''' This is an ActiveRecord class which wraps the D_ProfissoesExemplosMISI table.
''' </summary>
<Serializable()> _
Public Class ProfissoesExemplosMISI
    Inherits ActiveRecord(Of ProfissoesExemplosMISI)
    
    #Region " Constructors "

        ''' <summary>
        ''' Schema first, then SetDefaults, then MarkNew, so a later Save inserts this as a new row.
        ''' </summary>
        Public Sub New()
        
            SetSQLProps()
            InitSetDefaults()
            MarkNew()
        
        End Sub


        ''' <summary>
        ''' InitSetDefaults is never called here: True applies ForceDefaults, and False leaves the
        ''' record without defaults before MarkNew.
        ''' </summary>
        Public Sub New(useDatabaseDefaults as Boolean)
        
            SetSQLProps()
            if useDatabaseDefaults = True then
                ForceDefaults()
            End if
            MarkNew()
            
        End Sub
        
        
        ''' <summary>
        ''' Set Defaults is invoked on construction or Load
        ''' Place calls here that are needed to initialize the class when constructed.
        ''' </summary>
        Private Sub InitSetDefaults()
            SetDefaults()
        End Sub


        ''' <summary>
        ''' SetDefaults runs before LoadByKey, so the row with primary key keyID is loaded over the
        ''' defaulted values.
        ''' </summary>
        Public Sub New(keyID As Object)
        
            SetSQLProps()
            InitSetDefaults()
            LoadByKey(keyID)

        End Sub

        ''' <summary>
        ''' columnName is a database column name, such as the strings in Columns; for example
        ''' Columns.Id_Prof_4 gives ID_Prof_4.
        ''' </summary>
        Public Sub New(columnName As String, columnValue As Object)
        
            SetSQLProps()
            InitSetDefaults()
            LoadByParam(columnName,columnValue)

        End Sub


    #End Region

    #Region "Default Settings"
    
        ''' <summary>
        ''' Called by every constructor and by the Schema getter; it only delegates to
        ''' GetTableSchema.
        ''' </summary>
        Protected Shared Sub SetSQLProps()
            GetTableSchema()
        End Sub

    #End Region

    
    #Region "Schema and Query Accessor"
    
        Public Shared ReadOnly Property Schema() As TableSchema.Table
            Get
                ' Builds the schema on first static use, so CreateQuery and the typed column
                ' accessors work before any instance exists.
                If BaseSchema Is Nothing Then
                    SetSQLProps()
                End If
                Return BaseSchema
            End Get
        End Property
        
        Private Shared Sub GetTableSchema()
            
            ' The build and provider registration happen once; later constructor calls skip this
            ' block.
            If Not IsSchemaInitialized Then
            'Schema declaration
            Dim schemaTable As TableSchema.Table = New TableSchema.Table("D_ProfissoesExemplosMISI",TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
            ' The column collection starts empty, and the Add order below fixes each column's
            ' index.
            schemaTable.Columns = New TableSchema.TableColumnCollection()
            schemaTable.SchemaName = "dbo"
            'columns
            
                Dim colvarPkProfissoesExemplosMISI As New TableSchema.TableColumn(schemaTable)
                colvarPkProfissoesExemplosMISI.ColumnName = "PK_ProfissoesExemplosMISI"
                colvarPkProfissoesExemplosMISI.DataType = DbType.Int32
                colvarPkProfissoesExemplosMISI.MaxLength = 0
                ' The database assigns this key on insert; Insert leaves it unset and Update
                ' supplies it.
                colvarPkProfissoesExemplosMISI.AutoIncrement = true
                colvarPkProfissoesExemplosMISI.IsNullable = false
                colvarPkProfissoesExemplosMISI.IsPrimaryKey = true
                colvarPkProfissoesExemplosMISI.IsForeignKey = false
                colvarPkProfissoesExemplosMISI.IsReadOnly = false
                        
                schemaTable.Columns.Add(colvarPkProfissoesExemplosMISI)
                
                Dim colvarId_Prof_5 As New TableSchema.TableColumn(schemaTable)
                ' Upper-case ID here, while the property is Id_Prof_5; Columns.Id_Prof_5 holds
                ' this exact spelling, which is what links the two.
                colvarId_Prof_5.ColumnName = "ID_Prof_5"
                colvarId_Prof_5.DataType = DbType.AnsiString
                colvarId_Prof_5.MaxLength = 50
                colvarId_Prof_5.AutoIncrement = false
                colvarId_Prof_5.IsNullable = true
                colvarId_Prof_5.IsPrimaryKey = false
                colvarId_Prof_5.IsForeignKey = false
                colvarId_Prof_5.IsReadOnly = false
                        
                schemaTable.Columns.Add(colvarId_Prof_5)
                
                Dim colvarProfissao As New TableSchema.TableColumn(schemaTable)
                colvarProfissao.ColumnName = "Profissao"
                colvarProfissao.DataType = DbType.AnsiString
                colvarProfissao.MaxLength = 255
                colvarProfissao.AutoIncrement = false
                colvarProfissao.IsNullable = true
                colvarProfissao.IsPrimaryKey = false
                colvarProfissao.IsForeignKey = false
                colvarProfissao.IsReadOnly = false
                        
                schemaTable.Columns.Add(colvarProfissao)
                
                Dim colvarId_Prof_4 As New TableSchema.TableColumn(schemaTable)
                colvarId_Prof_4.ColumnName = "ID_Prof_4"
                colvarId_Prof_4.DataType = DbType.AnsiString
                colvarId_Prof_4.MaxLength = 50
                colvarId_Prof_4.AutoIncrement = false
                colvarId_Prof_4.IsNullable = true
                colvarId_Prof_4.IsPrimaryKey = false
                colvarId_Prof_4.IsForeignKey = false
                colvarId_Prof_4.IsReadOnly = false
                        
                schemaTable.Columns.Add(colvarId_Prof_4)
                
                Dim colvarId_Prof_2 As New TableSchema.TableColumn(schemaTable)
                colvarId_Prof_2.ColumnName = "ID_Prof_2"
                colvarId_Prof_2.DataType = DbType.AnsiString
                colvarId_Prof_2.MaxLength = 50
                colvarId_Prof_2.AutoIncrement = false
                colvarId_Prof_2.IsNullable = true
                colvarId_Prof_2.IsPrimaryKey = false
                colvarId_Prof_2.IsForeignKey = false
                colvarId_Prof_2.IsReadOnly = false
                        
                schemaTable.Columns.Add(colvarId_Prof_2)
                
                ' From here on, the Schema getter sees a schema and does not rebuild it.
                BaseSchema = schemaTable
                'add this schema to the provider
                'so we can query it later
                DataService.Providers("SubSonicProviderTelsaTra").AddSchema("D_ProfissoesExemplosMISI",schemaTable)
            End If
        End Sub
        
        Public Shared Function CreateQuery() As Query
        
            ' Built from Schema, which creates the schema first if needed.
            Return New Query(Schema)
        
        End Function
        
    #End Region
    
    
    #Region "Props"
  
        <XmlAttribute("Pk_ProfissoesExemplosMISI")> _
        Public Property Pk_ProfissoesExemplosMISI As Integer
            Get
                ' Every property reads and writes the base record's column data by its Columns
                ' name string.
                Return GetColumnValue(Of Integer)(Columns.Pk_ProfissoesExemplosMISI)
            End Get
            Set(value As Integer)
                SetColumnValue(Columns.Pk_ProfissoesExemplosMISI, value)
            End Set
        End Property
  
        <XmlAttribute("Id_Prof_5")> _
        Public Property Id_Prof_5 As String
            Get
                ' Reads the ID_Prof_5 column, since Columns.Id_Prof_5 holds that database
                ' spelling.
                Return GetColumnValue(Of String)(Columns.Id_Prof_5)
            End Get
            Set(value As String)
                SetColumnValue(Columns.Id_Prof_5, value)
            End Set
        End Property
  
        <XmlAttribute("Profissao")> _
        Public Property Profissao As String
            Get
                Return GetColumnValue(Of String)(Columns.Profissao)
            End Get
            Set(value As String)
                SetColumnValue(Columns.Profissao, value)
            End Set
        End Property
  
        <XmlAttribute("Id_Prof_4")> _
        Public Property Id_Prof_4 As String
            Get
                Return GetColumnValue(Of String)(Columns.Id_Prof_4)
            End Get
            Set(value As String)
                SetColumnValue(Columns.Id_Prof_4, value)
            End Set
        End Property
  
        <XmlAttribute("Id_Prof_2")> _
        Public Property Id_Prof_2 As String
            Get
                Return GetColumnValue(Of String)(Columns.Id_Prof_2)
            End Get
            Set(value As String)
                SetColumnValue(Columns.Id_Prof_2, value)
            End Set
        End Property
  
  
    #End Region
    
    'no foreign key tables defined (0)
    
    #Region "ObjectDataSource support"
    
        ''' <summary>
        ''' Inserts a record, can be used with the Object Data Source
        ''' </summary>
        Public Shared Sub Insert(ByVal varId_Prof_5 As String, ByVal varProfissao As String, ByVal varId_Prof_4 As String, ByVal varId_Prof_2 As String)
            ' A new instance with no key set, so Save inserts a row and the database fills
            ' PK_ProfissoesExemplosMISI.
            Dim item As ProfissoesExemplosMISI = New ProfissoesExemplosMISI()
            item.Id_Prof_5 = varId_Prof_5
            item.Profissao = varProfissao
            item.Id_Prof_4 = varId_Prof_4
            item.Id_Prof_2 = varId_Prof_2
            ' Passes the web user's name to Save during an ASP.NET request, and the thread
            ' principal's name otherwise.
            If System.Web.HttpContext.Current IsNot Nothing Then
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        End Sub
        
        ''' <summary>
        ''' Updates a record, can be used with the Object Data Source
        ''' </summary>
        Public Shared Sub Update(ByVal varPk_ProfissoesExemplosMISI As Integer, ByVal varId_Prof_5 As String, ByVal varProfissao As String, ByVal varId_Prof_4 As String, ByVal varId_Prof_2 As String)
            ' Nothing is read from the database first; the key set next is all that identifies the
            ' row being changed.
            Dim item As ProfissoesExemplosMISI = New ProfissoesExemplosMISI()
            item.Pk_ProfissoesExemplosMISI = varPk_ProfissoesExemplosMISI
            item.Id_Prof_5 = varId_Prof_5
            item.Profissao = varProfissao
            item.Id_Prof_4 = varId_Prof_4
            item.Id_Prof_2 = varId_Prof_2
            ' With IsNew cleared, Save updates the row with this key instead of inserting.
            item.IsNew = False
            If System.Web.HttpContext.Current IsNot Nothing Then
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        End Sub
        
    #End Region
    
    #Region "Typed Columns"
    
        Public Shared ReadOnly Property Pk_ProfissoesExemplosMISIColumn() As TableSchema.TableColumn
            Get
                ' Indexes 0 to 4 mirror the order of the Add calls in GetTableSchema; changing
                ' that order changes what each accessor returns.
                Return Schema.Columns(0)
            End Get
        End Property
        
        Public Shared ReadOnly Property Id_Prof_5Column() As TableSchema.TableColumn
            Get
                Return Schema.Columns(1)
            End Get
        End Property
        
        Public Shared ReadOnly Property ProfissaoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(2)
            End Get
        End Property
        
        Public Shared ReadOnly Property Id_Prof_4Column() As TableSchema.TableColumn
            Get
                Return Schema.Columns(3)
            End Get
        End Property
        
        Public Shared ReadOnly Property Id_Prof_2Column() As TableSchema.TableColumn
            Get
                Return Schema.Columns(4)
            End Get
        End Property
        
    #End Region
    
    #Region "Columns Struct"
    ''' <summary>
    ''' Shared database column names used by the properties; each must equal a ColumnName set in
    ''' GetTableSchema.
    ''' </summary>
    Public Structure Columns
        
         Dim x As Integer
         Public Shared Pk_ProfissoesExemplosMISI As String = "PK_ProfissoesExemplosMISI"
         Public Shared Id_Prof_5 As String = "ID_Prof_5"
         Public Shared Profissao As String = "Profissao"
         Public Shared Id_Prof_4 As String = "ID_Prof_4"
         Public Shared Id_Prof_2 As String = "ID_Prof_2"

    End Structure
    #End Region
    
End Class
End Namespace
