' Loads parish records from the embedded Freguesias.csv text at construction and saves them
' through UniaoDeFreguesiasUpdate. The constructor creates the list before LoadFreguesias fills
' it, because LoadFreguesias only appends to lFreguesias. Calling LoadFreguesias again therefore
' adds the same records a second time. Save hands the whole list over in one call.
Imports Microsoft.VisualBasic
Imports System
Imports System.Collections.Generic
Imports SubSonic

Public Class UniaoFreguesiasMisi


    Public lFreguesias As List(Of UniaoDeFreguesiasUpdate.Freguesia)
    ''' <summary>
    ''' Carrega as freguesias do ficheiro que foi recebido por mail ... átchado aos processos
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        lFreguesias = New List(Of UniaoDeFreguesiasUpdate.Freguesia)
        LoadFreguesias()
    End Sub

    Public Sub LoadFreguesias()
        Dim data As String = InovarMais.Core.EmbeddedResourceLoader.LoadEmbeddedText("Freguesias.csv")
        ' Splits only on carriage return, so a following line feed stays at the start of the next
        ' piece; GetFreguesia strips it from each field, and whitespace-only pieces are skipped
        ' here.
        For Each s As String In data.Split(Chr(13))
            If Trim(s) <> "" Then
                Dim f As UniaoDeFreguesiasUpdate.Freguesia = GetFreguesia(s)
                If Not f Is Nothing Then
                    lFreguesias.Add(f)
                End If
            End If
        Next
    End Sub

    Private Function GetFreguesia(ByVal dados As String) As UniaoDeFreguesiasUpdate.Freguesia

        'Target:  CodigoFreguesia	DesignacaoAcentuada	DesignacaoSimplificada	Observacoes
        Dim s() As String = dados.Split(";"c)

        ' A line without a semicolon is not treated as a record.
        If s.Length <= 1 Then Return Nothing

        Dim CodigoFreguesia As String = ""
        Dim DesignacaoAcentuada As String = ""
        Dim DesignacaoSimplificada As String = ""
        Dim Observacoes As String = ""

        Try
            ' Removes line feed and carriage return left over from the line split before trimming.
            If s.Length >= 1 Then CodigoFreguesia = Trim(Replace(Replace(s(0), Chr(10), ""), Chr(13), ""))
            If s.Length >= 2 Then DesignacaoAcentuada = Trim(Replace(Replace(s(1), Chr(10), ""), Chr(13), ""))
            If s.Length >= 3 Then DesignacaoSimplificada = Trim(Replace(Replace(s(2), Chr(10), ""), Chr(13), ""))
            If s.Length >= 4 Then Observacoes = Trim(Replace(Replace(s(3), Chr(10), ""), Chr(13), ""))

            ' Only rows with an observation become records; for example "1;A;A;" gives an empty
            ' Observacoes and returns Nothing. Fields beyond the fourth are ignored.
            If String.IsNullOrEmpty(Observacoes) Then
                Return Nothing
            End If

        Catch ex As Exception

        End Try

        Dim p As New UniaoDeFreguesiasUpdate.Freguesia
        p.Cod_Freguesia = CodigoFreguesia
        p.Freguesia = DesignacaoAcentuada
        p.DesignacaoSimplificada = DesignacaoSimplificada
        p.Observacoes = Observacoes

        Return p

    End Function


    Public Sub Save()
        Dim atualizacao As New UniaoDeFreguesiasUpdate
        atualizacao.Save(lFreguesias)
    End Sub
End Class
