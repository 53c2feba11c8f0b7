''' <summary>
''' Builds one team's record for display from gLIGA's team arrays, which loadEquipas must fill
''' first. The Results and EquipasStat entries for the ID are joined with ";" and read by fixed
''' field position, and Jogadores comes from the EquipasInfo entry. Only when pFULL is True does the
''' constructor also count wins, draws and losses from Resumo.
''' </summary>
Public Class clEquipa
    Public raw As String

    Public ID As Integer = -1
    Public Nome As String = ""
    Public Bandeira As Integer
    Public Grupo As String
    Public GrupoID As Integer
    Public Pos As String
    Public Pontos As Integer
    Public Jogos As Integer
    Public Golos As String
    Public GolosM As Integer
    Public GolosS As Integer
    Public Vitorias As Integer
    Public Empates As Integer
    Public Derrotas As Integer

    Public Resumo As String
    Public Mapa As Integer
    Public Resultados() As String

    Public Continente As String = ""
    Public Capital As String = ""
    Public RankFIFA As String = ""
    Public WCpart As String = ""
    Public WCpartTXT As String = ""
    Public WCvit As String = ""
    Public WCpts As String = ""
    Public WCcamp As String = ""
    Public WCmRes As String = ""
    Public WCpalm As String = ""
    Public WCgole As String = ""
    Public WCapur As String = ""

    Public treinador As String = ""

    Public Jogadores() As String

    Sub New()

    End Sub

    Sub New(ByVal pID As Integer, Optional ByVal pFULL As Boolean = False)
        If raw Is Nothing = False Then Exit Sub
        debugPrint("NEW Equipa " & pID)
        ' Joining the two entries makes their fields one run, so the positions after the Results
        ' fields continue into the EquipasStat fields.
        raw = gLIGA.Results(pID) & ";" & gLIGA.EquipasStat(pID)
        Dim tmpINFO() As String = raw.Split(";")
        ID = tmpINFO(0)
        Nome = Translate.Equipas(ID)
        ' The flag index is the ID minus one, so ID 1 uses flag 0.
        Bandeira = ID - 1

        Pos = tmpINFO(1)
        If Pos = "-1" Then Pos = ""

        Pontos = tmpINFO(2)
        Jogos = tmpINFO(3)
        Golos = tmpINFO(4) & " - " & tmpINFO(5)
        GolosM = tmpINFO(4)
        GolosS = tmpINFO(5)

        Resumo = tmpINFO(6).Trim
        Resultados = New String() {tmpINFO(7), tmpINFO(8), tmpINFO(9)}
        Grupo = tmpINFO(11)
        ' Teams are grouped four at a time in ID order: ID 6 gives (5 \ 4) + 1 = 2.
        GrupoID = ((ID - 1) \ 4) + 1

        Capital = tmpINFO(13)
        RankFIFA = tmpINFO(14)
        WCpts = tmpINFO(15)
        WCpart = tmpINFO(16)
        WCpartTXT = tmpINFO(17)
        ' The first character is the win count, and the text from index 2 on is kept, which skips
        ' the character at index 1.
        If tmpINFO(18) <> "" Then
            WCvit = cNum(tmpINFO(18).Substring(0, 1))
            WCcamp = tmpINFO(18).Substring(2)
        End If

        WCmRes = tmpINFO(19)

        WCpalm = tmpINFO(20)
        WCapur = tmpINFO(21)

        treinador = tmpINFO(22)

        Jogadores = gLIGA.EquipasInfo(pID).Split(";")

        If pFULL = False Then Exit Sub

        ' Each "3" counts as a win, each "1" as a draw and each "0" as a loss. Spaces and any
        ' other character count for nothing, so "3 1 0" gives one of each.
        For i = 0 To Resumo.Length - 1
            Select Case Resumo(i)
                Case " "
                Case "3"
                    Vitorias += 1
                Case "1"
                    Empates += 1
                Case "0"
                    Derrotas += 1
            End Select
        Next i

    End Sub
End Class
