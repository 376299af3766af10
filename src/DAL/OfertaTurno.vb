' Maps rows of the M_OfertaTurno table onto an ActiveRecord object: an auto-incremented key plus
' two nullable integer columns. Every constructor first obtains the shared table schema through
' SetSQLProps. It then either applies defaults and marks the record new, or loads it by key or by
' a column match. Typed properties read and write values by the names held in Columns. The
' HasValue properties show whether a nullable column is NULL, and the shared Insert and Update
' helpers build a record and save it under the current user's name.
Imports SubSonic
Imports SubSonic.Utilities
Imports System
Imports System.Xml.Serialization

Namespace DAL

	''' <summary>
	''' This is an ActiveRecord class which wraps the M_OfertaTurno table.
	''' </summary>
	<Serializable()> _
	Public Class OfertaTurno
		Inherits ActiveRecord(Of OfertaTurno)
		
		
		#Region ".ctors and Default Settings"
		
		''' <summary>
		''' The schema is set up first because SetDefaults and any later Save work on the table's
		''' columns; MarkNew then makes the next Save an insert.
		''' </summary>
		Public Sub New()
		    SetSQLProps()
			InitSetDefaults()
			MarkNew()
         End Sub

        ''' <summary>
        ''' With False neither SetDefaults nor ForceDefaults runs, so the columns start with no
        ''' defaults; with True, ForceDefaults takes the place of SetDefaults.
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
			LoadByParam(columnName,columnValue)
		End Sub
		
		#End Region
		
		#Region "Schema and Query Accessor"	
		
		Protected Shared Sub SetSQLProps()
			GetTableSchema()
		End Sub
            ''' <summary>
            ''' Builds the schema on demand when BaseSchema is still Nothing, so shared members such
            ''' as CreateQuery and the column accessors work before any instance exists.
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
		
			' When IsSchemaInitialized is true, the existing BaseSchema is kept and nothing below
			' is rebuilt or registered again.
			If Not IsSchemaInitialized Then
			'Schema declaration
			Dim schema As TableSchema.Table = New TableSchema.Table("M_OfertaTurno", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
			schema.Columns = New TableSchema.TableColumnCollection()
			schema.SchemaName = "dbo"
			'columns
			
				Dim colvarPk_OfertaTurno As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
				colvarPk_OfertaTurno.ColumnName = "PK_OfertaTurno"
				colvarPk_OfertaTurno.DataType = DbType.Int32
				colvarPk_OfertaTurno.MaxLength = 0
				colvarPk_OfertaTurno.AutoIncrement = True
				colvarPk_OfertaTurno.IsNullable = False
				colvarPk_OfertaTurno.IsPrimaryKey = True
				colvarPk_OfertaTurno.IsForeignKey = False
				colvarPk_OfertaTurno.IsReadOnly = False
				
				' Add order fixes each column's index (PK_OfertaTurno 0, FK_OfertaCurricular 1,
				' Numero 2), and the Column properties at the end of the class read by those
				' positions.
				schema.Columns.Add(colvarPk_OfertaTurno)
				
				Dim colvarFk_OfertaCurricular As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
				colvarFk_OfertaCurricular.ColumnName = "FK_OfertaCurricular"
				colvarFk_OfertaCurricular.DataType = DbType.Int32
				colvarFk_OfertaCurricular.MaxLength = 0
				colvarFk_OfertaCurricular.AutoIncrement = False
				colvarFk_OfertaCurricular.IsNullable = True
				colvarFk_OfertaCurricular.IsPrimaryKey = False
				colvarFk_OfertaCurricular.IsForeignKey = False
				colvarFk_OfertaCurricular.IsReadOnly = False
				
				schema.Columns.Add(colvarFk_OfertaCurricular)
				
				Dim colvarNumero As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
				colvarNumero.ColumnName = "Numero"
				colvarNumero.DataType = DbType.Int32
				colvarNumero.MaxLength = 0
				colvarNumero.AutoIncrement = False
				colvarNumero.IsNullable = True
				colvarNumero.IsPrimaryKey = False
				colvarNumero.IsForeignKey = False
				colvarNumero.IsReadOnly = False
				
				schema.Columns.Add(colvarNumero)
				
				BaseSchema = schema
				'add this schema to the provider
				'so we can query it later
				DataService.Providers("SubSonicProviderTelsaTra").AddSchema("M_OfertaTurno",schema)
			End If
		End Sub
		
		#End Region
		
		#Region "Query Accessor"
		Public Shared Function CreateQuery() As Query
			Return New Query(Schema)
		End Function
		#End Region
		
		#Region "Props"
		
		<XmlAttribute("Pk_OfertaTurno")> _
		Public Property Pk_OfertaTurno() As Integer
			Get
				Return GetColumnValue(Of Integer)(Columns.Pk_OfertaTurno)
			End Get
			Set(ByVal value As Integer)
				SetColumnValue(Columns.Pk_OfertaTurno, value)
			End Set
		End Property
		
		<XmlAttribute("Fk_OfertaCurricular")> _
		Public Property Fk_OfertaCurricular() As Integer
			Get
				' A NULL column comes back as Nothing and is returned as 0, so a stored 0 and a
				' NULL look the same here; Fk_OfertaCurricularHasValue tells them apart.
				Dim temp As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_OfertaCurricular)
				If temp IsNot Nothing Then
					Return temp
				Else
					Return 0
				End If
			End Get
			Set(ByVal value As Integer)
				' The setter takes an Integer, so it cannot write NULL; clearing the column goes
				' through Fk_OfertaCurricularHasValue = False.
				SetColumnValue(Columns.Fk_OfertaCurricular, value)
			End Set
		End Property
		
		<XmlIgnore()> _
		Public Property Fk_OfertaCurricularHasValue() As Boolean
			Get
				If GetColumnValue(Of Integer?)(Columns.Fk_OfertaCurricular) IsNot Nothing Then
					Return True
				End If
				Return False
			End Get
			Set(ByVal value As Boolean)
				' False writes NULL. True turns a NULL into 0 and leaves an existing value alone,
				' so 7 stays 7.
				Dim val As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_OfertaCurricular)
				If Not value Then
					SetColumnValue(Columns.Fk_OfertaCurricular, Nothing)
				ElseIf value And val Is Nothing Then
				        SetColumnValue(Columns.Fk_OfertaCurricular, 0)
				End If
			End Set
		End Property
		
		<XmlAttribute("Numero")> _
		Public Property Numero() As Integer
			Get
				Dim temp As Integer? = GetColumnValue(Of Integer?)(Columns.Numero)
				If temp IsNot Nothing Then
					Return temp
				Else
					Return 0
				End If
			End Get
			Set(ByVal value As Integer)
				SetColumnValue(Columns.Numero, value)
			End Set
		End Property
		
		''' <summary>
		''' XmlIgnore keeps this flag out of XML, so a serialized record carries the Numero
		''' attribute as 0 when the column is NULL.
		''' </summary>
		<XmlIgnore()> _
		Public Property NumeroHasValue() As Boolean
			Get
				If GetColumnValue(Of Integer?)(Columns.Numero) IsNot Nothing Then
					Return True
				End If
				Return False
			End Get
			Set(ByVal value As Boolean)
				Dim val As Integer? = GetColumnValue(Of Integer?)(Columns.Numero)
				If Not value Then
					SetColumnValue(Columns.Numero, Nothing)
				ElseIf value And val Is Nothing Then
				        SetColumnValue(Columns.Numero, 0)
				End If
			End Set
		End Property
		
		#End Region
		
	
		#Region "Inserts, Updates, and Deletes"
		''' <summary>
		''' Inserts a record, can be used with the Object Data Source
		''' </summary>
		Public Shared Sub Insert(ByVal varFk_OfertaCurricular As Integer,varNumero As Integer)
			' Pk_OfertaTurno is left unset because the column is auto-incremented; both other
			' columns go through Integer setters, so passing 0 saves 0 rather than NULL.
			Dim item As OfertaTurno = New OfertaTurno()
			
			item.Fk_OfertaCurricular = varFk_OfertaCurricular
			
			item.Numero = varNumero
			
			' Outside a web request the thread's principal supplies the user name given to Save;
			' inside one, the request's user does.
			If System.Web.HttpContext.Current Is Nothing Then
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            Else
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            End If
		End Sub
		
		''' <summary>
		''' Updates a record, can be used with the Object Data Source
		''' </summary>
		Public Shared Sub Update(ByVal varPk_OfertaTurno As Integer,varFk_OfertaCurricular As Integer,varNumero As Integer)
			Dim item As OfertaTurno = New OfertaTurno()
			
				item.Pk_OfertaTurno = varPk_OfertaTurno
			
				item.Fk_OfertaCurricular = varFk_OfertaCurricular
			
				item.Numero = varNumero
				
				' The record is built, not loaded, so IsNew = False is what makes Save write to
				' the existing row whose key is varPk_OfertaTurno; both other columns take exactly
				' the given values.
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
			''' Visual Basic requires a Structure to declare at least one instance member; x meets
			''' that, while the column names themselves are Shared strings.
			''' </summary>
			Dim x As Integer
			Public Shared Pk_OfertaTurno As String = "PK_OfertaTurno"
			Public Shared Fk_OfertaCurricular As String = "FK_OfertaCurricular"
			Public Shared Numero As String = "Numero"
			
		End Structure
		
		#End Region
		
        Public Shared ReadOnly Property Pk_OfertaTurnoColumn() As TableSchema.TableColumn
            Get
                ' Position 0 is the first column added in GetTableSchema; going through Schema
                ' builds the schema if needed.
                Return Schema.Columns(0)
            End Get
        End Property

        Public Shared ReadOnly Property Fk_OfertaCurricularColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(1)
            End Get
        End Property
        Public Shared ReadOnly Property NumeroColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(2)
            End Get
        End Property


    End Class
	
End Namespace
