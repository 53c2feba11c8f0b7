Imports System.Text

''' <summary>The rules that 002's jobs rest on, related cases grouped.</summary>
Public Class RuleTests
    Private Const LM As Registry.RootKey = Registry.RootKey.LocalMachine

    <Fact>
    Public Sub RegistryRoundTripsValuesAndFallsBackToDefaults()
        Reset()
        Registry.SetInt(LM, cREGfolder, "N", -5)
        Registry.SetString(LM, cREGfolder, "S", "Olá")
        ' A stored value wins over the default.
        Assert.Equal(-5, Registry.GetInt(LM, cREGfolder, "N", 9))
        Assert.Equal("Olá", Registry.GetString(LM, cREGfolder, "S"))
        Assert.Equal(9, Registry.GetInt(LM, cREGfolder, "Missing", 9))
        ' A missing key gives the default just as a missing value does.
        Assert.Equal("d", Registry.GetString(LM, "Software\Missing", "S", "d"))

        ' A string stored with its terminating NUL reads back without it; a value shorter than an
        ' integer reads as 0, not as the default.
        Registry.SetValue(LM, cREGfolder, "Z", Registry.REG_SZ, Encoding.Unicode.GetBytes("pt" & vbNullChar))
        ' A one-byte DWORD is shorter than an integer.
        Registry.SetValue(LM, cREGfolder, "B", Registry.REG_DWORD, New Byte() {1})
        Assert.Equal("pt", Registry.GetString(LM, cREGfolder, "Z", ""))
        Assert.Equal(0, Registry.GetInt(LM, cREGfolder, "B", 9))

        Registry.DelValue(LM, cREGfolder, "N")
        ' After deletion, the default comes back.
        Assert.Equal(9, Registry.GetInt(LM, cREGfolder, "N", 9))
    End Sub

    <Fact>
    Public Sub TranslationsFollowTheSectionsAndFallBack()
        Reset()
        ' No Lang is stored, so the new instance uses the first language file.
        Dim t As New translateClass
        ' Nothing stored: language 1's texts, while lang stays the blank description.
        Assert.Equal({"lang.pt", ""}, {t.langGetFile, t.lang})
        ' Three languages are available.
        Assert.Equal(3, t.langCount)
        ' Each Translate call loads the labels of one section into labels.
        t.Translate("frmSync")
        Assert.Equal("Sincronizar", t.labels(1))
        t.Translate("frmStatsLbls")
        Assert.Equal("frmExit", t.labels(0))
        Assert.Equal("em Basileia no St. Jakob-Park", t.getLocalDesc(0))
        ' An unknown code comes back unchanged, and a numeric ID is also resolved to a name.
        Assert.Equal({"Geórgia", "#XYZ", "Portugal"}, {t.getTeamName("#GEO"), t.getTeamName("#XYZ"), t.getTeamName("3")})
        ' Setting Paises replaces the code table, whose entries follow the first item in code and
        ' name pairs.
        t.Paises = "Paises;#GEO;Geórgia;#WAL;País de Gales"
        Assert.Equal("País de Gales", t.getTeamName("#WAL"))
        ' Codes give the final placing, the group phase, a final-phase group (g plus letter) and a
        ' qualifying group (letter alone). An unknown code gives an empty string.
        Assert.Equal({"Finalista", "Fase de grupos", "Grupo B (Fase final)", "Grupo C (Qualificação)", ""}, _
                     {"2", "fg", "gB", "C", "zz"}.Select(Function(s) t.getHistLabel(s)))

        ' Lang 2 selects English, so labels and team names come from that file.
        Registry.SetInt(LM, cREGfolder, "Lang", 2)
        t = New translateClass
        t.Translate("frmMenu")
        Assert.Equal({"English", "Teams", "Switzerland"}, {t.lang, t.labels(10), t.Equipas(1)})
        Assert.EndsWith("news_en.xml", t.getFEEDurl)
    End Sub

    <Fact>
    Public Sub NewsFeedAddsOnlyUnknownItemsAndOnlyTheyAreNew()
        Reset()
        Start()
        Dim vFEED As String = "www.obrivel.example/backoffice/files/wm/news_pt.xml"
        ' The shipped feed loads; field 4 of each item holds the ID taken from its link.
        Assert.True(News.readFEED())
        Assert.Equal({"101", "100"}, News.News.Take(2).Select(Function(n) n.Split("§"c)(4)))
        Site(vFEED, "<rss><channel><item><title>Repetida</title><link>x?newsid=101.html?a</link></item>" & vbLf _
                  & "  <item><title>Nova</title><link>x?newsid=102.html?a</link><description>&lt;b&gt;Texto&lt;/b&gt;</description></item></channel></rss>")
        Assert.True(News.readFEED())
        ' The new item goes first. Its description loses its tags after the entities are decoded,
        ' its ID comes from newsid=102, and it is marked #NEW.
        Assert.Equal({"Nova", "", "Texto", "x?newsid=102.html?a", "102", "#NEW", ""}, News.News(0).Split("§"c))
        Assert.Equal({"101", "100"}, News.News.Skip(1).Take(2).Select(Function(n) n.Split("§"c)(4)))
        ' Item 101 is already known, so only 102 is added and marked new.
        Assert.Equal(1, News.News.Count(Function(n) n.Contains("§#NEW§")))
        ' A feed with nothing unknown returns False.
        Assert.False(News.readFEED())
        ' The stored file matches Raw after each read.
        Assert.Equal(News.Raw, File.ReadAllText(News.FILENAME))

        File.Delete(Path.Combine(SiteDir, vFEED))
        ' A feed that cannot be fetched returns False.
        Assert.False(News.readFEED())

        ' The summary keeps whole words, cut at the first separator from character 110 on.
        Dim vDESC As String = "<p>" & New String("a"c, 105) & " bbbbbb cc, " & New String("d"c, 100) & "</p>"
        ' The tags are dropped, so 105 a's end at index 104 and the b's fill 106 to 111. The first
        ' separator at index 110 or later is the space at 112, so the cut keeps 112 characters.
        Assert.Equal(New String("a"c, 105) & " bbbbbb", News.resumeDesc(vDESC))
    End Sub

    <Fact>
    Public Sub MatchesAreInDateOrderAndTheNextIsTheFirstNotStarted()
        Reset()
        Start()
        ' Each sorted entry starts two characters before its kick-off time, and entries 0, 1, 2
        ' and 30 come in kick-off order.
        Assert.Equal({"2008/06/07 17:00", "2008/06/07 19:45", "2008/06/08 17:00", "2008/06/29 19:45"}, _
                     {0, 1, 2, 30}.Select(Function(i) gLIGA.JogosOrd(i).Substring(2, 16)))
        ' Every shipped match has started, so no next match exists.
        Assert.Equal(-1, gLIGA.getNextJogo())

        ' The previous match is in progress for two hours after its start.
        Matches(-1, 20)
        gLIGA.main()
        ' Match 0 started an hour ago, so match 1 is next and match 0 is live.
        Assert.Equal(1, gLIGA.getNextJogo())
        Assert.Equal({True, 0}, {gLIGA.JogoEmCurso, gLIGA.LiveJogoID})
        Matches(-3, 20)
        gLIGA.main()
        ' Three hours after its start, match 0 is no longer in progress.
        Assert.Equal(1, gLIGA.getNextJogo())
        Assert.Equal({False, -1}, {gLIGA.JogoEmCurso, gLIGA.LiveJogoID})
        ' So is the last match, when no match is left to start.
        Matches(-30, -1)
        gLIGA.main()
        ' Match 1 started an hour ago and nothing is left to start, so match 1 is live.
        Assert.Equal(-1, gLIGA.getNextJogo())
        Assert.Equal({True, 1}, {gLIGA.JogoEmCurso, gLIGA.LiveJogoID})

        ' A team's next match: the first not started where it plays.
        Matches(-40, 20, 44)
        gLIGA.main()
        ' Team 4 plays first in match 1 (teams 3 and 4), team 2 in match 2 (teams 2 and 3), and
        ' team 16 in none of them.
        Assert.Equal({1, 2, -1}, {gLIGA.getNextJogo(4), gLIGA.getNextJogo(2), gLIGA.getNextJogo(16)})
    End Sub

    <Fact>
    Public Sub ACancelledDownloadGivesNothingAndFreesItsConnection()
        Reset()
        Dim vURL As String = "http://www.obrivel.example/grande.html"
        Site("www.obrivel.example/grande.html", New String("a"c, 20000))
        gCANCEL = True
        ' Both cancelled reads return empty, the second one right after the first.
        Assert.Equal({"", ""}, {httpRead(vURL), httpRead(vURL)})
        gCANCEL = False
        ' Once cancelling is off, the whole 20,000-character page reads in.
        Assert.Equal(20000, httpRead(vURL).Length)
    End Sub

    <Fact>
    Public Sub AMatchRecordGivesItsFieldsInLocalTime()
        Reset()
        Start()
        gCNFdiff = 0
        gJOGO.Load("4,2008/06/11 17:00,02,2,3,1,3,Sionko 17',Deco 8'+Ronaldo 63',A", ",")
        Assert.Equal({4, 2, 1}, {gJOGO.Template, gJOGO.IDEquipa1, gJOGO.Bandeira1})
        Assert.Equal({"República Checa", "Portugal", "1", "3", "11", "17:00", "Grupo A", "em Genebra no Stade de Genève"}, _
                     {gJOGO.Equipa1, gJOGO.Equipa2, gJOGO.Golos1, gJOGO.Golos2, gJOGO.Dia, gJOGO.Hora, gJOGO.GrupoEx, gJOGO.Local})
        ' Scorers split by "+" each become a line that starts with a line break.
        Assert.Equal(vbLf & "Deco 8'" & vbLf & "Ronaldo 63'", gJOGO.Marcadores2)

        ' The time zone shift moves the day with the hour.
        gCNFdiff = 2
        ' Shifting the 22:45 kick-off two hours past midnight changes Dia, Hora and DataEx to the
        ' next day. The last field, 1, names the final.
        gJOGO.Load("1,2008/06/29 22:45,04,7,15,,,,,1", ",")
        Assert.Equal({"30", "00:45", "2008/06/30", "Final"}, {gJOGO.Dia, gJOGO.Hora, gJOGO.DataEx, gJOGO.GrupoEx})
        gJOGO.Load("1,2008/06/19 19:45,00,,,,,,,4", ",")
        Assert.Equal({0, -1}, {gJOGO.IDEquipa1, gJOGO.Bandeira1})
        ' Stage code 4 gives the quarter-finals.
        Assert.Equal("Quartos-de-final", gJOGO.GrupoEx)
    End Sub

    <Fact>
    Public Sub ATeamJoinsItsResultsAndItsFacts()
        Reset()
        Start()
        gLIGA.loadEquipas()
        Dim vEQUIPA As New clEquipa(3, True)
        Assert.Equal({"Portugal", "1", "5 - 3", "A", "Lisboa", "Luiz Felipe Scolari", "0", "-"}, _
                     {vEQUIPA.Nome, vEQUIPA.Pos, vEQUIPA.Golos, vEQUIPA.Grupo, vEQUIPA.Capital, vEQUIPA.treinador, vEQUIPA.WCvit, vEQUIPA.WCcamp})
        ' Two wins and no draws give 2 × 3 + 0 = 6 points from 3 matches, one of them lost.
        Assert.Equal({6, 3, 2, 0, 1}, {vEQUIPA.Pontos, vEQUIPA.Jogos, vEQUIPA.Vitorias, vEQUIPA.Empates, vEQUIPA.Derrotas})
        Assert.StartsWith("GK,Ricardo", vEQUIPA.Jogadores(2))

        vEQUIPA = New clEquipa(7)
        ' The tournament facts come without the second constructor argument, while team 7 has no
        ' wins in the loaded results.
        Assert.Equal({"3", "1972, 1980, 1996"}, {vEQUIPA.WCvit, vEQUIPA.WCcamp})
        Assert.Equal(0, vEQUIPA.Vitorias)
        gLIGA.Results(1) = gLIGA.Results(1).Replace("1;4;", "1;-1;")
        ' After team 1's results line is edited from "1;4;" to "1;-1;", its Pos reads as empty.
        Assert.Equal("", New clEquipa(1).Pos)
    End Sub

    <Fact>
    Public Sub TheSummaryLeavesOutMatchesThatDoNotExist()
        Reset()
        Registry.SetInt(LM, cREGfolder, "MyTeam", 16)
        ' The only match pairs teams 1 and 2, so team 16 has no next match and no line for it is
        ' added.
        Matches(20)
        Start()
        ' LastUpdated is not set, so the first row ends at its line break.
        Assert.Equal({"Actualizado em" & vbLf, "Próximo jogo", "Suíça"}, Texts(gfMENU.alsResm, 0))
    End Sub

End Class
