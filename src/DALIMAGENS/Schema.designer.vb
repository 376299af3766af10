Imports SubSonic

Namespace DALIMAGENS
''' <summary>
''' Schema of the tables in the SubSonicProviderImagens Database.
''' </summary>
Public Class Schema

#Region " Tables "

    ''' <summary>
    ''' Table: DocumentosAlunos
    ''' </summary>
    Public Shared ReadOnly Property DocumentosAluno As TableSchema.Table
        Get
            Return DataService.GetSchema("DocumentosAlunos", "SubSonicProviderImagens")
        End Get
    End Property

    ''' <summary>
    ''' Table: EmailEnviadoAnexos
    ''' </summary>
    Public Shared ReadOnly Property EmailEnviadoAnexo As TableSchema.Table
        Get
            Return DataService.GetSchema("EmailEnviadoAnexos", "SubSonicProviderImagens")
        End Get
    End Property

    ''' <summary>
    ''' Table: Imagem
    ''' </summary>
    Public Shared ReadOnly Property Imagem As TableSchema.Table
        Get
            Return DataService.GetSchema("Imagem", "SubSonicProviderImagens")
        End Get
    End Property

#End Region

End Class

End Namespace
