' Maps the M_ProfessorTurno table through SubSonic's ActiveRecord and ActiveList bases:
' ProfessorTurnoCollection holds loaded rows and can prune them in memory, while ProfessorTurno
' represents one row. Every constructor and the shared Schema accessor first make sure the table
' schema is built once and registered with the named data provider, so queries and column lookups
' depend on it. Row values are read and written by column name through GetColumnValue and
' SetColumnValue, with the names kept in the Columns structure. Nullable columns surface as plain
' values with fallback defaults plus paired HasValue flags. Shared Insert and Update methods let a
' data-source control save rows by passing field values.
Imports System
Imports System.Data
Imports System.Collections.Generic
Imports System.Xml.Serialization
Imports SubSonic
Imports SubSonic.Utilities

Namespace DAL
	''' <summary>
	''' Strongly-typed collection for the ProfessorTurno class.
	''' </summary>
	<Serializable> _
	Public Class ProfessorTurnoCollection
		Inherits ActiveList(Of ProfessorTurno, ProfessorTurnoCollection)
		Public Sub New()
		End Sub
		
		''' <summary>
		''' Filters an existing collection based on the set criteria. This is an in-memory filter
		''' </summary>
		''' <returns>ProfessorTurnoCollection</returns>
		Public Function Filter() As ProfessorTurnoCollection
			' Walks from the last index down to zero so that removing the current item never
			' shifts an item that has not yet been visited; a forward loop would skip the element
			' after each removal.
			For i As Integer = Me.Count - 1 To 0 Step -1
				Dim item As ProfessorTurno = Me(i)
				' Each stored criterion is tested in turn, and the item is dropped as soon as one
				' of them fails, so the criteria act as a logical AND.
				For Each where As SubSonic.Where In Me.wheres
					Dim remove As Boolean = False
					' Column names are matched to public instance properties without regard to
					' case, so a criterion on "FK_Professor" reads the Fk_Professor property and
					' therefore sees 0 rather than Nothing for a null column.
					Dim prop As System.Reflection.PropertyInfo = item.GetType().GetProperty(where.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
					If prop.CanRead Then
						Dim val As Object = prop.GetValue(item, Nothing)
						' Only the Equals comparison can mark an item for removal; a criterion
						' with any other comparison leaves every item in place.
						Select Case where.Comparison
							Case SubSonic.Comparison.Equals
								' Object.Equals compares boxed values by type as well as value, so
								' a boxed Long 5 does not equal the Integer 5 returned by an
								' Integer property and would remove the row.
								If Not Object.Equals(val, where.ParameterValue) Then
									remove = True
								End If
							'Other cases can be added here
						End Select
					End If
					If remove Then
						Me.Remove(item)
						' Leaves the criteria loop at once, because the item is already gone and
						' testing it further is pointless.
						Exit For
					End If
				Next
			Next
			' Returns the same instance after pruning it in place rather than a filtered copy.
			Return Me
		End Function
		
	End Class
	
	''' <summary>
	''' This is an ActiveRecord class which wraps the M_ProfessorTurno table.
	''' </summary>
	<Serializable> _
	Public Class ProfessorTurno
		Inherits ActiveRecord(Of ProfessorTurno)
		#Region ".ctors and Default Settings"
		
		''' <summary>
		''' Builds or reuses the schema first because the default and state calls that follow rely
		''' on the column definitions, then marks the record new so a later Save inserts it.
		''' </summary>
		Public Sub New()
			SetSQLProps()
			InitSetDefaults()
			MarkNew()
		End Sub
		
		''' <summary>
		''' When useDatabaseDefaults is True, ForceDefaults replaces SetDefaults; when False,
		''' neither runs, so columns start unset.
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
		''' Fills the record from the row whose primary key equals keyID, after defaults are set so
		''' columns absent from the load keep their defaults.
		''' </summary>
		Public Sub New(ByVal keyID As Object)
			SetSQLProps()
			InitSetDefaults()
			LoadByKey(keyID)
		End Sub
		
		''' <summary>
		''' Loads the record by matching one named column against the given value instead of by
		''' primary key.
		''' </summary>
		Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
			SetSQLProps()
			InitSetDefaults()
			LoadByParam(columnName,columnValue)
		End Sub
		
		''' <summary>
		''' Shared so the static Schema and typed-column accessors can trigger schema setup without
		''' an instance.
		''' </summary>
		Protected Shared Sub SetSQLProps()
			GetTableSchema()
		End Sub
		
#End Region
		
#Region "Schema and Query Accessor"
		''' <summary>
		''' Lazily builds the schema on first access, so static members such as CreateQuery and the
		''' typed column accessors work before any record is constructed.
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
			' The guard makes setup run once; without it each constructor call would rebuild the
			' columns and register the table again.
			If Not IsSchemaInitialized Then
				'Schema declaration
				Dim schema As TableSchema.Table = New TableSchema.Table("M_ProfessorTurno", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
				' Columns are added in a fixed order that the typed column accessors below rely on
				' by index (primary key at 0 up to ModifiedBy at 10); inserting or reordering a
				' column here shifts those accessors onto the wrong columns.
				schema.Columns = New TableSchema.TableColumnCollection()
				schema.SchemaName = "dbo"
				Dim colvarPk_ProfessorTurno As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
				colvarPk_ProfessorTurno.ColumnName = "PK_ProfessorTurno"
				colvarPk_ProfessorTurno.DataType = DbType.Int32
				colvarPk_ProfessorTurno.MaxLength = 0
				' Marked auto-increment, so the database assigns the key on insert and
				' Pk_ProfessorTurno is only meaningful after saving or loading.
				colvarPk_ProfessorTurno.AutoIncrement = True
				colvarPk_ProfessorTurno.IsNullable = False
				colvarPk_ProfessorTurno.IsPrimaryKey = True
				colvarPk_ProfessorTurno.IsForeignKey = False
				colvarPk_ProfessorTurno.IsReadOnly = False
				schema.Columns.Add(colvarPk_ProfessorTurno)
				
				Dim colvarFk_OfertaTurno As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
				colvarFk_OfertaTurno.ColumnName = "FK_OfertaTurno"
				colvarFk_OfertaTurno.DataType = DbType.Int32
				colvarFk_OfertaTurno.MaxLength = 0
				colvarFk_OfertaTurno.AutoIncrement = False
				colvarFk_OfertaTurno.IsNullable = True
				colvarFk_OfertaTurno.IsPrimaryKey = False
				colvarFk_OfertaTurno.IsForeignKey = False
				colvarFk_OfertaTurno.IsReadOnly = False
				schema.Columns.Add(colvarFk_OfertaTurno)
				
				Dim colvarFk_Professor As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
				colvarFk_Professor.ColumnName = "FK_Professor"
				colvarFk_Professor.DataType = DbType.Int32
				colvarFk_Professor.MaxLength = 0
				colvarFk_Professor.AutoIncrement = False
				colvarFk_Professor.IsNullable = True
				colvarFk_Professor.IsPrimaryKey = False
				colvarFk_Professor.IsForeignKey = False
				colvarFk_Professor.IsReadOnly = False
				schema.Columns.Add(colvarFk_Professor)
				
				Dim colvarInicio As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
				colvarInicio.ColumnName = "Inicio"
				colvarInicio.DataType = DbType.DateTime
				colvarInicio.MaxLength = 0
				colvarInicio.AutoIncrement = False
				colvarInicio.IsNullable = True
				colvarInicio.IsPrimaryKey = False
				colvarInicio.IsForeignKey = False
				colvarInicio.IsReadOnly = False
				schema.Columns.Add(colvarInicio)
				
				Dim colvarFim As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
				colvarFim.ColumnName = "Fim"
				colvarFim.DataType = DbType.DateTime
				colvarFim.MaxLength = 0
				colvarFim.AutoIncrement = False
				colvarFim.IsNullable = True
				colvarFim.IsPrimaryKey = False
				colvarFim.IsForeignKey = False
				colvarFim.IsReadOnly = False
				schema.Columns.Add(colvarFim)
				
				Dim colvarActivo As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
				colvarActivo.ColumnName = "Activo"
				colvarActivo.DataType = DbType.Boolean
				colvarActivo.MaxLength = 0
				colvarActivo.AutoIncrement = False
				colvarActivo.IsNullable = True
				colvarActivo.IsPrimaryKey = False
				colvarActivo.IsForeignKey = False
				colvarActivo.IsReadOnly = False
				schema.Columns.Add(colvarActivo)
				
				Dim colvarFk_ProfessorSubstitui As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
				colvarFk_ProfessorSubstitui.ColumnName = "FK_ProfessorSubstitui"
				colvarFk_ProfessorSubstitui.DataType = DbType.Int32
				colvarFk_ProfessorSubstitui.MaxLength = 0
				colvarFk_ProfessorSubstitui.AutoIncrement = False
				colvarFk_ProfessorSubstitui.IsNullable = True
				colvarFk_ProfessorSubstitui.IsPrimaryKey = False
				colvarFk_ProfessorSubstitui.IsForeignKey = False
				colvarFk_ProfessorSubstitui.IsReadOnly = False
				schema.Columns.Add(colvarFk_ProfessorSubstitui)
				
				Dim colvarCreatedOn As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
				colvarCreatedOn.ColumnName = "CreatedOn"
				colvarCreatedOn.DataType = DbType.DateTime
				colvarCreatedOn.MaxLength = 0
				colvarCreatedOn.AutoIncrement = False
				' The only non-nullable column besides the key; together with the getdate()
				' default it means rows get a creation time even when none is supplied.
				colvarCreatedOn.IsNullable = False
				colvarCreatedOn.IsPrimaryKey = False
				colvarCreatedOn.IsForeignKey = False
				colvarCreatedOn.IsReadOnly = False
				colvarCreatedOn.DefaultSetting = "(getdate())"
				schema.Columns.Add(colvarCreatedOn)
				
				Dim colvarCreatedBy As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
				colvarCreatedBy.ColumnName = "CreatedBy"
				colvarCreatedBy.DataType = DbType.AnsiString
				' AnsiString with a length of 50, so user names are stored as non-Unicode text of
				' at most 50 characters.
				colvarCreatedBy.MaxLength = 50
				colvarCreatedBy.AutoIncrement = False
				colvarCreatedBy.IsNullable = True
				colvarCreatedBy.IsPrimaryKey = False
				colvarCreatedBy.IsForeignKey = False
				colvarCreatedBy.IsReadOnly = False
				schema.Columns.Add(colvarCreatedBy)
				
				Dim colvarModifiedOn As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
				colvarModifiedOn.ColumnName = "ModifiedOn"
				colvarModifiedOn.DataType = DbType.DateTime
				colvarModifiedOn.MaxLength = 0
				colvarModifiedOn.AutoIncrement = False
				colvarModifiedOn.IsNullable = True
				colvarModifiedOn.IsPrimaryKey = False
				colvarModifiedOn.IsForeignKey = False
				colvarModifiedOn.IsReadOnly = False
				' Unlike CreatedOn, this column is nullable yet still carries a getdate() default.
				colvarModifiedOn.DefaultSetting = "(getdate())"
				schema.Columns.Add(colvarModifiedOn)
				
				Dim colvarModifiedBy As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
				colvarModifiedBy.ColumnName = "ModifiedBy"
				colvarModifiedBy.DataType = DbType.AnsiString
				colvarModifiedBy.MaxLength = 50
				colvarModifiedBy.AutoIncrement = False
				colvarModifiedBy.IsNullable = True
				colvarModifiedBy.IsPrimaryKey = False
				colvarModifiedBy.IsForeignKey = False
				colvarModifiedBy.IsReadOnly = False
				schema.Columns.Add(colvarModifiedBy)
				
				' BaseSchema is assigned before the provider registration because the next line
				' reads the Schema property; setting it first lets that property return
				' immediately instead of calling SetSQLProps again.
				BaseSchema = schema
				'add this schema to the provider
				'so we can query it later
				DataService.Providers("SubSonicProviderTelsaTra").AddSchema("M_ProfessorTurno",Schema)
			End If
		End Sub
		
		''' <summary>
		''' Touching Schema here ensures the table definition exists before the query is built.
		''' </summary>
		Public Shared Function CreateQuery() As Query
			Return New Query(Schema)
		End Function
		
#End Region
		
#Region "Props"
		
		<XmlAttribute("Pk_ProfessorTurno")> _
		Public Property Pk_ProfessorTurno() As Integer
			Get
				' The key column is not nullable, so it is read as a plain Integer without a
				' fallback.
				Return GetColumnValue(Of Integer)(Columns.Pk_ProfessorTurno)
			End Get
			Set
				SetColumnValue(Columns.Pk_ProfessorTurno, Value)
			End Set
		End Property
		
		<XmlAttribute("Fk_OfertaTurno")> _
		Public Property Fk_OfertaTurno() As Integer
			Get
				' A null foreign-key value is reported as 0, so callers cannot tell null from a
				' stored 0 here and must use Fk_OfertaTurnoHasValue for that.
				Dim result As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_OfertaTurno)
				If Not result.HasValue Then
					Return 0
				Else
					Return result.Value
				End If
			End Get
			Set
				' The setter always stores a number, so assigning this property can never make the
				' column null; setting Fk_OfertaTurnoHasValue to False is the way to clear it.
				SetColumnValue(Columns.Fk_OfertaTurno, Value)
			End Set
		End Property
		
		<XmlIgnore()> _
		Public Property Fk_OfertaTurnoHasValue() As Boolean
			Get
				Return If(GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_OfertaTurno) Is Nothing, False, True)
			End Get
			Set
				' Setting True only fills in 0 when the column is currently null and leaves an
				' existing value untouched; setting False writes Nothing to make the column null.
				If value Then
					if (GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_OfertaTurno) Is nothing) Then
						SetColumnValue(Columns.Fk_OfertaTurno, 0)
					End if 
				Else
					SetColumnValue(Columns.Fk_OfertaTurno, Nothing)
				End If
			End Set
		End Property
		
		<XmlAttribute("Fk_Professor")> _
		Public Property Fk_Professor() As Integer
			Get
				' Like Fk_OfertaTurno, a null value reads as 0, with Fk_ProfessorHasValue telling
				' the two apart.
				Dim result As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Professor)
				If Not result.HasValue Then
					Return 0
				Else
					Return result.Value
				End If
			End Get
			Set
				SetColumnValue(Columns.Fk_Professor, Value)
			End Set
		End Property
		
		<XmlIgnore()> _
		Public Property Fk_ProfessorHasValue() As Boolean
			Get
				Return If(GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Professor) Is Nothing, False, True)
			End Get
			Set
				' True writes 0 only when the column is null; False clears it to Nothing.
				If value Then
					if (GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Professor) Is nothing) Then
						SetColumnValue(Columns.Fk_Professor, 0)
					End if 
				Else
					SetColumnValue(Columns.Fk_Professor, Nothing)
				End If
			End Set
		End Property
		
		<XmlAttribute("Inicio")> _
		Public Property Inicio() As DateTime
			Get
				' A null start date is reported as 1 January 1900, so that date doubles as the "no
				' value" marker when InicioHasValue is not checked.
				Dim result As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.Inicio)
				If Not result.HasValue Then
					Return New DateTime(1900, 1, 1)
				Else
					Return result.Value
				End If
			End Get
			Set
				SetColumnValue(Columns.Inicio, Value)
			End Set
		End Property
		
		<XmlIgnore()> _
		Public Property InicioHasValue() As Boolean
			Get
				Return If(GetColumnValue(Of Nullable(Of DateTime))(Columns.Inicio) Is Nothing, False, True)
			End Get
			Set
				' True writes the 1900-01-01 placeholder only over a null value, so an existing
				' start date survives; False clears the column.
				If value Then
					if (GetColumnValue(Of Nullable(Of DateTime))(Columns.Inicio) Is nothing) Then
						SetColumnValue(Columns.Inicio, New DateTime(1900, 1, 1))
					End if 
				Else
					SetColumnValue(Columns.Inicio, Nothing)
				End If
			End Set
		End Property
		
		<XmlAttribute("Fim")> _
		Public Property Fim() As DateTime
			Get
				' Same fallback as Inicio: null reads as 1 January 1900.
				Dim result As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.Fim)
				If Not result.HasValue Then
					Return New DateTime(1900, 1, 1)
				Else
					Return result.Value
				End If
			End Get
			Set
				SetColumnValue(Columns.Fim, Value)
			End Set
		End Property
		
		<XmlIgnore()> _
		Public Property FimHasValue() As Boolean
			Get
				Return If(GetColumnValue(Of Nullable(Of DateTime))(Columns.Fim) Is Nothing, False, True)
			End Get
			Set
				If value Then
					if (GetColumnValue(Of Nullable(Of DateTime))(Columns.Fim) Is nothing) Then
						SetColumnValue(Columns.Fim, New DateTime(1900, 1, 1))
					End if 
				Else
					SetColumnValue(Columns.Fim, Nothing)
				End If
			End Set
		End Property
		
		<XmlAttribute("Activo")> _
		Public Property Activo() As Boolean
			Get
				' A null flag reads as False, which makes an unknown state look the same as an
				' explicit False unless ActivoHasValue is checked.
				Dim result As Nullable(Of Boolean) = GetColumnValue(Of Nullable(Of Boolean))(Columns.Activo)
				If Not result.HasValue Then
					Return False
				Else
					Return result.Value
				End If
			End Get
			Set
				SetColumnValue(Columns.Activo, Value)
			End Set
		End Property
		
		<XmlIgnore()> _
		Public Property ActivoHasValue() As Boolean
			Get
				Return If(GetColumnValue(Of Nullable(Of Boolean))(Columns.Activo) Is Nothing, False, True)
			End Get
			Set
				If value Then
					if (GetColumnValue(Of Nullable(Of Boolean))(Columns.Activo) Is nothing) Then
						SetColumnValue(Columns.Activo, False)
					End if 
				Else
					SetColumnValue(Columns.Activo, Nothing)
				End If
			End Set
		End Property
		
		<XmlAttribute("Fk_ProfessorSubstitui")> _
		Public Property Fk_ProfessorSubstitui() As Integer
			Get
				' Null reads as 0; pair with Fk_ProfessorSubstituiHasValue to see whether a value
				' is really stored.
				Dim result As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_ProfessorSubstitui)
				If Not result.HasValue Then
					Return 0
				Else
					Return result.Value
				End If
			End Get
			Set
				SetColumnValue(Columns.Fk_ProfessorSubstitui, Value)
			End Set
		End Property
		
		<XmlIgnore()> _
		Public Property Fk_ProfessorSubstituiHasValue() As Boolean
			Get
				Return If(GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_ProfessorSubstitui) Is Nothing, False, True)
			End Get
			Set
				If value Then
					if (GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_ProfessorSubstitui) Is nothing) Then
						SetColumnValue(Columns.Fk_ProfessorSubstitui, 0)
					End if 
				Else
					SetColumnValue(Columns.Fk_ProfessorSubstitui, Nothing)
				End If
			End Set
		End Property
		
		<XmlAttribute("CreatedOn")> _
		Public Property CreatedOn() As DateTime
			Get
				' Read without a nullable wrapper because the schema declares this column not
				' nullable.
				Return GetColumnValue(Of DateTime)(Columns.CreatedOn)
			End Get
			Set
				SetColumnValue(Columns.CreatedOn, Value)
			End Set
		End Property
		
		<XmlAttribute("CreatedBy")> _
		Public Property CreatedBy() As String
			Get
				Return GetColumnValue(Of String)(Columns.CreatedBy)
			End Get
			Set
				SetColumnValue(Columns.CreatedBy, Value)
			End Set
		End Property
		
		<XmlAttribute("ModifiedOn")> _
		Public Property ModifiedOn() As DateTime
			Get
				' Although ModifiedOn is nullable, a missing value reads as 1 January 1900 like
				' the other dates.
				Dim result As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn)
				If Not result.HasValue Then
					Return New DateTime(1900, 1, 1)
				Else
					Return result.Value
				End If
			End Get
			Set
				SetColumnValue(Columns.ModifiedOn, Value)
			End Set
		End Property
		
		<XmlIgnore()> _
		Public Property ModifiedOnHasValue() As Boolean
			Get
				Return If(GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn) Is Nothing, False, True)
			End Get
			Set
				If value Then
					if (GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn) Is nothing) Then
						SetColumnValue(Columns.ModifiedOn, New DateTime(1900, 1, 1))
					End if 
				Else
					SetColumnValue(Columns.ModifiedOn, Nothing)
				End If
			End Set
		End Property
		
		<XmlAttribute("ModifiedBy")> _
		Public Property ModifiedBy() As String
			Get
				Return GetColumnValue(Of String)(Columns.ModifiedBy)
			End Get
			Set
				SetColumnValue(Columns.ModifiedBy, Value)
			End Set
		End Property
		
#End Region
		
		
		
		
#Region "ForeignKey Properties"
		
#End Region
		
		
		
#Region "ObjectDataSource support"
		
		''' <summary>
		''' Inserts a record, can be used with the Object Data Source
		''' </summary>
		Public Shared Sub Insert(ByVal varFk_OfertaTurno As Integer, ByVal varFk_Professor As Integer, ByVal varInicio As DateTime, ByVal varFim As DateTime, ByVal varActivo As Boolean, ByVal varFk_ProfessorSubstitui As Integer, ByVal varCreatedOn As DateTime, ByVal varCreatedBy As String, ByVal varModifiedOn As DateTime, ByVal varModifiedBy As String)
			' The parameterless constructor sets defaults and marks the record new, so the Save
			' below inserts a row rather than updating one.
			Dim item As ProfessorTurno = New ProfessorTurno()
			item.Fk_OfertaTurno = varFk_OfertaTurno
			item.Fk_Professor = varFk_Professor
			item.Inicio = varInicio
			item.Fim = varFim
			item.Activo = varActivo
			' Every nullable column is assigned through its plain setter, so an insert through
			' this method always stores values such as 0 or a date, never null.
			item.Fk_ProfessorSubstitui = varFk_ProfessorSubstitui
			item.CreatedOn = varCreatedOn
			item.CreatedBy = varCreatedBy
			item.ModifiedOn = varModifiedOn
			item.ModifiedBy = varModifiedBy
			' The saving user name comes from the web request's identity when running inside a
			' request and from the thread's principal otherwise.
			If Not System.Web.HttpContext.Current Is Nothing Then
				item.Save(System.Web.HttpContext.Current.User.Identity.Name)
			Else
				item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
			End If
		End Sub
		
		''' <summary>
		''' Updates a record, can be used with the Object Data Source
		''' </summary>
		Public Shared Sub Update(ByVal varPk_ProfessorTurno As Integer, ByVal varFk_OfertaTurno As Integer, ByVal varFk_Professor As Integer, ByVal varInicio As DateTime, ByVal varFim As DateTime, ByVal varActivo As Boolean, ByVal varFk_ProfessorSubstitui As Integer, ByVal varCreatedOn As DateTime, ByVal varCreatedBy As String, ByVal varModifiedOn As DateTime, ByVal varModifiedBy As String)
			' A blank record is built and filled from the arguments instead of being loaded first,
			' so every column, including CreatedOn and CreatedBy, is overwritten with the values
			' passed in.
			Dim item As ProfessorTurno = New ProfessorTurno()
			item.Pk_ProfessorTurno = varPk_ProfessorTurno
			item.Fk_OfertaTurno = varFk_OfertaTurno
			item.Fk_Professor = varFk_Professor
			item.Inicio = varInicio
			item.Fim = varFim
			item.Activo = varActivo
			item.Fk_ProfessorSubstitui = varFk_ProfessorSubstitui
			item.CreatedOn = varCreatedOn
			item.CreatedBy = varCreatedBy
			item.ModifiedOn = varModifiedOn
			item.ModifiedBy = varModifiedBy
			' Clearing IsNew makes Save treat the record as an existing row identified by
			' Pk_ProfessorTurno instead of inserting a new one.
			item.IsNew = False
			If Not System.Web.HttpContext.Current Is Nothing Then
				item.Save(System.Web.HttpContext.Current.User.Identity.Name)
			Else
				item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
			End If
		End Sub
		
#End Region
		
		
		
#Region "Typed Columns"
		
		
		Public Shared ReadOnly Property Pk_ProfessorTurnoColumn() As TableSchema.TableColumn
			Get
				' Index 0 is the primary key because it was the first column added in
				' GetTableSchema; the following accessors depend on that same order.
				Return Schema.Columns(0)
			End Get
		End Property
		
		
		Public Shared ReadOnly Property Fk_OfertaTurnoColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(1)
			End Get
		End Property
		
		
		Public Shared ReadOnly Property Fk_ProfessorColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(2)
			End Get
		End Property
		
		
		Public Shared ReadOnly Property InicioColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(3)
			End Get
		End Property
		
		
		Public Shared ReadOnly Property FimColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(4)
			End Get
		End Property
		
		
		Public Shared ReadOnly Property ActivoColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(5)
			End Get
		End Property
		
		
		Public Shared ReadOnly Property Fk_ProfessorSubstituiColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(6)
			End Get
		End Property
		
		
		Public Shared ReadOnly Property CreatedOnColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(7)
			End Get
		End Property
		
		
		Public Shared ReadOnly Property CreatedByColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(8)
			End Get
		End Property
		
		
		Public Shared ReadOnly Property ModifiedOnColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(9)
			End Get
		End Property
		
		
		Public Shared ReadOnly Property ModifiedByColumn() As TableSchema.TableColumn
			Get
				' Index 10 is the last column added, matching the eleven columns declared in
				' GetTableSchema.
				Return Schema.Columns(10)
			End Get
		End Property
		
#End Region
		
#Region "Columns Struct"
		''' <summary>
		''' Holds the database column names used by the property accessors; each string must match
		''' the ColumnName given in GetTableSchema or reads and writes will target a missing column.
		''' </summary>
		Public Structure Columns
			Public x As Integer
			Public Shared Pk_ProfessorTurno As String = "PK_ProfessorTurno"
			Public Shared Fk_OfertaTurno As String = "FK_OfertaTurno"
			Public Shared Fk_Professor As String = "FK_Professor"
			Public Shared Inicio As String = "Inicio"
			Public Shared Fim As String = "Fim"
			Public Shared Activo As String = "Activo"
			Public Shared Fk_ProfessorSubstitui As String = "FK_ProfessorSubstitui"
			Public Shared CreatedOn As String = "CreatedOn"
			Public Shared CreatedBy As String = "CreatedBy"
			Public Shared ModifiedOn As String = "ModifiedOn"
			Public Shared ModifiedBy As String = "ModifiedBy"
		End Structure
		
#End Region
	End Class
End Namespace
