' Maps one database table to an ActiveRecord object through SubSonic, and provides a collection
' type that can filter its items in memory. Every constructor first calls SetSQLProps, which
' builds the column schema the first time and registers it with the provider; all property reads
' and writes then go through GetColumnValue and SetColumnValue, keyed by the names in the Columns
' structure. Nullable numeric and date columns are exposed as plain values with a default when
' null, and each has a companion HasValue property that reads or writes the null state. The shared
' Insert and Update helpers fill a fresh record from arguments and save it under the current
' user's name.
Imports SubSonic
Imports System.Xml.Serialization

Namespace DAL
	''' <summary>
	''' Strongly-typed collection for the SalaParaExame class.
	''' </summary>
    <Serializable> _
	Public Class SalaParaExameCollection
        Inherits ActiveList(Of SalaParaExame, SalaParaExameCollection)
		
		''' <summary>
		''' Creates an empty collection. The criteria that Filter reads come from the wheres member
		''' this class inherits from ActiveList.
		''' </summary>
		Public Sub New()
		End Sub
		
		''' <summary>
		''' Filters an existing collection based on the set criteria. This is an in-memory filter
		''' </summary>
		''' <returns>SalaParaExameCollection</returns>
		Public Function Filter() As SalaParaExameCollection
			' Walks from the last index down, so removing the current item only shifts positions
			' already visited. A forward loop would skip the element that slides into the freed
			' slot.
			For i As Integer = Me.Count - 1 To 0 Step -1
				Dim item As SalaParaExame = Me(i)
				' An item stays only if it passes every criterion. For example, with three items
				' whose matching property holds 5, 7 and 5 and one Equals criterion of 5, only the
				' middle item is removed.
				For Each Where As Where In Me.wheres
                    Dim remove As Boolean = False
					' Looks up the property by column name, ignoring case, on public instance
					' members. A criterion naming the column in any letter case still matches the
					' property.
					Dim pi As System.Reflection.PropertyInfo = item.GetType().GetProperty(Where.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
					If pi.CanRead Then
						Dim value As Object = pi.GetValue(item, Nothing)
						' Only Comparison.Equals is evaluated. A criterion with any other
						' comparison never sets remove, so the item is kept.
						Select Case Where.Comparison
							Case Comparison.Equals
								' Object.Equals compares boxed values by type as well as value. A
								' boxed Integer 5 matches a criterion value of Integer 5, but not
								' a Long 5.
								If Not Object.Equals(value, Where.ParameterValue) Then
                                    remove = True
								End If
						End Select
					End If
                    If remove Then
                        ' Removes the item by reference. Exit For stops testing the remaining
                        ' criteria, because the item has already left the collection.
                        Me.Remove(item)
                        Exit For
                    End If
				Next
			Next
			' Returns the same instance, changed in place, so any other reference to this
			' collection also loses the removed items.
			Return Me
		End Function
		
	End Class
	
	''' <summary>
	''' This is an ActiveRecord class which wraps the M_SalaNoExame table.
	''' </summary>
    <Serializable> _
	Public Class SalaNoExame
        Inherits ActiveRecord(Of SalaNoExame)
		#Region ".ctors and Default Settings"
		
		''' <summary>
		''' Builds the schema first, then applies column defaults, then marks the record as new. The
		''' object starts with default values and is treated as unsaved.
		''' </summary>
		Public Sub New()
			Me.SetSQLProps
			Me.InitSetDefaults
			Me.MarkNew
		End Sub
		
		''' <summary>
		''' With True, ForceDefaults is applied instead of SetDefaults. With False, no defaults are
		''' applied at all, unlike the parameterless constructor.
		''' </summary>
		Public Sub New(ByVal useDatabaseDefaults As Boolean)
			Me.SetSQLProps
			If useDatabaseDefaults Then
                ForceDefaults()
			End If
			Me.MarkNew
		End Sub
		
		''' <summary>
		''' Private wrapper so the default, key and parameter constructors all apply SetDefaults the
		''' same way.
		''' </summary>
		Private Sub InitSetDefaults()
            SetDefaults()
		End Sub
		
		''' <summary>
		''' Defaults are set before LoadByKey, so any column the load fills overwrites its default.
		''' Unlike the first two constructors, this one does not call MarkNew.
		''' </summary>
		Public Sub New(ByVal keyID As Object)
			Me.SetSQLProps
			Me.InitSetDefaults
			Me.LoadByKey(keyID)
		End Sub
		
		''' <summary>
		''' Loads the record whose columnName holds columnValue, using the same schema-then-defaults
		''' order as the key constructor.
		''' </summary>
		Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
			Me.SetSQLProps
			Me.InitSetDefaults
			Me.LoadByParam(columnName,columnValue)
		End Sub
		
		#End Region
		
		#Region "Schema and Query Accessor"
        ''' <summary>
        ''' Shared entry point used by every constructor and by Schema. It delegates to
        ''' GetTableSchema, which only does work while IsSchemaInitialized is false.
        ''' </summary>
        Protected Shared Sub SetSQLProps()
            GetTableSchema()
        End Sub
		
		Public Shared ReadOnly Property Schema() As TableSchema.Table
			Get
                ' Builds the schema on first access if no instance has been created yet, so shared
                ' helpers such as CreateQuery work without an instance.
                If BaseSchema Is Nothing Then
                    SetSQLProps()
                End If
                Return BaseSchema
			End Get
		End Property
        
        ''' <summary>
        ''' Builds the table description once. Columns are added in a fixed order that the
        ''' index-based accessors at the end of the class depend on: PK_SalaNoExame is 0 and
        ''' ModifiedBy is 8. Reordering these blocks would make those accessors return the wrong
        ''' column.
        ''' </summary>
        Private Shared Sub GetTableSchema()
            If (Not IsSchemaInitialized) Then
                'Schema declaration
                Dim schema As TableSchema.Table = New TableSchema.Table("M_SalaNoExame", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
                schema.Columns = New TableSchema.TableColumnCollection()
                schema.SchemaName = "dbo"
                'columns
                
                Dim colPk_SalaNoExame As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colPk_SalaNoExame.ColumnName = "PK_SalaNoExame"
                colPk_SalaNoExame.DataType = DbType.Int32
                colPk_SalaNoExame.MaxLength = 0
                colPk_SalaNoExame.AutoIncrement = true
                colPk_SalaNoExame.IsNullable = false
                colPk_SalaNoExame.IsPrimaryKey = true
                colPk_SalaNoExame.IsForeignKey = false
                colPk_SalaNoExame.IsReadOnly = false
                schema.Columns.Add(colPk_SalaNoExame)
                
                ' The remaining Int32 columns are nullable, which is why their properties below
                ' pair with HasValue flags.
                Dim colFk_SalaParaExame As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colFk_SalaParaExame.ColumnName = "FK_SalaParaExame"
                colFk_SalaParaExame.DataType = DbType.Int32
                colFk_SalaParaExame.MaxLength = 0
                colFk_SalaParaExame.AutoIncrement = false
                colFk_SalaParaExame.IsNullable = true
                colFk_SalaParaExame.IsPrimaryKey = false
                colFk_SalaParaExame.IsForeignKey = false
                colFk_SalaParaExame.IsReadOnly = false
                schema.Columns.Add(colFk_SalaParaExame)
                
                Dim colFk_ExameRecuperacao As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colFk_ExameRecuperacao.ColumnName = "FK_ExameRecuperacao"
                colFk_ExameRecuperacao.DataType = DbType.Int32
                colFk_ExameRecuperacao.MaxLength = 0
                colFk_ExameRecuperacao.AutoIncrement = false
                colFk_ExameRecuperacao.IsNullable = true
                colFk_ExameRecuperacao.IsPrimaryKey = false
                colFk_ExameRecuperacao.IsForeignKey = false
                colFk_ExameRecuperacao.IsReadOnly = false
                schema.Columns.Add(colFk_ExameRecuperacao)
                
                Dim colLutacao As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colLutacao.ColumnName = "Lutacao"
                colLutacao.DataType = DbType.Int32
                colLutacao.MaxLength = 0
                colLutacao.AutoIncrement = false
                colLutacao.IsNullable = true
                colLutacao.IsPrimaryKey = false
                colLutacao.IsForeignKey = false
                colLutacao.IsReadOnly = false
                schema.Columns.Add(colLutacao)
                
                Dim colOrdem As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colOrdem.ColumnName = "Ordem"
                colOrdem.DataType = DbType.Int32
                colOrdem.MaxLength = 0
                colOrdem.AutoIncrement = false
                colOrdem.IsNullable = true
                colOrdem.IsPrimaryKey = false
                colOrdem.IsForeignKey = false
                colOrdem.IsReadOnly = false
                schema.Columns.Add(colOrdem)
                
                Dim colCreatedOn As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colCreatedOn.ColumnName = "CreatedOn"
                colCreatedOn.DataType = DbType.DateTime
                colCreatedOn.MaxLength = 0
                colCreatedOn.AutoIncrement = false
                colCreatedOn.IsNullable = true
                colCreatedOn.IsPrimaryKey = false
                colCreatedOn.IsForeignKey = false
                colCreatedOn.IsReadOnly = false
                schema.Columns.Add(colCreatedOn)
                
                ' AnsiString with MaxLength 50 stores non-Unicode text of at most 50 characters.
                ' ModifiedBy repeats this definition.
                Dim colCreatedBy As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colCreatedBy.ColumnName = "CreatedBy"
                colCreatedBy.DataType = DbType.AnsiString
                colCreatedBy.MaxLength = 50
                colCreatedBy.AutoIncrement = false
                colCreatedBy.IsNullable = true
                colCreatedBy.IsPrimaryKey = false
                colCreatedBy.IsForeignKey = false
                colCreatedBy.IsReadOnly = false
                schema.Columns.Add(colCreatedBy)
                
                Dim colModifiedOn As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colModifiedOn.ColumnName = "ModifiedOn"
                colModifiedOn.DataType = DbType.DateTime
                colModifiedOn.MaxLength = 0
                colModifiedOn.AutoIncrement = false
                colModifiedOn.IsNullable = true
                colModifiedOn.IsPrimaryKey = false
                colModifiedOn.IsForeignKey = false
                colModifiedOn.IsReadOnly = false
                schema.Columns.Add(colModifiedOn)
                
                Dim colModifiedBy As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
                colModifiedBy.ColumnName = "ModifiedBy"
                colModifiedBy.DataType = DbType.AnsiString
                colModifiedBy.MaxLength = 50
                colModifiedBy.AutoIncrement = false
                colModifiedBy.IsNullable = true
                colModifiedBy.IsPrimaryKey = false
                colModifiedBy.IsForeignKey = false
                colModifiedBy.IsReadOnly = false
                schema.Columns.Add(colModifiedBy)
                
                ' BaseSchema is assigned before the schema is registered, so the Schema property
                ' returns it from here on. Registration lets queries built later find the table by
                ' name.
                BaseSchema = schema
                'add this schema to the provider
                'so we can query it later
                DataService.Providers("SubSonicProviderTelsaTra").AddSchema("M_SalaNoExame", schema)
            End If
        End Sub
		
		#End Region
		
		#Region "Query Accessor"
		''' <summary>
		''' The Query is bound to Schema, which builds the table definition first if nothing has
		''' done so yet.
		''' </summary>
		Public Shared Function CreateQuery() As Query
			Return New Query(Schema)
		End Function
		#End Region

		#Region "Props"
		''' <summary>
		''' Read directly as Integer with no null handling, because the column is declared not
		''' nullable.
		''' </summary>
		<XmlAttribute("Pk_SalaNoExame")> _
		Public Property Pk_SalaNoExame() As Integer
			Get
				Return GetColumnValue(Of Integer)(Columns.Pk_SalaNoExame)
			End Get
			Set
			    SetColumnValue(Columns.Pk_SalaNoExame, Value)
            End Set
		End Property
		  
		<XmlAttribute("Fk_SalaParaExame")> _
		Public Property Fk_SalaParaExame() As Integer
			Get
                ' A null column reads as 0, so a caller cannot tell a stored 0 from null here.
                ' Fk_SalaParaExameHasValue makes that distinction.
                Dim tempValue As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_SalaParaExame)
                If tempValue.HasValue Then
                    Return tempValue.Value
                Else
                    Return 0
                End If
			End Get
			Set
				
                ' The setter always stores a non-null Integer. To store null, set
                ' Fk_SalaParaExameHasValue to False instead.
                SetColumnValue(Columns.Fk_SalaParaExame, Value)
            End Set
		End Property

        ''' <summary>
        ''' XmlIgnore keeps this flag out of XML output; only the value property is written, as an
        ''' attribute.
        ''' </summary>
        <XmlIgnore()> _
        Public Property Fk_SalaParaExameHasValue() As Boolean
            Get
                Dim tempValue As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_SalaParaExame)
                If tempValue.HasValue Then
                    Return True
                End If
                Return False
            End Get
            Set

                ' Setting False stores null. Setting True on a null column stores 0. Setting True
                ' on a column that already holds a value leaves it unchanged. For example,
                ' starting from null and setting True, the value reads 0 and this flag reads True.
                Dim tempValue As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_SalaParaExame)
                If (Not value) Then
                    SetColumnValue(Columns.Fk_SalaParaExame, Nothing)
                ElseIf value And Not tempValue.HasValue Then
                    SetColumnValue(Columns.Fk_SalaParaExame, CType(0, Nullable(Of Integer)))
                End If
            End Set
        End Property
		  
		<XmlAttribute("Fk_ExameRecuperacao")> _
		Public Property Fk_ExameRecuperacao() As Integer
			Get
                ' Uses the same null-to-0 mapping as Fk_SalaParaExame. Use
                ' Fk_ExameRecuperacaoHasValue to detect null.
                Dim tempValue As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_ExameRecuperacao)
                If tempValue.HasValue Then
                    Return tempValue.Value
                Else
                    Return 0
                End If
			End Get
			Set
				
                SetColumnValue(Columns.Fk_ExameRecuperacao, Value)
            End Set
		End Property

        <XmlIgnore()> _
        Public Property Fk_ExameRecuperacaoHasValue() As Boolean
            Get
                Dim tempValue As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_ExameRecuperacao)
                If tempValue.HasValue Then
                    Return True
                End If
                Return False
            End Get
            Set

                ' Same three cases as the other HasValue setters: False clears the value, and True
                ' fills a null column with 0 and otherwise leaves it unchanged.
                Dim tempValue As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_ExameRecuperacao)
                If (Not value) Then
                    SetColumnValue(Columns.Fk_ExameRecuperacao, Nothing)
                ElseIf value And Not tempValue.HasValue Then
                    SetColumnValue(Columns.Fk_ExameRecuperacao, CType(0, Nullable(Of Integer)))
                End If
            End Set
        End Property
		  
		<XmlAttribute("Lutacao")> _
		Public Property Lutacao() As Integer
			Get
                ' A null Lutacao reads as 0, the same as a stored 0.
                Dim tempValue As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Lutacao)
                If tempValue.HasValue Then
                    Return tempValue.Value
                Else
                    Return 0
                End If
			End Get
			Set
				
                SetColumnValue(Columns.Lutacao, Value)
            End Set
		End Property

        <XmlIgnore()> _
        Public Property LutacaoHasValue() As Boolean
            Get
                Dim tempValue As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Lutacao)
                If tempValue.HasValue Then
                    Return True
                End If
                Return False
            End Get
            Set

                ' Setting True only writes 0 when the column is currently null, so an existing
                ' Lutacao value survives.
                Dim tempValue As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Lutacao)
                If (Not value) Then
                    SetColumnValue(Columns.Lutacao, Nothing)
                ElseIf value And Not tempValue.HasValue Then
                    SetColumnValue(Columns.Lutacao, CType(0, Nullable(Of Integer)))
                End If
            End Set
        End Property
		  
		<XmlAttribute("Ordem")> _
		Public Property Ordem() As Integer
			Get
                ' A null Ordem reads as 0. Code that sorts by Ordem through this property will
                ' place null rows together with rows holding 0.
                Dim tempValue As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Ordem)
                If tempValue.HasValue Then
                    Return tempValue.Value
                Else
                    Return 0
                End If
			End Get
			Set
				
                SetColumnValue(Columns.Ordem, Value)
            End Set
		End Property

        <XmlIgnore()> _
        Public Property OrdemHasValue() As Boolean
            Get
                Dim tempValue As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Ordem)
                If tempValue.HasValue Then
                    Return True
                End If
                Return False
            End Get
            Set

                ' Setting False stores null. Setting True on a null column stores 0; otherwise the
                ' current value is kept.
                Dim tempValue As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Ordem)
                If (Not value) Then
                    SetColumnValue(Columns.Ordem, Nothing)
                ElseIf value And Not tempValue.HasValue Then
                    SetColumnValue(Columns.Ordem, CType(0, Nullable(Of Integer)))
                End If
            End Set
        End Property
		  
		<XmlAttribute("CreatedOn")> _
		Public Property CreatedOn() As DateTime
			Get
                ' A null date reads as the fixed year-1900 DateTime built in the Else branch, not
                ' DateTime.MinValue. Use CreatedOnHasValue to detect null.
                Dim tempValue As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn)
                If tempValue.HasValue Then
                    Return tempValue.Value
                Else
                    Return New DateTime(1900, 1, 1)
                End If
			End Get
			Set
				
                ' Stores whatever DateTime is given, including that same year-1900 value, which
                ' then counts as a real value rather than null.
                SetColumnValue(Columns.CreatedOn, Value)
            End Set
		End Property

        <XmlIgnore()> _
        Public Property CreatedOnHasValue() As Boolean
            Get
                Dim tempValue As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn)
                If tempValue.HasValue Then
                    Return True
                End If
                Return False
            End Get
            Set

                Dim tempValue As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn)
                If (Not value) Then
                    SetColumnValue(Columns.CreatedOn, Nothing)
                ElseIf value And Not tempValue.HasValue Then
                    ' Setting True on a null column stores the same year-1900 DateTime the getter
                    ' returns for null. The read value stays the same, but CreatedOnHasValue
                    ' becomes True.
                    SetColumnValue(Columns.CreatedOn, CType(New DateTime(1900, 1, 1), Nullable(Of DateTime)))
                End If
            End Set
        End Property
		  
		<XmlAttribute("CreatedBy")> _
		Public Property CreatedBy() As String
			Get
				' Strings are returned as stored, so a null column yields Nothing. Text columns
				' have no HasValue companion.
				Return GetColumnValue(Of String)(Columns.CreatedBy)
			End Get
			Set
			    SetColumnValue(Columns.CreatedBy, Value)
            End Set
		End Property
		  
		<XmlAttribute("ModifiedOn")> _
		Public Property ModifiedOn() As DateTime
			Get
                ' A null ModifiedOn reads as the same year-1900 DateTime as CreatedOn.
                Dim tempValue As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn)
                If tempValue.HasValue Then
                    Return tempValue.Value
                Else
                    Return New DateTime(1900, 1, 1)
                End If
			End Get
			Set
				
                SetColumnValue(Columns.ModifiedOn, Value)
            End Set
		End Property

        <XmlIgnore()> _
        Public Property ModifiedOnHasValue() As Boolean
            Get
                Dim tempValue As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn)
                If tempValue.HasValue Then
                    Return True
                End If
                Return False
            End Get
            Set

                ' Setting False stores null. Setting True fills a null column with the year-1900
                ' DateTime and otherwise leaves the stored date unchanged.
                Dim tempValue As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn)
                If (Not value) Then
                    SetColumnValue(Columns.ModifiedOn, Nothing)
                ElseIf value And Not tempValue.HasValue Then
                    SetColumnValue(Columns.ModifiedOn, CType(New DateTime(1900, 1, 1), Nullable(Of DateTime)))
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

		#Region "Columns Struct"
		''' <summary>
		''' These names are the keys passed to GetColumnValue and SetColumnValue. Each must equal
		''' the ColumnName given in GetTableSchema. The fields are Shared and not ReadOnly, so they
		''' can be reassigned at run time.
		''' </summary>
		Public Shadows Structure Columns
		
			''' <summary>
			''' A Visual Basic Structure must declare at least one instance member; x meets that
			''' rule and nothing here uses it.
			''' </summary>
			Dim x As Integer
	
		    Public Shared Pk_SalaNoExame As String = "PK_SalaNoExame"
		    Public Shared Fk_SalaParaExame As String = "FK_SalaParaExame"
		    Public Shared Fk_ExameRecuperacao As String = "FK_ExameRecuperacao"
		    Public Shared Lutacao As String = "Lutacao"
		    Public Shared Ordem As String = "Ordem"
		    Public Shared CreatedOn As String = "CreatedOn"
		    Public Shared CreatedBy As String = "CreatedBy"
		    Public Shared ModifiedOn As String = "ModifiedOn"
		    Public Shared ModifiedBy As String = "ModifiedBy"
	
		End Structure
		
		#End Region	
		
		#Region "Shared Insert Methods"
		''' <summary>
		''' Inserts a record, can be used with the Object Query Builder
		''' </summary>
		Public Shared Sub Insert(ByVal varFk_SalaParaExame As Integer, ByVal varFk_ExameRecuperacao As Integer, ByVal varLutacao As Integer, ByVal varOrdem As Integer, ByVal varCreatedOn As DateTime, ByVal varCreatedBy As String, ByVal varModifiedOn As DateTime, ByVal varModifiedBy As String)
			' The new item gets SetDefaults and MarkNew from the parameterless constructor, so
			' Save inserts it. The key is never set and is left to the auto-increment column.
			Dim item As New SalaNoExame()
			
			' Every nullable column receives a concrete value, so this helper cannot insert nulls.
			' Passing 0 stores 0, not null.
			item.Fk_SalaParaExame = varFk_SalaParaExame
				
			item.Fk_ExameRecuperacao = varFk_ExameRecuperacao
				
			item.Lutacao = varLutacao
				
			item.Ordem = varOrdem
				
			item.CreatedOn = varCreatedOn
				
			item.CreatedBy = varCreatedBy
				
			item.ModifiedOn = varModifiedOn
				
			item.ModifiedBy = varModifiedBy
			
		    ' The user name passed to Save comes from the current web request's user when an
		    ' HttpContext exists. Otherwise it comes from the thread's current principal.
		    If System.Web.HttpContext.Current IsNot Nothing Then
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
			    item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
		End Sub
		
		#End Region
    	
		#Region "Shared Update Methods"
		''' <summary>
		''' Updates a record, can be used with the Object Query Builder
		''' </summary>
		Public Shared Sub Update(ByVal varPk_SalaNoExame As Integer, ByVal varFk_SalaParaExame As Integer, ByVal varFk_ExameRecuperacao As Integer, ByVal varLutacao As Integer, ByVal varOrdem As Integer, ByVal varCreatedOn As DateTime, ByVal varCreatedBy As String, ByVal varModifiedOn As DateTime, ByVal varModifiedBy As String)
			' The item is not loaded from the database. Every column, including the key, is taken
			' from the arguments.
			Dim item As New SalaNoExame()
			
				item.Pk_SalaNoExame = varPk_SalaNoExame
				
				item.Fk_SalaParaExame = varFk_SalaParaExame
				
				item.Fk_ExameRecuperacao = varFk_ExameRecuperacao
				
				item.Lutacao = varLutacao
				
				item.Ordem = varOrdem
				
				item.CreatedOn = varCreatedOn
				
				item.CreatedBy = varCreatedBy
				
				item.ModifiedOn = varModifiedOn
				
				item.ModifiedBy = varModifiedBy
				
			' Clearing IsNew makes Save treat the record as an existing row identified by
			' Pk_SalaNoExame, instead of inserting a new one.
			item.IsNew = false
			' The user name is resolved the same way as in Insert: from the web request when one
			' exists, otherwise from the thread principal.
			If System.Web.HttpContext.Current IsNot Nothing Then
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
		End Sub
		
		#End Region
		
		
        ''' <summary>
        ''' Returns the column by position, not by name. Index 0 is the key because it is the first
        ''' column added in GetTableSchema.
        ''' </summary>
        Public Shared ReadOnly Property Pk_SalaNoExameColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(0)
            End Get
        End Property
	
        Public Shared ReadOnly Property Fk_SalaParaExameColumn() As TableSchema.TableColumn
            Get
                ' Index 1 is FK_SalaParaExame, the second column added to the schema.
                Return Schema.Columns(1)
            End Get
        End Property
	
        Public Shared ReadOnly Property Fk_ExameRecuperacaoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(2)
            End Get
        End Property
	
        Public Shared ReadOnly Property LutacaoColumn() As TableSchema.TableColumn
            Get
                ' Index 3 is Lutacao because it is the fourth Add in GetTableSchema. Inserting a
                ' column earlier in that method would make this return the wrong column.
                Return Schema.Columns(3)
            End Get
        End Property
	
        Public Shared ReadOnly Property OrdemColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(4)
            End Get
        End Property
	
        Public Shared ReadOnly Property CreatedOnColumn() As TableSchema.TableColumn
            Get
                ' Index 5 is CreatedOn, the sixth column added.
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
                ' Index 8, ModifiedBy, is the last column. A new column added at the end of
                ' GetTableSchema leaves all existing indexes valid.
                Return Schema.Columns(8)
            End Get
        End Property
	
	End Class
End Namespace
