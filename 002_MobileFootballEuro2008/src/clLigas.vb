''' <summary>
''' Holds the competition data read from local files, together with the live-match state. main reads
''' comp.gs into GrupoData and builds JogosOrd, every match in date order. Load picks a competition
''' and group, and loadGrupo reads that group's standings and matches. loadEquipas and the lazy
''' loaders fill the arrays that the display classes index by ID. getNextJogo uses JogosOrd and the
''' clock to find the next match and to set or clear the live state, which getLiveResult fills from
''' a web reply. main must run before Load, loadGrupo or getNextJogo, since they index the arrays it
''' creates.
''' </summary>
Public Class clLigas

    Private Const cURLbase As String = "http://www.obrivel.example/backoffice/files/wm/"


    Sub New()

    End Sub

    ''' <summary>
    ''' Indexed by ID in Load, which keeps ID at 0 or 1.
    ''' </summary>
    Public ligaNome() As String = New String() {"", ""}
    Public ID As Integer = -1
    Public Nome As String = ""
    Public Tipo As Integer ' 0=Group 1=KO
    Public Results() As String
    Public EquipasInfo() As String
    Public EquipasStat() As String
    Public Equipa(17) As clEquipa

    Public Estadios() As String

    Public Ranking() As String
    Public Historia() As String
    Public Historico() As String
    Public Stats2008() As String

    Public Grupo As Integer
    Public Grupos() As String
    Public GruposQtd As Integer

    Public GrupoData() As String
    Public Classif As String
    Public Jogos As String
    Public JogosAll() As String
    Public JogosOrd() As String
    Public JogosSorted() As String
    Public JogosAmg() As String
    Public JogosApr() As String

    Public JogoEmCurso As Boolean = False
    Public LiveJogoID As Integer = -1
    Public LiveTime As Integer = 999
    Public LiveGolos1 As String = ""
    Public LiveGolos2 As String = ""
    Public LiveMarc1 As String = ""
    Public LiveMarc2 As String = ""
    Public LiveMarcadores As String = ""

    ''' <summary>
    ''' Each GrupoData block is "%"-separated, and its second part is a ";" list of match records.
    ''' All the lists are joined, and each non-empty record gets a key made of its 16 characters
    ''' from index 2, then ";" and its position, so the record at position 5 gets "&lt;16
    ''' chars&gt;;5". Sorting the keys orders the records by date, and the number from index 17
    ''' fetches each record back into JogosOrd.
    ''' </summary>
    Sub main()
        init()
        GrupoData = fileReadEx(gAPPdata & "comp.gs", "|")

        'SORT DE JOGOS
        Dim tmpSTR As String = ""
        For i = 0 To GrupoData.Length - 1
            If GrupoData(i) = "" Then Continue For
            Dim tmpJ() As String = GrupoData(i).Split("%")
            tmpSTR &= tmpJ(1).Trim
            ' Keeps a ";" between blocks so their records do not merge; the final ";" always
            ' leaves an empty last entry in JogosAll.
            If tmpSTR.EndsWith(";") = False Then tmpSTR &= ";"
        Next i
        JogosAll = tmpSTR.Split(";")
        ReDim JogosSorted(JogosAll.Length - 1)
        For i = 0 To JogosAll.Length - 1
            ' An empty record leaves a Nothing slot, which sorts first and is skipped below.
            If Not JogosAll(i) = "" Then JogosSorted(i) = JogosAll(i).Substring(2, 16) & ";" & i
        Next i
        Array.Sort(JogosSorted)

        Dim j As Integer = 0
        ReDim JogosOrd(JogosAll.Length - 1)
        For i = 0 To JogosSorted.Length - 1
            If Not "" & JogosSorted(i) = "" Then
                JogosOrd(j) = JogosAll(CInt(Val(JogosSorted(i).Substring(17))))
                j += 1
            End If
        Next i
        ' JogosOrd has as many slots as JogosAll but holds fewer records, so its tail stays unset.
        ' The last slot is set to "" so that it reads as empty.
        If JogosOrd(JogosOrd.Length - 1) Is Nothing Then JogosOrd(JogosOrd.Length - 1) = ""
    End Sub

    Sub init()
        Dim tmpH As Integer = Translate.id
        If tmpH <= 0 Then tmpH = 1
    End Sub

    ''' <summary>
    ''' When the ID, the name and GrupoData are already loaded, this only switches group. Otherwise
    ''' an out-of-range index falls back to 0 and the choice is saved to the registry. Competition 0
    ''' then gets seven groups, four lettered and three coded rounds, and any other index gets one
    ''' unnamed group.
    ''' </summary>
    Sub Load(ByVal pLIGAidx As Integer, Optional ByVal pGRUPO As Integer = 0)
        If ID = pLIGAidx And Not Nome.Equals("") And GrupoData Is Nothing = False Then
            loadGrupo(pGRUPO)
            Exit Sub
        End If

        ID = pLIGAidx
        If ID < 0 Or ID > 1 Then ID = 0

        Nome = ligaNome(ID)
        Registry.SetInt(Registry.RootKey.LocalMachine, cREGfolder, "Liga", ID)

        If pLIGAidx = 0 Then
            Tipo = 0
            GruposQtd = 7
            Grupos = New String() {"A", "B", "C", "D", "4", "2", "1"}
        Else
            Tipo = 1
            GruposQtd = 1
            Grupos = New String() {""}
        End If

        loadGrupo(pGRUPO)
    End Sub

    Sub loadGrupo(ByVal pGRUPO As Integer)
        ' Each competition takes eight GrupoData blocks, so group 2 of competition 1 reads block 2
        ' + 8 = 10. Part 0 of the block holds the standings and part 1 the matches.
        Dim tmpRAW() As String = gLIGA.GrupoData(pGRUPO + (ID * 8)).Split("%")
        Grupo = pGRUPO
        Classif = tmpRAW(0)
        Jogos = tmpRAW(1)
    End Sub

    Sub loadEquipas()
        Dim tmp As String
        ' The leading "|" leaves entry 0 empty, so each array index equals the team ID that
        ' clEquipa passes in.
        tmp = "|" & fileRead(gAPPdata & "Results.dat")
        stringClearLFCR(tmp)
        Results = tmp.Split("|")

        tmp = "|" & fileRead(gAPPdata & "Equipas.dat")
        stringClearLFCR(tmp)
        EquipasInfo = tmp.Split("|")

        tmp = "|" & fileRead(gAPPdata & "Equipas.inf")
        stringClearLFCR(tmp)
        EquipasStat = tmp.Split("|")
    End Sub

    ''' <summary>
    ''' Returns team IDs 1–16 in name order. Each name's slot is the number of the 16 names it is
    ''' greater than, so names "C", "A", "B" for IDs 1–3 give counts 2, 0 and 1, and slot 0 gets ID
    ''' 2. Accented capitals are first mapped to plain letters so they sort among them. Equal names
    ''' share a slot, and the later ID overwrites the earlier one.
    ''' </summary>
    Function sortEquipas() As Integer()
        Dim tmpSTR As String = Join(Translate.Equipas, ";")
        tmpSTR = tmpSTR.Replace("Á", "A")
        tmpSTR = tmpSTR.Replace("É", "E")
        tmpSTR = tmpSTR.Replace("Í", "I")
        tmpSTR = tmpSTR.Replace("Ö", "O")

        Dim tmpArrayS() As String = tmpSTR.Split(";")
        Dim tmpArrayN(16) As Integer

        For i As Integer = 1 To 16
            Dim iBus = 0
            For ii As Integer = 1 To tmpArrayN.Length - 1
                If tmpArrayS(i) > tmpArrayS(ii) Then iBus += 1
            Next ii
            tmpArrayN(iBus) = i
        Next i
        Return tmpArrayN
    End Function

    Sub loadEstadiosImgs()
        ' Loads the stadium table only once. Each image is loaded only while its global is unset,
        ' so repeated calls do no work.
        If Estadios Is Nothing = False Then Exit Sub
        Estadios = fileReadEx(gAPPdata & "Estadios1.dat", "|")

        Dim tmpFILE As String = ""
        If gIMAGEMestd1 Is Nothing Then
            tmpFILE = "\data\estadios.dat"
            gIMAGEMestd1 = imageLoadFile(tmpFILE)
        End If
        If gIMAGEMestd2 Is Nothing Then
            tmpFILE = "\data\estadios2.dat"
            gIMAGEMestd2 = imageLoadFile(tmpFILE)
        End If
    End Sub

    Sub loadHistoria()
        ' Like the loaders below, this reads its file on the first call only and keeps the array
        ' for later calls.
        If Historia Is Nothing = False Then Exit Sub
        Historia = fileReadEx(gAPPdata & "historia.dat", "|")
    End Sub

    Sub loadHistorico()
        If Historico Is Nothing = False Then Exit Sub
        Historico = fileReadEx(gAPPdata & "historico.dat", "|")
    End Sub

    Sub loadStats()
        If Stats2008 Is Nothing = False Then Exit Sub
        Stats2008 = fileReadEx(gAPPdata & "stats2008.dat", "|")
    End Sub

    Sub loadRanking()
        If Not Ranking Is Nothing Then Exit Sub
        Ranking = fileReadEx(gAPPdata & "ranking.dat", "|")
    End Sub

    Function getNextJogo() As Integer
        Dim tmpMIN As Integer = -1
        Dim tmpNOW As String = formatDate(Now(), "yyyy/mm/dd hh:mm")
        For i = 0 To JogosOrd.Length - 1
            ' JogosOrd is in date order, so the first record whose 16-character key is not before
            ' now, compared as text, is the next match. A result of -1 means no match remains.
            If Not JogosOrd(i) = "" AndAlso JogosOrd(i).Substring(2, 16) >= tmpNOW Then
                tmpMIN = i
                Exit For
            End If
        Next i


        ' The previous match counts as live for two hours after kick-off: start 18:00, now 19:30,
        ' end 20:00, so live. With no match left to start (-1), the previous one is the last, in
        ' the slot before JogosOrd's empty last one. A result of 0 leaves the live state unchanged.
        Dim tmpSEG As Integer = IIf(tmpMIN < 0, JogosOrd.Length - 1, tmpMIN)
        If tmpSEG > 0 Then
            Dim tmpDATA As Date = JogosOrd(tmpSEG - 1).Substring(2, 16)
            Dim tmpFIM As String = formatDate(tmpDATA.AddHours(2), "yyyy/mm/dd hh:mm")
            If tmpFIM > tmpNOW Then
                JogoEmCurso = True
                If LiveJogoID = -1 Or LiveJogoID = tmpSEG - 1 Then
                    LiveJogoID = tmpSEG - 1
                Else
                    LiveJogoID = -1
                End If
                LiveJogoID = tmpSEG - 1
            Else
                LiveJogoID = -1
            End If

            ' Outside the two-hour window all live fields are reset, with 999 used as the no-time
            ' value, as getLiveResult also does.
            If LiveJogoID = -1 Then
                JogoEmCurso = False
                LiveJogoID = -1
                LiveTime = 999
                LiveGolos1 = ""
                LiveGolos2 = ""
                LiveMarc1 = ""
                LiveMarc2 = ""
            End If
        End If

        Return tmpMIN
    End Function

    ''' <summary>
    ''' Runs the same scan as above but only counts matches where field 3 or field 4 of the
    ''' ","-split record equals the team ID; the live state is left untouched.
    ''' </summary>
    Function getNextJogo(ByVal pEQUIPA As Integer) As Integer
        Dim tmpMIN As Integer = -1
        Dim tmpNOW As String = formatDate(Now(), "yyyy/mm/dd hh:mm")
        Dim tmpID As String = pEQUIPA.ToString
        For i = 0 To JogosOrd.Length - 1
            If Not JogosOrd(i) = "" AndAlso JogosOrd(i).Substring(2, 16) >= tmpNOW Then
                Dim tmpJ() As String = JogosOrd(i).Split(",")
                If tmpJ(3) = tmpID Or tmpJ(4) = tmpID Then
                    tmpMIN = i
                    Exit For
                End If
            End If
        Next i
        Return tmpMIN
    End Function

    Function getLiveResult() As Boolean
        ' A reply starting with "ERRO" counts as a failure, so all live fields are cleared and
        ' False is returned.
        Dim tmpRAW As String = httpRead(cURLbase & "live.html", "windows-1252")
        If tmpRAW.StartsWith("ERRO") Then
            LiveTime = 999
            LiveJogoID = -1
            LiveGolos1 = ""
            LiveGolos2 = ""
            LiveMarc1 = ""
            LiveMarc2 = ""
            LiveMarcadores = ""
            Return False
        End If

        ' Field 1 is the match time, fields 2 and 3 the team IDs, fields 4 and 5 the goals, and
        ' fields 6 and 7 the "+"-separated scorers.
        Dim RAW() As String = tmpRAW.Split(";")
        LiveTime = cNum(RAW(1))
        LiveGolos1 = RAW(4)
        LiveGolos2 = RAW(5)
        LiveMarc1 = RAW(6)
        LiveMarc2 = RAW(7)

        Dim i As Integer = 0
        Dim EquipaNome As String

        Dim M1() As String = LiveMarc1.Split("+")
        Dim M2() As String = LiveMarc2.Split("+")

        ' Each scorer is tagged with their team name before the two lists are merged.
        EquipaNome = Translate.Equipas(CInt(Val(RAW(2))))
        For i = 0 To M1.Length - 1
            If Not M1(i) = "" Then M1(i) &= " (" & EquipaNome & ")"
        Next i
        EquipaNome = Translate.Equipas(CInt(Val(RAW(3))))
        For i = 0 To M2.Length - 1
            If Not M2(i) = "" Then M2(i) &= " (" & EquipaNome & ")"
        Next i

        ' With scorers "A+B" for team X and none for the other team, MR is "A (X);B (X);". The
        ' split ends with "", which sorts first, so the join starts with a line feed that the
        ' first check below removes. The second check removes one more leading empty entry.
        Dim MR As String = Join(M1, ";") & ";" & Join(M2, ";")
        MR = MR.Replace(";;", ";")
        M1 = MR.Split(";")
        Array.Sort(M1)
        LiveMarcadores = Join(M1, vbLf)
        If LiveMarcadores.Length > 0 AndAlso _
            CStr(LiveMarcadores(0)) = vbLf Then LiveMarcadores = LiveMarcadores.Substring(1)
        If LiveMarcadores.Length > 0 AndAlso _
            CStr(LiveMarcadores(0)) = vbLf Then LiveMarcadores = LiveMarcadores.Substring(1)

        Return True
    End Function

End Class
