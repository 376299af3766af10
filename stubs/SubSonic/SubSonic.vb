' Replacement for the SubSonic 2 data-access library, which no package registry serves.
' Written from this project's callers only (the generated DAL classes and the update service):
' just the types and members they use. Records and lists build parameterised T-SQL and run it
' through System.Data.SqlClient; a provider's connection string is the <connectionStrings>
' entry named like the provider.
Imports System.Configuration
Imports System.Data.SqlClient
Imports System.Reflection

Namespace SubSonic

    ''' <summary>
    ''' SubSonic's TableType also has View, used for view schemas; only Table exists in this stub.
    ''' </summary>
    Public Enum TableType
        Table
    End Enum

    ''' <summary>
    ''' SubSonic's Comparison also has NotEquals, Like, GreaterThan and other operators; this stub
    ''' offers only Equals.
    ''' </summary>
    Public Enum Comparison
        Equals
    End Enum

    ''' <summary>One condition of a list load: the column equals the value.</summary>
    Public Class Where
        Public ColumnName As String
        ''' <summary>
        ''' ToSql never reads this field. It writes "= parameter", or IS NULL when ParameterValue is
        ''' Nothing or DBNull, whatever Comparison holds.
        ''' </summary>
        Public Comparison As Comparison = Comparison.Equals
        Public ParameterValue As Object

        Friend Function ToSql(ByVal parameterName As String) As String
            If ParameterValue Is Nothing OrElse ParameterValue Is DBNull.Value Then Return "[" & ColumnName & "] IS NULL"
            Return "[" & ColumnName & "] = " & parameterName
        End Function
    End Class

    Public Class TableSchema

        Public Class Table
            Public Name As String
            Public SchemaName As String = "dbo"
            Public TableType As TableType
            Public Provider As DataProvider
            Public Columns As TableColumnCollection

            Public Sub New(ByVal tableName As String, ByVal tableType As TableType, ByVal provider As DataProvider)
                Name = tableName
                Me.TableType = tableType
                Me.Provider = provider
                Columns = New TableColumnCollection()
            End Sub

            Public ReadOnly Property QualifiedName() As String
                Get
                    Return "[" & SchemaName & "].[" & Name & "]"
                End Get
            End Property

            Public ReadOnly Property PrimaryKey() As TableColumn
                Get
                    Return Columns.Find(Function(c) c.IsPrimaryKey)
                End Get
            End Property

            Public Function GetColumn(ByVal columnName As String) As TableColumn
                Return Columns.Find(Function(c) String.Equals(c.ColumnName, columnName, StringComparison.OrdinalIgnoreCase))
            End Function
        End Class

        Public Class TableColumn
            Public Table As Table
            Public ColumnName As String
            Public DataType As DbType
            Public MaxLength As Integer
            Public AutoIncrement As Boolean
            Public IsNullable As Boolean
            Public IsPrimaryKey As Boolean
            Public IsForeignKey As Boolean
            Public IsReadOnly As Boolean
            Public DefaultSetting As String

            Public Sub New(ByVal table As Table)
                Me.Table = table
            End Sub

            ''' <summary>The .NET value of the column's DefaultSetting, e.g. (getdate()), ((0)), ('x').</summary>
            Friend Function DefaultValue() As Object
                Dim s As String = If(DefaultSetting, "").Trim()
                Do While s.StartsWith("(") AndAlso s.EndsWith(")") AndAlso Not s.EndsWith("()")
                    s = s.Substring(1, s.Length - 2).Trim()
                Loop
                If s = "" Then Return Nothing
                If s.ToLowerInvariant() = "getdate()" Then Return DateTime.Now
                If s.StartsWith("N'") Then s = s.Substring(1)
                If s.StartsWith("'") AndAlso s.EndsWith("'") Then s = s.Substring(1, s.Length - 2).Replace("''", "'")
                Return ConvertTo(s, DataType)
            End Function
        End Class

        Public Class TableColumnCollection
            Inherits List(Of TableColumn)
        End Class
    End Class

    ''' <summary>A named SQL Server database: its connection and the record schemas registered on it.</summary>
    Public Class DataProvider
        Public Name As String
        Private ReadOnly schemas As New Dictionary(Of String, TableSchema.Table)(StringComparer.OrdinalIgnoreCase)

        Public Sub New(ByVal name As String)
            Me.Name = name
        End Sub

        Public ReadOnly Property ConnectionString() As String
            Get
                Dim entry As ConnectionStringSettings = ConfigurationManager.ConnectionStrings(Name)
                If entry Is Nothing Then Throw New ConfigurationErrorsException("No connection string named " & Name)
                Return entry.ConnectionString
            End Get
        End Property

        Public Sub AddSchema(ByVal tableName As String, ByVal schema As TableSchema.Table)
            SyncLock schemas
                schemas(tableName) = schema
            End SyncLock
        End Sub

        Public Function GetTableSchema(ByVal tableName As String) As TableSchema.Table
            SyncLock schemas
                Dim schema As TableSchema.Table = Nothing
                schemas.TryGetValue(tableName, schema)
                Return schema
            End SyncLock
        End Function

        Friend Function CreateCommand(ByVal cmd As QueryCommand, ByVal connection As SqlConnection) As SqlCommand
            Dim command As New SqlCommand(cmd.CommandSql, connection)
            For Each p As QueryParameter In cmd.Parameters
                Dim sp As SqlParameter = command.Parameters.Add(p.Name, SqlDbTypeOf(p.DataType))
                sp.Value = If(p.Value, DBNull.Value)
            Next
            Return command
        End Function

        Friend Function GetDataSet(ByVal cmd As QueryCommand) As DataSet
            Using connection As New SqlConnection(ConnectionString)
                Dim ds As New DataSet()
                Using adapter As New SqlDataAdapter(CreateCommand(cmd, connection))
                    adapter.Fill(ds)
                End Using
                Return ds
            End Using
        End Function

        Friend Function ExecuteScalar(ByVal cmd As QueryCommand) As Object
            Using connection As New SqlConnection(ConnectionString)
                connection.Open()
                Return CreateCommand(cmd, connection).ExecuteScalar()
            End Using
        End Function

        Private Shared Function SqlDbTypeOf(ByVal type As DbType) As SqlDbType
            Select Case type
                Case DbType.AnsiString : Return SqlDbType.VarChar
                Case DbType.AnsiStringFixedLength : Return SqlDbType.Char
                Case DbType.StringFixedLength : Return SqlDbType.NChar
                Case DbType.Int16 : Return SqlDbType.SmallInt
                Case DbType.Int32 : Return SqlDbType.Int
                Case DbType.Int64 : Return SqlDbType.BigInt
                Case DbType.Byte : Return SqlDbType.TinyInt
                Case DbType.Boolean : Return SqlDbType.Bit
                Case DbType.DateTime, DbType.Date : Return SqlDbType.DateTime
                Case DbType.Double : Return SqlDbType.Float
                Case DbType.Single : Return SqlDbType.Real
                Case DbType.Decimal, DbType.Currency : Return SqlDbType.Decimal
                Case DbType.Binary : Return SqlDbType.VarBinary
                Case DbType.Guid : Return SqlDbType.UniqueIdentifier
                Case Else : Return SqlDbType.NVarChar
            End Select
        End Function
    End Class

    Public Class DataService
        Private Shared ReadOnly instances As New Dictionary(Of String, DataProvider)(StringComparer.OrdinalIgnoreCase)

        Public Shared Function GetInstance(ByVal providerName As String) As DataProvider
            SyncLock instances
                Dim provider As DataProvider = Nothing
                If Not instances.TryGetValue(providerName, provider) Then
                    provider = New DataProvider(providerName)
                    instances(providerName) = provider
                End If
                Return provider
            End SyncLock
        End Function

        Public Shared Function Providers(ByVal providerName As String) As DataProvider
            Return GetInstance(providerName)
        End Function

        Public Shared Function GetSchema(ByVal tableName As String, ByVal providerName As String) As TableSchema.Table
            Return GetInstance(providerName).GetTableSchema(tableName)
        End Function

        Public Shared Function GetDataSet(ByVal cmd As QueryCommand) As DataSet
            Return GetInstance(cmd.ProviderName).GetDataSet(cmd)
        End Function
    End Class

    Friend Class QueryParameter
        Public Name As String
        Public Value As Object
        Public DataType As DbType
    End Class

    ''' <summary>SQL text and its parameters, run on a named provider.</summary>
    Public Class QueryCommand
        Public CommandSql As String
        Public ProviderName As String
        Friend Parameters As New List(Of QueryParameter)

        Public Sub New(ByVal sql As String, ByVal providerName As String)
            CommandSql = sql
            Me.ProviderName = providerName
        End Sub

        Friend Sub AddParameter(ByVal name As String, ByVal value As Object, ByVal dataType As DbType)
            Parameters.Add(New QueryParameter With {.Name = name, .Value = value, .DataType = dataType})
        End Sub
    End Class

    ''' <summary>A query over one table's schema, as returned by a record's CreateQuery.</summary>
    Public Class Query
        ''' <summary>
        ''' SubSonic's Query goes on to add conditions and run itself. This one only keeps the
        ''' schema it was made with and has no other members.
        ''' </summary>
        Public Schema As TableSchema.Table

        Public Sub New(ByVal schema As TableSchema.Table)
            Me.Schema = schema
        End Sub
    End Class

    ''' <summary>A record: the values of one row of a table, by column name.</summary>
    <Serializable()>
    Public MustInherit Class RecordBase(Of T As {RecordBase(Of T), New})
        Protected Shared BaseSchema As TableSchema.Table
        Private ReadOnly values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Private _isNew As Boolean = True

        Protected Shared ReadOnly Property IsSchemaInitialized() As Boolean
            Get
                Return BaseSchema IsNot Nothing AndAlso BaseSchema.Columns.Count > 0
            End Get
        End Property

        Friend ReadOnly Property TableSchemaOf() As TableSchema.Table
            Get
                If BaseSchema Is Nothing Then Activator.CreateInstance(Of T)()
                Return BaseSchema
            End Get
        End Property

        Public Property IsNew() As Boolean
            Get
                Return _isNew
            End Get
            Set(ByVal value As Boolean)
                _isNew = value
            End Set
        End Property

        Public Sub MarkNew()
            _isNew = True
        End Sub

        Friend Sub MarkOld()
            _isNew = False
        End Sub

        Public Function GetColumnValue(Of TValue)(ByVal columnName As String) As TValue
            Dim value As Object = Nothing
            values.TryGetValue(columnName, value)
            If value Is Nothing OrElse value Is DBNull.Value Then Return Nothing
            Dim target As Type = If(Nullable.GetUnderlyingType(GetType(TValue)), GetType(TValue))
            If target Is GetType(Object) OrElse target.IsInstanceOfType(value) Then Return CType(value, TValue)
            Return CType(Convert.ChangeType(value, target), TValue)
        End Function

        Public Sub SetColumnValue(ByVal columnName As String, ByVal value As Object)
            values(columnName) = value
        End Sub

        ''' <summary>Empty values: NULL where a column takes NULL or has a database default, else zero or "".</summary>
        Protected Sub SetDefaults()
            For Each column As TableSchema.TableColumn In TableSchemaOf.Columns
                If column.IsNullable OrElse column.AutoIncrement OrElse Not String.IsNullOrEmpty(column.DefaultSetting) Then
                    values(column.ColumnName) = Nothing
                Else
                    values(column.ColumnName) = ConvertTo(Nothing, column.DataType)
                End If
            Next
        End Sub

        ''' <summary>Applies each column's database default, e.g. (getdate()) or ((0)).</summary>
        Protected Sub ForceDefaults()
            For Each column As TableSchema.TableColumn In TableSchemaOf.Columns
                If Not String.IsNullOrEmpty(column.DefaultSetting) Then values(column.ColumnName) = column.DefaultValue()
            Next
        End Sub

        Protected Sub LoadByKey(ByVal keyID As Object)
            LoadByParam(TableSchemaOf.PrimaryKey.ColumnName, keyID)
        End Sub

        Protected Sub LoadByParam(ByVal columnName As String, ByVal paramValue As Object)
            Dim schema As TableSchema.Table = TableSchemaOf
            Dim column As TableSchema.TableColumn = schema.GetColumn(columnName)
            Dim cmd As New QueryCommand("SELECT * FROM " & schema.QualifiedName & " WHERE [" & column.ColumnName & "] = @p0", schema.Provider.Name)
            cmd.AddParameter("@p0", paramValue, column.DataType)
            Dim table As DataTable = schema.Provider.GetDataSet(cmd).Tables(0)
            If table.Rows.Count > 0 Then Load(table.Rows(0))
        End Sub

        Friend Sub Load(ByVal row As DataRow)
            For Each column As DataColumn In row.Table.Columns
                values(column.ColumnName) = If(row.IsNull(column), Nothing, row(column))
            Next
            MarkOld()
        End Sub

        Friend Function ValueOf(ByVal column As TableSchema.TableColumn) As Object
            Dim value As Object = Nothing
            values.TryGetValue(column.ColumnName, value)
            Return value
        End Function
    End Class

    ''' <summary>A record that saves itself: INSERT when new (identity read back), else UPDATE by key.</summary>
    <Serializable()>
    Public MustInherit Class ActiveRecord(Of T As {ActiveRecord(Of T), New})
        Inherits RecordBase(Of T)

        Public Sub Save()
            Save(String.Empty)
        End Sub

        Public Sub Save(ByVal userName As String)
            Dim schema As TableSchema.Table = TableSchemaOf
            Dim now As DateTime = DateTime.Now
            If IsNew Then
                SetAudit(schema, "CreatedOn", now)
                SetAudit(schema, "CreatedBy", userName)
            End If
            SetAudit(schema, "ModifiedOn", now)
            SetAudit(schema, "ModifiedBy", userName)

            Dim key As TableSchema.TableColumn = schema.PrimaryKey
            Dim cmd As New QueryCommand("", schema.Provider.Name)
            Dim names As New List(Of String), parameters As New List(Of String)
            For Each column As TableSchema.TableColumn In schema.Columns
                Dim value As Object = ValueOf(column)
                If column.AutoIncrement OrElse (IsNew AndAlso value Is Nothing) OrElse (Not IsNew AndAlso column Is key) Then Continue For
                Dim parameterName As String = "@p" & cmd.Parameters.Count
                cmd.AddParameter(parameterName, value, column.DataType)
                names.Add("[" & column.ColumnName & "]")
                parameters.Add(parameterName)
            Next
            If IsNew Then
                cmd.CommandSql = "INSERT INTO " & schema.QualifiedName & " (" & String.Join(", ", names) & ") VALUES (" & String.Join(", ", parameters) & "); SELECT SCOPE_IDENTITY() AS NewID;"
                Dim newID As Object = schema.Provider.ExecuteScalar(cmd)
                If key IsNot Nothing AndAlso key.AutoIncrement AndAlso newID IsNot Nothing AndAlso newID IsNot DBNull.Value Then
                    SetColumnValue(key.ColumnName, ConvertTo(newID, key.DataType))
                End If
            Else
                Dim sets As New List(Of String)
                For i As Integer = 0 To names.Count - 1
                    sets.Add(names(i) & " = " & parameters(i))
                Next
                cmd.CommandSql = "UPDATE " & schema.QualifiedName & " SET " & String.Join(", ", sets) & " WHERE [" & key.ColumnName & "] = @key"
                cmd.AddParameter("@key", ValueOf(key), key.DataType)
                schema.Provider.ExecuteScalar(cmd)
            End If
            MarkOld()
        End Sub

        Private Sub SetAudit(ByVal schema As TableSchema.Table, ByVal columnName As String, ByVal value As Object)
            Dim column As TableSchema.TableColumn = schema.GetColumn(columnName)
            If column IsNot Nothing Then SetColumnValue(column.ColumnName, value)
        End Sub
    End Class

    ''' <summary>A list of records, loaded with the conditions added by Where.</summary>
    Public MustInherit Class ActiveList(Of T As {ActiveRecord(Of T), New}, TList As {ActiveList(Of T, TList), New})
        Inherits List(Of T)

        Protected wheres As New List(Of Where)

        Public Function Where(ByVal columnName As String, ByVal value As Object) As TList
            wheres.Add(New Where With {.ColumnName = columnName, .ParameterValue = value})
            Return CType(Me, TList)
        End Function

        Public Function Load() As TList
            Dim schema As TableSchema.Table = New T().TableSchemaOf
            Dim cmd As New QueryCommand("", schema.Provider.Name)
            Dim conditions As New List(Of String)
            For Each w As Where In wheres
                Dim parameterName As String = "@p" & cmd.Parameters.Count
                Dim column As TableSchema.TableColumn = schema.GetColumn(w.ColumnName)
                cmd.AddParameter(parameterName, w.ParameterValue, If(column Is Nothing, DbType.String, column.DataType))
                conditions.Add(w.ToSql(parameterName))
            Next
            cmd.CommandSql = "SELECT * FROM " & schema.QualifiedName & If(conditions.Count > 0, " WHERE " & String.Join(" AND ", conditions), "")
            For Each row As DataRow In schema.Provider.GetDataSet(cmd).Tables(0).Rows
                Dim item As New T()
                item.Load(row)
                Add(item)
            Next
            Return CType(Me, TList)
        End Function
    End Class

    ''' <summary>An aggregate column of a Select.</summary>
    Public Class Aggregate
    End Class

    ''' <summary>The query builders handed out by a repository; each keeps what it was built from.</summary>
    Public Class [Select]
        ''' <summary>
        ''' SubSonic's Select is a fluent builder that goes on to From, Where and Execute methods.
        ''' This stub's Select, Update, Insert, Delete and InlineQuery only keep their constructor
        ''' arguments and can build or run no SQL.
        ''' </summary>
        Public ReadOnly Provider As DataProvider
        Public ReadOnly Columns As Object()

        Public Sub New(ByVal provider As DataProvider, ByVal columns As Object())
            Me.Provider = provider
            Me.Columns = columns
        End Sub
    End Class

    Public Class Update
        Public ReadOnly Table As TableSchema.Table

        Public Sub New(ByVal table As TableSchema.Table)
            Me.Table = table
        End Sub
    End Class

    Public Class Insert
        Public ReadOnly Provider As DataProvider

        Public Sub New(ByVal provider As DataProvider)
            Me.Provider = provider
        End Sub
    End Class

    Public Class Delete
        Public ReadOnly Provider As DataProvider

        Public Sub New(ByVal provider As DataProvider)
            Me.Provider = provider
        End Sub
    End Class

    Public Class InlineQuery
        Public ReadOnly Provider As DataProvider

        Public Sub New(ByVal provider As DataProvider)
            Me.Provider = provider
        End Sub
    End Class

    Public Interface ISubSonicRepository
        Function SelectAllColumnsFrom(Of T As {New, RecordBase(Of T)})() As [Select]
        Function [Select]() As [Select]
        Function [Select](ByVal ParamArray columns() As String) As [Select]
        Function [Select](ByVal ParamArray aggregates() As Aggregate) As [Select]
        Function Update(Of T As {New, RecordBase(Of T)})() As Update
        Function Insert() As Insert
        Function Delete() As Delete
        Function Query() As InlineQuery
    End Interface

    ''' <summary>Hands out the query builders of one provider.</summary>
    Public Class SubSonicRepository
        Implements ISubSonicRepository

        Private ReadOnly provider As DataProvider

        Public Sub New(ByVal provider As DataProvider)
            Me.provider = provider
        End Sub

        Public Function SelectAllColumnsFrom(Of T As {New, RecordBase(Of T)})() As [Select] Implements ISubSonicRepository.SelectAllColumnsFrom
            Return New [Select](provider, New T().TableSchemaOf.Columns.ToArray())
        End Function

        Public Function SelectNoColumns() As [Select] Implements ISubSonicRepository.Select
            Return New [Select](provider, New Object() {})
        End Function

        Public Function SelectColumns(ByVal ParamArray columns() As String) As [Select] Implements ISubSonicRepository.Select
            Return New [Select](provider, columns)
        End Function

        Public Function SelectAggregates(ByVal ParamArray aggregates() As Aggregate) As [Select] Implements ISubSonicRepository.Select
            Return New [Select](provider, aggregates)
        End Function

        Public Function Update(Of T As {New, RecordBase(Of T)})() As Update Implements ISubSonicRepository.Update
            Return New Update(New T().TableSchemaOf)
        End Function

        Public Function Insert() As Insert Implements ISubSonicRepository.Insert
            Return New Insert(provider)
        End Function

        Public Function Delete() As Delete Implements ISubSonicRepository.Delete
            Return New Delete(provider)
        End Function

        Public Function Query() As InlineQuery Implements ISubSonicRepository.Query
            Return New InlineQuery(provider)
        End Function
    End Class

    Friend Module Conversion
        ''' <summary>A value converted to the .NET type of a DbType; Nothing gives that type's zero value.</summary>
        Friend Function ConvertTo(ByVal value As Object, ByVal type As DbType) As Object
            Select Case type
                Case DbType.Int16 : Return Convert.ToInt16(value)
                Case DbType.Int32 : Return Convert.ToInt32(value)
                Case DbType.Int64 : Return Convert.ToInt64(value)
                Case DbType.Byte : Return Convert.ToByte(value)
                Case DbType.Boolean : Return Convert.ToBoolean(value)
                Case DbType.Double : Return Convert.ToDouble(value)
                Case DbType.Single : Return Convert.ToSingle(value)
                Case DbType.Decimal, DbType.Currency : Return Convert.ToDecimal(value)
                Case DbType.DateTime, DbType.Date : Return If(value Is Nothing, Nothing, CObj(Convert.ToDateTime(value)))
                Case DbType.Binary, DbType.Guid : Return value
                Case Else : Return Convert.ToString(value)
            End Select
        End Function
    End Module

End Namespace
