' Maps the RM_UtilizadorEmPerfil table, whose rows pair an FK_Utilizador value with an FK_Perfil
' value, as a SubSonic ActiveRecord with a companion list class. The three-column schema is built
' and registered with the named provider once, reached lazily through Schema, and indexed by
' position in the typed column properties. Both pairing columns are nullable integers exposed as
' Integer with 0 for null, each with a HasValue flag to set or test null. Insert and Update save a
' record built from arguments under the current web or thread user name, and Filter removes list
' items that fail Equals conditions.
Imports System
Imports SubSonic
Imports SubSonic.Query
Imports SubSonic.DataService
Imports System.Collections.Generic
Imports System.Web
Imports System.Xml.Serialization

Namespace DAL
    ''' <summary>
    ''' Strongly-typed collection for the UtilizadorEmPerfil class.
    ''' </summary>
    <Serializable()> _
    Public Class UtilizadorEmPerfilCollection
        Inherits ActiveList(Of UtilizadorEmPerfil, UtilizadorEmPerfilCollection)
        Public Sub New()
        End Sub
        ''' <summary>
        ''' Items failing any Equals where are removed in place and the same list is returned; other
        ''' comparisons are ignored. Example: a where Fk_Perfil = 2 over items with Fk_Perfil 2, 3,
        ''' 2 leaves the two items with 2.
        ''' </summary>
        Public Function Filter() As UtilizadorEmPerfilCollection
            ' Reverse order keeps the indices still to be visited valid as items are removed.
            For i as Integer = Me.Count - 1 To 0 Step - 1
                Dim item As UtilizadorEmPerfil = Me(i)
                For Each where As SubSonic.Where In wheres
                    Dim shouldRemove As Boolean = False
                    ' Case-insensitive matching lets the database name "FK_Perfil" resolve to the
                    ' property Fk_Perfil.
                    Dim pi As System.Reflection.PropertyInfo = item.GetType().GetProperty(where.ColumnName, System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.IgnoreCase)
                    If pi.CanRead Then
                        ' The getter turns null pairing columns into 0, so a where for 0 also
                        ' keeps rows whose column is null.
                        Dim val As Object = pi.GetValue(item, Nothing)
                        Select Case where.Comparison
                            Case  Comparison.Equals
                            ' Boxed comparison: the parameter must be an Integer for these
                            ' columns, since an Integer never equals a Long or String holding the
                            ' same number.
                            If Not Object.Equals(val, where.ParameterValue) Then
                                shouldRemove=True
                            End If
                        End Select
                    End If
                    If shouldRemove Then
                        Me.Remove(item)
                        ' Stops testing further wheres for an item already removed.
                        Exit For
                    End If
                Next
            Next
            Return Me
        End Function
    End Class
    ''' <summary>
    ''' This is an ActiveRecord class which wraps the RM_UtilizadorEmPerfil table.
    ''' </summary>
    <Serializable()> _
    Public Class UtilizadorEmPerfil
        Inherits ActiveRecord(Of UtilizadorEmPerfil)
#Region ".ctors and Default Settings"
        
        ''' <summary>
        ''' Schema, defaults, then MarkNew, so Save on this instance inserts.
        ''' </summary>
        Public Sub New()
            SetSQLProps
            InitSetDefaults
            MarkNew
        End Sub
        
        ''' <summary>
        ''' With useDatabaseDefaults True, ForceDefaults takes the place of SetDefaults; with False
        ''' neither runs.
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
        
        ''' <summary>
        ''' Loads the row whose PK_UtilizadorEmPerfil equals keyID.
        ''' </summary>
        Public Sub New(ByVal keyID As Object)
            SetSQLProps
            InitSetDefaults
            LoadByKey(keyID)
        End Sub
        
        ''' <summary>
        ''' Loads by another column, e.g. Columns.Fk_Utilizador with a user key value.
        ''' </summary>
        Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
            SetSQLProps
            InitSetDefaults
            LoadByParam(columnName,columnValue)
        End Sub
        
#End Region
#Region "Schema and Query Accessor"
        ''' <summary>
        ''' Entry point from every constructor and from Schema; the table is built only once.
        ''' </summary>
        Protected Shared Sub SetSQLProps()
            GetTableSchema
        End Sub
        Public Shared ReadOnly Property Schema() As TableSchema.Table
            Get
                If BaseSchema Is Nothing Then
                    SetSQLProps
                End If
                Return BaseSchema
            End Get
        End Property
        
        Private Shared Sub GetTableSchema()
            ' Build and register only while the schema is not yet initialized.
            If (Not IsSchemaInitialized) Then
                'Schema declaration
                Dim schemaTable As TableSchema.Table = New TableSchema.Table("RM_UtilizadorEmPerfil", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
                ' Add order fixes the indices used by the typed column accessors: 0
                ' PK_UtilizadorEmPerfil, 1 FK_Utilizador, 2 FK_Perfil.
                schemaTable.Columns = New TableSchema.TableColumnCollection()
                schemaTable.SchemaName = "dbo"
                'columns
                
                Dim colvarPkUtilizadorEmPerfil As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
                colvarPkUtilizadorEmPerfil.ColumnName = "PK_UtilizadorEmPerfil"
                colvarPkUtilizadorEmPerfil.DataType = DbType.Int32
                colvarPkUtilizadorEmPerfil.MaxLength = 0
                ' Database-generated key; Insert leaves it unset.
                colvarPkUtilizadorEmPerfil.AutoIncrement = true
                colvarPkUtilizadorEmPerfil.IsNullable = false
                colvarPkUtilizadorEmPerfil.IsPrimaryKey = true
                colvarPkUtilizadorEmPerfil.IsForeignKey = false
                colvarPkUtilizadorEmPerfil.IsReadOnly = false
                
                schemaTable.Columns.Add(colvarPkUtilizadorEmPerfil)
                
                Dim colvarFkUtilizador As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
                colvarFkUtilizador.ColumnName = "FK_Utilizador"
                colvarFkUtilizador.DataType = DbType.Int32
                colvarFkUtilizador.MaxLength = 0
                colvarFkUtilizador.AutoIncrement = false
                colvarFkUtilizador.IsNullable = true
                colvarFkUtilizador.IsPrimaryKey = false
                colvarFkUtilizador.IsForeignKey = false
                colvarFkUtilizador.IsReadOnly = false
                
                schemaTable.Columns.Add(colvarFkUtilizador)
                
                Dim colvarFkPerfil As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
                colvarFkPerfil.ColumnName = "FK_Perfil"
                colvarFkPerfil.DataType = DbType.Int32
                colvarFkPerfil.MaxLength = 0
                colvarFkPerfil.AutoIncrement = false
                colvarFkPerfil.IsNullable = true
                colvarFkPerfil.IsPrimaryKey = false
                colvarFkPerfil.IsForeignKey = false
                colvarFkPerfil.IsReadOnly = false
                
                schemaTable.Columns.Add(colvarFkPerfil)
                
                ' From here on Schema returns this table, and the provider can resolve queries on
                ' RM_UtilizadorEmPerfil.
                BaseSchema = schemaTable
                'add this schema to the provider
                'so we can query it later
                DataService.Providers("SubSonicProviderTelsaTra").AddSchema("RM_UtilizadorEmPerfil",schemaTable)
            End If
        End Sub
        
#End Region
        
#Region "Query Accessor"
        Public Shared Function CreateQuery() As Query
            Return New Query(Schema)
        End Function


#End Region
        
#Region "Props"
        
        <XmlAttribute("Pk_UtilizadorEmPerfil")> _
        Public Property Pk_UtilizadorEmPerfil As Integer
            Get
                Return GetColumnValue(Of Integer)(Columns.Pk_UtilizadorEmPerfil)
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Pk_UtilizadorEmPerfil, value)
            End Set
        End Property
        
        <XmlAttribute("Fk_Utilizador")> _
        Public Property Fk_Utilizador As Integer
            Get
                ' Null reads as 0; use Fk_UtilizadorHasValue to tell null from a stored 0.
                Dim varFk_Utilizador As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_Utilizador)
                If Not varFk_Utilizador.HasValue Then
                    Return 0
                Else
                    Return CType(varFk_Utilizador,Integer)
                End If
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Fk_Utilizador, value)
            End Set
        End Property
        
        <XmlIgnore()> _
        Public Property Fk_UtilizadorHasValue As Boolean
            Get
                If GetColumnValue(Of Integer?)(Columns.Fk_Utilizador).HasValue Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(ByVal value As Boolean)
                ' False sets null; True writes 0 only if the column is null, so a stored 12 stays
                ' 12.
                Dim varFk_Utilizador As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_Utilizador)
                If Not value Then
                    SetColumnValue(Columns.Fk_Utilizador, Nothing)
                ElseIf value And Not varFk_Utilizador.HasValue Then
                    SetColumnValue(Columns.Fk_Utilizador, 0)
                End If
            End Set
        End Property
        
        <XmlAttribute("Fk_Perfil")> _
        Public Property Fk_Perfil As Integer
            Get
                ' Same null-to-0 rule for FK_Perfil; Fk_PerfilHasValue tells the two apart.
                Dim varFk_Perfil As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_Perfil)
                If Not varFk_Perfil.HasValue Then
                    Return 0
                Else
                    Return CType(varFk_Perfil,Integer)
                End If
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Fk_Perfil, value)
            End Set
        End Property
        
        <XmlIgnore()> _
        Public Property Fk_PerfilHasValue As Boolean
            Get
                If GetColumnValue(Of Integer?)(Columns.Fk_Perfil).HasValue Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(ByVal value As Boolean)
                ' Same three cases as Fk_UtilizadorHasValue: clear to null, fill 0 if empty, or
                ' leave the value.
                Dim varFk_Perfil As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_Perfil)
                If Not value Then
                    SetColumnValue(Columns.Fk_Perfil, Nothing)
                ElseIf value And Not varFk_Perfil.HasValue Then
                    SetColumnValue(Columns.Fk_Perfil, 0)
                End If
            End Set
        End Property
        
#End Region
        
#Region "Inserts and Updates"
        
        ''' <summary>
        ''' Saves a new pairing row; the key comes from the database and both integers are stored as
        ''' values, never null.
        ''' </summary>
        Public Shared Sub Insert(ByVal varFk_Utilizador As Integer,ByVal varFk_Perfil As Integer)
            Dim item As UtilizadorEmPerfil = New UtilizadorEmPerfil()
            
            item.Fk_Utilizador = varFk_Utilizador
            
            item.Fk_Perfil = varFk_Perfil
            
        ' The user name for the save comes from the HTTP context when one exists, otherwise from
        ' the thread principal.
        If System.Web.HttpContext.Current Is Nothing Then
            item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
        Else
            item.Save(System.Web.HttpContext.Current.User.Identity.Name)
        End If    
        End Sub
        
        
        ''' <summary>
        ''' Overwrites both pairing columns of the row with the given key without reading it first.
        ''' </summary>
        Public Shared Sub Update(ByVal varPk_UtilizadorEmPerfil As Integer,ByVal varFk_Utilizador As Integer,ByVal varFk_Perfil As Integer)
            Dim item As UtilizadorEmPerfil = New UtilizadorEmPerfil()
            
                item.Pk_UtilizadorEmPerfil = varPk_UtilizadorEmPerfil
            
                item.Fk_Utilizador = varFk_Utilizador
            
                item.Fk_Perfil = varFk_Perfil
            
            ' IsNew False turns Save into an update keyed on Pk_UtilizadorEmPerfil.
            item.IsNew = false
        If System.Web.HttpContext.Current Is Nothing Then
            item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
        Else
            item.Save(System.Web.HttpContext.Current.User.Identity.Name)
        End If    
        End Sub
        

#End Region
        
#Region "Typed Columns"
        
        ''' <summary>
        ''' Positional lookup, valid only while the schema keeps its add order.
        ''' </summary>
        Public Shared ReadOnly Property Pk_UtilizadorEmPerfilColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(0)
            End Get
        End Property
        
        Public Shared ReadOnly Property Fk_UtilizadorColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(1)
            End Get
        End Property
        
        Public Shared ReadOnly Property Fk_PerfilColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(2)
            End Get
        End Property
        
#End Region
        
#Region "Columns Struct"
        ''' <summary>
        ''' Column names as the database spells them, passed to GetColumnValue and SetColumnValue by
        ''' every property.
        ''' </summary>
        Public Structure Columns
            
             Public x As Integer
             Public shared Pk_UtilizadorEmPerfil As String = "PK_UtilizadorEmPerfil"
             Public shared Fk_Utilizador As String = "FK_Utilizador"
             Public shared Fk_Perfil As String = "FK_Perfil"
            
        End Structure
        
#End Region
        
    End Class
    
End Namespace
