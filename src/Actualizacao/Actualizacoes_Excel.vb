' Loads reference lists from Excel workbooks in a MISI_Util folder into database tables reached
' through the Recorrente connection, with one shared method per sheet. Each method builds the
' workbook path from the site path or the application folder, returns quietly when the file is
' absent, and reads the sheet row by row through the Jet OLE DB provider. It then sends
' string-built SQL through Actualizacoes_Funcoes.ExecuteSQL. Disciplines, private schools and
' courses are inserted row by row, and the Verifica methods look up each code first. Schools and
' groupings are loaded into a staging table and then synced with an update, an insert and a
' delete. Errors are logged in web mode and shown in a message box otherwise.
Imports System.Data.OleDb

Namespace Actualizacao
''' <summary>
''' Holds only shared methods and keeps no state. None of the methods calls another, so the order in
''' which they run is left to the caller.
''' </summary>
Public Class Actualizacoes_Excel

    ''' <summary>
    ''' Inserts one D_DisciplinasMISI row for each sheet row that has a non-empty discipline name.
    ''' It then sets fixed CodDisc values on fixed primary keys and adds two columns to
    ''' C_Disciplina. Unlike VerificaNovasDisciplinasMISI, it looks nothing up before inserting, so
    ''' each call adds every qualifying row again.
    ''' </summary>
    Public Shared Sub ColocaDisciplinasMISI(ByVal VersaoWeb As Boolean, ByVal CaminhoSite As String)
        Dim Caminho As String = ""
        If VersaoWeb Then
            ' The web path is appended directly to CaminhoSite, so CaminhoSite must end with a
            ' separator. The desktop branch adds its own backslash.
            Caminho = CaminhoSite & "MISI_Util\MISI_Tab_Completa_Disciplinas"
        Else
            Caminho = My.Application.Info.DirectoryPath & "\MISI_Util\MISI_Tab_Completa_Disciplinas"
        End If

        ' A missing workbook ends the method silently: nothing is logged and no table is touched.
        If FileIO.FileSystem.FileExists(Caminho) = False Then Exit Sub

        ' Jet reads the file as an Excel 8.0 workbook. With no HDR setting the provider treats the
        ' first sheet row as column names, so data starts at the second row, and the loop below
        ' reads columns by position. The Jet 4.0 provider is available only to 32-bit processes.
        Dim strCon As String = "Provider=Microsoft.Jet.OleDb.4.0;data source=" & Caminho & ";Extended Properties=Excel 8.0;"
        Dim cn As New OleDbConnection(strCon)
        Dim strSql As String = "Select * From [Tab_Completa_Disciplinas$]"
        Dim cmd As New OleDbCommand(strSql, cn)
        Try
            Dim SQL As String

            ' If the file can't be opened as a workbook, the exception goes straight to the Catch
            ' below and nothing is inserted.
            cn.Open()
            Dim dr As OleDb.OleDbDataReader
            dr = cmd.ExecuteReader()
            While dr.Read
                ' Every field starts empty, so a blank cell, which arrives as DBNull, is stored as
                ' an empty string rather than NULL. For the same reason a row with no code gets
                ' CodigoMISI 0.
                Dim CodigoMISI As Integer = 0
                Dim Disciplina As String = ""
                Dim TemParametro As String = ""
                Dim Obs As String = ""
                Dim Pre_Escolar As String = ""
                Dim BasReg_1C As String = ""
                Dim BasReg_2C As String = ""
                Dim BasReg_3C As String = ""
                Dim BasRec_1C As String = ""
                Dim BasRec_2C As String = ""
                Dim BasRec_3C As String = ""
                Dim Sec_RegularCursosGeral As String = ""
                Dim Sec_RegularCursosCH As String = ""
                Dim Sec_RegularCursosTecnologicos As String = ""
                Dim Sec_RegularArtistico As String = ""
                Dim Sec_PlanosProprios As String = ""
                Dim Sec_Profissional As String = ""
                Dim Sec_Recorrente_Cursos_CH As String = ""
                Dim Sec_Recorrente_Cursos_Tecnologicos As String = ""
                Dim Sec_Recorrente_Artistico As String = ""
                Dim CEF As String = ""
                Dim EFA As String = ""
                Dim Artistico_Musica As String = ""
                Dim Artistico_Danca As String = ""
                Dim CET As String = ""

                ' These assignments rely on implicit conversion. A non-numeric code in column 0
                ' throws, which jumps to the Catch, stops the loop and leaves the rows already
                ' inserted in place.
                If dr.GetValue(0) IsNot DBNull.Value Then CodigoMISI = dr.GetValue(0)
                If dr.GetValue(1) IsNot DBNull.Value Then Disciplina = dr.GetValue(1)
                If dr.GetValue(2) IsNot DBNull.Value Then TemParametro = dr.GetValue(2)
                If dr.GetValue(3) IsNot DBNull.Value Then Obs = dr.GetValue(3)
                If dr.GetValue(4) IsNot DBNull.Value Then Pre_Escolar = dr.GetValue(4)
                If dr.GetValue(5) IsNot DBNull.Value Then BasReg_1C = dr.GetValue(5)
                If dr.GetValue(6) IsNot DBNull.Value Then BasReg_2C = dr.GetValue(6)
                If dr.GetValue(7) IsNot DBNull.Value Then BasReg_3C = dr.GetValue(7)
                If dr.GetValue(8) IsNot DBNull.Value Then BasRec_1C = dr.GetValue(8)
                If dr.GetValue(9) IsNot DBNull.Value Then BasRec_2C = dr.GetValue(9)
                If dr.GetValue(10) IsNot DBNull.Value Then BasRec_3C = dr.GetValue(10)
                If dr.GetValue(11) IsNot DBNull.Value Then Sec_RegularCursosGeral = dr.GetValue(11)
                If dr.GetValue(12) IsNot DBNull.Value Then Sec_RegularCursosCH = dr.GetValue(12)
                If dr.GetValue(13) IsNot DBNull.Value Then Sec_RegularCursosTecnologicos = dr.GetValue(13)
                If dr.GetValue(14) IsNot DBNull.Value Then Sec_RegularArtistico = dr.GetValue(14)
                If dr.GetValue(15) IsNot DBNull.Value Then Sec_PlanosProprios = dr.GetValue(15)
                If dr.GetValue(16) IsNot DBNull.Value Then Sec_Profissional = dr.GetValue(16)
                If dr.GetValue(17) IsNot DBNull.Value Then Sec_Recorrente_Cursos_CH = dr.GetValue(17)
                If dr.GetValue(18) IsNot DBNull.Value Then Sec_Recorrente_Cursos_Tecnologicos = dr.GetValue(18)
                If dr.GetValue(19) IsNot DBNull.Value Then Sec_Recorrente_Artistico = dr.GetValue(19)
                If dr.GetValue(20) IsNot DBNull.Value Then CEF = dr.GetValue(20)
                If dr.GetValue(21) IsNot DBNull.Value Then EFA = dr.GetValue(21)
                If dr.GetValue(22) IsNot DBNull.Value Then Artistico_Musica = dr.GetValue(22)
                If dr.GetValue(23) IsNot DBNull.Value Then Artistico_Danca = dr.GetValue(23)
                If dr.GetValue(24) IsNot DBNull.Value Then CET = dr.GetValue(24)


                SQL = ""
                ' Each text value has its single quotes doubled before it is wrapped in quotes, so
                ' a'b becomes 'a''b'. The code goes in as a bare number.
                SQL = "INSERT INTO D_DisciplinasMISI (CodDisc, Disciplina, TemParametro, Observacoes, PreEscolar, BasReg1C, BasReg2C, BasReg3C, BasRec1C, BasRec2C, BasRec3C, Sec_Regular_CursosGeral, Sec_Regular_CursosCH, Sec_Regular_CursosTecnologicos, Sec_Regular_Artistico, Sec_PlanosProprios, Sec_Profissional, Sec_Recorrente_CursosCH, Sec_Recorrente_CursosTecnologicos "
                ' Both audit dates are today's date written as dd-MM-yyyy and read back with SQL
                ' Server style 105, which uses the same day-month-year order. Day and month
                ' therefore can't be swapped whatever the server language, and the time of day is
                ' dropped.
                SQL &= ", Sec_Recorrente_Artistico, CEF, EFA, Artistico_Musica, Artistico_Danca, CET, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) " & _
                "VALUES (" & CodigoMISI & ", '" & Disciplina.Replace("'", "''") & "', '" & TemParametro.Replace("'", "''") & "', '" & Obs.Replace("'", "''") & "', '" & Pre_Escolar.Replace("'", "''") & "', '" & BasReg_1C.Replace("'", "''") & "', '" & BasReg_2C.Replace("'", "''") & "', '" & BasReg_3C.Replace("'", "''") & "', '" & BasRec_1C.Replace("'", "''") & "', '" & BasRec_2C.Replace("'", "''") & "', '" & BasRec_3C.Replace("'", "''") & "', '" & Sec_RegularCursosGeral.Replace("'", "''") & "', '" & Sec_RegularCursosCH.Replace("'", "''") & "', '" & Sec_RegularCursosTecnologicos.Replace("'", "''") & "', "
                SQL &= "'" & Sec_RegularArtistico.Replace("'", "''") & "', '" & Sec_PlanosProprios.Replace("'", "''") & "', '" & Sec_Profissional.Replace("'", "''") & "', '" & Sec_Recorrente_Cursos_CH.Replace("'", "''") & "', '" & Sec_Recorrente_Cursos_Tecnologicos.Replace("'", "''") & "', '" & Sec_Recorrente_Artistico.Replace("'", "''") & "', '" & CEF.Replace("'", "''") & "', '" & EFA.Replace("'", "''") & "', '" & Artistico_Musica.Replace("'", "''") & "', '" & Artistico_Danca.Replace("'", "''") & "', '" & CET.Replace("'", "''") & "', CONVERT(DATETIME,'" & Date.Now.ToString("dd-MM-yyyy") & "',105), 'INOVAR_TRUNCATURA', CONVERT(DATETIME,'" & Date.Now.ToString("dd-MM-yyyy") & "',105), 'INOVAR_TRUNCATURA')"

                ' A row with an empty discipline name is skipped, and the SQL built for it is
                ' discarded.
                If Disciplina <> "" Then Actualizacoes_Funcoes.ExecuteSQL(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, SQL)
            End While
            ' The Excel reader is closed before the fix-ups below. Those go through ExecuteSQL on
            ' the Recorrente provider, not through this OLE DB connection.
            dr.Close()

            SQL = ""
            ' Ten statements joined with semicolons go to the server as one batch after all the
            ' inserts. Each sets a fixed CodDisc on a fixed primary key, and one whose key doesn't
            ' exist changes no row.
            SQL = "UPDATE D_DisciplinasMISI SET CodDisc = 72301 WHERE (PK_DisciplinasMISI = 153); "
            SQL &= "UPDATE D_DisciplinasMISI SET CodDisc = 34303 WHERE (PK_DisciplinasMISI = 214); "
            SQL &= "UPDATE D_DisciplinasMISI SET CodDisc = 81301 WHERE (PK_DisciplinasMISI = 226); "
            SQL &= "UPDATE D_DisciplinasMISI SET CodDisc = 52338 WHERE (PK_DisciplinasMISI = 305); "
            SQL &= "UPDATE D_DisciplinasMISI SET CodDisc = 85102 WHERE (PK_DisciplinasMISI = 476); "
            SQL &= "UPDATE D_DisciplinasMISI SET CodDisc = 14201 WHERE (PK_DisciplinasMISI = 489); "
            SQL &= "UPDATE D_DisciplinasMISI SET CodDisc = 44206 WHERE (PK_DisciplinasMISI = 520); "
            SQL &= "UPDATE D_DisciplinasMISI SET CodDisc = 14202 WHERE (PK_DisciplinasMISI = 567); "
            SQL &= "UPDATE D_DisciplinasMISI SET CodDisc = 52019 WHERE (PK_DisciplinasMISI = 607); "
            SQL &= "UPDATE D_DisciplinasMISI SET CodDisc = 85101 WHERE (PK_DisciplinasMISI = 804) "

            Actualizacoes_Funcoes.ExecuteSQL(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, SQL)

            ' CriaCampo is given a column name, a table and a SQL type, and both new columns are
            ' declared NULL. These calls run only if every step above succeeded, because any
            ' exception skips straight to the Catch.
            Actualizacoes_Funcoes.CriaCampo("Cod_MISI", "C_Disciplina", "INT NULL")
            Actualizacoes_Funcoes.CriaCampo("PodeMexerCodMISI", "C_Disciplina", "BIT NULL")

        Catch v As Exception
            ' Web mode writes the full exception text to the log under this method's label.
            ' Desktop mode shows it in a blocking message box.
            If VersaoWeb Then
                ActualizacaoService.EscreveLogErro("Coloca Disciplinas MISI", v.ToString)
            Else
                MsgBox(v.ToString)
            End If

        Finally
            ' This runs whether or not an exception occurred, so the workbook connection is
            ' released in both cases.
            cn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Applies the update workbook only while no D_DisciplinasMISI row has CodigoDiscReferencia as
    ''' its code. Each sheet row is then inserted when its code is new. When the code already
    ''' exists, the row only rewrites that discipline's name and TemParametro, and the other columns
    ''' stay as they are.
    ''' </summary>
    Public Shared Sub VerificaNovasDisciplinasMISI(ByVal VersaoWeb As Boolean, ByVal CaminhoSite As String, ByVal CodigoDiscReferencia As String)

        Dim Caminho As String = ""

        Dim SQL As String = ""
        ' CodigoDiscReferencia is placed unquoted into the query, so it must be a number. This
        ' check runs outside the Try block, so the handler below doesn't log a failure here.
        SQL = "SELECT PK_DisciplinasMISI FROM D_DisciplinasMISI WHERE (CodDisc = " & CodigoDiscReferencia & ") GROUP BY PK_DisciplinasMISI"
        Dim ds As DataSet = Actualizacoes_Funcoes.GetDataSet(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, SQL)
        ' Any matching row ends the method before the workbook is located. Once the reference code
        ' is stored, later calls do nothing.
        If ds.Tables(0).Rows.Count > 0 Then Exit Sub


        If VersaoWeb Then
            Caminho = CaminhoSite & "MISI_Util\MISI_Tab_Completa_Disciplinas_Update"
        Else
            Caminho = My.Application.Info.DirectoryPath & "\MISI_Util\MISI_Tab_Completa_Disciplinas_Update"
        End If

        ' A missing update workbook ends the method silently.
        If FileIO.FileSystem.FileExists(Caminho) = False Then Exit Sub

        Dim strCon As String = "Provider=Microsoft.Jet.OleDb.4.0;data source=" & Caminho & ";Extended Properties=Excel 8.0;"
        Dim cn As New OleDbConnection(strCon)
        Dim strSql As String = "Select * From [Tab_Completa_Disciplinas_Update$] "
        Dim cmd As New OleDbCommand(strSql, cn)
        Try
            cn.Open()
            Dim dr As OleDb.OleDbDataReader
            dr = cmd.ExecuteReader()
            While dr.Read
                Dim CodigoMISI As Integer = 0
                Dim Disciplina As String = ""
                Dim TemParametro As String = ""
                Dim Obs As String = ""
                Dim Pre_Escolar As String = ""
                Dim BasReg_1C As String = ""
                Dim BasReg_2C As String = ""
                Dim BasReg_3C As String = ""
                Dim BasRec_1C As String = ""
                Dim BasRec_2C As String = ""
                Dim BasRec_3C As String = ""
                Dim Sec_RegularCursosGeral As String = ""
                Dim Sec_RegularCursosCH As String = ""
                Dim Sec_RegularCursosTecnologicos As String = ""
                Dim Sec_RegularArtistico As String = ""
                Dim Sec_PlanosProprios As String = ""
                Dim Sec_Profissional As String = ""
                Dim Sec_Recorrente_Cursos_CH As String = ""
                Dim Sec_Recorrente_Cursos_Tecnologicos As String = ""
                Dim Sec_Recorrente_Artistico As String = ""
                Dim CEF As String = ""
                Dim EFA As String = ""
                Dim Artistico_Musica As String = ""
                Dim Artistico_Danca As String = ""
                Dim CET As String = ""

                If dr.GetValue(0) IsNot DBNull.Value Then CodigoMISI = dr.GetValue(0)
                If dr.GetValue(1) IsNot DBNull.Value Then Disciplina = dr.GetValue(1)
                If dr.GetValue(2) IsNot DBNull.Value Then TemParametro = dr.GetValue(2)
                If dr.GetValue(3) IsNot DBNull.Value Then Obs = dr.GetValue(3)
                If dr.GetValue(4) IsNot DBNull.Value Then Pre_Escolar = dr.GetValue(4)
                If dr.GetValue(5) IsNot DBNull.Value Then BasReg_1C = dr.GetValue(5)
                If dr.GetValue(6) IsNot DBNull.Value Then BasReg_2C = dr.GetValue(6)
                If dr.GetValue(7) IsNot DBNull.Value Then BasReg_3C = dr.GetValue(7)
                If dr.GetValue(8) IsNot DBNull.Value Then BasRec_1C = dr.GetValue(8)
                If dr.GetValue(9) IsNot DBNull.Value Then BasRec_2C = dr.GetValue(9)
                If dr.GetValue(10) IsNot DBNull.Value Then BasRec_3C = dr.GetValue(10)
                If dr.GetValue(11) IsNot DBNull.Value Then Sec_RegularCursosGeral = dr.GetValue(11)
                If dr.GetValue(12) IsNot DBNull.Value Then Sec_RegularCursosCH = dr.GetValue(12)
                If dr.GetValue(13) IsNot DBNull.Value Then Sec_RegularCursosTecnologicos = dr.GetValue(13)
                If dr.GetValue(14) IsNot DBNull.Value Then Sec_RegularArtistico = dr.GetValue(14)
                If dr.GetValue(15) IsNot DBNull.Value Then Sec_PlanosProprios = dr.GetValue(15)
                If dr.GetValue(16) IsNot DBNull.Value Then Sec_Profissional = dr.GetValue(16)
                If dr.GetValue(17) IsNot DBNull.Value Then Sec_Recorrente_Cursos_CH = dr.GetValue(17)
                If dr.GetValue(18) IsNot DBNull.Value Then Sec_Recorrente_Cursos_Tecnologicos = dr.GetValue(18)
                If dr.GetValue(19) IsNot DBNull.Value Then Sec_Recorrente_Artistico = dr.GetValue(19)
                If dr.GetValue(20) IsNot DBNull.Value Then CEF = dr.GetValue(20)
                If dr.GetValue(21) IsNot DBNull.Value Then EFA = dr.GetValue(21)
                If dr.GetValue(22) IsNot DBNull.Value Then Artistico_Musica = dr.GetValue(22)
                If dr.GetValue(23) IsNot DBNull.Value Then Artistico_Danca = dr.GetValue(23)
                If dr.GetValue(24) IsNot DBNull.Value Then CET = dr.GetValue(24)


                SQL = ""
                ' Each sheet row costs one lookup query. GROUP BY returns each matching primary
                ' key once.
                SQL = "SELECT PK_DisciplinasMISI FROM D_DisciplinasMISI WHERE (CodDisc = " & CodigoMISI & ") GROUP BY PK_DisciplinasMISI"
                Dim dsDados As DataSet = Actualizacoes_Funcoes.GetDataSet(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, SQL)
                ' A row with an empty name is neither inserted nor used for an update, even when
                ' its code exists.
                If Disciplina <> "" Then
                    ' Worked case: code 12345 with no match inserts a full row, while the same
                    ' code already stored under key 7 leads to an UPDATE of key 7 only. A named
                    ' row with an empty code cell is matched or inserted as CodDisc 0.
                    If dsDados.Tables(0).Rows.Count = 0 Then
                        SQL = "INSERT INTO D_DisciplinasMISI (CodDisc, Disciplina, TemParametro, Observacoes, PreEscolar, BasReg1C, BasReg2C, BasReg3C, BasRec1C, BasRec2C, BasRec3C, Sec_Regular_CursosGeral, Sec_Regular_CursosCH, Sec_Regular_CursosTecnologicos, Sec_Regular_Artistico, Sec_PlanosProprios, Sec_Profissional, Sec_Recorrente_CursosCH, Sec_Recorrente_CursosTecnologicos "
                        SQL &= ", Sec_Recorrente_Artistico, CEF, EFA, Artistico_Musica, Artistico_Danca, CET, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) " & _
                        "VALUES (" & CodigoMISI & ", '" & Disciplina.Replace("'", "''") & "', '" & TemParametro.Replace("'", "''") & "', '" & Obs.Replace("'", "''") & "', '" & Pre_Escolar.Replace("'", "''") & "', '" & BasReg_1C.Replace("'", "''") & "', '" & BasReg_2C.Replace("'", "''") & "', '" & BasReg_3C.Replace("'", "''") & "', '" & BasRec_1C.Replace("'", "''") & "', '" & BasRec_2C.Replace("'", "''") & "', '" & BasRec_3C.Replace("'", "''") & "', '" & Sec_RegularCursosGeral.Replace("'", "''") & "', '" & Sec_RegularCursosCH.Replace("'", "''") & "', '" & Sec_RegularCursosTecnologicos.Replace("'", "''") & "', "
                        SQL &= "'" & Sec_RegularArtistico.Replace("'", "''") & "', '" & Sec_PlanosProprios.Replace("'", "''") & "', '" & Sec_Profissional.Replace("'", "''") & "', '" & Sec_Recorrente_Cursos_CH.Replace("'", "''") & "', '" & Sec_Recorrente_Cursos_Tecnologicos.Replace("'", "''") & "', '" & Sec_Recorrente_Artistico.Replace("'", "''") & "', '" & CEF.Replace("'", "''") & "', '" & EFA.Replace("'", "''") & "', '" & Artistico_Musica.Replace("'", "''") & "', '" & Artistico_Danca.Replace("'", "''") & "', '" & CET.Replace("'", "''") & "', CONVERT(DATETIME,'" & Date.Now.ToString("dd-MM-yyyy") & "',105), 'INOVAR_TRUNCATURA', CONVERT(DATETIME,'" & Date.Now.ToString("dd-MM-yyyy") & "',105), 'INOVAR_TRUNCATURA')"
                    Else
                        ' When several rows share the code, only the first key returned is
                        ' updated. The lookup has no ORDER BY, so which key comes first is up to
                        ' the server.
                        SQL = "UPDATE D_DisciplinasMISI SET Disciplina = '" & Disciplina.Replace("'", "''") & "', TemParametro = '" & TemParametro.Replace("'", "''") & "' WHERE (PK_DisciplinasMISI = " & CInt(dsDados.Tables(0).Rows(0).Item(0)) & ")"
                    End If

                    Actualizacoes_Funcoes.ExecuteSQL(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, SQL)
                End If
            End While
            dr.Close()

        Catch v As Exception
            If VersaoWeb Then
                ' An error here stops the remaining sheet rows from being processed, and rows
                ' already written stay.
                ActualizacaoService.EscreveLogErro("Verifica Novas Disciplinas MISI", v.ToString)
            Else
                MsgBox(v.ToString)
            End If

        Finally
            cn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Copies every row of the private-schools sheet into D_EscolasPrivadoMISI, left-padding the
    ''' school code with zeros to seven characters. There is no lookup and no empty-row filter, so
    ''' each call inserts every sheet row again.
    ''' </summary>
    Public Shared Sub ColocaEscolasPrivadasMISI(ByVal VersaoWeb As Boolean, ByVal CaminhoSite As String)
        Dim Caminho As String = ""
        If VersaoWeb Then
            Caminho = CaminhoSite & "MISI_Util\MISI_EscolasPrivadas"
        Else
            Caminho = My.Application.Info.DirectoryPath & "\MISI_Util\MISI_EscolasPrivadas"
        End If

        If FileIO.FileSystem.FileExists(Caminho) = False Then Exit Sub

        Dim strCon As String = "Provider=Microsoft.Jet.OleDb.4.0;data source=" & Caminho & ";Extended Properties=Excel 8.0;"
        Dim cn As New OleDbConnection(strCon)
        Dim strSql As String = "Select * From [MISI_EscolasPrivadas$]"
        Dim cmd As New OleDbCommand(strSql, cn)
        Try
            Dim SQL As String

            cn.Open()
            Dim dr As OleDb.OleDbDataReader
            dr = cmd.ExecuteReader()
            While dr.Read
                Dim Codigo As String = ""
                Dim Designacao As String = ""
                Dim DRE As String = ""
                ' The code is converted to text, and a code stored as a number arrives without
                ' leading zeros, which the padding below supplies.
                If dr.GetValue(0) IsNot DBNull.Value Then Codigo = dr.GetValue(0)
                If dr.GetValue(1) IsNot DBNull.Value Then Designacao = dr.GetValue(1)
                If dr.GetValue(2) IsNot DBNull.Value Then DRE = dr.GetValue(2)

                Dim CodigoLength As Integer = Codigo.Length
                ' Prepends one zero for each position from Length+1 to 7. For example, '1234'
                ' (length 4) gets three zeros and becomes '0001234'. A code of seven or more
                ' characters is left as it is, and an empty cell becomes '0000000'.
                For i As Integer = CodigoLength + 1 To 7
                    Codigo = "0" & Codigo
                Next

                SQL = ""
                ' All three values are stored as quoted text with their single quotes doubled.
                SQL = "INSERT INTO D_EscolasPrivadoMISI (Codigo, Designacao, DRE) VALUES ('" & Codigo.Replace("'", "''") & "', '" & Designacao.Replace("'", "''") & "', '" & DRE.Replace("'", "''") & "')"

                Actualizacoes_Funcoes.ExecuteSQL(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, SQL)
            End While
            dr.Close()

        Catch v As Exception
            If VersaoWeb Then
                ActualizacaoService.EscreveLogErro("Coloca Escolas Privadas MISI", v.ToString)
            Else
                MsgBox(v.ToString)
            End If
        Finally
            cn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Inserts one D_CursosCEF_EFA_Prof_MEMISI row for every sheet row, with no existence check.
    ''' VerificaNovosCursosCEF_EFA_Prof_MISI reads the same workbook and inserts only the codes that
    ''' are missing.
    ''' </summary>
    Public Shared Sub ColocaCursosCEF_EFA_Prof_MISI(ByVal VersaoWeb As Boolean, ByVal CaminhoSite As String)
        Dim Caminho As String = ""
        If VersaoWeb Then
            Caminho = CaminhoSite & "MISI_Util\MISI_CursosCEF_EFA_Prof"
        Else
            Caminho = My.Application.Info.DirectoryPath & "\MISI_Util\MISI_CursosCEF_EFA_Prof"
        End If

        If FileIO.FileSystem.FileExists(Caminho) = False Then Exit Sub

        Dim strCon As String = "Provider=Microsoft.Jet.OleDb.4.0;data source=" & Caminho & ";Extended Properties=Excel 8.0;"
        Dim cn As New OleDbConnection(strCon)
        Dim strSql As String = "Select * From [MISI_CursosCEF_EFA_Prof$]"
        Dim cmd As New OleDbCommand(strSql, cn)
        Try
            Dim SQL As String
            cn.Open()
            Dim dr As OleDb.OleDbDataReader
            dr = cmd.ExecuteReader()
            While dr.Read
                Dim CodigoMISI As String = ""
                Dim Descricao As String = ""
                ' The code is kept as text but placed unquoted in the INSERT, so the cell must
                ' hold a number.
                If dr.GetValue(0) IsNot DBNull.Value Then CodigoMISI = dr.GetValue(0)
                If dr.GetValue(1) IsNot DBNull.Value Then Descricao = dr.GetValue(1)

                SQL = ""
                ' The audit user marker here is written with a hyphen, while the discipline
                ' inserts use an underscore, which matters when filtering on CreatedBy. Both dates
                ' use the day-month-year form that style 105 reads.
                SQL = "INSERT INTO D_CursosCEF_EFA_Prof_MEMISI (CodigoMISI, Descricao, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (" & CodigoMISI & ", '" & Descricao.Replace("'", "''") & "', CONVERT(DATETIME,'" & Date.Now.ToString("dd-MM-yyyy") & "', 105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now.ToString("dd-MM-yyyy") & "', 105), 'INOVAR-TRUNCATURA')"

                Actualizacoes_Funcoes.ExecuteSQL(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, SQL)
            End While
            dr.Close()

        Catch v As Exception
            If VersaoWeb Then
                ActualizacaoService.EscreveLogErro("Coloca Cursos CEF, EFA, e PROF. MISI", v.ToString)
            Else
                MsgBox(v.ToString)
            End If
        Finally
            cn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Inserts only courses whose codes are not yet stored. The stored codes first filter the sheet
    ''' query itself, and each remaining row is then looked up again before it is inserted.
    ''' </summary>
    Public Shared Sub VerificaNovosCursosCEF_EFA_Prof_MISI(ByVal VersaoWeb As Boolean, ByVal CaminhoSite As String)
        Dim Caminho As String = ""
        If VersaoWeb Then
            Caminho = CaminhoSite & "MISI_Util\MISI_CursosCEF_EFA_Prof"
        Else
            Caminho = My.Application.Info.DirectoryPath & "\MISI_Util\MISI_CursosCEF_EFA_Prof"
        End If

        ' Here the file check comes before any database query, so a missing workbook costs no
        ' lookup.
        If FileIO.FileSystem.FileExists(Caminho) = False Then Exit Sub

        Dim SQL As String = ""
        SQL = "SELECT CodigoMISI FROM D_CursosCEF_EFA_Prof_MEMISI "
        Dim ds As DataSet = Actualizacoes_Funcoes.GetDataSet(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, SQL)
        ' The list starts with -1 so it is never empty. Stored codes 10 and 20 give '(-1, 10,
        ' 20)', and an empty table gives '(-1)'; both are valid inside NOT IN. This query and the
        ' list building run outside the Try block.
        Dim SQLNotIn As String = "(-1"
        For Each dr As DataRow In ds.Tables(0).Rows
            SQLNotIn = SQLNotIn & ", " & CStr(dr("CodigoMISI")) & ""
        Next
        SQLNotIn = SQLNotIn & ")"

        Dim strCon As String = "Provider=Microsoft.Jet.OleDb.4.0;data source=" & Caminho & ";Extended Properties=Excel 8.0;"
        Dim cn As New OleDbConnection(strCon)
        ' Jet evaluates this filter against a sheet column headed CodCurso, so it depends on the
        ' header row naming that column, while the values below are read by position.
        Dim strSql As String = "Select * From [MISI_CursosCEF_EFA_Prof$] WHERE ([CodCurso] NOT IN " & SQLNotIn & ")"
        Dim cmd As New OleDbCommand(strSql, cn)
        Try
            cn.Open()
            Dim dr As OleDb.OleDbDataReader
            dr = cmd.ExecuteReader()
            While dr.Read
                Dim CodigoMISI As String = ""
                Dim Descricao As String = ""
                If dr.GetValue(0) IsNot DBNull.Value Then CodigoMISI = dr.GetValue(0)
                If dr.GetValue(1) IsNot DBNull.Value Then Descricao = dr.GetValue(1)

                SQL = ""
                ' This second lookup still matters when the sheet lists the same new code twice.
                ' The first copy is inserted, this query then finds it, and the second copy is
                ' skipped.
                SQL = "SELECT PK_CursoCEF_EFA_Prof_MEMISI FROM D_CursosCEF_EFA_Prof_MEMISI WHERE (CodigoMISI = " & CodigoMISI & ") GROUP BY PK_CursoCEF_EFA_Prof_MEMISI"
                Dim dsDados As DataSet = Actualizacoes_Funcoes.GetDataSet(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, SQL)
                ' A row is inserted only when no stored row has its code and its description is
                ' non-empty. And evaluates both sides, which is harmless here.
                If dsDados.Tables(0).Rows.Count = 0 And Descricao <> "" Then
                    SQL = "INSERT INTO D_CursosCEF_EFA_Prof_MEMISI (CodigoMISI, Descricao, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (" & CodigoMISI & ", '" & Descricao.Replace("'", "''") & "', CONVERT(DATETIME,'" & Date.Now.ToString("dd-MM-yyyy") & "', 105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now.ToString("dd-MM-yyyy") & "', 105), 'INOVAR-TRUNCATURA')"

                    Actualizacoes_Funcoes.ExecuteSQL(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, SQL)
                End If
            End While
            dr.Close()

        Catch v As Exception
            If VersaoWeb Then
                ' This handler logs under the same label as ColocaCursosCEF_EFA_Prof_MISI, so log
                ' entries from the two methods read alike.
                ActualizacaoService.EscreveLogErro("Coloca Cursos CEF, EFA, e PROF. MISI", v.ToString)
            Else
                MsgBox(v.ToString)
            End If
        Finally
            cn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the MISI_Escolas sheet into D_EscolasMISI. The sheet is loaded into a staging table;
    ''' then matching codes are updated, new codes inserted and codes missing from the sheet
    ''' deleted, and the staging table is dropped. The staging table is set up outside any Try
    ''' block.
    ''' </summary>
    Public Shared Sub ActualizaEscolasMISI(ByVal VersaoWeb As Boolean, ByVal CaminhoSite As String)
        Dim Caminho As String = ""
        Dim SQL As String = ""

        ' If the staging table already exists it is reused after emptying it, so rows left in it
        ' from an earlier run do not take part in the sync below.
        If Actualizacoes_Funcoes.VerificaExisteTabela("D_EscolasMISI_TMP") = False Then
            ' Every staging column is nullable, so Agrup_ID can stay NULL for schools whose
            ' grouping cell is empty.
            SQL = "CREATE TABLE [dbo].[D_EscolasMISI_TMP] (Cod_Escola INT NULL, Agrup_ID INT NULL, Nome VARCHAR(255) NULL, Sede VARCHAR(50) NULL, Freguesia VARCHAR(50) NULL)"
            Actualizacoes_Funcoes.ExecuteSQL(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, SQL)
        Else
            SQL = "DELETE FROM D_EscolasMISI_TMP"
            Actualizacoes_Funcoes.ExecuteSQL(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, SQL)
        End If

        If VersaoWeb Then
            Caminho = CaminhoSite & "MISI_Util\MISI_Escolas"
        Else
            Caminho = My.Application.Info.DirectoryPath & "\MISI_Util\MISI_Escolas"
        End If

        ' The staging table is prepared before this check. When the workbook is missing, the
        ' method exits with D_EscolasMISI_TMP present and empty and D_EscolasMISI untouched.
        If FileIO.FileSystem.FileExists(Caminho) = False Then Exit Sub

        Dim strCon As String = "Provider=Microsoft.Jet.OleDb.4.0;data source=" & Caminho & ";Extended Properties=Excel 8.0;"
        Dim cn As New OleDbConnection(strCon)
        Dim strSql As String = "Select * From [MISI_Escolas$]"
        Dim cmd As New OleDbCommand(strSql, cn)

        Try
            cn.Open()
            Dim dr As OleDb.OleDbDataReader
            dr = cmd.ExecuteReader()
            While dr.Read
                Dim Cod As String = ""
                Dim Agrup_ID As String = ""
                Dim Nome As String = ""
                Dim Sede As String = ""
                Dim Freguesia As String = ""

                If dr.GetValue(0) IsNot DBNull.Value Then Cod = dr.GetValue(0)
                If dr.GetValue(1) IsNot DBNull.Value Then Agrup_ID = dr.GetValue(1)
                If dr.GetValue(2) IsNot DBNull.Value Then Nome = dr.GetValue(2)
                If dr.GetValue(3) IsNot DBNull.Value Then Sede = dr.GetValue(3)
                If dr.GetValue(4) IsNot DBNull.Value Then Freguesia = dr.GetValue(4)

                ' Rows without a school code are skipped, so every staged row carries a code.
                If Cod <> "" Then
                    ' An empty grouping cell leaves Agrup_ID out of the INSERT, so it stays NULL.
                    ' Otherwise the grouping is placed unquoted and must be numeric.
                    If Agrup_ID = "" Then
                        ' Nome goes through FazTextoSQL, while Sede and Freguesia only have their
                        ' single quotes doubled.
                        SQL = "INSERT INTO D_EscolasMISI_TMP (Cod_Escola, Nome, Sede, Freguesia) VALUES (" & Cod & ", '" & Actualizacoes_Funcoes.FazTextoSQL(Nome) & "', '" & Sede.Replace("'", "''") & "', '" & Freguesia.Replace("'", "''") & "')"
                    Else
                        SQL = "INSERT INTO D_EscolasMISI_TMP (Cod_Escola, Agrup_ID, Nome, Sede, Freguesia) VALUES (" & Cod & ", " & Agrup_ID & ", '" & Actualizacoes_Funcoes.FazTextoSQL(Nome) & "', '" & Sede.Replace("'", "''") & "', '" & Freguesia.Replace("'", "''") & "')"
                    End If
                    Actualizacoes_Funcoes.ExecuteSQL(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, SQL)
                End If
            End While
            dr.Close()

        Catch v As Exception
            If VersaoWeb Then
                ActualizacaoService.EscreveLogErro("Actualiza Escolas MISI - Excel", v.ToString)
            Else
                MsgBox(v.ToString)
            End If
            ' Exit Sub still runs the Finally below, which releases the workbook connection. The
            ' sync is skipped, so D_EscolasMISI stays as it was, and any partly filled staging
            ' table is emptied by the next call.
            Exit Sub

        Finally
            cn.Dispose()
        End Try


        ' This block runs only when the whole sheet was read above. The sync then uses the rows
        ' that reached the staging table.
        Try
            ' Worked case: with codes 1, 2 and 3 stored and 2, 3 and 4 staged, this UPDATE
            ' rewrites 2 and 3, the INSERT adds 4 and the DELETE removes 1. The join copies every
            ' column, so a staged NULL grouping clears a stored one.
            SQL = "UPDATE D_EscolasMISI " & _
                  "SET D_EscolasMISI.Agrup_ID = D_EscolasMISI_TMP.Agrup_ID, " & _
                  "D_EscolasMISI.Nome = D_EscolasMISI_TMP.Nome, " & _
                  "D_EscolasMISI.Sede = D_EscolasMISI_TMP.Sede, " & _
                  "D_EscolasMISI.Freguesia = D_EscolasMISI_TMP.Freguesia " & _
                  "FROM D_EscolasMISI INNER JOIN D_EscolasMISI_TMP ON D_EscolasMISI.Cod_Escola = D_EscolasMISI_TMP.Cod_Escola "
            Actualizacoes_Funcoes.ExecuteSQL(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, SQL)

            ' Because this runs after the UPDATE, newly inserted rows are not rewritten. A code
            ' staged twice would be inserted twice, since NOT IN only checks codes already in
            ' D_EscolasMISI.
            SQL = "INSERT INTO D_EscolasMISI (Cod_Escola, Agrup_ID, Nome, Sede, Freguesia) " & _
                  "SELECT Cod_Escola, Agrup_ID, Nome, Sede, Freguesia " & _
                  "FROM D_EscolasMISI_TMP " & _
                  "WHERE (Cod_Escola NOT IN (SELECT Cod_Escola FROM D_EscolasMISI))"
            Actualizacoes_Funcoes.ExecuteSQL(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, SQL)

            ' This removes every school whose code is absent from the staging table. A NULL in the
            ' subquery would make NOT IN match nothing and delete no rows.
            SQL = "DELETE FROM D_EscolasMISI WHERE (Cod_Escola NOT IN (SELECT Cod_Escola FROM D_EscolasMISI_TMP))"
            Actualizacoes_Funcoes.ExecuteSQL(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, SQL)

            ' If any statement above throws, this DROP is skipped and the staging table stays for
            ' the next call.
            SQL = "DROP TABLE D_EscolasMISI_TMP"
            Actualizacoes_Funcoes.ExecuteSQL(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, SQL)
        Catch v As Exception
            ' Errors in the sync are reported under a separate label from read errors, so the log
            ' shows which phase failed.
            If VersaoWeb Then
                ActualizacaoService.EscreveLogErro("Actualiza Escolas MISI - SQL", v.ToString)
            Else
                MsgBox(v.ToString)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Runs the same staged sync as ActualizaEscolasMISI for the MISI_Agrupamentos sheet. Only the
    ''' grouping name is copied onto codes that already exist.
    ''' </summary>
    Public Shared Sub ActualizaAgrupamentosMISI(ByVal VersaoWeb As Boolean, ByVal CaminhoSite As String)
        Dim Caminho As String = ""
        Dim SQL As String = ""

        ' An existing staging table is reused after emptying it.
        If Actualizacoes_Funcoes.VerificaExisteTabela("D_AgrupamentosMISI_TMP") = False Then
            SQL = "CREATE TABLE [dbo].[D_AgrupamentosMISI_TMP] (Cod_Agrupamento INT NULL, Nome_Agrupamento VARCHAR(255) NULL)"
            Actualizacoes_Funcoes.ExecuteSQL(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, SQL)
        Else
            SQL = "DELETE FROM D_AgrupamentosMISI_TMP"
            Actualizacoes_Funcoes.ExecuteSQL(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, SQL)
        End If

        If VersaoWeb Then
            Caminho = CaminhoSite & "MISI_Util\MISI_Agrupamentos"
        Else
            Caminho = My.Application.Info.DirectoryPath & "\MISI_Util\MISI_Agrupamentos"
        End If

        ' As with schools, a missing workbook leaves the staging table present and empty and the
        ' main table untouched.
        If FileIO.FileSystem.FileExists(Caminho) = False Then Exit Sub

        Dim strCon As String = "Provider=Microsoft.Jet.OleDb.4.0;data source=" & Caminho & ";Extended Properties=Excel 8.0;"
        Dim cn As New OleDbConnection(strCon)
        Dim strSql As String = "Select * From [MISI_Agrupamentos$]"
        Dim cmd As New OleDbCommand(strSql, cn)

        Try
            cn.Open()
            Dim dr As OleDb.OleDbDataReader
            dr = cmd.ExecuteReader()
            While dr.Read
                Dim Cod As String = ""
                Dim Nome As String = ""

                If dr.GetValue(0) IsNot DBNull.Value Then Cod = dr.GetValue(0)
                If dr.GetValue(1) IsNot DBNull.Value Then Nome = dr.GetValue(1)

                ' Rows with no code are skipped. The code goes in unquoted and must be numeric,
                ' and the name passes through FazTextoSQL.
                If Cod <> "" Then
                    SQL = "INSERT INTO D_AgrupamentosMISI_TMP (Cod_Agrupamento, Nome_Agrupamento) VALUES (" & Cod & ", '" & Actualizacoes_Funcoes.FazTextoSQL(Nome) & "')"
                    Actualizacoes_Funcoes.ExecuteSQL(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, SQL)
                End If
            End While
            dr.Close()

        Catch v As Exception
            If VersaoWeb Then
                ActualizacaoService.EscreveLogErro("Actualiza Agrupamentos MISI - Excel", v.ToString)
            Else
                MsgBox(v.ToString)
            End If
            ' The Finally still runs and closes the workbook connection. The sync below is
            ' skipped, so D_AgrupamentosMISI keeps its rows.
            Exit Sub

        Finally
            cn.Dispose()
        End Try


        ' This block runs only when the whole sheet was read above, using the rows staged.
        Try
            ' Worked case: with groupings 5 and 6 stored and 6 and 7 staged, 6 gets the staged
            ' name, 7 is inserted and 5 is deleted.
            SQL = "UPDATE D_AgrupamentosMISI " & _
                  "SET D_AgrupamentosMISI.Nome_Agrupamento = D_AgrupamentosMISI_TMP.Nome_Agrupamento " & _
                  "FROM D_AgrupamentosMISI INNER JOIN D_AgrupamentosMISI_TMP ON D_AgrupamentosMISI.Cod_Agrupamento = D_AgrupamentosMISI_TMP.Cod_Agrupamento "
            Actualizacoes_Funcoes.ExecuteSQL(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, SQL)

            ' A code staged twice is inserted twice, because NOT IN only checks codes already
            ' stored.
            SQL = "INSERT INTO D_AgrupamentosMISI (Cod_Agrupamento, Nome_Agrupamento) " & _
                  "SELECT Cod_Agrupamento, Nome_Agrupamento " & _
                  "FROM D_AgrupamentosMISI_TMP " & _
                  "WHERE (Cod_Agrupamento NOT IN (SELECT Cod_Agrupamento FROM D_AgrupamentosMISI))"
            Actualizacoes_Funcoes.ExecuteSQL(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, SQL)

            ' This deletes every grouping whose code is absent from the staging table.
            SQL = "DELETE FROM D_AgrupamentosMISI WHERE (Cod_Agrupamento NOT IN (SELECT Cod_Agrupamento FROM D_AgrupamentosMISI_TMP))"
            Actualizacoes_Funcoes.ExecuteSQL(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, SQL)

            ' If any earlier statement throws, this DROP is skipped and the next call empties the
            ' leftover table.
            SQL = "DROP TABLE D_AgrupamentosMISI_TMP"
            Actualizacoes_Funcoes.ExecuteSQL(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, SQL)
        Catch v As Exception
            If VersaoWeb Then
                ActualizacaoService.EscreveLogErro("Actualiza Agrupamentos MISI - SQL", v.ToString)
            Else
                MsgBox(v.ToString)
            End If
        End Try
    End Sub

End Class
End Namespace
