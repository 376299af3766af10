' Maps the M_LinhaMatricula table of the SubSonicProviderTelsaTra data provider to a SubSonic
' ActiveRecord class, LinhaMatricula, and adds a collection type that can prune its loaded rows in
' memory. The constructors and the shared Schema property both lead into GetTableSchema. It builds
' the thirteen-column table definition once, stores it in the shared BaseSchema and registers it
' with the provider so later queries can find it. Row values are read and written through
' GetColumnValue and SetColumnValue, keyed by the names in the Columns structure, while the typed
' column accessors pick columns by their position in that schema. The shared Insert and Update
' helpers fill a fresh instance from plain arguments and save it under the name of the current web
' or thread user.
Imports SubSonic
Imports SubSonic.Utilities
Imports System.Reflection
Imports System.Xml.Serialization

Namespace DAL
    ''' <summary>
    ''' Strongly-typed collection for the LinhaMatriculaFaltum class.
    ''' </summary>
    <Serializable()> _
    Public Class LinhaMatriculaFaltumCollection
        Inherits ActiveList(Of LinhaMatriculaFaltum, LinhaMatriculaFaltumCollection)
        ''' <summary>
        ''' Creates an empty collection; rows arrive through the inherited ActiveList members.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Filters an existing collection based on the set criteria. This is an in-memory filter
        ''' </summary>
        ''' <returns>LinhaMatriculaFaltumCollection</returns>
        Public Function Filter() As LinhaMatriculaFaltumCollection
            ' Walks from the last index down to 0, so removing item i only shifts items that were
            ' already visited. Example: with Count 3, removing the item at index 1 moves the old
            ' index 2 down to 1, but that one was already checked, and index 0 is still untouched.
            For i As Integer = Me.Count - 1 To 0 Step -1
                Dim item As LinhaMatriculaFaltum = Me(i)
                ' Every clause in wheres must hold for the item to stay. With no clauses the inner
                ' loop never runs, so Filter returns the collection unchanged.
                For Each Where As Where In Me.wheres
                    ' Reset for each clause, so one clause's result never carries into the next.
                    Dim isMatch As Boolean = True
                    ' The clause's ColumnName is looked up as a property name through reflection,
                    ' ignoring case. It has to match a public property of the item.
                    Dim pi As PropertyInfo = item.GetType().GetProperty(Where.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)

                    ' A property that cannot be read leaves isMatch at True, so that clause never
                    ' removes the item.
                    If pi.CanRead Then
                        ' The value comes from the typed property, not the raw column, so a null
                        ' FK_Matricula reads as 0 and a null DataSituacao as 1 January 1900. A
                        ' clause FK_Matricula Equals 0 therefore keeps rows whose column is null.
                        Dim propValue As Object = pi.GetValue(item, Nothing)
                        ' Only Comparison.Equals is checked. Under any other comparison isMatch
                        ' stays True, so the item is kept.
                        Select Case Where.Comparison
                            Case Comparison.Equals
                                ' Object.Equals compares the boxed values by type as well as
                                ' value. An Integer property of 5 matches a ParameterValue of 5
                                ' held as an Integer, but not 5 held as a Long or as the string
                                ' "5", and in those cases the item is removed.
                                isMatch = Object.Equals(propValue, Where.ParameterValue)
                        End Select
                    End If
                    If isMatch = False Then
                        ' Remove is given the item rather than the index. Because i counts
                        ' downward, the next iteration still reads the right element.
                        Me.Remove(item)
                        ' Leaves the clause loop after the first mismatch, so the item is removed
                        ' only once and its remaining clauses are not tested.
                        Exit For
                    End If
                Next
            Next
            ' Returns the same, now reduced, instance rather than a copy, so callers holding the
            ' original reference see the removals too.
            Return Me
        End Function

    End Class

    ''' <summary>
    ''' This is an ActiveRecord class which wraps the M_LinhaMatricula table.
    ''' </summary>
    <Serializable()> _
    Public Class LinhaMatricula
        Inherits ActiveRecord(Of LinhaMatricula)

#Region ".ctors and Default Settings"

        ''' <summary>
        ''' New unsaved row. The steps run in this order: build the schema, apply the SetDefaults
        ''' values, then call MarkNew, which flags the row as new for a later Save.
        ''' </summary>
        Public Sub New()
            SetSQLProps()
            InitSetDefaults()
            MarkNew()
        End Sub

        ''' <summary>
        ''' With useDatabaseDefaults False this constructor calls neither ForceDefaults nor
        ''' SetDefaults, so columns start without the values the parameterless constructor gives
        ''' them. With True, ForceDefaults runs in place of SetDefaults. Either way the row is
        ''' marked new.
        ''' </summary>
        Public Sub New(ByVal useDatabaseDefaults As Boolean)
            SetSQLProps()
            If useDatabaseDefaults Then
                ForceDefaults()
            End If
            MarkNew()
        End Sub

        ''' <summary>
        ''' Thin wrapper that gives the constructors one shared call site for SetDefaults.
        ''' </summary>
        Private Sub InitSetDefaults()
            SetDefaults()
        End Sub

        ''' <summary>
        ''' Unlike the first two constructors this one does not call MarkNew. Defaults are applied
        ''' first and then replaced by whatever LoadByKey reads for the given key.
        ''' </summary>
        Public Sub New(ByVal keyID As Object)
            SetSQLProps()
            InitSetDefaults()
            LoadByKey(keyID)
        End Sub

        ''' <summary>
        ''' Loads by an arbitrary column and value through LoadByParam. columnName is a database
        ''' column name, such as the value of Columns.Fk_Matricula.
        ''' </summary>
        Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
            SetSQLProps()
            InitSetDefaults()
            LoadByParam(columnName, columnValue)
        End Sub

        ''' <summary>
        ''' Protected and Shared so that the constructors and the static Schema property can all
        ''' make sure the schema exists before use. The guard against building it twice lives inside
        ''' GetTableSchema.
        ''' </summary>
        Protected Shared Sub SetSQLProps()
            GetTableSchema()
        End Sub

#End Region

#Region "Schema and Query Accessor"

        ''' <summary>
        ''' Lazy accessor: the first caller that finds BaseSchema empty triggers the build, and
        ''' later calls return the stored table. CreateQuery and the typed column properties go
        ''' through here, so they work before any instance has been constructed.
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
            ' The build runs only while IsSchemaInitialized is false, so repeated constructor
            ' calls reuse the existing definition instead of adding the columns and registering
            ' the table again.
            If Not IsSchemaInitialized Then
                'Schema declaration
                Dim tbl As New TableSchema.Table("M_LinhaMatricula", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
                tbl.Columns = New TableSchema.TableColumnCollection()
                tbl.SchemaName = "dbo"
                'columns

                Dim colvarPk_LinhaMatricula As New TableSchema.TableColumn(tbl)
                ' The order of the Columns.Add calls fixes each column's index: PK_LinhaMatricula
                ' is 0 and Sintese3Periodo is 12. The typed column properties read Schema.Columns
                ' by these positions, so inserting or reordering a column here shifts every one of
                ' them.
                colvarPk_LinhaMatricula.ColumnName = "PK_LinhaMatricula"
                colvarPk_LinhaMatricula.DataType = DbType.Int32
                colvarPk_LinhaMatricula.MaxLength = 0
                ' Identity column whose value the database assigns; it is the only column in this
                ' table declared non-nullable.
                colvarPk_LinhaMatricula.AutoIncrement = True
                colvarPk_LinhaMatricula.IsNullable = False
                colvarPk_LinhaMatricula.IsPrimaryKey = True
                colvarPk_LinhaMatricula.IsForeignKey = False
                colvarPk_LinhaMatricula.IsReadOnly = False
                tbl.Columns.Add(colvarPk_LinhaMatricula)

                Dim colvarFk_Matricula As New TableSchema.TableColumn(tbl)
                colvarFk_Matricula.ColumnName = "FK_Matricula"
                colvarFk_Matricula.DataType = DbType.Int32
                colvarFk_Matricula.MaxLength = 0
                colvarFk_Matricula.AutoIncrement = False
                colvarFk_Matricula.IsNullable = True
                colvarFk_Matricula.IsPrimaryKey = False
                ' Despite the FK prefix, none of the three FK_ columns is flagged as a foreign key
                ' here, so the schema records no relation to other tables for them.
                colvarFk_Matricula.IsForeignKey = False
                colvarFk_Matricula.IsReadOnly = False
                tbl.Columns.Add(colvarFk_Matricula)

                Dim colvarFk_OfertaTurno As New TableSchema.TableColumn(tbl)
                colvarFk_OfertaTurno.ColumnName = "FK_OfertaTurno"
                colvarFk_OfertaTurno.DataType = DbType.Int32
                colvarFk_OfertaTurno.MaxLength = 0
                colvarFk_OfertaTurno.AutoIncrement = False
                colvarFk_OfertaTurno.IsNullable = True
                colvarFk_OfertaTurno.IsPrimaryKey = False
                colvarFk_OfertaTurno.IsForeignKey = False
                colvarFk_OfertaTurno.IsReadOnly = False
                tbl.Columns.Add(colvarFk_OfertaTurno)

                Dim colvarFk_SituacaoMatricula As New TableSchema.TableColumn(tbl)
                colvarFk_SituacaoMatricula.ColumnName = "FK_SituacaoMatricula"
                colvarFk_SituacaoMatricula.DataType = DbType.Int32
                colvarFk_SituacaoMatricula.MaxLength = 0
                colvarFk_SituacaoMatricula.AutoIncrement = False
                colvarFk_SituacaoMatricula.IsNullable = True
                colvarFk_SituacaoMatricula.IsPrimaryKey = False
                colvarFk_SituacaoMatricula.IsForeignKey = False
                colvarFk_SituacaoMatricula.IsReadOnly = False
                tbl.Columns.Add(colvarFk_SituacaoMatricula)

                Dim colvarDataSituacao As New TableSchema.TableColumn(tbl)
                colvarDataSituacao.ColumnName = "DataSituacao"
                ' Nullable date column; the DataSituacao property turns a null here into 1 January
                ' 1900 when read.
                colvarDataSituacao.DataType = DbType.DateTime
                colvarDataSituacao.MaxLength = 0
                colvarDataSituacao.AutoIncrement = False
                colvarDataSituacao.IsNullable = True
                colvarDataSituacao.IsPrimaryKey = False
                colvarDataSituacao.IsForeignKey = False
                colvarDataSituacao.IsReadOnly = False
                tbl.Columns.Add(colvarDataSituacao)

                Dim colvarClassificacaoFinal As New TableSchema.TableColumn(tbl)
                colvarClassificacaoFinal.ColumnName = "ClassificacaoFinal"
                ' Stored as Double; a null value reads back as 0 through the ClassificacaoFinal
                ' property.
                colvarClassificacaoFinal.DataType = DbType.Double
                colvarClassificacaoFinal.MaxLength = 0
                colvarClassificacaoFinal.AutoIncrement = False
                colvarClassificacaoFinal.IsNullable = True
                colvarClassificacaoFinal.IsPrimaryKey = False
                colvarClassificacaoFinal.IsForeignKey = False
                colvarClassificacaoFinal.IsReadOnly = False
                tbl.Columns.Add(colvarClassificacaoFinal)

                Dim colvarCreatedOn As New TableSchema.TableColumn(tbl)
                colvarCreatedOn.ColumnName = "CreatedOn"
                colvarCreatedOn.DataType = DbType.DateTime
                colvarCreatedOn.MaxLength = 0
                colvarCreatedOn.AutoIncrement = False
                colvarCreatedOn.IsNullable = True
                colvarCreatedOn.IsPrimaryKey = False
                colvarCreatedOn.IsForeignKey = False
                colvarCreatedOn.IsReadOnly = False
                ' Records the database default expression for the column, and ModifiedOn below
                ' carries the same one. Insert and Update still assign CreatedOn and ModifiedOn
                ' explicitly from their arguments.
                colvarCreatedOn.DefaultSetting = "(getdate())"
                tbl.Columns.Add(colvarCreatedOn)

                Dim colvarCreatedBy As New TableSchema.TableColumn(tbl)
                colvarCreatedBy.ColumnName = "CreatedBy"
                ' AnsiString with MaxLength 50 describes a non-Unicode text column of at most 50
                ' characters; ModifiedBy is declared the same way.
                colvarCreatedBy.DataType = DbType.AnsiString
                colvarCreatedBy.MaxLength = 50
                colvarCreatedBy.AutoIncrement = False
                colvarCreatedBy.IsNullable = True
                colvarCreatedBy.IsPrimaryKey = False
                colvarCreatedBy.IsForeignKey = False
                colvarCreatedBy.IsReadOnly = False
                tbl.Columns.Add(colvarCreatedBy)

                Dim colvarModifiedOn As New TableSchema.TableColumn(tbl)
                colvarModifiedOn.ColumnName = "ModifiedOn"
                colvarModifiedOn.DataType = DbType.DateTime
                colvarModifiedOn.MaxLength = 0
                colvarModifiedOn.AutoIncrement = False
                colvarModifiedOn.IsNullable = True
                colvarModifiedOn.IsPrimaryKey = False
                colvarModifiedOn.IsForeignKey = False
                colvarModifiedOn.IsReadOnly = False
                colvarModifiedOn.DefaultSetting = "(getdate())"
                tbl.Columns.Add(colvarModifiedOn)

                Dim colvarModifiedBy As New TableSchema.TableColumn(tbl)
                colvarModifiedBy.ColumnName = "ModifiedBy"
                colvarModifiedBy.DataType = DbType.AnsiString
                colvarModifiedBy.MaxLength = 50
                colvarModifiedBy.AutoIncrement = False
                colvarModifiedBy.IsNullable = True
                colvarModifiedBy.IsPrimaryKey = False
                colvarModifiedBy.IsForeignKey = False
                colvarModifiedBy.IsReadOnly = False
                tbl.Columns.Add(colvarModifiedBy)

                Dim colvarSintese1Periodo As New TableSchema.TableColumn(tbl)
                colvarSintese1Periodo.ColumnName = "Sintese1Periodo"
                colvarSintese1Periodo.DataType = DbType.AnsiString
                ' Each of the three Sintese columns is a nullable AnsiString declared with a
                ' length of 8000.
                colvarSintese1Periodo.MaxLength = 8000
                colvarSintese1Periodo.AutoIncrement = False
                colvarSintese1Periodo.IsNullable = True
                colvarSintese1Periodo.IsPrimaryKey = False
                colvarSintese1Periodo.IsForeignKey = False
                colvarSintese1Periodo.IsReadOnly = False
                tbl.Columns.Add(colvarSintese1Periodo)

                Dim colvarSintese2Periodo As New TableSchema.TableColumn(tbl)
                colvarSintese2Periodo.ColumnName = "Sintese2Periodo"
                colvarSintese2Periodo.DataType = DbType.AnsiString
                colvarSintese2Periodo.MaxLength = 8000
                colvarSintese2Periodo.AutoIncrement = False
                colvarSintese2Periodo.IsNullable = True
                colvarSintese2Periodo.IsPrimaryKey = False
                colvarSintese2Periodo.IsForeignKey = False
                colvarSintese2Periodo.IsReadOnly = False
                tbl.Columns.Add(colvarSintese2Periodo)

                Dim colvarSintese3Periodo As New TableSchema.TableColumn(tbl)
                colvarSintese3Periodo.ColumnName = "Sintese3Periodo"
                colvarSintese3Periodo.DataType = DbType.AnsiString
                colvarSintese3Periodo.MaxLength = 8000
                colvarSintese3Periodo.AutoIncrement = False
                colvarSintese3Periodo.IsNullable = True
                colvarSintese3Periodo.IsPrimaryKey = False
                colvarSintese3Periodo.IsForeignKey = False
                colvarSintese3Periodo.IsReadOnly = False
                tbl.Columns.Add(colvarSintese3Periodo)

                ' Assigned only after every column has been added, so BaseSchema holds the
                ' finished definition.
                BaseSchema = tbl
                'add this schema to the provider
                'so we can query it later
                DataService.Providers("SubSonicProviderTelsaTra").AddSchema("M_LinhaMatricula", tbl)
            End If
        End Sub

        Public Overloads Shared Function CreateQuery() As Query
            ' Builds a SubSonic Query over this table from the lazily built schema, so no instance
            ' is needed.
            Return New Query(Schema)
        End Function

#End Region

#Region "Props"

        ''' <summary>
        ''' The primary key is read as a plain Integer with no nullable handling, matching its
        ''' non-nullable column.
        ''' </summary>
        <XmlAttribute("Pk_LinhaMatricula")> _
        Public Property Pk_LinhaMatricula() As Integer
            Get
                Return GetColumnValue(Of Integer)(Columns.Pk_LinhaMatricula)
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Pk_LinhaMatricula, value)
            End Set
        End Property

        <XmlAttribute("Fk_Matricula")> _
        Public Property Fk_Matricula() As Integer
            Get
                ' The column is nullable, so it is read as Nullable(Of Integer) and a missing
                ' value is reported as 0. Use Fk_MatriculaHasValue to tell a stored 0 from a null.
                Dim resultFk_Matricula As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Matricula)
                If resultFk_Matricula.HasValue Then
                    Return resultFk_Matricula.Value
                Else
                    Return 0
                End If
            End Get
            Set(ByVal value As Integer)
                ' Assigning any Integer, 0 included, stores a real value; only setting
                ' Fk_MatriculaHasValue to False writes null.
                SetColumnValue(Columns.Fk_Matricula, value)
            End Set
        End Property

        ''' <summary>
        ''' Excluded from XML, so only the value attribute is serialized, and a null column is
        ''' written out as 0.
        ''' </summary>
        <XmlIgnore()> _
        Public Property Fk_MatriculaHasValue() As Boolean
            Get
                If GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Matricula).HasValue Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(ByVal value As Boolean)
                ' The setter follows three rules. False clears the column to null. True on a null
                ' column stores 0. True on a column that already holds a value leaves it
                ' unchanged. Example: a null column set to True reads 0 with HasValue True, and
                ' after assigning 7, setting True again keeps 7.
                Dim resultFk_Matricula As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_Matricula)
                If value = False Then
                    SetColumnValue(Columns.Fk_Matricula, Nothing)
                ElseIf value And Not resultFk_Matricula.HasValue Then
                    SetColumnValue(Columns.Fk_Matricula, 0)
                End If
            End Set
        End Property
        ''' <summary>
        ''' Same nullable pattern as Fk_Matricula: a null reads as 0, and Fk_OfertaTurnoHasValue
        ''' tells a null apart from a stored 0.
        ''' </summary>
        <XmlAttribute("Fk_OfertaTurno")> _
        Public Property Fk_OfertaTurno() As Integer
            Get
                Dim resultFk_OfertaTurno As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_OfertaTurno)
                If resultFk_OfertaTurno.HasValue Then
                    Return resultFk_OfertaTurno.Value
                Else
                    Return 0
                End If
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Fk_OfertaTurno, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property Fk_OfertaTurnoHasValue() As Boolean
            Get
                If GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_OfertaTurno).HasValue Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(ByVal value As Boolean)
                ' Same three setter rules as Fk_MatriculaHasValue: False writes null, True fills a
                ' null with 0, and True on an existing value changes nothing.
                Dim resultFk_OfertaTurno As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_OfertaTurno)
                If value = False Then
                    SetColumnValue(Columns.Fk_OfertaTurno, Nothing)
                ElseIf value And Not resultFk_OfertaTurno.HasValue Then
                    SetColumnValue(Columns.Fk_OfertaTurno, 0)
                End If
            End Set
        End Property
        ''' <summary>
        ''' Same nullable pattern again: a null FK_SituacaoMatricula reads as 0, so check
        ''' Fk_SituacaoMatriculaHasValue before treating 0 as a real value.
        ''' </summary>
        <XmlAttribute("Fk_SituacaoMatricula")> _
        Public Property Fk_SituacaoMatricula() As Integer
            Get
                Dim resultFk_SituacaoMatricula As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_SituacaoMatricula)
                If resultFk_SituacaoMatricula.HasValue Then
                    Return resultFk_SituacaoMatricula.Value
                Else
                    Return 0
                End If
            End Get
            Set(ByVal value As Integer)
                SetColumnValue(Columns.Fk_SituacaoMatricula, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property Fk_SituacaoMatriculaHasValue() As Boolean
            Get
                If GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_SituacaoMatricula).HasValue Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(ByVal value As Boolean)
                Dim resultFk_SituacaoMatricula As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_SituacaoMatricula)
                If value = False Then
                    SetColumnValue(Columns.Fk_SituacaoMatricula, Nothing)
                ElseIf value And Not resultFk_SituacaoMatricula.HasValue Then
                    SetColumnValue(Columns.Fk_SituacaoMatricula, 0)
                End If
            End Set
        End Property
        ''' <summary>
        ''' A null date reads as 1 January 1900 rather than DateTime.MinValue. Check
        ''' DataSituacaoHasValue before comparing dates, or a null will compare as earlier than any
        ''' real date after 1900.
        ''' </summary>
        <XmlAttribute("DataSituacao")> _
        Public Property DataSituacao() As DateTime
            Get
                Dim resultDataSituacao As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.DataSituacao)
                If resultDataSituacao.HasValue Then
                    Return resultDataSituacao.Value
                Else
                    Return New DateTime(1900, 1, 1)
                End If
            End Get
            Set(ByVal value As DateTime)
                SetColumnValue(Columns.DataSituacao, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property DataSituacaoHasValue() As Boolean
            Get
                If GetColumnValue(Of Nullable(Of DateTime))(Columns.DataSituacao).HasValue Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(ByVal value As Boolean)
                Dim resultDataSituacao As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.DataSituacao)
                If value = False Then
                    SetColumnValue(Columns.DataSituacao, Nothing)
                ElseIf value And Not resultDataSituacao.HasValue Then
                    ' Turning HasValue on for a null date stores 1 January 1900, the same value
                    ' the getter reports for null, so the value read does not change, only
                    ' HasValue does.
                    SetColumnValue(Columns.DataSituacao, New DateTime(1900, 1, 1))
                End If
            End Set
        End Property
        <XmlAttribute("ClassificacaoFinal")> _
        Public Property ClassificacaoFinal() As Double
            Get
                ' A null score reads as 0, which looks the same as a real score of 0 unless
                ' ClassificacaoFinalHasValue is checked.
                Dim resultClassificacaoFinal As Nullable(Of Double) = GetColumnValue(Of Nullable(Of Double))(Columns.ClassificacaoFinal)
                If resultClassificacaoFinal.HasValue Then
                    Return resultClassificacaoFinal.Value
                Else
                    Return 0
                End If
            End Get
            Set(ByVal value As Double)
                SetColumnValue(Columns.ClassificacaoFinal, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property ClassificacaoFinalHasValue() As Boolean
            Get
                If GetColumnValue(Of Nullable(Of Double))(Columns.ClassificacaoFinal).HasValue Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(ByVal value As Boolean)
                Dim resultClassificacaoFinal As Nullable(Of Double) = GetColumnValue(Of Nullable(Of Double))(Columns.ClassificacaoFinal)
                If value = False Then
                    SetColumnValue(Columns.ClassificacaoFinal, Nothing)
                ElseIf value And Not resultClassificacaoFinal.HasValue Then
                    ' Filling a null score stores 0; an existing score is left alone.
                    SetColumnValue(Columns.ClassificacaoFinal, 0)
                End If
            End Set
        End Property
        <XmlAttribute("CreatedOn")> _
        Public Property CreatedOn() As DateTime
            Get
                ' A null CreatedOn reads as 1 January 1900, following the same convention as
                ' DataSituacao.
                Dim resultCreatedOn As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn)
                If resultCreatedOn.HasValue Then
                    Return resultCreatedOn.Value
                Else
                    Return New DateTime(1900, 1, 1)
                End If
            End Get
            Set(ByVal value As DateTime)
                SetColumnValue(Columns.CreatedOn, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property CreatedOnHasValue() As Boolean
            Get
                If GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn).HasValue Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(ByVal value As Boolean)
                Dim resultCreatedOn As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn)
                If value = False Then
                    SetColumnValue(Columns.CreatedOn, Nothing)
                ElseIf value And Not resultCreatedOn.HasValue Then
                    SetColumnValue(Columns.CreatedOn, New DateTime(1900, 1, 1))
                End If
            End Set
        End Property
        <XmlAttribute("CreatedBy")> _
        Public Property CreatedBy() As String
            Get
                ' Text columns have no HasValue companion; the value from GetColumnValue is
                ' returned as it is.
                Return GetColumnValue(Of String)(Columns.CreatedBy)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.CreatedBy, value)
            End Set
        End Property
        <XmlAttribute("ModifiedOn")> _
        Public Property ModifiedOn() As DateTime
            Get
                ' A null ModifiedOn reads as 1 January 1900, like the other date properties.
                Dim resultModifiedOn As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn)
                If resultModifiedOn.HasValue Then
                    Return resultModifiedOn.Value
                Else
                    Return New DateTime(1900, 1, 1)
                End If
            End Get
            Set(ByVal value As DateTime)
                SetColumnValue(Columns.ModifiedOn, value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property ModifiedOnHasValue() As Boolean
            Get
                If GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn).HasValue Then
                    Return True
                Else
                    Return False
                End If
            End Get
            Set(ByVal value As Boolean)
                Dim resultModifiedOn As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn)
                If value = False Then
                    SetColumnValue(Columns.ModifiedOn, Nothing)
                ElseIf value And Not resultModifiedOn.HasValue Then
                    ' Turning HasValue on for a null ModifiedOn stores 1 January 1900.
                    SetColumnValue(Columns.ModifiedOn, New DateTime(1900, 1, 1))
                End If
            End Set
        End Property
        <XmlAttribute("ModifiedBy")> _
        Public Property ModifiedBy() As String
            Get
                ' Passed straight through like CreatedBy, with no substitute value for null.
                Return GetColumnValue(Of String)(Columns.ModifiedBy)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.ModifiedBy, value)
            End Set
        End Property
        <XmlAttribute("Sintese1Periodo")> _
        Public Property Sintese1Periodo() As String
            Get
                ' Sintese1Periodo, Sintese2Periodo and Sintese3Periodo are plain pass-through text
                ' properties.
                Return GetColumnValue(Of String)(Columns.Sintese1Periodo)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.Sintese1Periodo, value)
            End Set
        End Property
        <XmlAttribute("Sintese2Periodo")> _
        Public Property Sintese2Periodo() As String
            Get
                Return GetColumnValue(Of String)(Columns.Sintese2Periodo)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.Sintese2Periodo, value)
            End Set
        End Property
        <XmlAttribute("Sintese3Periodo")> _
        Public Property Sintese3Periodo() As String
            Get
                Return GetColumnValue(Of String)(Columns.Sintese3Periodo)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.Sintese3Periodo, value)
            End Set
        End Property

#End Region

#Region "Inserts and Updates"

        ''' <summary>
        ''' Inserts a record, can be used with the Object Data Source
        ''' </summary>
        Public Shared Sub Insert(ByVal varFk_Matricula As Integer, ByVal varFk_OfertaTurno As Integer, ByVal varFk_SituacaoMatricula As Integer, ByVal varDataSituacao As DateTime, ByVal varClassificacaoFinal As Double, ByVal varCreatedOn As DateTime, ByVal varCreatedBy As String, ByVal varModifiedOn As DateTime, ByVal varModifiedBy As String, ByVal varSintese1Periodo As String, ByVal varSintese2Periodo As String, ByVal varSintese3Periodo As String)
            ' Uses the parameterless constructor, so the row is marked new and Save performs an
            ' insert. The primary key is left for the identity column to assign.
            Dim item As New LinhaMatricula()

            ' Each numeric and date column is assigned through its typed setter, so this path
            ' never saves them as null. A DataSituacao of 1 January 1900 is stored as that date,
            ' not as null.
            item.Fk_Matricula = varFk_Matricula
            item.Fk_OfertaTurno = varFk_OfertaTurno
            item.Fk_SituacaoMatricula = varFk_SituacaoMatricula
            item.DataSituacao = varDataSituacao
            item.ClassificacaoFinal = varClassificacaoFinal
            item.CreatedOn = varCreatedOn
            item.CreatedBy = varCreatedBy
            item.ModifiedOn = varModifiedOn
            item.ModifiedBy = varModifiedBy
            item.Sintese1Periodo = varSintese1Periodo
            item.Sintese2Periodo = varSintese2Periodo
            item.Sintese3Periodo = varSintese3Periodo

            ' The name passed to Save comes from the request's user when an ASP.NET context
            ' exists, and otherwise from the thread's current principal.
            If System.Web.HttpContext.Current IsNot Nothing Then
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        End Sub

        ''' <summary>
        ''' Updates a record, can be used with the Object Data Source
        ''' </summary>
        Public Shared Sub Update(ByVal varPk_LinhaMatricula As Integer, ByVal varFk_Matricula As Integer, ByVal varFk_OfertaTurno As Integer, ByVal varFk_SituacaoMatricula As Integer, ByVal varDataSituacao As DateTime, ByVal varClassificacaoFinal As Double, ByVal varCreatedOn As DateTime, ByVal varCreatedBy As String, ByVal varModifiedOn As DateTime, ByVal varModifiedBy As String, ByVal varSintese1Periodo As String, ByVal varSintese2Periodo As String, ByVal varSintese3Periodo As String)
            ' Builds a detached instance instead of loading the row, so nothing is read first and
            ' every column, CreatedOn and CreatedBy included, is overwritten with the arguments.
            Dim item As New LinhaMatricula()

            ' The key chooses which existing row the update targets.
            item.Pk_LinhaMatricula = varPk_LinhaMatricula
            item.Fk_Matricula = varFk_Matricula
            item.Fk_OfertaTurno = varFk_OfertaTurno
            item.Fk_SituacaoMatricula = varFk_SituacaoMatricula
            item.DataSituacao = varDataSituacao
            item.ClassificacaoFinal = varClassificacaoFinal
            item.CreatedOn = varCreatedOn
            item.CreatedBy = varCreatedBy
            item.ModifiedOn = varModifiedOn
            item.ModifiedBy = varModifiedBy
            item.Sintese1Periodo = varSintese1Periodo
            item.Sintese2Periodo = varSintese2Periodo
            item.Sintese3Periodo = varSintese3Periodo

            ' Clearing IsNew after the constructor's MarkNew makes Save update the row with this
            ' key instead of inserting a new one.
            item.IsNew = False
            ' User name for Save is chosen the same way as in Insert.
            If System.Web.HttpContext.Current IsNot Nothing Then
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        End Sub

#End Region

#Region "Typed Columns"

        Public Shared ReadOnly Property Pk_LinhaMatriculaColumn() As TableSchema.TableColumn
            Get
                ' Index 0 matches the first Columns.Add call; each of these accessors depends on
                ' that build order.
                Return Schema.Columns(0)
            End Get
        End Property

        Public Shared ReadOnly Property Fk_MatriculaColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(1)
            End Get
        End Property

        Public Shared ReadOnly Property Fk_OfertaTurnoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(2)
            End Get
        End Property

        Public Shared ReadOnly Property Fk_SituacaoMatriculaColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(3)
            End Get
        End Property

        Public Shared ReadOnly Property DataSituacaoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(4)
            End Get
        End Property

        Public Shared ReadOnly Property ClassificacaoFinalColumn() As TableSchema.TableColumn
            Get
                ' Index 5 is ClassificacaoFinal, the sixth column added.
                Return Schema.Columns(5)
            End Get
        End Property

        Public Shared ReadOnly Property CreatedOnColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(6)
            End Get
        End Property

        Public Shared ReadOnly Property CreatedByColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(7)
            End Get
        End Property

        Public Shared ReadOnly Property ModifiedOnColumn() As TableSchema.TableColumn
            Get
                ' Index 8 is ModifiedOn, added just after CreatedBy.
                Return Schema.Columns(8)
            End Get
        End Property

        Public Shared ReadOnly Property ModifiedByColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(9)
            End Get
        End Property

        Public Shared ReadOnly Property Sintese1PeriodoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(10)
            End Get
        End Property

        Public Shared ReadOnly Property Sintese2PeriodoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(11)
            End Get
        End Property

        Public Shared ReadOnly Property Sintese3PeriodoColumn() As TableSchema.TableColumn
            Get
                ' Index 12 is the last of the thirteen columns.
                Return Schema.Columns(12)
            End Get
        End Property

#End Region

#Region "Columns Struct"

        ''' <summary>
        ''' Holds the database column names used as keys by GetColumnValue and SetColumnValue. Each
        ''' must equal the ColumnName given in GetTableSchema, keeping the upper-case PK_ and FK_
        ''' prefixes even though the property names use Pk_ and Fk_.
        ''' </summary>
        Public Structure Columns
            ''' <summary>
            ''' A Visual Basic structure must declare at least one instance member; this unused
            ''' field meets that rule, and the shared names are the real content.
            ''' </summary>
            Dim x As Integer
            Public Shared Pk_LinhaMatricula As String = "PK_LinhaMatricula"
            Public Shared Fk_Matricula As String = "FK_Matricula"
            Public Shared Fk_OfertaTurno As String = "FK_OfertaTurno"
            Public Shared Fk_SituacaoMatricula As String = "FK_SituacaoMatricula"
            Public Shared DataSituacao As String = "DataSituacao"
            Public Shared ClassificacaoFinal As String = "ClassificacaoFinal"
            Public Shared CreatedOn As String = "CreatedOn"
            Public Shared CreatedBy As String = "CreatedBy"
            Public Shared ModifiedOn As String = "ModifiedOn"
            Public Shared ModifiedBy As String = "ModifiedBy"
            Public Shared Sintese1Periodo As String = "Sintese1Periodo"
            Public Shared Sintese2Periodo As String = "Sintese2Periodo"
            Public Shared Sintese3Periodo As String = "Sintese3Periodo"
        End Structure

#End Region

    End Class
End Namespace
