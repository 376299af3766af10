' Maps rows of the M_LinhaMatriculaRegistoAvaliacao table onto a SubSonic ActiveRecord class, and
' provides an in-memory filter for a list of Log records. The record class builds its table schema
' once and registers it with the SubSonicProviderTelsaTra provider. Every constructor, the Schema
' property, CreateQuery and the column accessors reach that shared schema through SetSQLProps.
' Typed properties read and write column values by the names kept in the Columns structure,
' turning database NULLs into fallback values and offering a HasValue companion for each nullable
' non-string column. The static Insert and Update methods fill a fresh instance and save it under
' the current user name, while LogCollection.Filter prunes its own items against the where
' conditions held by its ActiveList base.
Imports System.ComponentModel
Imports System.Data.SqlTypes
Imports System.Reflection
Imports System.Xml.Serialization
Imports SubSonic
Imports SubSonic.Utilities
Imports System.Web
Imports System.Threading



Namespace DAL

	''' <summary>
	''' This is an ActiveRecord class which wraps the M_LinhaMatriculaRegistoAvaliacao table.
	''' </summary>
	<Serializable()> _
	Public Class LinhaMatriculaRegistoAvaliacao
		Inherits ActiveRecord(Of LinhaMatriculaRegistoAvaliacao)
			
		#Region ".ctors and Default Settings"
		
		''' <summary>
		''' Builds an unsaved record. The schema is ensured first so the default setters have column
		''' metadata, then code-side defaults are applied, then the object is flagged new so Save
		''' inserts it.
		''' </summary>
		Public Sub New()
			  SetSQLProps()
			  InitSetDefaults()
			  MarkNew()
		End Sub
		
		''' <summary>
		''' Passing True applies column defaults through ForceDefaults instead of SetDefaults, and
		''' passing False applies neither. In both cases the record is marked new.
		''' </summary>
		Public Sub New(useDatabaseDefaults As Boolean)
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
		''' Defaults are applied before the row with this primary key is loaded, so loaded values
		''' replace them. Unlike the parameterless constructor, this one does not call MarkNew.
		''' </summary>
		Public Sub New(keyID As Object)
			 SetSQLProps()
			 InitSetDefaults()
			LoadByKey(keyID)
		End Sub
		
		''' <summary>
		''' Follows the same sequence as the key constructor, but loads by matching columnName
		''' against columnValue.
		''' </summary>
		Public Sub New(columnName As String, columnValue As Object)
			 SetSQLProps()
			 InitSetDefaults()
			LoadByParam(columnName,columnValue)
		End Sub
		
		''' <summary>
		''' Every constructor calls this so the shared schema exists before any column value is read
		''' or set. After the first call, GetTableSchema skips its work.
		''' </summary>
		Protected Shared Sub SetSQLProps()
			GetTableSchema()
		End Sub
		
		#End Region
		
		#Region "Schema and Query Accessor"
	    ''' <summary>
	    ''' Builds the schema lazily when it is reached before any instance exists, for example from
	    ''' CreateQuery or the column accessors.
	    ''' </summary>
	    Public Shared ReadOnly Property Schema() As TableSchema.Table
	        Get
	            If BaseSchema Is Nothing Then
					SetSQLProps()
				End If
	            Return BaseSchema
	        End Get
	    End Property
	    
		''' <summary>
		''' The body runs only while IsSchemaInitialized is false, so the table definition and
		''' provider registration happen once for the type. Columns are added in a fixed order (the
		''' primary key at index 0 through FK_Professor at index 6), and the index-based column
		''' accessors below depend on that order.
		''' </summary>
		Private Shared Sub GetTableSchema()			
			If Not IsSchemaInitialized Then
				'Schema declaration
				Dim schemaTable As New TableSchema.Table("M_LinhaMatriculaRegistoAvaliacao", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
				schemaTable.Columns = New TableSchema.TableColumnCollection()
				schemaTable.SchemaName = "dbo"
				'columns
				
				Dim colvarPkLinhaMatriculaRegistoAvaliacao As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
				colvarPkLinhaMatriculaRegistoAvaliacao.ColumnName = "PK_LinhaMatriculaRegistoAvaliacao"
				colvarPkLinhaMatriculaRegistoAvaliacao.DataType = DbType.Int32
				colvarPkLinhaMatriculaRegistoAvaliacao.MaxLength = 0
				' The database generates this key, so Insert leaves it unset.
				colvarPkLinhaMatriculaRegistoAvaliacao.AutoIncrement = True
				colvarPkLinhaMatriculaRegistoAvaliacao.IsNullable = False
				colvarPkLinhaMatriculaRegistoAvaliacao.IsPrimaryKey = True
				colvarPkLinhaMatriculaRegistoAvaliacao.IsForeignKey = False
				colvarPkLinhaMatriculaRegistoAvaliacao.IsReadOnly = False
				schemaTable.Columns.Add(colvarPkLinhaMatriculaRegistoAvaliacao)
				
				Dim colvarFkLinhaMatricula As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
				colvarFkLinhaMatricula.ColumnName = "FK_LinhaMatricula"
				colvarFkLinhaMatricula.DataType = DbType.Int32
				colvarFkLinhaMatricula.MaxLength = 0
				colvarFkLinhaMatricula.AutoIncrement = False
				colvarFkLinhaMatricula.IsNullable = True
				colvarFkLinhaMatricula.IsPrimaryKey = False
				colvarFkLinhaMatricula.IsForeignKey = False
				colvarFkLinhaMatricula.IsReadOnly = False
				schemaTable.Columns.Add(colvarFkLinhaMatricula)
				
				Dim colvarDataAvaliacao As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
				colvarDataAvaliacao.ColumnName = "DataAvaliacao"
				colvarDataAvaliacao.DataType = DbType.DateTime
				colvarDataAvaliacao.MaxLength = 0
				colvarDataAvaliacao.AutoIncrement = False
				colvarDataAvaliacao.IsNullable = True
				colvarDataAvaliacao.IsPrimaryKey = False
				colvarDataAvaliacao.IsForeignKey = False
				colvarDataAvaliacao.IsReadOnly = False
				schemaTable.Columns.Add(colvarDataAvaliacao)
				
				Dim colvarTipoAvaliacao As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
				colvarTipoAvaliacao.ColumnName = "TipoAvaliacao"
				' AnsiString with MaxLength 255 describes a non-Unicode text column of up to 255
				' characters. Comentarios uses the same settings.
				colvarTipoAvaliacao.DataType = DbType.AnsiString
				colvarTipoAvaliacao.MaxLength = 255
				colvarTipoAvaliacao.AutoIncrement = False
				colvarTipoAvaliacao.IsNullable = True
				colvarTipoAvaliacao.IsPrimaryKey = False
				colvarTipoAvaliacao.IsForeignKey = False
				colvarTipoAvaliacao.IsReadOnly = False
				schemaTable.Columns.Add(colvarTipoAvaliacao)
				
				Dim colvarNota As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
				colvarNota.ColumnName = "Nota"
				colvarNota.DataType = DbType.Double
				colvarNota.MaxLength = 0
				colvarNota.AutoIncrement = False
				colvarNota.IsNullable = True
				colvarNota.IsPrimaryKey = False
				colvarNota.IsForeignKey = False
				colvarNota.IsReadOnly = False
				schemaTable.Columns.Add(colvarNota)
				
				Dim colvarComentarios As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
				colvarComentarios.ColumnName = "Comentarios"
				colvarComentarios.DataType = DbType.AnsiString
				colvarComentarios.MaxLength = 255
				colvarComentarios.AutoIncrement = False
				colvarComentarios.IsNullable = True
				colvarComentarios.IsPrimaryKey = False
				colvarComentarios.IsForeignKey = False
				colvarComentarios.IsReadOnly = False
				schemaTable.Columns.Add(colvarComentarios)
				
				Dim colvarFkProfessor As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
				colvarFkProfessor.ColumnName = "FK_Professor"
				colvarFkProfessor.DataType = DbType.Int32
				colvarFkProfessor.MaxLength = 0
				colvarFkProfessor.AutoIncrement = False
				colvarFkProfessor.IsNullable = True
				colvarFkProfessor.IsPrimaryKey = False
				colvarFkProfessor.IsForeignKey = False
				colvarFkProfessor.IsReadOnly = False
				schemaTable.Columns.Add(colvarFkProfessor)
				
				BaseSchema = schemaTable
				'add this schema to the provider
				'so we can query it later
				DataService.Providers("SubSonicProviderTelsaTra").AddSchema("M_LinhaMatriculaRegistoAvaliacao", schemaTable)
			End If
		End Sub
		
		''' <summary>
		''' Reading Schema here makes sure the schema is built before the Query is bound to it.
		''' </summary>
		Public Shared Function CreateQuery() As Query
			Return New Query(Schema)
		End Function
		
		#End Region
		
		#Region "Props"
		
		''' <summary>
		''' This is a non-nullable identity column, so it is read as a plain Integer and has no
		''' HasValue companion.
		''' </summary>
		<XmlAttribute("Pk_LinhaMatriculaRegistoAvaliacao")> _
		Public Property Pk_LinhaMatriculaRegistoAvaliacao As Integer
			Get
				Return GetColumnValue(Of Integer)(Columns.Pk_LinhaMatriculaRegistoAvaliacao)
			End Get
			Set(ByVal value As Integer)
				SetColumnValue(Columns.Pk_LinhaMatriculaRegistoAvaliacao, value)
			End Set
		End Property
		
		<XmlAttribute("Fk_LinhaMatricula")> _
		Public Property Fk_LinhaMatricula As Integer
			Get
				' A NULL comes back as an empty Integer?. Returning Nothing from an Integer
				' property yields 0, so a NULL FK_LinhaMatricula and a stored 0 look the same
				' here. Use Fk_LinhaMatriculaHasValue to tell them apart.
				Dim colvalue As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_LinhaMatricula)
				If colvalue.HasValue Then
					Return colvalue.Value
				Else
					Return Nothing
				End If
			End Get
			Set(ByVal value As Integer)
				SetColumnValue(Columns.Fk_LinhaMatricula, value)
			End Set
		End Property
		
		''' <summary>
		''' Reports whether the column is non-NULL. Setting False writes NULL. Setting True on a
		''' NULL column writes 0, and leaves an existing value unchanged.
		''' </summary>
		<XmlIgnore()> _
		Public Property Fk_LinhaMatriculaHasValue As Boolean
			Get
				If GetColumnValue(Of Integer?)(Columns.Fk_LinhaMatricula) IsNot Nothing Then
					Return True
				Else
					Return False
				End If
			End Get
			Set(ByVal value As Boolean)
				Dim val As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_LinhaMatricula)
				If Not(value) Then
					' Wants to make nullable (clear current setting)
					SetColumnValue (Columns.Fk_LinhaMatricula, Nothing)
				Else If value And Not val.HasValue Then
					' Wants to make not null and is currently null
					SetColumnValue (Columns.Fk_LinhaMatricula, 0)
				End If
			End Set
		End Property
		
		<XmlAttribute("DataAvaliacao")> _
		Public Property DataAvaliacao As Date
			Get
				' A NULL date is reported as 1 January 1900. For example, a row saved without a
				' date reads back as 1900-01-01 while DataAvaliacaoHasValue is False.
				Dim colvalue As Date? = GetColumnValue(Of Date?)(Columns.DataAvaliacao)
				If colvalue.HasValue Then
					Return colvalue.Value
				Else
					Return New Date(1900, 1, 1)
				End If
			End Get
			Set(ByVal value As Date)
				SetColumnValue(Columns.DataAvaliacao, value)
			End Set
		End Property
		
		<XmlIgnore()> _
		Public Property DataAvaliacaoHasValue As Boolean
			Get
				If GetColumnValue(Of Date?)(Columns.DataAvaliacao) IsNot Nothing Then
					Return True
				Else
					Return False
				End If
			End Get
			Set(ByVal value As Boolean)
				' Setting True on a NULL date writes the same 1900-01-01 value the getter reports
				' for NULL, so the getter returns the same date either way.
				Dim val As Date? = GetColumnValue(Of Date?)(Columns.DataAvaliacao)
				If Not(value) Then
					' Wants to make nullable (clear current setting)
					SetColumnValue (Columns.DataAvaliacao, Nothing)
				Else If value And Not val.HasValue Then
					' Wants to make not null and is currently null
					SetColumnValue (Columns.DataAvaliacao, New Date(1900, 1, 1))
				End If
			End Set
		End Property
		
		<XmlAttribute("TipoAvaliacao")> _
		Public Property TipoAvaliacao As String
			Get
				Return GetColumnValue(Of String)(Columns.TipoAvaliacao)
			End Get
			Set(ByVal value As String)
				SetColumnValue(Columns.TipoAvaliacao, value)
			End Set
		End Property
		
		<XmlAttribute("Nota")> _
		Public Property Nota As Double
			Get
				' Returning Nothing from a Double property yields 0.0. A NULL Nota therefore reads
				' as 0 and cannot be told from a stored 0 without NotaHasValue.
				Dim colvalue As Double? = GetColumnValue(Of Double?)(Columns.Nota)
				If colvalue.HasValue Then
					Return colvalue.Value
				Else
					Return Nothing
				End If
			End Get
			Set(ByVal value As Double)
				SetColumnValue(Columns.Nota, value)
			End Set
		End Property
		
		<XmlIgnore()> _
		Public Property NotaHasValue As Boolean
			Get
				If GetColumnValue(Of Double?)(Columns.Nota) IsNot Nothing Then
					Return True
				Else
					Return False
				End If
			End Get
			Set(ByVal value As Boolean)
				' Follows the same pattern as the other HasValue setters: False writes NULL, and
				' True on a NULL column writes 0.
				Dim val As Double? = GetColumnValue(Of Double?)(Columns.Nota)
				If Not(value) Then
					' Wants to make nullable (clear current setting)
					SetColumnValue (Columns.Nota, Nothing)
				Else If value And Not val.HasValue Then
					' Wants to make not null and is currently null
					SetColumnValue (Columns.Nota, 0)
				End If
			End Set
		End Property
		
		<XmlAttribute("Comentarios")> _
		Public Property Comentarios As String
			Get
				Return GetColumnValue(Of String)(Columns.Comentarios)
			End Get
			Set(ByVal value As String)
				SetColumnValue(Columns.Comentarios, value)
			End Set
		End Property
		
		<XmlAttribute("Fk_Professor")> _
		Public Property Fk_Professor As Integer
			Get
				' Uses the same NULL-to-0 mapping as Fk_LinhaMatricula, so check
				' Fk_ProfessorHasValue before relying on a 0.
				Dim colvalue As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_Professor)
				If colvalue.HasValue Then
					Return colvalue.Value
				Else
					Return Nothing
				End If
			End Get
			Set(ByVal value As Integer)
				SetColumnValue(Columns.Fk_Professor, value)
			End Set
		End Property
		
		<XmlIgnore()> _
		Public Property Fk_ProfessorHasValue As Boolean
			Get
				If GetColumnValue(Of Integer?)(Columns.Fk_Professor) IsNot Nothing Then
					Return True
				Else
					Return False
				End If
			End Get
			Set(ByVal value As Boolean)
				Dim val As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_Professor)
				If Not(value) Then
					' Wants to make nullable (clear current setting)
					SetColumnValue (Columns.Fk_Professor, Nothing)
				Else If value And Not val.HasValue Then
					' Wants to make not null and is currently null
					SetColumnValue (Columns.Fk_Professor, 0)
				End If
			End Set
		End Property
		
		#End Region
		
		#Region "ObjectDataSource support"
		
		''' <summary>
		''' Inserts a record, can be used with the Object Data Source
		''' </summary>
		Public Shared Sub Insert(varFk_LinhaMatricula As Integer,varDataAvaliacao As Date,varTipoAvaliacao As String,varNota As Double,varComentarios As String,varFk_Professor As Integer)
			' Every non-key property is assigned, so the Integer, Date and Double columns of the
			' new row receive values rather than NULL. Only the primary key is left to the
			' database.
			Dim item As LinhaMatriculaRegistoAvaliacao = New LinhaMatriculaRegistoAvaliacao()
				item.Fk_LinhaMatricula = varFk_LinhaMatricula
				item.DataAvaliacao = varDataAvaliacao
				item.TipoAvaliacao = varTipoAvaliacao
				item.Nota = varNota
				item.Comentarios = varComentarios
				item.Fk_Professor = varFk_Professor
			
			' Inside a web request the name comes from the request's user. Elsewhere, such as in a
			' background thread, the thread principal supplies the name passed to Save.
			If HttpContext.Current IsNot Nothing Then
				item.Save(HttpContext.Current.User.Identity.Name)
			Else
				item.Save(Thread.CurrentPrincipal.Identity.Name)
			End If
		End Sub
		
		''' <summary>
		''' Updates a record, can be used with the Object Data Source
		''' </summary>
		Public Shared Sub Update(varPk_LinhaMatriculaRegistoAvaliacao As Integer,varFk_LinhaMatricula As Integer,varDataAvaliacao As Date,varTipoAvaliacao As String,varNota As Double,varComentarios As String,varFk_Professor As Integer)
			' Builds a record from the arguments instead of loading the existing row. All seven
			' columns, including the key, are set from the passed values.
			Dim item As LinhaMatriculaRegistoAvaliacao = New LinhaMatriculaRegistoAvaliacao()
				item.Pk_LinhaMatriculaRegistoAvaliacao = varPk_LinhaMatriculaRegistoAvaliacao
				item.Fk_LinhaMatricula = varFk_LinhaMatricula
				item.DataAvaliacao = varDataAvaliacao
				item.TipoAvaliacao = varTipoAvaliacao
				item.Nota = varNota
				item.Comentarios = varComentarios
				item.Fk_Professor = varFk_Professor
			' The parameterless constructor marked the object new. Clearing IsNew makes Save treat
			' it as an existing row identified by the given primary key instead of inserting a new
			' one.
			item.IsNew = False
			If HttpContext.Current IsNot Nothing Then
				item.Save(HttpContext.Current.User.Identity.Name)
			Else
				item.Save(Thread.CurrentPrincipal.Identity.Name)
			End If
		End Sub
		
		#End Region
		
		#Region "Columns Struct"
		''' <summary>
		''' These accessors index Schema.Columns by position, so each one returns the right column
		''' only while GetTableSchema keeps adding columns in the same order.
		''' </summary>
		Public Shared ReadOnly Property Pk_LinhaMatriculaRegistoAvaliacaoColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(0)
			End Get
		End Property
		
		Public Shared ReadOnly Property Fk_LinhaMatriculaColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(1)
			End Get
		End Property
		
		Public Shared ReadOnly Property DataAvaliacaoColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(2)
			End Get
		End Property
		
		Public Shared ReadOnly Property TipoAvaliacaoColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(3)
			End Get
		End Property
		
		Public Shared ReadOnly Property NotaColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(4)
			End Get
		End Property
		
		Public Shared ReadOnly Property ComentariosColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(5)
			End Get
		End Property
		
		Public Shared ReadOnly Property Fk_ProfessorColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(6)
			End Get
		End Property
		
		#End Region
		
		#Region "Columns Struct"
		''' <summary>
		''' Holds the database column names used by every property getter and setter. They match the
		''' ColumnName values in GetTableSchema, for example uppercase FK_LinhaMatricula behind the
		''' property Fk_LinhaMatricula.
		''' </summary>
		Public Structure Columns
			''' <summary>
			''' A Visual Basic structure must declare at least one instance member, and this field
			''' meets that rule. The members that carry the names are all Shared.
			''' </summary>
			Dim x As Integer
			Public Shared Pk_LinhaMatriculaRegistoAvaliacao As String = "PK_LinhaMatriculaRegistoAvaliacao"
			Public Shared Fk_LinhaMatricula As String = "FK_LinhaMatricula"
			Public Shared DataAvaliacao As String = "DataAvaliacao"
			Public Shared TipoAvaliacao As String = "TipoAvaliacao"
			Public Shared Nota As String = "Nota"
			Public Shared Comentarios As String = "Comentarios"
			Public Shared Fk_Professor As String = "FK_Professor"
		End Structure
		#End Region
		
	End Class

	''' <summary>
	''' Strongly-typed collection for the Log class.
	''' </summary>
	<Serializable()> _
	Public Class LogCollection
		Inherits ActiveList(Of Log, LogCollection)
		Public Sub New()
		End Sub
		
	''' <summary>
	''' Filters an existing collection based on the set criteria. This is an in-memory filter
	''' </summary>
	''' <returns>LogCollection</returns>
		Public Function Filter() As LogCollection
			' Walks from the last item to the first so that removing an item does not shift
			' positions still to be visited. For example, with 5 items, removing index 3 leaves
			' indexes 0 to 2 where they were.
			For i As Integer = Me.Count - 1 To 0 Step -1
				Dim logItem As Log = Me(i)
				For Each wh As Where In wheres
					Dim removeItem As Boolean = False
					' The property is looked up by the condition's column name, ignoring case,
					' among public instance properties.
					Dim pi As PropertyInfo = logItem.GetType().GetProperty(wh.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
					If pi.CanRead Then
						Dim val As Object = pi.GetValue(logItem, Nothing)
						' Only Equals comparisons can remove an item. A condition with any other
						' comparison leaves the item in place whatever its value.
						Select Case wh.Comparison
							Case Comparison.Equals
								' Object.Equals takes the runtime type into account, so a boxed
								' Integer 5 does not equal a Long 5 or the string "5".
								If Not Object.Equals(val, wh.ParameterValue) Then
									removeItem = True
								End If
						End Select
					End If
					' A single failed condition is enough: the item is removed and the remaining
					' conditions are skipped, which makes the conditions combine as AND.
					If removeItem Then
						Me.Remove(logItem)
						Exit For
					End If
				Next
			Next
			' The collection itself is pruned and returned, not a copy, so the caller's list loses
			' the filtered items.
			Return Me
		End Function
		
	End Class
	
End Namespace
