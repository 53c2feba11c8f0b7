' Shows one team on a small-screen form: a flag list of all teams, plus four tabs (players,
' matches, statistics, history) whose content is built from the gLIGA caches. init must run first,
' because it builds the row templates and their selected variants that every loader indexes into.
' loadEquipa picks the current team, and pnlTabs_Select decides whether the chosen tab's list must
' be rebuilt. The tabs for players, statistics and history all fill alsStats, so lINFOtp and
' lINFOid track what that list and alsJogos currently hold. The key, mouse and menu handlers only
' switch team or tab and always go through these two methods.
Imports Resco.Controls

Public Class frmTeam

    ''' <summary>
    ''' Team currently shown; the tab loaders and the header painting all read from it.
    ''' </summary>
    Public lEQUIPA As clEquipa

    ''' <summary>
    ''' List that the Up and Down keys move through; it follows the visible list as tabs and the
    ''' team list open and close.
    ''' </summary>
    Dim lLISTA As AdvancedList
    ''' <summary>
    ''' Offsets returned by alsCreateSelTemplates; each row's second Row argument is this offset
    ''' plus its own template number, giving the look it takes when selected.
    ''' </summary>
    Dim lTEMPLATEjogosSEL, lTEMPLATEstatsSEL As Integer

    ''' <summary>
    ''' Tab captions filled at indexes 0 to 3 by loadTrans; lTABx is passed to both tabsPaint and
    ''' tabsMouseDown along with them.
    ''' </summary>
    Dim lTABS(4) As String
    Dim lTABx(4) As Integer
    Dim lTABid As Integer
    Dim lBUTTON As Integer = -1
    Dim lBUTTONdown As Boolean = False

    Dim lLABELS() As String
    Dim lLABELSstat() As String
    Dim lLABELShist() As String

    ''' <summary>
    ''' Last tab whose loader ran (0 players, 1 matches, 2 stats, 3 history); lINFOid holds, per
    ''' tab, the team ID it was built for, with -1 meaning never built.
    ''' </summary>
    Public lINFOtp As Integer
    Public lINFOid() As Integer = {-1, -1, -1, -1}

    Public lFOTOtop As Integer = 0

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Must run once before the form is used: it sets up the templates, loads the team list, then
    ''' shows the team saved in the registry.
    ''' </summary>
    Sub init()

        loadTrans()

        With alsTeams
            ' The team rows' format strings come from the same label array as the menu texts.
            CType(.Templates(0).CellTemplates(0), TextCell).FormatString = lLABELS(7)
            CType(.Templates(0).CellTemplates(1), TextCell).FormatString = lLABELS(8)
            CType(.Templates(1).CellTemplates(0), ImageCell).ImageList = gfMENU.ilsBand
        End With
        mAdvancedList.alsCreateSelTemplates(alsTeams)

        With alsJogos
            CType(.Templates(1).CellTemplates(1), ImageCell).ImageList = gfMENU.ilsBand
            CType(.Templates(1).CellTemplates(2), ImageCell).ImageList = gfMENU.ilsBand
            CType(.Templates(2).CellTemplates(5), ImageCell).ImageList = gfMENU.ilsBand
            CType(.Templates(2).CellTemplates(6), ImageCell).ImageList = gfMENU.ilsBand

            ' Two bold copies of the "Passado" row are added, one bolding cells 0 and 1 and the
            ' other cells 3 and 4, so a past match can stress one side. They are added before
            ' alsCreateSelTemplates so that they get selected variants as well.
            Dim RowPASSeq As Resco.Controls.RowTemplate
            RowPASSeq = .Templates.Item("Passado").Clone
            RowPASSeq.Name = RowPASSeq.Name & "Vitoria"
            CType(RowPASSeq.CellTemplates(0), Resco.Controls.TextCell).TextFont = New Font("Tahoma", 8.25, FontStyle.Bold)
            CType(RowPASSeq.CellTemplates(1), Resco.Controls.TextCell).TextFont = New Font("Tahoma", 8.25, FontStyle.Bold)
            .Templates.Add(RowPASSeq)
            RowPASSeq = .Templates.Item("Passado").Clone
            RowPASSeq.Name = RowPASSeq.Name & "Derrota"
            CType(RowPASSeq.CellTemplates(3), Resco.Controls.TextCell).TextFont = New Font("Tahoma", 8.25, FontStyle.Bold)
            CType(RowPASSeq.CellTemplates(4), Resco.Controls.TextCell).TextFont = New Font("Tahoma", 8.25, FontStyle.Bold)
            .Templates.Add(RowPASSeq)
            lTEMPLATEjogosSEL = mAdvancedList.alsCreateSelTemplates(alsJogos)

            ' Must follow alsCreateSelTemplates, since the "FuturoSel" template is looked up here
            ' by name.
            .Templates.Item("FuturoSel").CellTemplates(4).BackColor = Color.FromArgb(207, 43, 55)
            .Templates.Item("FuturoSel").CellTemplates(4).ForeColor = Color.White
            .Templates.Item("FuturoSel").CellTemplates(5).ForeColor = Color.White
            .Templates.Item("FuturoSel").CellTemplates(6).ForeColor = Color.White
        End With

        With alsStats
            Dim RowPASSeq As Resco.Controls.RowTemplate
            RowPASSeq = .Templates.Item("Passado").Clone
            RowPASSeq.Name = RowPASSeq.Name & "Vitoria"
            CType(RowPASSeq.CellTemplates(0), Resco.Controls.TextCell).TextFont = New Font("Tahoma", 8.25, FontStyle.Bold)
            CType(RowPASSeq.CellTemplates(1), Resco.Controls.TextCell).TextFont = New Font("Tahoma", 8.25, FontStyle.Bold)
            .Templates.Add(RowPASSeq)
            RowPASSeq = .Templates.Item("Passado").Clone
            RowPASSeq.Name = RowPASSeq.Name & "Derrota"
            CType(RowPASSeq.CellTemplates(3), Resco.Controls.TextCell).TextFont = New Font("Tahoma", 8.25, FontStyle.Bold)
            CType(RowPASSeq.CellTemplates(4), Resco.Controls.TextCell).TextFont = New Font("Tahoma", 8.25, FontStyle.Bold)
            .Templates.Add(RowPASSeq)
            .DataRows.Add(New Resco.Controls.Row(1, lTEMPLATEstatsSEL + 1, New String() {}))

        End With
        lTEMPLATEstatsSEL = mAdvancedList.alsCreateSelTemplates(alsStats)

        lTABid = 0

        loadEquipas()
        loadEquipa(-1)

    End Sub

    ''' <summary>
    ''' Translate.labels is replaced by each Translate call, so each section's array is taken right
    ''' after its own call.
    ''' </summary>
    Sub loadTrans()

        Me.Text = Translate.appName

        Translate.Translate("frmTeam")
        lLABELS = Translate.labels

        lTABS(0) = lLABELS(1)
        lTABS(1) = lLABELS(2)
        lTABS(2) = lLABELS(3)
        lTABS(3) = lLABELS(4)
        mnuBtn1.Text = lLABELS(5)
        mnuBtn2.Text = lLABELS(7)

        Translate.Translate("frmTeamStat")
        lLABELSstat = Translate.labels

        Translate.Translate("frmTeamHist")
        lLABELShist = Translate.labels

    End Sub

    '=========================================================== EQUIPAS lista

    Sub loadEquipas()

        ' Results is loaded on first use only; later calls reuse it.
        If gLIGA.Results Is Nothing Then gLIGA.loadEquipas()

        Dim EQUIPAseq(), EQUIPAx, EQUIPAid As Integer
        Dim EQUIPA As clEquipa
        Dim EQUIPAdata() As String

        EQUIPAseq = gLIGA.sortEquipas
        EQUIPAx = 0

        With alsTeams

            .SuspendRedraw()
            .BeginInit()

            .TemplateIndex = 0
            .DataRows.Clear()

            EQUIPAid = 0
            For EQUIPAx = 0 To EQUIPAseq.Length - 1

                EQUIPAid = EQUIPAseq(EQUIPAx)
                ' Skips IDs of 0 or below, IDs past the end of Results, and empty entries, so only
                ' real teams get a row, in sortEquipas order.
                If EQUIPAid > 0 And EQUIPAid < gLIGA.Results.Length AndAlso gLIGA.Results(EQUIPAid) <> "" Then ' equipas

                    EQUIPAdata = gLIGA.Results(EQUIPAid).Split(";")

                    ' Entries are cached in gLIGA.Equipa, full, since loadEquipa reuses an entry
                    ' created here and loadStats shows its wins, draws and losses.
                    If gLIGA.Equipa(EQUIPAid) Is Nothing Then gLIGA.Equipa(EQUIPAid) = New clEquipa(EQUIPAid, True)
                    EQUIPA = gLIGA.Equipa(EQUIPAid)
                    ' Column 0 is read back elsewhere as the team ID minus one: alsTeams_MouseUp
                    ' and teamMove add one, and loadEquipa matches against ID - 1.
                    .DataRows.Add(New Resco.Controls.Row(1, 3, New String() {EQUIPA.Bandeira, EQUIPA.Nome, EQUIPA.Grupo, EQUIPA.Pos, EQUIPAx}))

                End If

            Next

            .EnsureVisible(0)

            .EndInit()
            .ResumeRedraw()

        End With

    End Sub

    ''' <summary>
    ''' Toggles the team list; Enter or Space call it when the list is hidden.
    ''' </summary>
    Sub changeStateTeams()

        If alsTeams.Visible Then
            closeTeams()
        Else
            openTeams()
        End If

    End Sub

    Sub openTeams()

        mnuBtn1.Text = lLABELS(6)
        alsTeams.Visible = True
        waitEvents()
        alsTeams.Focus()
        ' The Up and Down keys now act on the team list until a tab is chosen again.
        lLISTA = alsTeams

    End Sub

    Sub closeTeams()

        mnuBtn1.Text = lLABELS(5)
        alsTeams.Visible = False
        ' Hands the arrow keys back to the list that the current tab shows.
        If lTABid = 1 Then
            lLISTA = alsJogos
        Else
            lLISTA = alsStats
        End If

    End Sub

    '=========================================================== EQUIPA

    Sub loadEquipa(ByVal pEQUIPAidx As Integer)
        Dim EQUIPAidx As Integer

        ' ============ LOAD DADOS
        EQUIPAidx = pEQUIPAidx
        ' A negative index means "last team viewed"; the registry value defaults to team 1 when
        ' absent.
        If EQUIPAidx < 0 Then
            EQUIPAidx = Registry.GetInt(Registry.RootKey.LocalMachine, cREGfolder, "LastTeam", 1)
        End If

        If gLIGA.Equipa(EQUIPAidx) Is Nothing Then gLIGA.Equipa(EQUIPAidx) = New clEquipa(EQUIPAidx, True)

        lEQUIPA = gLIGA.Equipa(EQUIPAidx)

        ' Wait mode is switched off by whichever tab loader runs. If the tab's content is already
        ' current, no loader runs, and the callers' own setWAITmode(False) or the Activated
        ' handler clears it.
        setWAITmode(True)

        ' ============ CABEÇALHO
        pnlTabs_Select(lTABid)
        pnlTabs.Invalidate()

        ' ============ Highlight
        With alsTeams
            Dim HIGHLIGHT As Boolean = False
            ' Selection is only moved when it does not already point at this team, matching column
            ' 0 as a string against ID - 1; if no row matches, the selection stays as it was.
            If .SelectedRow Is Nothing Then
                HIGHLIGHT = True
            Else
                If .SelectedRow(0) <> lEQUIPA.ID - 1 Then HIGHLIGHT = True
            End If

            If HIGHLIGHT Then
                Dim indexString As String = CStr(lEQUIPA.ID - 1)
                Dim x As Integer
                For x = 0 To .DataRows.Count - 1
                    If .DataRows(x)(0) = indexString Then
                        .SelectedRow = .DataRows(x)
                        Exit For
                    End If
                Next
            End If
        End With

        ' Saved last, so the next loadEquipa(-1) reopens this team.
        Registry.SetInt(Registry.RootKey.LocalMachine, cREGfolder, "LastTeam", EQUIPAidx)

    End Sub

    ''' <summary>
    ''' Builds the player roster in alsStats: a template-0 row holding the team ID, then template-2
    ''' player rows grouped under template-1 section headings.
    ''' </summary>
    Private Sub loadInfo()

        Dim ROW_SEQ, COL_INIC As Integer
        Dim POSICAO As String

        With alsStats
            .SuspendRedraw()
            .BeginInit()

            .TemplateIndex = 1
            .DataRows.Clear()

            .DataRows.Add(New Resco.Controls.Row(0, lTEMPLATEstatsSEL, New String() {lEQUIPA.ID}))

            ROW_SEQ = 0
            ' "##" forces a heading before the first player. Each change in the two-character
            ' prefix adds the next label from lLABELS(8) onward: players starting "GR", "GR", "DF"
            ' get lLABELS(8) before the first and lLABELS(9) before the third.
            POSICAO = "##"
            COL_INIC = 8
            ' Entries 0 and 1 of Jogadores are not players and are skipped; empty entries are
            ' skipped too.
            For ROW_SEQ = 2 To lEQUIPA.Jogadores.Length - 1

                If lEQUIPA.Jogadores(ROW_SEQ) <> "" Then
                    If Not lEQUIPA.Jogadores(ROW_SEQ).StartsWith(POSICAO) Then
                        POSICAO = lEQUIPA.Jogadores(ROW_SEQ).Substring(0, 2)
                        .DataRows.Add(New Resco.Controls.Row(1, lTEMPLATEstatsSEL + 1, New String() {lLABELS(COL_INIC)}))
                        COL_INIC += 1
                    End If

                    ' The comma-separated fields of a player entry become the row's cells in
                    ' order.
                    .DataRows.Add(New Resco.Controls.Row(2, lTEMPLATEstatsSEL + 2, lEQUIPA.Jogadores(ROW_SEQ).Split(",")))

                End If

            Next

            .EnsureVisible(0)

            .EndInit()
            .ResumeRedraw()
        End With

        lINFOtp = 0
        lINFOid(0) = lEQUIPA.ID

        setWAITmode(False)

    End Sub

    Private Sub loadJogos()

        Dim ROW_SEQ, ROW_OLD As Integer
        Dim JOGOS() As String

        ' Every fixture is parsed into the shared gJOGO, and only those where this team is either
        ' side are listed.
        JOGOS = gLIGA.JogosAll.Clone

        With alsJogos
            .SuspendRedraw()
            .BeginInit()

            .TemplateIndex = 1
            .DataRows.Clear()

            For ROW_SEQ = 0 To JOGOS.Length - 1

                If JOGOS(ROW_SEQ) <> "" Then

                    gJOGO.Load(JOGOS(ROW_SEQ), ",")

                    If gJOGO.IDEquipa1 = lEQUIPA.ID Or gJOGO.IDEquipa2 = lEQUIPA.ID Then

                        ' ROW_OLD starts at 0. When a template-1 row follows a row of template 2
                        ' or higher, a blank template-0 row is inserted first: a template 2 then a
                        ' template 1 gives the blank row between them.
                        If gJOGO.Template = 1 And ROW_OLD > 1 Then
                            .DataRows.Add(New Resco.Controls.Row(0, lTEMPLATEjogosSEL + 0, New String() {""}))
                        End If
                        .DataRows.Add(New Resco.Controls.Row(gJOGO.Template, lTEMPLATEjogosSEL + gJOGO.Template, New String() {gJOGO.Equipa1, gJOGO.Golos1, gJOGO.Golos2, gJOGO.Equipa2, gJOGO.Dia & " ", gJOGO.Hora, gJOGO.Local, gJOGO.Bandeira1, gJOGO.Bandeira2, gJOGO.Marcadores1, gJOGO.Marcadores2}))

                        ROW_OLD = gJOGO.Template

                    End If
                End If

            Next

            ' Both extra match files are read on first use and indexed by team ID; a section is
            ' added only when this team's entry is non-empty.
            If gLIGA.JogosAmg Is Nothing Then gLIGA.JogosAmg = fileReadEx(gAPPdata & "jogosAmg.dat", "|")
            If Not gLIGA.JogosAmg(lEQUIPA.ID).Equals("") Then
                loadHistJogos(0, lLABELShist(8), gLIGA.JogosAmg(lEQUIPA.ID))
            End If

            If gLIGA.JogosApr Is Nothing Then gLIGA.JogosApr = fileReadEx(gAPPdata & "jogosApr.dat", "|")
            If Not gLIGA.JogosApr(lEQUIPA.ID).Equals("") Then
                loadHistJogos(1, lLABELShist(7), gLIGA.JogosApr(lEQUIPA.ID))
            End If

            .EnsureVisible(0)

            .EndInit()
            .ResumeRedraw()
        End With

        ' lINFOtp is set to 1 here, so the next visit to tabs 0, 2 or 3 rebuilds alsStats even if
        ' it still holds that content.
        lINFOtp = 1
        lINFOid(1) = lEQUIPA.ID

        setWAITmode(False)

    End Sub

    Private Sub loadStats()
        setWAITmode(True)
        ' Slots 4 and 10 stay empty because rows 0, 4 and 10 are headings; slot 0 stays empty
        ' unless Pos is above zero.
        Dim sTEXTOS(15) As String
        Dim ROW_SEQ As Integer

        If CDbl(lEQUIPA.Pos) > 0 Then sTEXTOS(0) = lEQUIPA.Pos
        sTEXTOS(1) = lEQUIPA.Jogos
        sTEXTOS(2) = lEQUIPA.Pontos
        ' Ratios are only computed when Jogos is above zero, so a team with no games gets empty
        ' cells rather than a division by zero. With 7 points in 3 games the value is 7/3
        ' formatted to two decimals, "2.33", and any comma decimal separator is turned into a dot.
        If lEQUIPA.Jogos > 0 Then sTEXTOS(3) = FormatNumber(lEQUIPA.Pontos / lEQUIPA.Jogos, 2).Replace(",", ".")
        ' Wins, draws and losses show the count followed by the per-game share: 2 wins in 3 games
        ' gives "2 (0.67)".
        If lEQUIPA.Jogos > 0 Then sTEXTOS(5) = lEQUIPA.Vitorias & " (" & FormatNumber(lEQUIPA.Vitorias / lEQUIPA.Jogos, 2).Replace(",", ".") & ")"
        If lEQUIPA.Jogos > 0 Then sTEXTOS(6) = lEQUIPA.Empates & " (" & FormatNumber(lEQUIPA.Empates / lEQUIPA.Jogos, 2).Replace(",", ".") & ")"
        If lEQUIPA.Jogos > 0 Then sTEXTOS(7) = lEQUIPA.Derrotas & " (" & FormatNumber(lEQUIPA.Derrotas / lEQUIPA.Jogos, 2).Replace(",", ".") & ")"
        sTEXTOS(8) = lEQUIPA.GolosM
        sTEXTOS(9) = lEQUIPA.GolosS
        sTEXTOS(11) = lEQUIPA.Resultados(0)
        sTEXTOS(12) = lEQUIPA.Resultados(1)
        sTEXTOS(13) = lEQUIPA.Resultados(2)

        ROW_SEQ = 0
        Dim ROW_TIPO As Integer = 0

        With alsStats
            .SuspendRedraw()
            .BeginInit()

            .TemplateIndex = 1
            .DataRows.Clear()

            ' Fourteen rows are built, and row n takes its caption from lLABELSstat(n + 1). Rows
            ' 0, 4 and 10 use heading template 1; all others use template 7.
            For ROW_SEQ = 0 To 13

                If ROW_SEQ = 0 Or ROW_SEQ = 4 Or ROW_SEQ = 10 Then
                    ROW_TIPO = 1
                Else
                    ROW_TIPO = 7
                End If
                .DataRows.Add(New Resco.Controls.Row(ROW_TIPO, lTEMPLATEstatsSEL + ROW_TIPO, New String() {lLABELSstat(ROW_SEQ + 1), sTEXTOS(ROW_SEQ)}))

            Next

            .EnsureVisible(0)

            .EndInit()
            .ResumeRedraw()
        End With

        lINFOtp = 2
        lINFOid(2) = lEQUIPA.ID

        setWAITmode(False)

    End Sub

    Private Sub loadHist()

        Dim I As Integer = 0
        Dim HISTdata() As String
        Dim HISTdados() As String
        Dim HISTano As Integer
        Dim HISTtexto As String
        ' Eighteen semicolons split into nineteen empty strings. This only seeds HISTdados, which
        ' is replaced whenever Historico is available.
        Dim HISTcomp As String = ";;;;;;;;;;;;;;;;;;"

        setWAITmode(True)

        HISTdados = HISTcomp.Split(";")

        With alsStats
            .SuspendRedraw()
            .BeginInit()

            .TemplateIndex = 1
            .DataRows.Clear()

            ' The first history section needs at least eight comma-separated fields: a header row,
            ' a column caption row, then one data row that joins fields 6 and 7 as "a - b".
            If lEQUIPA.WCapur <> "" Then

                .DataRows.Add(New Resco.Controls.Row(1, lTEMPLATEstatsSEL + 1, New String() {lLABELShist(1)}))
                .DataRows.Add(New Resco.Controls.Row(3, lTEMPLATEstatsSEL + 3, New String() {"", "", Translate.cPts, lLABELShist(2), lLABELShist(3), lLABELShist(4), lLABELShist(5), lLABELShist(6)}))
                HISTtexto = ""
                HISTdata = lEQUIPA.WCapur.Split(",")
                .DataRows.Add(New Resco.Controls.Row(4, lTEMPLATEstatsSEL + 4, New String() {HISTdata(0), Translate.cGrupo & " " & HISTdata(1), HISTdata(2), HISTdata(3), HISTdata(4), HISTdata(5), HISTdata(6) & " - " & HISTdata(7)}))

            End If

            ' Historico is loaded on first use; if it is still Nothing afterwards, the second
            ' section is left out.
            If gLIGA.Historico Is Nothing Then gLIGA.loadHistorico()
            If Not gLIGA.Historico Is Nothing Then

                .DataRows.Add(New Resco.Controls.Row(1, lTEMPLATEstatsSEL + 1, New String() {lTABS(3)}))

                HISTdados = gLIGA.Historico(lEQUIPA.ID).Split(";")

                For I = 1 To HISTdados.Length - 1
                    HISTano = 2008 - (I * 4)
                    If HISTdados(I) = "" Then
                        HISTtexto = "---"
                    Else
                        HISTtexto = Translate.getHistLabel(HISTdados(I))
                    End If
                    .DataRows.Add(New Resco.Controls.Row(8, lTEMPLATEstatsSEL + 8, New String() {HISTano, HISTtexto}))
                Next

            End If

            .EnsureVisible(0)

            .EndInit()
            .ResumeRedraw()
        End With

        lINFOtp = 3
        lINFOid(3) = lEQUIPA.ID

        setWAITmode(False)

    End Sub

    ''' <summary>
    ''' Appends one titled section of older matches to alsJogos without clearing it, so loadJogos
    ''' calls it inside its own Begin/EndInit block.
    ''' </summary>
    Private Sub loadHistJogos(ByVal pTIPO As Integer, ByVal pLABEL As String, ByVal pJOGOS As String)
        ' Any error, such as an entry with too few fields, skips the failing statement and
        ' continues with the next one, so a bad line yields a partial row rather than an
        ' exception.
        On Error Resume Next
        Dim X As Integer = 0
        Dim JOGO() As String
        Dim EQUIPA1, EQUIPA2 As String
        Dim ROW_TIPO As Integer
        Dim EQUIPApJOGOS() As String = pJOGOS.Split(";")

        With alsJogos

            .DataRows.Add(New Resco.Controls.Row(0, lTEMPLATEjogosSEL + 0, New String() {pLABEL}))

            ' Entries 0 and 1 of the split string are not matches and are skipped.
            For X = 2 To EQUIPApJOGOS.Length - 1
                If Not EQUIPApJOGOS(X).Equals("") Then
                    JOGO = EQUIPApJOGOS(X).Split(",")
                    ' Field 0 picks the row template; Val gives 0 for a non-numeric value.
                    ROW_TIPO = Val(JOGO(0))
                    EQUIPA1 = Translate.getTeamName(JOGO(3))
                    EQUIPA2 = Translate.getTeamName(JOGO(4))
                    ' A value longer than two characters keeps only characters 8 and 9, so a
                    ' ten-character value is cut to its last two.
                    If JOGO(1).Length > 2 Then JOGO(1) = JOGO(1).Substring(8, 2)
                    ' 99 is written into both flag cells of every row here.
                    .DataRows.Add(New Resco.Controls.Row(ROW_TIPO, lTEMPLATEjogosSEL + ROW_TIPO, New String() {EQUIPA1, JOGO(5), JOGO(6), EQUIPA2, JOGO(1), JOGO(2), JOGO(7), 99, 99}))

                End If
            Next

            ' An empty template-4 row closes the section.
            .DataRows.Add(New Resco.Controls.Row(4, lTEMPLATEjogosSEL + 4, New String() {"", "", "", "", "", "", "", 99, 99}))

        End With

    End Sub

    '=========================================================== FORM

    Private Sub frmTeam_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Clears any wait mode left on when loadEquipa found the tab already current.
        setWAITmode(False)
    End Sub

    ''' <summary>
    ''' Wired to the form and to every list and the tab strip, so keys work whichever control has
    ''' focus.
    ''' </summary>
    Private Sub frmTeam_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp, pnlTabs.KeyUp, alsStats.KeyUp, alsJogos.KeyUp, alsTeams.KeyUp
        Select Case e.KeyCode
            Case Keys.Left
                teamMove(False)
            Case Keys.Right
                teamMove(True)
            Case Keys.Up
                alsMovePrev(lLISTA)
            Case Keys.Down
                alsMoveNext(lLISTA)

            Case Keys.Enter, Keys.Space
                ' With the team list open, Enter picks the selected team; otherwise it opens the
                ' list.
                If alsTeams.Visible Then
                    alsTeams_MouseUp(Nothing, Nothing)
                Else
                    changeStateTeams()
                End If

            ' Digit keys, keypad keys and the gALFAkeys entries all select tabs 1 to 4.
            Case Keys.NumPad1, Keys.D1, gALFAkeys(1)
                pnlTabs_Select(0)
            Case Keys.NumPad2, Keys.D2, gALFAkeys(2)
                pnlTabs_Select(1)
            Case Keys.NumPad3, Keys.D3, gALFAkeys(3)
                pnlTabs_Select(2)
            Case Keys.NumPad4, Keys.D4, gALFAkeys(4)
                pnlTabs_Select(3)
        End Select
    End Sub

    Private Sub frmTeam_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Dim H As Integer
        Dim W As Integer = Me.ClientRectangle.Width
        H = Me.ClientRectangle.Height

        ' The tab strip is 46 pixels high: its top 24 pixels are the team header and the rest are
        ' tabs. The team list starts at 24 so it covers the tabs but leaves the header visible,
        ' and the two content lists share the area below the strip.
        pnlTabs.Bounds = New Rectangle(0, 0, W, 46)
        alsTeams.Bounds = New Rectangle(0, 24, W, H - 24)
        alsJogos.Bounds = New Rectangle(0, 46, W, H - 46)
        alsStats.Bounds = alsJogos.Bounds
    End Sub

    '=========================================================== TABS

    Private Sub pnlTabs_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlTabs.Paint
        Dim TEXTOsize As SizeF
        ' The flag is image ID - 1 in gfMENU.ilsBand; the group text is placed 25 pixels plus the
        ' measured name width from the left.
        e.Graphics.DrawImage(gfMENU.ilsBand.Images(lEQUIPA.ID - 1), 2, 5)
        e.Graphics.DrawString(lEQUIPA.Nome, gFONTmenu, gBRUSHwhite, 22, 1)
        TEXTOsize = e.Graphics.MeasureString(lEQUIPA.Nome, gFONTmenu)
        e.Graphics.DrawString("- " & Translate.cGrupo & " " & lEQUIPA.Grupo, gFONTsmall, gBRUSHwhite, 25 + TEXTOsize.Width, 5)
        tabsPaint(e.Graphics, lTABid, lTABS, lTABx)
    End Sub

    Private Sub pnlTabs_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlTabs.MouseDown
        ' Presses on the header row are ignored here, and the tab index only changes when
        ' tabsMouseDown reports a hit (0 or more).
        If e.Y < 24 Then Exit Sub
        Dim lINDEX As Integer = tabsMouseDown(e.X, lTABS, lTABx)
        If lINDEX >= 0 Then
            lTABid = lINDEX
        End If
    End Sub

    Private Sub pnlTabs_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlTabs.MouseUp
        ' A release on the header opens the team list. Elsewhere the tab chosen on mouse down is
        ' selected; a miss reselects the current tab.
        If e.Y < 24 Then
            openTeams()
        Else
            pnlTabs_Select(lTABid)
        End If
    End Sub

    Private Sub pnlTabs_Select(ByVal pINDEX As Integer)

        lTABid = pINDEX

        ' Tabs 0, 2 and 3 share alsStats, so they rebuild when either the last loader or the team
        ' differs. Tab 1 owns alsJogos and only checks the team.
        Select Case lTABid
            Case 0

                If lINFOtp <> 0 Or lINFOid(0) <> lEQUIPA.ID Then loadInfo()

            Case 1

                If lINFOid(1) <> lEQUIPA.ID Then loadJogos()

            Case 2

                If lINFOtp <> 2 Or lINFOid(2) <> lEQUIPA.ID Then loadStats()

            Case 3

                If lINFOtp <> 3 Or lINFOid(3) <> lEQUIPA.ID Then loadHist()

        End Select

        If lTABid = 1 Then
            lLISTA = alsJogos
        Else
            lLISTA = alsStats
        End If

        ' Choosing any tab always hides the team list and shows exactly one of the two content
        ' lists.
        alsTeams.Visible = False
        alsStats.Visible = lTABid <> 1
        alsJogos.Visible = lTABid = 1
        pnlTabs.Invalidate()

    End Sub

    '=========================================================== EQUIPAS

    Private Sub alsTeams_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles alsTeams.MouseUp
        ' Also called with Nothing arguments from the keyboard and menu handlers, so the arguments
        ' are not read. With no selection nothing happens.
        With alsTeams
            If .SelectedRow Is Nothing Then Exit Sub
            setWAITmode(True)
            ' Column 0 holds ID - 1, hence the + 1.
            loadEquipa(cNum(CType(.SelectedRow(0), String)) + 1)
            closeTeams()
        End With
        setWAITmode(False)
    End Sub

    Private Sub teamMove(ByVal pNEXT As Boolean)
        Dim EQUIPAidx, EQUIPAid As Integer
        ' Moves one row up or down from the team list's active row and stops at either end.
        ' loadEquipa then selects the new team's row, so repeated presses keep stepping.
        EQUIPAidx = alsTeams.ActiveRowIndex
        If pNEXT Then
            If EQUIPAidx >= alsTeams.DataRows.Count - 1 Then Exit Sub
            EQUIPAidx += 1
        Else
            If EQUIPAidx <= 0 Then Exit Sub
            EQUIPAidx -= 1
        End If
        ' Repaints only a 25 by 20 pixel area at the top-right of the tab strip, and waitEvents
        ' runs before wait mode is switched on.
        pnlTabs.Invalidate(New Rectangle(pnlTabs.ClientRectangle.Width - 25, 0, 25, 20))
        waitEvents()
        setWAITmode(True)
        EQUIPAid = alsTeams.DataRows(EQUIPAidx)(0) + 1

        loadEquipa(EQUIPAid)
        setWAITmode(False)
    End Sub

    Private Sub mnuBtn1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBtn1.Click
        ' Acts as "choose" while the team list is open and as "open list" otherwise, matching the
        ' texts lLABELS(6) and lLABELS(5) set by openTeams and closeTeams.
        If alsTeams.Visible Then
            alsTeams_MouseUp(Nothing, Nothing)
        Else
            openTeams()
        End If
    End Sub

    Private Sub mnuBtn2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBtn2.Click
        Me.Close()
    End Sub

End Class
