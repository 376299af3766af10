#Region "Directives"
Imports System.Data.SqlClient
Imports QuabeTro.Utilizador
Imports QuabeTro.GalmelioMais.Common
Imports QuabeTro.dbSIADAP
#End Region

Namespace Actualizacao
    Partial Public Class Actualizacoes_Scripts_VerificaNovosCursosCEFEFAPROF
    End Class
End Namespace
