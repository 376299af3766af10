Imports System.Linq
Imports System.Xml.Serialization

Imports SubSonic
Imports SubSonic.Utilities

Namespace DAL
	''' -----------------------------------------------------------------------------
	''' <summary>
	''' The Collection class which is used to return a filterable collection of SistemaEnsino instances.
	''' <para>
	''' This collection is an implementation of the ActiveList pattern 
	''' </para> 
	''' </summary>
	''' <remarks>
	''' <para>
	''' All SubSonic classes are built from several classes which work together
	''' </para> 
	''' <para>
	''' The typical pattern is:
	''' <list type="bullet">
	''' <item>
	''' SistemaEnsinoCollection implements ActiveList
	''' </item> 
	''' <item>
	''' SistemaEnsino implements ActiveRecord
	''' </item> 
	''' </list> 
	''' </para> 
	''' </remarks>
	''' -----------------------------------------------------------------------------
	<Serializable()> _
	Public Class SistemaEnsinoCollection
		Inherits ActiveList(Of SistemaEnsino, SistemaEnsinoCollection)
		
		Public Sub New()
		End Sub
		
		''' -----------------------------------------------------------------------------
		''' <summary>
		''' A method to filter the collection using the stored Where conditions
		''' </summary>
		''' <returns>
		''' Return the collection with the items which do not meet the criteria 
		''' removed
		''' </returns>
		''' -----------------------------------------------------------------------------
		Public Function Filter() As SistemaEnsinoCollection
			' Walks backwards so that removing an item does not shift the indexes still to be
			' visited.
			For i As Integer = Count - 1 To 0 Step -1
				Dim item As SistemaEnsino = Me(i)
				' An item is kept only if it passes every stored condition.
				For Each test As Where In wheres
					Dim remove As Boolean = False
					' ColumnName is matched case-insensitively against the item's property names, so
					' Pk_SistemaEnsino and Designacao are found, as is the column name
					' PK_SistemaEnsino.
					Dim prop As System.Reflection.PropertyInfo = item.GetType().GetProperty(test.ColumnName, System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.IgnoreCase)
					If prop.CanRead Then
						Dim val As Object = prop.GetValue(item, Nothing)
						' Only Equals conditions are applied. Any other comparison never removes
						' an item.
						Select Case test.Comparison
							Case Comparison.Equals
								' Equals also compares types, so a boxed Integer 1 does not equal
								' a Long 1 and the item is removed.
								If Not Object.Equals(val, test.ParameterValue) Then
									remove = True
								End If
						End Select
					End If
					If remove Then
						Me.Remove(item)
						' One failing condition is enough, so the remaining conditions are skipped
						' for the removed item.
						Exit For
					End If
				Next
			Next
			' Filters in place and returns the same collection, not a copy.
			Return Me
		End Function
	End Class


''' <summary>
''' An ActiveRecord controller for the SistemaEnsino table.
''' </summary>
<Serializable()> _
Public Class SistemaEnsino
    Inherits ActiveRecord(Of SistemaEnsino)
    
    #Region ".ctors and Default Settings"
    
    ''' <summary>
    ''' SetSQLProps runs first so the schema exists before SetDefaults. MarkNew makes the next Save
    ''' insert.
    ''' </summary>
    Public Sub New()
        Me.SetSQLProps
        InitSetDefaults
        Me.MarkNew
    End Sub
    
    ''' <summary>
    ''' SetDefaults is never called here. Defaults are forced only when useDatabaseDefaults is True.
    ''' </summary>
    Public Sub New(ByVal useDatabaseDefaults As Boolean)
        Me.SetSQLProps
        If useDatabaseDefaults Then
            Me.ForceDefaults
        End If
        Me.MarkNew
    End Sub
    
    Private Sub InitSetDefaults()
        SetDefaults
    End Sub
    
    Public Sub New(ByVal keyID As Object)
        Me.SetSQLProps
        InitSetDefaults
        Me.LoadByKey(keyID)
    End Sub
    
    Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
        Me.SetSQLProps
        InitSetDefaults
        Me.LoadByParam(columnName,columnValue)
    End Sub
    
    #End Region
    
    #Region "Schema and Query Accessor"
    
    Protected Shared Sub SetSQLProps()
        GetTableSchema()
    End Sub
    
    ''' <summary>
    ''' Builds the schema on first access, so shared members work before any instance exists.
    ''' </summary>
    Public Shared ReadOnly Property Schema() As TableSchema.Table
        Get
            If (BaseSchema Is Nothing) Then
                SetSQLProps
            End If
            Return BaseSchema
        End Get
    End Property
    
    ''' <summary>
    ''' Builds the two-column schema once per type and registers it with the provider under
    ''' C_SistemaEnsino.
    ''' </summary>
    Private Shared Sub GetTableSchema()
        If (Not IsSchemaInitialized) Then
            'Schema declaration
            Dim schema As TableSchema.Table = New TableSchema.Table("C_SistemaEnsino", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
            schema.Columns = New TableSchema.TableColumnCollection()
            schema.SchemaName = "dbo"
            'columns
            
            Dim colvarPk_SistemaEnsino As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarPk_SistemaEnsino.ColumnName = "PK_SistemaEnsino"
            colvarPk_SistemaEnsino.DataType = DbType.Int32
            colvarPk_SistemaEnsino.MaxLength = 0
            colvarPk_SistemaEnsino.AutoIncrement = true
            colvarPk_SistemaEnsino.IsNullable = false
            colvarPk_SistemaEnsino.IsPrimaryKey = true
            colvarPk_SistemaEnsino.IsForeignKey = false
            colvarPk_SistemaEnsino.IsReadOnly = false
            
            schema.Columns.Add(colvarPk_SistemaEnsino)
            
            Dim colvarDesignacao As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarDesignacao.ColumnName = "Designacao"
            colvarDesignacao.DataType = DbType.AnsiString
            colvarDesignacao.MaxLength = 100
            colvarDesignacao.AutoIncrement = false
            ' Designacao is declared non-nullable here, with a limit of 100 characters.
            colvarDesignacao.IsNullable = false
            colvarDesignacao.IsPrimaryKey = false
            colvarDesignacao.IsForeignKey = false
            colvarDesignacao.IsReadOnly = false
            
            schema.Columns.Add(colvarDesignacao)
            
            BaseSchema = schema
            'add this schema to the provider
            'so we can query it later
            DataService.Providers("SubSonicProviderTelsaTra").AddSchema("C_SistemaEnsino",schema)
        End If
    End Sub
    
    Public Shared Function CreateQuery() As Query
        Return New Query(Schema)
    End Function
    
    #End Region
    
    #Region "Props"
    
    <XmlAttribute("Pk_SistemaEnsino")> _
    Public Property Pk_SistemaEnsino() As Integer
        Get
            Return GetColumnValue(Of Integer)(Columns.Pk_SistemaEnsino)
        End Get
        Set
            SetColumnValue(Columns.Pk_SistemaEnsino, Value)
        End Set
    End Property
    
    <XmlAttribute("Designacao")> _
    Public Property Designacao() As String
        Get
            Return GetColumnValue(Of String)(Columns.Designacao)
        End Get
        Set
            SetColumnValue(Columns.Designacao, Value)
        End Set
    End Property
    
    #End Region
    
    
    #Region "Shared Finders"
    
    
    #End Region
    
    #Region "Shared Insert Methods"
    
    
    ''' <summary>
    ''' Inserts a record, can be used with the Object Data Source
    ''' </summary>
    Public Shared Sub Insert(ByVal varDesignacao As String)
        ' Only Designacao is set, and the key is generated by the database.
        Dim item As SistemaEnsino = New SistemaEnsino()
        
        item.Designacao = varDesignacao
        
        If System.Web.HttpContext.Current IsNot Nothing Then
            item.Save(System.Web.HttpContext.Current.User.Identity.Name)
        Else
            item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
        End If
    End Sub
    
    #End Region
    
    #Region "Shared Update Methods"
    
    
    ''' <summary>
    ''' Updates a record, can be used with the Object Data Source
    ''' </summary>
    Public Shared Sub Update(ByVal varPk_SistemaEnsino As Integer,varDesignacao As String)
        ' Builds the record from the arguments without reading the row. IsNew = False makes Save
        ' update the row with this key.
        Dim item As SistemaEnsino = New SistemaEnsino()
        
        item.Pk_SistemaEnsino = varPk_SistemaEnsino
        
        item.Designacao = varDesignacao
        
        item.IsNew = False
        
        If System.Web.HttpContext.Current IsNot Nothing Then
            item.Save(System.Web.HttpContext.Current.User.Identity.Name)
        Else
            item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
        End If
    End Sub
    
    #End Region
    
    #Region "Typed Columns"
    
    ''' <summary>
    ''' These positions follow the order in which columns are added in GetTableSchema.
    ''' </summary>
    Public Shared ReadOnly Property Pk_SistemaEnsinoColumn() As TableSchema.TableColumn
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
    
    #Region "Columns Struct"
    Public Structure Columns
        
        Dim x As Integer
        
        Public Shared Pk_SistemaEnsino As String = "PK_SistemaEnsino"
        Public Shared Designacao As String = "Designacao"
    End Structure
    
    #End Region
    
End Class
End Namespace
