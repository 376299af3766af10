Namespace DALIMAGENS
    Public Structure Tables

        Dim DummyField As Integer

#Region " Tables "

        ''' <summary>
        ''' Table: DocumentosAlunos
        ''' </summary>
        Public Shared DocumentosAluno As String = "DocumentosAlunos"

        ''' <summary>
        ''' Table: EmailEnviadoAnexos
        ''' </summary>
        Public Shared EmailEnviadoAnexo As String = "EmailEnviadoAnexos"

        ''' <summary>
        ''' Table: Imagem
        ''' </summary>
        Public Shared Imagem As String = "Imagem"
#End Region

    End Structure
End Namespace
