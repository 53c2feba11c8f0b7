''' <summary>
''' Options dialog with three panels: language and time offset, favourite team list, and key
''' mapping. init translates the texts and prepares the team list, then optionsLoad copies the
''' global settings into the controls and clears the modified flag. A change in any combo box, the
''' checkbox or the team list sets lMODIFIED and enables mnuBtn1, and mnuBtn1 then calls
''' optionsSave. optionsSave writes the globals back and saves the config; if the language changed,
''' it also reloads translations, league, menu and news. Tab changes from the strip, Activated or
''' keys 1 to 3 all go through pnlTabs_Select, which fills the team list on the first visit to tab
''' 1.
''' </summary>
Public Class frmOptions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set by every change handler and cleared by optionsLoad. loadTrans sets
    ''' cmbLang.SelectedIndex, which fires a change handler, so the flag only starts false if
    ''' optionsLoad runs after init.
    ''' </summary>
    Private lMODIFIED As Boolean = False

#Region " Variables "
    ''' <summary>
    ''' Whole translated label array, kept so the panel paint handler can draw entry 4 as the
    ''' heading.
    ''' </summary>
    Private lLABELS() As String
    ''' <summary>
    ''' Captions of the three tabs at 0 to 2, passed with lTABx to tabsMouseDown and tabsPaint.
    ''' </summary>
    Private lTABS(3) As String
    Private lTABx(3) As Integer
    ''' <summary>
    ''' Current tab, 0 to 2. It persists between activations so Activated can restore the same
    ''' panel.
    ''' </summary>
    Private lTABid As Integer
    Private lBRUSHcinza As New SolidBrush(Color.Gray)
    ''' <summary>
    ''' Draws the separator line above the team list.
    ''' </summary>
    Private lPENcinza As New Pen(Color.LightGray)
#End Region

#Region " Methods Not Form-related "
    ''' <summary>
    ''' Texts are translated first, then flag images are linked and row templates are created for
    ''' the team list.
    ''' </summary>
    Public Sub init()
        Call loadTrans()

        Call alsLinkFlags(Me.alsTeams, 0, 0)
        Call alsCreateSelTemplates(Me.alsTeams)
    End Sub
    ''' <summary>
    ''' Translate.Translate("frmOptions") fills Translate.labels. Entries 1 to 13 go to the menu,
    ''' tabs and labels, except entry 4, which is drawn by the panel paint handler.
    ''' </summary>
    Public Sub loadTrans()

        'form translated name
        Call Translate.Translate("frmOptions")
        Me.Text = Translate.appName

        'labels translated
        lLABELS = Translate.labels

        'menu translated
        lTABS(0) = Translate.labels(1)
        lTABS(1) = Translate.labels(2)
        lTABS(2) = Translate.labels(3)

        Me.mnuBtn1.Text = Translate.labels(5)
        Me.mnuBtn2.Text = Translate.labels(6)

        'tab text
        Me.xLabel12.Text = Translate.labels(7)
        Me.xLabel13.Text = Translate.labels(8)
        Me.xLabel14.Text = Translate.labels(9)

        Me.xLabel21.Text = Translate.labels(10)

        Me.xLabel31.Text = Translate.labels(11)
        Me.chkKeyb.Text = Translate.labels(12)
        Me.xLabel32.Text = Translate.labels(13)

        'set id
        If Translate.lang = "" Then Translate.id = 0
        For i As Integer = 0 To Translate.langDesc.GetUpperBound(0)
            If IsNothing(Translate.langDesc(i)) = False Then
                If Translate.langDesc(i).Equals("") = False Then
                    Me.cmbLang.Items.Add(Translate.langDesc(i))
                    If Translate.langDesc(i) = Translate.lang Then Me.cmbLang.SelectedIndex = Me.cmbLang.Items.Count - 1
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Results are loaded on demand, and sortEquipas supplies team indexes in display order. The
    ''' early exit below means the rows are built only once, on the first visit to the team tab.
    ''' </summary>
    Public Sub loadEquipas()
        If gLIGA.Results Is Nothing Then Call gLIGA.loadEquipas()

        Dim lORDEM() As Integer = gLIGA.sortEquipas()
        Dim idx As Integer = 0

        With alsTeams
            'list has data then return
            If .DataRows.Count > 0 Then Exit Sub

            ' Redraw is suspended and init begun so the rows are added as one batch. Both are
            ' undone at the end, after the early exit, so they stay paired.
            .SuspendRedraw()
            .BeginInit()
            .TemplateIndex = 0

            'clean datarows
            .DataRows.Clear()

            Dim lINDEX As Integer = 0
            For idx = 0 To lORDEM.Length - 1
                'if empty then in qualify with 02 envolved
                lINDEX = lORDEM(idx)
                ' Index 0, indexes past the Results array and teams with an empty result string
                ' are skipped. For example, with lORDEM = {3, 0, 9} and Results.Length = 8, only
                ' team 3 is added.
                If (lINDEX > 0) And (lINDEX < gLIGA.Results.Length) Then
                    If gLIGA.Results(lINDEX) <> "" Then

                        'populate equipa
                        If gLIGA.Equipa(lINDEX) Is Nothing Then gLIGA.Equipa(lINDEX) = New clEquipa(lORDEM(idx), True)
                        Dim EQ As clEquipa = gLIGA.Equipa(lINDEX)
                        ' Column 4 keeps the team index as text; optionsSave reads it back into
                        ' gCNFmyTeam.
                        Dim ls() As String = New String() {CStr(EQ.Bandeira), EQ.Nome, EQ.Grupo, EQ.Pos, CStr(lINDEX)}

                        Dim row As New Resco.Controls.Row(0, 1, ls)
                        .DataRows.Add(row)

                        ' Preselects the saved favourite team.
                        If lINDEX = gCNFmyTeam Then .SelectedRow = .DataRows(.DataRows.Count - 1)
                    End If
                End If
            Next
            .EnsureVisible(0)
            .EndInit()
            .ResumeRedraw()
        End With

    End Sub
#End Region

#Region " Methods - optionsLoad / optionsSave "
    Public Sub optionsLoad()
        ' The combo index is the hour offset shifted by 12. For example, gCNFdiff = -3 gives index
        ' 9, and optionsSave subtracts 12 again.
        Me.cmbFuso.SelectedIndex = gCNFdiff + 12

        Me.chkKeyb.Checked = gCNFmapKeyb
        ' The letters follow the same order as the " WEUZ" string in optionsSave. An unknown
        ' letter leaves no key selected.
        Select Case gCNFkey1
            Case "W"
                Me.cmbKeys.SelectedIndex = 0
            Case "E"
                Me.cmbKeys.SelectedIndex = 1
            Case "U"
                Me.cmbKeys.SelectedIndex = 2
            Case "Z"
                Me.cmbKeys.SelectedIndex = 3
            Case Else
                Me.cmbKeys.SelectedIndex = -1
        End Select

        ' Reset after the assignments above, since they fire the change handlers.
        lMODIFIED = False
        Me.mnuBtn1.Enabled = False
    End Sub
    Public Sub optionsSave()
        Call setWAITmode(True)

        gCNFmapKeyb = Me.chkKeyb.Checked
        If gCNFmapKeyb Then
            ' The leading space shifts the lookup by one. Index 2 gives Substring(3, 1) = "U", and
            ' index -1 gives Substring(0, 1) = " ".
            gCNFkey1 = " WEUZ".Substring(Me.cmbKeys.SelectedIndex + 1, 1)
        Else
            gCNFkey1 = " "
        End If

        ' With no selected row, -1 is stored as the favourite team.
        If Me.alsTeams.SelectedRow Is Nothing Then
            gCNFmyTeam = -1
        Else
            gCNFmyTeam = Me.alsTeams.SelectedRow(4)
        End If

        gCNFdiff = Me.cmbFuso.SelectedIndex - 12

        ' The config is saved only after all globals above are assigned.
        Call appSaveCnf()

        ' Language work runs only when the chosen entry differs from the current id. The new id is
        ' stored in the registry and translations are reloaded. Then the news feed URL for that
        ' entry is saved, and league, menu texts and news are reinitialised.
        If Translate.cid <> Me.cmbLang.SelectedIndex + 1 Then
            Translate.id = Me.cmbLang.SelectedIndex + 1

            Call Registry.SetInt(Registry.RootKey.LocalMachine, cREGfolder, "Lang", Translate.cid)
            Call Translate.Load()

            Call Registry.SetString(Registry.RootKey.LocalMachine, cREGfolder, "News.URL", Translate.langFeed(Me.cmbLang.SelectedIndex + 1))

            'change league lang
            Call gLIGA.init()

            'reload layout
            Call gfMENU.loadTrans()

            'news
            Call News.reInit()
        End If

        ' The menu list is refreshed on every save, because team, time offset or keys may have
        ' changed even without a language change.
        Call gfMENU.loadListResm()
        Call gfMENU.reInit()
        Call setWAITmode(False)
    End Sub
#End Region

#Region " frmOptions Events - ACTIVATED / KEYDOWN / KEYUP / PAINT / RESIZE "
    ''' <summary>
    ''' Reapplying the tab restores panel visibility and focus each time the form comes back.
    ''' </summary>
    Private Sub frmOptions_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Call pnlTabs_Select(lTABid)
    End Sub
    ''' <summary>
    ''' On the team tab, Up and Down are passed to the list helpers. Digit or alpha keys 1 to 3
    ''' switch tabs and are marked handled.
    ''' </summary>
    Private Sub frmOptions_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown, cmbFuso.KeyDown, cmbLang.KeyDown, pnlTabs.KeyDown, alsTeams.KeyDown, pnlTab2.KeyDown, cmbKeys.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                If lTABid = 1 Then Call alsMovePrev(Me.alsTeams)

            Case Keys.Down
                If lTABid = 1 Then Call alsMoveNext(Me.alsTeams)

            Case Keys.NumPad1, Keys.D1, gALFAkeys(1)
                Call pnlTabs_Select(0)
                e.Handled = True

            Case Keys.NumPad2, Keys.D2, gALFAkeys(2)
                Call pnlTabs_Select(1)
                e.Handled = True

            Case Keys.NumPad3, Keys.D3, gALFAkeys(3)
                Call pnlTabs_Select(2)
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' Swallows the KeyUp of the tab keys too, so the combo boxes do not react to them.
    ''' </summary>
    Private Sub frmOptions_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp, cmbFuso.KeyUp, cmbLang.KeyUp, cmbKeys.KeyUp
        Select Case e.KeyCode
            Case Keys.NumPad1, Keys.D1, gALFAkeys(1)
                e.Handled = True
            Case Keys.NumPad2, Keys.D2, gALFAkeys(2)
                e.Handled = True
            Case Keys.NumPad3, Keys.D3, gALFAkeys(3)
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' Copies a 47x64 patch of gIMAGEM from source point 225,119 into the top-right corner of the
    ''' form and of the tab strip.
    ''' </summary>
    Private Sub frmOptions_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint, pnlTabs.Paint
        With e.Graphics
            .DrawImage(gIMAGEM, New Rectangle(Me.ClientRectangle.Width - 47, 0, 47, 64), 225, 119, 47, 64, GraphicsUnit.Pixel, gIMAGEMattr)

        End With
    End Sub
    Private Sub frmOptions_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Dim lWIDTH As Integer = Me.ClientRectangle.Width

        Me.pnlTabs.Width = lWIDTH
        ' Every panel sits 52 pixels down, below the tab strip, and they all share one set of
        ' bounds.
        Me.pnlTab1.Bounds = New Rectangle(0, 52, lWIDTH, Me.ClientRectangle.Height - 52)
        Me.pnlTab2.Bounds = Me.pnlTab1.Bounds
        Me.pnlTab3.Bounds = Me.pnlTab1.Bounds

    End Sub
#End Region

#Region " pnlTab1 events - PAINT / RESIZE "
    ''' <summary>
    ''' Shared by all three panels. The image is drawn at -pnlTab1.Top so it lines up with the copy
    ''' the form paints.
    ''' </summary>
    Private Sub pnlTab1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlTab1.Paint, pnlTab2.Paint, pnlTab3.Paint
        e.Graphics.DrawString(lLABELS(4), gFONTmenu, gBRUSHwhite, 5, 3)

        With e.Graphics
            .DrawImage(gIMAGEM, New Rectangle(Me.ClientRectangle.Width - 47, -Me.pnlTab1.Top, 47, 64), 225, 119, 47, 64, GraphicsUnit.Pixel, gIMAGEMattr)
        End With
    End Sub
    Private Sub pnlTab1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlTab1.Resize
        Me.xLabel12.Width = Me.pnlTab1.ClientRectangle.Width - 60

        ' Below 144 pixels of height, a tighter vertical spacing keeps both combo boxes visible.
        If Me.pnlTab1.ClientRectangle.Height < 144 Then
            Me.xLabel13.Location = New Point(21, 38)
            Me.cmbLang.Location = New Point(21, 54)

            Me.xLabel14.Location = New Point(21, 90)
            Me.cmbFuso.Location = New Point(21, 106)

        Else
            Me.xLabel13.Location = New Point(21, 48)
            Me.cmbLang.Location = New Point(21, 64)

            Me.xLabel14.Location = New Point(21, 104)
            Me.cmbFuso.Location = New Point(21, 120)

        End If

    End Sub
#End Region

#Region " pnlTab2 events - PAINT / RESIZE "
    Private Sub pnlTab2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlTab2.Paint
        e.Graphics.DrawLine(lPENcinza, 0, Me.alsTeams.Top - 1, pnlTab2.ClientRectangle.Width, alsTeams.Top - 1)
    End Sub
    Private Sub pnlTab2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlTab2.Resize
        Me.xLabel21.Width = pnlTab2.ClientRectangle.Width - 42
        ' The list fills the panel under the 28-pixel label band.
        Me.alsTeams.Bounds = New Rectangle(0, 28, pnlTab2.ClientRectangle.Width, Me.pnlTab2.ClientRectangle.Height - 28)
    End Sub
#End Region

#Region " pnlTab3 events - RESIZE "
    Private Sub pnlTab3_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlTab3.Resize
        Me.xLabel31.Width = Me.pnlTab3.ClientRectangle.Width - 52

        Me.chkKeyb.Width = Me.pnlTab3.ClientRectangle.Width - 32
        Me.xLabel32.Width = Me.pnlTab3.ClientRectangle.Width - 100
        ' The key combo is pinned 60 pixels from the right edge, with its label narrowed to leave
        ' room.
        Me.cmbKeys.Left = Me.pnlTab3.ClientRectangle.Width - 60

    End Sub
#End Region

#Region " pnlTabs events - MOUSEDOWN / MOUSEUP / PAINT "
    Private Sub pnlTabs_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlTabs.MouseDown
        ' MouseDown only highlights the hit tab; a negative result means no tab was hit. The panel
        ' switch happens on MouseUp.
        Dim lINDEX As Integer = tabsMouseDown(e.X, lTABS, lTABx)
        If lINDEX >= 0 Then
            lTABid = lINDEX
            Me.pnlTabs.Invalidate()
        End If
    End Sub
    Private Sub pnlTabs_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlTabs.MouseUp
        Call pnlTabs_Select(lTABid)
    End Sub
    Private Sub pnlTabs_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlTabs.Paint
        Call tabsPaint(e.Graphics, lTABid, lTABS, lTABx)
    End Sub
#End Region
#Region " pnlTabs - SELECT "
    Private Sub pnlTabs_Select(ByVal pINDEX As Integer)
        lTABid = pINDEX

        Select Case pINDEX
            Case 0
            Case 1 : Call loadEquipas()
            Case 2
        End Select

        ' Exactly one panel is shown for indexes 0 to 2.
        Me.pnlTab1.Visible = pINDEX = 0
        Me.pnlTab2.Visible = pINDEX = 1
        Me.pnlTab3.Visible = pINDEX = 2

        Me.pnlTabs.Invalidate()

        Select Case pINDEX
            Case 0
                Me.cmbLang.Focus()
            Case 1
                Me.alsTeams.Focus()
            Case 2
                Me.chkKeyb.Focus()
        End Select

    End Sub
#End Region

#Region " Form MainMenu events - BUTTONS "
    Private Sub mnuBtn1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuBtn1.Click
        ' Saves only when something changed; mnuBtn2 always closes without saving.
        If lMODIFIED Then Call optionsSave()
        Me.Close()
    End Sub
    Private Sub mnuBtn2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuBtn2.Click
        Me.Close()
    End Sub
#End Region

#Region " ComboBox events - SELECTEDINDEXCHANGED / KEYPRESS "
    Private Sub cmbFuso_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbFuso.SelectedIndexChanged, cmbLang.SelectedIndexChanged, cmbKeys.SelectedIndexChanged
        lMODIFIED = True
        Me.mnuBtn1.Enabled = True
    End Sub
    Private Sub cmbFuso_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbFuso.KeyPress, cmbLang.KeyPress, cmbKeys.KeyPress
        ' Digits 1 to 5 never reach the combo boxes as typed characters, so the 1 to 3 tab
        ' shortcuts cannot also change a selection.
        If CStr(e.KeyChar) >= "1" And CStr(e.KeyChar) <= "5" Then e.Handled = True
    End Sub
#End Region

#Region " CheckBox - CHECKSTATECHANGED "
    Private Sub chkKeyb_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkKeyb.CheckStateChanged
        ' The key choice is only editable while key mapping is checked.
        Me.xLabel32.Enabled = chkKeyb.Checked
        Me.cmbKeys.Enabled = chkKeyb.Checked

        lMODIFIED = True
        Me.mnuBtn1.Enabled = True
    End Sub
#End Region

#Region " alsTeams events - ROWSELECT "
    Private Sub alsTeams_RowSelect(ByVal sender As Object, ByVal e As Resco.Controls.RowEventArgs) Handles alsTeams.RowSelect
        ' Picking a team counts as a change, just like the combo boxes.
        lMODIFIED = True
        Me.mnuBtn1.Enabled = True
    End Sub
#End Region

End Class
