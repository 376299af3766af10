' Maps the RM_Utilizador table to a SubSonic ActiveRecord class and a matching list class. The
' table schema is built once in code, registered with the named data provider, and reached lazily
' through Schema, which CreateQuery and the indexed column properties all read; every constructor
' builds it before defaulting or loading a row. Typed properties read and write column values
' through the shared names in Columns, turning null integers into 0 with companion HasValue flags.
' Insert and Update build a fresh record from arguments and save it under the current web or
' thread user name, and the collection's Filter trims loaded items in memory.
Imports System
Imports SubSonic
Imports SubSonic.Query
Imports SubSonic.DataService
Imports System.Collections.Generic
Imports System.Web
Imports System.Xml.Serialization

Namespace DAL
    ''' <summary>
    ''' Strongly-typed collection for the Utilizador class.
    ''' </summary>
    <Serializable()> _
    Public Class UtilizadorCollection
        Inherits ActiveList(Of Utilizador, UtilizadorCollection)
        Public Sub New()
        End Sub
        ''' <summary>
        ''' Removes in place every item that fails any Equals condition in wheres and returns the
        ''' same list, not a copy; conditions with any other comparison never remove an item.
        ''' Example: with one where NomeUtilizador = "Ana", only items whose NomeUtilizador equals
        ''' "Ana" stay.
        ''' </summary>
        Public Function Filter() As UtilizadorCollection
            ' Walks from the last index down so that removing item i never shifts the indices
            ' still to be visited; for a count of 3 the loop visits 2, 1, 0.
            For i as Integer = Me.Count - 1 To 0 Step - 1
                Dim item As Utilizador = Me(i)
                For Each where As SubSonic.Where In wheres
                    Dim shouldRemove As Boolean = False
                    ' The where's column name is matched to a property name ignoring case, so
                    ' "PK_Utilizador" finds Pk_Utilizador and "FK_Professor" finds Fk_Professor.
                    Dim pi As System.Reflection.PropertyInfo = item.GetType().GetProperty(where.ColumnName, System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.IgnoreCase)
                    If pi.CanRead Then
                        ' The value comes from the property getter, not the raw column, so a null
                        ' Fk_Professor or Escola reads as 0 and a where asking for 0 keeps those
                        ' rows.
                        Dim val As Object = pi.GetValue(item, Nothing)
                        Select Case where.Comparison
                            Case  Comparison.Equals
                            ' Object.Equals compares boxed values by type as well as value, so the
                            ' where's parameter must have the property's type: an Integer 5
                            ' matches, a Long 5 does not.
                            If Not Object.Equals(val, where.ParameterValue) Then
                                shouldRemove=True
                            End If
                        End Select
                    End If
                    If shouldRemove Then
                        Me.Remove(item)
                        ' Once an item is removed the remaining wheres are skipped, so it is never
                        ' removed twice.
                        Exit For
                    End If
                Next
            Next
            Return Me
        End Function
    End Class
    ''' <summary>
    ''' This is an ActiveRecord class which wraps the RM_Utilizador table.
    ''' </summary>
    <Serializable()> _
    Public Class Utilizador
        Inherits ActiveRecord(Of Utilizador)
#Region ".ctors and Default Settings"
        
        ''' <summary>
        ''' New unsaved record: schema first, then column defaults, then MarkNew so a later Save
        ''' inserts.
        ''' </summary>
        Public Sub New()
            SetSQLProps
            InitSetDefaults
            MarkNew
        End Sub
        
        ''' <summary>
        ''' Like the parameterless constructor but skips SetDefaults; when useDatabaseDefaults is
        ''' True, ForceDefaults is applied instead, and either way the record is marked new.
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
        ''' Schema and defaults are in place before LoadByKey reads the row whose primary key equals
        ''' keyID.
        ''' </summary>
        Public Sub New(ByVal keyID As Object)
            SetSQLProps
            InitSetDefaults
            LoadByKey(keyID)
        End Sub
        
        ''' <summary>
        ''' Loads by an arbitrary column instead of the key; columnName takes a database name such
        ''' as those in Columns, e.g. Columns.Login with a login string.
        ''' </summary>
        Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
            SetSQLProps
            InitSetDefaults
            LoadByParam(columnName,columnValue)
        End Sub
        
#End Region
#Region "Schema and Query Accessor"
        ''' <summary>
        ''' Called at the start of every constructor and by Schema; GetTableSchema does the work
        ''' only while the schema is not yet initialized, so repeated calls do nothing further.
        ''' </summary>
        Protected Shared Sub SetSQLProps()
            GetTableSchema
        End Sub
        ''' <summary>
        ''' Lazy accessor used by CreateQuery and the typed column properties, so shared members
        ''' work before any instance has been constructed.
        ''' </summary>
        Public Shared ReadOnly Property Schema() As TableSchema.Table
            Get
                If BaseSchema Is Nothing Then
                    SetSQLProps
                End If
                Return BaseSchema
            End Get
        End Property
        
        Private Shared Sub GetTableSchema()
            ' Guard so the schema object is built and registered with the provider only while it
            ' is not yet initialized.
            If (Not IsSchemaInitialized) Then
                'Schema declaration
                Dim schemaTable As TableSchema.Table = New TableSchema.Table("RM_Utilizador", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
                ' Columns are added in the order below, and that order is what the index-based
                ' accessors rely on: 0 PK_Utilizador, 1 FK_Professor, 2 NomeUtilizador, 3 Login, 4
                ' Password, 5 Email, 6 Escola; adding a column anywhere but the end shifts them.
                schemaTable.Columns = New TableSchema.TableColumnCollection()
                schemaTable.SchemaName = "dbo"
                'columns
                
                Dim colvarPkUtilizador As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
                colvarPkUtilizador.ColumnName = "PK_Utilizador"
                colvarPkUtilizador.DataType = DbType.Int32
                colvarPkUtilizador.MaxLength = 0
                ' Key generated by the database; Insert never sets it.
                colvarPkUtilizador.AutoIncrement = true
                colvarPkUtilizador.IsNullable = false
                colvarPkUtilizador.IsPrimaryKey = true
                colvarPkUtilizador.IsForeignKey = false
                colvarPkUtilizador.IsReadOnly = false
                
                schemaTable.Columns.Add(colvarPkUtilizador)
                
                Dim colvarFkProfessor As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
                colvarFkProfessor.ColumnName = "FK_Professor"
                colvarFkProfessor.DataType = DbType.Int32
                colvarFkProfessor.MaxLength = 0
                colvarFkProfessor.AutoIncrement = false
                ' Nullable in the schema, which is why the property pairs with
                ' Fk_ProfessorHasValue.
                colvarFkProfessor.IsNullable = true
                colvarFkProfessor.IsPrimaryKey = false
                colvarFkProfessor.IsForeignKey = false
                colvarFkProfessor.IsReadOnly = false
                
                schemaTable.Columns.Add(colvarFkProfessor)
                
                Dim colvarNomeUtilizador As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
                colvarNomeUtilizador.ColumnName = "NomeUtilizador"
                colvarNomeUtilizador.DataType = DbType.AnsiString
                ' MaxLength gives the declared size of the AnsiString columns: 255 here, 100 for
                ' Login and Email, 50 for Password; integer columns use 0.
                colvarNomeUtilizador.MaxLength = 255
                colvarNomeUtilizador.AutoIncrement = false
                colvarNomeUtilizador.IsNullable = true
                colvarNomeUtilizador.IsPrimaryKey = false
                colvarNomeUtilizador.IsForeignKey = false
                colvarNomeUtilizador.IsReadOnly = false
                
                schemaTable.Columns.Add(colvarNomeUtilizador)
                
                Dim colvarLogin As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
                colvarLogin.ColumnName = "Login"
                colvarLogin.DataType = DbType.AnsiString
                colvarLogin.MaxLength = 100
                colvarLogin.AutoIncrement = false
                colvarLogin.IsNullable = true
                colvarLogin.IsPrimaryKey = false
                colvarLogin.IsForeignKey = false
                colvarLogin.IsReadOnly = false
                
                schemaTable.Columns.Add(colvarLogin)
                
                Dim colvarPassword As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
                colvarPassword.ColumnName = "Password"
                colvarPassword.DataType = DbType.AnsiString
                colvarPassword.MaxLength = 50
                colvarPassword.AutoIncrement = false
                colvarPassword.IsNullable = true
                colvarPassword.IsPrimaryKey = false
                colvarPassword.IsForeignKey = false
                colvarPassword.IsReadOnly = false
                
                schemaTable.Columns.Add(colvarPassword)
                
                Dim colvarEmail As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
                colvarEmail.ColumnName = "Email"
                colvarEmail.DataType = DbType.AnsiString
                colvarEmail.MaxLength = 100
                colvarEmail.AutoIncrement = false
                colvarEmail.IsNullable = true
                colvarEmail.IsPrimaryKey = false
                colvarEmail.IsForeignKey = false
                colvarEmail.IsReadOnly = false
                
                schemaTable.Columns.Add(colvarEmail)
                
                Dim colvarEscola As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
                colvarEscola.ColumnName = "Escola"
                colvarEscola.DataType = DbType.Int32
                colvarEscola.MaxLength = 0
                colvarEscola.AutoIncrement = false
                colvarEscola.IsNullable = true
                colvarEscola.IsPrimaryKey = false
                colvarEscola.IsForeignKey = false
                colvarEscola.IsReadOnly = false
                
                schemaTable.Columns.Add(colvarEscola)
                
                ' From here on Schema returns this object, and the provider can resolve queries on
                ' RM_Utilizador.
                BaseSchema = schemaTable
                'add this schema to the provider
                'so we can query it later
                DataService.Providers("SubSonicProviderTelsaTra").AddSchema("RM_Utilizador",schemaTable)
            End If
        End Sub
        
#End Region
        
#Region "Query Accessor"
        ''' <summary>
        ''' Starts a query over this table from the lazily built Schema.
        ''' </summary>
        Public Shared Function CreateQuery() As Query
            Return New Query(Schema)
        End Function


#End Region
        
#Region "Props"
        
        <XmlAttribute("Pk_Utilizador")> _
        Public Property Pk_Utilizador As Integer
            Get
                ' The primary key is non-nullable, so it is read straight as Integer with no
                ' HasValue partner.
                Return GetColumnValue(Of Integer)(Columns.Pk_Utilizador)
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Pk_Utilizador, value)
            End Set
        End Property
        
        <XmlAttribute("Fk_Professor")> _
        Public Property Fk_Professor As Integer
            Get
                ' A null column is reported as 0, so 0 cannot tell null from a stored zero; check
                ' Fk_ProfessorHasValue for that.
                Dim varFk_Professor As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_Professor)
                If Not varFk_Professor.HasValue Then
                    Return 0
                Else
                    Return CType(varFk_Professor,Integer)
                End If
            End Get
            Set(ByVal value As Integer)
                ' Always stores a value; null can only be stored by setting Fk_ProfessorHasValue
                ' to False.
                SetColumnValue(Columns.Fk_Professor, value)
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps the flag out of XML output, where only the integer attribute appears.
        ''' </summary>
        <XmlIgnore()> _
        Public Property Fk_ProfessorHasValue As Boolean
            Get
                If GetColumnValue(Of Integer?)(Columns.Fk_Professor).HasValue Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(ByVal value As Boolean)
                ' Setting False clears the column to null; setting True puts 0 in only when it is
                ' null, so an existing value such as 7 stays 7.
                Dim varFk_Professor As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_Professor)
                If Not value Then
                    SetColumnValue(Columns.Fk_Professor, Nothing)
                ElseIf value And Not varFk_Professor.HasValue Then
                    SetColumnValue(Columns.Fk_Professor, 0)
                End If
            End Set
        End Property
        
        <XmlAttribute("NomeUtilizador")> _
        Public Property NomeUtilizador As String
            Get
                Return GetColumnValue(Of String)(Columns.NomeUtilizador)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.NomeUtilizador, value)
            End Set
        End Property
        
        <XmlAttribute("Login")> _
        Public Property Login As String
            Get
                Return GetColumnValue(Of String)(Columns.Login)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.Login, value)
            End Set
        End Property
        
        <XmlAttribute("Password")> _
        Public Property [Password] As String
            Get
                Return GetColumnValue(Of String)(Columns.Password)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.Password, value)
            End Set
        End Property
        
        <XmlAttribute("Email")> _
        Public Property Email As String
            Get
                Return GetColumnValue(Of String)(Columns.Email)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.Email, value)
            End Set
        End Property
        
        <XmlAttribute("Escola")> _
        Public Property Escola As Integer
            Get
                ' Same null-to-0 rule as Fk_Professor: a null Escola reads as 0.
                Dim varEscola As Integer? = GetColumnValue(Of Integer?)(Columns.Escola)
                If Not varEscola.HasValue Then
                    Return 0
                Else
                    Return CType(varEscola,Integer)
                End If
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Escola, value)
            End Set
        End Property
        
        <XmlIgnore()> _
        Public Property EscolaHasValue As Boolean
            Get
                If GetColumnValue(Of Integer?)(Columns.Escola).HasValue Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(ByVal value As Boolean)
                ' False writes null; True fills 0 only when the column is empty and otherwise
                ' leaves the value.
                Dim varEscola As Integer? = GetColumnValue(Of Integer?)(Columns.Escola)
                If Not value Then
                    SetColumnValue(Columns.Escola, Nothing)
                ElseIf value And Not varEscola.HasValue Then
                    SetColumnValue(Columns.Escola, 0)
                End If
            End Set
        End Property
        
#End Region
        
#Region "Inserts and Updates"
        
        ''' <summary>
        ''' Builds a new record, assigns every non-key column and saves it, which inserts because
        ''' the parameterless constructor marked it new. Integer arguments are always stored as
        ''' values, so 0 for varFk_Professor saves 0 rather than null.
        ''' </summary>
        Public Shared Sub Insert(ByVal varFk_Professor As Integer,ByVal varNomeUtilizador As String,ByVal varLogin As String,ByVal varPassword As String,ByVal varEmail As String,ByVal varEscola As Integer)
            Dim item As Utilizador = New Utilizador()
            
            item.Fk_Professor = varFk_Professor
            
            item.NomeUtilizador = varNomeUtilizador
            
            item.Login = varLogin
            
            item.Password = varPassword
            
            item.Email = varEmail
            
            item.Escola = varEscola
            
        ' The save is tagged with the web request's user name when there is an HTTP context,
        ' otherwise with the current thread principal's name, so this also runs outside a web
        ' request.
        If System.Web.HttpContext.Current Is Nothing Then
            item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
        Else
            item.Save(System.Web.HttpContext.Current.User.Identity.Name)
        End If    
        End Sub
        
        
        ''' <summary>
        ''' Writes all columns of the row with key varPk_Utilizador from the arguments without
        ''' loading it first, so every column is overwritten with whatever is passed, including 0 or
        ''' Nothing.
        ''' </summary>
        Public Shared Sub Update(ByVal varPk_Utilizador As Integer,ByVal varFk_Professor As Integer,ByVal varNomeUtilizador As String,ByVal varLogin As String,ByVal varPassword As String,ByVal varEmail As String,ByVal varEscola As Integer)
            Dim item As Utilizador = New Utilizador()
            
                item.Pk_Utilizador = varPk_Utilizador
            
                item.Fk_Professor = varFk_Professor
            
                item.NomeUtilizador = varNomeUtilizador
            
                item.Login = varLogin
            
                item.Password = varPassword
            
                item.Email = varEmail
            
                item.Escola = varEscola
            
            ' Clearing IsNew makes Save update the existing row instead of inserting.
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
        ''' Index 0 in the schema built above; each typed column accessor depends on that add order.
        ''' </summary>
        Public Shared ReadOnly Property Pk_UtilizadorColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(0)
            End Get
        End Property
        
        Public Shared ReadOnly Property Fk_ProfessorColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(1)
            End Get
        End Property
        
        Public Shared ReadOnly Property NomeUtilizadorColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(2)
            End Get
        End Property
        
        Public Shared ReadOnly Property LoginColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(3)
            End Get
        End Property
        
        Public Shared ReadOnly Property PasswordColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(4)
            End Get
        End Property
        
        Public Shared ReadOnly Property EmailColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(5)
            End Get
        End Property
        
        Public Shared ReadOnly Property EscolaColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(6)
            End Get
        End Property
        
#End Region
        
#Region "Columns Struct"
        ''' <summary>
        ''' Database column names used as keys by the property accessors; they match the ColumnName
        ''' values in the schema, with the key names in upper-case PK_ and FK_ form.
        ''' </summary>
        Public Structure Columns
            
             Public x As Integer
             Public shared Pk_Utilizador As String = "PK_Utilizador"
             Public shared Fk_Professor As String = "FK_Professor"
             Public shared NomeUtilizador As String = "NomeUtilizador"
             Public shared Login As String = "Login"
             Public shared Password As String = "Password"
             Public shared Email As String = "Email"
             Public shared Escola As String = "Escola"
            
        End Structure
        
#End Region
        
    End Class
    
End Namespace
