Option Strict On
Option Explicit On

Imports SubSonic
Imports SubSonic.Utilities
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace DALIMAGENS

    ''' <summary>
    ''' This is an ActiveRecord class which wraps the LogotiposRelatoriosRecorrente table.
    ''' </summary>
    <Serializable> _
    Public Class LogotiposRelatoriosRecorrente
        Inherits ActiveRecord(Of LogotiposRelatoriosRecorrente)

#Region ".ctors and Default Settings"

        ''' <summary>
        ''' SetSQLProps runs before SetDefaults because the defaults are applied per schema column.
        ''' MarkNew makes the next Save insert a row.
        ''' </summary>
        Public Sub New()
            ' Every constructor that reads or writes columns starts with SetSQLProps. Repeat calls
            ' cost little, because GetTableSchema builds the table only while IsSchemaInitialized
            ' is False.
            SetSQLProps()
            InitSetDefaults()
            ' Only this constructor and the Boolean one call MarkNew. The two loading constructors
            ' below do not.
            MarkNew()
        End Sub

        ''' <summary>
        ''' With False, no defaults are set at all. With True, ForceDefaults applies the database
        ''' defaults instead of SetDefaults.
        ''' </summary>
        Public Sub New(ByVal useDatabaseDefaults As Boolean)
            ' This constructor also builds the schema first, so ForceDefaults and any later column
            ' access find the table definition in place.
            SetSQLProps()
            If useDatabaseDefaults Then
                ForceDefaults()
            End If
            ' MarkNew is called whether or not defaults were applied, so Save on this object
            ' inserts in both the True and the False case.
            MarkNew()
        End Sub

        ''' <summary>
        ''' The parameterless constructor and the two loading constructors call this wrapper. The
        ''' Boolean constructor never does, which is why passing False leaves every column without a
        ''' default.
        ''' </summary>
        Private Sub InitSetDefaults()
            SetDefaults()
        End Sub

        ''' <summary>
        ''' Loads the row whose primary key equals keyID. The object is not marked new.
        ''' </summary>
        Public Sub New(ByVal keyID As Object)
            ' The order is the same as in the parameterless constructor: schema, then defaults.
            ' The row is then read over those defaults.
            SetSQLProps()
            InitSetDefaults()
            LoadByKey(keyID)
        End Sub

        ''' <summary>
        ''' Loads by an arbitrary column. Pass a name from the Columns structure so it matches the
        ''' schema spelling.
        ''' </summary>
        Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
            ' The schema must exist before the lookup, because the column name is matched against
            ' it.
            SetSQLProps()
            InitSetDefaults()
            ' For example, pass Columns.Fk_Escola, whose value is "FK_Escola", rather than the
            ' property name "Fk_Escola".
            LoadByParam(columnName, columnValue)
        End Sub

        ''' <summary>
        ''' The method is Shared, so both the constructors and the static Schema property can use
        ''' it. After the first successful build it adds nothing further.
        ''' </summary>
        Protected Shared Sub SetSQLProps()
            GetTableSchema()
        End Sub

#End Region

#Region ".Schema and Query Accessor"

        ''' <summary>
        ''' Builds the schema lazily on first access, so the static *Column properties and
        ''' CreateQuery work before any instance exists.
        ''' </summary>
        Public Shared ReadOnly Property Schema() As TableSchema.Table
            Get
                ' BaseSchema is assigned only at the end of GetTableSchema, so Nothing here means
                ' the table has not been built yet.
                If BaseSchema Is Nothing Then
                    SetSQLProps()
                End If
                ' The column accessors, Columns(0) through Columns(10), and CreateQuery all reach
                ' the table definition through this property.
                Return BaseSchema
            End Get
        End Property

        ''' <summary>
        ''' Builds the table schema once per provider, guarded by IsSchemaInitialized. The order of
        ''' the Columns.Add calls fixes the indexes that the *Column properties read, from 0 for the
        ''' key to 10 for ModifiedBy. Reordering or inserting a column here shifts every later
        ''' index.
        ''' </summary>
        Private Shared Sub GetTableSchema()
            If Not IsSchemaInitialized Then
                'Schema declaration
                Dim tblSchema As TableSchema.Table = New TableSchema.Table("LogotiposRelatoriosRecorrente", TableType.Table, DataService.GetInstance("SubSonicProviderImagens"))
                ' Columns gets a fresh, empty collection before any Add, so the first column added
                ' gets index 0.
                tblSchema.Columns = New TableSchema.TableColumnCollection()
                tblSchema.SchemaName = "dbo"
                'columns

                Dim colvarPk_LogotipoRelatorioProfissional As New TableSchema.TableColumn(tblSchema)
                ' The column name is spelled "PK_", while the property and Columns field use
                ' "Pk_". Lookups go through the Columns strings, which keep the database spelling.
                colvarPk_LogotipoRelatorioProfissional.ColumnName = "PK_LogotipoRelatorioProfissional"
                colvarPk_LogotipoRelatorioProfissional.DataType = DbType.Int32
                colvarPk_LogotipoRelatorioProfissional.MaxLength = 0
                ' AutoIncrement marks the key as generated by the database. Insert therefore never
                ' assigns it, and Update must be given it.
                colvarPk_LogotipoRelatorioProfissional.AutoIncrement = True
                colvarPk_LogotipoRelatorioProfissional.IsNullable = False
                ' This is the only column with IsPrimaryKey set to True, so it is the key that the
                ' keyID constructor loads by.
                colvarPk_LogotipoRelatorioProfissional.IsPrimaryKey = True
                colvarPk_LogotipoRelatorioProfissional.IsForeignKey = False
                colvarPk_LogotipoRelatorioProfissional.IsReadOnly = False
                tblSchema.Columns.Add(colvarPk_LogotipoRelatorioProfissional)

                ' This is index 1, a nullable Int32. Because it is nullable, its property comes
                ' with the Fk_EscolaHasValue companion.
                Dim colvarFk_Escola As New TableSchema.TableColumn(tblSchema)
                colvarFk_Escola.ColumnName = "FK_Escola"
                colvarFk_Escola.DataType = DbType.Int32
                colvarFk_Escola.MaxLength = 0
                colvarFk_Escola.AutoIncrement = False
                colvarFk_Escola.IsNullable = True
                colvarFk_Escola.IsPrimaryKey = False
                colvarFk_Escola.IsForeignKey = False
                colvarFk_Escola.IsReadOnly = False
                tblSchema.Columns.Add(colvarFk_Escola)

                Dim colvarLogotipoEscola As New TableSchema.TableColumn(tblSchema)
                colvarLogotipoEscola.ColumnName = "LogotipoEscola"
                ' This is index 2, the first of four nullable binary logo columns that share the
                ' same settings.
                colvarLogotipoEscola.DataType = DbType.Binary
                ' 2147483647 is Int32.MaxValue, the size given to the unbounded binary logo
                ' columns.
                colvarLogotipoEscola.MaxLength = 2147483647
                colvarLogotipoEscola.AutoIncrement = False
                colvarLogotipoEscola.IsNullable = True
                colvarLogotipoEscola.IsPrimaryKey = False
                colvarLogotipoEscola.IsForeignKey = False
                colvarLogotipoEscola.IsReadOnly = False
                tblSchema.Columns.Add(colvarLogotipoEscola)

                ' This is index 3. It has the same shape as LogotipoEscola: Binary, Int32.MaxValue
                ' length, nullable.
                Dim colvarLogotipoMinisterio As New TableSchema.TableColumn(tblSchema)
                colvarLogotipoMinisterio.ColumnName = "LogotipoMinisterio"
                colvarLogotipoMinisterio.DataType = DbType.Binary
                colvarLogotipoMinisterio.MaxLength = 2147483647
                colvarLogotipoMinisterio.AutoIncrement = False
                colvarLogotipoMinisterio.IsNullable = True
                colvarLogotipoMinisterio.IsPrimaryKey = False
                colvarLogotipoMinisterio.IsForeignKey = False
                colvarLogotipoMinisterio.IsReadOnly = False
                tblSchema.Columns.Add(colvarLogotipoMinisterio)

                ' This is index 4, and again has the same binary settings as the other logo
                ' columns.
                Dim colvarLogotipoMinisterioTrabalho As New TableSchema.TableColumn(tblSchema)
                colvarLogotipoMinisterioTrabalho.ColumnName = "LogotipoMinisterioTrabalho"
                colvarLogotipoMinisterioTrabalho.DataType = DbType.Binary
                colvarLogotipoMinisterioTrabalho.MaxLength = 2147483647
                colvarLogotipoMinisterioTrabalho.AutoIncrement = False
                colvarLogotipoMinisterioTrabalho.IsNullable = True
                colvarLogotipoMinisterioTrabalho.IsPrimaryKey = False
                colvarLogotipoMinisterioTrabalho.IsForeignKey = False
                colvarLogotipoMinisterioTrabalho.IsReadOnly = False
                tblSchema.Columns.Add(colvarLogotipoMinisterioTrabalho)

                ' This is index 5, the last of the four binary logo columns.
                Dim colvarLogotipoFundoSocialEuropeu As New TableSchema.TableColumn(tblSchema)
                colvarLogotipoFundoSocialEuropeu.ColumnName = "LogotipoFundoSocialEuropeu"
                colvarLogotipoFundoSocialEuropeu.DataType = DbType.Binary
                colvarLogotipoFundoSocialEuropeu.MaxLength = 2147483647
                colvarLogotipoFundoSocialEuropeu.AutoIncrement = False
                colvarLogotipoFundoSocialEuropeu.IsNullable = True
                colvarLogotipoFundoSocialEuropeu.IsPrimaryKey = False
                colvarLogotipoFundoSocialEuropeu.IsForeignKey = False
                colvarLogotipoFundoSocialEuropeu.IsReadOnly = False
                tblSchema.Columns.Add(colvarLogotipoFundoSocialEuropeu)

                Dim colvarLogotipoEscolaDireita As New TableSchema.TableColumn(tblSchema)
                colvarLogotipoEscolaDireita.ColumnName = "LogotipoEscolaDireita"
                ' This is index 6, a nullable Boolean, paired with LogotipoEscolaDireitaHasValue.
                colvarLogotipoEscolaDireita.DataType = DbType.Boolean
                colvarLogotipoEscolaDireita.MaxLength = 0
                colvarLogotipoEscolaDireita.AutoIncrement = False
                colvarLogotipoEscolaDireita.IsNullable = True
                colvarLogotipoEscolaDireita.IsPrimaryKey = False
                colvarLogotipoEscolaDireita.IsForeignKey = False
                colvarLogotipoEscolaDireita.IsReadOnly = False
                tblSchema.Columns.Add(colvarLogotipoEscolaDireita)

                ' This is index 7. Indexes 7 to 10 hold the audit columns: two DateTime values and
                ' two AnsiString names, all nullable.
                Dim colvarCreatedOn As New TableSchema.TableColumn(tblSchema)
                colvarCreatedOn.ColumnName = "CreatedOn"
                colvarCreatedOn.DataType = DbType.DateTime
                colvarCreatedOn.MaxLength = 0
                colvarCreatedOn.AutoIncrement = False
                colvarCreatedOn.IsNullable = True
                colvarCreatedOn.IsPrimaryKey = False
                colvarCreatedOn.IsForeignKey = False
                colvarCreatedOn.IsReadOnly = False
                tblSchema.Columns.Add(colvarCreatedOn)

                Dim colvarCreatedBy As New TableSchema.TableColumn(tblSchema)
                colvarCreatedBy.ColumnName = "CreatedBy"
                colvarCreatedBy.DataType = DbType.AnsiString
                ' AnsiString is non-Unicode text. The schema declares at most 50 characters for
                ' CreatedBy, and the same limit for ModifiedBy below.
                colvarCreatedBy.MaxLength = 50
                colvarCreatedBy.AutoIncrement = False
                colvarCreatedBy.IsNullable = True
                colvarCreatedBy.IsPrimaryKey = False
                colvarCreatedBy.IsForeignKey = False
                colvarCreatedBy.IsReadOnly = False
                tblSchema.Columns.Add(colvarCreatedBy)

                ' This is index 9, the second DateTime audit column.
                Dim colvarModifiedOn As New TableSchema.TableColumn(tblSchema)
                colvarModifiedOn.ColumnName = "ModifiedOn"
                colvarModifiedOn.DataType = DbType.DateTime
                colvarModifiedOn.MaxLength = 0
                colvarModifiedOn.AutoIncrement = False
                colvarModifiedOn.IsNullable = True
                colvarModifiedOn.IsPrimaryKey = False
                colvarModifiedOn.IsForeignKey = False
                colvarModifiedOn.IsReadOnly = False
                tblSchema.Columns.Add(colvarModifiedOn)

                ' This is index 10, the eleventh and final Add, and the highest index that a
                ' column accessor reads.
                Dim colvarModifiedBy As New TableSchema.TableColumn(tblSchema)
                colvarModifiedBy.ColumnName = "ModifiedBy"
                colvarModifiedBy.DataType = DbType.AnsiString
                colvarModifiedBy.MaxLength = 50
                colvarModifiedBy.AutoIncrement = False
                colvarModifiedBy.IsNullable = True
                colvarModifiedBy.IsPrimaryKey = False
                colvarModifiedBy.IsForeignKey = False
                colvarModifiedBy.IsReadOnly = False
                tblSchema.Columns.Add(colvarModifiedBy)

                ' Once this is set, the Schema property returns this table directly and no longer
                ' calls SetSQLProps.
                BaseSchema = tblSchema
                ' add this schema to the provider
                ' so we can query it later
                DataService.Providers("SubSonicProviderImagens").AddSchema("LogotiposRelatoriosRecorrente", tblSchema)
            End If
        End Sub

        ''' <summary>
        ''' Queries go against the schema registered for the SubSonicProviderImagens provider.
        ''' </summary>
        Public Shared Function CreateQuery() As Query
            ' Each call returns a new Query object, but every query shares the one table
            ' definition held in BaseSchema.
            Return New Query(Schema)
        End Function

#End Region

#Region "Props"

        ''' <summary>
        ''' The XML attribute uses the property's "Pk_" spelling, not the column's "PK_" spelling,
        ''' so serialized names and database names differ for this field.
        ''' </summary>
        <XmlAttribute("Pk_LogotipoRelatorioProfissional")>
        Public Property Pk_LogotipoRelatorioProfissional As Integer
            Get
                ' The value is read as a plain Integer, with no nullable wrapper, because the key
                ' column is declared not nullable.
                Return GetColumnValue(Of Integer)(Columns.Pk_LogotipoRelatorioProfissional)
            End Get
            Set(ByVal value As Integer)
                ' Assigning the key matters mainly in Update, where it picks the row that Save
                ' changes.
                SetColumnValue(Columns.Pk_LogotipoRelatorioProfissional, value)
            End Set
        End Property

        ''' <summary>
        ''' The value is serialized as a plain integer, so XML written for a row whose FK_Escola is
        ''' NULL shows 0.
        ''' </summary>
        <XmlAttribute("Fk_Escola")>
        Public Property Fk_Escola As Integer
            Get
                ' A NULL FK_Escola reads as 0, so 0 and NULL look the same here. Use
                ' Fk_EscolaHasValue to tell them apart.
                Dim varValue As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_Escola)
                If Not varValue.HasValue Then
                    Return 0
                Else
                    Return varValue.Value
                End If
            End Get
            Set(ByVal value As Integer)
                ' Assigning any Integer, including 0, stores a value. Only setting
                ' Fk_EscolaHasValue to False stores NULL.
                SetColumnValue(Columns.Fk_Escola, value)
            End Set
        End Property

        ''' <summary>
        ''' This flag is left out of XML, so serialized output loses whether FK_Escola was NULL or a
        ''' real 0.
        ''' </summary>
        <XmlIgnore()>
        Public Property Fk_EscolaHasValue() As Boolean
            Get
                If GetColumnValue(Of Integer?)(Columns.Fk_Escola).HasValue Then
                    Return True
                End If
                Return False
            End Get
            Set(ByVal value As Boolean)
                ' Trace: setting False stores NULL. Setting True while the column is NULL stores
                ' 0. Setting True while a value such as 5 is stored keeps the 5.
                Dim varValue As Integer? = GetColumnValue(Of Integer?)(Columns.Fk_Escola)
                If Not value Then
                    SetColumnValue(Columns.Fk_Escola, Nothing)
                ElseIf value And Not varValue.HasValue Then
                    ' The value 0 is what the Fk_Escola getter already reported for NULL. The
                    ' visible value stays the same, and only the stored state changes from NULL to
                    ' a value.
                    SetColumnValue(Columns.Fk_Escola, 0)
                End If
            End Set
        End Property

        ''' <summary>
        ''' XmlSerializer writes a Byte() attribute as base64 text, so each logo grows by about a
        ''' third in serialized form. For example, 3000 bytes become 4000 characters.
        ''' </summary>
        <XmlAttribute("LogotipoEscola")>
        Public Property LogotipoEscola As Byte()
            Get
                Return GetColumnValue(Of Byte())(Columns.LogotipoEscola)
            End Get
            Set(ByVal value As Byte())
                ' Nothing may be assigned here, since all four logo columns are declared nullable
                ' and have no HasValue companion.
                SetColumnValue(Columns.LogotipoEscola, value)
            End Set
        End Property

        ''' <summary>
        ''' This follows the same pattern as LogotipoEscola and is also written to XML as base64
        ''' text.
        ''' </summary>
        <XmlAttribute("LogotipoMinisterio")>
        Public Property LogotipoMinisterio As Byte()
            Get
                Return GetColumnValue(Of Byte())(Columns.LogotipoMinisterio)
            End Get
            Set(ByVal value As Byte())
                SetColumnValue(Columns.LogotipoMinisterio, value)
            End Set
        End Property

        ''' <summary>
        ''' This is the same byte-array pattern, on schema index 4.
        ''' </summary>
        <XmlAttribute("LogotipoMinisterioTrabalho")>
        Public Property LogotipoMinisterioTrabalho As Byte()
            Get
                Return GetColumnValue(Of Byte())(Columns.LogotipoMinisterioTrabalho)
            End Get
            Set(ByVal value As Byte())
                SetColumnValue(Columns.LogotipoMinisterioTrabalho, value)
            End Set
        End Property

        ''' <summary>
        ''' This is the same byte-array pattern, on schema index 5.
        ''' </summary>
        <XmlAttribute("LogotipoFundoSocialEuropeu")>
        Public Property LogotipoFundoSocialEuropeu As Byte()
            Get
                Return GetColumnValue(Of Byte())(Columns.LogotipoFundoSocialEuropeu)
            End Get
            Set(ByVal value As Byte())
                SetColumnValue(Columns.LogotipoFundoSocialEuropeu, value)
            End Set
        End Property

        ''' <summary>
        ''' The value is serialized as true or false, so a NULL column is written to XML as false.
        ''' </summary>
        <XmlAttribute("LogotipoEscolaDireita")>
        Public Property LogotipoEscolaDireita As Boolean
            Get
                ' NULL reads as False. LogotipoEscolaDireitaHasValue distinguishes a stored False
                ' from NULL.
                Dim varValue As Boolean? = GetColumnValue(Of Boolean?)(Columns.LogotipoEscolaDireita)
                If Not varValue.HasValue Then
                    Return False
                Else
                    Return varValue.Value
                End If
            End Get
            Set(ByVal value As Boolean)
                ' Any assignment, True or False, stores a value rather than NULL.
                SetColumnValue(Columns.LogotipoEscolaDireita, value)
            End Set
        End Property

        ''' <summary>
        ''' Like the other HasValue flags, this one is excluded from XML.
        ''' </summary>
        <XmlIgnore()>
        Public Property LogotipoEscolaDireitaHasValue() As Boolean
            Get
                If GetColumnValue(Of Boolean?)(Columns.LogotipoEscolaDireita).HasValue Then
                    Return True
                End If
                Return False
            End Get
            Set(ByVal value As Boolean)
                ' Trace: setting False stores NULL. Setting True on NULL stores False, which
                ' matches what the getter already showed. Setting True while True is stored keeps
                ' True.
                Dim varValue As Boolean? = GetColumnValue(Of Boolean?)(Columns.LogotipoEscolaDireita)
                If Not value Then
                    SetColumnValue(Columns.LogotipoEscolaDireita, Nothing)
                ElseIf value And Not varValue.HasValue Then
                    SetColumnValue(Columns.LogotipoEscolaDireita, False)
                End If
            End Set
        End Property

        ''' <summary>
        ''' XML output carries the 1900 placeholder whenever the date is missing.
        ''' </summary>
        <XmlAttribute("CreatedOn")>
        Public Property CreatedOn As DateTime
            Get
                ' NULL reads as 1 January 1900, so that date cannot be told apart from a missing
                ' value without CreatedOnHasValue.
                Dim varValue As DateTime? = GetColumnValue(Of DateTime?)(Columns.CreatedOn)
                If Not varValue.HasValue Then
                    Return New DateTime(1900, 1, 1)
                Else
                    Return varValue.Value
                End If
            End Get
            Set(ByVal value As DateTime)
                ' The date is stored as given. Assigning 1 January 1900 here makes it a real
                ' stored date that is no longer NULL, and CreatedOnHasValue then returns True.
                SetColumnValue(Columns.CreatedOn, value)
            End Set
        End Property

        <XmlIgnore()>
        Public Property CreatedOnHasValue() As Boolean
            Get
                If GetColumnValue(Of DateTime?)(Columns.CreatedOn).HasValue Then
                    Return True
                End If
                Return False
            End Get
            Set(ByVal value As Boolean)
                ' Trace: setting False stores NULL. Setting True on NULL stores 1 January 1900,
                ' the same date the getter reports for NULL. Setting True while a date is stored
                ' leaves that date.
                Dim varValue As DateTime? = GetColumnValue(Of DateTime?)(Columns.CreatedOn)
                If Not value Then
                    SetColumnValue(Columns.CreatedOn, Nothing)
                ElseIf value And Not varValue.HasValue Then
                    SetColumnValue(Columns.CreatedOn, New DateTime(1900, 1, 1))
                End If
            End Set
        End Property

        ''' <summary>
        ''' This property has no HasValue companion, since a String property can already carry
        ''' Nothing.
        ''' </summary>
        <XmlAttribute("CreatedBy")>
        Public Property CreatedBy As String
            Get
                Return GetColumnValue(Of String)(Columns.CreatedBy)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.CreatedBy, value)
            End Set
        End Property

        <XmlAttribute("ModifiedOn")>
        Public Property ModifiedOn As DateTime
            Get
                ' Same NULL mapping as CreatedOn: a missing value reads as 1 January 1900.
                Dim varValue As DateTime? = GetColumnValue(Of DateTime?)(Columns.ModifiedOn)
                If Not varValue.HasValue Then
                    Return New DateTime(1900, 1, 1)
                Else
                    Return varValue.Value
                End If
            End Get
            Set(ByVal value As DateTime)
                ' As with CreatedOn, assigning a date always stores a value and never NULL.
                SetColumnValue(Columns.ModifiedOn, value)
            End Set
        End Property

        <XmlIgnore()>
        Public Property ModifiedOnHasValue() As Boolean
            Get
                If GetColumnValue(Of DateTime?)(Columns.ModifiedOn).HasValue Then
                    Return True
                End If
                Return False
            End Get
            Set(ByVal value As Boolean)
                ' Trace: this follows the same three cases as CreatedOnHasValue, with 1 January
                ' 1900 as the value stored when True is set on NULL.
                Dim varValue As DateTime? = GetColumnValue(Of DateTime?)(Columns.ModifiedOn)
                If Not value Then
                    SetColumnValue(Columns.ModifiedOn, Nothing)
                ElseIf value And Not varValue.HasValue Then
                    SetColumnValue(Columns.ModifiedOn, New DateTime(1900, 1, 1))
                End If
            End Set
        End Property

        <XmlAttribute("ModifiedBy")>
        Public Property ModifiedBy As String
            Get
                ' This reads the second AnsiString audit column, which the schema limits to 50
                ' characters.
                Return GetColumnValue(Of String)(Columns.ModifiedBy)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.ModifiedBy, value)
            End Set
        End Property

#End Region

#Region "Methods"

        ''' <summary>
        ''' Inserts a new row through the default constructor, so SetDefaults runs before the
        ''' arguments overwrite the columns. Fk_Escola and LogotipoEscolaDireita are plain values
        ''' here, so this path never stores NULL in them.
        ''' </summary>
        Public Shared Sub Insert(ByVal varFk_Escola As Integer, _
                                 ByVal varLogotipoEscola() As Byte, _
                                 ByVal varLogotipoMinisterio() As Byte, _
                                 ByVal varLogotipoMinisterioTrabalho() As Byte, _
                                 ByVal varLogotipoFundoSocialEuropeu() As Byte, _
                                 ByVal varLogotipoEscolaDireita As Boolean, _
                                 ByVal varCreatedOn As DateTime, _
                                 ByVal varCreatedBy As String, _
                                 ByVal varModifiedOn As DateTime, _
                                 ByVal varModifiedBy As String)
            ' The default constructor supplies the schema, the defaults and the new mark. Nothing
            ' is read from the database here.
            Dim item As New LogotiposRelatoriosRecorrente()

            ' Every column except the auto-increment key is assigned below, so each value from
            ' SetDefaults is overwritten by an argument.
            item.Fk_Escola = varFk_Escola

            ' A Nothing array may be passed for any of the four logo arguments, since those
            ' columns are nullable.
            item.LogotipoEscola = varLogotipoEscola

            item.LogotipoMinisterio = varLogotipoMinisterio

            item.LogotipoMinisterioTrabalho = varLogotipoMinisterioTrabalho

            item.LogotipoFundoSocialEuropeu = varLogotipoFundoSocialEuropeu

            item.LogotipoEscolaDireita = varLogotipoEscolaDireita

            ' A DateTime argument cannot be Nothing. Passing 1 January 1900 therefore stores that
            ' date rather than NULL, even though the getter shows the same date for NULL.
            item.CreatedOn = varCreatedOn

            item.CreatedBy = varCreatedBy

            item.ModifiedOn = varModifiedOn

            item.ModifiedBy = varModifiedBy

            ' Outside a web request there is no HttpContext, so the thread principal's identity
            ' name is passed to Save instead.
            If System.Web.HttpContext.Current IsNot Nothing Then
                ' Inside a request, the user name passed to Save comes from the request's user
                ' identity.
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
                ' Outside a request, the current thread principal supplies the user name.
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        End Sub

        ''' <summary>
        ''' Builds a fresh instance instead of loading the row, so every column is taken from the
        ''' arguments. Callers must pass the current values of any logos and audit fields they do
        ''' not mean to change.
        ''' </summary>
        Public Shared Sub Update(ByVal varPk_LogotipoRelatorioProfissional As Integer, _
                                 ByVal varFk_Escola As Integer, _
                                 ByVal varLogotipoEscola() As Byte, _
                                 ByVal varLogotipoMinisterio() As Byte, _
                                 ByVal varLogotipoMinisterioTrabalho() As Byte, _
                                 ByVal varLogotipoFundoSocialEuropeu() As Byte, _
                                 ByVal varLogotipoEscolaDireita As Boolean, _
                                 ByVal varCreatedOn As DateTime, _
                                 ByVal varCreatedBy As String, _
                                 ByVal varModifiedOn As DateTime, _
                                 ByVal varModifiedBy As String)
            ' The object starts new and defaulted, and the existing row is never read.
            Dim item As New LogotiposRelatoriosRecorrente()

            ' This key picks the row to change. All ten other columns are then assigned from the
            ' arguments.
            item.Pk_LogotipoRelatorioProfissional = varPk_LogotipoRelatorioProfissional

            item.Fk_Escola = varFk_Escola

            item.LogotipoEscola = varLogotipoEscola

            item.LogotipoMinisterio = varLogotipoMinisterio

            item.LogotipoMinisterioTrabalho = varLogotipoMinisterioTrabalho

            item.LogotipoFundoSocialEuropeu = varLogotipoFundoSocialEuropeu

            item.LogotipoEscolaDireita = varLogotipoEscolaDireita

            ' Nothing is read back, so the original creation date and creator survive only if the
            ' caller passes them unchanged.
            item.CreatedOn = varCreatedOn

            item.CreatedBy = varCreatedBy

            item.ModifiedOn = varModifiedOn

            item.ModifiedBy = varModifiedBy

            ' Without this line the object stays marked new from the constructor, and Save would
            ' insert a row instead of updating the one whose key was set above.
            item.IsNew = False

            ' Same identity choice as Insert: the web user when a request is active, otherwise the
            ' thread principal.
            If System.Web.HttpContext.Current IsNot Nothing Then
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        End Sub

#End Region

#Region "Columns Struct"

        ''' <summary>
        ''' Each accessor reads a fixed index and relies on the Add order in GetTableSchema.
        ''' </summary>
        Public Shared ReadOnly Property Pk_LogotipoRelatorioProfissionalColumn() As TableSchema.TableColumn
            Get
                ' Index 0 is the first Add in GetTableSchema, the auto-increment key column.
                Return Schema.Columns(0)
            End Get
        End Property

        Public Shared ReadOnly Property Fk_EscolaColumn() As TableSchema.TableColumn
            Get
                ' Example: FK_Escola is the second Add, so it sits at index 1.
                Return Schema.Columns(1)
            End Get
        End Property

        Public Shared ReadOnly Property LogotipoEscolaColumn() As TableSchema.TableColumn
            Get
                ' Indexes 2 to 5 are the four binary logo columns, in the order they are added.
                Return Schema.Columns(2)
            End Get
        End Property

        Public Shared ReadOnly Property LogotipoMinisterioColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(3)
            End Get
        End Property

        Public Shared ReadOnly Property LogotipoMinisterioTrabalhoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(4)
            End Get
        End Property

        Public Shared ReadOnly Property LogotipoFundoSocialEuropeuColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(5)
            End Get
        End Property

        Public Shared ReadOnly Property LogotipoEscolaDireitaColumn() As TableSchema.TableColumn
            Get
                ' Index 6 is the nullable Boolean column, added right after the last logo column.
                Return Schema.Columns(6)
            End Get
        End Property

        Public Shared ReadOnly Property CreatedOnColumn() As TableSchema.TableColumn
            Get
                ' Indexes 7 to 10 are the audit columns, in the order CreatedOn, CreatedBy,
                ' ModifiedOn, ModifiedBy.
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
                ' Index 10 is the eleventh and final Add. With eleven columns, no higher index
                ' exists.
                Return Schema.Columns(10)
            End Get
        End Property

        ''' <summary>
        ''' The shared strings are the database column names passed to GetColumnValue and
        ''' SetColumnValue. They must match the ColumnName values in the schema.
        ''' </summary>
        Public Structure Columns

            Public x As Integer
            ''' <summary>
            ''' The string keeps the database's "PK_" spelling, while the field itself is named
            ''' "Pk_".
            ''' </summary>
            Public Shared Pk_LogotipoRelatorioProfissional As String = "PK_LogotipoRelatorioProfissional"
            ''' <summary>
            ''' The string likewise keeps the database's "FK_" spelling under the "Fk_" field name.
            ''' </summary>
            Public Shared Fk_Escola As String = "FK_Escola"
            ''' <summary>
            ''' From here on, each string equals its field name exactly.
            ''' </summary>
            Public Shared LogotipoEscola As String = "LogotipoEscola"
            Public Shared LogotipoMinisterio As String = "LogotipoMinisterio"
            Public Shared LogotipoMinisterioTrabalho As String = "LogotipoMinisterioTrabalho"
            Public Shared LogotipoFundoSocialEuropeu As String = "LogotipoFundoSocialEuropeu"
            Public Shared LogotipoEscolaDireita As String = "LogotipoEscolaDireita"
            Public Shared CreatedOn As String = "CreatedOn"
            Public Shared CreatedBy As String = "CreatedBy"
            Public Shared ModifiedOn As String = "ModifiedOn"
            Public Shared ModifiedBy As String = "ModifiedBy"
        End Structure

#End Region

    End Class
End Namespace
