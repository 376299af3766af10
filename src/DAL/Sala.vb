' Maps the dbo H_Sala table onto the ActiveRecord class Sala and the list type SalaCollection. The
' table has an auto-increment key PK_Sala, the text columns Sala and Abreviatura, and the audit
' columns CreatedOn, CreatedBy, ModifiedOn and ModifiedBy. Every constructor first builds the
' shared schema once and registers it with the "SubSonicProviderTelsaTra" provider, and the
' Schema, CreateQuery and column accessors reuse it. The nullable date columns are exposed as
' plain DateTime values with 1900-01-01 standing in for null, plus HasValue flags that tell a real
' value from null. The shared Insert and Update helpers fill a fresh record from their arguments
' and save it under the current web user's or thread principal's name.
Imports System.Xml.Serialization
Imports SubSonic

Namespace DAL

    ''' <summary>
    ''' Strongly-typed collection for the Sala class.
    ''' </summary>
    <Serializable> _
    Public Class SalaCollection
        Inherits ActiveList(Of Sala, SalaCollection)
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Filters an existing collection based on the set criteria. This is an in-memory filter
        ''' </summary>
        ''' <returns>SalaCollection</returns>
        Public Function Filter() As SalaCollection
            ' Iterates backwards so that Remove never shifts an index not yet visited; an empty
            ' collection returns at once.
            For i As Integer = Me.Count - 1 To 0 Step -1
                Dim item As Sala = Me(i)
                ' All conditions must match for an item to stay, because the first failing one
                ' removes it.
                For Each condition As Where In Me.wheres
                    Dim remove As Boolean = False
                    ' If we can read the property value, get it here.
                    Dim property_ As System.Reflection.PropertyInfo = item.GetType().GetProperty(condition.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                    ' Resolves the property from the condition's column name, ignoring case, so
                    ' the column name must equal a property name apart from case.
                    If property_.CanRead Then
                        Dim columnValue As Object = property_.GetValue(item, Nothing)
                        ' Only Equals comparisons can remove an item; a condition with any other
                        ' comparison leaves remove False, so the item is kept.
                        Select Case condition.Comparison
                            Case Comparison.Equals
                                ' Object.Equals needs both type and value to match: a column
                                ' holding Integer 3 against a parameter of Long 3 counts as a
                                ' mismatch, and the item is dropped.
                                If Not Object.Equals(columnValue, condition.ParameterValue) Then
                                    remove = True
                                End If
                        End Select
                    End If

                    ' If the where is NOT matched, remove the item and exit the loop.
                    If remove Then
                        Me.Remove(item)
                        ' Stops checking an item's remaining conditions once it has been removed,
                        ' so it is never removed twice.
                        Exit For
                    End If

                Next
            Next

            ' The collection itself is pruned in place and returned, so the caller's reference
            ' sees the same filtered list.
            Return Me

        End Function
    End Class

    ''' <summary>
    ''' This is an ActiveRecord class which wraps the H_Sala table.
    ''' </summary>
    <Serializable> _
    Public Class Sala
        Inherits ActiveRecord(Of Sala)
#Region " .ctors and Default Settings "

        ''' <summary>
        ''' SetSQLProps must run first so the schema exists before defaults are applied; MarkNew
        ''' makes a later Save perform an insert.
        ''' </summary>
        Public Sub New()
            SetSQLProps()
            InitSetDefaults()
            MarkNew()
        End Sub


        ''' <summary>
        ''' Skips SetDefaults; ForceDefaults runs only when useDatabaseDefaults is True, and the
        ''' record is marked new in both cases.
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
        ''' Loads the row whose key equals keyID; this path does not call MarkNew.
        ''' </summary>
        Public Sub New(ByVal keyID As Object)

            SetSQLProps()
            InitSetDefaults()
            LoadByKey(keyID)
        End Sub

        ''' <summary>
        ''' Loads a row by the given column name and value instead of by key; the record is not
        ''' marked new.
        ''' </summary>
        Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
            SetSQLProps()
            InitSetDefaults()
            LoadByParam(columnName, columnValue)
        End Sub

#End Region

#Region " Schema and Query Accessor  "

        Protected Shared Sub SetSQLProps()
            GetTableSchema()
        End Sub

        ''' <summary>
        ''' Lazily builds the schema if no instance has been constructed yet, so shared callers such
        ''' as CreateQuery and the column accessors always see a populated schema.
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
            ' The guard makes the build-and-register work happen once per type; every later
            ' constructor call passes straight through.
            If Not IsSchemaInitialized Then
                'Schema declaration
                Dim schemaTable As TableSchema.Table = New TableSchema.Table("H_Sala", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
                schemaTable.Columns = New TableSchema.TableColumnCollection
                schemaTable.SchemaName = "dbo"
                'columns
                Dim colvarPkSala As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
                colvarPkSala.ColumnName = "PK_Sala"
                colvarPkSala.DataType = DbType.Int32
                colvarPkSala.MaxLength = 0
                colvarPkSala.AutoIncrement = True
                colvarPkSala.IsNullable = False
                colvarPkSala.IsPrimaryKey = True
                colvarPkSala.IsForeignKey = False
                colvarPkSala.IsReadOnly = False

                ' Columns are added in the fixed order PK_Sala, Sala, Abreviatura, CreatedOn,
                ' CreatedBy, ModifiedOn, ModifiedBy, which gives indexes 0 to 6; the Column
                ' accessors below depend on this exact order.
                schemaTable.Columns.Add(colvarPkSala)

                Dim colvarSala As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
                colvarSala.ColumnName = "Sala"
                colvarSala.DataType = DbType.AnsiString
                colvarSala.MaxLength = 100
                colvarSala.AutoIncrement = False
                colvarSala.IsNullable = True
                colvarSala.IsPrimaryKey = False
                colvarSala.IsForeignKey = False
                colvarSala.IsReadOnly = False

                ' The property that reads and writes this "Sala" column is SalaX, through
                ' Columns.SalaX.
                schemaTable.Columns.Add(colvarSala)

                Dim colvarAbreviatura As TableSchema.TableColumn = New TableSchema.TableColumn(schemaTable)
                colvarAbreviatura.ColumnName = "Abreviatura"
                colvarAbreviatura.DataType = DbType.AnsiString
                colvarAbreviatura.MaxLength = 50
                colvarAbreviatura.AutoIncrement = False
                colvarAbreviatura.IsNullable = True
                colvarAbreviatura.IsPrimaryKey = False
                colvarAbreviatura.IsForeignKey = False
                colvarAbreviatura.IsReadOnly = False

                schemaTable.Columns.Add(colvarAbreviatura)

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

                ' Publishes the schema for the Schema property, then registers it with the
                ' provider under "H_Sala" so that queries through that provider can find the
                ' table.
                BaseSchema = schemaTable
                'add this schema to the provider
                'so we can query it later
                DataService.Providers("SubSonicProviderTelsaTra").AddSchema("H_Sala", schemaTable)
            End If
        End Sub

        ''' <summary>
        ''' Built on the lazily created Schema, so a query can be made without constructing a Sala
        ''' first.
        ''' </summary>
        Public Shared Function CreateQuery() As Query
            Return New Query(Schema)
        End Function

#End Region

#Region " Props "

        <XmlAttribute("Pk_Sala")> _
        Public Property Pk_Sala() As Integer
            Get
                Return GetColumnValue(Of Integer)(Columns.Pk_Sala)
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Pk_Sala, value)
            End Set
        End Property

        <XmlAttribute("SalaX")> _
        Public Property SalaX() As String
            Get
                ' Columns.SalaX holds "Sala", so this property reads and writes the Sala database
                ' column.
                Return GetColumnValue(Of String)(Columns.SalaX)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.SalaX, value)
            End Set
        End Property

        <XmlAttribute("Abreviatura")> _
        Public Property Abreviatura() As String
            Get
                Return GetColumnValue(Of String)(Columns.Abreviatura)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.Abreviatura, value)
            End Set
        End Property

        <XmlAttribute("CreatedOn")> _
        Public Property CreatedOn() As DateTime
            Get
                ' A null CreatedOn reads back as 1900-01-01, so the getter cannot tell a stored
                ' 1900-01-01 from null; CreatedOnHasValue can.
                Dim data As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn)

                If Not data.HasValue Then
                    Return New DateTime(1900, 1, 1)
                Else
                    Return data.Value
                End If
            End Get
            Set(ByVal value As DateTime)
                SetColumnValue(Columns.CreatedOn, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property CreatedOnHasValue() As Boolean
            Get
                ' True when the stored CreatedOn is not null; unlike the getter above, it does not
                ' substitute 1900-01-01.
                Return Not GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn) Is Nothing
            End Get
            Set(ByVal value As Boolean)
                Dim data As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn)
                ' Setting False clears the column to null; setting True on a null column writes
                ' 1900-01-01; setting True when a date is already stored leaves that date
                ' unchanged.
                If Not value Then
                    SetColumnValue(Columns.CreatedOn, Nothing)
                ElseIf value And Not data.HasValue Then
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
                ' Same substitution as CreatedOn: a null ModifiedOn reads as 1900-01-01.
                Dim data As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn)

                If Not data.HasValue Then
                    Return New DateTime(1900, 1, 1)
                Else
                    Return data.Value
                End If
            End Get
            Set(ByVal value As DateTime)
                SetColumnValue(Columns.ModifiedOn, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property ModifiedOnHasValue() As Boolean
            Get
                ' Reports whether ModifiedOn is non-null, the only way to tell a real value from
                ' the 1900-01-01 fallback.
                Return Not GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn) Is Nothing
            End Get
            Set(ByVal value As Boolean)
                Dim data As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn)
                ' False sets ModifiedOn to null; True sets 1900-01-01 only if it is null, and
                ' otherwise keeps the stored date.
                If Not value Then
                    SetColumnValue(Columns.ModifiedOn, Nothing)
                ElseIf value And Not data.HasValue Then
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

#Region " Shared Query Helper Methods "


        ''' <summary>
        ''' Inserts a record, can be used with the Object Data Source
        ''' </summary>
        Public Shared Sub Insert(ByVal varSalaX As String, ByVal varAbreviatura As String, ByVal varCreatedOn As DateTime, ByVal varCreatedBy As String, ByVal varModifiedOn As DateTime, ByVal varModifiedBy As String)
            ' The key is not set because PK_Sala is auto-increment; both date arguments are
            ' non-nullable DateTime values, so this helper always writes a date and never null.
            Dim item As New Sala()

            item.SalaX = varSalaX

            item.Abreviatura = varAbreviatura

            item.CreatedOn = varCreatedOn

            item.CreatedBy = varCreatedBy

            item.ModifiedOn = varModifiedOn

            item.ModifiedBy = varModifiedBy

            ' Uses the web request's user name when an HttpContext exists, and otherwise the
            ' current thread principal's name.
            If System.Web.HttpContext.Current IsNot Nothing Then
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        End Sub

        ''' <summary>
        ''' Updates a record, can be used with the Object Data Source
        ''' </summary>
        Public Shared Sub Update(ByVal varPk_Sala As Integer, ByVal varSalaX As String, ByVal varAbreviatura As String, ByVal varCreatedOn As DateTime, ByVal varCreatedBy As String, ByVal varModifiedOn As DateTime, ByVal varModifiedBy As String)
            Dim item As New Sala()

            item.Pk_Sala = varPk_Sala

            item.SalaX = varSalaX

            item.Abreviatura = varAbreviatura

            item.CreatedOn = varCreatedOn

            item.CreatedBy = varCreatedBy

            item.ModifiedOn = varModifiedOn

            item.ModifiedBy = varModifiedBy

            ' Marks this new, unloaded record as existing, so Save updates row varPk_Sala instead
            ' of inserting; every column is overwritten from the arguments, including the Created
            ' audit fields.
            item.IsNew = False

            ' Saves under the same user-name rule as Insert: the web user's name if an HttpContext
            ' exists, and otherwise the thread principal's name.
            If System.Web.HttpContext.Current IsNot Nothing Then
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        End Sub

#End Region

#Region " Columns Props "

        Public Shared ReadOnly Property Pk_SalaColumn() As TableSchema.TableColumn
            Get
                ' Index-based lookup that depends on the add order in GetTableSchema; index 0 is
                ' PK_Sala.
                Return Schema.Columns(0)
            End Get
        End Property

        Public Shared ReadOnly Property SalaXColumn() As TableSchema.TableColumn
            Get
                ' Index 1 is the "Sala" column that the SalaX property maps to.
                Return Schema.Columns(1)
            End Get
        End Property

        Public Shared ReadOnly Property AbreviaturaColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(2)
            End Get
        End Property

        Public Shared ReadOnly Property CreatedOnColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(3)
            End Get
        End Property

        Public Shared ReadOnly Property CreatedByColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(4)
            End Get
        End Property

        Public Shared ReadOnly Property ModifiedOnColumn() As TableSchema.TableColumn
            Get
                ' Index 5 is ModifiedOn; reordering the Add calls in GetTableSchema would make
                ' this accessor return a different column.
                Return Schema.Columns(5)
            End Get
        End Property

        Public Shared ReadOnly Property ModifiedByColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(6)
            End Get
        End Property

#End Region

#Region " Columns Struct "
        Public Structure Columns

            ''' <summary>
            ''' A VB structure must declare at least one instance field, and this one meets that
            ''' rule; the shared fields hold the database column names.
            ''' </summary>
            Dim x As Integer
            Public Shared Pk_Sala As String = "PK_Sala"
            ''' <summary>
            ''' The key SalaX maps to the database column "Sala", so properties and filters refer to
            ''' SalaX while the column itself is named Sala.
            ''' </summary>
            Public Shared SalaX As String = "Sala"
            Public Shared Abreviatura As String = "Abreviatura"
            Public Shared CreatedOn As String = "CreatedOn"
            Public Shared CreatedBy As String = "CreatedBy"
            Public Shared ModifiedOn As String = "ModifiedOn"
            Public Shared ModifiedBy As String = "ModifiedBy"

        End Structure
#End Region
    End Class

End Namespace
