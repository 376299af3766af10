' Carries one version record as four plain read-write values, PK_Versao, Versao_Texto,
' Versao_Numero and Data_Actualizou, all filled by the single constructor.
Option Explicit On
Imports QuabeTro.DAL

Namespace Actualizacao
''' <summary>
''' No parameterless constructor exists, so every instance must be created with all four values
''' supplied.
''' </summary>
Public Class DTOActualizacoes

#Region "Properties"
    Private _PK_Versao As Integer
    Public Property PK_Versao() As Integer
        Get
            Return _PK_Versao
        End Get
        Set(value As Integer)
            _PK_Versao = value
        End Set
    End Property

    Private _Versao_Texto As String
    Public Property Versao_Texto() As String
        Get
            Return _Versao_Texto
        End Get
        Set(value As String)
            _Versao_Texto = value
        End Set
    End Property

    Private _Versao_Numero As Integer
    Public Property Versao_Numero() As Integer
        Get
            Return _Versao_Numero
        End Get
        Set(value As Integer)
            _Versao_Numero = value
        End Set
    End Property

    ''' <summary>
    ''' Kept as a String, so no format or validity is checked here and any text, including Nothing,
    ''' is accepted.
    ''' </summary>
    Private _Data_Actualizou As String
    Public Property Data_Actualizou() As String
        Get
            Return _Data_Actualizou
        End Get
        Set(value As String)
            _Data_Actualizou = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Writes the backing fields directly, so logic added to the property setters would not run
    ''' during construction.
    ''' </summary>
    Sub New(ByVal PKVersao As Integer, ByVal VersaoTexto As String, ByVal VersaoNumero As Integer, ByVal DataActualizou As String)
        _PK_Versao = PKVersao
        _Versao_Texto = VersaoTexto
        _Versao_Numero = VersaoNumero
        _Data_Actualizou = DataActualizou
    End Sub

End Class
End Namespace
