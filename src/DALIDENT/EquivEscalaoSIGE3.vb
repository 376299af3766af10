' Maps the D_EquivEscalaoSIGE3 table in the dbo schema to a SubSonic ActiveRecord type, with a
' matching list type. The first constructor call or Schema access builds a nine-column table
' description once and registers it with the SubSonicProviderIdentificacao provider. Every typed
' property then reads and writes through the base record's column store, using the names held in
' the Columns structure. Nullable integer and date columns appear as plain values, each paired
' with a HasValue property that shows or clears the null. Shared Insert and Update build a record
' from their arguments and save it under the current user's name, while the list's Filter prunes
' loaded rows in memory.
Imports System.Reflection
Imports System.Xml.Serialization
Imports SubSonic

Namespace DALIDENT
''' <summary>
''' Strongly-typed collection for the EquivEscalaoSIGE3 class.
''' </summary>
<Serializable()> _
Public Class EquivEscalaoSIGE3Collection
    Inherits ActiveList(Of EquivEscalaoSIGE3, EquivEscalaoSIGE3Collection)
    Public Sub New()
    End Sub
   
    ''' <summary>
    ''' Prunes the already loaded rows in place against the collection's wheres list rather than
    ''' querying the database. A row is dropped as soon as one Equals filter fails to match it, and
    ''' rows that pass every filter stay.
    ''' </summary>
    Public Function Filter() As EquivEscalaoSIGE3Collection
        ' Walks from the last index down to 0, so removing the current row never shifts the index
        ' of a row still to be visited.
        For i As Integer = Me.Count - 1 To 0 Step -1
            Dim item As EquivEscalaoSIGE3 = Me(i)
            For Each colFilter As SubSonic.Where In wheres
                Dim remove As Boolean = False
                ' The case-insensitive lookup lets a database column name resolve to its property.
                ' For example, "PK_EquivEscalaoSIGE3" finds the property Pk_EquivEscalaoSIGE3.
                Dim pi As PropertyInfo = item.GetType().GetProperty(colFilter.ColumnName, BindingFlags.IgnoreCase Or BindingFlags.Public Or BindingFlags.Instance)
                If (pi.CanRead) Then
                    Dim val As Object = pi.GetValue(item, Nothing)
                    ' Only Comparison.Equals is handled. Any other comparison leaves remove False,
                    ' so such filters never drop a row.
                    Select Case colFilter.Comparison
                        Case SubSonic.Comparison.Equals
                            ' Object.Equals compares the property value exactly as it is typed. A
                            ' boxed Integer 5 does not equal the string "5", so that row is
                            ' removed. Because the nullable getters return 0 for null, a filter
                            ' value of 0 also matches rows whose column is null.
                            If (Not Object.Equals(val, colFilter.ParameterValue)) Then
                                remove = True
                            End If
                    End Select
                End If
                If remove Then
                    Me.Remove(item)
                    ' The row is already gone, so the remaining filters are skipped for it.
                    Exit For
                End If
            Next
        Next
        ' Returns the same instance that was just mutated, not a copy.
        Return Me
    End Function
End Class

''' <summary>
''' This is an ActiveRecord class which wraps the D_EquivEscalaoSIGE3 table.
''' </summary>
<Serializable()> _
Public Class EquivEscalaoSIGE3
    Inherits ActiveRecord(Of EquivEscalaoSIGE3)
    #Region ".ctors and Default Settings"
    
    ''' <summary>
    ''' A new unsaved record with the defaults from SetDefaults applied. MarkNew makes Save insert
    ''' it.
    ''' </summary>
    Public Sub New()
        SetSQLProps()
        InitSetDefaults()
        MarkNew()
    End Sub
     
    ''' <summary>
    ''' Skips SetDefaults entirely. Passing True applies the database defaults through ForceDefaults
    ''' instead, and passing False leaves the columns unset. Either way the record is marked new.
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
    ''' Loads an existing row by primary key value, after the defaults are set, so the loaded values
    ''' replace them.
    ''' </summary>
    Public Sub New(ByVal keyID As Object)
        SetSQLProps()
        InitSetDefaults()
        LoadByKey(keyID)
    End Sub
     
    ''' <summary>
    ''' Loads by an arbitrary column and value rather than by the key, again after the defaults are
    ''' set.
    ''' </summary>
    Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
        SetSQLProps()
        InitSetDefaults()
        LoadByParam(columnName,columnValue)
    End Sub
    
    Protected Shared Sub SetSQLProps()
        GetTableSchema()
    End Sub
    
#End Region

#Region "Schema and Query Accessor"
	''' <summary>
	''' Builds the schema lazily when BaseSchema is still Nothing, so the shared accessors below
	''' work even before any instance has been created.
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
    ''' Runs its body only while IsSchemaInitialized is False, so the description is built and
    ''' registered with the provider once rather than on every construction.
    ''' </summary>
    Private Shared Sub GetTableSchema()           
        If Not IsSchemaInitialized Then        
            'Schema declaration
            Dim schema As TableSchema.Table = New TableSchema.Table("D_EquivEscalaoSIGE3", TableType.Table, DataService.GetInstance("SubSonicProviderIdentificacao"))
            schema.Columns = New TableSchema.TableColumnCollection()
            schema.SchemaName = "dbo"
            'columns
            
            Dim colvarPkEquivEscalaoSIGE3 As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            ' The order of the Columns.Add calls fixes each column's index. The typed column
            ' accessors read fixed positions 0 to 8, so reordering these blocks changes what those
            ' accessors return.
            colvarPkEquivEscalaoSIGE3.ColumnName = "PK_EquivEscalaoSIGE3"
            colvarPkEquivEscalaoSIGE3.DataType = DbType.Int32
            colvarPkEquivEscalaoSIGE3.MaxLength = 0
            colvarPkEquivEscalaoSIGE3.AutoIncrement = True
            colvarPkEquivEscalaoSIGE3.IsNullable = False
            colvarPkEquivEscalaoSIGE3.IsPrimaryKey = True
            colvarPkEquivEscalaoSIGE3.IsForeignKey = False
            colvarPkEquivEscalaoSIGE3.IsReadOnly = False
            schema.Columns.Add(colvarPkEquivEscalaoSIGE3)
            
            Dim colvarFkEscola As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarFkEscola.ColumnName = "FK_Escola"
            colvarFkEscola.DataType = DbType.Int32
            colvarFkEscola.MaxLength = 0
            colvarFkEscola.AutoIncrement = False
            colvarFkEscola.IsNullable = True
            colvarFkEscola.IsPrimaryKey = False
            colvarFkEscola.IsForeignKey = False
            colvarFkEscola.IsReadOnly = False
            schema.Columns.Add(colvarFkEscola)
            
            Dim colvarAnoLectivo As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarAnoLectivo.ColumnName = "AnoLectivo"
            colvarAnoLectivo.DataType = DbType.Int32
            colvarAnoLectivo.MaxLength = 0
            colvarAnoLectivo.AutoIncrement = False
            colvarAnoLectivo.IsNullable = True
            colvarAnoLectivo.IsPrimaryKey = False
            colvarAnoLectivo.IsForeignKey = False
            colvarAnoLectivo.IsReadOnly = False
            schema.Columns.Add(colvarAnoLectivo)
            
            Dim colvarIDEscalaoNormalSIGE3 As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarIDEscalaoNormalSIGE3.ColumnName = "IDEscalaoNormalSIGE3"
            colvarIDEscalaoNormalSIGE3.DataType = DbType.Int32
            colvarIDEscalaoNormalSIGE3.MaxLength = 0
            colvarIDEscalaoNormalSIGE3.AutoIncrement = False
            colvarIDEscalaoNormalSIGE3.IsNullable = True
            colvarIDEscalaoNormalSIGE3.IsPrimaryKey = False
            colvarIDEscalaoNormalSIGE3.IsForeignKey = False
            colvarIDEscalaoNormalSIGE3.IsReadOnly = False
            schema.Columns.Add(colvarIDEscalaoNormalSIGE3)
            
            Dim colvarEscalaoNormalSIGE3 As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarEscalaoNormalSIGE3.ColumnName = "EscalaoNormalSIGE3"
            colvarEscalaoNormalSIGE3.DataType = DbType.AnsiString
            colvarEscalaoNormalSIGE3.MaxLength = 50
            colvarEscalaoNormalSIGE3.AutoIncrement = False
            colvarEscalaoNormalSIGE3.IsNullable = True
            colvarEscalaoNormalSIGE3.IsPrimaryKey = False
            colvarEscalaoNormalSIGE3.IsForeignKey = False
            colvarEscalaoNormalSIGE3.IsReadOnly = False
            schema.Columns.Add(colvarEscalaoNormalSIGE3)
            
            Dim colvarCreatedOn As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarCreatedOn.ColumnName = "CreatedOn"
            colvarCreatedOn.DataType = DbType.DateTime
            colvarCreatedOn.MaxLength = 0
            colvarCreatedOn.AutoIncrement = False
            colvarCreatedOn.IsNullable = True
            colvarCreatedOn.IsPrimaryKey = False
            colvarCreatedOn.IsForeignKey = False
            colvarCreatedOn.IsReadOnly = False
            schema.Columns.Add(colvarCreatedOn)
            
            Dim colvarCreatedBy As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarCreatedBy.ColumnName = "CreatedBy"
            colvarCreatedBy.DataType = DbType.AnsiString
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
            
            ' Stores the schema as the shared base schema that Schema returns, then registers it
            ' with the provider under the table name.
            BaseSchema = schema
            'add this schema to the provider
            DataService.Providers("SubSonicProviderIdentificacao").AddSchema("D_EquivEscalaoSIGE3",schema)
        End If
    End Sub
    
#End Region

#Region "Query Accessor"
	''' <summary>
	''' A SubSonic Query bound to this table's schema, for building filters outside the instance
	''' methods.
	''' </summary>
	Public Shared Function CreateQuery() As Query
        Return New Query(Schema)
    End Function
#End Region

#Region "Props"
	''' <summary>
	''' The only property read as a plain Integer with no null handling, matching the key column,
	''' which is declared non-nullable and auto-increment.
	''' </summary>
	<XmlAttribute("Pk_EquivEscalaoSIGE3")> _
	Public Property Pk_EquivEscalaoSIGE3() As Integer
		Get
			Return GetColumnValue(Of Integer)(Columns.Pk_EquivEscalaoSIGE3)
		  End Get
		Set
			SetColumnValue(Columns.Pk_EquivEscalaoSIGE3, value)
			End Set
	End Property
	
	<XmlAttribute("Fk_Escola")> _
	Public Property Fk_Escola() As Integer
		Get
			' A null column reads as 0, so a caller cannot tell null from a stored 0 here and must
			' check Fk_EscolaHasValue. The AnoLectivo and IDEscalaoNormalSIGE3 properties follow
			' the same rule.
			Dim c As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Escola)
			If Not c.HasValue Then Return 0 Else Return c.Value
		  End Get
		Set
			SetColumnValue(Columns.Fk_Escola, value)
			End Set
	End Property
	
	
	<XmlIgnore()> _
		Public Property Fk_EscolaHasValue() As Boolean
		Get
		if GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Escola) Is Nothing then return False else return True
		End Get
			Set
            ' Setting False writes null. Setting True writes 0 only when the column is currently
            ' null, and a value that is already present is left alone. The other HasValue setters
            ' behave the same way.
            Dim c As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Escola)
            If Not value
				SetColumnValue(Columns.Fk_Escola, Nothing)
            ElseIf value and c Is Nothing
                SetColumnValue(Columns.Fk_Escola, 0)
            End If
			End Set
		End Property
		
	<XmlAttribute("AnoLectivo")> _
	Public Property AnoLectivo() As Integer
		Get
			Dim c As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.AnoLectivo)
			If Not c.HasValue Then Return 0 Else Return c.Value
		  End Get
		Set
			SetColumnValue(Columns.AnoLectivo, value)
			End Set
	End Property
	
	
	<XmlIgnore()> _
		Public Property AnoLectivoHasValue() As Boolean
		Get
		if GetColumnValue(Of Nullable(Of Integer))(Columns.AnoLectivo) Is Nothing then return False else return True
		End Get
			Set
            Dim c As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.AnoLectivo)
            If Not value
				SetColumnValue(Columns.AnoLectivo, Nothing)
            ElseIf value and c Is Nothing
                SetColumnValue(Columns.AnoLectivo, 0)
            End If
			End Set
		End Property
		
	<XmlAttribute("IDEscalaoNormalSIGE3")> _
	Public Property IDEscalaoNormalSIGE3() As Integer
		Get
			Dim c As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.IDEscalaoNormalSIGE3)
			If Not c.HasValue Then Return 0 Else Return c.Value
		  End Get
		Set
			SetColumnValue(Columns.IDEscalaoNormalSIGE3, value)
			End Set
	End Property
	
	
	<XmlIgnore()> _
		Public Property IDEscalaoNormalSIGE3HasValue() As Boolean
		Get
		if GetColumnValue(Of Nullable(Of Integer))(Columns.IDEscalaoNormalSIGE3) Is Nothing then return False else return True
		End Get
			Set
            Dim c As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.IDEscalaoNormalSIGE3)
            If Not value
				SetColumnValue(Columns.IDEscalaoNormalSIGE3, Nothing)
            ElseIf value and c Is Nothing
                SetColumnValue(Columns.IDEscalaoNormalSIGE3, 0)
            End If
			End Set
		End Property
		
	<XmlAttribute("EscalaoNormalSIGE3")> _
	Public Property EscalaoNormalSIGE3() As String
		Get
			Return GetColumnValue(Of String)(Columns.EscalaoNormalSIGE3)
		  End Get
		Set
			SetColumnValue(Columns.EscalaoNormalSIGE3, value)
			End Set
	End Property
	
	<XmlAttribute("CreatedOn")> _
	Public Property CreatedOn() As DateTime
		Get
		' A null date reads as 1 January 1900, the same placeholder that CreatedOnHasValue writes
		' when it is set to True on a null column.
		Dim c As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn)
		if Not c.HasValue then
    	    Return New DateTime(1900, 1, 1)
    	  else
			Return c.Value
          end if		  
		  End Get
		Set
			SetColumnValue(Columns.CreatedOn, value)
		End Set
	End Property
	
	
	<XmlIgnore()> _
		Public Property CreatedOnHasValue() As Boolean
		Get
		if GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn) Is Nothing then return False else return True
		End Get
			Set
            Dim c As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn)
            If Not value
				SetColumnValue(Columns.CreatedOn, Nothing)
            ElseIf value and c Is Nothing
                SetColumnValue(Columns.CreatedOn, New DateTime(1900, 1, 1))
            End If
			End Set
		End Property
		
	<XmlAttribute("CreatedBy")> _
	Public Property CreatedBy() As String
		Get
			Return GetColumnValue(Of String)(Columns.CreatedBy)
		  End Get
		Set
			SetColumnValue(Columns.CreatedBy, value)
			End Set
	End Property
	
	<XmlAttribute("ModifiedOn")> _
	Public Property ModifiedOn() As DateTime
		Get
		Dim c As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn)
		if Not c.HasValue then
    	    Return New DateTime(1900, 1, 1)
    	  else
			Return c.Value
          end if		  
		  End Get
		Set
			SetColumnValue(Columns.ModifiedOn, value)
		End Set
	End Property
	
	
	<XmlIgnore()> _
		Public Property ModifiedOnHasValue() As Boolean
		Get
		if GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn) Is Nothing then return False else return True
		End Get
			Set
            Dim c As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn)
            If Not value
				SetColumnValue(Columns.ModifiedOn, Nothing)
            ElseIf value and c Is Nothing
                SetColumnValue(Columns.ModifiedOn, New DateTime(1900, 1, 1))
            End If
			End Set
		End Property
		
	<XmlAttribute("ModifiedBy")> _
	Public Property ModifiedBy() As String
		Get
			Return GetColumnValue(Of String)(Columns.ModifiedBy)
		  End Get
		Set
			SetColumnValue(Columns.ModifiedBy, value)
			End Set
	End Property
	
#End Region


	
	'no foreign key tables defined (0)



#Region "Shared Methods"
	
	''' <summary>
	''' Every nullable column is set from a non-nullable argument here, so a row inserted this way
	''' never has a null integer or date; passing 0 stores 0. The parameterless constructor marks
	''' the record new, so Save inserts it.
	''' </summary>
	Public Shared Sub Insert(varFk_Escola As Integer,varAnoLectivo As Integer, varIDEscalaoNormalSIGE3 As Integer, varEscalaoNormalSIGE3 As String, varCreatedOn As DateTime, varCreatedBy As String, varModifiedOn As DateTime, varModifiedBy As String)
		Dim item As New EquivEscalaoSIGE3()
		
		item.Fk_Escola = varFk_Escola
		
		item.AnoLectivo = varAnoLectivo
		
		item.IDEscalaoNormalSIGE3 = varIDEscalaoNormalSIGE3
		
		item.EscalaoNormalSIGE3 = varEscalaoNormalSIGE3
		
		item.CreatedOn = varCreatedOn
		
		item.CreatedBy = varCreatedBy
		
		item.ModifiedOn = varModifiedOn
		
		item.ModifiedBy = varModifiedBy
		
	
		' Uses the web request's user name when there is an HTTP context, and falls back to the
		' thread principal otherwise. The name is passed to Save.
		If System.Web.HttpContext.Current IsNot Nothing
    		item.Save(System.Web.HttpContext.Current.User.Identity.Name)
  		Else
			item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
		End If
	End Sub
	
	''' <summary>
	''' Builds a fresh record without loading the stored row and sets every column from the
	''' arguments, including the key that identifies the row to change.
	''' </summary>
	Public Overloads Shared Sub Update(varPk_EquivEscalaoSIGE3 As Integer,varFk_Escola As Integer,varAnoLectivo As Integer, varIDEscalaoNormalSIGE3 As Integer, varEscalaoNormalSIGE3 As String, varCreatedOn As DateTime, varCreatedBy As String, varModifiedOn As DateTime, varModifiedBy As String)
		Dim item As New EquivEscalaoSIGE3()
		
			item.Pk_EquivEscalaoSIGE3 = varPk_EquivEscalaoSIGE3
		
			item.Fk_Escola = varFk_Escola
		
			item.AnoLectivo = varAnoLectivo
		
			item.IDEscalaoNormalSIGE3 = varIDEscalaoNormalSIGE3
		
			item.EscalaoNormalSIGE3 = varEscalaoNormalSIGE3
		
			item.CreatedOn = varCreatedOn
		
			item.CreatedBy = varCreatedBy
		
			item.ModifiedOn = varModifiedOn
		
			item.ModifiedBy = varModifiedBy
		
		' Clears the new flag that the constructor set, so Save treats the record as an existing
		' row rather than inserting a duplicate.
		item.IsNew = false 
    	If System.Web.HttpContext.Current IsNot Nothing
        	item.Save(System.Web.HttpContext.Current.User.Identity.Name)
      	Else
        	item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
    	End If
	End Sub
	
	
#End Region

#Region "Typed Columns"
	''' <summary>
	''' Returns the column by its position in the schema, so it depends on the Add order in
	''' GetTableSchema.
	''' </summary>
	Public Shared ReadOnly Property Pk_EquivEscalaoSIGE3Column() As TableSchema.TableColumn
		Get
			Return Schema.Columns(0)
		End Get
	End Property
	
	Public Shared ReadOnly Property Fk_EscolaColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(1)
		End Get
	End Property
	
	Public Shared ReadOnly Property AnoLectivoColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(2)
		End Get
	End Property
	
	Public Shared ReadOnly Property IDEscalaoNormalSIGE3Column() As TableSchema.TableColumn
		Get
			Return Schema.Columns(3)
		End Get
	End Property
	
	Public Shared ReadOnly Property EscalaoNormalSIGE3Column() As TableSchema.TableColumn
		Get
			Return Schema.Columns(4)
		End Get
	End Property
	
	Public Shared ReadOnly Property CreatedOnColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(5)
		End Get
	End Property
	
	Public Shared ReadOnly Property CreatedByColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(6)
		End Get
	End Property
	
	Public Shared ReadOnly Property ModifiedOnColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(7)
		End Get
	End Property
	
	Public Shared ReadOnly Property ModifiedByColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(8)
		End Get
	End Property
	
#End Region

#Region "Columns Struct"
	''' <summary>
	''' The shared strings are the column names passed to GetColumnValue and SetColumnValue. Each
	''' one must equal a ColumnName declared in GetTableSchema.
	''' </summary>
	Public Structure Columns
		 ''' <summary>
		 ''' A Visual Basic structure must declare at least one instance member, and this field
		 ''' meets that rule. Nothing reads it.
		 ''' </summary>
		 dim x as integer
		 
		Public Shared Pk_EquivEscalaoSIGE3 as string =  "PK_EquivEscalaoSIGE3" 
		Public Shared Fk_Escola as string =  "FK_Escola" 
		Public Shared AnoLectivo as string =  "AnoLectivo" 
		Public Shared IDEscalaoNormalSIGE3 as string =  "IDEscalaoNormalSIGE3" 
		Public Shared EscalaoNormalSIGE3 as string =  "EscalaoNormalSIGE3" 
		Public Shared CreatedOn as string =  "CreatedOn" 
		Public Shared CreatedBy as string =  "CreatedBy" 
		Public Shared ModifiedOn as string =  "ModifiedOn" 
		Public Shared ModifiedBy as string =  "ModifiedBy" 
		 
	End Structure
	
	#End Region


End Class

End Namespace
