' Maps the D_HabilitacoesRecorrenteDisciplinas table in the dbo schema onto a SubSonic
' ActiveRecord class and a matching ActiveList collection. Every constructor first calls
' SetSQLProps, which builds the table schema once and stores it in the shared BaseSchema. The
' Schema property, the typed column accessors and CreateQuery all read that schema, and the
' accessors also depend on the order in which its columns were added. Typed properties read and
' write row values through GetColumnValue and SetColumnValue, keyed by the names in the Columns
' structure; each nullable column appears as a plain value with a fallback, plus a paired HasValue
' flag. The shared Insert and Update methods copy their arguments onto a fresh record and save it
' under the current identity's name, and the collection's Filter prunes loaded items in memory
' against its Wheres.
Imports System
Imports System.Data
Imports System.Xml.Serialization
Imports SubSonic
Imports SubSonic.Utilities
 
Namespace DAL
'''<summary>
''' Strongly-typed collection for the HabilitacoesRecorrenteDisciplina class.
'''</summary>
<Serializable()> _
Public Class HabilitacoesRecorrenteDisciplinaCollection
    Inherits ActiveList(Of HabilitacoesRecorrenteDisciplina, HabilitacoesRecorrenteDisciplinaCollection)

    ''' <summary>
    ''' Removes, in place, each loaded item that fails any Equals condition in Wheres, then returns
    ''' this same collection rather than a copy. No query is sent to the database; only items
    ''' already in the list are tested, and comparisons other than Equals never cause a removal.
    ''' </summary>
    Public Function Filter() As HabilitacoesRecorrenteDisciplinaCollection
        ' Walks from the last index down, so removing an item never shifts an index not yet
        ' visited. With three items, i runs 2, 1, 0; removing the item at 2 leaves indices 0 and 1
        ' unchanged.
        For i As Integer = Me.Count - 1 To 0 Step -1
            Dim item As HabilitacoesRecorrenteDisciplina = Me(i)
            ' An item is kept only if it passes every Where. The first failing condition removes
            ' it, and the rest are not checked.
            For Each Where As Where In Wheres
                Dim remove As Boolean = False
                ' Where.ColumnName is looked up as a property name, and the lookup ignores
                ' case. The column spelling "FK_Disciplina" finds the property
                ' "Fk_Disciplina".
                Dim pi As System.Reflection.PropertyInfo = item.GetType().GetProperty(Where.ColumnName, System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.IgnoreCase)
                ' Reading goes through the typed property, not the raw column. For the nullable
                ' Integer columns, a database null is therefore seen as 0: a Where of
                ' FK_Disciplina equals 0 keeps rows whose FK_Disciplina is null.
                If pi.CanRead Then
                    Dim val As Object = pi.GetValue(item, Nothing)
                    ' Only Comparison.Equals is handled. Any other comparison leaves remove False,
                    ' so that condition keeps every item.
                    Select Case Where.Comparison
                        Case Comparison.Equals
                            ' Object.Equals on boxed values also requires matching runtime types.
                            ' A property value of Integer 5 against a ParameterValue of Long 5
                            ' counts as unequal, and the item is removed.
                            If Not Object.Equals(val, Where.ParameterValue) Then
                                remove = True
                            End If
                    End Select
                End If
                If remove Then
                    ' Removes by item rather than by index i. The loop has already moved past the
                    ' higher indices, so the items still to be visited are not affected.
                    Me.Remove(item)
                    Exit For
                End If
            Next
        Next
        Return Me
    End Function

End Class
    

''' <summary>
''' This is an ActiveRecord class which wraps the D_HabilitacoesRecorrenteDisciplinas table.
''' </summary>

<Serializable()> _
Public Class HabilitacoesRecorrenteDisciplina
    Inherits ActiveRecord(Of HabilitacoesRecorrenteDisciplina)

#Region " Default Settings "

    ''' <summary>
    ''' The default constructor is for a row that does not exist yet: the schema is ensured, column
    ''' defaults are applied, and the record is marked new so a later Save inserts it.
    ''' </summary>
    Public Sub New()
        SetSQLProps()
        InitSetDefaults()
        MarkNew()
    End Sub

    ''' <summary>
    ''' Skips SetDefaults entirely. When useDatabaseDefaults is True, the defaults come from
    ''' ForceDefaults instead; when it is False, no defaults are applied before MarkNew.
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
    ''' Applies defaults first and then loads the row whose primary key equals keyID, so the values
    ''' that were loaded replace the defaults.
    ''' </summary>
    Public Sub New(ByVal keyID As Object)
        SetSQLProps()
        InitSetDefaults()
        LoadByKey(keyID)
    End Sub

    ''' <summary>
    ''' Loads the row where columnName equals columnValue. The name should match a schema ColumnName
    ''' such as those in the Columns structure.
    ''' </summary>
    Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
        SetSQLProps()
        InitSetDefaults()
        LoadByParam(columnName, columnValue)
    End Sub

 
    ''' <summary>
    ''' Every constructor calls this first, because GetColumnValue and SetColumnValue look columns
    ''' up in the schema it builds.
    ''' </summary>
    Protected Shared Sub SetSQLProps()
        GetTableSchema()
    End Sub
#End Region

    ''' <summary>
    ''' Lazily makes sure the schema exists, so the shared column accessors and CreateQuery work
    ''' even before any instance has been constructed.
    ''' </summary>
    Public Shared ReadOnly Property Schema() As TableSchema.Table
        Get
            If BaseSchema Is Nothing Then
                SetSQLProps()
            End If
            Return BaseSchema
        End Get
    End Property

#Region " Schema and Query Accessor  "

    Private Shared Sub GetTableSchema()
        ' The guard makes the schema build run only until it is initialized, so repeated
        ' constructor calls reuse the same table definition.
        If Not IsSchemaInitialized Then
            'Schema declaration
            Dim schema As New TableSchema.Table("D_HabilitacoesRecorrenteDisciplinas", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
            schema.Columns = New TableSchema.TableColumnCollection
            schema.SchemaName = "dbo"
            'columns
            
            Dim colvarPk_HabilitacoesRecorrenteDisciplinas As New TableSchema.TableColumn(schema)
            ' The primary key is an identity column (AutoIncrement), so the database assigns it on
            ' insert. Update relies on the caller passing the existing key value.
            colvarPk_HabilitacoesRecorrenteDisciplinas.ColumnName = "PK_HabilitacoesRecorrenteDisciplinas"
            colvarPk_HabilitacoesRecorrenteDisciplinas.DataType = DbType.Int32
            colvarPk_HabilitacoesRecorrenteDisciplinas.MaxLength = 0
            ' AutoIncrement means Insert never sets this key; it supplies only the other ten
            ' columns.
            colvarPk_HabilitacoesRecorrenteDisciplinas.AutoIncrement = True
            colvarPk_HabilitacoesRecorrenteDisciplinas.IsNullable = False
            colvarPk_HabilitacoesRecorrenteDisciplinas.IsPrimaryKey = True
            colvarPk_HabilitacoesRecorrenteDisciplinas.IsForeignKey = False
            colvarPk_HabilitacoesRecorrenteDisciplinas.IsReadOnly = False
            schema.Columns.Add(colvarPk_HabilitacoesRecorrenteDisciplinas)
            
            Dim colvarFk_HabilitacoesRecorrente As New TableSchema.TableColumn(schema)
            ' All four FK_ columns are nullable Int32 with IsForeignKey False, so the schema
            ' records no relations for them.
            colvarFk_HabilitacoesRecorrente.ColumnName = "FK_HabilitacoesRecorrente"
            colvarFk_HabilitacoesRecorrente.DataType = DbType.Int32
            colvarFk_HabilitacoesRecorrente.MaxLength = 0
            colvarFk_HabilitacoesRecorrente.AutoIncrement = False
            ' IsNullable True is why the matching property reads a Nullable(Of Integer) and falls
            ' back to 0 when the value is null.
            colvarFk_HabilitacoesRecorrente.IsNullable = True
            colvarFk_HabilitacoesRecorrente.IsPrimaryKey = False
            colvarFk_HabilitacoesRecorrente.IsForeignKey = False
            colvarFk_HabilitacoesRecorrente.IsReadOnly = False
            schema.Columns.Add(colvarFk_HabilitacoesRecorrente)
            
            Dim colvarFk_Disciplina As New TableSchema.TableColumn(schema)
            colvarFk_Disciplina.ColumnName = "FK_Disciplina"
            colvarFk_Disciplina.DataType = DbType.Int32
            colvarFk_Disciplina.MaxLength = 0
            colvarFk_Disciplina.AutoIncrement = False
            colvarFk_Disciplina.IsNullable = True
            colvarFk_Disciplina.IsPrimaryKey = False
            colvarFk_Disciplina.IsForeignKey = False
            colvarFk_Disciplina.IsReadOnly = False
            schema.Columns.Add(colvarFk_Disciplina)
            
            Dim colvarFk_GrupoOpcaoDisciplina As New TableSchema.TableColumn(schema)
            colvarFk_GrupoOpcaoDisciplina.ColumnName = "FK_GrupoOpcaoDisciplina"
            colvarFk_GrupoOpcaoDisciplina.DataType = DbType.Int32
            colvarFk_GrupoOpcaoDisciplina.MaxLength = 0
            colvarFk_GrupoOpcaoDisciplina.AutoIncrement = False
            colvarFk_GrupoOpcaoDisciplina.IsNullable = True
            colvarFk_GrupoOpcaoDisciplina.IsPrimaryKey = False
            colvarFk_GrupoOpcaoDisciplina.IsForeignKey = False
            colvarFk_GrupoOpcaoDisciplina.IsReadOnly = False
            schema.Columns.Add(colvarFk_GrupoOpcaoDisciplina)
            
            Dim colvarFk_Componente As New TableSchema.TableColumn(schema)
            colvarFk_Componente.ColumnName = "FK_Componente"
            colvarFk_Componente.DataType = DbType.Int32
            colvarFk_Componente.MaxLength = 0
            colvarFk_Componente.AutoIncrement = False
            colvarFk_Componente.IsNullable = True
            colvarFk_Componente.IsPrimaryKey = False
            colvarFk_Componente.IsForeignKey = False
            colvarFk_Componente.IsReadOnly = False
            schema.Columns.Add(colvarFk_Componente)
            
            Dim colvarNomeDisciplina As New TableSchema.TableColumn(schema)
            colvarNomeDisciplina.ColumnName = "NomeDisciplina"
            ' AnsiString with MaxLength 250 describes a non-Unicode text column of at most 250
            ' characters.
            colvarNomeDisciplina.DataType = DbType.AnsiString
            colvarNomeDisciplina.MaxLength = 250
            colvarNomeDisciplina.AutoIncrement = False
            colvarNomeDisciplina.IsNullable = True
            colvarNomeDisciplina.IsPrimaryKey = False
            colvarNomeDisciplina.IsForeignKey = False
            colvarNomeDisciplina.IsReadOnly = False
            schema.Columns.Add(colvarNomeDisciplina)
            
            Dim colvarClassificacaoFinal As New TableSchema.TableColumn(schema)
            colvarClassificacaoFinal.ColumnName = "ClassificacaoFinal"
            ' A nullable Double. The property returns 0.0 when the value is null, so
            ' ClassificacaoFinalHasValue is the only way to tell a null from a real 0.
            colvarClassificacaoFinal.DataType = DbType.Double
            colvarClassificacaoFinal.MaxLength = 0
            colvarClassificacaoFinal.AutoIncrement = False
            colvarClassificacaoFinal.IsNullable = True
            colvarClassificacaoFinal.IsPrimaryKey = False
            colvarClassificacaoFinal.IsForeignKey = False
            colvarClassificacaoFinal.IsReadOnly = False
            schema.Columns.Add(colvarClassificacaoFinal)
            
            Dim colvarCreatedOn As New TableSchema.TableColumn(schema)
            colvarCreatedOn.ColumnName = "CreatedOn"
            ' The CreatedOn and ModifiedOn DateTime columns are nullable; their properties
            ' substitute a fixed fallback date instead of the type's default value.
            colvarCreatedOn.DataType = DbType.DateTime
            colvarCreatedOn.MaxLength = 0
            colvarCreatedOn.AutoIncrement = False
            colvarCreatedOn.IsNullable = True
            colvarCreatedOn.IsPrimaryKey = False
            colvarCreatedOn.IsForeignKey = False
            colvarCreatedOn.IsReadOnly = False
            schema.Columns.Add(colvarCreatedOn)
            
            Dim colvarCreatedBy As New TableSchema.TableColumn(schema)
            colvarCreatedBy.ColumnName = "CreatedBy"
            colvarCreatedBy.DataType = DbType.AnsiString
            colvarCreatedBy.MaxLength = 50
            colvarCreatedBy.AutoIncrement = False
            colvarCreatedBy.IsNullable = True
            colvarCreatedBy.IsPrimaryKey = False
            colvarCreatedBy.IsForeignKey = False
            colvarCreatedBy.IsReadOnly = False
            schema.Columns.Add(colvarCreatedBy)
            
            Dim colvarModifiedOn As New TableSchema.TableColumn(schema)
            colvarModifiedOn.ColumnName = "ModifiedOn"
            colvarModifiedOn.DataType = DbType.DateTime
            colvarModifiedOn.MaxLength = 0
            colvarModifiedOn.AutoIncrement = False
            colvarModifiedOn.IsNullable = True
            colvarModifiedOn.IsPrimaryKey = False
            colvarModifiedOn.IsForeignKey = False
            colvarModifiedOn.IsReadOnly = False
            schema.Columns.Add(colvarModifiedOn)
            
            Dim colvarModifiedBy As New TableSchema.TableColumn(schema)
            colvarModifiedBy.ColumnName = "ModifiedBy"
            colvarModifiedBy.DataType = DbType.AnsiString
            colvarModifiedBy.MaxLength = 50
            colvarModifiedBy.AutoIncrement = False
            colvarModifiedBy.IsNullable = True
            colvarModifiedBy.IsPrimaryKey = False
            colvarModifiedBy.IsForeignKey = False
            colvarModifiedBy.IsReadOnly = False
            schema.Columns.Add(colvarModifiedBy)
            
            ' Setting BaseSchema is what lets the Schema property skip rebuilding; it must be set
            ' before anything reads the schema.
            BaseSchema = schema
            'add this schema to the provider
            'so we can query it later
            DataService.Providers("SubSonicProviderTelsaTra").AddSchema("D_HabilitacoesRecorrenteDisciplinas", schema)
        End If
    End Sub
    
    '''<summary>
    ''' Creates a new Query object for this class.
    '''</summary>
    Public Shared Function CreateQuery() As Query
        ' Goes through the Schema property rather than BaseSchema, so the table definition is
        ' built first if needed.
        Return New Query(Schema)
    End Function
#End Region

#Region " Props "
  
    ''' <summary>
    ''' The XmlAttribute names follow the property names, not the database column names, which
    ''' differ in case (PK_ versus Pk_).
    ''' </summary>
    <XmlAttribute("Pk_HabilitacoesRecorrenteDisciplinas")> _
    Public Property Pk_HabilitacoesRecorrenteDisciplinas() As Integer
        Get
            ' The primary key column is not nullable, so it is read directly as Integer with no
            ' fallback.
            Return GetColumnValue(Of Integer)(Columns.Pk_HabilitacoesRecorrenteDisciplinas)
        End Get
        Set(ByVal value As Integer)
            SetColumnValue(Columns.Pk_HabilitacoesRecorrenteDisciplinas, value)
        End Set
    End Property
    
    <XmlAttribute("Fk_HabilitacoesRecorrente")> _
    Public Property Fk_HabilitacoesRecorrente() As Integer
        Get
            ' GetValueOrDefault turns a database null into 0, so a missing
            ' FK_HabilitacoesRecorrente cannot be told apart from a stored 0 through this
            ' property.
            Return GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_HabilitacoesRecorrente).GetValueOrDefault
        End Get
        Set(ByVal value As Integer)
            ' Assigning any Integer, including 0, stores a value rather than a null; only the
            ' HasValue setter writes a null.
            SetColumnValue(Columns.Fk_HabilitacoesRecorrente, value)
        End Set
    End Property
    
    ''' <summary>
    ''' XmlIgnore keeps the helper flag out of XML output; only the value property is serialized.
    ''' </summary>
    <XmlIgnore()> _
    Public Property Fk_HabilitacoesRecorrenteHasValue() As Boolean
        Get
            Return GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_HabilitacoesRecorrente).HasValue
        End Get
        Set(ByVal value As Boolean)
            ' The current state is read before writing, so setting True on a column that already
            ' holds a value does not overwrite it.
            Dim hasVal = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_HabilitacoesRecorrente).HasValue
            ' Setting False stores Nothing, making the column null on the next save.
            If Not value Then
                SetColumnValue(Columns.Fk_HabilitacoesRecorrente, Nothing)
            ElseIf value And Not hasVal Then
                ' Setting True on a null column stores 0. For example, null becomes 0, while an
                ' existing 7 stays 7.
                SetColumnValue(Columns.Fk_HabilitacoesRecorrente, 0)
            End If
        End Set
    End Property
  
    
    <XmlAttribute("Fk_Disciplina")> _
    Public Property Fk_Disciplina() As Integer
        Get
            ' The same null-to-0 rule as the other FK properties, so Filter sees a null
            ' FK_Disciplina as 0.
            Return GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Disciplina).GetValueOrDefault
        End Get
        Set(ByVal value As Integer)
            SetColumnValue(Columns.Fk_Disciplina, value)
        End Set
    End Property
    
    ''' <summary>
    ''' The HasValue setter for FK_Disciplina follows the same three cases: False writes null, True
    ''' on a null column writes 0, and True on a column that has a value leaves it unchanged.
    ''' </summary>
    <XmlIgnore()> _
    Public Property Fk_DisciplinaHasValue() As Boolean
        Get
            Return GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Disciplina).HasValue
        End Get
        Set(ByVal value As Boolean)
            Dim hasVal = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Disciplina).HasValue
            If Not value Then
                SetColumnValue(Columns.Fk_Disciplina, Nothing)
            ElseIf value And Not hasVal Then
                SetColumnValue(Columns.Fk_Disciplina, 0)
            End If
        End Set
    End Property
  
    
    <XmlAttribute("Fk_GrupoOpcaoDisciplina")> _
    Public Property Fk_GrupoOpcaoDisciplina() As Integer
        Get
            ' Returns 0 when FK_GrupoOpcaoDisciplina is null; use Fk_GrupoOpcaoDisciplinaHasValue
            ' to detect a null.
            Return GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_GrupoOpcaoDisciplina).GetValueOrDefault
        End Get
        Set(ByVal value As Integer)
            SetColumnValue(Columns.Fk_GrupoOpcaoDisciplina, value)
        End Set
    End Property
    
    <XmlIgnore()> _
    Public Property Fk_GrupoOpcaoDisciplinaHasValue() As Boolean
        Get
            Return GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_GrupoOpcaoDisciplina).HasValue
        End Get
        Set(ByVal value As Boolean)
            Dim hasVal = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_GrupoOpcaoDisciplina).HasValue
            If Not value Then
                SetColumnValue(Columns.Fk_GrupoOpcaoDisciplina, Nothing)
            ElseIf value And Not hasVal Then
                SetColumnValue(Columns.Fk_GrupoOpcaoDisciplina, 0)
            End If
        End Set
    End Property
  
    
    <XmlAttribute("Fk_Componente")> _
    Public Property Fk_Componente() As Integer
        Get
            ' Returns 0 when FK_Componente is null; use Fk_ComponenteHasValue to detect a null.
            Return GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Componente).GetValueOrDefault
        End Get
        Set(ByVal value As Integer)
            SetColumnValue(Columns.Fk_Componente, value)
        End Set
    End Property
    
    <XmlIgnore()> _
    Public Property Fk_ComponenteHasValue() As Boolean
        Get
            Return GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Componente).HasValue
        End Get
        Set(ByVal value As Boolean)
            Dim hasVal = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Componente).HasValue
            If Not value Then
                SetColumnValue(Columns.Fk_Componente, Nothing)
            ElseIf value And Not hasVal Then
                SetColumnValue(Columns.Fk_Componente, 0)
            End If
        End Set
    End Property
  
    
    <XmlAttribute("NomeDisciplina")> _
    Public Property NomeDisciplina() As String
        Get
            ' The String properties return whatever GetColumnValue yields, with no fallback, so
            ' they have no paired HasValue flag.
            Return GetColumnValue(Of String)(Columns.NomeDisciplina)
        End Get
        Set(ByVal value As String)
            SetColumnValue(Columns.NomeDisciplina, value)
        End Set
    End Property
    
    <XmlAttribute("ClassificacaoFinal")> _
    Public Property ClassificacaoFinal() As Double
        Get
            ' GetValueOrDefault with no argument gives 0.0 for a null classification.
            Return GetColumnValue(Of Nullable(Of Double))(Columns.ClassificacaoFinal).GetValueOrDefault
        End Get
        Set(ByVal value As Double)
            SetColumnValue(Columns.ClassificacaoFinal, value)
        End Set
    End Property
    
    <XmlIgnore()> _
    Public Property ClassificacaoFinalHasValue() As Boolean
        Get
            Return GetColumnValue(Of Nullable(Of Double))(Columns.ClassificacaoFinal).HasValue
        End Get
        Set(ByVal value As Boolean)
            Dim hasVal = GetColumnValue(Of Nullable(Of Double))(Columns.ClassificacaoFinal).HasValue
            If Not value Then
                SetColumnValue(Columns.ClassificacaoFinal, Nothing)
            ElseIf value And Not hasVal Then
                ' When a null classification is switched on, it becomes the literal 0, stored in a
                ' column typed Double.
                SetColumnValue(Columns.ClassificacaoFinal, 0)
            End If
        End Set
    End Property
  
    
    <XmlAttribute("CreatedOn")> _
    Public Property CreatedOn() As DateTime
        Get
            ' A null CreatedOn reads as the fixed fallback date built here, not as
            ' DateTime.MinValue, so callers comparing dates get that fallback.
            Return GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn).GetValueOrDefault(New DateTime(1900, 1, 1))
        End Get
        Set(ByVal value As DateTime)
            SetColumnValue(Columns.CreatedOn, value)
        End Set
    End Property
    
    <XmlIgnore()> _
    Public Property CreatedOnHasValue() As Boolean
        Get
            Return GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn).HasValue
        End Get
        Set(ByVal value As Boolean)
            Dim hasVal = GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn).HasValue
            If Not value Then
                SetColumnValue(Columns.CreatedOn, Nothing)
            ElseIf value And Not hasVal Then
                ' Switching CreatedOn on writes the same fallback date the getter returns, so
                ' reading it back gives the same value as before.
                SetColumnValue(Columns.CreatedOn, New DateTime(1900, 1, 1))
            End If
        End Set
    End Property
  
    
    <XmlAttribute("CreatedBy")> _
    Public Property CreatedBy() As String
        Get
            Return GetColumnValue(Of String)(Columns.CreatedBy)
        End Get
        Set(ByVal value As String)
            SetColumnValue(Columns.CreatedBy, value)
        End Set
    End Property
    
    <XmlAttribute("ModifiedOn")> _
    Public Property ModifiedOn() As DateTime
        Get
            ' ModifiedOn uses the same fallback date as CreatedOn when it is null.
            Return GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn).GetValueOrDefault(New DateTime(1900, 1, 1))
        End Get
        Set(ByVal value As DateTime)
            SetColumnValue(Columns.ModifiedOn, value)
        End Set
    End Property
    
    <XmlIgnore()> _
    Public Property ModifiedOnHasValue() As Boolean
        Get
            Return GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn).HasValue
        End Get
        Set(ByVal value As Boolean)
            Dim hasVal = GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn).HasValue
            If Not value Then
                SetColumnValue(Columns.ModifiedOn, Nothing)
            ElseIf value And Not hasVal Then
                ' Switching ModifiedOn on writes the same fallback date that its getter returns
                ' for a null.
                SetColumnValue(Columns.ModifiedOn, New DateTime(1900, 1, 1))
            End If
        End Set
    End Property
  
    
    <XmlAttribute("ModifiedBy")> _
    Public Property ModifiedBy() As String
        Get
            Return GetColumnValue(Of String)(Columns.ModifiedBy)
        End Get
        Set(ByVal value As String)
            SetColumnValue(Columns.ModifiedBy, value)
        End Set
    End Property
    
 
#End Region

#Region " ObjectDataSource support "

    '''<summary>
    ''' Inserts a record, can be used with the Object Data Source
    '''</summary>
    Public Shared Sub Insert(ByVal varFk_HabilitacoesRecorrente As Integer, ByVal varFk_Disciplina As Integer, ByVal varFk_GrupoOpcaoDisciplina As Integer, ByVal varFk_Componente As Integer, ByVal varNomeDisciplina As String, ByVal varClassificacaoFinal As Double, ByVal varCreatedOn As DateTime, ByVal varCreatedBy As String, ByVal varModifiedOn As DateTime, ByVal varModifiedBy As String)
        ' The parameterless constructor applies defaults and marks the record new, so Save
        ' performs an insert.
        Dim item As HabilitacoesRecorrenteDisciplina = New HabilitacoesRecorrenteDisciplina()
        ' Every argument is a non-nullable type, so each nullable numeric or date column is
        ' written with a value. An FK argument of 0 is stored as 0, not as null.
        item.Fk_HabilitacoesRecorrente = varFk_HabilitacoesRecorrente
        item.Fk_Disciplina = varFk_Disciplina
        item.Fk_GrupoOpcaoDisciplina = varFk_GrupoOpcaoDisciplina
        item.Fk_Componente = varFk_Componente
        item.NomeDisciplina = varNomeDisciplina
        item.ClassificacaoFinal = varClassificacaoFinal
        item.CreatedOn = varCreatedOn
        item.CreatedBy = varCreatedBy
        item.ModifiedOn = varModifiedOn
        item.ModifiedBy = varModifiedBy
        ' The name passed to Save comes from the web request's user when there is an HttpContext,
        ' and from the thread's principal otherwise, such as in a service or test.
        If System.Web.HttpContext.Current IsNot Nothing Then
            item.Save(System.Web.HttpContext.Current.User.Identity.Name)
        Else
            item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
        End If
    End Sub

    '''<summary>
    ''' Updates a record, can be used with the Object Data Source
    '''</summary>
    Public Shared Sub Update(ByVal varPk_HabilitacoesRecorrenteDisciplinas As Integer, ByVal varFk_HabilitacoesRecorrente As Integer, ByVal varFk_Disciplina As Integer, ByVal varFk_GrupoOpcaoDisciplina As Integer, ByVal varFk_Componente As Integer, ByVal varNomeDisciplina As String, ByVal varClassificacaoFinal As Double, ByVal varCreatedOn As DateTime, ByVal varCreatedBy As String, ByVal varModifiedOn As DateTime, ByVal varModifiedBy As String)
        ' Update never loads the existing row. It builds a fresh record and overwrites every
        ' column from the arguments, so any column the caller does not know must still be
        ' supplied.
        Dim item As HabilitacoesRecorrenteDisciplina = New HabilitacoesRecorrenteDisciplina()
        ' The key chooses which row the update targets; an unknown key matches no row.
        item.Pk_HabilitacoesRecorrenteDisciplinas = varPk_HabilitacoesRecorrenteDisciplinas
        item.Fk_HabilitacoesRecorrente = varFk_HabilitacoesRecorrente
        item.Fk_Disciplina = varFk_Disciplina
        item.Fk_GrupoOpcaoDisciplina = varFk_GrupoOpcaoDisciplina
        item.Fk_Componente = varFk_Componente
        item.NomeDisciplina = varNomeDisciplina
        item.ClassificacaoFinal = varClassificacaoFinal
        item.CreatedOn = varCreatedOn
        item.CreatedBy = varCreatedBy
        item.ModifiedOn = varModifiedOn
        item.ModifiedBy = varModifiedBy
        ' Clearing IsNew is what makes Save issue an update instead of an insert; without it, the
        ' parameterless constructor's MarkNew would cause an insert.
        item.IsNew = False
        If System.Web.HttpContext.Current IsNot Nothing Then
            item.Save(System.Web.HttpContext.Current.User.Identity.Name)
        Else
            item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
        End If
    End Sub

#End Region

#Region " Typed Columns "

    Public Shared ReadOnly Property Pk_HabilitacoesRecorrenteDisciplinasColumn() As TableSchema.TableColumn
        Get
            ' The index accessors depend on the order of Columns.Add in GetTableSchema: index 0 is
            ' the key, up to index 10 for ModifiedBy. Reordering or inserting a column there
            ' shifts every accessor below.
            Return Schema.Columns(0)
        End Get
    End Property

    Public Shared ReadOnly Property Fk_HabilitacoesRecorrenteColumn() As TableSchema.TableColumn
        Get
            ' Index 1 is FK_HabilitacoesRecorrente, the second column added.
            Return Schema.Columns(1)
        End Get
    End Property

    Public Shared ReadOnly Property Fk_DisciplinaColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(2)
        End Get
    End Property

    Public Shared ReadOnly Property Fk_GrupoOpcaoDisciplinaColumn() As TableSchema.TableColumn
        Get
            ' Index 3 is FK_GrupoOpcaoDisciplina; the indices from 2 to 4 follow the order in
            ' which the FK columns were added.
            Return Schema.Columns(3)
        End Get
    End Property

    Public Shared ReadOnly Property Fk_ComponenteColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(4)
        End Get
    End Property

    Public Shared ReadOnly Property NomeDisciplinaColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(5)
        End Get
    End Property

    Public Shared ReadOnly Property ClassificacaoFinalColumn() As TableSchema.TableColumn
        Get
            ' Index 6 is ClassificacaoFinal, the first column added after NomeDisciplina.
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
            ' Index 10 is the last column added, so the schema holds 11 columns in all.
            Return Schema.Columns(10)
        End Get
    End Property

#End Region

#Region " Inner Class "

    ''' <summary>
    ''' Gathers the database column names used as keys by every typed property. Each string must
    ''' equal the ColumnName set in GetTableSchema for that column.
    ''' </summary>
    Public Structure Columns
        ''' <summary>
        ''' A VB Structure must declare at least one instance field; this field exists only for that
        ''' and holds no data.
        ''' </summary>
        Dim x As Integer
        ''' <summary>
        ''' The fields are Public Shared and not ReadOnly, so assigning to one at run time would
        ''' send every property using it to a different column.
        ''' </summary>
        Public Shared Pk_HabilitacoesRecorrenteDisciplinas As String = "PK_HabilitacoesRecorrenteDisciplinas"
        Public Shared Fk_HabilitacoesRecorrente As String = "FK_HabilitacoesRecorrente"
        Public Shared Fk_Disciplina As String = "FK_Disciplina"
        Public Shared Fk_GrupoOpcaoDisciplina As String = "FK_GrupoOpcaoDisciplina"
        Public Shared Fk_Componente As String = "FK_Componente"
        Public Shared NomeDisciplina As String = "NomeDisciplina"
        Public Shared ClassificacaoFinal As String = "ClassificacaoFinal"
        Public Shared CreatedOn As String = "CreatedOn"
        Public Shared CreatedBy As String = "CreatedBy"
        Public Shared ModifiedOn As String = "ModifiedOn"
        Public Shared ModifiedBy As String = "ModifiedBy"
            
    End Structure

#End Region

End Class
End Namespace
