Imports QuabeTro.SubSonicHelper.ConnString
Imports System.Data.SqlClient
Imports QuabeTro.Entidades
Imports System.Text

Namespace Actualizacao
    Partial Public Class Actualizacoes_Scripts_Profissoes


        ''' <summary>
        ''' Rebuilds Tmp_Profissoes on every call. It drops any existing copy, creates the table
        ''' empty and loads 444 code and name rows in 12 batches: 11 of 40 rows and a last one of 4.
        ''' The drop-then-create step is what keeps a second call from stacking another copy of
        ''' every row, since the table itself has no key. Rows are not loaded in code order. Groups
        ''' 3 to 9 go first, then 9998 and 9999, then the 0xxx, 1xxx and 2xxx codes. Also, SQL
        ''' Server returns rows without ORDER BY in no guaranteed order, so readers must sort for
        ''' themselves.
        ''' </summary>
        Public Shared Sub CriaTabelaProfissoes()
            ' Holds one batch of INSERT statements as a single command text. It is replaced after
            ' each ExecuteSQL call, so each batch is sent exactly once.
            Dim sqlComm As New StringBuilder
            ' Holds only the DROP and CREATE texts; the inserts are built in sqlComm.
            Dim vComm As String = ""

            ' The drop runs only when VerificaExisteTabela returns True. This keeps a database
            ' that has never had the table from failing on DROP TABLE.
            If Actualizacoes_Funcoes.VerificaExisteTabela("Tmp_Profissoes") Then

                ' DROP TABLE removes the rows, indexes and permissions of the table together.
                ' Anything added to Tmp_Profissoes outside this method does not survive a call.
                vComm = "DROP TABLE Tmp_Profissoes "
                ' The DROP names the table without the [dbo] prefix that the CREATE below uses, so
                ' SQL Server resolves it through the connection's default schema first and then
                ' dbo. If a table of that name still exists when the CREATE runs, SQL Server
                ' rejects the CREATE because the object is already there.
                Actualizacoes_Funcoes.ExecuteSQL(SubsonicProviderHelpers.Recorrente, vComm)
            End If
            ' The CREATE must run after the drop and before the first insert batch, because every
            ' INSERT names this table explicitly. Both columns allow NULL and no primary key or
            ' unique constraint is declared, so a repeated code would be stored twice. Every code
            ' here is four characters, well inside the 50 that CodProf allows. NomeProf allows 255
            ' characters, trailing spaces included.
            vComm = "CREATE TABLE [dbo].Tmp_Profissoes (" & _
                   "CodProf VARCHAR(50) NULL, " & _
                   "NomeProf VARCHAR(255) NULL) "
            ' Unlike the insert batches, the CREATE and the DROP are passed no third argument to
            ' ExecuteSQL.
            Actualizacoes_Funcoes.ExecuteSQL(SubsonicProviderHelpers.Recorrente, vComm)

            ' Each statement is a complete INSERT with its values written inline, so a name
            ' containing a single quote must have it doubled ('') or the whole batch fails to
            ' parse. The N prefix makes the literals Unicode, so accented names reach the server
            ' intact. The columns are VARCHAR, though, so the server then converts each name to
            ' the code page of the column's collation. Every statement has 82 characters of fixed
            ' text plus its name. For example, 'Parteira' (8 characters) makes a 90-character
            ' statement. A 40-row batch whose names average 40 characters comes to about 40 × 122
            ' = 4,880 characters.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3111', N'Técnicos das ciências físicas e químicas'); ")
            ' Several names, like this one, end in one or more spaces. With ANSI_PADDING ON, the
            ' SQL Server default, VARCHAR keeps them as stored. An = comparison in SQL Server
            ' ignores trailing spaces, but DATALENGTH counts them and the application receives
            ' them unchanged.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3112', N'Técnico de engenharia civil '); ")
            ' Codes in this first group run 3111 to 3119 without a gap, but the next subgroup
            ' starts at 3121, not 3120. Codes are labels, not a counted sequence. The first batch
            ' spans 3111 to 3256, which is 146 integers, yet holds only 40 rows, so nothing can
            ' assume that a code plus one exists.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3113', N'Técnico de electricidade'); ")
            ' This name ends in a space and the one above does not. In VB, the = operator and
            ' String.Equals compare every character, trailing spaces included. A value read back
            ' as 'Técnico de electrónica ' is therefore not equal to 'Técnico de electrónica' in
            ' application code unless one side is trimmed first.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3114', N'Técnico de electrónica '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3115', N'Técnicos e inspectores de mecânica '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3116', N'Técnico de química industrial'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3117', N'Técnico da metalurgia de base e da indústria extractiva '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3118', N'Desenhadores e técnicos afins'); ")
            ' Codes whose last digit is 9, such as 3119 here, carry catch-all names starting with
            ' Outros, Outro or Outras in most subgroups of this listing. Such a code closes its
            ' subgroup, so the next row moves on to 3121.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3119', N'Outros técnicos das ciências físicas e de engenharia '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3121', N'Encarregado da indústria extractiva'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3122', N'Encarregado da indústria transformadora'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3123', N'Encarregado da construção '); ")
            ' 3131 to 3135 and 3139 make up the 313 subgroup. Some of its names end in a space,
            ' 3131 and 3134 among them, and others such as 3133 do not, so padding cannot be
            ' predicted from the subgroup.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3131', N'Técnico de operação de instalações de produção de energia '); ")
            ' Counting the trailing space, this name is 77 characters long. In SQL Server, LEN
            ' ignores trailing blanks and returns 76 for it. DATALENGTH returns 77 when the
            ' column's code page stores each of these characters in one byte.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3132', N'Técnicos de operação de incineradores e de instalações de tratamento de água '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3133', N'Técnico de controlo de instalações da indústria química'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3134', N'Técnico de operação de instalações de refinação de petróleo e gás natural '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3135', N'Técnico de controlo de instalações de produção de metais '); ")
            ' 3139 is the catch-all of the 313 subgroup, and after it the listing jumps to 3141.
            ' There are no rows between 3135 and 3139, so a code such as 3137 read from elsewhere
            ' finds nothing in this table.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3139', N'Outros técnicos de controlo de processos industriais'); ")
            ' The parentheses and commas inside the quoted name are ordinary characters. Only a
            ' single quote ends the literal, so this text needs no escaping and stays one value of
            ' the VALUES list.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3141', N'Técnico das ciências da vida (excepto ciências médicas)'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3142', N'Técnicos da agricultura e da produção animal'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3143', N'Técnico florestal (inclui cinegético)'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3151', N'Oficial maquinista de navios'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3152', N'Oficial de convés e piloto de navios'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3153', N'Piloto de aeronaves'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3154', N'Controlador de tráfego aéreo'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3155', N'Técnico de segurança de sistemas electrónicos aeronáuticos '); ")
            ' Group 32 begins here, in the middle of the first batch, right after 3155. A reader
            ' that filters by the first two characters, for example LEFT(CodProf, 2) = '32', gets
            ' rows 3211 to 3259 even though they come from two different batches.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3211', N'Técnico de equipamento de diagnóstico e terapêutico'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3212', N'Técnicos de laboratório de anatomia patológica e medicina'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3213', N'Técnicos e assistentes farmacêuticos '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3214', N'Técnico de próteses médicas e dentárias'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3221', N'Auxiliar de enfermagem '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3222', N'Parteira'); ")
            ' 3230 ends in 0 and is the only code loaded between 3229 and 3239, so this subgroup
            ' has a single row. Its name is 72 characters long, which makes a 154-character
            ' statement.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3230', N'Profissionais de nível intermédio da medicina tradicional e complementar'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3240', N'Técnico e assistente de veterinários'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3251', N'Terapeuta e assistente dentário '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3252', N'Técnico de registos médicos e de informação sobre saúde'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3253', N'Técnico dos serviços de saúde comunitária'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3254', N'Técnicos de óptica ocular e de contactologia'); ")
            ' The comma after assistente belongs to the name. The whole value sits inside one
            ' N'...' literal, so SQL Server sees only two values in this VALUES list: the code and
            ' the name, matching the two columns named before it.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3255', N'Técnico e assistente, de fisioterapia e similares'); ")
            ' In T-SQL the semicolon between INSERT statements is optional, which is why the last
            ' statement of every batch can end without one. The trailing space on every appended
            ' piece keeps one statement's text from running into the next. When moving rows
            ' between batches, keep that trailing space on each piece.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3256', N'Assistente de médicos') ")

            ' First batch: 40 rows, codes 3111 to 3256, 40 rows loaded in total. The same third
            ' argument, 6000, is passed with every insert batch. This method opens no transaction
            ' around the batches, so it does not undo rows already sent if a later call fails. A
            ' rerun starts again from the drop.
            Actualizacoes_Funcoes.ExecuteSQL(SubsonicProviderHelpers.Recorrente, sqlComm.ToString(), 6000)

            ' A new builder is what stops the next batch from resending the statements just
            ' executed. Without it every earlier batch would be inserted again, and the table has
            ' no key to reject the repeats. For example, skipping this reset once would make the
            ' second call send 80 statements, 40 of them duplicates of the first batch. Every
            ' later reset has the same job.
            sqlComm = New StringBuilder()

            ' The second batch opens inside the 325 subgroup. 3251 to 3256 went in the first batch
            ' and 3257 to 3259 follow here. Anything reading the table between the two calls would
            ' see that subgroup only partly loaded.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3257', N'Inspectores e técnicos, da saúde, do trabalho e ambiente'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3258', N'Pessoal de ambulâncias'); ")
            ' The n.e. ending recurs in several catch-all names further down, such as 4419, 5169
            ' and 2269. Its periods are plain text inside the literal. A search for that ending
            ' must match the exact spelling and spacing, since 4419 and 2269 also carry a space
            ' after it and 5169 does not.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3259', N'Outros profissionais de nível intermédio da saúde, n.e.'); ")
            ' Group 33 starts at 3311 in the middle of the second batch. Its codes run through
            ' 3359, and all of them fall inside this one call.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3311', N'Corretor de bolsa, cambista e similares'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3312', N'Agentes de crédito e empréstimos '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3313', N'Técnicos administrativos de contabilidade'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3314', N'Técnicos de nível intermédio, de estatística, matemática e similares'); ")
            ' This name ends in two spaces. SQL Server comparisons ignore trailing blanks, so
            ' GROUP BY or DISTINCT on NomeProf would treat it and the same text without the spaces
            ' as one value. A plain SELECT still returns all 45 stored characters rather than the
            ' 43 of the visible text.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3315', N'Avaliador de imóveis, seguros e outros bens  '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3321', N'Agente de seguros '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3322', N'Representante comercial '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3323', N'Técnico de compras'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3324', N'Corretor comercial '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3331', N'Despachante, transitário e similares'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3332', N'Organizador de conferências e eventos'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3333', N'Técnico da área do emprego '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3334', N'Agente imobiliário e gestor de propriedades '); ")
            ' 3339 follows 3334 directly, so 3335 to 3338 are not loaded. Like 3119, this
            ' catch-all closes its subgroup, and the next row, 3341, opens the following one.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3339', N'Outros agentes de negócios '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3341', N'Supervisor de pessoal administrativo '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3342', N'Secretário da área jurídica'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3343', N'Secretário administrativo e executivo'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3344', N'Secretário da área da medicina '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3351', N'Inspector de alfândega e de fronteira'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3352', N'Agente da administração tributária '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3353', N'Agente de serviços da segurança social '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3354', N'Agente de serviços de licenciamento '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3355', N'Inspector e detective da polícia'); ")
            ' This name is 94 characters, which makes a 176-character statement, about twice the
            ' length of a short one. It is still far below the 255 characters that NomeProf
            ' allows, so this value fits without being cut.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3359', N'Outros agentes de nível intermédio da Administração Pública, para aplicação da lei e similares'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3411', N'Técnico de nível intermédio dos serviços jurídicos e relacionados '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3412', N'Técnico de nível intermédio de apoio social'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3413', N'Membro de ordem religiosa e técnicos de apoio religioso'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3421', N'Atletas e desportistas de competição '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3422', N'Treinadores, instrutores e árbitros, de desportos'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3423', N'Instrutores e monitores de actividade física e recreação '); ")
            ' Single-word names such as Fotógrafo, and Decorador on the next line, carry no
            ' trailing space. What is stored equals the literal exactly, so it matches both an SQL
            ' = test and a VB = test on the same text.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3431', N'Fotógrafo'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3432', N'Decorador'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3433', N'Técnicos de galerias, bibliotecas, arquivos e museus'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3434', N'Chefe de cozinha'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3435', N'Outros técnicos de nível intermédio das actividades culturais e artísticas'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3511', N'Técnico operador das tecnologias de informação e comunicação (TIC) '); ")
            ' 3511 ends with '(TIC) ' and this row ends with '(TIC)'. An application-side test
            ' such as name.EndsWith("(TIC)") is true here but false for 3511, even though the two
            ' look the same on screen. Trim before such tests.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3512', N'Técnico de apoio aos utilizadores das tecnologias da informação e comunicação (TIC)') ")

            ' Second batch: 40 rows, codes 3257 to 3512, 80 in total. Batches are cut by row
            ' count, not by code group, so group 3 continues across this boundary.
            Actualizacoes_Funcoes.ExecuteSQL(SubsonicProviderHelpers.Recorrente, sqlComm.ToString(), 6000)

            ' If the ExecuteSQL call above throws, control leaves the method before this line and
            ' no later batch is built. The table then holds the 40 rows of the first batch plus
            ' whichever statements of the second batch had already run. Only a full rerun, which
            ' drops the table first, brings it back to 444 rows.
            sqlComm = New StringBuilder()

            ' This first row of the third batch continues the 351 subgroup from 3511 and 3512 in
            ' the second batch. The builder was just replaced, so the statement text for 3512 is
            ' not sent again here.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3513', N'Técnico em redes e sistemas de computadores'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3514', N'Técnico da Web'); ")
            ' With its trailing space this name is 108 characters, and the statement built from it
            ' is 190 characters. Long names do not change how many rows go into a batch, because
            ' batches are sized by statements, not by characters.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3521', N'Técnicos de emissões de rádio e televisão e de gravação audiovisual e de sistemas de comunicações via rádio '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'3522', N'Técnico de telecomunicações'); ")
            ' Group 4 starts here, jumping from 3522 straight to 4110. Like several other codes
            ' ending in 0 in this listing, 4110 and 4120 stand alone in their subgroups; no 4111
            ' or 4121 is loaded.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'4110', N'Empregado de escritório em geral'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'4120', N'Técnico de secretariado'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'4131', N'Dactilógrafo e operador de processamento de texto'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'4132', N'Operador de registo de dados'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'4211', N'Caixa bancário e similar'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'4212', N'Empregado de banca nos casinos e outros empregados de apostas'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'4213', N'Penhorista e prestamista '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'4214', N'Cobrador de facturas e similares'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'4221', N'Empregado das agências de viagens '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'4222', N'Empregado dos centros de chamadas'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'4223', N'Operador de central telefónica'); ")
            ' 'Recepcionista de hotel' is 22 characters, and with its two trailing spaces the
            ' stored value is 24. LEN returns 22 and DATALENGTH returns 24 for it under a
            ' single-byte code page. A .NET string read back from the column has Length 24.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'4224', N'Recepcionista de hotel  '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'4225', N'Pessoal de informação administrativa'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'4226', N'Recepcionista, excepto de hotel '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'4227', N'Entrevistador de inquéritos e de estudos de mercado'); ")
            ' 4229 closes the 422 subgroup after 4227, skipping 4228. The table has no key or
            ' constraint that records which codes exist, so the loaded rows are the only record of
            ' that.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'4229', N'Outro pessoal de recepção e de informação a clientes '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'4311', N'Operador de contabilidade e escrituração comercial'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'4312', N'Operador dos serviços de estatística, financeiros e seguros'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'4313', N'Operador de dados de processamento de pagamentos '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'4321', N'Empregados de aprovisionamento e armazém '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'4322', N'Empregado de serviços de apoio à produção'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'4323', N'Empregado de controlo de registo dos serviços de transporte'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'4411', N'Empregado de biblioteca '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'4412', N'Carteiro e similares'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'4413', N'Codificador, revisor de provas e similares'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'4414', N'Escrivão e similares'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'4415', N'Classificador arquivista '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'4416', N'Empregado de serviço de pessoal'); ")
            ' This catch-all ends with 'n.e. ', including a space, while 5169 ends with 'n.e.' and
            ' no space. Application code that strips or matches that suffix has to allow for both
            ' forms.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'4419', N'Outro pessoal de apoio de tipo administrativo, n.e. '); ")
            ' Group 5 begins in the middle of the third batch, right after the last 4xxx code.
            ' Group boundaries and batch boundaries are independent, so moving rows between
            ' batches only changes how many statements each call sends.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'5111', N'Assistentes de viagem e comissários '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'5112', N'Fiscal e cobrador de transportes públicos'); ")
            ' 'Guia intérprete' is 15 characters, and the stored value is 17 with its two trailing
            ' spaces. The í counts as one character in .NET and in SQL Server's LEN, however many
            ' bytes the column's code page gives it.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'5113', N'Guia intérprete  '); ")
            ' 5120 is the only code of its subgroup, as with 4110 and 4120. No 5121 follows; the
            ' next row is 5131.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'5120', N'Cozinheiro '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'5131', N'Empregado de mesa '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'5132', N'Empregado de bar'); ")
            ' The count of 40 per batch is kept only by how many Append lines come before each
            ' call; nothing in the method counts them. Adding a row to this batch makes it 41
            ' statements and shifts every running total in the batch comments that follow.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'5141', N'Cabeleireiro e barbeiro') ")

            ' Third batch: 40 rows, codes 3513 to 5141, 120 in total.
            Actualizacoes_Funcoes.ExecuteSQL(SubsonicProviderHelpers.Recorrente, sqlComm.ToString(), 6000)

            ' Reaching this line means the third call returned, so the table already holds 120
            ' rows. The builder is replaced rather than reused, and the method no longer refers to
            ' the old one holding the 40 statements just sent.
            sqlComm = New StringBuilder()

            ' Batch four picks up in the middle of a subgroup. 5141 went in the third batch and
            ' 5142 starts this one, both in the 514 subgroup.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'5142', N'Esteticistas e trabalhadores similares '); ")
            ' At 97 characters this is one of the longer names, and its statement is 179
            ' characters. The commas between escritórios, hotéis and outros stay inside the
            ' literal and do not add values.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'5151', N'Encarregado de limpeza e de trabalhos domésticos em escritórios, hotéis e outros estabelecimentos'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'5152', N'Governante doméstico'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'5153', N'Porteiro de edifícios'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'5161', N'Astrólogos, adivinhadores e similares'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'5162', N'Pessoal de companhia e ajudantes de quarto'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'5163', N'Agentes funerários e embalsamadores'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'5164', N'Prestador de cuidados a animais '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'5165', N'Instrutor de condução'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'5169', N'Outros trabalhadores dos serviços pessoais, n.e.'); ")
            ' Two trailing spaces again. 'Vendedor em quiosque e em mercados' is 34 characters and
            ' the stored value is 36. An ORDER BY on NomeProf sorts it as if the spaces were
            ' absent, because SQL Server pads the shorter side with spaces when comparing VARCHAR
            ' values.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'5211', N'Vendedor em quiosque e em mercados  '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'5212', N'Vendedor ambulante de produtos alimentares'); ")
            ' The three names 5221 to 5223 each end in '(estabelecimento)' with no trailing space.
            ' The parentheses are stored as written, so a reader that wants them removed must
            ' strip them itself.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'5221', N'Comerciante de loja (estabelecimento)'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'5222', N'Encarregado de loja (estabelecimento)'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'5223', N'Vendedor em loja (estabelecimento)'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'5230', N'Operadores de caixa e venda de bilhetes'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'5241', N'Manequim e outros modelos '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'5242', N'Demonstrador'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'5243', N'Vendedor ao domicílio '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'5244', N'Vendedor de centros de contacto'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'5245', N'Assistente de estação de serviço ao condutor '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'5246', N'Assistente de venda de alimentos ao balcão'); ")
            ' 5249 closes the 524 subgroup after 5246; 5247 and 5248 are not loaded. Its name ends
            ' in 'n.e. ' with a trailing space.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'5249', N'Outros trabalhadores relacionados com vendas, n.e. '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'5311', N'Auxiliar de cuidados de crianças'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'5312', N'Auxiliar de professor'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'5321', N'Auxiliar de saúde'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'5322', N'Ajudante familiar'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'5329', N'Outros trabalhadores dos cuidados pessoais e similares nos serviços de saúde'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'5411', N'Bombeiro'); ")
            ' This name has two spaces after its first comma, inside the text rather than at the
            ' end. Interior spaces are never ignored. Neither SQL Server's = nor VB's = matches it
            ' against the same words written with one space at that point.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'5412', N'Agentes da PSP,  Polícia Marítima, Polícia Municipal, sargentos e guardas da GNR'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'5413', N'Guarda dos serviços prisionais '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'5414', N'Segurança (vigilante privado), porteiros e similares'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'5419', N'Outro pessoal dos serviços de protecção e segurança '); ")
            ' Group 6 starts here, in the last seven rows of the fourth batch. Codes 6111 to 6114
            ' are consecutive, then 6121 to 6123 follow before the batch is sent, and the next
            ' batch carries on with 6129.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'6111', N'Agricultor e trabalhador qualificado de cereais e outras culturas extensivas'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'6112', N'Agricultor e trabalhador qualificado de culturas de árvores e arbustos '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'6113', N'Agricultor e trabalhador qualificado, da horticultura, floricultura, de viveiros e jardins '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'6114', N'Agricultor e trabalhador qualificado de culturas agrícolas mistas'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'6121', N'Produtores e trabalhadores qualificados na produção animal de carne e de leite '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'6122', N'Avicultor e trabalhador qualificado da avicultura '); ")
            ' 6123 ends the fourth batch. 6129, the catch-all of this 612 subgroup, is loaded by
            ' the next call, so between the two calls the subgroup is incomplete.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'6123', N'Apicultor e sericicultor') ")

            ' Fourth batch: 40 rows, codes 5142 to 6123, 160 in total.
            Actualizacoes_Funcoes.ExecuteSQL(SubsonicProviderHelpers.Recorrente, sqlComm.ToString(), 6000)

            ' Each batch follows the same three steps: append its statements, pass
            ' sqlComm.ToString() to ExecuteSQL, then replace sqlComm. ToString produces a new
            ' string, so replacing the builder afterwards does not change the text already handed
            ' to ExecuteSQL.
            sqlComm = New StringBuilder()

            ' 6129 follows 6123, so 6124 to 6128 are not loaded. It is the first statement of the
            ' fifth batch even though it belongs to the subgroup the fourth batch ended with.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'6129', N'Outros produtores e trabalhadores qualificados da criação animal'); ")
            ' Counting its trailing space, this name is 108 characters, the same as 3521, and its
            ' statement is 190 characters.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'6130', N'Agricultor e trabalhador qualificado da agricultura e produção animal combinadas, orientados para o mercado '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'6210', N'Trabalhadores qualificados da floresta e similares'); ")
            ' The parenthesised alternative spelling is part of the stored name. Nothing splits it
            ' into a separate column, so a search on either spelling finds this row only through a
            ' substring match.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'6221', N'Aquicultores (aquacultores) e trabalhadores qualificados da aquicultura '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'6222', N'Pescadores e trabalhadores qualificados da pesca em águas costeiras e interiores'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'6223', N'Pescadores e trabalhadores qualificados da pesca do largo (alto mar)'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'6224', N'Caçador qualificado (inclui com armadilhas) orientado para o mercado'); ")
            ' Subgroups 631 to 634 are loaded only as 6310, 6320, 6330 and 6340, each ending in 0.
            ' Every code has exactly four digit characters, so text order equals numeric order. A
            ' range test such as CodProf BETWEEN '6310' AND '6349' therefore finds all four.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'6310', N'Agricultor de subsistência '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'6320', N'Criador de animais de subsistência'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'6330', N'Agricultor e criador de animais de produção combinada, de subsistência '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'6340', N'Pescador, caçador e colector, de subsistência'); ")
            ' Group 7 begins here, after 6340. 7111 starts a run of consecutive codes up to 7115,
            ' followed by 7119; 7116 to 7118 are not loaded.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7111', N'Construtor de casas rudimentares'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7112', N'Pedreiro, calceteiro e assentador de refractários '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7113', N'Trabalhadores da pedra, canteiros e similares '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7114', N'Trabalhadores de betão armado e similares'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7115', N'Carpinteiros e similares'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7119', N'Outros trabalhadores qualificados da construção das estruturas básicas e similares'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7121', N'Colocador de telhados e de coberturas '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7122', N'Assentadores de revestimentos e ladrilhadores'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7123', N'Estucador'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7124', N'Trabalhador qualificado em isolamentos acústicos e térmicos'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7125', N'Vidraceiro '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7126', N'Canalizador e montador de tubagens'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7127', N'Instalador de ar condicionado e de sistemas de refrigeração'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7131', N'Pintores de construções e trabalhadores similares'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7132', N'Pintores à pistola e envernizadores'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7133', N'Limpadores de fachadas e de outras estruturas de edifícios'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7211', N'Operador de fundição'); ")
            ' The hyphen in oxi-gás, like the one in máquinas-ferramentas a few rows below, is an
            ' ordinary character and needs no escaping inside the N'...' literal.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7212', N'Soldadores e trabalhadores de corte a oxi-gás'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7213', N'Trabalhadores de chapas metálicas'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7214', N'Preparador e montador de estruturas metálicas'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7215', N'Armador e montador de cabos metálicos'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7221', N'Forjadores, ferreiros, operadores de prensas de forjar, estampadores e similares'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7222', N'Serralheiro de moldes, cunhos, cortantes e similares '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7223', N'Reguladores e operadores de máquinas-ferramentas para trabalhar metais'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7224', N'Rectificador de rodas, polidor e afiador de metais '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7231', N'Mecânico e reparador de veículos automóveis'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7232', N'Técnico de manutenção e reparação de motores de avião '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7233', N'Mecânico e reparador, de máquinas agrícolas e industriais '); ")
            ' 7234 ends the fifth batch, and the 723 subgroup is complete here. The sixth batch
            ' opens a new subgroup at 7311 rather than continuing one.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7234', N'Reparador de bicicletas e similares') ")

            ' Fifth batch: 40 rows, codes 6129 to 7234, 200 in total.
            Actualizacoes_Funcoes.ExecuteSQL(SubsonicProviderHelpers.Recorrente, sqlComm.ToString(), 6000)

            ' The reset must come after ExecuteSQL, never before it. Moving this line above the
            ' call would send an empty command text in place of the fifth batch and lose its 40
            ' rows.
            sqlComm = New StringBuilder()

            ' The sixth batch starts a new subgroup, 731, with nothing carried over from the
            ' fifth. Every 73xx code, 7311 to 7323, is loaded by this one call.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7311', N'Trabalhador qualificado do fabrico e reparação de instrumentos de precisão'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7312', N'Trabalhador qualificado do fabrico e afinação de instrumentos musicais'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7313', N'Joalheiros, ourives e trabalhadores de diamantes industriais'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7314', N'Oleiros e similares '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7315', N'Sopradores, cortadores, polidores e acabadores, de vidro '); ")
            ' With its trailing space this name is 86 characters. The hyphenated
            ' pintores-decoradores is 20 characters on its own. Hyphens, commas and spaces all
            ' count toward the 255-character limit the same as letters.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7316', N'Lapidadores, gravadores e pintores-decoradores, de vidro, cerâmica e outros materiais '); ")
            ' The trailing run of spaces in this name is part of the value and counts toward the
            ' 255-character limit of NomeProf.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7317', N'Artesãos de artigos em madeira, cestaria e materiais similares                                                                                                                                                                                                 '); ")
            ' This row follows the padded 7317 name. Each Append is a separate string with its own
            ' closing quote, so the long run of spaces above ends inside that statement and does
            ' not reach this one.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7318', N'Trabalhadores manuais de artigos têxteis, couro e materiais similares '); ")
            ' This 94-character catch-all closes the 731 subgroup, and its statement is 176
            ' characters. Unlike most catch-alls here, 7319 comes right after 7318 with no gap.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7319', N'Outros trabalhadores qualificados do fabrico de instrumentos de precisão, artesãos e similares'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7321', N'Operador de pré-impressão'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7322', N'Serígrafo e outros operadores de impressão'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7323', N'Encadernadores e similares'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7411', N'Electricista de construções e similares '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7412', N'Electromecânico, electricista e instalador de máquinas e equipamentos eléctricos '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7413', N'Instalador e reparador de linhas eléctricas'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7421', N'Mecânico e reparador de equipamentos electrónicos '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7422', N'Instalador e reparador, de tecnologias de informação e comunicação  '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7511', N'Preparadores de carne, peixe e similares'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7512', N'Padeiros, pasteleiros e confeiteiros'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7513', N'Trabalhador do fabrico de produtos lácteos '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7514', N'Conserveiro de frutas, legumes e similares'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7515', N'Provadores e classificadores, de alimentos e bebidas'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7516', N'Preparador e transformador, de tabaco e seus produtos '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7521', N'Trabalhadores do tratamento da madeira e cortiça'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7522', N'Marceneiros e similares '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7523', N'Operador de máquinas e de equipamentos para trabalhar madeira e cortiça'); ")
            ' This name ends in three spaces: 46 characters of text, 49 stored. LEN gives 46. A
            ' .NET string read back from the column has Length 49 unless the reader trims it.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7531', N'Alfaiates, costureiros, peleiros e chapeleiros   '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7532', N'Riscador de moldes e cortadores, de tecido, couro e similares '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7533', N'Trabalhadores de costura, bordados e similares '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7534', N'Estofadores e similares'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7535', N'Curtidores, preparadores e acabadores, de peles '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7536', N'Sapateiros e similares'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7541', N'Mergulhador '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7542', N'Carregador de fogo e dinamitador '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7543', N'Calibrador e verificador de produtos (excepto alimentos e bebidas)'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7544', N'Fumigador e outros controladores, de pragas e ervas daninhas'); ")
            ' 7549 closes group 7. The next row, 8111, opens group 8 three rows before the sixth
            ' batch is sent.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'7549', N'Trabalhador de outros ofícios, n.e.'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'8111', N'Mineiros e trabalhadores das pedreiras '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'8112', N'Operadores de instalações de processamento de minérios e rochas'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'8113', N'Perfurador de poços, sondador e similares') ")

            ' Sixth batch: 40 rows, codes 7311 to 8113, 240 in total.
            Actualizacoes_Funcoes.ExecuteSQL(SubsonicProviderHelpers.Recorrente, sqlComm.ToString(), 6000)

            sqlComm = New StringBuilder()

            ' The 811 subgroup is split across the sixth and seventh batches. 8111 to 8113 went in
            ' the previous call, and 8114 is the first statement of this one.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'8114', N'Operadores de máquinas para trabalhar cimento, pedra e outros minerais'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'8121', N'Operadores de instalações de transformação de metais '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'8122', N'Operador de máquinas de revestimento, metalização e acabamento de metais'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'8131', N'Operadores de instalações e máquinas do fabrico de produtos químicos '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'8132', N'Operador de máquinas para o fabrico de produtos fotográficos '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'8141', N'Operador de máquinas para o fabrico de produtos de borracha'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'8142', N'Operador de máquinas para o fabrico de produtos de matérias plásticas'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'8143', N'Operador de máquinas para o fabrico de produtos de papel'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'8151', N'Operador de máquinas para preparar, fiar e bobinar, fibras têxteis '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'8152', N'Operador de máquinas de tecer e tricotar '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'8153', N'Operador de máquinas de costura'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'8154', N'Operador de máquinas de branquear, tingir e limpar, tecidos e outros têxteis'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'8155', N'Operador de máquinas para preparar peles com pêlo e couro'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'8156', N'Operador de máquinas de fabrico de calçado e similares'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'8157', N'Operador de máquinas de lavandaria '); ")
            ' 8159 follows 8157; 8158 is not loaded. This catch-all is 90 characters and its
            ' statement is 172 characters.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'8159', N'Outros operadores de máquinas para o fabrico de produtos têxteis, de pele com pêlo e couro'); ")
            ' Two trailing spaces once more, and 8160 sits alone in its subgroup as a code ending
            ' in 0. A join from another table on NomeProf with = still matches a value written
            ' without the spaces, because SQL Server pads the shorter string before comparing.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'8160', N'Operadores de máquinas do fabrico de produtos alimentares e similares  '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'8171', N'Operador de instalações para o fabrico de pasta de papel e de papel '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'8172', N'Operador de instalações para o trabalho da madeira e cortiça'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'8181', N'Operadores de instalações do fabrico de vidro e produtos cerâmicos '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'8182', N'Operador de máquinas a vapor e caldeiras'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'8183', N'Operador de máquinas de embalar, encher e rotular'); ")
            ' 8189 closes the 818 subgroup after 8183. Its 'n.e.' suffix has no trailing space
            ' here, unlike some of the other catch-alls.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'8189', N'Outros operadores de instalações fixas e de máquinas, n.e.'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'8211', N'Montador de maquinaria mecânica'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'8212', N'Montador de equipamentos eléctricos e electrónicos'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'8219', N'Outros trabalhadores da montagem '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'8311', N'Maquinista de locomotivas'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'8312', N'Guarda-freios, agulheiro e agente de manobras de caminhos-de-ferro'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'8321', N'Condutor de motociclos'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'8322', N'Motoristas de automóveis ligeiros, táxis e carrinhas '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'8331', N'Motoristas de autocarros e guarda-freios de eléctricos '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'8332', N'Motorista de veículos pesados de mercadorias'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'8341', N'Operador de máquinas agrícolas e florestais, móveis'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'8342', N'Operador de máquinas de escavação, terraplenagem e similares'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'8343', N'Operador de gruas, guindastes e similares'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'8344', N'Operador de empilhadores '); ")
            ' 8350 is the last code of group 8. Like 6310 to 6340, it ends in 0 and has no
            ' siblings. The next row opens group 9.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'8350', N'Tripulação de convés de navios e similares '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'9111', N'Trabalhador de limpeza em casas particulares'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'9112', N'Trabalhador de limpeza em escritórios, hotéis e outros estabelecimentos '); ")
            ' This row closes the seventh batch. 9122 and 9123, in the same 912 subgroup, follow
            ' in the eighth.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'9121', N'Lavadeiro e engomador de roupa') ")

            ' Seventh batch: 40 rows, codes 8114 to 9121, 280 in total.
            Actualizacoes_Funcoes.ExecuteSQL(SubsonicProviderHelpers.Recorrente, sqlComm.ToString(), 6000)

            ' The eighth batch, built after this reset, is the only one that mixes three separate
            ' code ranges: 9122 to 9629, the two 999x codes and the 0xxx rows. All 40 statements
            ' go in one call, so a parse error in any of them stops all three ranges from loading.
            sqlComm = New StringBuilder()

            ' 9122 and 9123 continue the 912 subgroup that 9121 began at the end of the seventh
            ' batch. 9129 closes it on the third row of this batch.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'9122', N'Lavador de veículos '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'9123', N'Lavador de janelas '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'9129', N'Outro trabalhador de limpeza manual '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'9211', N'Trabalhador não qualificado da agricultura (exclui horticultura e floricultura)'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'9212', N'Trabalhador não qualificado da produção animal'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'9213', N'Trabalhador não qualificado da agricultura e produção animal combinadas '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'9214', N'Trabalhador não qualificado da floricultura e horticultura'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'9215', N'Trabalhador não qualificado da floresta '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'9216', N'Trabalhadores não qualificados, da pesca e aquicultura'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'9311', N'Trabalhadores não qualificados das minas e pedreiras '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'9312', N'Trabalhador não qualificado de engenharia civil '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'9313', N'Trabalhador não qualificado da construção de edifícios '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'9321', N'Embalador manual da indústria transformadora'); ")
            ' 9329 closes the 932 subgroup after 9321, which is its only other row; 9322 to 9328
            ' are not loaded.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'9329', N'Outros trabalhadores não qualificados da indústria transformador'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'9331', N'Condutor de veículos accionados à mão ou ao pé'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'9332', N'Condutor de veículos de tracção animal'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'9333', N'Carregadores e descarregadores não qualificados de mercadorias'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'9334', N'Repositor de produtos em prateleiras'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'9411', N'Preparador de refeições rápidas'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'9412', N'Ajudante de cozinha'); ")
            ' 9510 and the 9520 below are single-code subgroups ending in 0, like 8350 and the 63x
            ' codes.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'9510', N'Prestador de serviços na rua'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'9520', N'Vendedor ambulante (excepto de alimentos) '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'9611', N'Trabalhador da recolha de resíduos'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'9612', N'Trabalhador da triagem de resíduos'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'9613', N'Cantoneiros de limpeza, empregados de lavabos e similares'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'9621', N'Estafetas, bagageiros e distribuidores '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'9622', N'Trabalhadores polivalentes'); ")
            ' At 106 characters this name produces a 188-character statement, the longest in the
            ' eighth batch.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'9623', N'Leitores de contadores e colectores de dinheiro, em máquinas de venda automática, parquímetros e similares'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'9624', N'Carregador de água e apanhador de lenha'); ")
            ' 9629 is the last of the numbered group 9 rows, but 9998 and 9999, whose codes are
            ' higher, come right after it in this batch.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'9629', N'Outras profissões elementares, n.e. '); ")
            ' 9998 and 9999 are not part of the numbered groups above. By their names, they are
            ' the entries for an unknown occupation and for having none. They sit between 9629 and
            ' the 0xxx rows only because of where they are appended.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'9998', N'Profissão Desconhecida'); ")
            ' Every code has four characters, so ORDER BY CodProf puts 9998 and 9999 after every
            ' other row. In insert order, though, they come before the 0xxx rows and all of groups
            ' 1 and 2.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'9999', N'Sem Profissão'); ")
            ' These codes keep their leading zero only because CodProf is VARCHAR. Converting
            ' CodProf to a number turns '0111' into 111, which no longer matches this table by
            ' string comparison. Sorted as text, the nine 0xxx codes (0111 to 0313) come before
            ' 1111. Their rows are split across the batch boundary below.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'0111', N'Oficiais da Marinha (NE)'); ")
            ' The nine 0xxx rows form three runs of three: 0111 to 0113, 0211 to 0213 and 0311 to
            ' 0313. Every one of their names ends in (NE).
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'0112', N'Oficiais do Exército (NE)'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'0113', N'Oficiais da Força Aérea (NE)'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'0211', N'Sargentos da Marinha (NE)'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'0212', N'Sargentos do Exército (NE)'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'0213', N'Sargentos da Força Aérea (NE)'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'0311', N'Praças da Marinha (NE)'); ")
            ' 0312 ends the eighth batch. After this call the table holds 0311 and 0312 but not
            ' yet 0313, which opens the ninth batch.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'0312', N'Praças do Exército (NE)') ")
            ' Eighth batch: 40 rows. It covers codes 9122 to 9629, then 9998 and 9999, then 0111
            ' to 0312, for 320 in total.
            Actualizacoes_Funcoes.ExecuteSQL(SubsonicProviderHelpers.Recorrente, sqlComm.ToString(), 6000)
            ' From this reset on, sqlComm is built for the ninth batch. That batch holds the last
            ' 0xxx code followed by the start of group 1.
            sqlComm = New StringBuilder()
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'0313', N'Praças da Força Aérea (NE)'); ")
            ' Group 1 starts here, after groups 3 to 9 and the 0xxx codes have already been
            ' loaded. Insert order does not follow code order.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'1111', N'Representantes do poder legislativo e de órgãos executivos '); ")
            ' All group 1 rows go into the ninth batch: 31 statements from 1111 to 1439. They are
            ' sent in the same call as 0313 and the first eight group 2 rows.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'1112', N'Dirigente superior da Administração Pública'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'1113', N'Chefe tradicional e chefe de aldeia'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'1114', N'Dirigente de organizações de interesse especial '); ")
            ' 1120 stands alone between 1114 and 1211. It is the first of three group 1 codes
            ' ending in 0; the others are 1330 and 1420.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'1120', N'Director geral e gestor executivo, de empresas '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'1211', N'Director financeiro'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'1212', N'Director de recursos humanos '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'1213', N'Directores de estratégia e planeamento '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'1219', N'Outros directores de serviços de negócios e de administração'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'1221', N'Directores de vendas e marketing'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'1222', N'Directores de publicidade e de relações públicas '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'1223', N'Directores de investigação e desenvolvimento'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'1311', N'Directores de produção na agricultura, produção animal e floresta'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'1312', N'Directores de produção na pesca e aquicultura'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'1321', N'Director das indústrias transformadoras'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'1322', N'Director das indústrias extractivas'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'1323', N'Director das indústrias de construção e de engenharia civil'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'1324', N'Directores de compras, transportes, armazenagem, distribuição e relacionados'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'1330', N'Directores dos serviços das tecnologias da informação e comunicação (TIC)'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'1341', N'Director dos serviços de cuidados de crianças'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'1342', N'Director dos serviços de saúde'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'1343', N'Director dos serviços de cuidados a pessoas idosas'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'1344', N'Director dos serviços de apoio social '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'1345', N'Director dos serviços de educação'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'1346', N'Director de sucursais de bancos, serviços financeiros e de seguros'); ")
            ' At 139 characters, this is the longest name in the ninth batch, and it makes a
            ' 221-character statement. It is still 116 characters short of the 255 that NomeProf
            ' allows.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'1349', N'Directores de outros serviços especializados e profissionais com funções de comando, direcção ou chefia, das forças e serviços de segurança'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'1411', N'Director e gerente, de hotéis e similares'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'1412', N'Director e gerente de restauração (restaurantes e similares)'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'1420', N'Directores e gerentes, do comércio a retalho e por grosso'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'1431', N'Director e gerente dos centros desportivos, recreativos e culturais'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'1439', N'Director e gerente de outros serviços, n.e. '); ")
            ' Group 2 begins here, after 1439, eight rows before the ninth batch is sent. Its
            ' remaining rows fill the tenth and eleventh batches and the final four-row call.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2111', N'Físicos e astrónomos'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2112', N'Meteorologista'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2113', N'Químico '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2114', N'Geólogos, geofísicos e oceanógrafos '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2120', N'Matemáticos, actuários, estaticistas e demógrafos'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2131', N'Biólogos, botânicos, zoólogos e especialistas relacionados'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2132', N'Engenheiros agrónomos, florestais e consultores das pescas '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2133', N'Especialista da protecção do ambiente') ")
            ' Ninth batch: 40 rows, code 0313 and then 1111 to 2133, 360 in total.
            Actualizacoes_Funcoes.ExecuteSQL(SubsonicProviderHelpers.Recorrente, sqlComm.ToString(), 6000)
            ' The tenth batch, built after this reset, holds only group 2 codes, 2141 to 2354, in
            ' code order. From here to the end of the method, insert order and code order agree.
            sqlComm = New StringBuilder()
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2141', N'Engenheiro industrial e de produção'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2142', N'Engenheiros civis'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2143', N'Engenheiro do ambiente'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2144', N'Engenheiro mecânico'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2145', N'Engenheiro químico '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2146', N'Engenheiros de minas, metalurgia e relacionados'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2149', N'Outros especialistas em engenharia (excepto electrotecnologia) '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2151', N'Engenheiro electrotécnico'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2152', N'Engenheiro electrónico'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2153', N'Engenheiro de telecomunicações'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2161', N'Arquitecto de edifícios'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2162', N'Arquitecto paisagista '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2163', N'Designers de produto, têxteis, moda e de interiores '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2164', N'Urbanista de cidade e tráfego'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2165', N'Cartógrafo, agrimensor, topógrafo e similares'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2166', N'Designer, gráfico ou de comunicação e multimédia'); ")
            ' 2211 and 2212 open the 22xx codes, and the whole range from 2211 to 2269 falls
            ' within this one batch.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2211', N'Médicos generalistas'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2212', N'Médicos especializados'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2221', N'Enfermeiros e enfermeiros especialistas (excepto em saúde materna e obstétrica)'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2222', N'Enfermeiro especialista em saúde materna e obstétrica'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2230', N'Especialista em medicina tradicional e alternativa'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2240', N'Profissional paramédico'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2250', N'Veterinário '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2261', N'Médicos dentistas e estomatologistas'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2262', N'Farmacêutico '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2263', N'Especialista em higiene e saúde, ambiental e laboral'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2264', N'Fisioterapeuta '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2265', N'Dietista e nutricionista '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2266', N'Audiologistas e terapeutas da fala'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2267', N'Optometrista e óptico oftálmico'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2269', N'Outros profissionais da saúde, n.e. '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2310', N'Professor dos ensinos universitário e superior'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2320', N'Professor dos ensinos, tecnológico, artístico e profissional'); ")
            ' The name holds 2º and 3º, with the ordinal character º after each digit, plus
            ' parentheses. None of these needs escaping in the literal. As with the accented
            ' letters, whether º survives storage depends on the column's code page.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2330', N'Professor dos ensinos básico (2º e 3º ciclos) e secundário'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2341', N'Professor do ensino básico (1º ciclo) '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2342', N'Educador de infância '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2351', N'Especialista em métodos de ensino '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2352', N'Professor do ensino especial'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2353', N'Outros professores de línguas '); ")
            ' This is the last row of the tenth batch. 2355, the next code in the same 235
            ' subgroup, starts the eleventh.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2354', N'Outros professores de música') ")

            ' Tenth batch: 40 rows, codes 2141 to 2354, 400 in total.
            Actualizacoes_Funcoes.ExecuteSQL(SubsonicProviderHelpers.Recorrente, sqlComm.ToString(), 6000)

            ' After the call above, 400 rows are in place. The builder replaced here carries the
            ' eleventh batch, and one more reset comes before the final call.
            sqlComm = New StringBuilder()

            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2355', N'Outros professores de arte '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2356', N'Formador em tecnologias de informação'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2359', N'Outros especialistas do ensino, n.e. '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2411', N'Contabilista, auditor, revisor oficial de contas e similares '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2412', N'Consultor financeiro e de investimentos'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2413', N'Analista financeiro '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2421', N'Analista em gestão e organização '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2422', N'Especialista em políticas da administração'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2423', N'Especialista em recursos humanos'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2424', N'Especialista em formação e desenvolvimento de recursos humanos'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2431', N'Especialista em publicidade e marketing '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2432', N'Especialista em relações públicas'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2433', N'Especialistas em vendas de material técnico e médico (excepto TIC)'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2434', N'Especialista em vendas de tecnologias de informação e comunicação (TIC)'); ")
            ' The 25xx codes, 2511 to 2529, all fall in this batch, with 2519 and 2529 as the
            ' catch-alls of their subgroups.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2511', N'Analista de sistemas'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2512', N'Programador de software'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2513', N'Programador Web e de multimédia '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2514', N'Programador de aplicações'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2519', N'Outros analistas e programadores, de software e aplicações'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2521', N'Administrador e especialista de concepção de base de dados '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2522', N'Administrador de sistemas '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2523', N'Especialista de redes informáticas'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2529', N'Outros especialistas em base de dados e redes'); ")
            ' 'Advogados e solicitadores' is 25 characters and is stored as 27 with its two
            ' trailing spaces. An SQL = test against the 25-character form matches; a VB = test
            ' does not.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2611', N'Advogados e solicitadores  '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2612', N'Magistrado (Judicial e do Ministério Público)'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2619', N'Outros especialistas em assuntos jurídicos'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2621', N'Arquivistas e curadores de museus'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2622', N'Bibliotecários e outros especialistas de informação relacionados'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2631', N'Economista '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2632', N'Sociólogos, antropólogos e especialistas relacionados'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2633', N'Filósofos, historiadores e especialistas de ciências políticas '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2634', N'Psicólogo '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2635', N'Especialista do trabalho social '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2636', N'Ministro de culto '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2641', N'Autor e escritor '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2642', N'Jornalista '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2643', N'Filólogos, tradutores, intérpretes e outros linguistas '); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2651', N'Artistas de artes visuais (plásticas)'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2652', N'Compositores, músicos e cantores '); ")
            ' 2653 ends the eleventh batch. Its 265 subgroup continues with 2654 to 2659, which
            ' the last, short batch loads.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2653', N'Bailarinos e coreógrafos') ")

            ' Eleventh batch: 40 rows, codes 2355 to 2653, 440 in total.
            Actualizacoes_Funcoes.ExecuteSQL(SubsonicProviderHelpers.Recorrente, sqlComm.ToString(), 6000)

            ' This is the last reset. The final builder gets only four statements, so the closing
            ' ExecuteSQL sends 576 characters, far less than the other batches.
            sqlComm = New StringBuilder()

            ' At 101 characters, this name gives a 183-character statement, the longest of the
            ' final four.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2654', N'Realizadores, encenadores, produtores e directores relacionados, de cinema, teatro, televisão e rádio'); ")
            ' 'Actor' has only five characters and no trailing space, so its statement is 87
            ' characters. The statement above it is 183 characters, yet each counts as one row
            ' toward the four of this batch.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2655', N'Actor'); ")
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2656', N'Locutor e apresentador, de rádio, de televisão e de outros meios de comunicação'); ")
            ' 2659 is the last row the method inserts and the catch-all of the 265 subgroup. It is
            ' not the highest code in the table: 9998 and 9999, loaded in the eighth batch, sort
            ' after it.
            sqlComm.Append("INSERT INTO [dbo].[Tmp_Profissoes] ([CodProf], [NomeProf]) VALUES (N'2659', N'Outros artistas e intérpretes criativos das artes do espectáculo') ")

            ' Last batch: only 4 rows, codes 2654 to 2659, bringing the table to 444 rows. Nothing
            ' follows it, so a row added after 2659 needs an Append before this call or a batch of
            ' its own.
            Actualizacoes_Funcoes.ExecuteSQL(SubsonicProviderHelpers.Recorrente, sqlComm.ToString(), 6000)

        End Sub

    End Class
End Namespace
