' Maps the dbo.M_Turma table to a SubSonic ActiveRecord type bound to the provider named
' SubSonicProviderTelsaTra. The table description is built once by GetTableSchema, stored in
' BaseSchema and registered with that provider. Every constructor, the Schema property and
' CreateQuery pass through that one-time build. Typed properties read and write columns through
' the base GetColumnValue and SetColumnValue, using the names kept in the Columns structure, and
' each nullable non-string column has a paired HasValue flag. The shared Insert and Update helpers
' fill a fresh instance from arguments and save it under the current web or thread user name.
Imports SubSonic
Imports SubSonic.DataService
Imports System.Xml.Serialization

Namespace DAL
	''' <summary>
	''' ActiveRecord class which wraps the M_Turma table.
	''' </summary>
	<Serializable()> _
	Public Class Turma
		Inherits ActiveRecord(Of Turma)
		#Region ".ctors and Default Settings"
		
		''' <summary>
		''' Constructor for a new, unsaved row. The schema is ensured first so that SetDefaults and
		''' MarkNew have column definitions to work on. MarkNew flags the instance so that a later
		''' Save inserts rather than updates.
		''' </summary>
		Public Sub New()
			SetSQLProps()
			InitSetDefaults()
			MarkNew()
		End Sub
		
		''' <summary>
		''' Unlike the parameterless constructor, this one never calls SetDefaults. With False, no
		''' defaults are applied at all. With True, the base ForceDefaults is used instead. Either
		''' way the instance is marked new.
		''' </summary>
		Public Sub New(ByVal useDatabaseDefaults as Boolean)
			SetSQLProps()
			if (useDatabaseDefaults) then
				ForceDefaults()
			end if
			MarkNew()
		End Sub
	
		''' <summary>
		''' Shared defaults step for the parameterless constructor and both loading constructors.
		''' </summary>
		Private Sub InitSetDefaults()
			SetDefaults()
		End Sub
		
		''' <summary>
		''' Loads an existing row by its primary key value, PK_Turma. This constructor and the next
		''' do not call MarkNew, so the record's new or existing state comes from the load.
		''' </summary>
		Public Sub New(ByVal keyID As Object)
			SetSQLProps()
			InitSetDefaults()
			LoadByKey(keyID)
		End Sub
		 
		''' <summary>
		''' Loads by an arbitrary column name and value. Pass a name from the Columns structure, for
		''' example Columns.Designacao, so it matches a ColumnName declared in GetTableSchema.
		''' </summary>
		Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
			SetSQLProps()
			InitSetDefaults()
			LoadByParam(columnName, columnValue)
		End Sub
		
		''' <summary>
		''' Each constructor calls this first. It only delegates to GetTableSchema, whose guard
		''' makes every call after the first a no-op, so repeated construction does not rebuild the
		''' column list.
		''' </summary>
		Protected Shared Sub SetSQLProps()
			GetTableSchema()
		End Sub
		
		#End Region
		
		#Region "Schema and Query Accessor"
		''' <summary>
		''' Lazy accessor. If BaseSchema has not been stored yet, it builds it, so shared members
		''' such as CreateQuery and the column accessors below work before any Turma instance has
		''' been constructed.
		''' </summary>
		Public Shared ReadOnly Property Schema() as TableSchema.Table
			Get
				If BaseSchema Is Nothing Then
					SetSQLProps()	
				End If
				Return BaseSchema
			End Get
		End Property
		
		''' <summary>
		''' Builds the table description only while IsSchemaInitialized is false, then stores it in
		''' BaseSchema and registers it with the provider under "M_Turma". The order of the
		''' Columns.Add calls fixes the indexes used by the accessors in the first Columns Struct
		''' region. Inserting or reordering a column here shifts every index after it.
		''' </summary>
		Private Shared Sub GetTableSchema()
			
			If Not IsSchemaInitialized Then
				'Schema declaration
				Dim tblSchema as TableSchema.Table = new TableSchema.Table("M_Turma", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
				tblSchema.Columns = new TableSchema.TableColumnCollection
				tblSchema.SchemaName = "dbo"
				'columns
				
				Dim colvarPkTurma as New TableSchema.TableColumn(tblSchema)
				' PK_Turma is the non-nullable identity key. AutoIncrement means the database
				' assigns it, which is why Insert never sets Pk_Turma.
				colvarPkTurma.ColumnName = "PK_Turma"
				colvarPkTurma.DataType = DbType.Int32
				colvarPkTurma.MaxLength = 0
				colvarPkTurma.AutoIncrement = true
				colvarPkTurma.IsNullable = false
				colvarPkTurma.IsPrimaryKey = true
				colvarPkTurma.IsForeignKey = false
				colvarPkTurma.IsReadOnly = false
				tblSchema.Columns.Add(colvarPkTurma)
				
				Dim colvarFkAno as New TableSchema.TableColumn(tblSchema)
				' FK_Ano and every other column after the key is declared nullable. That is why
				' their properties below come with a HasValue partner, except the three string
				' columns.
				colvarFkAno.ColumnName = "FK_Ano"
				colvarFkAno.DataType = DbType.Int32
				colvarFkAno.MaxLength = 0
				colvarFkAno.AutoIncrement = false
				colvarFkAno.IsNullable = true
				colvarFkAno.IsPrimaryKey = false
				colvarFkAno.IsForeignKey = false
				colvarFkAno.IsReadOnly = false
				tblSchema.Columns.Add(colvarFkAno)
				
				Dim colvarAnoLectivo as New TableSchema.TableColumn(tblSchema)
				colvarAnoLectivo.ColumnName = "AnoLectivo"
				colvarAnoLectivo.DataType = DbType.Int32
				colvarAnoLectivo.MaxLength = 0
				colvarAnoLectivo.AutoIncrement = false
				colvarAnoLectivo.IsNullable = true
				colvarAnoLectivo.IsPrimaryKey = false
				colvarAnoLectivo.IsForeignKey = false
				colvarAnoLectivo.IsReadOnly = false
				tblSchema.Columns.Add(colvarAnoLectivo)
				
				Dim colvarDesignacao as New TableSchema.TableColumn(tblSchema)
				colvarDesignacao.ColumnName = "Designacao"
				' Designacao is a non-Unicode string limited to 50 characters. CreatedBy and
				' ModifiedBy use the same type and length.
				colvarDesignacao.DataType = DbType.AnsiString
				colvarDesignacao.MaxLength = 50
				colvarDesignacao.AutoIncrement = false
				colvarDesignacao.IsNullable = true
				colvarDesignacao.IsPrimaryKey = false
				colvarDesignacao.IsForeignKey = false
				colvarDesignacao.IsReadOnly = false
				tblSchema.Columns.Add(colvarDesignacao)
				
				Dim colvarNumeroOfertaCurso as New TableSchema.TableColumn(tblSchema)
				colvarNumeroOfertaCurso.ColumnName = "NumeroOfertaCurso"
				colvarNumeroOfertaCurso.DataType = DbType.Int32
				colvarNumeroOfertaCurso.MaxLength = 0
				colvarNumeroOfertaCurso.AutoIncrement = false
				colvarNumeroOfertaCurso.IsNullable = true
				colvarNumeroOfertaCurso.IsPrimaryKey = false
				colvarNumeroOfertaCurso.IsForeignKey = false
				colvarNumeroOfertaCurso.IsReadOnly = false
				tblSchema.Columns.Add(colvarNumeroOfertaCurso)
				
				Dim colvarFkProfessorDirectorTurma as New TableSchema.TableColumn(tblSchema)
				colvarFkProfessorDirectorTurma.ColumnName = "FK_ProfessorDirectorTurma"
				colvarFkProfessorDirectorTurma.DataType = DbType.Int32
				colvarFkProfessorDirectorTurma.MaxLength = 0
				colvarFkProfessorDirectorTurma.AutoIncrement = false
				colvarFkProfessorDirectorTurma.IsNullable = true
				colvarFkProfessorDirectorTurma.IsPrimaryKey = false
				colvarFkProfessorDirectorTurma.IsForeignKey = false
				colvarFkProfessorDirectorTurma.IsReadOnly = false
				tblSchema.Columns.Add(colvarFkProfessorDirectorTurma)
				
				Dim colvarFkProfessorDirectorCurso as New TableSchema.TableColumn(tblSchema)
				colvarFkProfessorDirectorCurso.ColumnName = "FK_ProfessorDirectorCurso"
				colvarFkProfessorDirectorCurso.DataType = DbType.Int32
				colvarFkProfessorDirectorCurso.MaxLength = 0
				colvarFkProfessorDirectorCurso.AutoIncrement = false
				colvarFkProfessorDirectorCurso.IsNullable = true
				colvarFkProfessorDirectorCurso.IsPrimaryKey = false
				colvarFkProfessorDirectorCurso.IsForeignKey = false
				colvarFkProfessorDirectorCurso.IsReadOnly = false
				tblSchema.Columns.Add(colvarFkProfessorDirectorCurso)
				
				Dim colvarCreatedOn as New TableSchema.TableColumn(tblSchema)
				colvarCreatedOn.ColumnName = "CreatedOn"
				colvarCreatedOn.DataType = DbType.DateTime
				colvarCreatedOn.MaxLength = 0
				colvarCreatedOn.AutoIncrement = false
				colvarCreatedOn.IsNullable = true
				colvarCreatedOn.IsPrimaryKey = false
				colvarCreatedOn.IsForeignKey = false
				colvarCreatedOn.IsReadOnly = false
				' The (getdate()) expression is recorded as this column's default setting.
				' ModifiedOn carries the same setting below.
				colvarCreatedOn.DefaultSetting = "(getdate())"
				tblSchema.Columns.Add(colvarCreatedOn)
				
				Dim colvarCreatedBy as New TableSchema.TableColumn(tblSchema)
				colvarCreatedBy.ColumnName = "CreatedBy"
				colvarCreatedBy.DataType = DbType.AnsiString
				colvarCreatedBy.MaxLength = 50
				colvarCreatedBy.AutoIncrement = false
				colvarCreatedBy.IsNullable = true
				colvarCreatedBy.IsPrimaryKey = false
				colvarCreatedBy.IsForeignKey = false
				colvarCreatedBy.IsReadOnly = false
				tblSchema.Columns.Add(colvarCreatedBy)
				
				Dim colvarModifiedOn as New TableSchema.TableColumn(tblSchema)
				colvarModifiedOn.ColumnName = "ModifiedOn"
				colvarModifiedOn.DataType = DbType.DateTime
				colvarModifiedOn.MaxLength = 0
				colvarModifiedOn.AutoIncrement = false
				colvarModifiedOn.IsNullable = true
				colvarModifiedOn.IsPrimaryKey = false
				colvarModifiedOn.IsForeignKey = false
				colvarModifiedOn.IsReadOnly = false
				colvarModifiedOn.DefaultSetting = "(getdate())"
				tblSchema.Columns.Add(colvarModifiedOn)
				
				Dim colvarModifiedBy as New TableSchema.TableColumn(tblSchema)
				colvarModifiedBy.ColumnName = "ModifiedBy"
				colvarModifiedBy.DataType = DbType.AnsiString
				colvarModifiedBy.MaxLength = 50
				colvarModifiedBy.AutoIncrement = false
				colvarModifiedBy.IsNullable = true
				colvarModifiedBy.IsPrimaryKey = false
				colvarModifiedBy.IsForeignKey = false
				colvarModifiedBy.IsReadOnly = false
				tblSchema.Columns.Add(colvarModifiedBy)
				
				Dim colvarDTDiaSemanaAtende as New TableSchema.TableColumn(tblSchema)
				colvarDTDiaSemanaAtende.ColumnName = "DTDiaSemanaAtende"
				colvarDTDiaSemanaAtende.DataType = DbType.Int32
				colvarDTDiaSemanaAtende.MaxLength = 0
				colvarDTDiaSemanaAtende.AutoIncrement = false
				colvarDTDiaSemanaAtende.IsNullable = true
				colvarDTDiaSemanaAtende.IsPrimaryKey = false
				colvarDTDiaSemanaAtende.IsForeignKey = false
				colvarDTDiaSemanaAtende.IsReadOnly = false
				tblSchema.Columns.Add(colvarDTDiaSemanaAtende)
				
				Dim colvarFkTempoLectivoDTTempoAtende as New TableSchema.TableColumn(tblSchema)
				colvarFkTempoLectivoDTTempoAtende.ColumnName = "FK_TempoLectivoDTTempoAtende"
				colvarFkTempoLectivoDTTempoAtende.DataType = DbType.Int32
				colvarFkTempoLectivoDTTempoAtende.MaxLength = 0
				colvarFkTempoLectivoDTTempoAtende.AutoIncrement = false
				colvarFkTempoLectivoDTTempoAtende.IsNullable = true
				colvarFkTempoLectivoDTTempoAtende.IsPrimaryKey = false
				colvarFkTempoLectivoDTTempoAtende.IsForeignKey = false
				colvarFkTempoLectivoDTTempoAtende.IsReadOnly = false
				tblSchema.Columns.Add(colvarFkTempoLectivoDTTempoAtende)
				
				Dim colvarGlobalX as New TableSchema.TableColumn(tblSchema)
				' The database column is "Global", while the property, accessor and Columns field
				' use GlobalX, because Global is a Visual Basic keyword.
				colvarGlobalX.ColumnName = "Global"
				colvarGlobalX.DataType = DbType.Boolean
				colvarGlobalX.MaxLength = 0
				colvarGlobalX.AutoIncrement = false
				colvarGlobalX.IsNullable = true
				colvarGlobalX.IsPrimaryKey = false
				colvarGlobalX.IsForeignKey = false
				colvarGlobalX.IsReadOnly = false
				tblSchema.Columns.Add(colvarGlobalX)
				
				Dim colvarExportarMISI as New TableSchema.TableColumn(tblSchema)
				colvarExportarMISI.ColumnName = "ExportarMISI"
				colvarExportarMISI.DataType = DbType.Boolean
				colvarExportarMISI.MaxLength = 0
				colvarExportarMISI.AutoIncrement = false
				colvarExportarMISI.IsNullable = true
				colvarExportarMISI.IsPrimaryKey = false
				colvarExportarMISI.IsForeignKey = false
				colvarExportarMISI.IsReadOnly = false
				tblSchema.Columns.Add(colvarExportarMISI)
				
				' BaseSchema is assigned before the provider registration, so Schema returns this
				' table as soon as the build finishes.
				BaseSchema = tblSchema
				'add this schema to the provider
				'so we can query it later
				DataService.Providers("SubSonicProviderTelsaTra").AddSchema("M_Turma",tblSchema)
			End If
		End Sub
        
		''' <summary>
		''' Returns a SubSonic Query bound to this table. Going through Schema ensures the table
		''' description exists even if no Turma was constructed yet.
		''' </summary>
		Public Shared Function CreateQuery() As Query
			Return New Query(Schema)
		End Function
		#End Region
		
		#Region "Props"
		
		''' <summary>
		''' Pk_Turma has no HasValue partner because its column is not nullable. It is read directly
		''' as Integer, and Update relies on setting it to pick the target row.
		''' </summary>
		<XmlAttribute("Pk_Turma")> _
		Public Property Pk_Turma as Integer 
			Get
				Return GetColumnValue(Of Integer)(Columns.Pk_Turma)
			End Get
			Set
				SetColumnValue(Columns.Pk_Turma, value)
			End Set
		End Property
		<XmlAttribute("Fk_Ano")> _
		Public Property Fk_Ano as Integer 
			Get
				' NULL is collapsed to 0, so a 0 here cannot tell a stored 0 from a missing value.
				' Fk_AnoHasValue is the way to tell them apart. The other Integer properties
				' follow the same pattern.
				Dim varResult as Integer? = GetColumnValue(Of Integer?)(Columns.Fk_Ano)
				If Not varResult.HasValue Then
					Return 0
				Else
					Return varResult.Value
				End If
			End Get
			Set
				' Assigning always writes a concrete Integer, so this setter can never store NULL.
				' To clear the column, set Fk_AnoHasValue to False instead.
				SetColumnValue(Columns.Fk_Ano, value)
			End Set
		End Property
  
		''' <summary>
		''' XmlIgnore keeps these flags out of serialized XML. The XML therefore carries only the
		''' collapsed value, for example 0 when FK_Ano is NULL.
		''' </summary>
		<XmlIgnore()> _
		Public Property Fk_AnoHasValue as Boolean
			Get
				Return If(GetColumnValue(Of Integer?)(Columns.Fk_Ano).HasValue, True, False)
			End Get
			Set
				' Setting False clears the column to NULL. Setting True writes 0 only when the
				' column is currently NULL and leaves an existing value alone. Example: if FK_Ano
				' is 7, setting True keeps 7. If FK_Ano is NULL, setting True stores 0, and the
				' getter then returns 0 while this flag reads True.
				Dim varResult as Integer? = GetColumnValue(Of Integer?)(Columns.Fk_Ano)
				If Not value Then
					SetColumnValue(Columns.Fk_Ano, Nothing)
				ElseIf value And Not varResult.HasValue Then
					SetColumnValue(Columns.Fk_Ano, 0)
				End If
			End Set
		End Property
		<XmlAttribute("AnoLectivo")> _
		Public Property AnoLectivo as Integer 
			Get
				' AnoLectivo reads NULL as 0 like Fk_Ano. No range is enforced, so any Integer
				' passed in is stored.
				Dim varResult as Integer? = GetColumnValue(Of Integer?)(Columns.AnoLectivo)
				If Not varResult.HasValue Then
					Return 0
				Else
					Return varResult.Value
				End If
			End Get
			Set
				SetColumnValue(Columns.AnoLectivo, value)
			End Set
		End Property
  
		<XmlIgnore()> _
		Public Property AnoLectivoHasValue as Boolean
			Get
				Return If(GetColumnValue(Of Integer?)(Columns.AnoLectivo).HasValue, True, False)
			End Get
			Set
				' Same clear-or-fill rule as Fk_AnoHasValue: False stores NULL, and True turns
				' NULL into 0.
				Dim varResult as Integer? = GetColumnValue(Of Integer?)(Columns.AnoLectivo)
				If Not value Then
					SetColumnValue(Columns.AnoLectivo, Nothing)
				ElseIf value And Not varResult.HasValue Then
					SetColumnValue(Columns.AnoLectivo, 0)
				End If
			End Set
		End Property
		<XmlAttribute("Designacao")> _
		Public Property Designacao as String 
			Get
				' Strings are returned as stored, so NULL comes back as Nothing. That is why
				' string columns have no HasValue partner.
				Return GetColumnValue(Of String)(Columns.Designacao)
			End Get
			Set
				SetColumnValue(Columns.Designacao, value)
			End Set
		End Property
		<XmlAttribute("NumeroOfertaCurso")> _
		Public Property NumeroOfertaCurso as Integer 
			Get
				' NumeroOfertaCurso has the same NULL-to-0 collapse, so a 0 here is ambiguous
				' without NumeroOfertaCursoHasValue.
				Dim varResult as Integer? = GetColumnValue(Of Integer?)(Columns.NumeroOfertaCurso)
				If Not varResult.HasValue Then
					Return 0
				Else
					Return varResult.Value
				End If
			End Get
			Set
				SetColumnValue(Columns.NumeroOfertaCurso, value)
			End Set
		End Property
  
		<XmlIgnore()> _
		Public Property NumeroOfertaCursoHasValue as Boolean
			Get
				Return If(GetColumnValue(Of Integer?)(Columns.NumeroOfertaCurso).HasValue, True, False)
			End Get
			Set
				Dim varResult as Integer? = GetColumnValue(Of Integer?)(Columns.NumeroOfertaCurso)
				If Not value Then
					SetColumnValue(Columns.NumeroOfertaCurso, Nothing)
				ElseIf value And Not varResult.HasValue Then
					SetColumnValue(Columns.NumeroOfertaCurso, 0)
				End If
			End Set
		End Property
		<XmlAttribute("Fk_ProfessorDirectorTurma")> _
		Public Property Fk_ProfessorDirectorTurma as Integer 
			Get
				' Fk_ProfessorDirectorTurma and Fk_ProfessorDirectorCurso below both collapse NULL
				' to 0. Callers that treat 0 as "no director" should check the HasValue flag
				' first.
				Dim varResult as Integer? = GetColumnValue(Of Integer?)(Columns.Fk_ProfessorDirectorTurma)
				If Not varResult.HasValue Then
					Return 0
				Else
					Return varResult.Value
				End If
			End Get
			Set
				SetColumnValue(Columns.Fk_ProfessorDirectorTurma, value)
			End Set
		End Property
  
		<XmlIgnore()> _
		Public Property Fk_ProfessorDirectorTurmaHasValue as Boolean
			Get
				Return If(GetColumnValue(Of Integer?)(Columns.Fk_ProfessorDirectorTurma).HasValue, True, False)
			End Get
			Set
				Dim varResult as Integer? = GetColumnValue(Of Integer?)(Columns.Fk_ProfessorDirectorTurma)
				If Not value Then
					SetColumnValue(Columns.Fk_ProfessorDirectorTurma, Nothing)
				ElseIf value And Not varResult.HasValue Then
					SetColumnValue(Columns.Fk_ProfessorDirectorTurma, 0)
				End If
			End Set
		End Property
		<XmlAttribute("Fk_ProfessorDirectorCurso")> _
		Public Property Fk_ProfessorDirectorCurso as Integer 
			Get
				Dim varResult as Integer? = GetColumnValue(Of Integer?)(Columns.Fk_ProfessorDirectorCurso)
				If Not varResult.HasValue Then
					Return 0
				Else
					Return varResult.Value
				End If
			End Get
			Set
				SetColumnValue(Columns.Fk_ProfessorDirectorCurso, value)
			End Set
		End Property
  
		<XmlIgnore()> _
		Public Property Fk_ProfessorDirectorCursoHasValue as Boolean
			Get
				Return If(GetColumnValue(Of Integer?)(Columns.Fk_ProfessorDirectorCurso).HasValue, True, False)
			End Get
			Set
				Dim varResult as Integer? = GetColumnValue(Of Integer?)(Columns.Fk_ProfessorDirectorCurso)
				If Not value Then
					SetColumnValue(Columns.Fk_ProfessorDirectorCurso, Nothing)
				ElseIf value And Not varResult.HasValue Then
					SetColumnValue(Columns.Fk_ProfessorDirectorCurso, 0)
				End If
			End Set
		End Property
		<XmlAttribute("CreatedOn")> _
		Public Property CreatedOn as DateTime 
			Get
				' A NULL date is reported as the fixed date constructed here rather than
				' DateTime.MinValue. That date therefore acts as a "no value" marker, so check
				' CreatedOnHasValue before relying on it.
				Dim varResult as DateTime? = GetColumnValue(Of DateTime?)(Columns.CreatedOn)
				If Not varResult.HasValue Then
					Return New DateTime(1900,01,01)
				Else
					Return varResult.Value
				End If
			End Get
			Set
				SetColumnValue(Columns.CreatedOn, value)
			End Set
		End Property
  
		<XmlIgnore()> _
		Public Property CreatedOnHasValue as Boolean
			Get
				Return If(GetColumnValue(Of DateTime?)(Columns.CreatedOn).HasValue, True, False)
			End Get
			Set
				Dim varResult as DateTime? = GetColumnValue(Of DateTime?)(Columns.CreatedOn)
				If Not value Then
					SetColumnValue(Columns.CreatedOn, Nothing)
				ElseIf value And Not varResult.HasValue Then
					' Setting True on a NULL CreatedOn stores that same marker date. Afterwards
					' the getter returns it and CreatedOnHasValue reads True.
					SetColumnValue(Columns.CreatedOn, New DateTime(1900,01,01))
				End If
			End Set
		End Property
		<XmlAttribute("CreatedBy")> _
		Public Property CreatedBy as String 
			Get
				' CreatedBy is an ordinary string column. Insert and Update assign it only from
				' their argument, separately from the user name they hand to Save.
				Return GetColumnValue(Of String)(Columns.CreatedBy)
			End Get
			Set
				SetColumnValue(Columns.CreatedBy, value)
			End Set
		End Property
		<XmlAttribute("ModifiedOn")> _
		Public Property ModifiedOn as DateTime 
			Get
				' ModifiedOn follows the same marker-date rule as CreatedOn for both its getter
				' and its HasValue setter.
				Dim varResult as DateTime? = GetColumnValue(Of DateTime?)(Columns.ModifiedOn)
				If Not varResult.HasValue Then
					Return New DateTime(1900,01,01)
				Else
					Return varResult.Value
				End If
			End Get
			Set
				SetColumnValue(Columns.ModifiedOn, value)
			End Set
		End Property
  
		<XmlIgnore()> _
		Public Property ModifiedOnHasValue as Boolean
			Get
				Return If(GetColumnValue(Of DateTime?)(Columns.ModifiedOn).HasValue, True, False)
			End Get
			Set
				Dim varResult as DateTime? = GetColumnValue(Of DateTime?)(Columns.ModifiedOn)
				If Not value Then
					SetColumnValue(Columns.ModifiedOn, Nothing)
				ElseIf value And Not varResult.HasValue Then
					SetColumnValue(Columns.ModifiedOn, New DateTime(1900,01,01))
				End If
			End Set
		End Property
		<XmlAttribute("ModifiedBy")> _
		Public Property ModifiedBy as String 
			Get
				Return GetColumnValue(Of String)(Columns.ModifiedBy)
			End Get
			Set
				SetColumnValue(Columns.ModifiedBy, value)
			End Set
		End Property
		<XmlAttribute("DTDiaSemanaAtende")> _
		Public Property DTDiaSemanaAtende as Integer 
			Get
				' Nothing here restricts the range of DTDiaSemanaAtende. Any Integer is accepted,
				' and NULL reads as 0.
				Dim varResult as Integer? = GetColumnValue(Of Integer?)(Columns.DTDiaSemanaAtende)
				If Not varResult.HasValue Then
					Return 0
				Else
					Return varResult.Value
				End If
			End Get
			Set
				SetColumnValue(Columns.DTDiaSemanaAtende, value)
			End Set
		End Property
  
		<XmlIgnore()> _
		Public Property DTDiaSemanaAtendeHasValue as Boolean
			Get
				Return If(GetColumnValue(Of Integer?)(Columns.DTDiaSemanaAtende).HasValue, True, False)
			End Get
			Set
				Dim varResult as Integer? = GetColumnValue(Of Integer?)(Columns.DTDiaSemanaAtende)
				If Not value Then
					SetColumnValue(Columns.DTDiaSemanaAtende, Nothing)
				ElseIf value And Not varResult.HasValue Then
					SetColumnValue(Columns.DTDiaSemanaAtende, 0)
				End If
			End Set
		End Property
		<XmlAttribute("Fk_TempoLectivoDTTempoAtende")> _
		Public Property Fk_TempoLectivoDTTempoAtende as Integer 
			Get
				' Fk_TempoLectivoDTTempoAtende also reads NULL as 0. Use its HasValue flag to tell
				' an unset value from a stored 0.
				Dim varResult as Integer? = GetColumnValue(Of Integer?)(Columns.Fk_TempoLectivoDTTempoAtende)
				If Not varResult.HasValue Then
					Return 0
				Else
					Return varResult.Value
				End If
			End Get
			Set
				SetColumnValue(Columns.Fk_TempoLectivoDTTempoAtende, value)
			End Set
		End Property
  
		<XmlIgnore()> _
		Public Property Fk_TempoLectivoDTTempoAtendeHasValue as Boolean
			Get
				Return If(GetColumnValue(Of Integer?)(Columns.Fk_TempoLectivoDTTempoAtende).HasValue, True, False)
			End Get
			Set
				Dim varResult as Integer? = GetColumnValue(Of Integer?)(Columns.Fk_TempoLectivoDTTempoAtende)
				If Not value Then
					SetColumnValue(Columns.Fk_TempoLectivoDTTempoAtende, Nothing)
				ElseIf value And Not varResult.HasValue Then
					SetColumnValue(Columns.Fk_TempoLectivoDTTempoAtende, 0)
				End If
			End Set
		End Property
		<XmlAttribute("GlobalX")> _
		Public Property GlobalX as Boolean 
			Get
				' Boolean columns collapse NULL to False, so a False from GlobalX may mean the
				' column is unset. GlobalXHasValue tells the two apart.
				Dim varResult as Boolean? = GetColumnValue(Of Boolean?)(Columns.GlobalX)
				If Not varResult.HasValue Then
					Return False
				Else
					Return varResult.Value
				End If
			End Get
			Set
				SetColumnValue(Columns.GlobalX, value)
			End Set
		End Property
  
		<XmlIgnore()> _
		Public Property GlobalXHasValue as Boolean
			Get
				Return If(GetColumnValue(Of Boolean?)(Columns.GlobalX).HasValue, True, False)
			End Get
			Set
				Dim varResult as Boolean? = GetColumnValue(Of Boolean?)(Columns.GlobalX)
				If Not value Then
					SetColumnValue(Columns.GlobalX, Nothing)
				ElseIf value And Not varResult.HasValue Then
					' Setting the flag to True on a NULL column writes False, not True, because
					' the flag only makes the column non-NULL. Example: starting from NULL,
					' GlobalXHasValue = True stores False, after which GlobalX reads False and
					' GlobalXHasValue reads True.
					SetColumnValue(Columns.GlobalX, False)
				End If
			End Set
		End Property
		<XmlAttribute("ExportarMISI")> _
		Public Property ExportarMISI as Boolean 
			Get
				' ExportarMISI follows the same rules as GlobalX: NULL reads as False, and its
				' HasValue setter fills NULL with False.
				Dim varResult as Boolean? = GetColumnValue(Of Boolean?)(Columns.ExportarMISI)
				If Not varResult.HasValue Then
					Return False
				Else
					Return varResult.Value
				End If
			End Get
			Set
				SetColumnValue(Columns.ExportarMISI, value)
			End Set
		End Property
  
		<XmlIgnore()> _
		Public Property ExportarMISIHasValue as Boolean
			Get
				Return If(GetColumnValue(Of Boolean?)(Columns.ExportarMISI).HasValue, True, False)
			End Get
			Set
				Dim varResult as Boolean? = GetColumnValue(Of Boolean?)(Columns.ExportarMISI)
				If Not value Then
					SetColumnValue(Columns.ExportarMISI, Nothing)
				ElseIf value And Not varResult.HasValue Then
					SetColumnValue(Columns.ExportarMISI, False)
				End If
			End Set
		End Property
		
		#End Region
		

		
		#Region "Shared Methods"
		''' <summary>
		''' Inserts a new record with the given values.
		''' </summary>
		Public Shared Sub Insert(ByVal varFk_Ano As Integer, varAnoLectivo As Integer, varDesignacao As String, varNumeroOfertaCurso As Integer, varFk_ProfessorDirectorTurma As Integer, varFk_ProfessorDirectorCurso As Integer, varCreatedOn As DateTime, varCreatedBy As String, varModifiedOn As DateTime, varModifiedBy As String, varDTDiaSemanaAtende As Integer, varFk_TempoLectivoDTTempoAtende As Integer, varGlobalX As Boolean, varExportarMISI As Boolean)
			' New Turma() runs SetDefaults and MarkNew, so Save below issues an insert. Pk_Turma
			' is left for the database to assign.
			Dim varNewRecord As New Turma()
			' Every value column is assigned from a non-nullable argument, so this helper can
			' store NULL only through the three String arguments. For example, passing 0 for
			' varFk_Ano stores 0, not NULL.
			varNewRecord.Fk_Ano = varFk_Ano
			varNewRecord.AnoLectivo = varAnoLectivo
			varNewRecord.Designacao = varDesignacao
			varNewRecord.NumeroOfertaCurso = varNumeroOfertaCurso
			varNewRecord.Fk_ProfessorDirectorTurma = varFk_ProfessorDirectorTurma
			varNewRecord.Fk_ProfessorDirectorCurso = varFk_ProfessorDirectorCurso
			varNewRecord.CreatedOn = varCreatedOn
			varNewRecord.CreatedBy = varCreatedBy
			varNewRecord.ModifiedOn = varModifiedOn
			varNewRecord.ModifiedBy = varModifiedBy
			varNewRecord.DTDiaSemanaAtende = varDTDiaSemanaAtende
			varNewRecord.Fk_TempoLectivoDTTempoAtende = varFk_TempoLectivoDTTempoAtende
			varNewRecord.GlobalX = varGlobalX
			varNewRecord.ExportarMISI = varExportarMISI
	
			' The acting user's name comes from the current web request when one exists, otherwise
			' from the thread principal. This lets the same helper run for web and non-web
			' callers.
			If System.Web.HttpContext.Current IsNot Nothing Then
				varNewRecord.Save(System.Web.HttpContext.Current.User.Identity.Name)
			Else
				varNewRecord.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
			End If
		End Sub
	
		
		''' <summary>
		''' Updates an existing record, identified by its key, with the given values.
		''' </summary>
		Public Shared Sub Update(ByVal varPk_Turma As Integer, varFk_Ano As Integer, varAnoLectivo As Integer, varDesignacao As String, varNumeroOfertaCurso As Integer, varFk_ProfessorDirectorTurma As Integer, varFk_ProfessorDirectorCurso As Integer, varCreatedOn As DateTime, varCreatedBy As String, varModifiedOn As DateTime, varModifiedBy As String, varDTDiaSemanaAtende As Integer, varFk_TempoLectivoDTTempoAtende As Integer, varGlobalX As Boolean, varExportarMISI As Boolean)
			' No existing row is loaded. The instance is built from the arguments alone, so every
			' column, including CreatedOn and CreatedBy, is overwritten with the values passed.
			Dim varNewRecord As New Turma()
			' The key chooses which row is updated. It must match an existing PK_Turma for the
			' update to affect anything.
			varNewRecord.Pk_Turma = varPk_Turma
			varNewRecord.Fk_Ano = varFk_Ano
			varNewRecord.AnoLectivo = varAnoLectivo
			varNewRecord.Designacao = varDesignacao
			varNewRecord.NumeroOfertaCurso = varNumeroOfertaCurso
			varNewRecord.Fk_ProfessorDirectorTurma = varFk_ProfessorDirectorTurma
			varNewRecord.Fk_ProfessorDirectorCurso = varFk_ProfessorDirectorCurso
			varNewRecord.CreatedOn = varCreatedOn
			varNewRecord.CreatedBy = varCreatedBy
			varNewRecord.ModifiedOn = varModifiedOn
			varNewRecord.ModifiedBy = varModifiedBy
			varNewRecord.DTDiaSemanaAtende = varDTDiaSemanaAtende
			varNewRecord.Fk_TempoLectivoDTTempoAtende = varFk_TempoLectivoDTTempoAtende
			varNewRecord.GlobalX = varGlobalX
			varNewRecord.ExportarMISI = varExportarMISI
	
			' The constructor called MarkNew, so IsNew must be cleared here for Save to update the
			' row keyed on Pk_Turma. Without this line, Save would attempt an insert instead.
			varNewRecord.IsNew = False
	
			' The user name is chosen the same way as in Insert.
			If System.Web.HttpContext.Current IsNot Nothing Then
				varNewRecord.Save(System.Web.HttpContext.Current.User.Identity.Name)
			Else
				varNewRecord.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
			End If
		End Sub
		
		#End Region
	
		#Region "Columns Struct"
		''' <summary>
		''' Index 0 is PK_Turma because it was added first in GetTableSchema. Every accessor in this
		''' region relies on that add order.
		''' </summary>
		Public Shared ReadOnly Property Pk_TurmaColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(0)
			End Get
		End Property
		
		Public Shared ReadOnly Property Fk_AnoColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(1)
			End Get
		End Property
		
		Public Shared ReadOnly Property AnoLectivoColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(2)
			End Get
		End Property
		
		Public Shared ReadOnly Property DesignacaoColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(3)
			End Get
		End Property
		
		Public Shared ReadOnly Property NumeroOfertaCursoColumn() As TableSchema.TableColumn
			Get
				' Index 4 is NumeroOfertaCurso, the fifth column added after PK_Turma, FK_Ano,
				' AnoLectivo and Designacao.
				Return Schema.Columns(4)
			End Get
		End Property
		
		Public Shared ReadOnly Property Fk_ProfessorDirectorTurmaColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(5)
			End Get
		End Property
		
		Public Shared ReadOnly Property Fk_ProfessorDirectorCursoColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(6)
			End Get
		End Property
		
		Public Shared ReadOnly Property CreatedOnColumn() As TableSchema.TableColumn
			Get
				' Index 7 is CreatedOn, the first of the four audit columns, which occupy indexes
				' 7 to 10.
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
				Return Schema.Columns(10)
			End Get
		End Property
		
		Public Shared ReadOnly Property DTDiaSemanaAtendeColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(11)
			End Get
		End Property
		
		Public Shared ReadOnly Property Fk_TempoLectivoDTTempoAtendeColumn() As TableSchema.TableColumn
			Get
				Return Schema.Columns(12)
			End Get
		End Property
		
		Public Shared ReadOnly Property GlobalXColumn() As TableSchema.TableColumn
			Get
				' GlobalXColumn returns index 13, the fourteenth column added, whose ColumnName is
				' "Global".
				Return Schema.Columns(13)
			End Get
		End Property
		
		Public Shared ReadOnly Property ExportarMISIColumn() As TableSchema.TableColumn
			Get
				' Index 14 is the last of the fifteen columns added in GetTableSchema, so there is
				' no column beyond it.
				Return Schema.Columns(14)
			End Get
		End Property
		
		#End Region	
	
		#Region "Columns Struct"
		''' <summary>
		''' Holds the database column names as shared strings used by every property getter and
		''' setter. Each must match a ColumnName set in GetTableSchema; for example, GlobalX maps to
		''' "Global". Changing one here without changing the schema breaks that property's reads and
		''' writes.
		''' </summary>
		Public Structure Columns
			''' <summary>
			''' A Visual Basic structure must declare at least one instance member, which this field
			''' provides, since the shared fields below do not count.
			''' </summary>
			Dim x As Integer
			Public Shared Pk_Turma As String = "PK_Turma"
			Public Shared Fk_Ano As String = "FK_Ano"
			Public Shared AnoLectivo As String = "AnoLectivo"
			Public Shared Designacao As String = "Designacao"
			Public Shared NumeroOfertaCurso As String = "NumeroOfertaCurso"
			Public Shared Fk_ProfessorDirectorTurma As String = "FK_ProfessorDirectorTurma"
			Public Shared Fk_ProfessorDirectorCurso As String = "FK_ProfessorDirectorCurso"
			Public Shared CreatedOn As String = "CreatedOn"
			Public Shared CreatedBy As String = "CreatedBy"
			Public Shared ModifiedOn As String = "ModifiedOn"
			Public Shared ModifiedBy As String = "ModifiedBy"
			Public Shared DTDiaSemanaAtende As String = "DTDiaSemanaAtende"
			Public Shared Fk_TempoLectivoDTTempoAtende As String = "FK_TempoLectivoDTTempoAtende"
			Public Shared GlobalX As String = "Global"
			Public Shared ExportarMISI As String = "ExportarMISI"
	
		End Structure
		#End Region	
	End Class
End Namespace
