' Maps the D_InteracaoSIGELOG table to SubSonic ActiveRecord objects, and adds a list type that
' can prune itself in memory. The table schema is shared and built once, on first use, then
' registered with the named data provider. The constructors, the Schema property and the typed
' column accessors all go through that schema, and the accessors rely on the order in which its
' columns are added. Nullable integer and date columns are exposed as plain values with companion
' HasValue flags. Shared Insert and Update helpers fill a fresh record and save it under the
' current web or thread identity.
Imports SubSonic
Imports System.Xml.Serialization

Namespace DAL
''' <summary>
''' Controller class for D_InteracaoSIGELOG
''' </summary>
<Serializable()> _
Public Class InteracaoSIGELOGCollection
    Inherits  SubSonic.ActiveList(Of InteracaoSIGELOG, InteracaoSIGELOGCollection)
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Applies the list's accumulated Where conditions to rows already loaded, in memory rather
    ''' than in SQL, by removing every row that fails one of them; matching properties are found by
    ''' name via reflection, ignoring case.
    ''' </summary>
    Public Function Filter() As InteracaoSIGELOGCollection
        Dim i As Integer
        ' Walks from the last index down, so removing the current row does not shift rows that
        ' have not been visited yet.
        For i = Me.Count - 1 To 0 Step -1

            Dim row As InteracaoSIGELOG = Me(i)
            ' A row is kept only if it passes every condition; the first failing condition removes
            ' it.
            For Each _where As SubSonic.Where In wheres
                Dim shouldRemove as Boolean = False

                ' Use reflection to get the property on the object
                Dim pi As System.Reflection.PropertyInfo = row.GetType().GetProperty(_where.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                If pi.CanRead Then
                    Dim val As Object = pi.GetValue(row, Nothing)
                    ' Only equality comparisons are evaluated; a condition with any other
                    ' comparison never removes a row.
                    Select Case _where.Comparison

                        Case SubSonic.Comparison.Equals
                            ' Object.Equals compares boxed values by type and value, so a property
                            ' of 5 matches a parameter of 5 only when both are the same numeric
                            ' type; two Nothing values count as equal.
                            If Not Object.Equals(val, _where.ParameterValue) Then
                                shouldRemove = true
                            End If
                    End Select
                End If

                If shouldRemove then
                    Me.Remove(row)
                    ' Stops checking further conditions once the row has been removed.
                    exit for
                End If
            Next
        Next
        ' Returns the same instance after changing it in place, not a filtered copy.
        Return Me
    End Function
End Class
''' <summary>
''' This is an ActiveRecord class which wraps the D_InteracaoSIGELOG table.
''' </summary>
<Serializable()> _
Public Class InteracaoSIGELOG
    Inherits SubSonic.ActiveRecord(Of InteracaoSIGELOG)
#Region ".ctors and Default Settings"

    ''' <summary>
    ''' A new unsaved record: the schema is ensured, then the class defaults are applied, then the
    ''' record is flagged as new so Save inserts it.
    ''' </summary>
    Public Sub New()
        SetSQLProps()
        InitSetDefaults()
        MarkNew()
    End Sub
    
    ''' <summary>
    ''' Skips the class defaults; when useDatabaseDefaults is True, ForceDefaults fills columns from
    ''' the database defaults instead.
    ''' </summary>
    Public Sub New(useDatabaseDefaults As Boolean)
        SetSQLProps()
        If useDatabaseDefaults
            ForceDefaults()
        End If
        MarkNew()
    End Sub

    Private Sub InitSetDefaults()
        SetDefaults()
    End Sub

    ''' <summary>
    ''' Loads an existing row by primary key; unlike the other constructors it does not call
    ''' MarkNew.
    ''' </summary>
    Public Sub New(keyID As Object)
        SetSQLProps()
        InitSetDefaults()
        LoadByKey(keyID)
    End Sub
         
    ''' <summary>
    ''' Loads the row whose named column equals columnValue.
    ''' </summary>
    Public Sub New(columnName As String, columnValue As Object)
        SetSQLProps()
        InitSetDefaults()
        LoadByParam(columnName,columnValue)
    End Sub
    
    ''' <summary>
    ''' Must run before any column access, because every property and accessor reads through the
    ''' shared schema.
    ''' </summary>
    Protected Shared Sub SetSQLProps()
        GetTableSchema()
    End Sub
#End Region

#Region "Schema and Query Accessor"
    ''' <summary>
    ''' Builds the schema lazily, so shared callers such as CreateQuery work even before any
    ''' instance has been constructed.
    ''' </summary>
    Public Shared ReadOnly Property Schema() As SubSonic.TableSchema.Table
        Get
			If BaseSchema Is Nothing
				SetSQLProps()
			End If
			Return BaseSchema
        End Get
    End Property
    ''' <summary>
    ''' Runs its body only once per type; later calls see IsSchemaInitialized and do nothing.
    ''' </summary>
    Private Shared Sub GetTableSchema()
        If Not IsSchemaInitialized Then
            'Schema declaration
            Dim schemaTable As TableSchema.Table = New TableSchema.Table("D_InteracaoSIGELOG", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
            schemaTable.Columns = new TableSchema.TableColumnCollection()
            schemaTable.SchemaName = "dbo"
            'columns
            
            Dim colvarPk_InteracaoSIGELOG As TableSchema.TableColumn = new TableSchema.TableColumn(schemaTable)
            colvarPk_InteracaoSIGELOG.ColumnName = "PK_InteracaoSIGELOG"
            colvarPk_InteracaoSIGELOG.DataType = DbType.Int32
            ' MaxLength is 0 for the numeric and date columns and 255 for the string columns.
            colvarPk_InteracaoSIGELOG.MaxLength = 0
            ' The key is generated by the database, so a new record does not need to set it.
            colvarPk_InteracaoSIGELOG.AutoIncrement = true
            colvarPk_InteracaoSIGELOG.IsNullable = false
            colvarPk_InteracaoSIGELOG.IsPrimaryKey = true
            colvarPk_InteracaoSIGELOG.IsForeignKey = false
            colvarPk_InteracaoSIGELOG.IsReadOnly = false
            
            ' Add order fixes each column's index; the typed accessors below read
            ' Schema.Columns(0) to (6) by position, so reordering these blocks changes what they
            ' return.
            schemaTable.Columns.Add(colvarPk_InteracaoSIGELOG)
            
            Dim colvarFk_Turma As TableSchema.TableColumn = new TableSchema.TableColumn(schemaTable)
            colvarFk_Turma.ColumnName = "FK_Turma"
            colvarFk_Turma.DataType = DbType.Int32
            colvarFk_Turma.MaxLength = 0
            colvarFk_Turma.AutoIncrement = false
            colvarFk_Turma.IsNullable = true
            colvarFk_Turma.IsPrimaryKey = false
            colvarFk_Turma.IsForeignKey = false
            colvarFk_Turma.IsReadOnly = false
            
            schemaTable.Columns.Add(colvarFk_Turma)
            
            Dim colvarAnoLectivo As TableSchema.TableColumn = new TableSchema.TableColumn(schemaTable)
            colvarAnoLectivo.ColumnName = "AnoLectivo"
            colvarAnoLectivo.DataType = DbType.Int32
            colvarAnoLectivo.MaxLength = 0
            colvarAnoLectivo.AutoIncrement = false
            colvarAnoLectivo.IsNullable = true
            colvarAnoLectivo.IsPrimaryKey = false
            colvarAnoLectivo.IsForeignKey = false
            colvarAnoLectivo.IsReadOnly = false
            
            schemaTable.Columns.Add(colvarAnoLectivo)
            
            Dim colvarTipo As TableSchema.TableColumn = new TableSchema.TableColumn(schemaTable)
            colvarTipo.ColumnName = "Tipo"
            colvarTipo.DataType = DbType.AnsiString
            colvarTipo.MaxLength = 255
            colvarTipo.AutoIncrement = false
            colvarTipo.IsNullable = true
            colvarTipo.IsPrimaryKey = false
            colvarTipo.IsForeignKey = false
            colvarTipo.IsReadOnly = false
            
            schemaTable.Columns.Add(colvarTipo)
            
            Dim colvarDataInteracao As TableSchema.TableColumn = new TableSchema.TableColumn(schemaTable)
            colvarDataInteracao.ColumnName = "DataInteracao"
            colvarDataInteracao.DataType = DbType.DateTime
            colvarDataInteracao.MaxLength = 0
            colvarDataInteracao.AutoIncrement = false
            colvarDataInteracao.IsNullable = true
            colvarDataInteracao.IsPrimaryKey = false
            colvarDataInteracao.IsForeignKey = false
            colvarDataInteracao.IsReadOnly = false
            
            schemaTable.Columns.Add(colvarDataInteracao)
            
            Dim colvarUtilizador As TableSchema.TableColumn = new TableSchema.TableColumn(schemaTable)
            colvarUtilizador.ColumnName = "Utilizador"
            colvarUtilizador.DataType = DbType.AnsiString
            colvarUtilizador.MaxLength = 255
            colvarUtilizador.AutoIncrement = false
            colvarUtilizador.IsNullable = true
            colvarUtilizador.IsPrimaryKey = false
            colvarUtilizador.IsForeignKey = false
            colvarUtilizador.IsReadOnly = false
            
            schemaTable.Columns.Add(colvarUtilizador)
            
            Dim colvarEnderecoIP As TableSchema.TableColumn = new TableSchema.TableColumn(schemaTable)
            colvarEnderecoIP.ColumnName = "EnderecoIP"
            colvarEnderecoIP.DataType = DbType.AnsiString
            colvarEnderecoIP.MaxLength = 255
            colvarEnderecoIP.AutoIncrement = false
            colvarEnderecoIP.IsNullable = true
            colvarEnderecoIP.IsPrimaryKey = false
            colvarEnderecoIP.IsForeignKey = false
            colvarEnderecoIP.IsReadOnly = false
            
            schemaTable.Columns.Add(colvarEnderecoIP)
            
            ' Stored in the shared base field, which the Schema property returns and which guards
            ' against rebuilding.
            BaseSchema = schemaTable
            'add this schema to the provider
            'so we can query it later
            DataService.Providers("SubSonicProviderTelsaTra").AddSchema("D_InteracaoSIGELOG",schemaTable)
        End if
    End Sub
#End Region    
    
#Region "Query Accessor"
	Public Shared Function CreateQuery() As Query
		' Starts a query bound to this table's schema.
		Return New Query(Schema)
	End Function
#End Region
	
#Region "Properties"

	<XmlAttribute("Pk_InteracaoSIGELOG")> _
	Public Property Pk_InteracaoSIGELOG As Integer 
		Get
			Return GetColumnValue(Of Integer)( Columns.Pk_InteracaoSIGELOG )
		End Get
		Set(value As Integer)
			SetColumnValue( Columns.Pk_InteracaoSIGELOG, value )
		End Set
	End Property
	<XmlAttribute("Fk_Turma")> _
	Public Property Fk_Turma As Integer
		Get
			' A database null is returned as 0, so 0 alone cannot tell a null from a stored zero;
			' read Fk_TurmaHasValue for that.
			Dim value = GetColumnValue(Of System.Nullable(Of Integer))( Columns.Fk_Turma )
			If value IsNot Nothing Then
		    	Return value.Value
            Else
				Return 0
			End If
		End Get
		Set(value As Integer)
			SetColumnValue( Columns.Fk_Turma, value )
		End Set
	End Property
	<XmlIgnore> _
	Public Property Fk_TurmaHasValue As Boolean
		Get
			If GetColumnValue(Of System.Nullable(Of Integer))( Columns.Fk_Turma ) IsNot Nothing Then
				Return True
			Else
				Return False
			End If
		End Get
		Set(value As Boolean)
			' Setting False writes Nothing, which makes the column null; setting True writes 0
			' only when the column is currently null. For example, if the column holds 7, setting
			' True leaves it at 7, while a null column becomes 0.
			Dim val = GetColumnValue(Of System.Nullable(Of Integer))(Columns.Fk_Turma )
			If Not value Then
				SetColumnValue( Columns.Fk_Turma, Nothing )
            Else
			If value And val is Nothing Then
				SetColumnValue( Columns.Fk_Turma, 0 )
			End If
			End If
		End Set
	End Property
	<XmlAttribute("AnoLectivo")> _
	Public Property AnoLectivo As Integer
		Get
			' Same null-to-0 mapping as Fk_Turma; AnoLectivoHasValue separates null from zero.
			Dim value = GetColumnValue(Of System.Nullable(Of Integer))( Columns.AnoLectivo )
			If value IsNot Nothing Then
		    	Return value.Value
            Else
				Return 0
			End If
		End Get
		Set(value As Integer)
			SetColumnValue( Columns.AnoLectivo, value )
		End Set
	End Property
	<XmlIgnore> _
	Public Property AnoLectivoHasValue As Boolean
		Get
			If GetColumnValue(Of System.Nullable(Of Integer))( Columns.AnoLectivo ) IsNot Nothing Then
				Return True
			Else
				Return False
			End If
		End Get
		Set(value As Boolean)
			' Same rules as Fk_TurmaHasValue: False clears the column to null, True writes 0 only
			' if it is null.
			Dim val = GetColumnValue(Of System.Nullable(Of Integer))(Columns.AnoLectivo )
			If Not value Then
				SetColumnValue( Columns.AnoLectivo, Nothing )
            Else
			If value And val is Nothing Then
				SetColumnValue( Columns.AnoLectivo, 0 )
			End If
			End If
		End Set
	End Property
	<XmlAttribute("Tipo")> _
	Public Property Tipo As String 
		Get
			Return GetColumnValue(Of String)( Columns.Tipo )
		End Get
		Set(value As String)
			SetColumnValue( Columns.Tipo, value )
		End Set
	End Property
	<XmlAttribute("DataInteracao")> _
	Public Property DataInteracao As DateTime
		Get
			Dim val As DateTime?
			val = GetColumnValue(Of System.Nullable(Of DateTime))( Columns.DataInteracao )
			If val isNot Nothing Then
			Return val.Value
			Else
			' A null column comes back as this fixed fallback DateTime and not as an error, so
			' callers should test DataInteracaoHasValue.
			Return New DateTime(1900, 1, 1)
			End If
		End Get
		Set(value As DateTime)
			SetColumnValue( Columns.DataInteracao, value )
		End Set
	End Property
	<XmlIgnore> _
	Public Property DataInteracaoHasValue As Boolean
		Get
			If GetColumnValue(Of System.Nullable(Of DateTime))( Columns.DataInteracao ) IsNot Nothing Then
				Return True
			Else
				Return False
			End If
		End Get
		Set(value As Boolean)
			Dim val = GetColumnValue(Of System.Nullable(Of DateTime))(Columns.DataInteracao )
			If Not value Then
				SetColumnValue( Columns.DataInteracao, Nothing )
            Else
			If value And val is Nothing Then
				' Uses the same fallback DateTime as the getter, so a value switched on this way
				' reads back identically.
				SetColumnValue( Columns.DataInteracao, New DateTime(1900, 1, 1) )
			End If
			End If
		End Set
	End Property
	<XmlAttribute("Utilizador")> _
	Public Property Utilizador As String 
		Get
			Return GetColumnValue(Of String)( Columns.Utilizador )
		End Get
		Set(value As String)
			SetColumnValue( Columns.Utilizador, value )
		End Set
	End Property
	<XmlAttribute("EnderecoIP")> _
	Public Property EnderecoIP As String 
		Get
			Return GetColumnValue(Of String)( Columns.EnderecoIP )
		End Get
		Set(value As String)
			SetColumnValue( Columns.EnderecoIP, value )
		End Set
	End Property
	
#End Region
'no foreign key tables defined (0)

'no ManyToMany tables defined (0)

#Region "Object Persistence"
    ''' <summary>
    ''' insert a single record
    ''' </summary>
	Public Shared Sub Insert( varFk_Turma as Integer, varAnoLectivo as Integer, varTipo as String, varDataInteracao as DateTime, varUtilizador as String, varEnderecoIP as String )
		' The parameterless constructor marks the item as new, so the Save below inserts a row.
		Dim item As New InteracaoSIGELOG()

		' Because the parameters are non-nullable, an insert through this helper always writes a
		' value to FK_Turma, AnoLectivo and DataInteracao, never null.
		item.Fk_Turma = varFk_Turma
		
		item.AnoLectivo = varAnoLectivo
		
		item.Tipo = varTipo
		
		item.DataInteracao = varDataInteracao
		
		item.Utilizador = varUtilizador
		
		item.EnderecoIP = varEnderecoIP
		
	
		' Records the web request's user name when running under ASP.NET, otherwise the identity
		' of the current thread's principal.
		if System.Web.HttpContext.Current IsNot Nothing Then
			item.Save(System.Web.HttpContext.Current.User.Identity.Name)
		Else
			item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
		End If
	End Sub
	
    ''' <summary>
    ''' update a single record
    ''' </summary>
    Public Shared Sub Update( varPk_InteracaoSIGELOG as Integer, varFk_Turma as Integer, varAnoLectivo as Integer, varTipo as String, varDataInteracao as DateTime, varUtilizador as String, varEnderecoIP as String)
		Dim item As New InteracaoSIGELOG()
		
		' Identifies which row is updated; each of the other columns is overwritten with the
		' supplied value.
		item.Pk_InteracaoSIGELOG = varPk_InteracaoSIGELOG
		
		item.Fk_Turma = varFk_Turma
		
		item.AnoLectivo = varAnoLectivo
		
		item.Tipo = varTipo
		
		item.DataInteracao = varDataInteracao
		
		item.Utilizador = varUtilizador
		
		item.EnderecoIP = varEnderecoIP
		
		' Clears the new flag that the constructor set, so Save issues an update for the given key
		' and not an insert.
		item.IsNew = False
	
		if System.Web.HttpContext.Current IsNot Nothing Then
			item.Save(System.Web.HttpContext.Current.User.Identity.Name)
		Else
			item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
		End If
	End Sub
	
#End Region

#Region "Typed Columns"
	Public Shared ReadOnly Property Pk_InteracaoSIGELOGColumn() As TableSchema.TableColumn
		Get
			' Index 0 is valid only because the primary key column is added first in
			' GetTableSchema.
			Return Schema.Columns(0)
		End Get
	End Property
	Public Shared ReadOnly Property Fk_TurmaColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(1)
		End Get
	End Property
	Public Shared ReadOnly Property AnoLectivoColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(2)
		End Get
	End Property
	Public Shared ReadOnly Property TipoColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(3)
		End Get
	End Property
	Public Shared ReadOnly Property DataInteracaoColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(4)
		End Get
	End Property
	Public Shared ReadOnly Property UtilizadorColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(5)
		End Get
	End Property
	Public Shared ReadOnly Property EnderecoIPColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(6)
		End Get
	End Property
#End Region
    
#Region "Columns Struct"
    ''' <summary>
    ''' Column names as plain strings, used as the keys passed to GetColumnValue and SetColumnValue;
    ''' each must match a ColumnName set in GetTableSchema.
    ''' </summary>
    Public Structure Columns
       ''' <summary>
       ''' Visual Basic requires a structure to declare at least one instance member, and the column
       ''' names here are all Shared.
       ''' </summary>
       dim x as integer
       Public Shared Pk_InteracaoSIGELOG As String = "PK_InteracaoSIGELOG"
       Public Shared Fk_Turma As String = "FK_Turma"
       Public Shared AnoLectivo As String = "AnoLectivo"
       Public Shared Tipo As String = "Tipo"
       Public Shared DataInteracao As String = "DataInteracao"
       Public Shared Utilizador As String = "Utilizador"
       Public Shared EnderecoIP As String = "EnderecoIP"

	End Structure
#End Region
End Class
End Namespace
