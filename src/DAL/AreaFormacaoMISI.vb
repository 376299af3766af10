' Provides an ActiveRecord type for the C_AreaFormacaoMISI table, together with a list type that
' narrows its loaded items in memory. The record builds and registers a shared schema on first use
' and reads and writes its three columns by the names in its Columns structure. Its shared Insert
' and Update helpers fill a new instance and save it under the current identity name. The
' collection's Filter walks the items already in the list and drops those that fail the list's
' Where conditions, without querying the database again.
Imports System
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data
Imports System.Data.SqlClient
Imports SubSonic
Imports System.Xml.Serialization

Namespace DAL
	''' <summary>
	''' Strongly-typed collection for the AreaFormacaoMISI class.
	''' </summary>
    <Serializable()> _
	Public Class AreaFormacaoMISICollection
		Inherits ActiveList(Of AreaFormacaoMISI, AreaFormacaoMISICollection)
		Public Sub New()
		End Sub
		
		''' <summary>
		''' Filters in place and returns the same list, so every reference to it sees the removals;
		''' with no conditions, nothing is removed.
		''' </summary>
		Public Function Filter() As AreaFormacaoMISICollection
            ' Walking from the end keeps indexes valid after a removal: with three items, removing
            ' index 2 leaves indexes 1 and 0 on the items still to check.
            For i As Integer = Me.Count - 1 To 0 Step -1
                Dim item As AreaFormacaoMISI = Me(i)
                ' Conditions act as AND: the first one an item fails removes it and skips the
                ' rest.
                For Each column As Where In wheres
                    Dim remove As Boolean = False
                    Dim ValueToFilter As Object
                    ' ColumnName is looked up as a property of the item ignoring case, so the
                    ' database column PK_AreaFormacaoMISI finds Pk_AreaFormacaoMISI.
                    Dim pi As Reflection.PropertyInfo = item.[GetType]().GetProperty(column.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                    If pi.CanRead Then
                        ValueToFilter = pi.GetValue(item, Nothing)
                        ' Only Equals is evaluated; any other comparison leaves remove False, so
                        ' such a condition keeps every item.
                        Select Case column.Comparison
                            Case Comparison.Equals
                                ' Object.Equals compares the boxed property value with the
                                ' condition value, so type and value must both agree: CodigoMisi 5
                                ' equals an Integer 5 but not the text "5".
                                remove = Not Object.Equals(ValueToFilter, column.ParameterValue)
                        End Select
                    End If
                    If remove Then
                        Me.Remove(item)
                        Exit For
                    End If
                Next
            Next
            Return Me
		End Function
	End Class
	
	''' <summary>
	''' This is an ActiveRecord class which wraps the C_AreaFormacaoMISI table.
	''' </summary>
	<Serializable()> _
	Public Class AreaFormacaoMISI
		Inherits ActiveRecord(Of AreaFormacaoMISI)
		
		#Region ".ctors and Default Settings"
		
		Public Sub New()
			SetSQLProps
			InitSetDefaults
			MarkNew
		End Sub
		
		''' <summary>
		''' With useDatabaseDefaults False, SetDefaults is skipped as well, so the instance starts
		''' with no defaults.
		''' </summary>
		Public Sub New(ByVal useDatabaseDefaults As Boolean)
			SetSQLProps
			If useDatabaseDefaults Then
				ForceDefaults
			End If
			MarkNew
		End Sub
		
		Private Sub InitSetDefaults()
			SetDefaults
		End Sub
		
		''' <summary>
		''' Defaults are set first and then overwritten by the row whose key equals keyID.
		''' </summary>
		Public Sub New(ByVal keyID As Object)
			SetSQLProps
			InitSetDefaults
			LoadByKey(keyID)
		End Sub
		
		Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
			SetSQLProps
			InitSetDefaults
			LoadByParam(columnName,columnValue)
		End Sub
		
		#End Region
		
		#Region "Schema and Query Accessor"
		Public Shared Function CreateQuery() As Query
			Return New Query(Schema)
		End Function
		Protected Shared Sub SetSQLProps()
			GetTableSchema()
		End Sub
		
		''' <summary>
		''' Built on first demand, because shared members such as CreateQuery may run before any
		''' instance exists.
		''' </summary>
		Public Shared ReadOnly Property Schema() As TableSchema.Table
			Get
				If (BaseSchema Is Nothing) Then
					SetSQLProps()
				End If
				Return BaseSchema
			End Get
		End Property
		
		Private Shared Sub GetTableSchema()
			If (Not IsSchemaInitialized) Then
				'Schema declaration
				Dim schema As TableSchema.Table = New TableSchema.Table("C_AreaFormacaoMISI", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
				schema.Columns = New TableSchema.TableColumnCollection()
				schema.SchemaName = "dbo"
				'columns
				
				Dim colvarPkAreaFormacaoMISI As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
				' The column getters read columns by position 0 to 2, so this order must stay in
				' step with them.
				colvarPkAreaFormacaoMISI.ColumnName = "PK_AreaFormacaoMISI"
				colvarPkAreaFormacaoMISI.DataType = DbType.Int32
				colvarPkAreaFormacaoMISI.MaxLength = 0
				colvarPkAreaFormacaoMISI.AutoIncrement = true
				colvarPkAreaFormacaoMISI.IsNullable = false
				colvarPkAreaFormacaoMISI.IsPrimaryKey = true
				colvarPkAreaFormacaoMISI.IsForeignKey = false
				colvarPkAreaFormacaoMISI.IsReadOnly = false
				schema.Columns.Add(colvarPkAreaFormacaoMISI)
				
				Dim colvarCodigoMisi As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
				colvarCodigoMisi.ColumnName = "CodigoMisi"
				colvarCodigoMisi.DataType = DbType.Int32
				colvarCodigoMisi.MaxLength = 0
				colvarCodigoMisi.AutoIncrement = false
				' CodigoMisi is required and read as a plain Integer with no HasValue companion,
				' unlike the nullable columns elsewhere.
				colvarCodigoMisi.IsNullable = false
				colvarCodigoMisi.IsPrimaryKey = false
				colvarCodigoMisi.IsForeignKey = false
				colvarCodigoMisi.IsReadOnly = false
				schema.Columns.Add(colvarCodigoMisi)
				
				Dim colvarDesignacao As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
				colvarDesignacao.ColumnName = "Designacao"
				colvarDesignacao.DataType = DbType.AnsiString
				colvarDesignacao.MaxLength = 100
				colvarDesignacao.AutoIncrement = false
				' In this table Designacao is nullable and limited to 100 characters, unlike the
				' required 250-character column in AreaFormacao.
				colvarDesignacao.IsNullable = true
				colvarDesignacao.IsPrimaryKey = false
				colvarDesignacao.IsForeignKey = false
				colvarDesignacao.IsReadOnly = false
				schema.Columns.Add(colvarDesignacao)
				
				' BaseSchema is set before registration so later calls to Schema return it without
				' rebuilding.
				BaseSchema = schema
				'add this schema to the provider
				'so we can query it later
				DataService.Providers("SubSonicProviderTelsaTra").AddSchema("C_AreaFormacaoMISI",schema)
			End If
		End Sub
		#End Region
		
		#Region "Props"
		
		<XmlAttribute("Pk_AreaFormacaoMISI")> _
		Public Property Pk_AreaFormacaoMISI() As Integer
			Get
				Return GetColumnValue(Of Integer)(Columns.Pk_AreaFormacaoMISI)
			End Get
			Set(ByVal value As Integer)
				SetColumnValue(Columns.Pk_AreaFormacaoMISI, value)
			End Set
		End Property
		
		<XmlAttribute("CodigoMisi")> _
		Public Property CodigoMisi() As Integer
			Get
				Return GetColumnValue(Of Integer)(Columns.CodigoMisi)
			End Get
			Set(ByVal value As Integer)
				SetColumnValue(Columns.CodigoMisi, value)
			End Set
		End Property
		
		<XmlAttribute("Designacao")> _
		Public Property Designacao() As String
			Get
				Return GetColumnValue(Of String)(Columns.Designacao)
			End Get
			Set(ByVal value As String)
				SetColumnValue(Columns.Designacao, value)
			End Set
		End Property
		
		
		#End Region
		
		#Region "Insert and Update Methods"
		
		''' <summary>
		''' The key is generated by the database, so only the two data columns are supplied.
		''' </summary>
		Public Shared Sub Insert(ByVal varCodigoMisi As Integer,varDesignacao As String)

			Dim ins As New AreaFormacaoMISI()
			ins.CodigoMisi = varCodigoMisi
			ins.Designacao = varDesignacao
        ' The name given to Save is the web request's user under ASP.NET, otherwise the current
        ' thread principal's name.
        If (System.Web.HttpContext.Current IsNot Nothing) Then
            ins.Save(System.Web.HttpContext.Current.User.Identity.Name)
        Else
            ins.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
        End If
		End Sub
		
		Public Shared Sub Update(ByVal varPk_AreaFormacaoMISI As Integer,varCodigoMisi As Integer,varDesignacao As String)
			' No row is loaded; the item holds only these arguments, so both data columns are
			' overwritten.
			Dim item As New AreaFormacaoMISI()
				
			item.Pk_AreaFormacaoMISI = varPk_AreaFormacaoMISI
			item.CodigoMisi = varCodigoMisi
			item.Designacao = varDesignacao
			
			' Clearing IsNew makes Save treat the item as the existing row with key
			' varPk_AreaFormacaoMISI.
			item.IsNew = False
        If (System.Web.HttpContext.Current IsNot Nothing) Then
            item.Save(System.Web.HttpContext.Current.User.Identity.Name)
        Else
            item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
        End If
		End Sub
		
		#End Region
		
		#Region "Shared Schema field Getters"
		
		Public Shared ReadOnly Property Pk_AreaFormacaoMISIColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(0)
			End Get
		End Property
		
		Public Shared ReadOnly Property CodigoMisiColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(1)
			End Get
		End Property
		
		Public Shared ReadOnly Property DesignacaoColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(2)
			End Get
		End Property
		
		#End Region
		
		#Region "Columns Struct"
		Public Structure Columns
			Public x As Integer
			''' <summary>
			''' The case differs from the property name (PK_ against Pk_), which Filter's
			''' case-insensitive lookup bridges.
			''' </summary>
			Public Shared Pk_AreaFormacaoMISI As String = "PK_AreaFormacaoMISI"
			Public Shared CodigoMisi As String = "CodigoMisi"
			Public Shared Designacao As String = "Designacao"
		End Structure
		
		#End Region
		
	End Class
End Namespace
