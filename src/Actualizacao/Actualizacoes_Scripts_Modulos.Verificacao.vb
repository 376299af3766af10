' Checks whether the curricular module script took effect and, if not, drops any existing
' TMP_ModuloCurricular table and generates it again.
Namespace Actualizacao

    Partial Public Class Actualizacoes_Scripts_Modulos

#Region "Automatizacao v2 TMP_ModuloCurricular"

#Region "Modulo Curricular - TMP"

        Public Shared Sub VerificaScriptCriarTabelaTMP_ModuloCurricularCorreuBem()
            Dim objModulo As New DAL.ModuloCurricular(1)
            ' A CodigoInterno of 0 on the module loaded with 1 triggers the rebuild; any other
            ' value leaves the table untouched.
            If objModulo.CodigoInterno = 0 Then
                If Actualizacoes_Funcoes.VerificaExisteTabela("TMP_ModuloCurricular") Then
                    Dim strSql As String = "DROP TABLE TMP_ModuloCurricular"

                    Actualizacoes_Funcoes.ExecuteSQL(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, strSql)

                End If
                ' Runs even when no table existed, so the table is generated either way.
                GeraTabela_TMP_ModuloCurricular()

            End If
        End Sub

#End Region
#End Region

    End Class

End Namespace
