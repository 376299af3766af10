Public Structure Databases

    Dim DummyField As Integer

#Region " Databases "
    Public Shared SubSonicProviderImagens As String = "SubSonicProviderImagens"
    Public Shared SubSonicProviderTelsaTra As String = "SubSonicProviderTelsaTra"
    Public Shared SubSonicProviderIdentificacao As String = "SubSonicProviderIdentificacao"
#End Region

End Structure
