Option Explicit On
Imports QuabeTro.DAL
Imports QuabeTro.SubSonicHelper
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Web.HttpContext
Imports System.Data.SqlDbType

Namespace Actualizacao
Partial Public Class Actualizacoes_Scripts

#Region "Verificar Scripts"
    ''' <summary>
    ''' Can run on every update: it returns at once unless record 1 has CodigoInterno 0, and only
    ''' then rebuilds the temporary table.
    ''' </summary>
    Public Shared Sub VerificaScriptCriarTabelaTMP_ModuloCurricularCorreuBem()
        'Verifica se já foi executado o Script "Criar Tabela 'ModuloCurricular' (Temporaria)" Correu Bem -> 19/04/2013
        Dim MC_ModuloCurricular As New ModuloCurricular(1)
        Dim Codigo As Integer
        Codigo = MC_ModuloCurricular.CodigoInterno
        'Se o Registo 1 não existir é porque este script não correu bem
        If Codigo <> 0 Then Exit Sub

        'Verifica se Existe a Tabela Temporária..
        If Actualizacoes_Funcoes.VerificaExisteTabela("TMP_ModuloCurricular") = True Then
            Dim sql As String = "DROP TABLE TMP_ModuloCurricular"
            Actualizacoes_Funcoes.ExecuteSQL(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, sql)
        End If
        ' Runs whether or not a leftover table was dropped above.
        GeraTabela_TMP_ModuloCurricular()
    End Sub

#End Region

End Class
End Namespace
