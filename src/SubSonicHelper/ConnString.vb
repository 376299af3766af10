Imports System.Configuration

Namespace SubSonicHelper
    Public Class ConnString
        ''' <summary>
        ''' Connection strings of the three databases, read from the &lt;connectionStrings&gt; entries
        ''' named after the SubSonic providers, the same entries the generated DAL classes use.
        ''' </summary>
        Public Class SubsonicProviderHelpers
            Public Shared ReadOnly Property Recorrente() As String
                Get
                    Return Read(Databases.SubSonicProviderTelsaTra)
                End Get
            End Property

            Public Shared ReadOnly Property Ident() As String
                Get
                    Return Read(Databases.SubSonicProviderIdentificacao)
                End Get
            End Property

            Public Shared ReadOnly Property Imagens() As String
                Get
                    Return Read(Databases.SubSonicProviderImagens)
                End Get
            End Property

            Private Shared Function Read(ByVal providerName As String) As String
                Dim entry As ConnectionStringSettings = ConfigurationManager.ConnectionStrings(providerName)
                If entry Is Nothing Then Throw New ConfigurationErrorsException("No connection string named " & providerName)
                Return entry.ConnectionString
            End Function
        End Class
    End Class
End Namespace
