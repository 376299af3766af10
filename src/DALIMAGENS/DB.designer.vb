Imports SubSonic
Imports System

Namespace DALIMAGENS

    ''' <summary>
    ''' A class which helps provides access to database tables in a structured way. E.g. intellisense friendly.
    ''' </summary>
    Public Class DB

#Region " Static Methods "

    Private Shared _repository As ISubSonicRepository

    Public Shared _provider As DataProvider = DataService.Providers("SubSonicProviderImagens")

    Private Sub New()
    End Sub

    Public Shared Property Repository As ISubSonicRepository
        Get
            If (_repository Is Nothing) Then
                Return New SubSonicRepository(_provider)
            End If
            Return _repository
        End Get
        Set(ByVal value As ISubSonicRepository)
            _repository = value
        End Set
    End Property

    Public Shared Function SelectAllColumnsFrom(Of T As {New, RecordBase(Of T)})() As [Select]
        Return Repository.SelectAllColumnsFrom(Of T)()
    End Function

    Public Shared Function [Select]() As [Select]
        Return Repository.[Select]()
    End Function

    Public Shared Function [Select](ByVal ParamArray columns() As String) As [Select]
        Return Repository.[Select](columns)
    End Function

    Public Shared Function [Select](ByVal ParamArray aggregates() As Aggregate) As [Select]
        Return Repository.[Select](aggregates)
    End Function

    Public Shared Function Update(Of T As {New, RecordBase(Of T)})() As Update
        Return Repository.Update(Of T)()
    End Function

    Public Shared Function Insert() As Insert
        Return Repository.Insert()
    End Function

    Public Shared Function Delete() As Delete
        Return Repository.Delete()
    End Function

    Public Shared Function Query() As InlineQuery
        Return Repository.Query()
    End Function
#End Region
        
    End Class
End Namespace
