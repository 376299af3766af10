' Brings the occupation class table D_ClasseProfissaoMISI and the occupation table D_ProfissaoMISI
' in line with reference lists held in temporary staging tables. Both routines follow one pattern:
' load the target table and the staging table into DataSets, match rows in memory with
' DataTable.Select on their code columns, send one UPDATE or INSERT per match through
' Actualizacoes_Funcoes.ExecuteSQL on the Recorrente connection, and then drop the staging tables.
' ActualizaClassesProfissoes fills its staging table from a fixed list. ActualizaProfissoes reads
' Tmp_RelacaoProfissoes and Tmp_Profissoes straight after calling CriaTabelaRelacaoProfissoes and
' CriaTabelaProfissoes, so those tables must exist once the two calls return.
Namespace Actualizacao
    Partial Public Class Actualizacoes_Scripts_Profissoes
        ''' <summary>
        ''' Renames existing classes whose code appears in the fixed list and adds the listed
        ''' classes that are missing. Classes in D_ClasseProfissaoMISI with codes not in the list
        ''' are left untouched, never deleted.
        ''' </summary>
        Public Shared Sub ActualizaClassesProfissoes()
            Dim sb As New System.Text.StringBuilder()

            Dim strSQL As String = ""

            ' Drops any staging table left over from an earlier run, so the CREATE below does not
            ' fail because the table already exists.
            If Actualizacoes_Funcoes.VerificaExisteTabela("Tmp_ClassesProfissoes") Then
                strSQL = "DROP TABLE Tmp_ClassesProfissoes "
                Actualizacoes_Funcoes.ExecuteSQL(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, strSQL)
            End If

            ' Codes are kept as text so that leading zeros survive. For example, '01' stays '01'
            ' and is later matched against CodClasseProf as a string.
            strSQL = "CREATE TABLE [dbo].Tmp_ClassesProfissoes (CodClasse VARCHAR(50) NULL, Classe VARCHAR(255) NULL) "
            Actualizacoes_Funcoes.ExecuteSQL(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, strSQL)

            ' All the INSERT statements are collected into one batch and sent in a single
            ' ExecuteSQL call. Every statement except the last ends with a semicolon so that the
            ' statements stay separate.
            sb.Append("INSERT INTO Tmp_ClassesProfissoes (CodClasse, Classe) VALUES ('01', 'Oficiais das Forças Armadas'); ")
            sb.Append("INSERT INTO Tmp_ClassesProfissoes (CodClasse, Classe) VALUES ('02', 'Sargentos das Forças Armadas'); ")
            sb.Append("INSERT INTO Tmp_ClassesProfissoes (CodClasse, Classe) VALUES ('03', 'Outro Pessoal das Forças Armadas'); ")
            sb.Append("INSERT INTO Tmp_ClassesProfissoes (CodClasse, Classe) VALUES ('11', 'Representantes do poder legislativo e de órgãos executivos, dirigentes superiores da Administração Pública, de organizações especializadas, directores e gestores de empresas'); ")
            sb.Append("INSERT INTO Tmp_ClassesProfissoes (CodClasse, Classe) VALUES ('12', 'Directores de serviços administrativos e comerciais'); ")
            sb.Append("INSERT INTO Tmp_ClassesProfissoes (CodClasse, Classe) VALUES ('13', 'Directores de produção e de serviços especializados'); ")
            sb.Append("INSERT INTO Tmp_ClassesProfissoes (CodClasse, Classe) VALUES ('14', 'Directores de hotelaria, restauração, comércio e de outros serviços'); ")
            sb.Append("INSERT INTO Tmp_ClassesProfissoes (CodClasse, Classe) VALUES ('21', 'Especialistas das ciências físicas, matemáticas, engenharias e técnicas afins'); ")
            sb.Append("INSERT INTO Tmp_ClassesProfissoes (CodClasse, Classe) VALUES ('22', 'Profissionais de saúde'); ")
            sb.Append("INSERT INTO Tmp_ClassesProfissoes (CodClasse, Classe) VALUES ('23', 'Professores'); ")
            sb.Append("INSERT INTO Tmp_ClassesProfissoes (CodClasse, Classe) VALUES ('24', 'Especialistas em finanças, contabilidade, organização administrativa, relações públicas e comerciais'); ")
            sb.Append("INSERT INTO Tmp_ClassesProfissoes (CodClasse, Classe) VALUES ('25', 'Especialistas em tecnologias de informação e comunicação (TIC)'); ")
            sb.Append("INSERT INTO Tmp_ClassesProfissoes (CodClasse, Classe) VALUES ('26', 'Especialistas em assuntos jurídicos, sociais, artísticos e culturais'); ")
            sb.Append("INSERT INTO Tmp_ClassesProfissoes (CodClasse, Classe) VALUES ('31', 'Técnicos e profissões das ciências e engenharia, de nível intermédio'); ")
            sb.Append("INSERT INTO Tmp_ClassesProfissoes (CodClasse, Classe) VALUES ('32', 'Técnicos e profissionais, de nível intermédio da saúde'); ")
            sb.Append("INSERT INTO Tmp_ClassesProfissoes (CodClasse, Classe) VALUES ('33', 'Técnicos de nível intermédio, das áreas financeira, administrativa e dos negócios'); ")
            sb.Append("INSERT INTO Tmp_ClassesProfissoes (CodClasse, Classe) VALUES ('34', 'Técnicos de nível intermédio dos serviços jurídicos, sociais, desportivos, culturais e similares'); ")
            sb.Append("INSERT INTO Tmp_ClassesProfissoes (CodClasse, Classe) VALUES ('35', 'Técnicos das tecnologias de informação e comunicação'); ")
            sb.Append("INSERT INTO Tmp_ClassesProfissoes (CodClasse, Classe) VALUES ('41', 'Empregados de escritório, secretários em geral e operadores de processamento de dados'); ")
            sb.Append("INSERT INTO Tmp_ClassesProfissoes (CodClasse, Classe) VALUES ('42', 'Pessoal de apoio directo a clientes'); ")
            sb.Append("INSERT INTO Tmp_ClassesProfissoes (CodClasse, Classe) VALUES ('43', 'Operadores de dados, de contabilidade, estatística, de serviços financeiros e relacionados com o registo'); ")
            sb.Append("INSERT INTO Tmp_ClassesProfissoes (CodClasse, Classe) VALUES ('44', 'Outro pessoal de apoio de tipo administrativo'); ")
            sb.Append("INSERT INTO Tmp_ClassesProfissoes (CodClasse, Classe) VALUES ('51', 'Trabalhadores dos serviços pessoais'); ")
            sb.Append("INSERT INTO Tmp_ClassesProfissoes (CodClasse, Classe) VALUES ('52', 'Vendedores'); ")
            sb.Append("INSERT INTO Tmp_ClassesProfissoes (CodClasse, Classe) VALUES ('53', 'Trabalhadores dos cuidados pessoais e similares'); ")
            sb.Append("INSERT INTO Tmp_ClassesProfissoes (CodClasse, Classe) VALUES ('54', 'Pessoal dos serviços de protecção e segurança'); ")
            sb.Append("INSERT INTO Tmp_ClassesProfissoes (CodClasse, Classe) VALUES ('61', 'Agricultores e trabalhadores qualificados da agricultura e produção animal, orientados para o mercado'); ")
            sb.Append("INSERT INTO Tmp_ClassesProfissoes (CodClasse, Classe) VALUES ('62', 'Trabalhadores qualificados da floresta, pesca e caça, orientados para o mercado'); ")
            sb.Append("INSERT INTO Tmp_ClassesProfissoes (CodClasse, Classe) VALUES ('63', 'Agricultores, criadores de animais, pescadores, caçadores e colectores, de subsistência'); ")
            sb.Append("INSERT INTO Tmp_ClassesProfissoes (CodClasse, Classe) VALUES ('71', 'Trabalhadores qualificados da construção e similares, excepto electricista'); ")
            sb.Append("INSERT INTO Tmp_ClassesProfissoes (CodClasse, Classe) VALUES ('72', 'Trabalhadores qualificados da metalurgia, metalomecânica e similares'); ")
            sb.Append("INSERT INTO Tmp_ClassesProfissoes (CodClasse, Classe) VALUES ('73', 'Trabalhadores qualificados da impressão, do fabrico de instrumentos de precisão, joalheiros, artesãos e similares'); ")
            sb.Append("INSERT INTO Tmp_ClassesProfissoes (CodClasse, Classe) VALUES ('74', 'Trabalhadores qualificados em electricidade e em electrónica'); ")
            sb.Append("INSERT INTO Tmp_ClassesProfissoes (CodClasse, Classe) VALUES ('75', 'Trabalhadores da transformação de alimentos, da madeira, do vestuário e outras indústrias e artesanato'); ")
            sb.Append("INSERT INTO Tmp_ClassesProfissoes (CodClasse, Classe) VALUES ('81', 'Operadores de instalações fixas e máquinas'); ")
            sb.Append("INSERT INTO Tmp_ClassesProfissoes (CodClasse, Classe) VALUES ('82', 'Trabalhadores da montagem'); ")
            sb.Append("INSERT INTO Tmp_ClassesProfissoes (CodClasse, Classe) VALUES ('83', 'Condutores de veículos e operadores de equipamentos móveis'); ")
            sb.Append("INSERT INTO Tmp_ClassesProfissoes (CodClasse, Classe) VALUES ('91', 'Trabalhador de limpeza'); ")
            sb.Append("INSERT INTO Tmp_ClassesProfissoes (CodClasse, Classe) VALUES ('92', 'Trabalhadores não qualificados da agricultura, produção animal, pesca e floresta'); ")
            sb.Append("INSERT INTO Tmp_ClassesProfissoes (CodClasse, Classe) VALUES ('93', 'Trabalhadores não qualificados da indústria extractiva, construção, indústria transformadora e transportes'); ")
            sb.Append("INSERT INTO Tmp_ClassesProfissoes (CodClasse, Classe) VALUES ('94', 'Assistentes na preparação de refeições'); ")
            sb.Append("INSERT INTO Tmp_ClassesProfissoes (CodClasse, Classe) VALUES ('95', 'Vendedores ambulantes (excepto de alimentos) e prestadores de serviços na rua'); ")
            sb.Append("INSERT INTO Tmp_ClassesProfissoes (CodClasse, Classe) VALUES ('96', 'Trabalhadores dos resíduos e de outros serviços elementares'); ")
            sb.Append("INSERT INTO Tmp_ClassesProfissoes (CodClasse, Classe) VALUES ('99', 'Outra') ")

            ' This call passes a third argument, 6000, which the other calls here do not.
            Actualizacoes_Funcoes.ExecuteSQL(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, sb.ToString, 6000)

            Dim dsProfissoes As New DataSet
            Dim dsTabelas As New DataSet

            ' Both tables are read once into memory. The loops below compare these snapshots and
            ' do not query the database again.
            strSQL = "SELECT PK_ClasseProfissaoMISI, CodClasseProf FROM D_ClasseProfissaoMISI "
            dsProfissoes = Actualizacoes_Funcoes.GetDataSet(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, strSQL)

            strSQL = "SELECT CodClasse, Classe FROM Tmp_ClassesProfissoes "
            dsTabelas = Actualizacoes_Funcoes.GetDataSet(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, strSQL)

            ' Matching is exact string equality on the code. An existing CodClasseProf of '1'
            ' would not match the staged '01', so it would get no update, and the next loop would
            ' add '01' as a new row.
            For Each row As System.Data.DataRow In dsProfissoes.Tables(0).Rows
                Dim laRows() As DataRow = dsTabelas.Tables(0).Select("CodClasse = '" & CType(row.Item("CodClasseProf"), String) & "'")

                For Each r As DataRow In laRows
                    ' If several staged rows share a code, each one issues its own UPDATE and the
                    ' last one wins. Single quotes in the name are doubled so that the SQL literal
                    ' stays well formed.
                    strSQL = "UPDATE D_ClasseProfissaoMISI SET Classe_Profissao = '" & Replace(CType(r.Item("Classe"), String), "'", "''") & "' WHERE (PK_ClasseProfissaoMISI = " & CType(row.Item("PK_ClasseProfissaoMISI"), Integer) & ")"
                    Actualizacoes_Funcoes.ExecuteSQL(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, strSQL)
                Next
            Next

            ' Each staged code with no row in the snapshot is inserted. Codes that the previous
            ' loop updated are found here and skipped, because the snapshot already held them.
            For Each row As System.Data.DataRow In dsTabelas.Tables(0).Rows
                Dim laRows() As DataRow = dsProfissoes.Tables(0).Select("CodClasseProf = '" & CType(row.Item("CodClasse"), String) & "'")

                If laRows.Length = 0 Then
                    ' The class code is written to both CodClasseProf and IDWinga.
                    strSQL = "INSERT INTO D_ClasseProfissaoMISI (CodClasseProf, Classe_Profissao, IDWinga) VALUES ('" & Replace(CType(row.Item("CodClasse"), String), "'", "''") & "', '" & Replace(CType(row.Item("Classe"), String), "'", "''") & "', '" & Replace(CType(row.Item("CodClasse"), String), "'", "''") & "')"
                    Actualizacoes_Funcoes.ExecuteSQL(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, strSQL)
                End If
            Next

            ' Any exception from the final drop is swallowed, so the routine still returns
            ' normally if the staging table cannot be removed.
            Try
                strSQL = "DROP TABLE Tmp_ClassesProfissoes "
                Actualizacoes_Funcoes.ExecuteSQL(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, strSQL)
            Catch ex As Exception

            End Try

        End Sub

        ''' <summary>
        ''' Moves old occupation codes to new ones through the relation table, then adds the staged
        ''' occupations that are still missing. Occupations with no matching old code and no staged
        ''' entry are left as they are.
        ''' </summary>
        Public Shared Sub ActualizaProfissoes()

            Dim strSQL As String = ""

            ' These calls must come first, because the three queries below read their staging
            ' tables.
            CriaTabelaRelacaoProfissoes()
            CriaTabelaProfissoes()

            Dim dsProfissoes As New DataSet
            Dim dsRelProf As New DataSet
            Dim dsProfTmp As New DataSet

            ' Only CodProf and PK_ProfissaoMISI are used from this first snapshot. The other
            ' selected columns are not read.
            strSQL = "SELECT PK_ProfissaoMISI, CodProf, Profissao, Classe_id, IDWingaN, IDWingaT FROM D_ProfissaoMISI "
            dsProfissoes = Actualizacoes_Funcoes.GetDataSet(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, strSQL)

            strSQL = "SELECT CodProfAntigo, CodProfNovo, NomeProfNovo FROM Tmp_RelacaoProfissoes "
            dsRelProf = Actualizacoes_Funcoes.GetDataSet(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, strSQL)

            strSQL = "SELECT CodProf, NomeProf FROM Tmp_Profissoes "
            dsProfTmp = Actualizacoes_Funcoes.GetDataSet(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, strSQL)

            ' Each row is matched by its code as it was in the first snapshot, so renumbering does
            ' not cascade within one run. With mappings A→B and B→C, a row that was A becomes B
            ' and does not go on to C, while a row that was B becomes C.
            For Each row As System.Data.DataRow In dsProfissoes.Tables(0).Rows
                Dim laRows() As DataRow = dsRelProf.Tables(0).Select("CodProfAntigo = '" & CType(row.Item("CodProf"), String) & "'")

                For Each r As DataRow In laRows
                    ' Both the code and the name are replaced. When one old code maps to several
                    ' new ones, the UPDATEs run in order and the last mapping is the one kept.
                    strSQL = "UPDATE D_ProfissaoMISI SET CodProf = '" & Replace(CType(r.Item("CodProfNovo"), String), "'", "''") & "', Profissao = '" & Replace(CType(r.Item("NomeProfNovo"), String), "'", "''") & "' WHERE (PK_ProfissaoMISI = " & CType(row.Item("PK_ProfissaoMISI"), Integer) & ")"
                    Actualizacoes_Funcoes.ExecuteSQL(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, strSQL)
                Next
            Next

            ' Read again, so the check below sees the codes as renumbered above.
            dsProfissoes = Actualizacoes_Funcoes.GetDataSet(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, "SELECT CodProf FROM D_ProfissaoMISI ")

            ' An occupation is inserted only if its code is absent after renumbering. A staged
            ' code that an old row was just renamed to is therefore not duplicated.
            For Each row As System.Data.DataRow In dsProfTmp.Tables(0).Rows
                Dim laRows() As DataRow = dsProfissoes.Tables(0).Select("CodProf = '" & CType(row.Item("CodProf"), String) & "'")

                If laRows.Length = 0 Then
                    strSQL = "INSERT INTO D_ProfissaoMISI (CodProf, Profissao, Classe_id, IDWingaN, IDWingaT) "
                    ' Values are derived from CodProf. For CodProf '2211', Classe_id becomes '22'
                    ' (its first two characters), IDWingaN becomes 2211 as a number, and IDWingaT
                    ' becomes '2211'. A code that cannot be converted to Integer makes CType
                    ' throw, which stops the loop.
                    strSQL &= "VALUES ('" & Replace(CType(row.Item("CodProf"), String), "'", "''") & "', '" & Replace(CType(row.Item("NomeProf"), String), "'", "''") & "', '" & Replace(Mid(CType(row.Item("CodProf"), String), 1, 2), "'", "''") & "', " & CType(row.Item("CodProf"), Integer) & ", '" & Replace(CType(row.Item("CodProf"), String), "'", "''") & "')"

                    Actualizacoes_Funcoes.ExecuteSQL(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, strSQL)
                End If
            Next

            ' Both staging tables are dropped in one batch. Any exception is swallowed, so a
            ' failed drop leaves the tables in place without reporting an error.
            Try
                strSQL = "DROP TABLE Tmp_RelacaoProfissoes; "
                strSQL &= "DROP TABLE Tmp_Profissoes"
                Actualizacoes_Funcoes.ExecuteSQL(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, strSQL)
            Catch ex As Exception

            End Try

        End Sub

    End Class
End Namespace
