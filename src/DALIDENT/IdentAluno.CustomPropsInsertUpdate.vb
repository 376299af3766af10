Option Strict Off
Option Explicit On 

Imports System
Imports System.Xml.Serialization
Imports SubSonic
Imports SubSonic.Utilities

Namespace DALIDENT
    Partial Public Class IdentAluno
        Inherits ActiveRecord(Of IdentAluno)
#Region " Custom Properies"
#Region "Chaves estrangeiras"

        ''' <summary>
        ''' Exposes the nullable Fk_ComunaPai column as a plain Integer for code and XML. A null
        ''' column reads as 0, so callers that must tell "no value" apart from a stored 0 also need
        ''' Fk_ComunaPaiHasValue.
        ''' </summary>
        <XmlAttribute("Fk_ComunaPai")> _
        Public Property [Fk_ComunaPai]() As Integer
            Get
                ' The column is read as Nullable(Of Integer), so a database null arrives as
                ' Nothing instead of failing a conversion to Integer.
                Dim val As Nullable(Of Integer) = Me.GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_ComunaPai)
                If val Is Nothing Then
                    ' Null maps to 0. For example, a row with nothing in this column and a row
                    ' that stores 0 both read 0 here.
                    Return 0
                Else
                    Return val.Value
                End If
            End Get
            Set(ByVal value As Integer)
                ' Any Integer written here makes the column non-null, 0 included. The only way
                ' back to null is Fk_ComunaPaiHasValue = False, and setting this property after
                ' that makes the column non-null again.
                SetColumnValue(Columns.Fk_ComunaPai, value)
            End Set
        End Property

        ''' <summary>
        ''' XmlIgnore leaves the flag out of serialized output. XML therefore carries only the
        ''' Fk_ComunaPai attribute, and a null column is written there as 0.
        ''' </summary>
        <XmlIgnore()> _
        Public Property [Fk_ComunaPaiHasValue]() As Boolean
            Get
                ' True exactly when the stored column is non-null, whatever number it holds, 0
                ' included.
                If Me.GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_ComunaPai) Is Nothing Then
                    Return False
                Else
                    Return True
                End If
            End Get
            Set(ByVal value As Boolean)
                ' The current value is read first so that setting True can leave an existing
                ' number untouched.
                Dim val As Nullable(Of Integer) = Me.GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_ComunaPai)
                If value = False Then
                    ' False clears the column to null and drops whatever number it held.
                    Me.SetColumnValue(Columns.Fk_ComunaPai, Nothing)
                ElseIf (value = True) And (val Is Nothing) Then
                    ' True fills only a null column, and it fills it with 0, the same value the
                    ' getter already reports for null. A column already holding 17 stays 17, so
                    ' setting True repeatedly changes nothing.
                    Me.SetColumnValue(Columns.Fk_ComunaPai, 0)
                End If
            End Set
        End Property

        ''' <summary>
        ''' Same pattern as Fk_ComunaPai, applied to the Fk_ComunaMae column: null reads as 0, and
        ''' Fk_ComunaMaeHasValue tells the two cases apart.
        ''' </summary>
        <XmlAttribute("Fk_ComunaMae")> _
        Public Property [Fk_ComunaMae]() As Integer
            Get
                ' Read as Nullable(Of Integer) so that a database null does not fail the
                ' conversion.
                Dim val As Nullable(Of Integer) = Me.GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_ComunaMae)
                If val Is Nothing Then
                    ' A null column and a stored 0 give the same result here.
                    Return 0
                Else
                    Return val.Value
                End If
            End Get
            Set(ByVal value As Integer)
                ' Writing any Integer, 0 included, makes the column non-null.
                SetColumnValue(Columns.Fk_ComunaMae, value)
            End Set
        End Property

        ''' <summary>
        ''' Excluded from XML, so only the integer attribute is serialized and nullness is not
        ''' carried.
        ''' </summary>
        <XmlIgnore()> _
        Public Property [Fk_ComunaMaeHasValue]() As Boolean
            Get
                ' Reports whether the stored value is non-null, independent of its number.
                If Me.GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_ComunaMae) Is Nothing Then
                    Return False
                Else
                    Return True
                End If
            End Get
            Set(ByVal value As Boolean)
                ' The existing value decides whether setting True has to write anything.
                Dim val As Nullable(Of Integer) = Me.GetColumnValue(Of Nullable(Of Integer))(Columns.Fk_ComunaMae)
                If value = False Then
                    ' False stores null.
                    Me.SetColumnValue(Columns.Fk_ComunaMae, Nothing)
                ElseIf (value = True) And (val Is Nothing) Then
                    ' True seeds 0 only when the column is null; an existing value is kept as it
                    ' is.
                    Me.SetColumnValue(Columns.Fk_ComunaMae, 0)
                End If
            End Set
        End Property

#End Region
#Region "Datas"

        ''' <summary>
        ''' Date version of the same pattern. A null column reads as 1 January 1900, not as
        ''' DateTime.MinValue and not as an error.
        ''' </summary>
        <XmlAttribute("DataNascimento_Pai")> _
        Public Property [DataNascimento_Pai]() As DateTime
            Get
                ' Nullable(Of DateTime) lets a null birth date come back as Nothing.
                Dim val As Nullable(Of DateTime) = Me.GetColumnValue(Of Nullable(Of DateTime))(Columns.DataNascimento_Pai)
                If val Is Nothing Then
                    ' A stored 1900-01-01 and a null column look identical through this getter, so
                    ' use DataNascimento_PaiHasValue to tell them apart.
                    Dim returnVal As DateTime = New DateTime(1900, 1, 1)
                    Return returnVal
                Else
                    Return val.Value
                End If
            End Get
            Set(ByVal value As DateTime)
                ' The date is stored exactly as given. A Date left at its default (Nothing in VB,
                ' 1 January of year 1) is written as that date, not as null.
                SetColumnValue(Columns.DataNascimento_Pai, value)
            End Set
        End Property

        ''' <summary>
        ''' Hidden from XML. Only the date attribute is serialized, and a null column appears there
        ''' as 1900-01-01.
        ''' </summary>
        <XmlIgnore()> _
        Public Property [DataNascimento_PaiHasValue]() As Boolean
            Get
                ' True when the column holds any date, including 1900-01-01.
                If Me.GetColumnValue(Of Nullable(Of DateTime))(Columns.DataNascimento_Pai) Is Nothing Then
                    Return False
                Else
                    Return True
                End If
            End Get
            Set(ByVal value As Boolean)
                ' The current value is read so that setting True can keep an existing date.
                Dim val As Nullable(Of DateTime) = Me.GetColumnValue(Of Nullable(Of DateTime))(Columns.DataNascimento_Pai)
                If value = False Then
                    ' False clears the date to null.
                    Me.SetColumnValue(Columns.DataNascimento_Pai, Nothing)
                ElseIf (value = True) And (val Is Nothing) Then
                    ' True on a null column seeds the same 1900-01-01 the getter reports for null,
                    ' so the visible value does not change when the flag goes from False to True.
                    Me.SetColumnValue(Columns.DataNascimento_Pai, New DateTime(1900, 1, 1))
                End If
            End Set
        End Property

        ''' <summary>
        ''' Mirrors DataNascimento_Pai for the DataNascimento_Mae column, with 1 January 1900
        ''' standing in for null.
        ''' </summary>
        <XmlAttribute("DataNascimento_Mae")> _
        Public Property [DataNascimento_Mae]() As DateTime
            Get
                ' Read as nullable so a missing date does not fail the conversion.
                Dim val As Nullable(Of DateTime) = Me.GetColumnValue(Of Nullable(Of DateTime))(Columns.DataNascimento_Mae)
                If val Is Nothing Then
                    ' Same substitute date as the getter above, and the same date the HasValue
                    ' setter seeds.
                    Dim returnVal As DateTime = New DateTime(1900, 1, 1)
                    Return returnVal
                Else
                    Return val.Value
                End If
            End Get
            Set(ByVal value As DateTime)
                ' Stored as given; no value here produces null.
                SetColumnValue(Columns.DataNascimento_Mae, value)
            End Set
        End Property

        ''' <summary>
        ''' Excluded from XML; only the date attribute is written.
        ''' </summary>
        <XmlIgnore()> _
        Public Property [DataNascimento_MaeHasValue]() As Boolean
            Get
                ' Non-null check only; the date itself is not inspected.
                If Me.GetColumnValue(Of Nullable(Of DateTime))(Columns.DataNascimento_Mae) Is Nothing Then
                    Return False
                Else
                    Return True
                End If
            End Get
            Set(ByVal value As Boolean)
                ' The existing date is needed to decide whether True must seed anything.
                Dim val As Nullable(Of DateTime) = Me.GetColumnValue(Of Nullable(Of DateTime))(Columns.DataNascimento_Mae)
                If value = False Then
                    ' False stores null.
                    Me.SetColumnValue(Columns.DataNascimento_Mae, Nothing)
                ElseIf (value = True) And (val Is Nothing) Then
                    ' Seeds 1900-01-01 only when the column is null, so an existing date survives
                    ' setting True.
                    Me.SetColumnValue(Columns.DataNascimento_Mae, New DateTime(1900, 1, 1))
                End If
            End Set
        End Property

#End Region
#Region "Activ_record com default"

        ''' <summary>
        ''' Plain string pass-through with no substitute value. A null column reads as Nothing, so
        ''' callers must handle that case themselves.
        ''' </summary>
        <XmlAttribute("DocIdent_Pai")> _
        Public Property [DocIdent_Pai]() As String
            Get
                ' Returns the raw column value, null included.
                Return GetColumnValue(Of String)(Columns.DocIdent_Pai)
            End Get
            Set(ByVal value As String)
                ' Nothing written here is stored as null; an empty string is stored as given.
                SetColumnValue(Columns.DocIdent_Pai, value)
            End Set
        End Property

        ''' <summary>
        ''' Same pass-through as DocIdent_Pai, applied to the DocIdent_Mae column; null stays
        ''' Nothing.
        ''' </summary>
        <XmlAttribute("DocIdent_Mae")> _
        Public Property [DocIdent_Mae]() As String
            Get
                Return GetColumnValue(Of String)(Columns.DocIdent_Mae)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.DocIdent_Mae, value)
            End Set
        End Property

        ''' <summary>
        ''' String pass-through; the value is not checked against any fixed set, so any text is
        ''' accepted and stored.
        ''' </summary>
        <XmlAttribute("SexoPai")> _
        Public Property [SexoPai]() As String
            Get
                Return GetColumnValue(Of String)(Columns.SexoPai)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.SexoPai, value)
            End Set
        End Property

        ''' <summary>
        ''' Same unchecked string pass-through as SexoPai.
        ''' </summary>
        <XmlAttribute("SexoMae")> _
        Public Property [SexoMae]() As String
            Get
                Return GetColumnValue(Of String)(Columns.SexoMae)
            End Get
            Set(ByVal value As String)
                SetColumnValue(Columns.SexoMae, value)
            End Set
        End Property

        ''' <summary>
        ''' Nullable integer exposed as Integer, as with Fk_ComunaPai. Null reads as 0, and
        ''' IdTipoDocPaiHasValue separates the two cases.
        ''' </summary>
        <XmlAttribute("IdTipoDocPai")> _
        Public Property [IdTipoDocPai]() As Integer
            Get
                ' Read as nullable so a null column does not fail the conversion.
                Dim val As Nullable(Of Integer) = Me.GetColumnValue(Of Nullable(Of Integer))(Columns.IdTipoDocPai)
                If val Is Nothing Then
                    ' Null maps to 0.
                    Return 0
                Else
                    Return val.Value
                End If
            End Get
            Set(ByVal value As Integer)
                ' Any Integer, 0 included, leaves the column non-null.
                SetColumnValue(Columns.IdTipoDocPai, value)
            End Set
        End Property

        ''' <summary>
        ''' Hidden from XML, so serialized output cannot show whether this column was null.
        ''' </summary>
        <XmlIgnore()> _
        Public Property [IdTipoDocPaiHasValue]() As Boolean
            Get
                ' True whenever a number is stored, including 0.
                If Me.GetColumnValue(Of Nullable(Of Integer))(Columns.IdTipoDocPai) Is Nothing Then
                    Return False
                Else
                    Return True
                End If
            End Get
            Set(ByVal value As Boolean)
                ' The existing value lets setting True avoid overwriting a stored number.
                Dim val As Nullable(Of Integer) = Me.GetColumnValue(Of Nullable(Of Integer))(Columns.IdTipoDocPai)
                If value = False Then
                    ' False clears to null.
                    Me.SetColumnValue(Columns.IdTipoDocPai, Nothing)
                ElseIf (value = True) And (val Is Nothing) Then
                    ' True writes 0 only into a null column.
                    Me.SetColumnValue(Columns.IdTipoDocPai, 0)
                End If
            End Set
        End Property

        ''' <summary>
        ''' Same nullable-as-Integer pattern for the IdTipoDocMae column, paired with
        ''' IdTipoDocMaeHasValue.
        ''' </summary>
        <XmlAttribute("IdTipoDocMae")> _
        Public Property [IdTipoDocMae]() As Integer
            Get
                ' Nullable read keeps a null column from failing the conversion.
                Dim val As Nullable(Of Integer) = Me.GetColumnValue(Of Nullable(Of Integer))(Columns.IdTipoDocMae)
                If val Is Nothing Then
                    ' Null and 0 both read 0.
                    Return 0
                Else
                    Return val.Value
                End If
            End Get
            Set(ByVal value As Integer)
                ' Writing 0 stores 0, not null.
                SetColumnValue(Columns.IdTipoDocMae, value)
            End Set
        End Property

        ''' <summary>
        ''' Excluded from XML output.
        ''' </summary>
        <XmlIgnore()> _
        Public Property [IdTipoDocMaeHasValue]() As Boolean
            Get
                ' Non-null test on the raw column.
                If Me.GetColumnValue(Of Nullable(Of Integer))(Columns.IdTipoDocMae) Is Nothing Then
                    Return False
                Else
                    Return True
                End If
            End Get
            Set(ByVal value As Boolean)
                ' The current value decides whether True must write anything.
                Dim val As Nullable(Of Integer) = Me.GetColumnValue(Of Nullable(Of Integer))(Columns.IdTipoDocMae)
                If value = False Then
                    ' False stores null.
                    Me.SetColumnValue(Columns.IdTipoDocMae, Nothing)
                ElseIf (value = True) And (val Is Nothing) Then
                    ' True seeds 0 only when nothing is stored yet.
                    Me.SetColumnValue(Columns.IdTipoDocMae, 0)
                End If
            End Set
        End Property

#End Region
#End Region
#Region "ActiveRecord support methods"

        ' insert and update methods
        Public Shared Sub Insert(ByVal varNome As String, ByVal varPai As String, ByVal varMae As String, ByVal varSexo As String, ByVal varNascimento As Date, ByVal varBi As Integer, ByVal varData_Bi As Date, ByVal varResidencia As String, ByVal varTELEFONE1 As String, ByVal varTELEFONE2 As String, ByVal varTELEFONE3 As String, ByVal varFax As String, ByVal varEmail As String, ByVal varDeslocado As Boolean, ByVal varTempo_Percurso As Integer, ByVal varN_Benef As String, ByVal varFotografia As Boolean, ByVal varId_Servico_Social As Integer, ByVal varId_Naturalidade As Integer, ByVal varId_Nacionalidade As Integer, ByVal varId_Codigo_Postal As Integer, ByVal varCodigo_Deficiencia As Integer, ByVal varCodigo_Transporte As Integer, ByVal varCodigo_Nivel_Pai As Integer, ByVal varCodigo_Nivel_Mae As Integer, ByVal varCodigo_Socio_Pai As Integer, ByVal varCodigo_Socio_Mae As Integer, ByVal varId_Utilizador As Integer, ByVal varId_Posto As Integer, ByVal varData_Alt As Date, ByVal varHora_Alt As Date, ByVal varId_GrupoCultural As Integer, ByVal varId_NaturalidadePais As Integer, ByVal varObserv As String, ByVal varTelemovel As String, ByVal varId_Arquivo As Integer, ByVal varCodigo_Prof_Pai As Integer, ByVal varCodigo_Prof_Mae As Integer, ByVal varPassaporte As String, ByVal varCedula As String, ByVal varNElementosAgregado As Integer, ByVal varNFiscal As Integer, ByVal varNFiscalPAI As Integer, ByVal varNFiscalMAE As Integer, ByVal varId_Nacionalidade_Pai As Integer, ByVal varId_Nacionalidade_Mae As Integer, ByVal varId_Freguesia_Residencia As Integer, ByVal varId_SituacaoEmp_Pai As Integer, ByVal varId_SituacaoEmp_Mae As Integer, ByVal varId_Naturalidade_Mae As Integer, ByVal varId_Naturalidade_Pai As Integer, ByVal varFalecido_Pai As Boolean, ByVal varFalecido_Mae As Boolean, ByVal varSubsidioEntidade As Integer, ByVal varSubsidioNumero As String, ByVal varNib As String, ByVal varEmail_Pai As String, ByVal varEmail_Mae As String, ByVal varTelemovel_Pai As String, ByVal varTelemovel_Mae As String, ByVal varId_TipoDocIdent As Integer, ByVal varNArquivoMorto As String, ByVal varOutroDocIdent As String, ByVal varNumeroProcesso As Integer, ByVal varFk_Escola As Integer, ByVal varBoletimVacinasActualizado As Boolean, ByVal varDataProximaVacina As Date, ByVal varValidadeDocIdent As Date, ByVal varEntidadeEmpregadoraPai As String, ByVal varEntidadeEmpregadoraMae As String, ByVal varIban As String, ByVal varSwift_Bic As String, ByVal varId_Freguesia_Residencia_Antiga As Integer, ByVal varFk_Provincia As Integer, ByVal varFk_Municipio As Integer, ByVal varFk_Comuna As Integer, ByVal varFk_ProvinciaResidencia As Integer, ByVal varFk_MunicipioResidencia As Integer, ByVal varFk_ComunaResidencia As Integer, ByVal varNomeAbreviado As String, ByVal varNumIDAngola As String, ByVal varResidencia2 As String, ByVal varNumIDAngolaPai As String, ByVal varNumIDAngolaMae As String, ByVal varCreatedOn As Date, ByVal varCreatedBy As String, ByVal varModifiedOn As Date, ByVal varModifiedBy As String, ByVal varDeletedOn As Date, ByVal varDeletedBy As String, ByVal varApelidoDoAluno As String, ByVal varMoradaPai As String, ByVal varMoradaMae As String, ByVal varCP4Pai As String, ByVal varCP4Mae As String, ByVal varCP3Pai As String, ByVal varCP3Mae As String, ByVal varCPLocalidadePai As String, ByVal varCPLocalidadeMae As String, ByVal varNumSigo As String, ByVal varFk_ProvinciaPai As Integer, ByVal varFk_ProvinciaMae As Integer, ByVal varFk_MunicipioPai As Integer, ByVal varFk_MunicipioMae As Integer, ByVal varFk_ComunaPai As Integer, ByVal varFk_ComunaMae As Integer, ByVal varDataNascimento_Pai As Date, ByVal varDataNascimento_Mae As Date, ByVal varDocIdent_Pai As String, ByVal varDocIdent_Mae As String, ByVal varSexoPai As String, ByVal varSexoMae As String, ByVal varIdTipoDocPai As Integer, ByVal varIdTipoDocMae As Integer)
            ' Builds a new record in memory from the arguments, assigns each through its property
            ' setter, and saves once at the end. Because the nullable columns above are set
            ' through Integer and Date setters, an Insert never leaves them null: 0 or the given
            ' date is stored instead.
            Dim item As New IdentAluno()

            ' Arguments are copied in parameter order with no validation or conversion. Two
            ' neighbouring parameters of the same type passed in the wrong order are stored
            ' silently under each other's column.
            item.Nome = varNome

            item.Pai = varPai

            item.Mae = varMae

            item.Sexo = varSexo

            item.Nascimento = varNascimento

            item.Bi = varBi

            item.Data_Bi = varData_Bi

            item.Residencia = varResidencia

            item.TELEFONE1 = varTELEFONE1

            item.TELEFONE2 = varTELEFONE2

            item.TELEFONE3 = varTELEFONE3

            item.Fax = varFax

            item.Email = varEmail

            item.Deslocado = varDeslocado

            item.Tempo_Percurso = varTempo_Percurso

            item.N_Benef = varN_Benef

            item.Fotografia = varFotografia

            item.Id_Servico_Social = varId_Servico_Social

            item.Id_Naturalidade = varId_Naturalidade

            item.Id_Nacionalidade = varId_Nacionalidade

            item.Id_Codigo_Postal = varId_Codigo_Postal

            item.Codigo_Deficiencia = varCodigo_Deficiencia

            item.Codigo_Transporte = varCodigo_Transporte

            item.Codigo_Nivel_Pai = varCodigo_Nivel_Pai

            item.Codigo_Nivel_Mae = varCodigo_Nivel_Mae

            item.Codigo_Socio_Pai = varCodigo_Socio_Pai

            item.Codigo_Socio_Mae = varCodigo_Socio_Mae

            item.Id_Utilizador = varId_Utilizador

            item.Id_Posto = varId_Posto

            item.Data_Alt = varData_Alt

            item.Hora_Alt = varHora_Alt

            item.Id_GrupoCultural = varId_GrupoCultural

            item.Id_NaturalidadePais = varId_NaturalidadePais

            item.Observ = varObserv

            item.Telemovel = varTelemovel

            item.Id_Arquivo = varId_Arquivo

            item.Codigo_Prof_Pai = varCodigo_Prof_Pai

            item.Codigo_Prof_Mae = varCodigo_Prof_Mae

            item.Passaporte = varPassaporte

            item.Cedula = varCedula

            item.NElementosAgregado = varNElementosAgregado

            item.NFiscal = varNFiscal

            item.NFiscalPAI = varNFiscalPAI

            item.NFiscalMAE = varNFiscalMAE

            item.Id_Nacionalidade_Pai = varId_Nacionalidade_Pai

            item.Id_Nacionalidade_Mae = varId_Nacionalidade_Mae

            item.Id_Freguesia_Residencia = varId_Freguesia_Residencia

            item.Id_SituacaoEmp_Pai = varId_SituacaoEmp_Pai

            item.Id_SituacaoEmp_Mae = varId_SituacaoEmp_Mae

            item.Id_Naturalidade_Mae = varId_Naturalidade_Mae

            item.Id_Naturalidade_Pai = varId_Naturalidade_Pai

            item.Falecido_Pai = varFalecido_Pai

            item.Falecido_Mae = varFalecido_Mae

            item.SubsidioEntidade = varSubsidioEntidade

            item.SubsidioNumero = varSubsidioNumero

            item.Nib = varNib

            item.Email_Pai = varEmail_Pai

            item.Email_Mae = varEmail_Mae

            item.Telemovel_Pai = varTelemovel_Pai

            item.Telemovel_Mae = varTelemovel_Mae

            item.Id_TipoDocIdent = varId_TipoDocIdent

            item.NArquivoMorto = varNArquivoMorto

            item.OutroDocIdent = varOutroDocIdent

            item.NumeroProcesso = varNumeroProcesso

            item.Fk_Escola = varFk_Escola

            item.BoletimVacinasActualizado = varBoletimVacinasActualizado

            item.DataProximaVacina = varDataProximaVacina

            item.ValidadeDocIdent = varValidadeDocIdent

            item.EntidadeEmpregadoraPai = varEntidadeEmpregadoraPai

            item.EntidadeEmpregadoraMae = varEntidadeEmpregadoraMae

            item.Iban = varIban

            item.Swift_Bic = varSwift_Bic

            item.Id_Freguesia_Residencia_Antiga = varId_Freguesia_Residencia_Antiga

            item.Fk_Provincia = varFk_Provincia

            item.Fk_Municipio = varFk_Municipio

            item.Fk_Comuna = varFk_Comuna

            item.Fk_ProvinciaResidencia = varFk_ProvinciaResidencia

            item.Fk_MunicipioResidencia = varFk_MunicipioResidencia

            item.Fk_ComunaResidencia = varFk_ComunaResidencia

            item.NomeAbreviado = varNomeAbreviado

            item.NumIDAngola = varNumIDAngola

            item.Residencia2 = varResidencia2

            item.NumIDAngolaPai = varNumIDAngolaPai

            item.NumIDAngolaMae = varNumIDAngolaMae

            ' The audit fields CreatedOn, CreatedBy, ModifiedOn, ModifiedBy, DeletedOn and
            ' DeletedBy are taken from the caller like any other field. A Date passed as Nothing
            ' is stored as 1 January of year 1.
            item.CreatedOn = varCreatedOn

            item.CreatedBy = varCreatedBy

            item.ModifiedOn = varModifiedOn

            item.ModifiedBy = varModifiedBy

            item.DeletedOn = varDeletedOn

            item.DeletedBy = varDeletedBy

            item.ApelidoDoAluno = varApelidoDoAluno

            item.MoradaPai = varMoradaPai

            item.MoradaMae = varMoradaMae

            item.CP4Pai = varCP4Pai

            item.CP4Mae = varCP4Mae

            item.CP3Pai = varCP3Pai

            item.CP3Mae = varCP3Mae

            item.CPLocalidadePai = varCPLocalidadePai

            item.CPLocalidadeMae = varCPLocalidadeMae

            item.NumSigo = varNumSigo

            item.Fk_ProvinciaPai = varFk_ProvinciaPai

            item.Fk_ProvinciaMae = varFk_ProvinciaMae

            item.Fk_MunicipioPai = varFk_MunicipioPai

            item.Fk_MunicipioMae = varFk_MunicipioMae

            ' Goes through the custom Fk_ComunaPai setter, so an argument of 0 is stored as 0, not
            ' as null.
            item.Fk_ComunaPai = varFk_ComunaPai

            item.Fk_ComunaMae = varFk_ComunaMae

            ' Goes through the custom date setter, so a caller cannot make this column null
            ' through Insert.
            item.DataNascimento_Pai = varDataNascimento_Pai

            item.DataNascimento_Mae = varDataNascimento_Mae

            item.DocIdent_Pai = varDocIdent_Pai

            item.DocIdent_Mae = varDocIdent_Mae

            item.SexoPai = varSexoPai

            item.SexoMae = varSexoMae

            ' Any argument here, including 0, leaves IdTipoDocPaiHasValue True after the insert.
            item.IdTipoDocPai = varIdTipoDocPai

            item.IdTipoDocMae = varIdTipoDocMae

            ' Chooses the user name: inside a web request it comes from the request's user;
            ' elsewhere, for example in a service or a test, it comes from the current thread's
            ' principal.
            If System.Web.HttpContext.Current IsNot Nothing Then
                ' Save receives the identity name of the request's user as the user name for this
                ' change.
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
                ' Outside a web request, the name comes from Thread.CurrentPrincipal instead.
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If

        End Sub

        ''' <summary>
        ''' Rebuilds the whole record from its arguments and writes it over the row whose key is
        ''' varPk_IdentAluno. The parameter list is Insert's list with the key in front.
        ''' </summary>
        Public Shared Sub Update(ByVal varPk_IdentAluno As Integer, ByVal varNome As String, ByVal varPai As String, ByVal varMae As String, ByVal varSexo As String, ByVal varNascimento As Date, ByVal varBi As Integer, ByVal varData_Bi As Date, ByVal varResidencia As String, ByVal varTELEFONE1 As String, ByVal varTELEFONE2 As String, ByVal varTELEFONE3 As String, ByVal varFax As String, ByVal varEmail As String, ByVal varDeslocado As Boolean, ByVal varTempo_Percurso As Integer, ByVal varN_Benef As String, ByVal varFotografia As Boolean, ByVal varId_Servico_Social As Integer, ByVal varId_Naturalidade As Integer, ByVal varId_Nacionalidade As Integer, ByVal varId_Codigo_Postal As Integer, ByVal varCodigo_Deficiencia As Integer, ByVal varCodigo_Transporte As Integer, ByVal varCodigo_Nivel_Pai As Integer, ByVal varCodigo_Nivel_Mae As Integer, ByVal varCodigo_Socio_Pai As Integer, ByVal varCodigo_Socio_Mae As Integer, ByVal varId_Utilizador As Integer, ByVal varId_Posto As Integer, ByVal varData_Alt As Date, ByVal varHora_Alt As Date, ByVal varId_GrupoCultural As Integer, ByVal varId_NaturalidadePais As Integer, ByVal varObserv As String, ByVal varTelemovel As String, ByVal varId_Arquivo As Integer, ByVal varCodigo_Prof_Pai As Integer, ByVal varCodigo_Prof_Mae As Integer, ByVal varPassaporte As String, ByVal varCedula As String, ByVal varNElementosAgregado As Integer, ByVal varNFiscal As Integer, ByVal varNFiscalPAI As Integer, ByVal varNFiscalMAE As Integer, ByVal varId_Nacionalidade_Pai As Integer, ByVal varId_Nacionalidade_Mae As Integer, ByVal varId_Freguesia_Residencia As Integer, ByVal varId_SituacaoEmp_Pai As Integer, ByVal varId_SituacaoEmp_Mae As Integer, ByVal varId_Naturalidade_Mae As Integer, ByVal varId_Naturalidade_Pai As Integer, ByVal varFalecido_Pai As Boolean, ByVal varFalecido_Mae As Boolean, ByVal varSubsidioEntidade As Integer, ByVal varSubsidioNumero As String, ByVal varNib As String, ByVal varEmail_Pai As String, ByVal varEmail_Mae As String, ByVal varTelemovel_Pai As String, ByVal varTelemovel_Mae As String, ByVal varId_TipoDocIdent As Integer, ByVal varNArquivoMorto As String, ByVal varOutroDocIdent As String, ByVal varNumeroProcesso As Integer, ByVal varFk_Escola As Integer, ByVal varBoletimVacinasActualizado As Boolean, ByVal varDataProximaVacina As Date, ByVal varValidadeDocIdent As Date, ByVal varEntidadeEmpregadoraPai As String, ByVal varEntidadeEmpregadoraMae As String, ByVal varIban As String, ByVal varSwift_Bic As String, ByVal varId_Freguesia_Residencia_Antiga As Integer, ByVal varFk_Provincia As Integer, ByVal varFk_Municipio As Integer, ByVal varFk_Comuna As Integer, ByVal varFk_ProvinciaResidencia As Integer, ByVal varFk_MunicipioResidencia As Integer, ByVal varFk_ComunaResidencia As Integer, ByVal varNomeAbreviado As String, ByVal varNumIDAngola As String, ByVal varResidencia2 As String, ByVal varNumIDAngolaPai As String, ByVal varNumIDAngolaMae As String, ByVal varCreatedOn As Date, ByVal varCreatedBy As String, ByVal varModifiedOn As Date, ByVal varModifiedBy As String, ByVal varDeletedOn As Date, ByVal varDeletedBy As String, ByVal varApelidoDoAluno As String, ByVal varMoradaPai As String, ByVal varMoradaMae As String, ByVal varCP4Pai As String, ByVal varCP4Mae As String, ByVal varCP3Pai As String, ByVal varCP3Mae As String, ByVal varCPLocalidadePai As String, ByVal varCPLocalidadeMae As String, ByVal varNumSigo As String, ByVal varFk_ProvinciaPai As Integer, ByVal varFk_ProvinciaMae As Integer, ByVal varFk_MunicipioPai As Integer, ByVal varFk_MunicipioMae As Integer, ByVal varFk_ComunaPai As Integer, ByVal varFk_ComunaMae As Integer, ByVal varDataNascimento_Pai As Date, ByVal varDataNascimento_Mae As Date, ByVal varDocIdent_Pai As String, ByVal varDocIdent_Mae As String, ByVal varSexoPai As String, ByVal varSexoMae As String, ByVal varIdTipoDocPai As Integer, ByVal varIdTipoDocMae As Integer)
            ' A fresh object is filled rather than the stored row being loaded. Every column
            ' assigned below takes the argument's value, including CreatedOn and CreatedBy.
            Dim item As New IdentAluno()

            ' The key assigned here identifies which existing row the save targets.
            item.Pk_IdentAluno = varPk_IdentAluno

            item.Nome = varNome

            item.Pai = varPai

            item.Mae = varMae

            item.Sexo = varSexo

            item.Nascimento = varNascimento

            item.Bi = varBi

            item.Data_Bi = varData_Bi

            item.Residencia = varResidencia

            item.TELEFONE1 = varTELEFONE1

            item.TELEFONE2 = varTELEFONE2

            item.TELEFONE3 = varTELEFONE3

            item.Fax = varFax

            item.Email = varEmail

            item.Deslocado = varDeslocado

            item.Tempo_Percurso = varTempo_Percurso

            item.N_Benef = varN_Benef

            item.Fotografia = varFotografia

            item.Id_Servico_Social = varId_Servico_Social

            item.Id_Naturalidade = varId_Naturalidade

            item.Id_Nacionalidade = varId_Nacionalidade

            item.Id_Codigo_Postal = varId_Codigo_Postal

            item.Codigo_Deficiencia = varCodigo_Deficiencia

            item.Codigo_Transporte = varCodigo_Transporte

            item.Codigo_Nivel_Pai = varCodigo_Nivel_Pai

            item.Codigo_Nivel_Mae = varCodigo_Nivel_Mae

            item.Codigo_Socio_Pai = varCodigo_Socio_Pai

            item.Codigo_Socio_Mae = varCodigo_Socio_Mae

            item.Id_Utilizador = varId_Utilizador

            item.Id_Posto = varId_Posto

            item.Data_Alt = varData_Alt

            item.Hora_Alt = varHora_Alt

            item.Id_GrupoCultural = varId_GrupoCultural

            item.Id_NaturalidadePais = varId_NaturalidadePais

            item.Observ = varObserv

            item.Telemovel = varTelemovel

            item.Id_Arquivo = varId_Arquivo

            item.Codigo_Prof_Pai = varCodigo_Prof_Pai

            item.Codigo_Prof_Mae = varCodigo_Prof_Mae

            item.Passaporte = varPassaporte

            item.Cedula = varCedula

            item.NElementosAgregado = varNElementosAgregado

            item.NFiscal = varNFiscal

            item.NFiscalPAI = varNFiscalPAI

            item.NFiscalMAE = varNFiscalMAE

            item.Id_Nacionalidade_Pai = varId_Nacionalidade_Pai

            item.Id_Nacionalidade_Mae = varId_Nacionalidade_Mae

            item.Id_Freguesia_Residencia = varId_Freguesia_Residencia

            item.Id_SituacaoEmp_Pai = varId_SituacaoEmp_Pai

            item.Id_SituacaoEmp_Mae = varId_SituacaoEmp_Mae

            item.Id_Naturalidade_Mae = varId_Naturalidade_Mae

            item.Id_Naturalidade_Pai = varId_Naturalidade_Pai

            item.Falecido_Pai = varFalecido_Pai

            item.Falecido_Mae = varFalecido_Mae

            item.SubsidioEntidade = varSubsidioEntidade

            item.SubsidioNumero = varSubsidioNumero

            item.Nib = varNib

            item.Email_Pai = varEmail_Pai

            item.Email_Mae = varEmail_Mae

            item.Telemovel_Pai = varTelemovel_Pai

            item.Telemovel_Mae = varTelemovel_Mae

            item.Id_TipoDocIdent = varId_TipoDocIdent

            item.NArquivoMorto = varNArquivoMorto

            item.OutroDocIdent = varOutroDocIdent

            item.NumeroProcesso = varNumeroProcesso

            item.Fk_Escola = varFk_Escola

            item.BoletimVacinasActualizado = varBoletimVacinasActualizado

            item.DataProximaVacina = varDataProximaVacina

            item.ValidadeDocIdent = varValidadeDocIdent

            item.EntidadeEmpregadoraPai = varEntidadeEmpregadoraPai

            item.EntidadeEmpregadoraMae = varEntidadeEmpregadoraMae

            item.Iban = varIban

            item.Swift_Bic = varSwift_Bic

            item.Id_Freguesia_Residencia_Antiga = varId_Freguesia_Residencia_Antiga

            item.Fk_Provincia = varFk_Provincia

            item.Fk_Municipio = varFk_Municipio

            item.Fk_Comuna = varFk_Comuna

            item.Fk_ProvinciaResidencia = varFk_ProvinciaResidencia

            item.Fk_MunicipioResidencia = varFk_MunicipioResidencia

            item.Fk_ComunaResidencia = varFk_ComunaResidencia

            item.NomeAbreviado = varNomeAbreviado

            item.NumIDAngola = varNumIDAngola

            item.Residencia2 = varResidencia2

            item.NumIDAngolaPai = varNumIDAngolaPai

            item.NumIDAngolaMae = varNumIDAngolaMae

            ' Creation audit fields are overwritten too, so callers must pass back the stored
            ' values to keep them.
            item.CreatedOn = varCreatedOn

            item.CreatedBy = varCreatedBy

            item.ModifiedOn = varModifiedOn

            item.ModifiedBy = varModifiedBy

            item.DeletedOn = varDeletedOn

            item.DeletedBy = varDeletedBy

            item.ApelidoDoAluno = varApelidoDoAluno

            item.MoradaPai = varMoradaPai

            item.MoradaMae = varMoradaMae

            item.CP4Pai = varCP4Pai

            item.CP4Mae = varCP4Mae

            item.CP3Pai = varCP3Pai

            item.CP3Mae = varCP3Mae

            item.CPLocalidadePai = varCPLocalidadePai

            item.CPLocalidadeMae = varCPLocalidadeMae

            item.NumSigo = varNumSigo

            item.Fk_ProvinciaPai = varFk_ProvinciaPai

            item.Fk_ProvinciaMae = varFk_ProvinciaMae

            item.Fk_MunicipioPai = varFk_MunicipioPai

            item.Fk_MunicipioMae = varFk_MunicipioMae

            ' As in Insert, 0 is stored as 0 here; clearing this column to null needs
            ' Fk_ComunaPaiHasValue on a loaded record instead.
            item.Fk_ComunaPai = varFk_ComunaPai

            item.Fk_ComunaMae = varFk_ComunaMae

            item.DataNascimento_Pai = varDataNascimento_Pai

            item.DataNascimento_Mae = varDataNascimento_Mae

            item.DocIdent_Pai = varDocIdent_Pai

            item.DocIdent_Mae = varDocIdent_Mae

            item.SexoPai = varSexoPai

            item.SexoMae = varSexoMae

            item.IdTipoDocPai = varIdTipoDocPai

            item.IdTipoDocMae = varIdTipoDocMae

            ' Must come before Save. Without it the fresh object still counts as new, and Save
            ' would insert a second row instead of updating row Pk_IdentAluno.
            item.IsNew = False

            ' Same choice of user name as in Insert: the web request's user when there is one,
            ' otherwise the thread principal.
            If System.Web.HttpContext.Current IsNot Nothing Then
                item.Save(System.Web.HttpContext.Current.User.Identity.Name)
            Else
                item.Save(System.Threading.Thread.CurrentPrincipal.Identity.Name)
            End If
        End Sub

#End Region

#Region "Schema and Query Accessor  "

        ''' <summary>
        ''' Each accessor picks a column by its position in Schema.Columns, not by name. The indexes
        ''' must follow the schema's column order: inserting or reordering a column shifts what
        ''' every later accessor returns.
        ''' </summary>
        Public Shared ReadOnly Property Pk_IdentAlunoColumn() As TableSchema.TableColumn
            Get
                ' Position 0 is read as the key column.
                Return Schema.Columns(0)
            End Get
        End Property

        Public Shared ReadOnly Property NomeColumn() As TableSchema.TableColumn
            Get
                ' For example, NomeColumn reads position 1. If a new column were placed at
                ' position 1, this accessor would return that column under the Nome name.
                Return Schema.Columns(1)
            End Get
        End Property

        Public Shared ReadOnly Property PaiColumn() As TableSchema.TableColumn
            Get
                ' Position 2 is taken as Pai.
                Return Schema.Columns(2)
            End Get
        End Property

        Public Shared ReadOnly Property MaeColumn() As TableSchema.TableColumn
            Get
                ' Position 3 is taken as Mae.
                Return Schema.Columns(3)
            End Get
        End Property

        Public Shared ReadOnly Property SexoColumn() As TableSchema.TableColumn
            Get
                ' Position 4 is taken as Sexo.
                Return Schema.Columns(4)
            End Get
        End Property

        Public Shared ReadOnly Property NascimentoColumn() As TableSchema.TableColumn
            Get
                ' Position 5 is taken as Nascimento.
                Return Schema.Columns(5)
            End Get
        End Property

        Public Shared ReadOnly Property BiColumn() As TableSchema.TableColumn
            Get
                ' Position 6 is taken as Bi.
                Return Schema.Columns(6)
            End Get
        End Property

        Public Shared ReadOnly Property Data_BiColumn() As TableSchema.TableColumn
            Get
                ' Position 7 is taken as Data_Bi.
                Return Schema.Columns(7)
            End Get
        End Property

        Public Shared ReadOnly Property ResidenciaColumn() As TableSchema.TableColumn
            Get
                ' Position 8 is taken as Residencia.
                Return Schema.Columns(8)
            End Get
        End Property

        Public Shared ReadOnly Property TELEFONE1Column() As TableSchema.TableColumn
            Get
                ' Position 9 is taken as TELEFONE1.
                Return Schema.Columns(9)
            End Get
        End Property

        Public Shared ReadOnly Property TELEFONE2Column() As TableSchema.TableColumn
            Get
                ' Position 10 is taken as TELEFONE2. Any further accessor must continue from index
                ' 11 in the same order.
                Return Schema.Columns(10)
            End Get
        End Property

#End Region
    End Class
End Namespace
