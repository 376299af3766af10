' Supplies the database column names and schema metadata for the IdentAluno table that this
' ActiveRecord class wraps. The Columns structure holds each column's database spelling as a
' Shared string. Each xxxColumn property returns the TableSchema.TableColumn found at a fixed
' position of Schema.Columns. The two lists agree because the order of names in Columns matches
' the indices the properties read. For example, TELEFONE3 is the twelfth name and TELEFONE3Column
' reads index 11, and IdTipoDocMae is the 115th name and its property reads index 114.
Imports System
Imports SubSonic
Imports SubSonic.Utilities

Namespace DALIDENT

    ''' <summary>
    ''' This is an ActiveRecord class which wraps the IdentAluno table.
    ''' </summary>
    Partial Public Class IdentAluno
        Inherits ActiveRecord(Of IdentAluno)

#Region "Columns Struct"
        ''' <summary>
        ''' Each Shared string is the exact database spelling of one IdentAluno column, which can
        ''' differ in case from the field holding it (Pk_IdentAluno holds "PK_IdentAluno"). The
        ''' fields are Shared but not ReadOnly, so an assignment anywhere changes the name every
        ''' caller sees for the rest of the process.
        ''' </summary>
        Public Structure Columns
            ''' <summary>
            ''' This is the only instance field here. Visual Basic rejects a Structure that declares
            ''' no non-shared field or event, and every other member of Columns is Shared.
            ''' </summary>
            Dim x As Integer
            ''' <summary>
            ''' Counting this entry as 0, each name's position equals the Schema.Columns index its
            ''' property reads, so a new name must go at the position of its column.
            ''' </summary>
            Public Shared Pk_IdentAluno As String = "PK_IdentAluno"
            Public Shared Nome As String = "NOME"
            Public Shared Pai As String = "PAI"
            Public Shared Mae As String = "MAE"
            Public Shared Sexo As String = "SEXO"
            Public Shared Nascimento As String = "NASCIMENTO"
            Public Shared Bi As String = "BI"
            Public Shared Data_Bi As String = "DATA_BI"
            Public Shared Residencia As String = "RESIDENCIA"
            Public Shared TELEFONE1 As String = "TELEFONE1"
            Public Shared TELEFONE2 As String = "TELEFONE2"
            Public Shared TELEFONE3 As String = "TELEFONE3"
            Public Shared Fax As String = "FAX"
            Public Shared Email As String = "EMAIL"
            ''' <summary>
            ''' From this entry on, most values are mixed case ("Deslocado", "Tempo_Percurso")
            ''' rather than upper case, and each string must match the column as the schema names
            ''' it.
            ''' </summary>
            Public Shared Deslocado As String = "Deslocado"
            Public Shared Tempo_Percurso As String = "Tempo_Percurso"
            Public Shared N_Benef As String = "N_BENEF"
            Public Shared Fotografia As String = "FOTOGRAFIA"
            Public Shared Id_Servico_Social As String = "ID_Servico_Social"
            Public Shared Id_Naturalidade As String = "ID_Naturalidade"
            Public Shared Id_Nacionalidade As String = "ID_Nacionalidade"
            Public Shared Id_Codigo_Postal As String = "ID_Codigo_Postal"
            ''' <summary>
            ''' The value "Codigo_deficiencia" has a lower-case d that the field identifier lacks,
            ''' so take literal names from the value, not the identifier.
            ''' </summary>
            Public Shared Codigo_Deficiencia As String = "Codigo_deficiencia"
            Public Shared Codigo_Transporte As String = "Codigo_transporte"
            Public Shared Codigo_Nivel_Pai As String = "Codigo_Nivel_Pai"
            Public Shared Codigo_Nivel_Mae As String = "Codigo_Nivel_Mae"
            Public Shared Codigo_Socio_Pai As String = "Codigo_Socio_Pai"
            Public Shared Codigo_Socio_Mae As String = "Codigo_Socio_Mae"
            Public Shared Id_Utilizador As String = "ID_Utilizador"
            Public Shared Id_Posto As String = "ID_Posto"
            Public Shared Data_Alt As String = "Data_Alt"
            Public Shared Hora_Alt As String = "Hora_Alt"
            Public Shared Id_GrupoCultural As String = "ID_GrupoCultural"
            Public Shared Id_NaturalidadePais As String = "ID_NaturalidadePais"
            Public Shared Observ As String = "Observ"
            Public Shared Telemovel As String = "Telemovel"
            Public Shared Id_Arquivo As String = "ID_Arquivo"
            Public Shared Codigo_Prof_Pai As String = "Codigo_Prof_Pai"
            Public Shared Codigo_Prof_Mae As String = "Codigo_Prof_Mae"
            Public Shared Passaporte As String = "Passaporte"
            Public Shared Cedula As String = "Cedula"
            Public Shared NElementosAgregado As String = "NElementosAgregado"
            Public Shared NFiscal As String = "NFiscal"
            Public Shared NFiscalPAI As String = "NFiscalPAI"
            Public Shared NFiscalMAE As String = "NFiscalMAE"
            Public Shared Id_Nacionalidade_Pai As String = "ID_Nacionalidade_Pai"
            Public Shared Id_Nacionalidade_Mae As String = "ID_Nacionalidade_Mae"
            Public Shared Id_Freguesia_Residencia As String = "ID_Freguesia_Residencia"
            Public Shared Id_SituacaoEmp_Pai As String = "ID_SituacaoEmp_Pai"
            Public Shared Id_SituacaoEmp_Mae As String = "ID_SituacaoEmp_Mae"
            ''' <summary>
            ''' The Naturalidade pair puts Mae before Pai (positions 50 and 51), the reverse of the
            ''' neighbouring pairs, and the properties follow the same order.
            ''' </summary>
            Public Shared Id_Naturalidade_Mae As String = "ID_Naturalidade_Mae"
            Public Shared Id_Naturalidade_Pai As String = "ID_Naturalidade_Pai"
            Public Shared Falecido_Pai As String = "Falecido_Pai"
            Public Shared Falecido_Mae As String = "Falecido_Mae"
            Public Shared SubsidioEntidade As String = "SubsidioEntidade"
            Public Shared SubsidioNumero As String = "SubsidioNumero"
            Public Shared Nib As String = "NIB"
            Public Shared Email_Pai As String = "EMAIL_Pai"
            Public Shared Email_Mae As String = "EMAIL_Mae"
            Public Shared Telemovel_Pai As String = "Telemovel_Pai"
            Public Shared Telemovel_Mae As String = "Telemovel_Mae"
            Public Shared Id_TipoDocIdent As String = "ID_TipoDocIdent"
            Public Shared NArquivoMorto As String = "NArquivoMorto"
            Public Shared OutroDocIdent As String = "OutroDocIdent"
            Public Shared NumeroProcesso As String = "NumeroProcesso"
            Public Shared Fk_Escola As String = "FK_Escola"
            Public Shared BoletimVacinasActualizado As String = "BoletimVacinasActualizado"
            Public Shared DataProximaVacina As String = "DataProximaVacina"
            Public Shared ValidadeDocIdent As String = "ValidadeDocIdent"
            Public Shared EntidadeEmpregadoraPai As String = "EntidadeEmpregadoraPai"
            Public Shared EntidadeEmpregadoraMae As String = "EntidadeEmpregadoraMae"
            Public Shared Iban As String = "IBAN"
            Public Shared Swift_Bic As String = "SWIFT_BIC"
            Public Shared Id_Freguesia_Residencia_Antiga As String = "ID_Freguesia_Residencia_Antiga"
            Public Shared Fk_Provincia As String = "FK_Provincia"
            Public Shared Fk_Municipio As String = "FK_Municipio"
            Public Shared Fk_Comuna As String = "FK_Comuna"
            Public Shared Fk_ProvinciaResidencia As String = "FK_ProvinciaResidencia"
            Public Shared Fk_MunicipioResidencia As String = "FK_MunicipioResidencia"
            Public Shared Fk_ComunaResidencia As String = "FK_ComunaResidencia"
            Public Shared NomeAbreviado As String = "NomeAbreviado"
            Public Shared NumIDAngola As String = "NumIDAngola"
            Public Shared Residencia2 As String = "Residencia2"
            Public Shared NumIDAngolaPai As String = "NumIDAngolaPai"
            ''' <summary>
            ''' This is position 84, the last entry before the audit block, which starts with
            ''' CreatedOn at 85.
            ''' </summary>
            Public Shared NumIDAngolaMae As String = "NumIDAngolaMae"
            ' Generic Audit Columns
            Public Shared CreatedOn As String = "CreatedOn"
            Public Shared CreatedBy As String = "CreatedBy"
            Public Shared ModifiedOn As String = "ModifiedOn"
            Public Shared ModifiedBy As String = "ModifiedBy"
            Public Shared DeletedOn As String = "DeletedOn"
            ''' <summary>
            ''' DeletedBy (90) closes the audit group, and the entries after it keep counting from
            ''' 91, so the audit names sit in the middle of the positional order rather than at its
            ''' end.
            ''' </summary>
            Public Shared DeletedBy As String = "DeletedBy"
            Public Shared ApelidoDoAluno As String = "ApelidoDoAluno"
            Public Shared MoradaPai As String = "MoradaPai"
            Public Shared MoradaMae As String = "MoradaMae"
            Public Shared CP4Pai As String = "CP4Pai"
            Public Shared CP4Mae As String = "CP4Mae"
            Public Shared CP3Pai As String = "CP3Pai"
            Public Shared CP3Mae As String = "CP3Mae"
            Public Shared CPLocalidadePai As String = "CPLocalidadePai"
            Public Shared CPLocalidadeMae As String = "CPLocalidadeMae"
            Public Shared NumSigo As String = "NumSigo"
            Public Shared Fk_ProvinciaPai As String = "FK_ProvinciaPai"
            Public Shared Fk_ProvinciaMae As String = "FK_ProvinciaMae"
            Public Shared Fk_MunicipioPai As String = "FK_MunicipioPai"
            Public Shared Fk_MunicipioMae As String = "FK_MunicipioMae"
            Public Shared Fk_ComunaPai As String = "FK_ComunaPai"
            Public Shared Fk_ComunaMae As String = "FK_ComunaMae"
            Public Shared DataNascimento_Pai As String = "DataNascimento_Pai"
            Public Shared DataNascimento_Mae As String = "DataNascimento_Mae"
            Public Shared DocIdent_Pai As String = "DocIdent_Pai"
            Public Shared DocIdent_Mae As String = "DocIdent_Mae"
            Public Shared SexoPai As String = "SexoPai"
            Public Shared SexoMae As String = "SexoMae"
            Public Shared IdTipoDocPai As String = "IdTipoDocPai"
            ''' <summary>
            ''' This is the final entry, at position 114, so Columns holds 115 names (0 through
            ''' 114), matching the highest index any property below reads.
            ''' </summary>
            Public Shared IdTipoDocMae As String = "IdTipoDocMae"
        End Structure

#End Region

        ''' <summary>
        ''' The column is read by position, not by name. Index 11 is right only while the schema
        ''' keeps TELEFONE3 twelfth, and inserting a column earlier in the table shifts every index
        ''' after it by one.
        ''' </summary>
        Public Shared ReadOnly Property TELEFONE3Column() As TableSchema.TableColumn
            Get
                Return Schema.Columns(11)
            End Get
        End Property

        ''' <summary>
        ''' Index 12 follows TELEFONE3 at 11, and each property from here on adds one to the index
        ''' of the property before it.
        ''' </summary>
        Public Shared ReadOnly Property FaxColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(12)
            End Get
        End Property

        ''' <summary>
        ''' Email at index 13 is the fourteenth name in Columns, counting Pk_IdentAluno as the
        ''' first.
        ''' </summary>
        Public Shared ReadOnly Property EmailColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(13)
            End Get
        End Property

        ''' <summary>
        ''' Index 14 pairs with the mixed-case value "Deslocado", but because the lookup is
        ''' positional, the string's case plays no part here.
        ''' </summary>
        Public Shared ReadOnly Property DeslocadoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(14)
            End Get
        End Property

        ''' <summary>
        ''' This property and Columns.Tempo_Percurso describe the same column (index 15) only
        ''' because both lists keep the same order.
        ''' </summary>
        Public Shared ReadOnly Property Tempo_PercursoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(15)
            End Get
        End Property

        ''' <summary>
        ''' Index 16 matches Columns.N_Benef ("N_BENEF"), the seventeenth name.
        ''' </summary>
        Public Shared ReadOnly Property N_BenefColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(16)
            End Get
        End Property

        ''' <summary>
        ''' Being Shared, this resolves through the class-level Schema at index 17, so no IdentAluno
        ''' instance is needed.
        ''' </summary>
        Public Shared ReadOnly Property FotografiaColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(17)
            End Get
        End Property

        ''' <summary>
        ''' Index 18 is the first of four consecutive ID_ columns that run to 21.
        ''' </summary>
        Public Shared ReadOnly Property Id_Servico_SocialColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(18)
            End Get
        End Property

        ''' <summary>
        ''' Index 19, while the Pai and Mae Naturalidade columns come much later, at 51 and 50.
        ''' </summary>
        Public Shared ReadOnly Property Id_NaturalidadeColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(19)
            End Get
        End Property

        ''' <summary>
        ''' Index 20, while the Pai and Mae Nacionalidade columns sit at 45 and 46.
        ''' </summary>
        Public Shared ReadOnly Property Id_NacionalidadeColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(20)
            End Get
        End Property

        ''' <summary>
        ''' Index 21 is the last of the ID_ run that started at 18.
        ''' </summary>
        Public Shared ReadOnly Property Id_Codigo_PostalColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(21)
            End Get
        End Property

        ''' <summary>
        ''' Index 22, whose Columns value is "Codigo_deficiencia"; since the lookup is positional,
        ''' that spelling is not used here.
        ''' </summary>
        Public Shared ReadOnly Property Codigo_DeficienciaColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(22)
            End Get
        End Property

        ''' <summary>
        ''' Index 23 sits between Codigo_Deficiencia (22) and the Codigo_Nivel pair (24 and 25).
        ''' </summary>
        Public Shared ReadOnly Property Codigo_TransporteColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(23)
            End Get
        End Property

        ''' <summary>
        ''' The Pai/Mae pairs from here take consecutive indices with Pai first: 24 here and 25 for
        ''' the Mae variant.
        ''' </summary>
        Public Shared ReadOnly Property Codigo_Nivel_PaiColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(24)
            End Get
        End Property

        Public Shared ReadOnly Property Codigo_Nivel_MaeColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(25)
            End Get
        End Property

        ''' <summary>
        ''' Index 26 starts the Codigo_Socio pair, with the same Pai-then-Mae layout as the Nivel
        ''' pair before it.
        ''' </summary>
        Public Shared ReadOnly Property Codigo_Socio_PaiColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(26)
            End Get
        End Property

        Public Shared ReadOnly Property Codigo_Socio_MaeColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(27)
            End Get
        End Property

        ''' <summary>
        ''' Index 28, directly after the Codigo_Socio pair ends at 27.
        ''' </summary>
        Public Shared ReadOnly Property Id_UtilizadorColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(28)
            End Get
        End Property

        Public Shared ReadOnly Property Id_PostoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(29)
            End Get
        End Property

        ''' <summary>
        ''' Data_Alt (30) and Hora_Alt (31) are two separate columns, each fetched on its own index.
        ''' </summary>
        Public Shared ReadOnly Property Data_AltColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(30)
            End Get
        End Property

        Public Shared ReadOnly Property Hora_AltColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(31)
            End Get
        End Property

        Public Shared ReadOnly Property Id_GrupoCulturalColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(32)
            End Get
        End Property

        ''' <summary>
        ''' Index 33 is distinct from Id_NaturalidadeColumn at 19 and from the Pai/Mae variants at
        ''' 50 and 51.
        ''' </summary>
        Public Shared ReadOnly Property Id_NaturalidadePaisColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(33)
            End Get
        End Property

        Public Shared ReadOnly Property ObservColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(34)
            End Get
        End Property

        ''' <summary>
        ''' Index 35, while the Pai and Mae Telemovel columns are at 59 and 60.
        ''' </summary>
        Public Shared ReadOnly Property TelemovelColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(35)
            End Get
        End Property

        Public Shared ReadOnly Property Id_ArquivoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(36)
            End Get
        End Property

        ''' <summary>
        ''' Pai comes first again: 37 here and 38 for Codigo_Prof_Mae.
        ''' </summary>
        Public Shared ReadOnly Property Codigo_Prof_PaiColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(37)
            End Get
        End Property

        Public Shared ReadOnly Property Codigo_Prof_MaeColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(38)
            End Get
        End Property

        Public Shared ReadOnly Property PassaporteColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(39)
            End Get
        End Property

        ''' <summary>
        ''' Index 40 sits between Passaporte (39) and NElementosAgregado (41).
        ''' </summary>
        Public Shared ReadOnly Property CedulaColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(40)
            End Get
        End Property

        Public Shared ReadOnly Property NElementosAgregadoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(41)
            End Get
        End Property

        ''' <summary>
        ''' Index 42, with the NFiscalPAI and NFiscalMAE columns following at 43 and 44.
        ''' </summary>
        Public Shared ReadOnly Property NFiscalColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(42)
            End Get
        End Property

        Public Shared ReadOnly Property NFiscalPAIColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(43)
            End Get
        End Property

        Public Shared ReadOnly Property NFiscalMAEColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(44)
            End Get
        End Property

        ''' <summary>
        ''' Index 45, with the Mae variant at 46, keeping the Pai-first order.
        ''' </summary>
        Public Shared ReadOnly Property Id_Nacionalidade_PaiColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(45)
            End Get
        End Property

        Public Shared ReadOnly Property Id_Nacionalidade_MaeColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(46)
            End Get
        End Property

        ''' <summary>
        ''' Index 47, while Id_Freguesia_Residencia_Antiga is a different column at 73.
        ''' </summary>
        Public Shared ReadOnly Property Id_Freguesia_ResidenciaColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(47)
            End Get
        End Property

        ''' <summary>
        ''' The SituacaoEmp pair takes 48 for Pai and 49 for Mae.
        ''' </summary>
        Public Shared ReadOnly Property Id_SituacaoEmp_PaiColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(48)
            End Get
        End Property

        Public Shared ReadOnly Property Id_SituacaoEmp_MaeColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(49)
            End Get
        End Property

        ''' <summary>
        ''' Index 50 is the Mae column and 51 the Pai one, the reverse of the other pairs. Swapping
        ''' the two indices would return the other column with no error.
        ''' </summary>
        Public Shared ReadOnly Property Id_Naturalidade_MaeColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(50)
            End Get
        End Property

        Public Shared ReadOnly Property Id_Naturalidade_PaiColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(51)
            End Get
        End Property

        ''' <summary>
        ''' The Falecido pair takes 52 for Pai and 53 for Mae.
        ''' </summary>
        Public Shared ReadOnly Property Falecido_PaiColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(52)
            End Get
        End Property

        Public Shared ReadOnly Property Falecido_MaeColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(53)
            End Get
        End Property

        ''' <summary>
        ''' Index 54 starts the Subsidio pair, and SubsidioNumero follows at 55.
        ''' </summary>
        Public Shared ReadOnly Property SubsidioEntidadeColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(54)
            End Get
        End Property

        Public Shared ReadOnly Property SubsidioNumeroColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(55)
            End Get
        End Property

        ''' <summary>
        ''' Index 56, while IbanColumn (71) and Swift_BicColumn (72) are separate columns further
        ''' on.
        ''' </summary>
        Public Shared ReadOnly Property NibColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(56)
            End Get
        End Property

        ''' <summary>
        ''' The Email pair for Pai and Mae takes 57 and 58, apart from the student Email at 13.
        ''' </summary>
        Public Shared ReadOnly Property Email_PaiColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(57)
            End Get
        End Property

        Public Shared ReadOnly Property Email_MaeColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(58)
            End Get
        End Property

        ''' <summary>
        ''' The Telemovel pair takes 59 for Pai and 60 for Mae.
        ''' </summary>
        Public Shared ReadOnly Property Telemovel_PaiColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(59)
            End Get
        End Property

        Public Shared ReadOnly Property Telemovel_MaeColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(60)
            End Get
        End Property

        ''' <summary>
        ''' Index 61, while OutroDocIdent (63), ValidadeDocIdent (68) and the IdTipoDocPai/Mae
        ''' columns (113 and 114) are separate positions.
        ''' </summary>
        Public Shared ReadOnly Property Id_TipoDocIdentColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(61)
            End Get
        End Property

        Public Shared ReadOnly Property NArquivoMortoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(62)
            End Get
        End Property

        Public Shared ReadOnly Property OutroDocIdentColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(63)
            End Get
        End Property

        ''' <summary>
        ''' Index 64, between OutroDocIdent (63) and Fk_Escola (65).
        ''' </summary>
        Public Shared ReadOnly Property NumeroProcessoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(64)
            End Get
        End Property

        ''' <summary>
        ''' Index 65 holds the first FK_-valued name in Columns.
        ''' </summary>
        Public Shared ReadOnly Property Fk_EscolaColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(65)
            End Get
        End Property

        Public Shared ReadOnly Property BoletimVacinasActualizadoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(66)
            End Get
        End Property

        Public Shared ReadOnly Property DataProximaVacinaColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(67)
            End Get
        End Property

        ''' <summary>
        ''' Index 68, directly after DataProximaVacina at 67.
        ''' </summary>
        Public Shared ReadOnly Property ValidadeDocIdentColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(68)
            End Get
        End Property

        ''' <summary>
        ''' The EntidadeEmpregadora pair takes 69 for Pai and 70 for Mae.
        ''' </summary>
        Public Shared ReadOnly Property EntidadeEmpregadoraPaiColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(69)
            End Get
        End Property

        Public Shared ReadOnly Property EntidadeEmpregadoraMaeColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(70)
            End Get
        End Property

        ''' <summary>
        ''' Index 71, with Swift_Bic following at 72.
        ''' </summary>
        Public Shared ReadOnly Property IbanColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(71)
            End Get
        End Property

        Public Shared ReadOnly Property Swift_BicColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(72)
            End Get
        End Property

        Public Shared ReadOnly Property Id_Freguesia_Residencia_AntigaColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(73)
            End Get
        End Property

        ''' <summary>
        ''' Indices 74 to 76 hold the Provincia, Municipio and Comuna trio, and the same trio for
        ''' Residencia follows at 77 to 79.
        ''' </summary>
        Public Shared ReadOnly Property Fk_ProvinciaColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(74)
            End Get
        End Property

        Public Shared ReadOnly Property Fk_MunicipioColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(75)
            End Get
        End Property

        Public Shared ReadOnly Property Fk_ComunaColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(76)
            End Get
        End Property

        Public Shared ReadOnly Property Fk_ProvinciaResidenciaColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(77)
            End Get
        End Property

        Public Shared ReadOnly Property Fk_MunicipioResidenciaColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(78)
            End Get
        End Property

        Public Shared ReadOnly Property Fk_ComunaResidenciaColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(79)
            End Get
        End Property

        ''' <summary>
        ''' Index 80, the first position after the Residencia trio.
        ''' </summary>
        Public Shared ReadOnly Property NomeAbreviadoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(80)
            End Get
        End Property

        ''' <summary>
        ''' Index 81, while the Pai and Mae versions are not adjacent but come at 83 and 84, after
        ''' Residencia2 at 82.
        ''' </summary>
        Public Shared ReadOnly Property NumIDAngolaColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(81)
            End Get
        End Property

        Public Shared ReadOnly Property Residencia2Column() As TableSchema.TableColumn
            Get
                Return Schema.Columns(82)
            End Get
        End Property

        Public Shared ReadOnly Property NumIDAngolaPaiColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(83)
            End Get
        End Property

        ''' <summary>
        ''' Index 84 is the last property before the audit block that starts at 85.
        ''' </summary>
        Public Shared ReadOnly Property NumIDAngolaMaeColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(84)
            End Get
        End Property

        ' Generic Audit Columns

        Public Shared ReadOnly Property CreatedOnColumn() As TableSchema.TableColumn
            Get
                ' The audit columns take indices 85 to 90 in the middle of the schema, so the
                ' columns after them start at 91.
                Return Schema.Columns(85)
            End Get
        End Property

        Public Shared ReadOnly Property CreatedByColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(86)
            End Get
        End Property

        Public Shared ReadOnly Property ModifiedOnColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(87)
            End Get
        End Property

        Public Shared ReadOnly Property ModifiedByColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(88)
            End Get
        End Property

        Public Shared ReadOnly Property DeletedOnColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(89)
            End Get
        End Property

        ''' <summary>
        ''' Index 90 closes the audit block.
        ''' </summary>
        Public Shared ReadOnly Property DeletedByColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(90)
            End Get
        End Property

        ''' <summary>
        ''' Index 91 is the first column after the audit block, and adding an audit column before it
        ''' would shift this and every later index.
        ''' </summary>
        Public Shared ReadOnly Property ApelidoDoAlunoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(91)
            End Get
        End Property

        Public Shared ReadOnly Property MoradaPaiColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(92)
            End Get
        End Property

        Public Shared ReadOnly Property MoradaMaeColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(93)
            End Get
        End Property

        ''' <summary>
        ''' CP4, CP3 and CPLocalidade each come as a Pai/Mae pair, at 94-95, 96-97 and 98-99.
        ''' </summary>
        Public Shared ReadOnly Property CP4PaiColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(94)
            End Get
        End Property

        Public Shared ReadOnly Property CP4MaeColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(95)
            End Get
        End Property

        Public Shared ReadOnly Property CP3PaiColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(96)
            End Get
        End Property

        Public Shared ReadOnly Property CP3MaeColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(97)
            End Get
        End Property

        Public Shared ReadOnly Property CPLocalidadePaiColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(98)
            End Get
        End Property

        Public Shared ReadOnly Property CPLocalidadeMaeColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(99)
            End Get
        End Property

        ''' <summary>
        ''' Index 100, between the CPLocalidade pair and the parent location columns.
        ''' </summary>
        Public Shared ReadOnly Property NumSigoColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(100)
            End Get
        End Property

        ''' <summary>
        ''' Indices 101 to 106 give Provincia, Municipio and Comuna for Pai and Mae, interleaved Pai
        ''' then Mae rather than grouped by parent.
        ''' </summary>
        Public Shared ReadOnly Property Fk_ProvinciaPaiColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(101)
            End Get
        End Property

        Public Shared ReadOnly Property Fk_ProvinciaMaeColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(102)
            End Get
        End Property

        Public Shared ReadOnly Property Fk_MunicipioPaiColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(103)
            End Get
        End Property

        Public Shared ReadOnly Property Fk_MunicipioMaeColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(104)
            End Get
        End Property

        Public Shared ReadOnly Property Fk_ComunaPaiColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(105)
            End Get
        End Property

        Public Shared ReadOnly Property Fk_ComunaMaeColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(106)
            End Get
        End Property

        ''' <summary>
        ''' The DataNascimento pair takes 107 for Pai and 108 for Mae.
        ''' </summary>
        Public Shared ReadOnly Property DataNascimento_PaiColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(107)
            End Get
        End Property

        Public Shared ReadOnly Property DataNascimento_MaeColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(108)
            End Get
        End Property

        ''' <summary>
        ''' The DocIdent pair takes 109 for Pai and 110 for Mae.
        ''' </summary>
        Public Shared ReadOnly Property DocIdent_PaiColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(109)
            End Get
        End Property

        Public Shared ReadOnly Property DocIdent_MaeColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(110)
            End Get
        End Property

        ''' <summary>
        ''' The SexoPai and SexoMae columns take 111 and 112, apart from the student's Sexo.
        ''' </summary>
        Public Shared ReadOnly Property SexoPaiColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(111)
            End Get
        End Property

        Public Shared ReadOnly Property SexoMaeColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(112)
            End Get
        End Property

        Public Shared ReadOnly Property IdTipoDocPaiColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(113)
            End Get
        End Property

        ''' <summary>
        ''' Index 114 is the highest read in this file and the position of IdTipoDocMae, the last of
        ''' the 115 names in Columns.
        ''' </summary>
        Public Shared ReadOnly Property IdTipoDocMaeColumn() As TableSchema.TableColumn
            Get
                Return Schema.Columns(114)
            End Get
        End Property

    End Class
End Namespace
