''' <summary>
''' The main menu: one entry per screen, the summary (last update, next or live match, the favourite
''' team's next match) and the stored news. Closing it ends the program.
''' </summary>
Public Class frmMenu

    Public lLBLupdated As String = ""
    Public lLASTupdated As String = ""

    Private lLABELS() As String
    Private lTABS(2) As String
    Private lTABx(2) As Integer
    Private lTABid As Integer
    Private lLISTA As AdvancedList
    ''' <summary>
    ''' Offset from each news template to its selected copy, as returned by alsCreateSelTemplates.
    ''' </summary>
    Private lNEWSsel As Integer

    Public Sub init()
        loadTrans()
        mAdvancedList.alsCreateSelTemplates(alsMenu)
        lNEWSsel = mAdvancedList.alsCreateSelTemplates(alsNews)

        gLIGA.main()
        News.Load()

        loadListNews()
        loadListResm()

        lLISTA = alsMenu
        alsMenu.SelectedRow = alsMenu.DataRows(0)
    End Sub

    ''' <summary>
    ''' Every text comes from section frmMenu: 1 title, 2-3 tabs, 4-5 menu buttons, 6 last update,
    ''' 7-9 summary headers, 10-16 the entries.
    ''' </summary>
    Public Sub loadTrans()
        Translate.Translate("frmMenu")
        lLABELS = Translate.labels
        Me.Text = Translate.appName

        lTABS(0) = lLABELS(2)
        lTABS(1) = lLABELS(3)
        mnuBtn1.Text = lLABELS(4)
        mnuBtn2.Text = lLABELS(5)

        lLBLupdated = lLABELS(6)
        lLASTupdated = lLBLupdated & vbLf & gCNFlastUpdt

        ' Column 1 is the entry's screen, which alsMenu_MouseUp opens.
        With alsMenu
            .SuspendRedraw()
            .DataRows.Clear()
            For i As Integer = 0 To 6
                .DataRows.Add(New Row(0, 1, New String() {lLABELS(10 + i), CStr(i)}))
            Next
            .ResumeRedraw()
        End With
        pnlTabs.Invalidate()
    End Sub

    ''' <summary>
    ''' One row per news item. Items are "title§date§description§link§id§#NEW§extra"; column 5
    ''' keeps the item's index in News.News and column 6 the whole description, the body frmNews
    ''' shows. Unread items use the bold template 1.
    ''' </summary>
    Public Sub loadListNews()
        With alsNews
            .SuspendRedraw()
            .DataRows.Clear()
            If News.News IsNot Nothing Then
                For i As Integer = 0 To News.News.Length - 1
                    Dim vITEM() As String = News.News(i).Split(CChar("§"))
                    If vITEM.Length > 5 Then
                        Dim vTEMPLATE As Integer = IIf(vITEM(5) = "#NEW", 1, 0)
                        .DataRows.Add(New Row(vTEMPLATE, vTEMPLATE + lNEWSsel, New String() {vITEM(0), vITEM(1), News.resumeDesc(vITEM(2)), vITEM(3), vITEM(4), CStr(i), vITEM(2)}))
                    End If
                Next
            End If
            .ResumeRedraw()
        End With
    End Sub

    ''' <summary>
    ''' The summary: the last update, the next match (and the match in progress with its live
    ''' score and scorers), and the favourite team's next match. Matches that do not exist are left
    ''' out.
    ''' </summary>
    Public Sub loadListResm()
        ' A match of JogosOrd under its title; no match (-1) adds nothing.
        Dim vJOGO = Sub(pTITULO As String, pINDEX As Integer)
                        If pINDEX < 0 Then Exit Sub
                        gJOGO.Load(gLIGA.JogosOrd(pINDEX), ",")
                        alsResm.DataRows.Add(New Row(0, 0, New String() {pTITULO}))
                        alsResm.DataRows.Add(New Row(2, 2, New String() {gJOGO.Equipa1, gJOGO.Hora, gJOGO.Equipa2, gJOGO.DataDescr() & gJOGO.Local, gJOGO.Bandeira1, gJOGO.Bandeira2}))
                    End Sub

        With alsResm
            .SuspendRedraw()
            .DataRows.Clear()
            .DataRows.Add(New Row(1, 1, New String() {lLASTupdated}))

            Dim vINDEX As Integer = gLIGA.getNextJogo()
            If gLIGA.JogoEmCurso AndAlso gLIGA.getLiveResult() Then
                gJOGO.Load(gLIGA.JogosOrd(gLIGA.LiveJogoID), ",")
                .DataRows.Add(New Row(0, 0, New String() {lLABELS(8) & " (" & gLIGA.LiveTime & "')"}))
                .DataRows.Add(New Row(2, 2, New String() {gJOGO.Equipa1, gLIGA.LiveGolos1 & " - " & gLIGA.LiveGolos2, gJOGO.Equipa2, gJOGO.GrupoEx & ", " & gJOGO.Local, gJOGO.Bandeira1, gJOGO.Bandeira2}))
                If gLIGA.LiveMarcadores <> "" Then .DataRows.Add(New Row(1, 1, New String() {gLIGA.LiveMarcadores}))
            End If

            vJOGO(lLABELS(7), vINDEX)
            If gCNFmyTeam > 0 Then vJOGO(lLABELS(9) & " " & Translate.Equipas(gCNFmyTeam), gLIGA.getNextJogo(gCNFmyTeam))
            .ResumeRedraw()
        End With
    End Sub

    ''' <summary>
    ''' After a save in the options: the news may have been emptied by a language change.
    ''' </summary>
    Public Sub reInit()
        loadListNews()
        Me.Invalidate(True)
    End Sub

    Private Sub frmMenu_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp, alsMenu.KeyUp, alsResm.KeyUp, alsNews.KeyUp, pnlTabs.KeyUp
        Select Case e.KeyCode
            Case Keys.Up
                alsMovePrev(lLISTA)
            Case Keys.Down
                alsMoveNext(lLISTA)
            Case Keys.Enter, Keys.Space
                mnuBtn1_Click(Nothing, Nothing)
            Case Keys.NumPad1, Keys.D1, gALFAkeys(1)
                lTABid = 0
                pnlTabs_MouseUp(Nothing, Nothing)
            Case Keys.NumPad2, Keys.D2, gALFAkeys(2)
                lTABid = 1
                pnlTabs_MouseUp(Nothing, Nothing)
        End Select
    End Sub

    Private Sub frmMenu_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Dim W As Integer = Me.ClientRectangle.Width
        Dim H As Integer = Me.ClientRectangle.Height

        pnlTabs.Bounds = New Rectangle(0, 0, W, 46)
        ' The seven entries take 154 pixels; the summary fills the rest.
        alsMenu.Bounds = New Rectangle(0, 46, W, 154)
        alsResm.Bounds = New Rectangle(0, 200, W, Math.Max(H - 200, 0))
        alsNews.Bounds = New Rectangle(0, 46, W, Math.Max(H - 46, 0))
    End Sub

    Private Sub pnlTabs_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlTabs.Paint
        e.Graphics.DrawString(lLABELS(1), gFONTmenu, gBRUSHwhite, 5, 3)
        tabsPaint(e.Graphics, lTABid, lTABS, lTABx)
    End Sub

    Private Sub pnlTabs_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlTabs.MouseDown
        Dim vINDEX As Integer = tabsMouseDown(e.X, lTABS, lTABx)
        If vINDEX >= 0 Then lTABid = vINDEX
    End Sub

    ''' <summary>
    ''' Shows the tab in lTABid: 0 the entries and the summary, 1 the news.
    ''' </summary>
    Private Sub pnlTabs_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlTabs.MouseUp
        alsMenu.Visible = lTABid = 0
        alsResm.Visible = lTABid = 0
        alsNews.Visible = lTABid = 1
        lLISTA = IIf(lTABid = 0, alsMenu, alsNews)
        If lLISTA.SelectedRow Is Nothing AndAlso lLISTA.DataRows.Count > 0 Then lLISTA.SelectedRow = lLISTA.DataRows(0)
        lLISTA.Focus()
        pnlTabs.Invalidate()
    End Sub

    ''' <summary>
    ''' Opens the selected entry's screen the way teamShow opens frmTeam.
    ''' </summary>
    Private Sub alsMenu_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles alsMenu.MouseUp
        If alsMenu.SelectedRow Is Nothing Then Exit Sub
        Dim vFORM As Object = Nothing

        setWAITmode(True)
        Select Case CInt(alsMenu.SelectedRow(1))
            Case 0
                teamShow(gCNFmyTeam)
            Case 1
                vFORM = New frmStadiums
            Case 2
                vFORM = New frmStats
            Case 3
                vFORM = New frmHist
            Case 4
                vFORM = New frmApostas
            Case 5
                vFORM = New frmSync
            Case 6
                vFORM = New frmOptions
        End Select
        If vFORM IsNot Nothing Then
            vFORM.init()
            If TypeOf vFORM Is frmOptions Then vFORM.optionsLoad()
            vFORM.ShowDialog()
        End If
        setWAITmode(False)
    End Sub

    ''' <summary>
    ''' Shows the selected item in frmNews; afterwards it is no longer new.
    ''' </summary>
    Private Sub alsNews_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles alsNews.MouseUp
        With alsNews
            If .SelectedRow Is Nothing Then Exit Sub
            Dim vNEWS As New frmNews
            vNEWS.init()
            vNEWS.loadNEWS(alsNews)
            vNEWS.ShowDialog()

            Dim i As Integer = CInt(.SelectedRow(5))
            News.News(i) = News.News(i).Replace("§#NEW§", "§§")
            News.Changed = True
            News.SaveChanges()
            .SelectedRow.TemplateIndex = 0
            .SelectedRow.SelectedTemplateIndex = lNEWSsel
        End With
    End Sub

    Private Sub mnuBtn1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBtn1.Click
        If lTABid = 0 Then
            alsMenu_MouseUp(Nothing, Nothing)
        Else
            alsNews_MouseUp(Nothing, Nothing)
        End If
    End Sub

    Private Sub mnuBtn2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBtn2.Click
        Me.Close()
    End Sub

End Class
