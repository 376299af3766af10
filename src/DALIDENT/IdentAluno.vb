' Wraps the IdentAluno table as a SubSonic ActiveRecord. Each constructor calls SetSQLProps first,
' so the schema setup runs before defaults are applied or a row is loaded. The Schema property
' reaches the same setup lazily.
Option Strict On
Option Explicit On

Imports System
Imports SubSonic
Imports SubSonic.Utilities

Namespace DALIDENT
    ''' <summary>
    ''' This is an ActiveRecord class which wraps the IdentAluno table.
    ''' </summary>
    <Serializable()> _
    Partial Public Class IdentAluno
        Inherits ActiveRecord(Of IdentAluno)
        #Region ".ctors and Default Settings"
        
        Public Sub New()
            Me.SetSQLProps()
            Me.InitSetDefaults()
            MarkNew()
        End Sub
        
        ''' <summary>
        ''' SetDefaults is skipped here, so passing False leaves the record with neither default
        ''' pass before MarkNew.
        ''' </summary>
        Public Sub New(ByVal useDatabaseDefaults As Boolean)
            Me.SetSQLProps()
            If useDatabaseDefaults Then
                ForceDefaults()
            End If
            MarkNew()
        End Sub
        
        Private Sub InitSetDefaults()
            SetDefaults()
        End Sub
        
        ''' <summary>
        ''' Defaults are applied before LoadByKey, so the lookup by primary key runs on an already
        ''' initialized record.
        ''' </summary>
        Public Sub New(ByVal keyID As Object)
            Me.SetSQLProps()
            Me.InitSetDefaults()
            LoadByKey(keyID)
        End Sub
        
        Public Sub New(ByVal columnName As String, ByVal columnValue As Object)
            Me.SetSQLProps()
            Me.InitSetDefaults()
            LoadByParam(columnName,columnValue)
        End Sub
        
        Protected Shared Sub SetSQLProps()
            GetTableSchema()
        End Sub
        
        #End Region
        
        #Region "Schema and Query Accessor"
        Public Shared ReadOnly Property Schema() As TableSchema.Table
            Get
                ' SetSQLProps runs only while BaseSchema is still Nothing, so shared callers with
                ' no instance still trigger the schema setup.
                If BaseSchema Is Nothing Then
                    SetSQLProps()
                End If
                Return BaseSchema
            End Get
        End Property
        
        
        #End Region
        
    End Class
End Namespace
