' Maps the H_HorarioDatas table to a record class and a matching collection type, both built on
' the SubSonic ActiveRecord and ActiveList bases. The table description is built once, by the
' first constructor call or the first read of Schema. It is kept in BaseSchema and registered with
' the data provider, so later queries and the typed column accessors all read that one shared
' object. Each typed property reads or writes a column through the names in the Columns structure.
' Nullable columns pair a value property, which returns a fixed placeholder when the column is
' null, with a HasValue flag. The shared Insert and Update helpers fill a fresh record from their
' arguments and save it under the current user's name.
Imports System
Imports System.Xml.Serialization
Imports SubSonic
Imports SubSonic.Utilities
Imports System.Collections.Generic

Namespace DAL
' <summary>
' Strongly-typed collection for the HorarioData class.
' </summary>
<Serializable()> _
Public Class HorarioDataCollection
    Inherits ActiveList(Of HorarioData, HorarioDataCollection)

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Removes, in place, every item that fails an Equals condition in Wheres, and returns this
    ''' same collection rather than a copy. Conditions with any other comparison never remove an
    ''' item. For example, with one Where on FK_Sala equal to 3, items whose Fk_Sala is 3 stay and
    ''' all others are dropped.
    ''' </summary>
    Public Function Filter() As HorarioDataCollection
        ' Walks from the last index down to 0, so removing the current item does not shift the
        ' indices still to be visited.
        For i As Integer = Me.Count - 1 To 0 Step -1
            Dim item As HorarioData = Me(i)
            For Each test As SubSonic.Where In Wheres
                Dim remove As Boolean = False
                ' The Where's ColumnName is looked up as a property name of the item, ignoring
                ' case, so the column name FK_Sala finds the property Fk_Sala.
                Dim pi As System.Reflection.PropertyInfo = item.GetType().GetProperty(test.ColumnName, System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.IgnoreCase)
				
                If pi.CanRead Then
                    Dim val As Object = pi.GetValue(item, Nothing)
                    Select Case test.Comparison

                        Case Comparison.Equals
                            ' Object.Equals compares the boxed values including their type. A
                            ' parameter boxed as Long 3 therefore never equals an Integer property
                            ' holding 3, and the item is removed.
                            If Not Object.Equals(val, test.ParameterValue) Then
                                remove = True
                            End If
                        Case Else
                            'do nothing for now
                    End Select
                End If
				
                If remove Then
                    Me.Remove(item)
                    ' One failed condition is enough to drop the item, so its remaining conditions
                    ' are skipped.
                    Exit For
                End If
            Next
        Next
        Return Me
    End Function


End Class

''' <summary>
''' This is an ActiveRecord class which wraps the H_HorarioDatas table.
''' </summary>
<Serializable()> _
Public Class HorarioData
    Inherits ActiveRecord(Of HorarioData)
#Region ".ctors and Default Settings"

    ''' <summary>
    ''' Builds an unsaved record with the class defaults applied; MarkNew makes a later Save insert
    ''' a new row rather than update one.
    ''' </summary>
    Public Sub New()
        SetSQLProps()
        InitSetDefaults()
        MarkNew()
    End Sub

    ''' <summary>
    ''' SetDefaults is skipped here. When useDatabaseDefaults is True, ForceDefaults runs instead;
    ''' when it is False, neither default step runs.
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
    ''' Defaults are applied first, then the row whose primary key equals keyID is loaded over them.
    ''' </summary>
    Public Sub New(ByVal keyID As Object)
        SetSQLProps()
        InitSetDefaults()
        LoadByKey(keyID)
    End Sub

    ''' <summary>
    ''' Same as the key constructor, but the row is found by matching columnName to columnValue.
    ''' </summary>
    Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
        SetSQLProps()
        InitSetDefaults()
        LoadByParam(columnName, columnValue)
    End Sub
	
    ''' <summary>
    ''' Must run before any column value is read or written, because it is what builds and registers
    ''' the schema those calls depend on.
    ''' </summary>
    Protected Shared Sub SetSQLProps()
        GetTableSchema()
    End Sub

#End Region

#Region "Schema and Query Accessor"

    ''' <summary>
    ''' Lazily builds the schema if no constructor has run yet, so shared members such as
    ''' CreateQuery and the typed column accessors work on a class never instantiated.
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
        ' The guard makes the build happen once; every constructor calls through here, and later
        ' calls just return.
        If Not IsSchemaInitialized Then
            'Schema declaration
            Dim schema As TableSchema.Table = New TableSchema.Table("H_HorarioDatas", TableType.Table, DataService.GetInstance("SubSonicProviderTelsaTra"))
            schema.Columns = New TableSchema.TableColumnCollection()
            schema.SchemaName = "dbo"
            'columns			
            Dim colvarPkHorarioDatas As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarPkHorarioDatas.ColumnName = "PK_HorarioDatas"
            colvarPkHorarioDatas.DataType = DbType.Int32
            colvarPkHorarioDatas.MaxLength = 0
            ' The key is auto-incremented, which is why Insert never assigns Pk_HorarioDatas.
            colvarPkHorarioDatas.AutoIncrement = True
            colvarPkHorarioDatas.IsNullable = False
            colvarPkHorarioDatas.IsPrimaryKey = True
            colvarPkHorarioDatas.IsForeignKey = False
            colvarPkHorarioDatas.IsReadOnly = False
            schema.Columns.Add(colvarPkHorarioDatas)
			
            Dim colvarData As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarData.ColumnName = "Data"
            colvarData.DataType = DbType.DateTime
            colvarData.MaxLength = 0
            colvarData.AutoIncrement = False
            colvarData.IsNullable = True
            colvarData.IsPrimaryKey = False
            colvarData.IsForeignKey = False
            colvarData.IsReadOnly = False
            schema.Columns.Add(colvarData)
			
            Dim colvarTempoLectivo As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarTempoLectivo.ColumnName = "TempoLectivo"
            colvarTempoLectivo.DataType = DbType.Int32
            colvarTempoLectivo.MaxLength = 0
            colvarTempoLectivo.AutoIncrement = False
            colvarTempoLectivo.IsNullable = False
            colvarTempoLectivo.IsPrimaryKey = False
            colvarTempoLectivo.IsForeignKey = False
            colvarTempoLectivo.IsReadOnly = False
            ' The non-nullable integer columns carry a database default setting; the nullable
            ' columns have none.
            colvarTempoLectivo.DefaultSetting = "((0))"
            schema.Columns.Add(colvarTempoLectivo)
			
            Dim colvarFkOfertaTurno As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarFkOfertaTurno.ColumnName = "FK_OfertaTurno"
            colvarFkOfertaTurno.DataType = DbType.Int32
            colvarFkOfertaTurno.MaxLength = 0
            colvarFkOfertaTurno.AutoIncrement = False
            colvarFkOfertaTurno.IsNullable = False
            colvarFkOfertaTurno.IsPrimaryKey = False
            colvarFkOfertaTurno.IsForeignKey = False
            colvarFkOfertaTurno.IsReadOnly = False
            colvarFkOfertaTurno.DefaultSetting = "((0))"
            schema.Columns.Add(colvarFkOfertaTurno)
			
            Dim colvarFkSala As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarFkSala.ColumnName = "FK_Sala"
            colvarFkSala.DataType = DbType.Int32
            colvarFkSala.MaxLength = 0
            colvarFkSala.AutoIncrement = False
            colvarFkSala.IsNullable = False
            colvarFkSala.IsPrimaryKey = False
            colvarFkSala.IsForeignKey = False
            colvarFkSala.IsReadOnly = False
            colvarFkSala.DefaultSetting = "((0))"
            schema.Columns.Add(colvarFkSala)
			
            Dim colvarFkTurma As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarFkTurma.ColumnName = "FK_Turma"
            colvarFkTurma.DataType = DbType.Int32
            colvarFkTurma.MaxLength = 0
            colvarFkTurma.AutoIncrement = False
            colvarFkTurma.IsNullable = False
            colvarFkTurma.IsPrimaryKey = False
            colvarFkTurma.IsForeignKey = False
            colvarFkTurma.IsReadOnly = False
            colvarFkTurma.DefaultSetting = "((0))"
            schema.Columns.Add(colvarFkTurma)
			
            Dim colvarCreatedOn As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarCreatedOn.ColumnName = "CreatedOn"
            colvarCreatedOn.DataType = DbType.DateTime
            colvarCreatedOn.MaxLength = 0
            colvarCreatedOn.AutoIncrement = False
            colvarCreatedOn.IsNullable = True
            colvarCreatedOn.IsPrimaryKey = False
            colvarCreatedOn.IsForeignKey = False
            colvarCreatedOn.IsReadOnly = False
            schema.Columns.Add(colvarCreatedOn)
			
            Dim colvarCreatedBy As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarCreatedBy.ColumnName = "CreatedBy"
            colvarCreatedBy.DataType = DbType.AnsiString
            colvarCreatedBy.MaxLength = 50
            colvarCreatedBy.AutoIncrement = False
            colvarCreatedBy.IsNullable = True
            colvarCreatedBy.IsPrimaryKey = False
            colvarCreatedBy.IsForeignKey = False
            colvarCreatedBy.IsReadOnly = False
            schema.Columns.Add(colvarCreatedBy)
			
            Dim colvarModifiedOn As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarModifiedOn.ColumnName = "ModifiedOn"
            colvarModifiedOn.DataType = DbType.DateTime
            colvarModifiedOn.MaxLength = 0
            colvarModifiedOn.AutoIncrement = False
            colvarModifiedOn.IsNullable = True
            colvarModifiedOn.IsPrimaryKey = False
            colvarModifiedOn.IsForeignKey = False
            colvarModifiedOn.IsReadOnly = False
            schema.Columns.Add(colvarModifiedOn)
			
            Dim colvarModifiedBy As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarModifiedBy.ColumnName = "ModifiedBy"
            colvarModifiedBy.DataType = DbType.AnsiString
            colvarModifiedBy.MaxLength = 50
            colvarModifiedBy.AutoIncrement = False
            colvarModifiedBy.IsNullable = True
            colvarModifiedBy.IsPrimaryKey = False
            colvarModifiedBy.IsForeignKey = False
            colvarModifiedBy.IsReadOnly = False
            schema.Columns.Add(colvarModifiedBy)
			
            Dim colvarFkOfertaCurricular As TableSchema.TableColumn = New TableSchema.TableColumn(schema)
            colvarFkOfertaCurricular.ColumnName = "FK_OfertaCurricular"
            colvarFkOfertaCurricular.DataType = DbType.Int32
            colvarFkOfertaCurricular.MaxLength = 0
            colvarFkOfertaCurricular.AutoIncrement = False
            colvarFkOfertaCurricular.IsNullable = True
            colvarFkOfertaCurricular.IsPrimaryKey = False
            colvarFkOfertaCurricular.IsForeignKey = False
            colvarFkOfertaCurricular.IsReadOnly = False
            schema.Columns.Add(colvarFkOfertaCurricular)
			
            ' BaseSchema is set before registration, so Schema stops rebuilding from this point
            ' on.
            BaseSchema = schema
            'add this schema to the provider
            'so we can query it later
            DataService.Providers("SubSonicProviderTelsaTra").AddSchema("H_HorarioDatas", schema)
        End If
    End Sub
#End Region

#Region "Query Accessor"
    ''' <summary>
    ''' Goes through Schema rather than BaseSchema, so a query can be built before any record
    ''' exists.
    ''' </summary>
    Public Shared Function CreateQuery() As Query
        Return New Query(Schema)
    End Function
#End Region

#Region "Properties"

    <XmlAttribute("Pk_HorarioDatas")> _
    Public Property Pk_HorarioDatas() As Integer
        Get
            Return GetColumnValue(Of Integer)(Columns.Pk_HorarioDatas)
        End Get

        Set(ByVal value As Integer)
            SetColumnValue(Columns.Pk_HorarioDatas, value)
        End Set
	
    End Property
    ''' <summary>
    ''' A null Data reads back as 1 January 1900, so a real date equal to that placeholder cannot be
    ''' told apart from null by this getter. XML serialization also writes the placeholder, because
    ''' it reads this getter.
    ''' </summary>
    <XmlAttribute("Data")> _
    Public Property Data() As DateTime
        Get
            Dim dt As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.Data)
            If (Not dt.HasValue) Then
                Return New DateTime(1900, 1, 1)
            End If
            Return dt.Value
        End Get

        Set(ByVal value As DateTime)
            SetColumnValue(Columns.Data, value)
        End Set
	
    End Property
    ''' <summary>
    ''' Use this flag to tell a null Data from a stored date; it carries XmlIgnore, so nullness is
    ''' not written to XML.
    ''' </summary>
    <XmlIgnore()> _
    Public Property DataHasValue() As Boolean
        Get
            Dim dt As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.Data)
            If dt.HasValue Then
                Return True
            Else
                Return False
            End If
        End Get

        Set(ByVal value As Boolean)
            Dim dt As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.Data)
            ' Setting False stores a null in the column. Setting True on a null column stores the
            ' 1900 placeholder, while setting True on a column that already holds a date leaves it
            ' unchanged.
            If Not value Then
                SetColumnValue(Columns.Data, Nothing)
            Else
                ' value is always True on this branch, so only the null check decides whether the
                ' placeholder is written.
                If value And (Not dt.HasValue) Then
                    SetColumnValue(Columns.Data, New DateTime(1900, 1, 1))
                End If
            End If
        End Set
	
    End Property
  
    <XmlAttribute("TempoLectivo")> _
    Public Property TempoLectivo() As Integer
        Get
            Return GetColumnValue(Of Integer)(Columns.TempoLectivo)
        End Get

        Set(ByVal value As Integer)
            SetColumnValue(Columns.TempoLectivo, value)
        End Set
	
    End Property
    <XmlAttribute("Fk_OfertaTurno")> _
    Public Property Fk_OfertaTurno() As Integer
        Get
            Return GetColumnValue(Of Integer)(Columns.Fk_OfertaTurno)
        End Get

        Set(ByVal value As Integer)
            SetColumnValue(Columns.Fk_OfertaTurno, value)
        End Set
	
    End Property
    <XmlAttribute("Fk_Sala")> _
    Public Property Fk_Sala() As Integer
        Get
            Return GetColumnValue(Of Integer)(Columns.Fk_Sala)
        End Get

        Set(ByVal value As Integer)
            SetColumnValue(Columns.Fk_Sala, value)
        End Set
	
    End Property
    <XmlAttribute("Fk_Turma")> _
    Public Property Fk_Turma() As Integer
        Get
            Return GetColumnValue(Of Integer)(Columns.Fk_Turma)
        End Get

        Set(ByVal value As Integer)
            SetColumnValue(Columns.Fk_Turma, value)
        End Set
	
    End Property
    ''' <summary>
    ''' Follows the same placeholder rule as Data: a null CreatedOn reads as 1 January 1900.
    ''' </summary>
    <XmlAttribute("CreatedOn")> _
    Public Property CreatedOn() As DateTime
        Get
            Dim dt As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn)
            If (Not dt.HasValue) Then
                Return New DateTime(1900, 1, 1)
            End If
            Return dt.Value
        End Get

        Set(ByVal value As DateTime)
            SetColumnValue(Columns.CreatedOn, value)
        End Set
	
    End Property
    ''' <summary>
    ''' Follows the same flag rules as DataHasValue, applied to CreatedOn.
    ''' </summary>
    <XmlIgnore()> _
    Public Property CreatedOnHasValue() As Boolean
        Get
            Dim dt As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn)
            If dt.HasValue Then
                Return True
            Else
                Return False
            End If
        End Get

        Set(ByVal value As Boolean)
            Dim dt As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.CreatedOn)
            If Not value Then
                SetColumnValue(Columns.CreatedOn, Nothing)
            Else
                If value And (Not dt.HasValue) Then
                    SetColumnValue(Columns.CreatedOn, New DateTime(1900, 1, 1))
                End If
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
    ''' <summary>
    ''' Follows the same placeholder rule as Data: a null ModifiedOn reads as 1 January 1900.
    ''' </summary>
    <XmlAttribute("ModifiedOn")> _
    Public Property ModifiedOn() As DateTime
        Get
            Dim dt As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn)
            If (Not dt.HasValue) Then
                Return New DateTime(1900, 1, 1)
            End If
            Return dt.Value
        End Get

        Set(ByVal value As DateTime)
            SetColumnValue(Columns.ModifiedOn, value)
        End Set
	
    End Property
    ''' <summary>
    ''' Follows the same flag rules as DataHasValue, applied to ModifiedOn.
    ''' </summary>
    <XmlIgnore()> _
    Public Property ModifiedOnHasValue() As Boolean
        Get
            Dim dt As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn)
            If dt.HasValue Then
                Return True
            Else
                Return False
            End If
        End Get

        Set(ByVal value As Boolean)
            Dim dt As Nullable(Of DateTime) = GetColumnValue(Of Nullable(Of DateTime))(Columns.ModifiedOn)
            If Not value Then
                SetColumnValue(Columns.ModifiedOn, Nothing)
            Else
                If value And (Not dt.HasValue) Then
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

        Set(ByVal value As String)
            SetColumnValue(Columns.ModifiedBy, value)
        End Set
	
    End Property
    ''' <summary>
    ''' A null FK_OfertaCurricular reads as 0, so a stored 0 and a null look identical here; check
    ''' Fk_OfertaCurricularHasValue to tell them apart.
    ''' </summary>
    <XmlAttribute("Fk_OfertaCurricular")> _
    Public Property Fk_OfertaCurricular() As Integer
        Get
            Dim dt As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_OfertaCurricular)
            If (Not dt.HasValue) Then
                Return 0
            End If
            Return dt.Value
        End Get

        Set(ByVal value As Integer)
            SetColumnValue(Columns.Fk_OfertaCurricular, value)
        End Set
	
    End Property
    ''' <summary>
    ''' False stores a null. True on a null column stores 0, and True on a column that already has a
    ''' value leaves it as it is.
    ''' </summary>
    <XmlIgnore()> _
    Public Property Fk_OfertaCurricularHasValue() As Boolean
        Get
            Dim dt As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_OfertaCurricular)
            If dt.HasValue Then
                Return True
            Else
                Return False
            End If
        End Get

        Set(ByVal value As Boolean)
            Dim dt As Nullable(Of Integer) = GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_OfertaCurricular)
            If Not value Then
                SetColumnValue(Columns.Fk_OfertaCurricular, Nothing)
            Else
                If value And (Not dt.HasValue) Then
                    SetColumnValue(Columns.Fk_OfertaCurricular, 0)
                End If
            End If
        End Set
	
    End Property
  
#End Region

#Region "Ancestors"
	
#End Region
	
#Region "Descendants"

#End Region

#Region "ForeignKey Properties"

#End Region

#Region "ForeignKey Properties loaded when Linq2Sql is used, or by calling LoadAndCloseReader(); these will pose as null otherwise"

#End Region

#Region "Many To Many Helpers"

#End Region

#Region "Object Datasource"
#End Region

#Region "Methods"
    ''' <summary>
    ''' Builds a new record, copies every column but the auto-increment key, and saves it as an
    ''' insert. The constructor's defaults are applied first and then overwritten by the arguments.
    ''' </summary>
    Public Shared Sub Insert(ByVal varData As DateTime, ByVal varTempoLectivo As Integer, ByVal varFk_OfertaTurno As Integer, ByVal varFk_Sala As Integer, ByVal varFk_Turma As Integer, ByVal varCreatedOn As DateTime, ByVal varCreatedBy As String, ByVal varModifiedOn As DateTime, ByVal varModifiedBy As String, ByVal varFk_OfertaCurricular As Integer)
        Dim item As New HorarioData
		
        item.Data = varData
        item.TempoLectivo = varTempoLectivo
        item.Fk_OfertaTurno = varFk_OfertaTurno
        item.Fk_Sala = varFk_Sala
        item.Fk_Turma = varFk_Turma
        item.CreatedOn = varCreatedOn
        item.CreatedBy = varCreatedBy
        item.ModifiedOn = varModifiedOn
        item.ModifiedBy = varModifiedBy
        item.Fk_OfertaCurricular = varFk_OfertaCurricular
		
        ' In a web request the name comes from the request's user; otherwise it comes from the
        ' thread's principal.
        If System.Web.HttpContext.Current IsNot Nothing Then
            item.Save(System.Web.HttpContext.Current.User.Identity.Name)
        Else
            item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
        End If
    End Sub
	
    ''' <summary>
    ''' Writes every column of the row whose key is varPk_HorarioDatas, including the Created
    ''' fields, without loading the row first. Any column the caller does not mean to change must
    ''' still be passed its current value.
    ''' </summary>
    Public Shared Sub Update(ByVal varPk_HorarioDatas As Integer, ByVal varData As DateTime, ByVal varTempoLectivo As Integer, ByVal varFk_OfertaTurno As Integer, ByVal varFk_Sala As Integer, ByVal varFk_Turma As Integer, ByVal varCreatedOn As DateTime, ByVal varCreatedBy As String, ByVal varModifiedOn As DateTime, ByVal varModifiedBy As String, ByVal varFk_OfertaCurricular As Integer)
        Dim item As New HorarioData
		
        item.Pk_HorarioDatas = varPk_HorarioDatas
        item.Data = varData
        item.TempoLectivo = varTempoLectivo
        item.Fk_OfertaTurno = varFk_OfertaTurno
        item.Fk_Sala = varFk_Sala
        item.Fk_Turma = varFk_Turma
        item.CreatedOn = varCreatedOn
        item.CreatedBy = varCreatedBy
        item.ModifiedOn = varModifiedOn
        item.ModifiedBy = varModifiedBy
        item.Fk_OfertaCurricular = varFk_OfertaCurricular
        ' Clearing IsNew makes Save issue an update against the given key instead of inserting a
        ' new row.
        item.IsNew = False
		
        If System.Web.HttpContext.Current IsNot Nothing Then
            item.Save(System.Web.HttpContext.Current.User.Identity.Name)
        Else
            item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
        End If
    End Sub
	
#End Region
	
#Region "Shared Accessors"
#Region "Typed Columns"

    ''' <summary>
    ''' Each typed accessor returns the schema column at the position in which it was added to the
    ''' schema; the key is at position 0.
    ''' </summary>
    Public Shared ReadOnly Property Pk_HorarioDatasColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(0)
        End Get
    End Property
    Public Shared ReadOnly Property DataColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(1)
        End Get
    End Property
    Public Shared ReadOnly Property TempoLectivoColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(2)
        End Get
    End Property
    Public Shared ReadOnly Property Fk_OfertaTurnoColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(3)
        End Get
    End Property
    Public Shared ReadOnly Property Fk_SalaColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(4)
        End Get
    End Property
    Public Shared ReadOnly Property Fk_TurmaColumn() As TableSchema.TableColumn
        Get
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
            Return Schema.Columns(8)
        End Get
    End Property
    Public Shared ReadOnly Property ModifiedByColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(9)
        End Get
    End Property
    Public Shared ReadOnly Property Fk_OfertaCurricularColumn() As TableSchema.TableColumn
        Get
            Return Schema.Columns(10)
        End Get
    End Property
#End Region
#Region "ColumnNames"
    ''' <summary>
    ''' Holds the database column names that the properties pass to GetColumnValue and
    ''' SetColumnValue. Each must match the ColumnName given in the schema, including case where the
    ''' provider cares, even when the property name differs, as with Pk_ against PK_.
    ''' </summary>
    Public Structure Columns
        Public x As Integer
        Public Shared Pk_HorarioDatas As String = "PK_HorarioDatas" 
        Public Shared Data As String = "Data" 
        Public Shared TempoLectivo As String = "TempoLectivo" 
        Public Shared Fk_OfertaTurno As String = "FK_OfertaTurno" 
        Public Shared Fk_Sala As String = "FK_Sala" 
        Public Shared Fk_Turma As String = "FK_Turma" 
        Public Shared CreatedOn As String = "CreatedOn" 
        Public Shared CreatedBy As String = "CreatedBy" 
        Public Shared ModifiedOn As String = "ModifiedOn" 
        Public Shared ModifiedBy As String = "ModifiedBy" 
        Public Shared Fk_OfertaCurricular As String = "FK_OfertaCurricular"
    End Structure
#End Region

#End Region
	
End Class
End Namespace
