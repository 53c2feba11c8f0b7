''' <summary>One test a job of 002, from the menu as the program starts it.</summary>
Public Class JobTests

    ''' <summary>Opens a menu entry's screen, as a tap on the entry and the menu button do.</summary>
    Private Function Open(Of T As Form)(ByVal pENTRY As Integer, ByVal pSEE As Action(Of T)) As T
        ' The menu button acts on whichever row is selected, so the row is set before the click.
        ' Entry numbers used by the tests are 0 teams, 1 stadiums, 2 statistics, 3 history, 4 mini
        ' league, 5 sync and 6 options.
        gfMENU.alsMenu.SelectedRow = gfMENU.alsMenu.DataRows(pENTRY)
        ' Dialog returns only after the modal form has closed, so callers get a closed form. They
        ' may still read its controls and fields, as the sync test does.
        Return Dialog(Of T)(Sub() gfMENU.mnuBtn1.PerformClick(), pSEE)
    End Function

    <Fact>
    Public Sub StartShowsMenuSummaryAndStoredNews()
        Reset()
        ' Three group A matches: the first started 30 hours ago and has a result, and the others
        ' start in 20 and 44 hours. The next match is therefore the second, teams 3 and 4, and the
        ' summary names its first team.
        Matches(-30, 20, 44)
        ' Start reads this value for the first summary row, so it must be stored before Start.
        Registry.SetString(Registry.RootKey.LocalMachine, cREGfolder, "LastUpdated", "2008/06/29 23:00")
        File.WriteAllText(Path.Combine(AppData, "Euro2008news.dat"), "Novidade§d1§Texto novo§l1§2§#NEW§^Antiga§d2§Texto lido§l2§1§§")
        ' Builds the globals anew and reads the files and registry values written above. Anything
        ' the menu should show must be in place before this call.
        Start()

        ' Seven entries, matching the indices 0 to 6 that Open uses in these tests.
        Assert.Equal(7, gfMENU.alsMenu.DataRows.Count)
        Dim vRESM() As String = Texts(gfMENU.alsResm, 0)
        Assert.Equal("Actualizado em" & vbLf & "2008/06/29 23:00", vRESM(0))
        Assert.Equal({"Próximo jogo", "Portugal"}, {vRESM(1), vRESM(2)})
        Assert.Equal({"Novidade", "Antiga"}, Texts(gfMENU.alsNews, 0))
        Assert.Equal({1, 0}, gfMENU.alsNews.DataRows.Select(Function(r) r.TemplateIndex).ToArray())
    End Sub

    <Fact>
    Public Sub TeamsShowSquadMatchesStatisticsHistoryAndMove()
        Reset()
        Start()
        Open(Of frmTeam)(0, Sub(f)
                                ' The row is found by name, not by index, because the picker lists
                                ' teams in name order rather than by ID.
                                Dim vROW As Row = f.alsTeams.DataRows.First(Function(r) r.StringData(1) = "Portugal")
                                f.alsTeams.SelectedRow = vROW
                                ' Setting SelectedRow raises no tap, so the list's MouseUp handler
                                ' is called directly, with no sender or arguments, to open the
                                ' chosen team.
                                Run(f, "alsTeams_MouseUp", Nothing, Nothing)
                                ' ID 3 is Portugal, the same ID that getTeamName("3") resolves in
                                ' RuleTests.
                                Assert.Equal(3, f.lEQUIPA.ID)
                                Assert.Equal({"3", "Guarda-redes", "GK", "Defesas", "DF"}, Texts(f.alsStats, 0).Take(5))
                                Assert.Equal("Cristiano Ronaldo", f.alsStats.DataRows(8).StringData(1))

                                ' Number keys switch the team screen's pages through its KeyUp
                                ' handler: 2 for matches, 3 for statistics and 4 for history.
                                Key(f, "frmTeam_KeyUp", Keys.D2)
                                Dim vJOGOS() As String = Texts(f.alsJogos, 0)
                                ' Portugal's name appears once for each of its match rows in the
                                ' first column. The friendly and qualifying matches sit under
                                ' their own heading rows.
                                Assert.Equal(4, vJOGOS.Count(Function(t) t = "Portugal"))
                                Assert.Contains("Jogos particulares", vJOGOS)
                                Assert.Contains("Jogos de qualificação", vJOGOS)
                                Assert.Contains("Geórgia", Texts(f.alsJogos, 3))

                                Key(f, "frmTeam_KeyUp", Keys.D3)
                                ' Position 1, 3 matches and 6 points give 6 / 3 = 2.00 points a
                                ' match, shown with two decimals.
                                Assert.Equal({"1", "3", "6", "2.00"}, Texts(f.alsStats, 1).Take(4))
                                ' A total of 2 over the same 3 matches averages 2 / 3, rounded to
                                ' 0.67.
                                Assert.Equal("2 (0.67)", f.alsStats.DataRows(5).StringData(1))

                                Key(f, "frmTeam_KeyUp", Keys.D4)
                                Assert.Equal({"2", "Grupo A", "27"}, {0, 1, 2}.Select(Function(c) f.alsStats.DataRows(2).StringData(c)))
                                ' "Finalista" is the history label that getHistLabel gives for
                                ' code "2".
                                Assert.Contains("Finalista", Texts(f.alsStats, 1))

                                ' Right moves to the team on the next row of the picker.
                                Key(f, "frmTeam_KeyUp", Keys.Right)
                                ' The new ID is the next row's first value plus one, so that value
                                ' counts from 0 while team IDs count from 1.
                                Assert.Equal(CInt(f.alsTeams.DataRows(f.alsTeams.DataRows.IndexOf(vROW) + 1)(0)) + 1, f.lEQUIPA.ID)
                                ' Each move stores the shown team, so the screen reopens on it.
                                Assert.Equal(f.lEQUIPA.ID, Registry.GetInt(Registry.RootKey.LocalMachine, cREGfolder, "LastTeam"))
                            End Sub)

        ' The picker's order by name holds when no other names follow the sixteen teams.
        Translate.Equipas = Translate.Equipas.Take(17).ToArray()
        ' Cutting Translate.Equipas to 17 entries lasts only until the next Start, which builds a
        ' new translateClass. sortEquipas returns team IDs, with 7, 5 and 6 first by name.
        Assert.Equal({7, 5, 6}, gLIGA.sortEquipas().Take(3))
    End Sub

    <Fact>
    Public Sub StadiumsShowFactsMatchesAndMove()
        Reset()
        Start()
        Open(Of frmStadiums)(1, Sub(f)
                                    ' With no LastEstadio stored, the screen opens on the first of
                                    ' the eight stadiums.
                                    Assert.Equal(8, f.alsEstadios.DataRows.Count)
                                    Assert.Equal("Basileia", f.lESTADIO.Cidade)
                                    Assert.Equal({"St. Jakob-Park", "FC Basel", "42500"}, Texts(f.alsStats, 1).Take(3))
                                    ' Blank cells are dropped. The first four remaining texts of
                                    ' column 0 are the stadium's own rows, and the rest name the
                                    ' teams playing there, six in all.
                                    Dim vEQUIPAS() As String = Texts(f.alsStats, 0).Where(Function(t) t <> "").ToArray()
                                    Assert.Equal(6, vEQUIPAS.Length - 4)
                                    Assert.Equal("Suíça", vEQUIPAS(4))

                                    ' Right moves to the next stadium and stores its zero-based
                                    ' index, so Berna, the second stadium, saves 1.
                                    Key(f, "frmStadiums_KeyUp", Keys.Right)
                                    Assert.Equal("Berna", f.lESTADIO.Cidade)
                                    Assert.Equal(1, Registry.GetInt(Registry.RootKey.LocalMachine, cREGfolder, "LastEstadio"))
                                End Sub)
    End Sub

    <Fact>
    Public Sub StatisticsShowEuro2008RankingAndOpenTeam()
        Reset()
        Dim vSTATS As String = Path.Combine(AppData, "stats2008.dat")
        File.WriteAllText(vSTATS, File.ReadAllText(vSTATS).Replace("ataque;15,,12;7,,10;9,,10|", "ataque|"))
        Start()
        Open(Of frmStats)(2, Sub(f)
                                 Assert.Equal({"Melhores marcadores", "14"}, Texts(f.alsStats, 0).Take(2))
                                 Assert.Equal("David Villa", f.alsStats.DataRows(1).StringData(1))
                                 Assert.Contains("Espanha", Texts(f.alsStats, 1))

                                 ' The first scorer's goals are drawn right of x 196 in his row, under the header.
                                 Dim vBMP As New Bitmap(f.alsStats.Width, f.alsStats.Height)
                                 f.alsStats.DrawToBitmap(vBMP, New Rectangle(Point.Empty, vBMP.Size))
                                 ' A red value below 128 counts as drawn text. The assertion fails
                                 ' only if every pixel in that strip is light.
                                 Assert.Contains(Enumerable.Range(196, vBMP.Width - 196).SelectMany(Function(x) Enumerable.Range(20, 18).Select(Function(y) vBMP.GetPixel(x, y).R)), Function(r) r < 128)

                                 ' The row of a category without entries opens no team.
                                 f.alsStats.SelectedRow = f.alsStats.DataRows.First(Function(r) r.StringData(1) = "Sem dados")
                                 ' Changing the selection updates the button at once, with no
                                 ' click needed.
                                 Assert.False(f.mnuBtn1.Enabled)

                                 ' The statistics form takes its keys in KeyDown, unlike the team
                                 ' and stadium forms, which use KeyUp.
                                 Key(f, "frmStats_KeyDown", Keys.D3)
                                 Assert.Equal({"Alemanha", "Espanha", "França", "Holanda", "Itália"}, Texts(f.alsRank, 2))
                                 f.alsRank.SelectedRow = f.alsRank.DataRows(1)
                                 ' Dialog is nested here: its timer finds the team form that the
                                 ' stats form opens modally. Row 1 of the ranking is Espanha,
                                 ' which opens team 15.
                                 Dim vTEAM As frmTeam = Dialog(Of frmTeam)(Sub() f.mnuBtn1.PerformClick())
                                 Assert.Equal(15, vTEAM.lEQUIPA.ID)
                             End Sub)
    End Sub

    <Fact>
    Public Sub HistoryListsTheTournaments()
        Reset()
        File.AppendAllText(Path.Combine(AppData, "historia.dat"), "1976;#P15;4;#P07;#P08;9;#P15;2-2;Belgrado;4 #P07 nos penaltis,Svehlik,Dobias|")
        Start()
        Open(Of frmHist)(3, Sub(f)
                                ' Each tournament takes four rows, so 16 rows means the three
                                ' shipped tournaments plus the one appended.
                                Assert.Equal(16, f.alsHist.DataRows.Count)
                                ' Rows 0, 4, 8 and 12 start a tournament with year and winner, so
                                ' the appended 1976 title comes last.
                                Assert.Equal({"1960 - França", "1984 - França", "2004 - Portugal", "1976 - Jugoslávia"}, Texts(f.alsHist, 0).Where(Function(t, i) i Mod 4 = 0))
                                Assert.Equal({"URSS", "2-1", "17", "Jugoslávia"}, {1, 2, 3, 4}.Select(Function(c) f.alsHist.DataRows(1).StringData(c)))
                                Assert.Equal({"Marcadores", "Metreveli" & vbLf & "Ponedelnik", "2"}, {0, 1, 2}.Select(Function(c) f.alsHist.DataRows(3).StringData(c)))
                                ' Team codes become names, also at the start of the text.
                                Assert.Equal("Checoslováquia nos penaltis" & vbLf & "Svehlik" & vbLf & "Dobias", f.alsHist.DataRows(15).StringData(1))
                            End Sub)
    End Sub

    <Fact>
    Public Sub OptionsAreSavedAppliedAndReadAtTheNextStart()
        Reset()
        Matches(20, 44)
        Start()
        Open(Of frmOptions)(6, Sub(f)
                                   ' Combo index 1 is saved as Lang 2, so the stored language
                                   ' counts from 1.
                                   f.cmbLang.SelectedIndex = 1
                                   f.cmbFuso.SelectedIndex = 14
                                   ' The second tab holds the team list, so it is selected before
                                   ' a row is picked.
                                   Run(f, "pnlTabs_Select", 1)
                                   f.alsTeams.SelectedRow = f.alsTeams.DataRows.First(Function(r) r.StringData(1) = "Portugal")
                                   f.chkKeyb.Checked = True
                                   f.cmbKeys.SelectedIndex = 1
                                   ' The button saves and applies the options and closes the form.
                                   ' Dialog closes the form only when it is still visible, so the
                                   ' closing is left to the button.
                                   f.mnuBtn1.PerformClick()
                               End Sub)
        ' Time zone index 14 saves Diff 2, and Portugal saves MyTeam 3.
        Assert.Equal({2, 2, 3, 1}, {"Lang", "Diff", "MyTeam", "MapKeyb"}.Select(Function(n) Registry.GetInt(Registry.RootKey.LocalMachine, cREGfolder, n)))
        Assert.Equal("E", Registry.GetString(Registry.RootKey.LocalMachine, cREGfolder, "Key1"))
        Assert.EndsWith("news_en.xml", Registry.GetString(Registry.RootKey.LocalMachine, cREGfolder, "News.URL"))
        ' The menu is translated again right away, with no new start needed.
        Assert.Equal("Open", gfMENU.mnuBtn1.Text)
        Assert.Equal("Synchronise", gfMENU.alsMenu.DataRows(5).StringData(0))
        ' MyTeam is 3 and the two matches pair teams 1 and 2, then 3 and 4. The summary therefore
        ' names Portugal's match, the one starting in 44 hours.
        Assert.Contains("Next match of Portugal", Texts(gfMENU.alsResm, 0))

        ' No Reset comes before this Start, so the registry written above stays. The asserts below
        ' show that Start reads it back.
        Start()
        Assert.Equal("English", Translate.lang)
        Assert.Equal({2, 3}, {gCNFdiff, gCNFmyTeam})
        Assert.Equal(Keys.E, gALFAkeys(1))
    End Sub

    <Fact>
    Public Sub SyncFetchesEverythingAndReportsAMissingFile()
        Reset()
        Registry.SetInt(Registry.RootKey.LocalMachine, cREGfolder, "ML.ID", 7)
        ' Match IDs waiting to be sent are each wrapped in semicolons.
        Registry.SetString(Registry.RootKey.LocalMachine, cREGfolder, "ML.AEnviar", ";30;")
        File.WriteAllText(Path.Combine(AppData, "Apostas.dat"), String.Join(";", Enumerable.Range(0, 70).Select(Function(i) IIf(i = 60, "1", IIf(i = 61, "0", "")))))
        ' An ad list with one ad lasting 600 seconds, closed by "|".
        Site("www.sync-server.example/backoffice/publ/get1.html", "600;Euro 2008 no telemovel;ad1.png;http://www.obrivel.example/|")
        Start()
        Dim vSYNC As frmSync = Open(Of frmSync)(5, Sub(f)
                                                        f.lstSync.SelectedRow = f.lstSync.DataRows(0)
                                                        Key(f, "frmSync_KeyUp", Keys.Enter)
                                                        f.mnuBtn1.PerformClick()
                                                    End Sub)
        ' Reads private fields of the closed sync form by reflection.
        Dim vFIELD = Function(pNAME As String) vSYNC.GetType().GetField(pNAME, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(vSYNC)
        ' Each result row joins a status, "1" for fetched or "0" for failed, with the item's name.
        Assert.Equal({"1Notícias actualizadas", "1História", "1Apostas enviadas"}, vSYNC.lstResult.DataRows.Select(Function(r) r.StringData(0) & r.StringData(1)))
        Assert.Equal("Lisboa", vFIELD("lLOCcidade"))
        Assert.Equal(File.ReadAllText(Path.Combine(SiteDir, "www.sync-server.example", "backoffice", "publ", "get1.html")), File.ReadAllText(Path.Combine(AppData, "ads.dat")))
        ' The ad stays for its 600 seconds.
        Assert.True(CLng(vFIELD("lADend")) > Now.Ticks)
        ' The feed's items show newest first, the reverse of the order in this array.
        Assert.Equal({"Rússia e Turquia nas meias-finais", "Espanha campeã da Europa"}.Reverse(), Texts(gfMENU.alsNews, 0))
        Assert.Equal(4, fileReadEx(Path.Combine(AppData, "historia.dat")).Length)
        Assert.StartsWith("002;001;", Registry.GetString(Registry.RootKey.LocalMachine, cREGfolder, "syncVers"))
        Assert.Equal("7;30;1;0" & vbLf, File.ReadAllText(Path.Combine(SiteDir, "www.obrivel.net", "mf", "apostas.txt")))
        Assert.Equal("", Registry.GetString(Registry.RootKey.LocalMachine, cREGfolder, "ML.AEnviar"))
        Assert.Equal(File.ReadAllText(Path.Combine(SiteDir, "www.obrivel.net", "mf", "halloffame.aspx")), File.ReadAllText(Path.Combine(AppData, "HallOfFame.dat")))
        Assert.True(File.Exists(Path.Combine(AppData, "ListaApostas.dat")))
        Assert.True(gMINIliga.getListaApostas())
        Assert.True(gMINIliga.getHallOfFame())
        ' The stored and shown update time both come from gCNFlastUpdt, which the sync sets.
        Assert.Equal(gCNFlastUpdt, Registry.GetString(Registry.RootKey.LocalMachine, cREGfolder, "LastUpdated"))
        Assert.EndsWith(gCNFlastUpdt, gfMENU.alsResm.DataRows(0).StringData(0))

        ' A file that fails keeps its version and those of the files after it.
        Dim vVERS As String = Registry.GetString(Registry.RootKey.LocalMachine, cREGfolder, "syncVers")
        ' Only the second version differs from the stored "002;001;", so only that file is fetched
        ' again. It fails, and syncVers stays as it was.
        Site("www.sync-server.example/backoffice/files/wm/versoes.html", "002;002;")
        vSYNC = Open(Of frmSync)(5, Sub(f) f.mnuBtn1.PerformClick())
        Assert.Equal({"0Jogos", "0Jogos e estatísticas"}, vSYNC.lstResult.DataRows.Select(Function(r) r.StringData(0) & r.StringData(1)))
        Assert.Equal(vVERS, Registry.GetString(Registry.RootKey.LocalMachine, cREGfolder, "syncVers"))

        ' A version list that cannot be read changes no version, and an empty ad list shows no ad.
        File.Delete(Path.Combine(SiteDir, "www.sync-server.example", "backoffice", "files", "wm", "versoes.html"))
        ' A list holding only the closing "|" has no ads.
        Site("www.sync-server.example/backoffice/publ/get1.html", "|")
        vSYNC = Open(Of frmSync)(5, Sub(f) f.mnuBtn1.PerformClick())
        Assert.Equal({"0Jogos e estatísticas"}, vSYNC.lstResult.DataRows.Select(Function(r) r.StringData(0) & r.StringData(1)))
        Assert.Equal(vVERS, Registry.GetString(Registry.RootKey.LocalMachine, cREGfolder, "syncVers"))
        ' With no readable version list, no new program version is flagged.
        Assert.Equal(0, Registry.GetInt(Registry.RootKey.LocalMachine, cREGfolder, "NewVersion"))
    End Sub

    <Fact>
    Public Sub NewsItemShowsInTheHtmlViewAndIsNoLongerNew()
        Reset()
        File.WriteAllText(Path.Combine(AppData, "Euro2008news.dat"), "Novidade§d1§Texto <b>novo</b>§l1§2§#NEW§^Antiga§d2§Texto lido§l2§1§§")
        Start()
        ' Key 2 moves to the news list, so the menu button then opens the selected item, the first
        ' one.
        Key(gfMENU, "frmMenu_KeyUp", Keys.D2)
        ' The HTML view's page is read from what the native layer writes to standard output while
        ' the form is shown.
        Dim vHTML As String = Stdout(Sub() Dialog(Of frmNews)(Sub() gfMENU.mnuBtn1.PerformClick()))
        Assert.Contains("<H2>Novidade</H2> <BR>Texto <b>novo</b>", vHTML)
        ' Once read, the item is redrawn with template 0, and #NEW is removed from the stored
        ' file.
        Assert.Equal(0, gfMENU.alsNews.DataRows(0).TemplateIndex)
        Assert.DoesNotContain("#NEW", File.ReadAllText(Path.Combine(AppData, "Euro2008news.dat")))
    End Sub

    <Fact>
    Public Sub MiniLeagueSignsInTakesBetsAndShowsListAndHallOfFame()
        Reset()
        Matches(-30, 20, 44)
        File.Copy(Path.Combine(SiteDir, "www.obrivel.net", "mf", "halloffame.aspx"), Path.Combine(AppData, "HallOfFame.dat"))
        ' Two bettors with their stored figures, which the F8 list shows under the played match.
        File.WriteAllText(Path.Combine(AppData, "ListaApostas.dat"), "Adepto;0;2;0;3|Amigo;0;1;1;0|")
        Start()
        Open(Of frmApostas)(4, Sub(f)
                                   ' The lowercase name signs in, while the wrong password shows
                                   ' the error and leaves USERid at 0.
                                   f.txtNome.Text = "adepto"
                                   f.txtPass.Text = "errada"
                                   f.mnuBtn1.PerformClick()
                                   Assert.True(f.lblError.Visible)
                                   Assert.Equal(0, gMINIliga.USERid)

                                   f.txtPass.Text = "euro2008"
                                   f.mnuBtn1.PerformClick()
                                   Assert.Equal({7, "Portugal"}, {gMINIliga.USERid, f.lblEquipa.Text})

                                   ' F8 and F9 each toggle their own view through the KeyDown
                                   ' handler: F8 the bets list and F9 the hall of fame.
                                   Key(f, "frmApostas_KeyDown", Keys.F8)
                                   ' Row 0 is the played match, teams 1 and 2 with the 2-0 result
                                   ' that Matches gives.
                                   Assert.Equal({"Suíça - República Checa", "2 - 0", "3", "Adepto" & vbLf & "Amigo"}, {0, 1, 2, 3}.Select(Function(c) f.alsLista.DataRows(0).StringData(c)))
                                   Key(f, "frmApostas_KeyDown", Keys.F9)
                                   Assert.Equal({"Espanha", "Portugal"}, Texts(f.alsHall, 2).Skip(2).Take(2))
                                   Assert.Equal(2, f.alsHall.DataRows(3).TemplateIndex)

                                   Key(f, "frmApostas_KeyDown", Keys.F9)
                                   ' Pressing F9 then F8 again closes both views and returns to
                                   ' bet entry.
                                   Key(f, "frmApostas_KeyDown", Keys.F8)
                                   ' The open matches are match 1 (teams 3 and 4) and match 2
                                   ' (teams 2 and 3), each listed by its first team.
                                   Assert.Equal({"Portugal", "República Checa"}, Texts(f.alsJogos, 0))
                                   ' Digits fill home then away of each match in turn: 2-1 for
                                   ' match 1 and 0-3 for match 2.
                                   For Each c As Char In "2103"
                                       Run(f, "frmApostas_KeyPress", f, New KeyPressEventArgs(c))
                                   Next
                                   f.mnuBtn1.PerformClick()
                               End Sub)
        ' Fields 2 to 5 hold matches 1 and 2, following the 2n and 2n + 1 layout.
        Assert.Equal({"2", "1", "0", "3"}, File.ReadAllText(Path.Combine(AppData, "Apostas.dat")).Split(";"c).Skip(2).Take(4))
        ' Each match ID is wrapped in its own semicolons, so matches 1 and 2 give ";1;;2;".
        Assert.Equal(";1;;2;", Registry.GetString(Registry.RootKey.LocalMachine, cREGfolder, "ML.AEnviar"))
    End Sub

    <Fact>
    Public Sub MiniLeagueWithTheFinalNextShowsItAloneAndTakesItsBet()
        Reset()
        ' Only match 1, teams 3 and 4, is still to start.
        Matches(-30, 20)
        ' A user line whose password holds "&" and a space.
        Site("www.obrivel.net/mf/users.txt", "adepto;golo&bola 8;7;Adepto;Portugal;3")
        Start()
        Open(Of frmApostas)(4, Sub(f)
                                   f.txtNome.Text = "adepto"
                                   f.txtPass.Text = "golo&bola 8"
                                   f.mnuBtn1.PerformClick()
                                   Assert.Equal({"Portugal"}, Texts(f.alsJogos, 0))
                                   ' A keypad digit, then a tap right of the keypad, which enters nothing.
                                   For Each vX As Integer In {45, 250}
                                       ' Each tap is a MouseDown followed by a MouseUp on the
                                       ' keypad panel. The saved 2-1 shows that the tap at x 45
                                       ' typed 2.
                                       Run(f, "pnlKeyb_MouseDown", f.pnlKeyb, New MouseEventArgs(MouseButtons.Left, 1, vX, 10, 0))
                                       Run(f, "pnlKeyb_MouseUp", f.pnlKeyb, New MouseEventArgs(MouseButtons.Left, 1, vX, 10, 0))
                                   Next
                                   ' The typed score and the cursor stay through a visit to the bets list.
                                   Key(f, "frmApostas_KeyDown", Keys.F8)
                                   ' The second F8 closes the list again, back to the typed score.
                                   Key(f, "frmApostas_KeyDown", Keys.F8)
                                   Run(f, "frmApostas_KeyPress", f, New KeyPressEventArgs("1"c))
                                   f.mnuBtn1.PerformClick()
                               End Sub)
        Assert.Equal({"2", "1"}, File.ReadAllText(Path.Combine(AppData, "Apostas.dat")).Split(";"c).Skip(2).Take(2))
        Assert.Equal(";1;", Registry.GetString(Registry.RootKey.LocalMachine, cREGfolder, "ML.AEnviar"))
        ' After this sign-in, ML.PASS holds an empty string.
        Assert.Equal("", Registry.GetString(Registry.RootKey.LocalMachine, cREGfolder, "ML.PASS"))
    End Sub

    <Fact>
    Public Sub MiniLeagueWithNoMatchLeftTakesNoBet()
        Reset()
        ' One match, already played, so no bet can be entered.
        Matches(-30)
        Start()
        Open(Of frmApostas)(4, Sub(f)
                                   f.txtNome.Text = "adepto"
                                   f.txtPass.Text = "euro2008"
                                   f.mnuBtn1.PerformClick()
                                   Run(f, "frmApostas_KeyPress", f, New KeyPressEventArgs("2"c))
                                   Key(f, "frmApostas_KeyDown", Keys.Enter)
                                   Assert.True(f.Visible)
                               End Sub)
        Assert.False(File.Exists(Path.Combine(AppData, "Apostas.dat")))
    End Sub

    <Fact>
    Public Sub LiveResultOfTheMatchInProgressReachesTheSummary()
        Reset()
        ' Match 0 started an hour ago, inside the two hours it counts as in progress.
        Matches(-1, 20)
        ' The live data for match 0: minute 75, a 1-0 score and one scorer, whose team is shown as
        ' Suíça.
        Site("www.obrivel.example/backoffice/files/wm/live.html", "0;75;1;2;1;0;Yakin 70';")
        Start()
        Dim vRESM() As String = Texts(gfMENU.alsResm, 0)
        Assert.Equal({"Jogo em curso (75')", "Suíça", "Yakin 70' (Suíça)"}, {vRESM(1), vRESM(2), vRESM(3)})
        Assert.Equal("1 - 0", gfMENU.alsResm.DataRows(2).StringData(1))
    End Sub

End Class
