' Maps rows of the Imagem table on the SubSonicProviderImagens provider to Imagem objects and
' gathers them into ImagemCollection, a list type. The collection's Filter narrows an already
' loaded list in memory using its own Where conditions, comparing item property values by
' reflection. Imagem builds its three-column schema once through GetTableSchema before any
' constructor or Schema call touches column values. Fk_Aluno reads NULL as 0, and Fk_AlunoHasValue
' tests for NULL or sets it. Shared Insert and Update save a record under the current user's name.
Imports System
Imports System.Data
Imports System.Reflection
Imports System.Xml.Serialization
Imports SubSonic
Imports SubSonic.Utilities


Namespace DALIMAGENS
''' <summary>
''' Strongly-typed collection for the Imagem class.
''' </summary>
<Serializable()> _
Public Class ImagemCollection
	Inherits ActiveList(Of Imagem, ImagemCollection)

	''' <summary>
	''' Starts empty; items and Where conditions are supplied through the ActiveList base.
	''' </summary>
	Public Sub New()
	End Sub

    ''' <summary>
    ''' Changes this collection in place and returns the same instance, so calls can be chained. No
    ''' database query is run; only items already in the list are tested.
    ''' </summary>
    Public Function Filter() As ImagemCollection
        ' Walks from the last index down, so removing an item only shifts positions that were
        ' already visited. For example, with Fk_Aluno values 1, 2, 1 and the condition Fk_Aluno =
        ' 1, index 2 is kept, index 1 is removed and index 0 is kept.
        For i As Integer = Me.Count - 1 To 0 Step -1
            Dim item As Imagem = Me(i)
            ' An item must satisfy every Where in the list to stay, so the conditions act as a
            ' logical AND.
            For Each _where As Where In wheres
                Dim remove As Boolean = False
                ' ColumnName may name a property of Imagem or one of its columns; case is ignored and
                ' the column Imagem maps to the property ImagemX.
                Dim p As PropertyInfo = item.GetType().GetProperty(_where.ColumnName, BindingFlags.IgnoreCase Or BindingFlags.Public Or BindingFlags.Instance)
                If p Is Nothing AndAlso String.Equals(_where.ColumnName, Imagem.Columns.ImagemX, StringComparison.OrdinalIgnoreCase) Then
                    p = item.GetType().GetProperty("ImagemX")
                End If
                ' Only Comparison.Equals is acted on; a condition with any other comparison never
                ' removes an item.
                If p.CanRead Then
                    Dim val As Object = p.GetValue(item, Nothing)
                    Select Case _where.Comparison
                        Case Comparison.Equals
                            ' Boxed Equals compares type as well as value: Integer 5 does not
                            ' equal Long 5, and a Byte() matches only the same array instance.
                            ' Fk_Aluno reads NULL as 0.
                            If Not Object.Equals(val, _where.ParameterValue) Then
                                remove = True
                            End If
                    End Select
                End If
                ' Once one condition fails, the item is removed and the remaining conditions are
                ' skipped for it.
                If remove Then
                    Me.Remove(item)
                    Exit For
                End If
            Next
        Next
        ' The returned collection is this same list, now holding only the matching items.
        Return Me
    End Function
	
End Class
''' <summary>
''' This is an ActiveRecord class which wraps the Imagem table.
''' </summary>
<Serializable()> _
Public Class Imagem
    Inherits ActiveRecord(Of Imagem)

    ''' <summary>
    ''' Ensures the schema, applies SetDefaults and marks the item new, so Save inserts.
    ''' </summary>
    Public Sub New()
        SetSQLProps()
        InitSetDefaults()
        MarkNew()
    End Sub

    ''' <summary>
    ''' Skips SetDefaults; ForceDefaults runs only when useDatabaseDefaults is True.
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
	''' keyID is matched against PK_Imagem; defaults set first are overwritten by the loaded row.
	''' </summary>
	Public Sub New(ByVal keyID As Object)
		SetSQLProps()
		InitSetDefaults()
		LoadByKey(keyID)
	End Sub
	
	''' <summary>
	''' Loads by any named column, for example Columns.Fk_Aluno.
	''' </summary>
	Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
		SetSQLProps()
		InitSetDefaults()
		LoadByParam(columnName,columnValue)
	End Sub
	
	Protected Shared Sub SetSQLProps()
	        GetTableSchema()
    End Sub
	
	Public Shared ReadOnly Property Schema() As TableSchema.Table
		Get
		    If BaseSchema Is Nothing Then
				SetSQLProps()
			End If
			Return BaseSchema
		End Get
	End Property
	
	''' <summary>
	''' Builds and registers the column list once, guarded by IsSchemaInitialized; column order here
	''' fixes the indexes used by the Schema Accessor properties.
	''' </summary>
	Private Shared Sub GetTableSchema()
	    If Not IsSchemaInitialized Then
            'Schema declaration
            Dim schema As New TableSchema.Table("Imagem", TableType.Table, DataService.GetInstance("SubSonicProviderImagens"))
            schema.Columns = New TableSchema.TableColumnCollection()
            schema.SchemaName = "dbo"
            'columns
            
            Dim colvarPkImagem As New TableSchema.TableColumn(schema)
            colvarPkImagem.ColumnName = "PK_Imagem"
            colvarPkImagem.DataType = DbType.Int32
            colvarPkImagem.MaxLength = 0
            ' Auto-increment key, assigned by the database and never set by Insert.
            colvarPkImagem.AutoIncrement = True
            colvarPkImagem.IsNullable = False
            colvarPkImagem.IsPrimaryKey = True
            colvarPkImagem.IsForeignKey = False
            colvarPkImagem.IsReadOnly = False
            
            schema.Columns.Add(colvarPkImagem)
            
            Dim colvarFkAluno As New TableSchema.TableColumn(schema)
            ' Nullable integer, not declared as a foreign key in this schema.
            colvarFkAluno.ColumnName = "FK_Aluno"
            colvarFkAluno.DataType = DbType.Int32
            colvarFkAluno.MaxLength = 0
            colvarFkAluno.AutoIncrement = False
            colvarFkAluno.IsNullable = True
            colvarFkAluno.IsPrimaryKey = False
            colvarFkAluno.IsForeignKey = False
            colvarFkAluno.IsReadOnly = False
            
            schema.Columns.Add(colvarFkAluno)
            
            Dim colvarImagem As New TableSchema.TableColumn(schema)
            colvarImagem.ColumnName = "Imagem"
            colvarImagem.DataType = DbType.Binary
            ' Binary image data with length Int32.MaxValue, effectively unbounded.
            colvarImagem.MaxLength = 2147483647
            colvarImagem.AutoIncrement = False
            colvarImagem.IsNullable = True
            colvarImagem.IsPrimaryKey = False
            colvarImagem.IsForeignKey = False
            colvarImagem.IsReadOnly = False
            
            schema.Columns.Add(colvarImagem)
            
            ' The schema is stored in BaseSchema and then registered with the provider under the
            ' table name Imagem.
            BaseSchema = schema
            ' add this schema to the provider
            ' so we can query it later
            DataService.Providers("SubSonicProviderImagens").AddSchema("Imagem", schema)
        End If
    End Sub
	
	Public Shared Function CreateQuery() As Query
		Return New Query(Schema)
	End Function
	
	#Region "Columns Struct"
	''' <summary>
	''' Column-name keys for the accessors and for Filter's column lookup.
	''' </summary>
	Public Structure Columns
	    
        Dim x As Integer ' placeholder to prevent empty struct compile errors
        Public Shared Pk_Imagem As String = "PK_Imagem"
        Public Shared Fk_Aluno As String = "FK_Aluno"
        ''' <summary>
        ''' The field is ImagemX, but the column name it holds is Imagem.
        ''' </summary>
        Public Shared ImagemX As String = "Imagem"
    End Structure
	#End Region
	#Region "Properties"
	<XmlAttribute("Pk_Imagem")> _
	Public Property Pk_Imagem As Integer
		Get
		    Return GetColumnValue(Of Integer)(Columns.Pk_Imagem)
		End Get
		Set(ByVal value As Integer)
			SetColumnValue(Columns.Pk_Imagem, value)
		End Set
	End Property
	
	<XmlAttribute("Fk_Aluno")> _
	Public Property Fk_Aluno As Integer
		Get
		    ' NULL reads as 0; use Fk_AlunoHasValue to tell NULL from a stored 0.
		    Dim wValue As System.Nullable(Of Integer) = GetColumnValue(Of System.Nullable(Of Integer))(Columns.Fk_Aluno)
		    If Not wValue.HasValue Then
		        Return 0
		    Else
		        Return wValue.Value
		    End If
		End Get
		Set(ByVal value As Integer)
			SetColumnValue(Columns.Fk_Aluno, value)
		End Set
	End Property
	
	''' <summary>
	''' Excluded from XML; it only reports or changes whether FK_Aluno is NULL.
	''' </summary>
	<XmlIgnore()> _
	Public Property [Fk_AlunoHasValue]() As Boolean
		Get
			Return Not GetColumnValue(Of System.Nullable(Of Integer))(Columns.Fk_Aluno) Is Nothing
		End Get
		Set(ByVal value As Boolean)  
			Dim wSet = value
			Dim wCurrent As System.Nullable(Of Integer) = GetColumnValue(Of System.Nullable(Of Integer))(Columns.Fk_Aluno)
			' False writes NULL. True writes 0 only when the column is NULL, so an existing value
			' such as 12 is kept.
			If Not wSet Then
				SetColumnValue(Columns.Fk_Aluno, Nothing)
			ElseIf wSet And Not wCurrent.HasValue Then
				SetColumnValue(Columns.Fk_Aluno,  0)
			End If	    
		End Set
	End Property
	
	''' <summary>
	''' Serialised as the XML attribute ImagemX, while the database column is Imagem.
	''' </summary>
	<XmlAttribute("ImagemX")> _
	Public Property ImagemX As Byte()
		Get
		    Return GetColumnValue(Of Byte())(Columns.ImagemX)
		End Get
		Set(ByVal value As Byte())
			SetColumnValue(Columns.ImagemX, value)
		End Set
	End Property
	
	#End Region
	
	#Region "Shared Query Accessor"
	
	#End Region
    
    #Region "Recent Query Accessor"
    
    #End Region
	
	#Region "Misc Querys"
	
    ''' <summary>
    ''' Inserts a record, can be used with the Object Data Source
    ''' </summary>
    Public Shared Sub Insert(varFk_Aluno As Integer,varImagemX As Byte())
		' Only Fk_Aluno and the image are set; the key comes from the database on insert.
		Dim item As New Imagem()
		
		item.Fk_Aluno = varFk_Aluno
		
		item.ImagemX = varImagemX
		
	
		' Outside an ASP.NET request HttpContext.Current is Nothing, so the thread principal's
		' identity name is given to Save.
		If System.Web.HttpContext.Current Is Nothing Then
		    item.Save(Threading.Thread.CurrentPrincipal.Identity.Name)
		Else
		    item.Save(System.Web.HttpContext.Current.User.Identity.Name)
		End If
	End Sub
	
    ''' <summary>
    ''' Updates a record, can be used with the Object Data Source
    ''' </summary>
    Public Shared Sub Update(varPk_Imagem As Integer,varFk_Aluno As Integer,varImagemX As Byte())
		' The item is built from the arguments without reading the existing row.
		Dim item As New Imagem()
		
		item.Pk_Imagem = varPk_Imagem
		
		item.Fk_Aluno = varFk_Aluno
		
		item.ImagemX = varImagemX
		
	    ' Clearing IsNew after construction makes Save update the row with key varPk_Imagem
	    ' instead of inserting one.
	    item.IsNew = False
		
	
		If System.Web.HttpContext.Current Is Nothing Then
		    item.Save(Threading.Thread.CurrentPrincipal.Identity.Name)
		Else
		    item.Save(System.Web.HttpContext.Current.User.Identity.Name)
		End If
    End Sub
	
	#End Region
	
	#Region "Schema Accessor"
	
	''' <summary>
	''' Returns the column at fixed index 0, which matches the order of the Add calls in
	''' GetTableSchema.
	''' </summary>
	Public Shared ReadOnly Property Pk_ImagemColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(0)
		End Get
	End Property
	
	Public Shared ReadOnly Property Fk_AlunoColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(1)
		End Get
	End Property
	
	Public Shared ReadOnly Property ImagemXColumn() As TableSchema.TableColumn
		Get
			Return Schema.Columns(2)
		End Get
	End Property
	
	#End Region
End Class
End Namespace
