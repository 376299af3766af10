' Maps rows of dbo.M_EquipaPedagogicaSintesesAvaliacao onto a SubSonic active record. A shared
' table schema is built once and registered with the "SubSonicProviderTelsaTra" provider, and
' every constructor, query and typed column accessor reaches it through SetSQLProps or Schema.
' Instance properties read and write values by the names in the Columns structure. Nulls in the
' integer columns read as 0 and nulls in the date columns read as a fixed DateTime, and each
' nullable column has a separate HasValue flag. The shared Insert and Update methods fill a fresh
' instance from plain arguments and save it under the current web user's name or, outside a web
' request, the thread principal's name.
Option Strict Off
Option Explicit On

Imports System
Imports SubSonic
Imports SubSonic.Utilities
Imports System.ComponentModel
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections.Generic
Imports System.Xml.Serialization

Namespace DAL
#Region "Table Struct"
''' <summary>
''' Active record for table dbo.M_EquipaPedagogicaSintesesAvaliacao, reached through the provider
''' named "SubSonicProviderTelsaTra". Each row links one FK_EquipaPedagogicaSinteses to an
''' FK_AvaliacaoQualitativa and an FK_TipoAvaliacaoQualitativa, plus audit fields. The three FK
''' columns are nullable and are not declared as foreign keys in the schema.
''' </summary>
<Serializable()> _
Public Class EquipaPedagogicaSintesesAvaliacao
    Inherits ActiveRecord(Of EquipaPedagogicaSintesesAvaliacao)
#Region ".ctors and Default Settings"
    
    ''' <summary>
    ''' Schema setup runs first so that SetDefaults and MarkNew find the table definition; MarkNew
    ''' flags the record so that Save inserts it.
    ''' </summary>
    Public Sub New()
      SetSQLProps()
      InitSetDefaults()
      MarkNew()
    End Sub
    
    ''' <summary>
    ''' Unlike the parameterless constructor, this one never calls SetDefaults. With
    ''' useDatabaseDefaults True it calls ForceDefaults instead, and with False the columns are left
    ''' unset before MarkNew.
    ''' </summary>
    Public Sub New(ByVal useDatabaseDefaults As Boolean)
      SetSQLProps()
      If useDatabaseDefaults Then
        ForceDefaults()
      End If
      MarkNew()
    End Sub

    ''' <summary>
    ''' Called by three of the four constructors; the one taking useDatabaseDefaults bypasses it.
    ''' </summary>
    Private Sub InitSetDefaults()
      SetDefaults()
    End Sub
    
    ''' <summary>
    ''' Defaults are applied first and then overwritten by whatever LoadByKey reads for this primary
    ''' key value.
    ''' </summary>
    Public Sub New(ByVal keyID as Object)
       SetSQLProps()
       InitSetDefaults()
       LoadByKey(keyID)
    End Sub
    
    ''' <summary>
    ''' columnName is a database column name, such as the values held in Columns, matched against
    ''' columnValue after defaults are applied.
    ''' </summary>
    Public Sub New(ByVal columnName as String, ByVal columnValue as Object)
        SetSQLProps()
        InitSetDefaults()
        LoadByParam(columnName,columnValue)
    End Sub
    
    ''' <summary>
    ''' Every instance path goes through here, but GetTableSchema builds the schema only while
    ''' IsSchemaInitialized is False, so repeated construction reuses one shared definition.
    ''' </summary>
    Protected Shared Sub SetSQLProps()
        GetTableSchema()
    End Sub

#End Region

#Region "Schema and Query Accessor"
	''' <summary>
	''' Builds the schema lazily on first access, because shared callers such as CreateQuery and the
	''' typed column properties may run before any instance exists.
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
    ''' The order of the Columns.Add calls below fixes the indexes used by the typed column
    ''' properties, from PK at 0 to ModifiedBy at 7. Inserting or reordering a column here shifts
    ''' every one of them.
    ''' </summary>
    Private Shared Sub GetTableSchema()           
        If(Not IsSchemaInitialized)Then
            'Schema declaration
            Dim schema As TableSchema.Table = New TableSchema.Table("M_EquipaPedagogicaSintesesAvaliacao", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
            schema.Columns = New TableSchema.TableColumnCollection()
            schema.SchemaName = "dbo"
            'columns
            
            Dim colvarPkEquipaPedagogicaSintesesAvaliacao As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            ' Flagged as the auto-increment primary key and not nullable, so the database assigns
            ' its value on insert.
            colvarPkEquipaPedagogicaSintesesAvaliacao.ColumnName = "PK_EquipaPedagogicaSintesesAvaliacao"
            colvarPkEquipaPedagogicaSintesesAvaliacao.DataType = DbType.Int32
            colvarPkEquipaPedagogicaSintesesAvaliacao.MaxLength = 0
            colvarPkEquipaPedagogicaSintesesAvaliacao.AutoIncrement = true
            colvarPkEquipaPedagogicaSintesesAvaliacao.IsNullable = false
            colvarPkEquipaPedagogicaSintesesAvaliacao.IsPrimaryKey = true
            colvarPkEquipaPedagogicaSintesesAvaliacao.IsForeignKey = false
            colvarPkEquipaPedagogicaSintesesAvaliacao.IsReadOnly = false
            
            schema.Columns.Add(colvarPkEquipaPedagogicaSintesesAvaliacao)
            
            Dim colvarFkEquipaPedagogicaSinteses As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarFkEquipaPedagogicaSinteses.ColumnName = "FK_EquipaPedagogicaSinteses"
            colvarFkEquipaPedagogicaSinteses.DataType = DbType.Int32
            colvarFkEquipaPedagogicaSinteses.MaxLength = 0
            colvarFkEquipaPedagogicaSinteses.AutoIncrement = false
            colvarFkEquipaPedagogicaSinteses.IsNullable = true
            colvarFkEquipaPedagogicaSinteses.IsPrimaryKey = false
            colvarFkEquipaPedagogicaSinteses.IsForeignKey = false
            colvarFkEquipaPedagogicaSinteses.IsReadOnly = false
            
            schema.Columns.Add(colvarFkEquipaPedagogicaSinteses)
            
            Dim colvarFkAvaliacaoQualitativa As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarFkAvaliacaoQualitativa.ColumnName = "FK_AvaliacaoQualitativa"
            colvarFkAvaliacaoQualitativa.DataType = DbType.Int32
            colvarFkAvaliacaoQualitativa.MaxLength = 0
            colvarFkAvaliacaoQualitativa.AutoIncrement = false
            colvarFkAvaliacaoQualitativa.IsNullable = true
            colvarFkAvaliacaoQualitativa.IsPrimaryKey = false
            colvarFkAvaliacaoQualitativa.IsForeignKey = false
            colvarFkAvaliacaoQualitativa.IsReadOnly = false
            
            schema.Columns.Add(colvarFkAvaliacaoQualitativa)
            
            Dim colvarFkTipoAvaliacaoQualitativa As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarFkTipoAvaliacaoQualitativa.ColumnName = "FK_TipoAvaliacaoQualitativa"
            colvarFkTipoAvaliacaoQualitativa.DataType = DbType.Int32
            colvarFkTipoAvaliacaoQualitativa.MaxLength = 0
            colvarFkTipoAvaliacaoQualitativa.AutoIncrement = false
            colvarFkTipoAvaliacaoQualitativa.IsNullable = true
            colvarFkTipoAvaliacaoQualitativa.IsPrimaryKey = false
            colvarFkTipoAvaliacaoQualitativa.IsForeignKey = false
            colvarFkTipoAvaliacaoQualitativa.IsReadOnly = false
            
            schema.Columns.Add(colvarFkTipoAvaliacaoQualitativa)
            
            Dim colvarCreatedOn As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarCreatedOn.ColumnName = "CreatedOn"
            colvarCreatedOn.DataType = DbType.DateTime
            colvarCreatedOn.MaxLength = 0
            colvarCreatedOn.AutoIncrement = false
            colvarCreatedOn.IsNullable = true
            colvarCreatedOn.IsPrimaryKey = false
            colvarCreatedOn.IsForeignKey = false
            colvarCreatedOn.IsReadOnly = false
            
            schema.Columns.Add(colvarCreatedOn)
            
            Dim colvarCreatedBy As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarCreatedBy.ColumnName = "CreatedBy"
            ' A non-Unicode string of at most 50 characters. The CreatedBy setter does not check
            ' this length, and ModifiedBy below has the same limit.
            colvarCreatedBy.DataType = DbType.AnsiString
            colvarCreatedBy.MaxLength = 50
            colvarCreatedBy.AutoIncrement = false
            colvarCreatedBy.IsNullable = true
            colvarCreatedBy.IsPrimaryKey = false
            colvarCreatedBy.IsForeignKey = false
            colvarCreatedBy.IsReadOnly = false
            
            schema.Columns.Add(colvarCreatedBy)
            
            Dim colvarModifiedOn As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarModifiedOn.ColumnName = "ModifiedOn"
            colvarModifiedOn.DataType = DbType.DateTime
            colvarModifiedOn.MaxLength = 0
            colvarModifiedOn.AutoIncrement = false
            colvarModifiedOn.IsNullable = true
            colvarModifiedOn.IsPrimaryKey = false
            colvarModifiedOn.IsForeignKey = false
            colvarModifiedOn.IsReadOnly = false
            
            schema.Columns.Add(colvarModifiedOn)
            
            Dim colvarModifiedBy As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarModifiedBy.ColumnName = "ModifiedBy"
            colvarModifiedBy.DataType = DbType.AnsiString
            colvarModifiedBy.MaxLength = 50
            colvarModifiedBy.AutoIncrement = false
            colvarModifiedBy.IsNullable = true
            colvarModifiedBy.IsPrimaryKey = false
            colvarModifiedBy.IsForeignKey = false
            colvarModifiedBy.IsReadOnly = false
            
            schema.Columns.Add(colvarModifiedBy)
            
            ' Storing the schema in BaseSchema lets Schema return it without rebuilding.
            ' Registering it with the provider makes the table reachable by name through that same
            ' provider.
            BaseSchema = schema
            'add this schema to the provider
            'so we can query it later
            DataService.Providers("SubSonicProviderTelsaTra").AddSchema("M_EquipaPedagogicaSintesesAvaliacao",schema)
        End If
    End Sub
	''' <summary>
	''' Starts a Query over this table and forces schema construction through Schema if no instance
	''' has been created yet.
	''' </summary>
	Public Shared Function CreateQuery() As Query
        Return New Query(Schema)
    End Function
#End Region

#Region "Props"
		  
    ''' <summary>
    ''' Typed as a plain Integer because the column is not nullable. Update sets it to pick the row
    ''' it overwrites.
    ''' </summary>
    <XmlAttribute("Pk_EquipaPedagogicaSintesesAvaliacao")> _
    Public Property Pk_EquipaPedagogicaSintesesAvaliacao() As Integer
		Get
		    Return GetColumnValue(Of Integer)(Columns.Pk_EquipaPedagogicaSintesesAvaliacao)
		End Get
		Set
			SetColumnValue(Columns.Pk_EquipaPedagogicaSintesesAvaliacao, Value)
        End Set
    End Property
    
		  
    ''' <summary>
    ''' A null reads as 0 through GetValueOrDefault, so 0 here may mean either no value or a stored
    ''' 0; Fk_EquipaPedagogicaSintesesHasValue tells them apart. Assigning through this setter
    ''' always stores a non-null value, so copying a null read back writes 0.
    ''' </summary>
    <XmlAttribute("Fk_EquipaPedagogicaSinteses")> _
    Public Property Fk_EquipaPedagogicaSinteses() As Integer
		Get
		    Return GetColumnValue(Of System.Nullable(Of Integer))(Columns.Fk_EquipaPedagogicaSinteses).GetValueOrDefault
		End Get
		Set
			SetColumnValue(Columns.Fk_EquipaPedagogicaSinteses, Value)
		End Set
	End Property
	''' <summary>
	''' Setting False writes Nothing and clears the column. Setting True stores 0 only when the
	''' column is null and leaves an existing value alone. For example, 7 set True stays 7, null set
	''' True becomes 0, and either one set False becomes null.
	''' </summary>
	<XmlIgnore()> _
	Public Property Fk_EquipaPedagogicaSintesesHasValue() As Boolean
		Get
		    Return GetColumnValue(Of System.Nullable(Of Integer))(Columns.Fk_EquipaPedagogicaSinteses).HasValue
		End Get
		Set
			If Not Value Then
				SetColumnValue(Columns.Fk_EquipaPedagogicaSinteses, Nothing)
			Else
			 	' Value is always True in this branch, so the test reduces to the HasValue check;
			 	' CType(Nothing, Integer) is 0 in VB.
			 	If Value And Not GetColumnValue(Of System.Nullable(Of Integer))(Columns.Fk_EquipaPedagogicaSinteses).HasValue Then
			 		SetColumnValue(Columns.Fk_EquipaPedagogicaSinteses, CType(Nothing, Integer))
				End If
			End If
		End Set
	End Property
		  
    ''' <summary>
    ''' Same null handling as Fk_EquipaPedagogicaSinteses: a null reads as 0, and the HasValue
    ''' companion below distinguishes the two cases.
    ''' </summary>
    <XmlAttribute("Fk_AvaliacaoQualitativa")> _
    Public Property Fk_AvaliacaoQualitativa() As Integer
		Get
		    Return GetColumnValue(Of System.Nullable(Of Integer))(Columns.Fk_AvaliacaoQualitativa).GetValueOrDefault
		End Get
		Set
			SetColumnValue(Columns.Fk_AvaliacaoQualitativa, Value)
		End Set
	End Property
	<XmlIgnore()> _
	Public Property Fk_AvaliacaoQualitativaHasValue() As Boolean
		Get
		    Return GetColumnValue(Of System.Nullable(Of Integer))(Columns.Fk_AvaliacaoQualitativa).HasValue
		End Get
		Set
			If Not Value Then
				SetColumnValue(Columns.Fk_AvaliacaoQualitativa, Nothing)
			Else
			 	If Value And Not GetColumnValue(Of System.Nullable(Of Integer))(Columns.Fk_AvaliacaoQualitativa).HasValue Then
			 		SetColumnValue(Columns.Fk_AvaliacaoQualitativa, CType(Nothing, Integer))
				End If
			End If
		End Set
	End Property
		  
    ''' <summary>
    ''' Same null handling as the other FK properties; a stored 0 and a null both read as 0 here.
    ''' </summary>
    <XmlAttribute("Fk_TipoAvaliacaoQualitativa")> _
    Public Property Fk_TipoAvaliacaoQualitativa() As Integer
		Get
		    Return GetColumnValue(Of System.Nullable(Of Integer))(Columns.Fk_TipoAvaliacaoQualitativa).GetValueOrDefault
		End Get
		Set
			SetColumnValue(Columns.Fk_TipoAvaliacaoQualitativa, Value)
		End Set
	End Property
	<XmlIgnore()> _
	Public Property Fk_TipoAvaliacaoQualitativaHasValue() As Boolean
		Get
		    Return GetColumnValue(Of System.Nullable(Of Integer))(Columns.Fk_TipoAvaliacaoQualitativa).HasValue
		End Get
		Set
			If Not Value Then
				SetColumnValue(Columns.Fk_TipoAvaliacaoQualitativa, Nothing)
			Else
			 	If Value And Not GetColumnValue(Of System.Nullable(Of Integer))(Columns.Fk_TipoAvaliacaoQualitativa).HasValue Then
			 		SetColumnValue(Columns.Fk_TipoAvaliacaoQualitativa, CType(Nothing, Integer))
				End If
			End If
		End Set
	End Property
		  
    ''' <summary>
    ''' A null column reads as the fixed DateTime constructed below instead of raising. Copying that
    ''' value back through the setter stores the date itself in place of null.
    ''' </summary>
    <XmlAttribute("CreatedOn")> _
    Public Property CreatedOn() As DateTime
		Get
		    Dim value As System.Nullable(Of DateTime) = GetColumnValue(Of System.Nullable(Of DateTime))(Columns.CreatedOn)
		    If Not value.HasValue Then
		        Return New DateTime(1900, 1, 1)
		    End If
		    Return value.Value
		End Get
		Set
			SetColumnValue(Columns.CreatedOn, Value)
		End Set
	End Property
	''' <summary>
	''' Setting True on a null column writes the same fixed DateTime the getter returns for null.
	''' CreatedOn therefore reads the same before and after, but the column is no longer null.
	''' Setting True on a column that already holds a date changes nothing.
	''' </summary>
	<XmlIgnore()> _
	Public Property CreatedOnHasValue() As Boolean
		Get
		    Return GetColumnValue(Of System.Nullable(Of DateTime))(Columns.CreatedOn).HasValue
		End Get
		Set
			If Not Value Then
				SetColumnValue(Columns.CreatedOn, Nothing)
			Else
			 	If Value And Not GetColumnValue(Of System.Nullable(Of DateTime))(Columns.CreatedOn).HasValue Then
                    SetColumnValue(Columns.CreatedOn, New DateTime(1900, 1, 1))
				End If
			End If
		End Set
	End Property
		  
    ''' <summary>
    ''' String columns get no null substitution; the value comes straight from GetColumnValue.
    ''' </summary>
    <XmlAttribute("CreatedBy")> _
    Public Property CreatedBy() As String
		Get
		    Return GetColumnValue(Of String)(Columns.CreatedBy)
		End Get
		Set
			SetColumnValue(Columns.CreatedBy, Value)
        End Set
    End Property
    
		  
    ''' <summary>
    ''' Follows the CreatedOn rules: a null reads as the same fixed DateTime, and ModifiedOnHasValue
    ''' separates a real value from that one.
    ''' </summary>
    <XmlAttribute("ModifiedOn")> _
    Public Property ModifiedOn() As DateTime
		Get
		    Dim value As System.Nullable(Of DateTime) = GetColumnValue(Of System.Nullable(Of DateTime))(Columns.ModifiedOn)
		    If Not value.HasValue Then
		        Return New DateTime(1900, 1, 1)
		    End If
		    Return value.Value
		End Get
		Set
			SetColumnValue(Columns.ModifiedOn, Value)
		End Set
	End Property
	''' <summary>
	''' Setting True only writes the fixed DateTime when the column is null, matching
	''' CreatedOnHasValue.
	''' </summary>
	<XmlIgnore()> _
	Public Property ModifiedOnHasValue() As Boolean
		Get
		    Return GetColumnValue(Of System.Nullable(Of DateTime))(Columns.ModifiedOn).HasValue
		End Get
		Set
			If Not Value Then
				SetColumnValue(Columns.ModifiedOn, Nothing)
			Else
			 	If Value And Not GetColumnValue(Of System.Nullable(Of DateTime))(Columns.ModifiedOn).HasValue Then
                    SetColumnValue(Columns.ModifiedOn, New DateTime(1900, 1, 1))
				End If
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
    ''' Every FK and date argument is a non-nullable Integer or DateTime, so a row inserted here
    ''' never has those columns null. The instance comes from the parameterless constructor, so it
    ''' is already marked new and its key is left to the database.
    ''' </summary>
    Public Shared Sub Insert(ByVal varFk_EquipaPedagogicaSinteses As Integer,ByVal varFk_AvaliacaoQualitativa As Integer,ByVal varFk_TipoAvaliacaoQualitativa As Integer,ByVal varCreatedOn As DateTime,ByVal varCreatedBy As String,ByVal varModifiedOn As DateTime,ByVal varModifiedBy As String)
	    Dim item As New EquipaPedagogicaSintesesAvaliacao()
	    
	    item.Fk_EquipaPedagogicaSinteses = varFk_EquipaPedagogicaSinteses
	    
	    item.Fk_AvaliacaoQualitativa = varFk_AvaliacaoQualitativa
	    
	    item.Fk_TipoAvaliacaoQualitativa = varFk_TipoAvaliacaoQualitativa
	    
	    item.CreatedOn = varCreatedOn
	    
	    item.CreatedBy = varCreatedBy
	    
	    item.ModifiedOn = varModifiedOn
	    
	    item.ModifiedBy = varModifiedBy
	    
	  ' Save receives the authenticated web user's name during an HTTP request. Elsewhere, such as
	  ' in background threads, it receives the current thread principal's name.
	  If Not System.Web.HttpContext.Current Is Nothing Then
          item.Save(System.Web.HttpContext.Current.User.Identity.Name)
      Else
          item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
      End If
    End Sub
    
    
    ''' <summary>
    ''' Builds an instance without reading the database, so every column of the row, including
    ''' CreatedOn and CreatedBy, is overwritten with the arguments. Callers must pass the current
    ''' values of any column they do not mean to change.
    ''' </summary>
    Public Shared Sub Update(ByVal varPk_EquipaPedagogicaSintesesAvaliacao As Integer,ByVal varFk_EquipaPedagogicaSinteses As Integer,ByVal varFk_AvaliacaoQualitativa As Integer,ByVal varFk_TipoAvaliacaoQualitativa As Integer,ByVal varCreatedOn As DateTime,ByVal varCreatedBy As String,ByVal varModifiedOn As DateTime,ByVal varModifiedBy As String)
	    Dim item As New EquipaPedagogicaSintesesAvaliacao()
	    
	    item.Pk_EquipaPedagogicaSintesesAvaliacao = varPk_EquipaPedagogicaSintesesAvaliacao
	    
	    item.Fk_EquipaPedagogicaSinteses = varFk_EquipaPedagogicaSinteses
	    
	    item.Fk_AvaliacaoQualitativa = varFk_AvaliacaoQualitativa
	    
	    item.Fk_TipoAvaliacaoQualitativa = varFk_TipoAvaliacaoQualitativa
	    
	    item.CreatedOn = varCreatedOn
	    
	    item.CreatedBy = varCreatedBy
	    
	    item.ModifiedOn = varModifiedOn
	    
	    item.ModifiedBy = varModifiedBy
	    
	    ' Clearing IsNew makes Save update the row whose key was set above instead of inserting a
	    ' new row.
	    item.IsNew = False
	    
	  ' Same choice of user name for Save as in Insert.
	  If Not System.Web.HttpContext.Current Is Nothing Then
          item.Save(System.Web.HttpContext.Current.User.Identity.Name)
      Else
          item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
      End If
    End Sub
    
#End Region

#Region "Typed Columns"

    ''' <summary>
    ''' Index 0 matches the first Columns.Add call in GetTableSchema, and every accessor below
    ''' relies on that same order.
    ''' </summary>
    Public Shared ReadOnly Property Pk_EquipaPedagogicaSintesesAvaliacaoColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(0)
        End Get
    End Property
    
    Public Shared ReadOnly Property Fk_EquipaPedagogicaSintesesColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(1)
        End Get
    End Property
    
    Public Shared ReadOnly Property Fk_AvaliacaoQualitativaColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(2)
        End Get
    End Property
    
    Public Shared ReadOnly Property Fk_TipoAvaliacaoQualitativaColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(3)
        End Get
    End Property
    
    Public Shared ReadOnly Property CreatedOnColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(4)
        End Get
    End Property
    
    Public Shared ReadOnly Property CreatedByColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(5)
        End Get
    End Property
    
    Public Shared ReadOnly Property ModifiedOnColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(6)
        End Get
    End Property
    
    Public Shared ReadOnly Property ModifiedByColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(7)
        End Get
    End Property
    
#End Region
    
#Region "Columns Struct"
    ''' <summary>
    ''' Database column names passed to GetColumnValue and SetColumnValue. Each one must equal the
    ''' ColumnName set in GetTableSchema, or the property reads and writes a column the schema does
    ''' not know.
    ''' </summary>
    Public Structure Columns
        
        ''' <summary>
        ''' VB requires a Structure to declare at least one instance variable or event; x is not
        ''' read anywhere in this class.
        ''' </summary>
        Dim x As Integer
        
        Public Shared Pk_EquipaPedagogicaSintesesAvaliacao As String = "PK_EquipaPedagogicaSintesesAvaliacao"
        
        Public Shared Fk_EquipaPedagogicaSinteses As String = "FK_EquipaPedagogicaSinteses"
        
        Public Shared Fk_AvaliacaoQualitativa As String = "FK_AvaliacaoQualitativa"
        
        Public Shared Fk_TipoAvaliacaoQualitativa As String = "FK_TipoAvaliacaoQualitativa"
        
        Public Shared CreatedOn As String = "CreatedOn"
        
        Public Shared CreatedBy As String = "CreatedBy"
        
        Public Shared ModifiedOn As String = "ModifiedOn"
        
        Public Shared ModifiedBy As String = "ModifiedBy"
        
	End Structure
#End Region
    
End Class
End Namespace
#End Region
