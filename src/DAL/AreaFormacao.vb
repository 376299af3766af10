' Maps the C_AreaFormacao table onto an ActiveRecord type. A shared table schema is built once and
' registered with the data provider. Each instance then reads and writes its row through
' GetColumnValue and SetColumnValue, keyed by the names in the Columns structure. Every
' constructor calls SetSQLProps first, so the schema exists before defaults are applied or a row
' is loaded. The shared Insert and Update helpers fill a fresh instance from their arguments and
' save it under the current identity name.
Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Data.SqlClient
Imports SubSonic
Imports System.Xml.Serialization

Namespace DAL
	''' <summary>
	''' This is an ActiveRecord class which wraps the C_AreaFormacao table.
	''' </summary>
	<Serializable()> _
	Public Class AreaFormacao
		Inherits ActiveRecord(Of AreaFormacao)
		
		#Region ".ctors and Default Settings"
		
		''' <summary>
		''' A blank record gets the schema first, then default values, then MarkNew so it is treated
		''' as a row not yet in the table.
		''' </summary>
		Public Sub New()
			SetSQLProps
			InitSetDefaults
			MarkNew
		End Sub
		
		''' <summary>
		''' When useDatabaseDefaults is False no defaults are applied at all, unlike the
		''' parameterless constructor, which always calls SetDefaults.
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
		
		Public Sub New(ByVal keyID As Object)
			SetSQLProps
			InitSetDefaults
			LoadByKey(keyID)
		End Sub
		
		''' <summary>
		''' Pass a name from the Columns structure, such as Columns.CodigoME, so it matches the
		''' database column spelling.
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
		''' Shared members such as CreateQuery and the column getters can run before any
		''' constructor, so the schema is built on first demand here.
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
			' When IsSchemaInitialized is already set, nothing is rebuilt or registered again.
			If (Not IsSchemaInitialized) Then
				'Schema declaration
				Dim schema As TableSchema.Table = New TableSchema.Table("C_AreaFormacao", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
				schema.Columns = New TableSchema.TableColumnCollection()
				schema.SchemaName = "dbo"
				'columns
				
				Dim colvarPkAreaFormacao As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
				' Columns are added in this order, and the column getters read them back by
				' position 0 to 3, so inserting or reordering a column here shifts what each
				' getter returns.
				colvarPkAreaFormacao.ColumnName = "PK_AreaFormacao"
				colvarPkAreaFormacao.DataType = DbType.Int32
				colvarPkAreaFormacao.MaxLength = 0
				' The key is generated by the database, which is why Insert takes no key argument.
				colvarPkAreaFormacao.AutoIncrement = true
				colvarPkAreaFormacao.IsNullable = false
				colvarPkAreaFormacao.IsPrimaryKey = true
				colvarPkAreaFormacao.IsForeignKey = false
				colvarPkAreaFormacao.IsReadOnly = false
				schema.Columns.Add(colvarPkAreaFormacao)
				
				Dim colvarFkSistemaEnsino As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
				colvarFkSistemaEnsino.ColumnName = "FK_SistemaEnsino"
				colvarFkSistemaEnsino.DataType = DbType.Int32
				colvarFkSistemaEnsino.MaxLength = 0
				colvarFkSistemaEnsino.AutoIncrement = false
				' This column is nullable even though its property is Integer;
				' Fk_SistemaEnsinoHasValue is how NULL is read and written.
				colvarFkSistemaEnsino.IsNullable = true
				colvarFkSistemaEnsino.IsPrimaryKey = false
				colvarFkSistemaEnsino.IsForeignKey = false
				colvarFkSistemaEnsino.IsReadOnly = false
				schema.Columns.Add(colvarFkSistemaEnsino)
				
				Dim colvarDesignacao As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
				colvarDesignacao.ColumnName = "Designacao"
				colvarDesignacao.DataType = DbType.AnsiString
				colvarDesignacao.MaxLength = 250
				colvarDesignacao.AutoIncrement = false
				colvarDesignacao.IsNullable = false
				colvarDesignacao.IsPrimaryKey = false
				colvarDesignacao.IsForeignKey = false
				colvarDesignacao.IsReadOnly = false
				schema.Columns.Add(colvarDesignacao)
				
				Dim colvarCodigoME As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
				colvarCodigoME.ColumnName = "CodigoME"
				colvarCodigoME.DataType = DbType.String
				colvarCodigoME.MaxLength = 50
				colvarCodigoME.AutoIncrement = false
				colvarCodigoME.IsNullable = true
				colvarCodigoME.IsPrimaryKey = false
				colvarCodigoME.IsForeignKey = false
				colvarCodigoME.IsReadOnly = false
				schema.Columns.Add(colvarCodigoME)
				
				' BaseSchema is assigned before registration so the Schema property finds it on
				' every later call.
				BaseSchema = schema
				'add this schema to the provider
				'so we can query it later
				DataService.Providers("SubSonicProviderTelsaTra").AddSchema("C_AreaFormacao",schema)
			End If
		End Sub
		#End Region
		
		#Region "Props"
		
		<XmlAttribute("Pk_AreaFormacao")> _
		Public Property Pk_AreaFormacao() As Integer
			Get
				Return GetColumnValue(Of Integer)(Columns.Pk_AreaFormacao)
			End Get
			Set(ByVal value As Integer)
				SetColumnValue(Columns.Pk_AreaFormacao, value)
			End Set
		End Property
		
		<XmlAttribute("Fk_SistemaEnsino")> _
		Public Property Fk_SistemaEnsino() As Integer
			Get
				' NULL comes back as 0, so a row with FK_SistemaEnsino NULL reads 0 here and False
				' from Fk_SistemaEnsinoHasValue.
				Dim val As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_SistemaEnsino)
				Return If(val.HasValue, val.Value, 0)
			End Get
			Set(ByVal value As Integer)
				SetColumnValue(Columns.Fk_SistemaEnsino, value)
			End Set
		End Property
		
		<XmlIgnore()>  _
		Public Property Fk_SistemaEnsinoHasValue() As Boolean
			Get
				If GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_SistemaEnsino) Is Nothing Then
					Return False
				Else
					Return True
				End If
			End Get
			Set
				' Setting False stores NULL; setting True stores 0 only when the column is NULL,
				' so True on a row holding 7 keeps 7.
				Dim val As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_SistemaEnsino)
				If (value = False) Then
					SetColumnValue(Columns.Fk_SistemaEnsino,Nothing)
				ElseIf (value And Not val.HasValue) Then
					SetColumnValue(Columns.Fk_SistemaEnsino,0)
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
		
		<XmlAttribute("CodigoME")> _
		Public Property CodigoME() As String
			Get
				Return GetColumnValue(Of String)(Columns.CodigoME)
			End Get
			Set(ByVal value As String)
				SetColumnValue(Columns.CodigoME, value)
			End Set
		End Property
		
		
		#End Region
		
		#Region "Insert and Update Methods"
		
		''' <summary>
		''' The Integer parameter means rows created here never get NULL in FK_SistemaEnsino; to
		''' store NULL, clear Fk_SistemaEnsinoHasValue on an instance before saving.
		''' </summary>
		Public Shared Sub Insert(ByVal varFk_SistemaEnsino As Integer,varDesignacao As String,varCodigoME As String)

			Dim ins As New AreaFormacao()
			ins.Fk_SistemaEnsino = varFk_SistemaEnsino
			ins.Designacao = varDesignacao
			ins.CodigoME = varCodigoME
        ' The name given to Save is the web request's user under ASP.NET, otherwise the current
        ' thread principal's name.
        If (System.Web.HttpContext.Current IsNot Nothing) Then
            ins.Save(System.Web.HttpContext.Current.User.Identity.Name)
        Else
            ins.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
        End If
		End Sub
		
		Public Shared Sub Update(ByVal varPk_AreaFormacao As Integer,varFk_SistemaEnsino As Integer,varDesignacao As String,varCodigoME As String)
			' Nothing is loaded first: the instance holds only the arguments, so every column is
			' written from them and none keeps its stored value.
			Dim item As New AreaFormacao()
				
			item.Pk_AreaFormacao = varPk_AreaFormacao
			item.Fk_SistemaEnsino = varFk_SistemaEnsino
			item.Designacao = varDesignacao
			item.CodigoME = varCodigoME
			
			' Clearing IsNew makes Save treat the item as the existing row with key
			' varPk_AreaFormacao instead of a new one.
			item.IsNew = False
        If (System.Web.HttpContext.Current IsNot Nothing) Then
            item.Save(System.Web.HttpContext.Current.User.Identity.Name)
        Else
            item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
        End If
		End Sub
		
		#End Region
		
		#Region "Shared Schema field Getters"
		
		Public Shared ReadOnly Property Pk_AreaFormacaoColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(0)
			End Get
		End Property
		
		Public Shared ReadOnly Property Fk_SistemaEnsinoColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(1)
			End Get
		End Property
		
		Public Shared ReadOnly Property DesignacaoColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(2)
			End Get
		End Property
		
		Public Shared ReadOnly Property CodigoMEColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(3)
			End Get
		End Property
		
		#End Region
		
		#Region "Columns Struct"
		Public Structure Columns
			Public x As Integer
			''' <summary>
			''' These are the database column names, and their case differs from the property names
			''' (PK_ against Pk_), which matters wherever a column name is matched to a property.
			''' </summary>
			Public Shared Pk_AreaFormacao As String = "PK_AreaFormacao"
			Public Shared Fk_SistemaEnsino As String = "FK_SistemaEnsino"
			Public Shared Designacao As String = "Designacao"
			Public Shared CodigoME As String = "CodigoME"
		End Structure
		
		#End Region
		
	End Class
End Namespace
