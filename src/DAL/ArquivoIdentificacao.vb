' Maps the D_ArquivoIdentificacao table onto an ActiveRecord type and adds a list type that
' narrows loaded items in memory. The record builds a shared schema once, registers it with the
' data provider and reads and writes columns by the names in its Columns structure. The nullable
' integer column is exposed as a plain Integer plus a flag that tells NULL apart from zero. The
' shared Insert and Update helpers fill a new instance from their arguments and save it under the
' current identity name. Filter then drops, in place, the loaded items that fail the list's Equals
' conditions.
Imports System
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data
Imports System.Data.SqlClient
Imports SubSonic
Imports System.Xml.Serialization

Namespace DAL
	''' <summary>
	''' Strongly-typed collection for the ArquivoIdentificacao class.
	''' </summary>
    <Serializable()> _
	Public Class ArquivoIdentificacaoCollection
		Inherits ActiveList(Of ArquivoIdentificacao, ArquivoIdentificacaoCollection)
		Public Sub New()
		End Sub
		
		''' <summary>
		''' Works only on items already in the list and returns that same list after removing items
		''' from it.
		''' </summary>
		Public Function Filter() As ArquivoIdentificacaoCollection
            ' Walking backward keeps indexes valid: removing index 4 of five items leaves indexes
            ' 3 to 0 on the items still unchecked.
            For i As Integer = Me.Count - 1 To 0 Step -1
                Dim item As ArquivoIdentificacao = Me(i)
                ' Conditions act as AND; the first failure removes the item and stops checking it.
                For Each column As Where In wheres
                    Dim remove As Boolean = False
                    Dim ValueToFilter As Object
                    ' The property is found by name ignoring case, so the column name
                    ' ID_Arquivo_Winga finds Id_Arquivo_Winga.
                    Dim pi As Reflection.PropertyInfo = item.[GetType]().GetProperty(column.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                    If pi.CanRead Then
                        ValueToFilter = pi.GetValue(item, Nothing)
                        ' Only Equals is evaluated; other comparisons leave remove False, so they
                        ' never exclude anything.
                        Select Case column.Comparison
                            Case Comparison.Equals
                                ' Because Id_Arquivo_Winga reads NULL as 0, a NULL row survives a
                                ' condition value of Integer 0 but is removed when the condition
                                ' value is Nothing, since 0 never equals Nothing here.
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
	''' This is an ActiveRecord class which wraps the D_ArquivoIdentificacao table.
	''' </summary>
	<Serializable()> _
	Public Class ArquivoIdentificacao
		Inherits ActiveRecord(Of ArquivoIdentificacao)
		
		#Region ".ctors and Default Settings"
		
		Public Sub New()
			SetSQLProps
			InitSetDefaults
			MarkNew
		End Sub
		
		''' <summary>
		''' With useDatabaseDefaults False, no defaults are set at all before MarkNew.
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
		''' Defaults are applied first and then replaced by the row whose primary key equals keyID.
		''' </summary>
		Public Sub New(ByVal keyID As Object)
			SetSQLProps
			InitSetDefaults
			LoadByKey(keyID)
		End Sub
		
		''' <summary>
		''' The column name should come from the Columns structure so it matches the database
		''' spelling, for example ID_Arquivo_Winga.
		''' </summary>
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
		''' Shared callers such as CreateQuery may come before any constructor, so the schema is
		''' built on first demand.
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
			' When IsSchemaInitialized is already set, the schema is neither rebuilt nor
			' registered again.
			If (Not IsSchemaInitialized) Then
				'Schema declaration
				Dim schema As TableSchema.Table = New TableSchema.Table("D_ArquivoIdentificacao", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
				schema.Columns = New TableSchema.TableColumnCollection()
				schema.SchemaName = "dbo"
				'columns
				
				Dim colvarPkArquivoIdentificacao As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
				' The column getters read columns back by position 0 to 3, so this order and
				' theirs must stay in step.
				colvarPkArquivoIdentificacao.ColumnName = "PK_ArquivoIdentificacao"
				colvarPkArquivoIdentificacao.DataType = DbType.Int32
				colvarPkArquivoIdentificacao.MaxLength = 0
				' The database assigns the key, so Insert takes no key argument.
				colvarPkArquivoIdentificacao.AutoIncrement = true
				colvarPkArquivoIdentificacao.IsNullable = false
				colvarPkArquivoIdentificacao.IsPrimaryKey = true
				colvarPkArquivoIdentificacao.IsForeignKey = false
				colvarPkArquivoIdentificacao.IsReadOnly = false
				schema.Columns.Add(colvarPkArquivoIdentificacao)
				
				Dim colvarId_Arquivo_Winga As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
				colvarId_Arquivo_Winga.ColumnName = "ID_Arquivo_Winga"
				colvarId_Arquivo_Winga.DataType = DbType.Int32
				colvarId_Arquivo_Winga.MaxLength = 0
				colvarId_Arquivo_Winga.AutoIncrement = false
				' Nullable in the table, while the property is Integer; Id_Arquivo_WingaHasValue
				' covers the NULL case.
				colvarId_Arquivo_Winga.IsNullable = true
				colvarId_Arquivo_Winga.IsPrimaryKey = false
				colvarId_Arquivo_Winga.IsForeignKey = false
				colvarId_Arquivo_Winga.IsReadOnly = false
				schema.Columns.Add(colvarId_Arquivo_Winga)
				
				Dim colvarDistrito As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
				colvarDistrito.ColumnName = "Distrito"
				colvarDistrito.DataType = DbType.AnsiString
				' Distrito and Descr are both nullable non-Unicode text of up to 255 characters.
				colvarDistrito.MaxLength = 255
				colvarDistrito.AutoIncrement = false
				colvarDistrito.IsNullable = true
				colvarDistrito.IsPrimaryKey = false
				colvarDistrito.IsForeignKey = false
				colvarDistrito.IsReadOnly = false
				schema.Columns.Add(colvarDistrito)
				
				Dim colvarDescr As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
				colvarDescr.ColumnName = "Descr"
				colvarDescr.DataType = DbType.AnsiString
				colvarDescr.MaxLength = 255
				colvarDescr.AutoIncrement = false
				colvarDescr.IsNullable = true
				colvarDescr.IsPrimaryKey = false
				colvarDescr.IsForeignKey = false
				colvarDescr.IsReadOnly = false
				schema.Columns.Add(colvarDescr)
				
				' BaseSchema is set before registration so later Schema calls return it without
				' rebuilding.
				BaseSchema = schema
				'add this schema to the provider
				'so we can query it later
				DataService.Providers("SubSonicProviderTelsaTra").AddSchema("D_ArquivoIdentificacao",schema)
			End If
		End Sub
		#End Region
		
		#Region "Props"
		
		<XmlAttribute("Pk_ArquivoIdentificacao")> _
		Public Property Pk_ArquivoIdentificacao() As Integer
			Get
				Return GetColumnValue(Of Integer)(Columns.Pk_ArquivoIdentificacao)
			End Get
			Set(ByVal value As Integer)
				SetColumnValue(Columns.Pk_ArquivoIdentificacao, value)
			End Set
		End Property
		
		<XmlAttribute("Id_Arquivo_Winga")> _
		Public Property Id_Arquivo_Winga() As Integer
			Get
				' NULL reads as 0, so 0 from this getter can mean either a stored zero or no
				' value; Id_Arquivo_WingaHasValue tells them apart.
				Dim val As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Id_Arquivo_Winga)
				Return If(val.HasValue, val.Value, 0)
			End Get
			Set(ByVal value As Integer)
				' Always stores a number; storing NULL goes through Id_Arquivo_WingaHasValue.
				SetColumnValue(Columns.Id_Arquivo_Winga, value)
			End Set
		End Property
		
		<XmlIgnore()>  _
		Public Property Id_Arquivo_WingaHasValue() As Boolean
			Get
				If GetColumnValue(Of Nullable(Of Integer))(Columns.Id_Arquivo_Winga) Is Nothing Then
					Return False
				Else
					Return True
				End If
			End Get
			Set
				' False stores NULL; True stores 0 only when the column is NULL, so True on a row
				' holding 12 keeps 12.
				Dim val As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Id_Arquivo_Winga)
				If (value = False) Then
					SetColumnValue(Columns.Id_Arquivo_Winga,Nothing)
				ElseIf (value And Not val.HasValue) Then
					SetColumnValue(Columns.Id_Arquivo_Winga,0)
					End If
			End Set
		End Property		
		<XmlAttribute("Distrito")> _
		Public Property Distrito() As String
			Get
				Return GetColumnValue(Of String)(Columns.Distrito)
			End Get
			Set(ByVal value As String)
				SetColumnValue(Columns.Distrito, value)
			End Set
		End Property
		
		<XmlAttribute("Descr")> _
		Public Property Descr() As String
			Get
				Return GetColumnValue(Of String)(Columns.Descr)
			End Get
			Set(ByVal value As String)
				SetColumnValue(Columns.Descr, value)
			End Set
		End Property
		
		
		#End Region
		
		#Region "Insert and Update Methods"
		
		''' <summary>
		''' Because the parameter is Integer, rows created here always get a number in
		''' ID_Arquivo_Winga, never NULL.
		''' </summary>
		Public Shared Sub Insert(ByVal varId_Arquivo_Winga As Integer,varDistrito As String,varDescr As String)

			Dim ins As New ArquivoIdentificacao()
			ins.Id_Arquivo_Winga = varId_Arquivo_Winga
			ins.Distrito = varDistrito
			ins.Descr = varDescr
        ' The name given to Save is the web request's user under ASP.NET, otherwise the current
        ' thread principal's name.
        If (System.Web.HttpContext.Current IsNot Nothing) Then
            ins.Save(System.Web.HttpContext.Current.User.Identity.Name)
        Else
            ins.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
        End If
		End Sub
		
		Public Shared Sub Update(ByVal varPk_ArquivoIdentificacao As Integer,varId_Arquivo_Winga As Integer,varDistrito As String,varDescr As String)
			' Nothing is loaded first: the item holds only these arguments, so every column is
			' written from them.
			Dim item As New ArquivoIdentificacao()
				
			item.Pk_ArquivoIdentificacao = varPk_ArquivoIdentificacao
			item.Id_Arquivo_Winga = varId_Arquivo_Winga
			item.Distrito = varDistrito
			item.Descr = varDescr
			
			' Clearing IsNew makes Save treat the item as the existing row with key
			' varPk_ArquivoIdentificacao rather than a new one.
			item.IsNew = False
        If (System.Web.HttpContext.Current IsNot Nothing) Then
            item.Save(System.Web.HttpContext.Current.User.Identity.Name)
        Else
            item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
        End If
		End Sub
		
		#End Region
		
		#Region "Shared Schema field Getters"
		
		Public Shared ReadOnly Property Pk_ArquivoIdentificacaoColumn() As TableSchema.TableColumn
			Get
				' Position 0 is the first column added in GetTableSchema; reading Schema builds it
				' if needed.
				Return Schema.Columns(0)
			End Get
		End Property
		
		Public Shared ReadOnly Property Id_Arquivo_WingaColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(1)
			End Get
		End Property
		
		Public Shared ReadOnly Property DistritoColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(2)
			End Get
		End Property
		
		Public Shared ReadOnly Property DescrColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(3)
			End Get
		End Property
		
		#End Region
		
		#Region "Columns Struct"
		Public Structure Columns
			Public x As Integer
			''' <summary>
			''' These are database column names whose case differs from the property names (PK_
			''' against Pk_, ID_ against Id_); Filter's case-insensitive lookup relies on this
			''' matching.
			''' </summary>
			Public Shared Pk_ArquivoIdentificacao As String = "PK_ArquivoIdentificacao"
			Public Shared Id_Arquivo_Winga As String = "ID_Arquivo_Winga"
			Public Shared Distrito As String = "Distrito"
			Public Shared Descr As String = "Descr"
		End Structure
		
		#End Region	
	End Class
End Namespace
