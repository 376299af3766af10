' Maps the dbo.D_TipoTransporte table onto a SubSonic active record, TipoTransporte, plus a list
' type whose Filter method prunes records already loaded into memory. Every constructor and the
' Schema property call SetSQLProps. That builds the five-column table definition once and
' registers it with the SubSonicProviderTelsaTra provider, before any value is read or saved.
' Typed properties read and write column values through the Columns name constants, while the
' typed column accessors reach the same definitions by position. The shared Insert and Update
' methods build a fresh record, fill every non-key column and save it under the current user's
' name.
Option Strict On
Option Explicit On

Imports System
Imports System.Xml.Serialization
Imports SubSonic
Imports SubSonic.Utilities

Namespace DAL

	''' <summary>
	''' Typed list of TipoTransporte records; Filter works only on the records the list already
	''' holds and sends no query.
	''' </summary>
	<Serializable()> _
	Public Class TipoTransporteCollection
		Inherits ActiveList(Of TipoTransporte, TipoTransporteCollection)
		Public Sub New()
		End Sub


#Region "Linq Enabling Method"


		''' <summary>
		''' Used to filter the results that are satisfied by the where clauses currently added to this collection.
		''' </summary>
		''' <returns>The filtered collection.</returns>
		Public Function Filter() As TipoTransporteCollection
			' Walks from the last index down, so removing the current item never shifts an index
			' still to be visited.
			For i As Integer = Me.Count - 1 To 0 Step -1
				Dim item As TipoTransporte = Me(i)
				Dim shouldRemove As Boolean = False
				' A record stays only if it passes every where clause; the first failing clause
				' drops it.
				For Each col As SubSonic.Where In Me.wheres
					Dim compareTo As Object = Nothing

					' The where's ColumnName is looked up as a property name, ignoring case, so the
					' column name ID_DAPP finds the property Id_Dapp.
					Dim _p As Reflection.PropertyInfo = item.GetType().GetProperty(col.ColumnName, Reflection.BindingFlags.IgnoreCase Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance)
					If _p.CanRead Then
						compareTo = _p.GetValue(item, Nothing)
						' Only Equals clauses can remove a record; a clause with any other
						' comparison is looked at but never excludes anything.
						Select Case col.Comparison
							Case Comparison.Equals
								' Object.Equals compares the boxed values by type and value. With
								' a where of Ordem = 3 as an Integer, a record holding 5 is
								' removed and one holding 3 stays. A Long 3 would not equal the
								' Integer 3. A record whose Ordem is null reads as 0 through the
								' property, so it matches a where of Ordem = 0.
								If Not Object.Equals(compareTo, col.ParameterValue) Then
									shouldRemove = True
								End If
								Exit Select
						End Select
					End If
					' Once the item is removed, the remaining clauses are skipped so it is not
					' removed a second time.
					If shouldRemove Then
						Me.Remove(item)
						Exit For
					End If
				Next
			Next
			' The same list comes back, pruned in place, so the call can be chained.
			Return Me
		End Function

#End Region

	End Class

	''' <summary>
	''' Active record for one D_TipoTransporte row; its values live in the base record and are
	''' reached by the column names held in Columns.
	''' </summary>
	<Serializable()> _
	Public Class TipoTransporte
		Inherits ActiveRecord(Of TipoTransporte)
#Region ".ctors and Default Settings"

		''' <summary>
		''' Applies the schema defaults and marks the record new, so a later Save inserts it.
		''' </summary>
		Public Sub New()
			SetSQLProps()
			InitSetDefaults()
			MarkNew()
		End Sub


		''' <summary>
		''' Unlike the parameterless constructor, this skips SetDefaults; with True it forces the
		''' database defaults, with False it leaves columns unset.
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
		''' Loads the row whose PK_TipoTransporte equals keyID; the schema must exist first, hence
		''' SetSQLProps before loading.
		''' </summary>
		Public Sub New(ByVal keyID As Object)
			SetSQLProps()
			InitSetDefaults()
			LoadByKey(keyID)
		End Sub

		''' <summary>
		''' Loads by the value of one named column; passing a Columns constant keeps the name in
		''' step with the schema.
		''' </summary>
		Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
			SetSQLProps()
			InitSetDefaults()
			LoadByParam(columnName, columnValue)
		End Sub

		Protected Shared Sub SetSQLProps()
			GetTableSchema()
		End Sub

#End Region

#Region "Schema and Query Accessor"

		Public Shared ReadOnly Property Schema() As TableSchema.Table
			Get
				' Builds the schema on first access, so CreateQuery and the typed column accessors
				' work before any record has been constructed.
				If BaseSchema Is Nothing Then
					SetSQLProps()
				End If
				Return BaseSchema
			End Get
		End Property

		Private Shared Sub GetTableSchema()
			' The IsSchemaInitialized guard means the definition is built and registered once;
			' later calls do nothing.
			If (Not IsSchemaInitialized) Then
				'Schema declaration
				Dim schemaTable As TableSchema.Table = New TableSchema.Table("D_TipoTransporte", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
				schemaTable.Columns = New TableSchema.TableColumnCollection()
				schemaTable.SchemaName = "dbo"
				'columns

				Dim colvarPk_TipoTransporte As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
				colvarPk_TipoTransporte.ColumnName = "PK_TipoTransporte"
				colvarPk_TipoTransporte.DataType = DbType.Int32
				colvarPk_TipoTransporte.MaxLength = 0
				' PK_TipoTransporte is auto-increment, which is why Insert never assigns it.
				colvarPk_TipoTransporte.AutoIncrement = True
				colvarPk_TipoTransporte.IsNullable = False
				colvarPk_TipoTransporte.IsPrimaryKey = True
				colvarPk_TipoTransporte.IsForeignKey = False
				colvarPk_TipoTransporte.IsReadOnly = False

				' Columns are added in positions 0 to 4, which the typed column accessors index
				' by; inserting or reordering a column here shifts every one of them.
				schemaTable.Columns.Add(colvarPk_TipoTransporte)

				Dim colvarCodigo_Transporte_Winga As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
				colvarCodigo_Transporte_Winga.ColumnName = "Codigo_Transporte_Winga"
				colvarCodigo_Transporte_Winga.DataType = DbType.AnsiString
				colvarCodigo_Transporte_Winga.MaxLength = 50
				colvarCodigo_Transporte_Winga.AutoIncrement = False
				colvarCodigo_Transporte_Winga.IsNullable = True
				colvarCodigo_Transporte_Winga.IsPrimaryKey = False
				colvarCodigo_Transporte_Winga.IsForeignKey = False
				colvarCodigo_Transporte_Winga.IsReadOnly = False

				schemaTable.Columns.Add(colvarCodigo_Transporte_Winga)

				Dim colvarOrdem As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
				colvarOrdem.ColumnName = "Ordem"
				colvarOrdem.DataType = DbType.Int32
				colvarOrdem.MaxLength = 0
				colvarOrdem.AutoIncrement = False
				colvarOrdem.IsNullable = True
				colvarOrdem.IsPrimaryKey = False
				colvarOrdem.IsForeignKey = False
				colvarOrdem.IsReadOnly = False

				schemaTable.Columns.Add(colvarOrdem)

				Dim colvarDesignacao As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
				colvarDesignacao.ColumnName = "Designacao"
				colvarDesignacao.DataType = DbType.AnsiString
				colvarDesignacao.MaxLength = 255
				colvarDesignacao.AutoIncrement = False
				colvarDesignacao.IsNullable = True
				colvarDesignacao.IsPrimaryKey = False
				colvarDesignacao.IsForeignKey = False
				colvarDesignacao.IsReadOnly = False

				schemaTable.Columns.Add(colvarDesignacao)

				Dim colvarId_Dapp As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
				' The stored name is ID_DAPP while the property is Id_Dapp; Columns.Id_Dapp
				' carries the stored spelling.
				colvarId_Dapp.ColumnName = "ID_DAPP"
				colvarId_Dapp.DataType = DbType.Int32
				colvarId_Dapp.MaxLength = 0
				colvarId_Dapp.AutoIncrement = False
				colvarId_Dapp.IsNullable = True
				colvarId_Dapp.IsPrimaryKey = False
				colvarId_Dapp.IsForeignKey = False
				colvarId_Dapp.IsReadOnly = False

				schemaTable.Columns.Add(colvarId_Dapp)

				' BaseSchema is set here, so the Schema getter returns this table from now on.
				BaseSchema = schemaTable
				'add this schema to the provider
				'so we can query it later
				DataService.Providers("SubSonicProviderTelsaTra").AddSchema("D_TipoTransporte", schemaTable)
			End If
		End Sub


		''' <summary>
		''' Starts a query against D_TipoTransporte, building the schema first if needed.
		''' </summary>
		Public Shared Function CreateQuery() As Query
			Return New Query(Schema)
		End Function

#End Region

#Region "Props"

		<XmlAttribute("Pk_TipoTransporte")> _
		Public Property Pk_TipoTransporte() As Integer
			Get
				Return GetColumnValue(Of Integer)(Columns.Pk_TipoTransporte)
			End Get
			Set(ByVal value As Integer)
				SetColumnValue(Columns.Pk_TipoTransporte, value)
			End Set
		End Property

		<XmlAttribute("Codigo_Transporte_Winga")> _
		Public Property Codigo_Transporte_Winga() As String
			Get
				Return GetColumnValue(Of String)(Columns.Codigo_Transporte_Winga)
			End Get
			Set(ByVal value As String)
				SetColumnValue(Columns.Codigo_Transporte_Winga, value)
			End Set
		End Property

		<XmlAttribute("Ordem")> _
		Public Property Ordem() As Integer
			Get
				' A null Ordem reads as 0, so the getter cannot tell a stored zero from no value;
				' OrdemHasValue tells them apart.
				Dim columnValue As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Ordem)
				If Not columnValue.HasValue Then
					Return 0
				Else
					Return columnValue.Value
				End If
			End Get
			Set(ByVal value As Integer)
				SetColumnValue(Columns.Ordem, value)
			End Set
		End Property

		<XmlIgnore()> _
		Public Property OrdemHasValue() As Boolean
			Get
				Return Not Me.GetColumnValue(Of Nullable(Of Integer))(Columns.Ordem) Is Nothing
			End Get
			Set(ByVal value As Boolean)
				' False clears the column to null, while True fills 0 only when it is null. For
				' example, Ordem null set to True becomes 0, and Ordem 7 set to True stays 7.
				Dim current As Nullable(Of Integer) = Me.GetColumnValue(Of Nullable(Of Integer))(Columns.Ordem)
				If Not value Then
					SetColumnValue(Columns.Ordem, Nothing)
				ElseIf value And Not current.HasValue Then
					SetColumnValue(Columns.Ordem, 0)
				End If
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

		<XmlAttribute("Id_Dapp")> _
		Public Property Id_Dapp() As Integer
			Get
				' Same rule as Ordem: null reads as 0.
				Dim columnValue As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Id_Dapp)
				If Not columnValue.HasValue Then
					Return 0
				Else
					Return columnValue.Value
				End If
			End Get
			Set(ByVal value As Integer)
				SetColumnValue(Columns.Id_Dapp, value)
			End Set
		End Property

		<XmlIgnore()> _
		Public Property Id_DappHasValue() As Boolean
			Get
				Return Not Me.GetColumnValue(Of Nullable(Of Integer))(Columns.Id_Dapp) Is Nothing
			End Get
			Set(ByVal value As Boolean)
				' Same rules as OrdemHasValue: False clears, True fills 0 only over null.
				Dim current As Nullable(Of Integer) = Me.GetColumnValue(Of Nullable(Of Integer))(Columns.Id_Dapp)
				If Not value Then
					SetColumnValue(Columns.Id_Dapp, Nothing)
				ElseIf value And Not current.HasValue Then
					SetColumnValue(Columns.Id_Dapp, 0)
				End If
			End Set
		End Property

#End Region

		'no foreign key tables defined (0)

		'no ManyToMany tables defined (0)

#Region "ObjectDataSource support"


		''' <summary>
		''' Inserts a record, can be used with the Object Data Source
		''' </summary>
		Public Shared Sub Insert(ByVal varCodigo_Transporte_Winga As String, ByVal varOrdem As Integer, ByVal varDesignacao As String, ByVal varId_Dapp As Integer)
			' The parameterless constructor marks the record new, so Save inserts it and the key
			' comes from the auto-increment column.
			Dim item As TipoTransporte = New TipoTransporte()

			item.Codigo_Transporte_Winga = varCodigo_Transporte_Winga

			' Ordem and Id_Dapp are assigned plain integers, so a row inserted this way holds 0
			' rather than null when the caller passes 0.
			item.Ordem = varOrdem

			item.Designacao = varDesignacao

			item.Id_Dapp = varId_Dapp

			' The saving user's name comes from the web request when there is one, otherwise from
			' the current thread's principal.
			If System.Web.HttpContext.Current IsNot Nothing Then
				item.Save(System.Web.HttpContext.Current.User.Identity.Name)
			Else
				item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
			End If
		End Sub

		''' <summary>
		''' Updates a record, can be used with the Object Data Source
		''' </summary>
		Public Shared Sub Update(ByVal varPk_TipoTransporte As Integer, ByVal varCodigo_Transporte_Winga As String, ByVal varOrdem As Integer, ByVal varDesignacao As String, ByVal varId_Dapp As Integer)
			' No row is read first; a blank record receives every column from the arguments.
			Dim item As TipoTransporte = New TipoTransporte()

			item.Pk_TipoTransporte = varPk_TipoTransporte

			item.Codigo_Transporte_Winga = varCodigo_Transporte_Winga

			item.Ordem = varOrdem

			item.Designacao = varDesignacao

			item.Id_Dapp = varId_Dapp

			' Clearing IsNew makes Save update the row whose key is varPk_TipoTransporte instead
			' of inserting a new one.
			item.IsNew = False

			If System.Web.HttpContext.Current IsNot Nothing Then
				item.Save(System.Web.HttpContext.Current.User.Identity.Name)
			Else
				item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
			End If
		End Sub

#End Region


#Region "Typed Columns"

		Public Shared ReadOnly Property Pk_TipoTransporteColumn() As TableSchema.TableColumn
			Get
				' Index 0 depends on the Add order in GetTableSchema, as do the indexes 1 to 4
				' below.
				Return Schema.Columns(0)
			End Get
		End Property

		Public Shared ReadOnly Property Codigo_Transporte_WingaColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(1)
			End Get
		End Property

		Public Shared ReadOnly Property OrdemColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(2)
			End Get
		End Property

		Public Shared ReadOnly Property DesignacaoColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(3)
			End Get
		End Property

		Public Shared ReadOnly Property Id_DappColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(4)
			End Get
		End Property

#End Region


#Region "Columns Struct"
		Public Structure Columns
			''' <summary>
			''' A Visual Basic structure needs at least one instance field; x exists only for that,
			''' and the shared names are what the properties pass to GetColumnValue and
			''' SetColumnValue.
			''' </summary>
			Dim x As Integer
			Shared Pk_TipoTransporte As String = "PK_TipoTransporte"
			Shared Codigo_Transporte_Winga As String = "Codigo_Transporte_Winga"
			Shared Ordem As String = "Ordem"
			Shared Designacao As String = "Designacao"
			Shared Id_Dapp As String = "ID_DAPP"
		End Structure
#End Region

	End Class

End Namespace
