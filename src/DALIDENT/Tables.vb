' Holds table names as shared String fields, so that other code can refer to a table as
' DALIDENT.Tables.<Name> instead of repeating the literal. The structure has no methods, and
' callers read the fields directly. The fields are neither Const nor ReadOnly, so a reassignment
' anywhere changes the value that every later reader sees.
Namespace DALIDENT
Structure Tables
    ''' <summary>
    ''' Visual Basic requires a Structure to declare at least one non-shared member, and x is the
    ''' only one here. Removing it would stop the structure from compiling.
    ''' </summary>
    Dim x As Integer
    ''' <summary>
    ''' The fields are listed by table string prefix, D_ first, then E_, then I_. The field name
    ''' usually drops the prefix, although not in every case.
    ''' </summary>
    Public Shared AnoLectivo As String = "D_AnoLectivo"
    Public Shared AnoLectivoGrelha As String = "D_AnoLectivoGrelha"
    Public Shared AnoLectivoTempoLectivo As String = "D_AnoLectivoTempoLectivo"
    ''' <summary>
    ''' Some entries, such as AnoLectivo, Cae, Configuracao and Dre, hold the same table strings
    ''' that DAL.Schema looks up. Here, however, they are plain strings tied to no provider.
    ''' </summary>
    Public Shared Cae As String = "D_CAE"
    Public Shared Configuracao As String = "D_Configuracao"
    Public Shared CoordenadorEscolaAgrupamento As String = "D_CoordenadorEscolaAgrupamento"
    Public Shared CoordenadorEscola As String = "D_CoordenadorEscolas"
    Public Shared Dre As String = "D_DRE"
    Public Shared EncarregadoEducacao As String = "D_EncarregadoEducacao"
    Public Shared EquivEscalaoSIGE3 As String = "D_EquivEscalaoSIGE3"
    Public Shared EquivEscalaoSIGE3Escalo As String = "D_EquivEscalaoSIGE3Escaloes"
    Public Shared Escola As String = "D_Escola"
    Public Shared EscolasAgrupamento As String = "D_EscolasAgrupamento"
    Public Shared EscolasAgrupamentoConfiguracoesAnoLectivo_Unused As String = "D_EscolasAgrupamentoConfiguracoesAnoLectivo_unused"
    Public Shared EscolasAgrupamentoNivelEnsino As String = "D_EscolasAgrupamentoNivelEnsino"
    ''' <summary>
    ''' Habilitaco holds D_Habilitacoes. As with EquivEscalaoSIGE3Escalo above, the field name is
    ''' not a simple trimming of the string, so search by the string when locating a table.
    ''' </summary>
    Public Shared Habilitaco As String = "D_Habilitacoes"
    Public Shared Habilitacoes1Ciclo As String = "D_Habilitacoes1Ciclo"
    Public Shared Habilitacoes1CicloNota As String = "D_Habilitacoes1CicloNotas"
    Public Shared Habilitacoes2Ciclo As String = "D_Habilitacoes2Ciclo"
    Public Shared Habilitacoes2CicloCEF As String = "D_Habilitacoes2CicloCEF"
    Public Shared Habilitacoes2CicloNota As String = "D_Habilitacoes2CicloNotas"
    Public Shared Habilitacoes2CicloNotasCEF As String = "D_Habilitacoes2CicloNotasCEF"
    Public Shared Habilitacoes3Ciclo As String = "D_Habilitacoes3Ciclo"
    Public Shared Habilitacoes3CicloCEF As String = "D_Habilitacoes3CicloCEF"
    Public Shared Habilitacoes3CicloNota As String = "D_Habilitacoes3CicloNotas"
    ''' <summary>
    ''' This is the only entry whose string is lower case and whose field name keeps the D_ prefix.
    ''' </summary>
    Public Shared D_Habilitacoes3ciclonotas_Tmp_Apagada As String = "d_habilitacoes3ciclonotas_tmp_apagadas"
    Public Shared Habilitacoes3CicloNotasCEF As String = "D_Habilitacoes3CicloNotasCEF"
    Public Shared Habilitacoes3CicloNotasRegistosAlteradosFQ As String = "D_Habilitacoes3CicloNotasRegistosAlteradosFQ"
    Public Shared HabilitacoesCEFTipo4eCFC As String = "D_HabilitacoesCEFTipo4eCFC"
    Public Shared HabilitacoesCEFTipo4eCFCNota As String = "D_HabilitacoesCEFTipo4eCFCNotas"
    Public Shared HabilitacoesCEFTipo5e6 As String = "D_HabilitacoesCEFTipo5e6"
    Public Shared HabilitacoesCEFTipo5e6Nota As String = "D_HabilitacoesCEFTipo5e6Notas"
    Public Shared HabilitacoesNota As String = "D_HabilitacoesNotas"
    Public Shared HabilitacoesSecundario As String = "D_HabilitacoesSecundario"
    Public Shared HabilitacoesSecundario_Copy As String = "D_HabilitacoesSecundario_copy"
    Public Shared HabilitacoesSecundario_Log As String = "D_HabilitacoesSecundario_Log"
    Public Shared HabilitacoesSecundarioNota As String = "D_HabilitacoesSecundarioNotas"
    Public Shared HabilitacoesSecundarioNotas_Copy As String = "D_HabilitacoesSecundarioNotas_copy"
    Public Shared LigacaoUtilizadorProfessor As String = "D_LigacaoUtilizadorProfessor"
    Public Shared NomeAnoEscolar As String = "D_NomeAnoEscolar"
    Public Shared OrgaoGestao As String = "D_OrgaoGestao"
    Public Shared PercursoEscolarAluno As String = "D_PercursoEscolarAluno"
    ''' <summary>
    ''' This holds D_Professor, which is not the P_Professor table that DAL.Schema.Professor reads,
    ''' so the two Professor members are not interchangeable.
    ''' </summary>
    Public Shared Professor As String = "D_Professor"
    Public Shared RegistosDeManutencao As String = "D_RegistosDeManutencao"
    Public Shared Sae As String = "D_SAE"
    Public Shared TipoVacina As String = "D_TipoVacina"
    Public Shared TipoVacinaCorrespondeWinga As String = "D_TipoVacinaCorrespondeWinga"
    Public Shared TransferenciaAluno As String = "D_TransferenciaAluno"
    Public Shared Versao As String = "D_Versao"
    ''' <summary>
    ''' The E_ entries start here, and the I_ entries follow from BoletimVacina to the end.
    ''' </summary>
    Public Shared EmailApagado As String = "E_EmailApagado"
    Public Shared EmailEnviado As String = "E_EmailEnviado"
    Public Shared EmailValidacao As String = "E_EmailValidacao"
    Public Shared BoletimVacina As String = "I_BoletimVacinas"
    Public Shared IdentAluno As String = "I_IdentAluno"
    Public Shared PreInscricaoAluno As String = "I_PreInscricaoAluno"
    Public Shared PreRegistoAluno As String = "I_PreRegistoAluno"
    Public Shared PreRegistoAlunoSecundario As String = "I_PreRegistoAlunoSecundario"
End Structure
End Namespace
