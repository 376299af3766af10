' Maps rows of the P_ProfessorSintesesFaltas table (schema dbo, provider SubSonicProviderTelsaTra)
' to SubSonic ActiveRecord objects, and adds a list type that can prune its loaded items in
' memory. GetTableSchema builds the table description once, stores it in BaseSchema and registers
' it with the provider. The constructors reach it through SetSQLProps, and the Schema property and
' CreateQuery reach it through Schema. Typed properties read and write values by the names in the
' Columns structure, while the column accessor properties fetch schema columns by position, so
' both depend on the order columns are added. Insert and Update fill a record from their arguments
' and save it under the current user name.
Imports System
Imports System.Xml.Serialization
Imports SubSonic
Imports SubSonic.Utilities
Imports System.Collections.Generic

Namespace DAL
''' <summary>
''' Strongly-typed collection for the ProfessorSintesesFalta class.
''' </summary>
<Serializable> _
Public Class ProfessorSintesesFaltaCollection
    Inherits ActiveList(Of ProfessorSintesesFalta, ProfessorSintesesFaltaCollection)
	
	Public Sub New()
	End Sub

    ''' <summary>
    ''' Filters an existing collection based on the set criteria. This is an in-memory filter
    ''' </summary>
    ''' <returns>ProfessorSintesesFaltaCollection</returns>
    Public Function Filter() As ProfessorSintesesFaltaCollection
        ' Walks from the last index down so that removing an item never shifts an index still to
        ' be visited. Example: items with Periodo 1, 2, 1 and one criterion Periodo = 1 visit
        ' index 2 (kept), index 1 (removed), index 0 (kept), leaving two items.
        For i As Integer = Me.Count - 1 To 0 Step -1
            Dim item As ProfessorSintesesFalta = Me(i)
            ' An item stays only if every criterion in wheres holds; the first failing one removes
            ' it, and Exit For skips the remaining criteria for that item.
            For Each test As SubSonic.Where In wheres
                Dim shouldRemove As Boolean = False

                ' The criterion's column name is matched to a public instance property ignoring
                ' case, so a criterion on FK_TipoFalta finds the Fk_TipoFalta property.
                Dim pi As System.Reflection.PropertyInfo = item.GetType().GetProperty(test.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                If pi.CanRead Then
                    Dim propVal As Object = pi.GetValue(item, Nothing)
                    ' Only an Equals comparison can mark the item for removal; any other
                    ' comparison kind leaves it in place.
                    Select Case test.Comparison
                        Case SubSonic.Comparison.Equals
                            ' Object.Equals compares the boxed values, so type and value must both
                            ' match: a boxed Integer 1 does not equal a boxed Long 1.
                            If Not Object.Equals(propVal, test.ParameterValue) Then
                                shouldRemove = True
                            End If
                    End Select
                End If
                If shouldRemove Then
                    Me.Remove(item)
                    Exit For
                End If
            Next
        Next
        ' Returns the same instance after changing it in place, not a filtered copy.
        Return Me
    End Function

End Class
''' <summary>
''' This is an ActiveRecord class which wraps the P_ProfessorSintesesFaltas table.
''' </summary>
<Serializable> _
Public Class ProfessorSintesesFalta
    Inherits ActiveRecord(Of ProfessorSintesesFalta)
#Region ".ctors and Default Settings"

    ''' <summary>
    ''' Builds a new unsaved record: makes sure the schema exists, applies defaults through
    ''' SetDefaults, then marks it new so that Save inserts it.
    ''' </summary>
    Public Sub New()
        SetSQLProps()
        InitSetDefaults()
        MarkNew()
    End Sub

    ''' <summary>
    ''' When useDatabaseDefaults is True the defaults come from ForceDefaults instead of
    ''' SetDefaults; when False no defaults are applied at all.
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
    ''' Loads the row whose primary key equals keyID; defaults are applied first, so loaded column
    ''' values replace them.
    ''' </summary>
    Public Sub New(ByVal keyID As Object)
        SetSQLProps()
		InitSetDefaults()
        LoadByKey(keyID)
    End Sub
	
    ''' <summary>
    ''' Loads by matching columnName against columnValue instead of by the key.
    ''' </summary>
    Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
        SetSQLProps()
		InitSetDefaults()
        LoadByParam(columnName,columnValue)
    End Sub
	
    ''' <summary>
    ''' Runs before any use of BaseSchema so that the table description exists; the guard inside
    ''' GetTableSchema makes repeated calls cost only a check.
    ''' </summary>
    Protected Shared Sub SetSQLProps()
        GetTableSchema()
    End Sub
#End Region

#Region "Schema and Query Accessor"

    ''' <summary>
    ''' Builds the schema lazily on first read, so shared members such as CreateQuery and the column
    ''' accessors work before any instance has been constructed.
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
        ' Builds the column list once per process; later calls see IsSchemaInitialized and do
        ' nothing.
        If Not IsSchemaInitialized Then
            'Schema declaration
            Dim schemaTable As TableSchema.Table = New TableSchema.Table("P_ProfessorSintesesFaltas", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
            schemaTable.Columns = New TableSchema.TableColumnCollection()
            schemaTable.SchemaName = "dbo"
            'columns
            
            Dim colvarPkProfessorSinteseFalta As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
            colvarPkProfessorSinteseFalta.ColumnName = "PK_ProfessorSinteseFalta"
            colvarPkProfessorSinteseFalta.DataType = DbType.Int32
            colvarPkProfessorSinteseFalta.MaxLength = 0
            ' The database generates the key on insert, so a new record does not need
            ' Pk_ProfessorSinteseFalta set before Save.
            colvarPkProfessorSinteseFalta.AutoIncrement = True
            colvarPkProfessorSinteseFalta.IsNullable = False
            colvarPkProfessorSinteseFalta.IsPrimaryKey = True
            colvarPkProfessorSinteseFalta.IsForeignKey = False
            colvarPkProfessorSinteseFalta.IsReadOnly = False
            schemaTable.Columns.Add(colvarPkProfessorSinteseFalta)
            
            Dim colvarFkProfessorSintese As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
            colvarFkProfessorSintese.ColumnName = "FK_ProfessorSintese"
            colvarFkProfessorSintese.DataType = DbType.Int32
            colvarFkProfessorSintese.MaxLength = 0
            colvarFkProfessorSintese.AutoIncrement = False
            ' Every column except the key is nullable, which is why the number and date properties
            ' have HasValue companions.
            colvarFkProfessorSintese.IsNullable = True
            colvarFkProfessorSintese.IsPrimaryKey = False
            colvarFkProfessorSintese.IsForeignKey = False
            colvarFkProfessorSintese.IsReadOnly = False
            schemaTable.Columns.Add(colvarFkProfessorSintese)
            
            Dim colvarFkTipoFalta As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
            colvarFkTipoFalta.ColumnName = "FK_TipoFalta"
            colvarFkTipoFalta.DataType = DbType.Int32
            colvarFkTipoFalta.MaxLength = 0
            colvarFkTipoFalta.AutoIncrement = False
            colvarFkTipoFalta.IsNullable = True
            colvarFkTipoFalta.IsPrimaryKey = False
            colvarFkTipoFalta.IsForeignKey = False
            colvarFkTipoFalta.IsReadOnly = False
            schemaTable.Columns.Add(colvarFkTipoFalta)
            
            Dim colvarPeriodo As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
            colvarPeriodo.ColumnName = "Periodo"
            colvarPeriodo.DataType = DbType.Int32
            colvarPeriodo.MaxLength = 0
            colvarPeriodo.AutoIncrement = False
            colvarPeriodo.IsNullable = True
            colvarPeriodo.IsPrimaryKey = False
            colvarPeriodo.IsForeignKey = False
            colvarPeriodo.IsReadOnly = False
            schemaTable.Columns.Add(colvarPeriodo)
            
            Dim colvarTotalDias As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
            colvarTotalDias.ColumnName = "TotalDias"
            colvarTotalDias.DataType = DbType.Int32
            colvarTotalDias.MaxLength = 0
            colvarTotalDias.AutoIncrement = False
            colvarTotalDias.IsNullable = True
            colvarTotalDias.IsPrimaryKey = False
            colvarTotalDias.IsForeignKey = False
            colvarTotalDias.IsReadOnly = False
            schemaTable.Columns.Add(colvarTotalDias)
            
            Dim colvarCreatedOn As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
            colvarCreatedOn.ColumnName = "CreatedOn"
            colvarCreatedOn.DataType = DbType.DateTime
            colvarCreatedOn.MaxLength = 0
            colvarCreatedOn.AutoIncrement = False
            colvarCreatedOn.IsNullable = True
            colvarCreatedOn.IsPrimaryKey = False
            colvarCreatedOn.IsForeignKey = False
            colvarCreatedOn.IsReadOnly = False
            schemaTable.Columns.Add(colvarCreatedOn)
            
            Dim colvarCreatedBy As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
            colvarCreatedBy.ColumnName = "CreatedBy"
            colvarCreatedBy.DataType = DbType.AnsiString
            ' CreatedBy and ModifiedBy are the only text columns, each limited to 50 characters.
            colvarCreatedBy.MaxLength = 50
            colvarCreatedBy.AutoIncrement = False
            colvarCreatedBy.IsNullable = True
            colvarCreatedBy.IsPrimaryKey = False
            colvarCreatedBy.IsForeignKey = False
            colvarCreatedBy.IsReadOnly = False
            schemaTable.Columns.Add(colvarCreatedBy)
            
            Dim colvarModifiedOn As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
            colvarModifiedOn.ColumnName = "ModifiedOn"
            colvarModifiedOn.DataType = DbType.DateTime
            colvarModifiedOn.MaxLength = 0
            colvarModifiedOn.AutoIncrement = False
            colvarModifiedOn.IsNullable = True
            colvarModifiedOn.IsPrimaryKey = False
            colvarModifiedOn.IsForeignKey = False
            colvarModifiedOn.IsReadOnly = False
            schemaTable.Columns.Add(colvarModifiedOn)
            
            Dim colvarModifiedBy As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
            colvarModifiedBy.ColumnName = "ModifiedBy"
            colvarModifiedBy.DataType = DbType.AnsiString
            colvarModifiedBy.MaxLength = 50
            colvarModifiedBy.AutoIncrement = False
            colvarModifiedBy.IsNullable = True
            colvarModifiedBy.IsPrimaryKey = False
            colvarModifiedBy.IsForeignKey = False
            colvarModifiedBy.IsReadOnly = False
            schemaTable.Columns.Add(colvarModifiedBy)
            
            ' Stored before registration so that Schema returns this table from now on.
            BaseSchema = schemaTable
            'add this schema to the provider
            'so we can query it later
            DataService.Providers("SubSonicProviderTelsaTra").AddSchema("P_ProfessorSintesesFaltas",schemaTable)
        End If
    End Sub

    ''' <summary>
    ''' Returns a new query over this table on each call; reading Schema builds the table
    ''' description first if needed.
    ''' </summary>
    Public Shared Function CreateQuery() As Query
        Return New Query(Schema)
    End Function
#End Region

#Region "Props"
      
    <XmlAttribute("Pk_ProfessorSinteseFalta")> _
    Public Property Pk_ProfessorSinteseFalta As Integer 
	    Get
		    Return GetColumnValue(Of Integer)(Columns.Pk_ProfessorSinteseFalta)
		End Get
		Set(ByVal value As Integer)
            SetColumnValue(Columns.Pk_ProfessorSinteseFalta, value)
		End Set
	End Property
	  
    <XmlAttribute("Fk_ProfessorSintese")> _
    Public Property Fk_ProfessorSintese As Integer 
	    Get
            ' A null column reads as 0, so this getter cannot tell a stored zero from a missing
            ' value; Fk_ProfessorSinteseHasValue does.
            Dim prop As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_ProfessorSintese)
            If Not prop.HasValue Then
                Return 0
            Else
		        Return prop.Value
            End If
		End Get
		Set(ByVal value As Integer)
            ' This setter always stores a number, so it cannot make the column null; that takes
            ' Fk_ProfessorSinteseHasValue = False.
            SetColumnValue(Columns.Fk_ProfessorSintese, value)
		End Set
	End Property
	
    <XmlIgnore()> _
    Public Property Fk_ProfessorSinteseHasValue As Boolean
       Get
            If GetColumnValue(Of Integer?)(Columns.Fk_ProfessorSintese) Is Nothing Then
                Return False
            Else
                Return True
            End If
       End Get
       Set(ByVal value As Boolean)
            ' Setting False stores null; setting True stores 0 only when the column was null and
            ' otherwise keeps the current number. Example: null then True gives 0 with HasValue
            ' True; 7 then True stays 7.
            Dim val As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_ProfessorSintese)
            
            If Not value Then 
                SetColumnValue(Columns.Fk_ProfessorSintese, Nothing)
            Else
                If value And val Is Nothing Then
                    SetColumnValue(Columns.Fk_ProfessorSintese, 0)
                End If
            End If
       End Set
    End Property
	      
    <XmlAttribute("Fk_TipoFalta")> _
    Public Property Fk_TipoFalta As Integer 
	    Get
            ' Same null-to-0 rule as Fk_ProfessorSintese; Fk_TipoFaltaHasValue tells the two cases
            ' apart.
            Dim prop As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_TipoFalta)
            If Not prop.HasValue Then
                Return 0
            Else
		        Return prop.Value
            End If
		End Get
		Set(ByVal value As Integer)
            SetColumnValue(Columns.Fk_TipoFalta, value)
		End Set
	End Property
	
    <XmlIgnore()> _
    Public Property Fk_TipoFaltaHasValue As Boolean
       Get
            If GetColumnValue(Of Integer?)(Columns.Fk_TipoFalta) Is Nothing Then
                Return False
            Else
                Return True
            End If
       End Get
       Set(ByVal value As Boolean)
            ' Same rule as the other HasValue setters: False clears the column to null, True fills
            ' 0 only into a null column.
            Dim val As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_TipoFalta)
            
            If Not value Then 
                SetColumnValue(Columns.Fk_TipoFalta, Nothing)
            Else
                If value And val Is Nothing Then
                    SetColumnValue(Columns.Fk_TipoFalta, 0)
                End If
            End If
       End Set
    End Property
	      
    <XmlAttribute("Periodo")> _
    Public Property Periodo As Integer 
	    Get
            ' A null Periodo reads as 0; PeriodoHasValue shows whether a value is stored.
            Dim prop As Integer? = GetColumnValue(Of Integer?)(Columns.Periodo)
            If Not prop.HasValue Then
                Return 0
            Else
		        Return prop.Value
            End If
		End Get
		Set(ByVal value As Integer)
            SetColumnValue(Columns.Periodo, value)
		End Set
	End Property
	
    <XmlIgnore()> _
    Public Property PeriodoHasValue As Boolean
       Get
            If GetColumnValue(Of Integer?)(Columns.Periodo) Is Nothing Then
                Return False
            Else
                Return True
            End If
       End Get
       Set(ByVal value As Boolean)
            Dim val As Integer? = GetColumnValue(Of Integer?)(Columns.Periodo)
            
            If Not value Then 
                SetColumnValue(Columns.Periodo, Nothing)
            Else
                If value And val Is Nothing Then
                    SetColumnValue(Columns.Periodo, 0)
                End If
            End If
       End Set
    End Property
	      
    <XmlAttribute("TotalDias")> _
    Public Property TotalDias As Integer 
	    Get
            ' A null TotalDias reads as 0; check TotalDiasHasValue before treating 0 as a stored
            ' value.
            Dim prop As Integer? = GetColumnValue(Of Integer?)(Columns.TotalDias)
            If Not prop.HasValue Then
                Return 0
            Else
		        Return prop.Value
            End If
		End Get
		Set(ByVal value As Integer)
            SetColumnValue(Columns.TotalDias, value)
		End Set
	End Property
	
    <XmlIgnore()> _
    Public Property TotalDiasHasValue As Boolean
       Get
            If GetColumnValue(Of Integer?)(Columns.TotalDias) Is Nothing Then
                Return False
            Else
                Return True
            End If
       End Get
       Set(ByVal value As Boolean)
            ' False clears TotalDias to null; True puts 0 into a null column and leaves any stored
            ' number alone.
            Dim val As Integer? = GetColumnValue(Of Integer?)(Columns.TotalDias)
            
            If Not value Then 
                SetColumnValue(Columns.TotalDias, Nothing)
            Else
                If value And val Is Nothing Then
                    SetColumnValue(Columns.TotalDias, 0)
                End If
            End If
       End Set
    End Property
	      
    <XmlAttribute("CreatedOn")> _
    Public Property CreatedOn As Date 
	    Get
            ' A null CreatedOn reads as the fixed placeholder date built here, so compare against
            ' that value or use CreatedOnHasValue to detect a missing date.
            Dim prop As Date? = GetColumnValue(Of Date?)(Columns.CreatedOn)
            If Not prop.HasValue Then
                Return New Date(1900,1,1)
            Else
		        Return prop.Value
            End If
		End Get
		Set(ByVal value As Date)
            SetColumnValue(Columns.CreatedOn, value)
		End Set
	End Property
	
    <XmlIgnore()> _
    Public Property CreatedOnHasValue As Boolean
       Get
            If GetColumnValue(Of Date?)(Columns.CreatedOn) Is Nothing Then
                Return False
            Else
                Return True
            End If
       End Get
       Set(ByVal value As Boolean)
            ' True on a null column stores the same placeholder date the getter returns, so the
            ' getter's result stays the same and only HasValue changes.
            Dim val As Date? = GetColumnValue(Of Date?)(Columns.CreatedOn)
            
            If Not value Then 
                SetColumnValue(Columns.CreatedOn, Nothing)
            Else
                If value And val Is Nothing Then
                    SetColumnValue(Columns.CreatedOn, New Date(1900,1,1))
                End If
            End If
       End Set
    End Property
	      
    <XmlAttribute("CreatedBy")> _
    Public Property CreatedBy As String 
	    Get
		    ' Unlike the number and date columns, the text columns have no substitute value and no
		    ' HasValue property.
		    Return GetColumnValue(Of String)(Columns.CreatedBy)
		End Get
		Set(ByVal value As String)
            SetColumnValue(Columns.CreatedBy, value)
		End Set
	End Property
	  
    <XmlAttribute("ModifiedOn")> _
    Public Property ModifiedOn As Date 
	    Get
            ' Same placeholder rule as CreatedOn: a null ModifiedOn reads as the fixed date built
            ' here.
            Dim prop As Date? = GetColumnValue(Of Date?)(Columns.ModifiedOn)
            If Not prop.HasValue Then
                Return New Date(1900,1,1)
            Else
		        Return prop.Value
            End If
		End Get
		Set(ByVal value As Date)
            SetColumnValue(Columns.ModifiedOn, value)
		End Set
	End Property
	
    <XmlIgnore()> _
    Public Property ModifiedOnHasValue As Boolean
       Get
            If GetColumnValue(Of Date?)(Columns.ModifiedOn) Is Nothing Then
                Return False
            Else
                Return True
            End If
       End Get
       Set(ByVal value As Boolean)
            ' False clears ModifiedOn to null; True fills the placeholder date only into a null
            ' column.
            Dim val As Date? = GetColumnValue(Of Date?)(Columns.ModifiedOn)
            
            If Not value Then 
                SetColumnValue(Columns.ModifiedOn, Nothing)
            Else
                If value And val Is Nothing Then
                    SetColumnValue(Columns.ModifiedOn, New Date(1900,1,1))
                End If
            End If
       End Set
    End Property
	      
    <XmlAttribute("ModifiedBy")> _
    Public Property ModifiedBy As String 
	    Get
		    Return GetColumnValue(Of String)(Columns.ModifiedBy)
		End Get
		Set(ByVal value As String)
            SetColumnValue(Columns.ModifiedBy, value)
		End Set
	End Property
	

#End Region

#Region "ForeignKey Properties"

#End Region

#Region "Helper Methods"
    
    ''' <summary>
    ''' Creates and saves a new row from the arguments, leaving the key to the database. Each
    ''' argument is a plain value, so every nullable column receives a value and none is stored as
    ''' null.
    ''' </summary>
    Public Shared Sub Insert(varFk_ProfessorSintese As Integer, varFk_TipoFalta As Integer, varPeriodo As Integer, varTotalDias As Integer, varCreatedOn As Date, varCreatedBy As String, varModifiedOn As Date, varModifiedBy As String) 
    
        Dim p As New ProfessorSintesesFalta 
        
            
        p.Fk_ProfessorSintese = varFk_ProfessorSintese
        
            
        p.Fk_TipoFalta = varFk_TipoFalta
        
            
        p.Periodo = varPeriodo
        
            
        p.TotalDias = varTotalDias
        
            
        p.CreatedOn = varCreatedOn
        
            
        p.CreatedBy = varCreatedBy
        
            
        p.ModifiedOn = varModifiedOn
        
            
        p.ModifiedBy = varModifiedBy
        
        ' Inside a web request the request user's name is passed to Save; elsewhere the name comes
        ' from the thread's current principal.
        If System.Web.HttpContext.Current IsNot Nothing
            p.Save(System.Web.HttpContext.Current.User.Identity.Name)
        Else
            p.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
        End If
    End Sub
    
    ''' <summary>
    ''' Writes the row whose key is varPk_ProfessorSinteseFalta without reading it first, so every
    ''' column is replaced by the arguments, CreatedOn and CreatedBy included.
    ''' </summary>
    Public Shared Sub Update(varPk_ProfessorSinteseFalta As Integer, varFk_ProfessorSintese As Integer, varFk_TipoFalta As Integer, varPeriodo As Integer, varTotalDias As Integer, varCreatedOn As Date, varCreatedBy As String, varModifiedOn As Date, varModifiedBy As String) 
	    Dim p As New ProfessorSintesesFalta()
		        
            p.Pk_ProfessorSinteseFalta = varPk_ProfessorSinteseFalta
		        
            p.Fk_ProfessorSintese = varFk_ProfessorSintese
		        
            p.Fk_TipoFalta = varFk_TipoFalta
		        
            p.Periodo = varPeriodo
		        
            p.TotalDias = varTotalDias
		        
            p.CreatedOn = varCreatedOn
		        
            p.CreatedBy = varCreatedBy
		        
            p.ModifiedOn = varModifiedOn
		        
            p.ModifiedBy = varModifiedBy
		            
	    ' Clearing IsNew makes Save treat the record as an existing row with this key; otherwise
	    ' Save would try to insert it as new.
	    p.IsNew = False
	
        If System.Web.HttpContext.Current IsNot Nothing
            p.Save(System.Web.HttpContext.Current.User.Identity.Name)
        Else
            p.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
        End If
    End Sub
	

#End Region

#Region "Columns Struct"
    ''' <summary>
    ''' Each accessor picks a column by its position in Schema.Columns, so these indexes must follow
    ''' the order of Columns.Add in GetTableSchema: 0 is the key and 8 is ModifiedBy.
    ''' </summary>
    Public Shared ReadOnly Property Pk_ProfessorSinteseFaltaColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(0)
        End Get
    End Property
    
    Public Shared ReadOnly Property Fk_ProfessorSinteseColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(1)
        End Get
    End Property
    
    Public Shared ReadOnly Property Fk_TipoFaltaColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(2)
        End Get
    End Property
    
    Public Shared ReadOnly Property PeriodoColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(3)
        End Get
    End Property
    
    Public Shared ReadOnly Property TotalDiasColumn() As TableSchema.TableColumn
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
    
    
    ''' <summary>
    ''' Holds the database column names used by the property getters and setters; the names keep the
    ''' table's own case, such as PK_ProfessorSinteseFalta.
    ''' </summary>
    Public Structure Columns
        ''' <summary>
        ''' A Visual Basic structure must declare at least one instance variable, and this field
        ''' supplies it.
        ''' </summary>
        Dim x As Integer
        Public Shared Pk_ProfessorSinteseFalta As String = "PK_ProfessorSinteseFalta"
        Public Shared Fk_ProfessorSintese As String = "FK_ProfessorSintese"
        Public Shared Fk_TipoFalta As String = "FK_TipoFalta"
        Public Shared Periodo As String = "Periodo"
        Public Shared TotalDias As String = "TotalDias"
        Public Shared CreatedOn As String = "CreatedOn"
        Public Shared CreatedBy As String = "CreatedBy"
        Public Shared ModifiedOn As String = "ModifiedOn"
        Public Shared ModifiedBy As String = "ModifiedBy"
    End Structure
#End Region
End Class
End Namespace
