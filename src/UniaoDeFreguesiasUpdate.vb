' Writes a list of parish records into the D_FreguesiasMISI table. Save reads the whole table once
' through GetFreguesias and keeps only entries with a non-empty Observacoes. For each one it
' inserts a row when the code is absent, or otherwise updates just the observacoes column. Every
' statement is built as a string, with single quotes doubled by EscapeSql, and run on the
' Recorrente connection.
Imports System.Collections.Generic
Imports SubSonic

Public Class UniaoDeFreguesiasUpdate

    Public Class Freguesia
        Public Property Cod_Freguesia As String
        Public Property Freguesia As String
        Public Property DesignacaoSimplificada As String
        Public Property Observacoes As String
    End Class


    Public Sub Save(ByVal lFreguesias As List(Of Freguesia))

        ' An empty list returns before any database read.
        If (lFreguesias.Count = 0) Then Exit Sub

        'carregar movimentos a actualizar
        Dim dtFreguesias As DataTable = GetFreguesias()
        'ler alterações
        Dim lFreguesiasActualizar = (From p In lFreguesias Where p.Observacoes <> "").ToList()
        For Each freguesia In lFreguesiasActualizar

            'vejo se já existe o registo a importar
            Dim rg = dtFreguesias.Select("CodFreg = " & "'" & EscapeSql(freguesia.Cod_Freguesia) & "'")

            ' Select returns an array of matching rows, and zero matches means the code is new.
            If rg.Count = 0 Then InsertFreguesia(freguesia) Else UpdateFreguesia(freguesia)

        Next


    End Sub


    Private Function GetFreguesias() As DataTable

        Dim sql As String
        sql = "select * from D_FreguesiasMISI"

        Return InovarMais.Core.SQL.Q(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, sql)

    End Function
    

    Private Sub InsertFreguesia(ByVal freguesia As Freguesia)
        Dim sql As String
        ' IDWinga is always written as 0, and FreguesiaAscii receives DesignacaoSimplificada.
        sql = "insert into D_FreguesiasMISI (CodFreg, Freguesia, FreguesiaAscii, IDWinga, observacoes) "
        sql = sql & "values ('" &
                EscapeSql(freguesia.Cod_Freguesia) & "','" &
                EscapeSql(freguesia.Freguesia) & "','" &
                EscapeSql(freguesia.DesignacaoSimplificada) & "',0 ,'" &
                EscapeSql(freguesia.Observacoes) & "')"


        InovarMais.Core.SQL.X(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, sql)

    End Sub

    Private Sub UpdateFreguesia(ByVal freguesia As Freguesia)
        'Se tenho obs para fazer update:
        If freguesia.Observacoes <> "" Then
            Dim sql As String = "update D_FreguesiasMISI set observacoes='" & EscapeSql(freguesia.Observacoes) &
                                "' where CodFreg ='" & EscapeSql(freguesia.Cod_Freguesia) & "'"
            InovarMais.Core.SQL.X(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, sql)
        End If
    End Sub

    Private Shared Function EscapeSql(ByVal valor As String) As String
        ' Doubles each single quote so the value fits inside a quoted literal, for example D'Ouro
        ' becomes D''Ouro.
        Return Replace(valor, "'", "''")
    End Function

    Public Class RegistosIdent
        Public Property Id As Integer
        Public Property FreguesiaAntiga As String
    End Class


End Class
