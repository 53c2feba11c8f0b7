' Shows a login panel until a user id is set, then three tabs: score entry for the next one or two
' matches, a list of stored entries grouped by match, and a list built from HallOfFame. init must
' run first: it loads the translated labels, prepares the list templates and selects tab 0. Each
' tab's list is filled the first time the tab is shown and then kept. Hardware keys, the drawn
' 12-button keypad and the match list's own keys all move one two-by-two cursor (lROW, lCOL), and
' every typed digit sets lENVIAR, which enables Send. Sending copies the typed cells into
' gMINIliga.Golos, saves them, queues the match indexes in AEnviar and closes the form.
Option Explicit On 

Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Drawing.Text
Imports System.Drawing.Drawing2D
Imports System.ComponentModel

Imports Microsoft.Win32

Imports Resco.Controls

Imports MobileFootballEuro2008.mAdvancedList


Public Class frmApostas
    ''' <summary>
    ''' Becomes True only after a digit is written into a match row in alsJogos_SetRow; Send
    ''' (mnuBtn1) is enabled from it, so with no typed score, or no match rows, Send stays disabled.
    ''' </summary>
    Private lENVIAR As Boolean = False
    ''' <summary>
    ''' The list visible for the current tab, set in pnlTabs_Select; Up and Down keys move its
    ''' selection and are ignored while it is Nothing, that is before any logged-in tab was shown.
    ''' </summary>
    Private lLISTA As AdvancedList = Nothing

    Private lLABELS As String()
    ''' <summary>
    ''' Only indexes 0 to 2 get captions; lTABS and lTABx are passed together to tabsPaintEx and
    ''' tabsMouseDown, and lTABid is the tab index 0 to 2 used by every tab switch.
    ''' </summary>
    Private lTABS(4) As String
    Private lTABx(4) As Integer
    Private lTABid As Integer

    ''' <summary>
    ''' Index of the keypad button being pressed, 0 to 11, or -1 when the press fell right of the
    ''' 240-pixel strip; lRECT is that button's 20 by 35 area, redrawn on press and on release.
    ''' </summary>
    Private lBUTTON As Integer = -1
    Private lBUTTONdown As Boolean = False
    Private lRECT As Rectangle

    Private lMODF As Boolean = False

    ''' <summary>
    ''' Position of the first shown match in the league order; its score slots in gMINIliga.Golos
    ''' are lINDEX * 2 and lINDEX * 2 + 1, and the next match uses the two slots after them.
    ''' </summary>
    Private lINDEX As Integer = 0
    ''' <summary>
    ''' Score cursor: lROW 0 or 1 picks the current or the next match row, and lCOL 0 or 1 picks the
    ''' first or second score cell, which is data cell lCOL + 1.
    ''' </summary>
    Private lROW As Integer = 0
    Private lCOL As Integer = 0

    Private lBTN1 As Integer = 0
    Private lBTN2 As Integer = 3

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Must run after construction and before the form is used: painting and loadHall read the
    ''' labels, and the final tab selection fills the match list.
    ''' </summary>
    Public Sub init()

        loadTrans()

        ' Cria Templates Aposta
        Dim i As Integer
        With Me.alsJogos
            For i = 0 To .Templates.Count - 1
                ' Cell templates 2 and 4 of each row template are image cells; they take their
                ' pictures from gfMENU.ilsBand.
                CType(.Templates(i).CellTemplates(2), Resco.Controls.ImageCell).ImageList = modApp.gfMENU.ilsBand
                CType(.Templates(i).CellTemplates(4), Resco.Controls.ImageCell).ImageList = modApp.gfMENU.ilsBand
            Next
        End With

        ' Create Hall Select
        With Me.alsHall
            ' A bold copy of template 1 is appended after the existing templates of alsHall,
            ' before alsCreateSelTemplates runs on that list.
            Dim rtempl As Resco.Controls.RowTemplate = .Templates(1).Clone

            CType(rtempl.CellTemplates(0), TextCell).TextFont = New Font("Tahoma", 8.25, FontStyle.Bold)
            CType(rtempl.CellTemplates(1), TextCell).TextFont = New Font("Tahoma", 8.25, FontStyle.Bold)
            CType(rtempl.CellTemplates(2), TextCell).TextFont = New Font("Tahoma", 8.25, FontStyle.Bold)
            CType(rtempl.CellTemplates(3), TextCell).TextFont = New Font("Tahoma", 8.25, FontStyle.Bold)

            .Templates.Add(rtempl)

        End With

        ' Cria Templates Lista
        Call mAdvancedList.alsCreateSelTemplates(Me.alsLista)
        Call mAdvancedList.alsCreateSelTemplates(Me.alsHall)

        ' Select tab
        Call pnlTabs_Select(0)

    End Sub

    Private Sub loadTrans()
        Call modApp.Translate.Translate("frmApostas")

        Me.Text = modApp.Translate.appName

        ' Label indexes used here: 1 to 3 are tab captions, 4 and 6 the first command before and
        ' after login, 5 the second command, 8 the strip title, 9 to 11 the login panel, 12 and 13
        ' the headers in alsHall.
        lLABELS = modApp.Translate.labels
        lTABS(0) = modApp.Translate.labels(1)
        lTABS(1) = modApp.Translate.labels(2)
        lTABS(2) = modApp.Translate.labels(3)

        ' A user id of 0 means nobody is logged in, so the first command shows labels(4);
        ' mnuBtn1_Click switches it to labels(6) after a successful check.
        If modApp.gMINIliga.USERid = 0 Then
            Me.mnuBtn1.Text = modApp.Translate.labels(4)
        Else
            Me.mnuBtn1.Text = modApp.Translate.labels(6)
        End If

        Me.mnuBtn2.Text = modApp.Translate.labels(5)

        Me.xLabel12.Text = modApp.Translate.labels(9)
        Me.xLabel13.Text = modApp.Translate.labels(10)
        Me.xLabel14.Text = modApp.Translate.labels(11)
    End Sub

    Private Sub loadJogos()
        Dim iINDEX As Integer

        ' The matches are built once per form instance, so scores typed and not yet saved, and
        ' the cursor, stay through tab switches.
        If Me.alsJogos.DataRows.Count > 0 Then Exit Sub

        ' A value outside the match range leaves the list empty; alsJogos_SelectRow and
        ' alsJogos_SetRow then do nothing.
        iINDEX = modApp.gLIGA.getNextJogo
        If iINDEX < 0 Or iINDEX >= modApp.gLIGA.JogosAll.Length Then Exit Sub

        modApp.gMINIliga.Load()

        With Me.alsJogos
            .BeginInit()
            .SuspendRedraw()

            .DataRows.Clear()

            ' Jogo atual
            modApp.gJOGO.Load(modApp.gLIGA.JogosOrd(iINDEX), ",")
            With .DataRows
                ' The row uses template 1, the marking for column 0, which matches the starting
                ' cursor of row 0, column 0; score cells 1 and 2 come from Golos(iINDEX * 2) and
                ' Golos(iINDEX * 2 + 1), e.g. slots 10 and 11 for index 5.
                .Add( _
                     New Resco.Controls.Row(1, 1, _
                        New String() {modApp.gJOGO.Equipa1, modApp.gMINIliga.Golos(iINDEX * 2), modApp.gMINIliga.Golos(iINDEX * 2 + 1), modApp.gJOGO.Equipa2, modApp.gJOGO.Dia & " ", modApp.gJOGO.Hora, "", modApp.gJOGO.Bandeira1, modApp.gJOGO.Bandeira2, modApp.gJOGO.Marcadores1, modApp.gJOGO.Marcadores2}) _
                   )

            End With

            ' Proximo Jogo
            If iINDEX < modApp.gLIGA.JogosOrd.Length - 2 Then

                modApp.gJOGO.Load(modApp.gLIGA.JogosOrd(iINDEX + 1), ",")
                With .DataRows
                    .Add( _
                            New Resco.Controls.Row(0, 0, _
                                New String() {modApp.gJOGO.Equipa1, modApp.gMINIliga.Golos(iINDEX * 2 + 2), modApp.gMINIliga.Golos(iINDEX * 2 + 3), modApp.gJOGO.Equipa2, modApp.gJOGO.Dia & " ", modApp.gJOGO.Hora, "", modApp.gJOGO.Bandeira1, modApp.gJOGO.Bandeira2, modApp.gJOGO.Marcadores1, modApp.gJOGO.Marcadores2}) _
                   )
                End With

            End If

            .EnsureVisible(.DataRows(0))

            .ResumeRedraw()
            .EndInit()

        End With

        ' Set only after rows were built, so Send writes back into the same Golos slots that
        ' filled the rows.
        lINDEX = iINDEX

    End Sub

    Private Sub loadHist()
        Dim i As Integer
        Dim iLAST As Integer = -1
        Dim vDEF As String()
        Dim Score1 As String = ""
        Dim Score2 As String = ""
        Dim Nome As String = ""
        Dim Apostas As String = ""
        Dim Pontos As String = ""
        Dim PontosCount As Integer

        ' Filled once; later tab switches keep the built rows.
        If Me.alsLista.DataRows.Count > 0 Then Exit Sub

        modApp.gMINIliga.loadListaApostas()

        With Me.alsLista
            .BeginInit()
            .SuspendRedraw()

            .DataRows.Clear()

            ' Each entry with more than two characters splits on ';' into name, match index, two
            ' scores and points. Consecutive entries with the same match index merge into one row,
            ' with names, scores and points joined by line feeds and the points summed. For
            ' 'p1;3;2;1;3' then 'p2;3;1;1;0' the row holds p1 and p2, '2 - 1' and '1 - 1', 3 and
            ' 0, total 3. An index that comes back after another one starts a new row.
            For i = 0 To modApp.gMINIliga.ListaApostas.Length - 1

                If modApp.gMINIliga.ListaApostas(i).Length > 2 Then

                    vDEF = modApp.gMINIliga.ListaApostas(i).Split(";"c)
                    ' A new match index first flushes the group collected so far; iLAST = -1 marks
                    ' that nothing has been collected yet.
                    If iLAST <> Val(vDEF(1)) Then
                        If iLAST >= 0 Then
                            .DataRows.Add(New Resco.Controls.Row(0, 1, New String() {Score1, Score2, PontosCount, Nome, Apostas, Pontos}))
                        End If

                        iLAST = Val(vDEF(1))

                        modApp.gJOGO.Load(modApp.gLIGA.JogosOrd(iLAST), ",")

                        ' The first two cells show team names from the translation table and the
                        ' result stored for that match.
                        Score1 = modApp.Translate.Equipas(modApp.gJOGO.IDEquipa1) & " - " & modApp.Translate.Equipas(modApp.gJOGO.IDEquipa2)
                        Score2 = modApp.gJOGO.Golos1 & " - " & modApp.gJOGO.Golos2
                        PontosCount = Val(vDEF(4))
                        Nome = vDEF(0)
                        Apostas = vDEF(2) & " - " & vDEF(3)
                        Pontos = vDEF(4)
                    Else
                        Nome = Nome & ControlChars.Lf & vDEF(0)
                        Apostas = Apostas & ControlChars.Lf & vDEF(2) & " - " & vDEF(3)
                        Pontos = Pontos & ControlChars.Lf & vDEF(4)
                        PontosCount += Val(vDEF(4))
                    End If

                End If

            Next

            ' Adds the last group; with no usable entries this still adds one row of empty text
            ' and a total of 0.
            .DataRows.Add(New Resco.Controls.Row(0, 1, New String() {Score1, Score2, PontosCount, Nome, Apostas, Pontos}))

            .ResumeRedraw()
            .EndInit()

        End With
    End Sub

    Private Sub loadHall()
        ' Built once per form; the data is loaded only while the list is still empty.
        If Me.alsHall.DataRows.Count > 0 Then Exit Sub
        modApp.gMINIliga.loadHallOfFame()

        Dim i As Integer
        Dim iLAST As Integer = 0
        Dim vDEF As String()

        With Me.alsHall
            If .DataRows.Count > 0 Then Exit Sub
            .SuspendRedraw()
            .BeginInit()

            .TemplateIndex = 0
            .DataRows.Clear()
            ' The list opens with header labels(12); headers use templates 0 and 3, plain entries
            ' 1 and 4, highlighted entries 2 and 5.
            .DataRows.Add(New Resco.Controls.Row(0, 3, New String() {Me.lLABELS(12)}))

            iLAST = 0
            For i = 0 To modApp.gMINIliga.HallOfFame.Length - 1

                ' Entries longer than three characters split on ';' and become the row cells as
                ' they are; field 0 is the group key and field 2 is compared with the shown team.
                If modApp.gMINIliga.HallOfFame(i).Length > 3 Then

                    vDEF = modApp.gMINIliga.HallOfFame(i).Split(";"c)
                    ' When the key changes, a group keyed 1 gets an empty spacer row and any other
                    ' key gets header labels(13); since iLAST starts at 0, a leading group keyed 0
                    ' gets no separator.
                    If iLAST <> Val(vDEF(0)) Then

                        iLAST = Val(vDEF(0))

                        If iLAST = 1 Then
                            .DataRows.Add(New Resco.Controls.Row(1, 4, New String() {""}))
                        Else
                            .DataRows.Add(New Resco.Controls.Row(0, 3, New String() {Me.lLABELS(13)}))
                        End If

                    End If

                    ' Entries whose team equals the logged-in user's team, as shown in lblEquipa,
                    ' get the highlighted templates.
                    If vDEF(2) = Me.lblEquipa.Text Then
                        .DataRows.Add(New Resco.Controls.Row(2, 5, vDEF))
                    Else
                        .DataRows.Add(New Resco.Controls.Row(1, 4, vDEF))
                    End If

                End If

            Next

            .EnsureVisible(0)
            .EndInit()
            .ResumeRedraw()

        End With


        ' Reached only on the first build, since the early exits above return before it.
        modApp.setWAITmode(False)

    End Sub

    Private Sub frmApostas_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Prefills the login fields and the user panel from gMINIliga; Enviar is reset on every
        ' load and set again only by a send in mnuBtn1_Click.
        Me.txtNome.Text = gMINIliga.USERname
        Me.txtPass.Text = gMINIliga.USERpasswd
        Me.lblUSER.Text = gMINIliga.USERnome
        Me.lblEquipa.Text = gMINIliga.USERequipa

        modApp.gMINIliga.Enviar = False

    End Sub

    ''' <summary>
    ''' Shared keys for the form and the two read-only lists; alsJogos_KeyDown also forwards here
    ''' every key it does not use.
    ''' </summary>
    Private Sub frmApostas_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown, alsLista.KeyDown, alsHall.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                If lLISTA Is Nothing Then Exit Sub
                Call mAdvancedList.alsMovePrev(lLISTA)

            Case Keys.Down
                If lLISTA Is Nothing Then Exit Sub
                Call mAdvancedList.alsMoveNext(lLISTA)

            Case Keys.Enter
                ' Enter runs the first command, login or send, only while it is enabled.
                If Me.mnuBtn1.Enabled Then Call mnuBtn1_Click(Nothing, Nothing)

            ' Digit keys do nothing here; frmApostas_KeyPress handles them as characters.
            Case Keys.NumPad0 To Keys.NumPad9, Keys.D0 To Keys.D9

            ' From tab 1 this goes to tab 0, from tab 0 or 2 to tab 1.
            Case Keys.Print, Keys.Multiply, Keys.F8
                If lTABid = 1 Then
                    Call pnlTabs_Select(0)
                Else
                    Call pnlTabs_Select(1)
                End If

            ' From tab 2 this goes to tab 1, from tab 0 or 1 to tab 2.
            Case Keys.End, Keys.F9
                If lTABid = 2 Then
                    Call pnlTabs_Select(1)
                Else
                    Call pnlTabs_Select(2)
                End If

        End Select
    End Sub

    Private Sub frmApostas_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress, alsJogos.KeyPress, pnlKeyb.KeyPress
        ' Only tab 0 with a visible match list takes characters, so here '*' always opens tab 1
        ' and '#' tab 2.
        If Me.alsJogos.Visible = False Or lTABid > 0 Then Exit Sub

        Select Case e.KeyChar
            Case "0"c To "9"c
                Call alsJogos_SetRow(e.KeyChar.ToString)

            Case "*"c
                If lTABid = 1 Then
                    Call pnlTabs_Select(0)
                Else
                    Call pnlTabs_Select(1)
                End If

            Case "#"c
                If lTABid = 2 Then
                    Call pnlTabs_Select(1)
                Else
                    Call pnlTabs_Select(2)
                End If

        End Select

    End Sub

    Private Sub frmApostas_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Copies a 59 by 60 area of gIMAGEM, taken from (165, 119), into the top-right corner.
        e.Graphics.DrawImage(modApp.gIMAGEM, New Rectangle(Me.ClientRectangle.Width - 59, 0, 59, 60), 165, 119, 59, 60, GraphicsUnit.Pixel, modApp.gIMAGEMattr)

    End Sub

    Private Sub frmApostas_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' A 46-pixel tab strip and a 40-pixel user panel put the lists at y = 86. On a smartphone
        ' the keypad is hidden and the match list runs to the bottom; otherwise it ends 120 pixels
        ' short of the client height, above the 35-pixel keypad, e.g. at height 268 the list spans
        ' 86 to 234 and the keypad 233 to 268.
        Me.pnlTabs.Bounds = New Rectangle(0, 0, Me.ClientRectangle.Width, 46)

        If modApp.gSMARTPHONE Then
            Me.alsJogos.Bounds = New Rectangle(0, 86, Me.ClientRectangle.Width, Me.ClientRectangle.Height - 86)
            Me.pnlKeyb.Bounds = New Rectangle(0, Me.ClientRectangle.Height - 35, Me.ClientRectangle.Width, 35)
            Me.pnlKeyb.Visible = False
        Else
            Me.alsJogos.Bounds = New Rectangle(0, 86, Me.ClientRectangle.Width, Me.ClientRectangle.Height - 120)
            Me.pnlKeyb.Bounds = New Rectangle(0, Me.ClientRectangle.Height - 35, Me.ClientRectangle.Width, 35)
        End If

        ' The login panel covers everything below the tab strip.
        Me.pnlID.Bounds = New Rectangle(0, 46, Me.ClientRectangle.Width, Me.ClientRectangle.Height - 46)
        Me.pnlEquipa.Bounds = New Rectangle(0, 46, Me.ClientRectangle.Width, 40)
        Me.alsHall.Bounds = New Rectangle(0, 86, Me.ClientRectangle.Width, Me.ClientRectangle.Height - 86)
        Me.alsLista.Bounds = New Rectangle(0, 86, Me.ClientRectangle.Width, Me.ClientRectangle.Height - 86)

    End Sub

    Private Sub pnlID_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlID.Paint, pnlEquipa.Paint
        ' The corner image is shifted up by the panel's top so it continues the form's picture; at
        ' a top of 46 only its lowest 14 rows fall inside. pnlEquipa also uses pnlID.Top, which
        ' Resize sets to the same 46.
        e.Graphics.DrawImage(modApp.gIMAGEM, New Rectangle(Me.ClientRectangle.Width - 59, -Me.pnlID.Top, 59, 60), 165, 119, 59, 60, GraphicsUnit.Pixel, modApp.gIMAGEMattr)

    End Sub

    Private Sub pnlID_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlID.Resize
        Me.xLabel12.Width = Me.ClientRectangle.Width - 24

        ' Under 160 pixels of height each label sits left of its box, which starts at x = 106;
        ' taller panels stack each label above a full-width box.
        If Me.pnlID.Height < 160 Then
            Me.xLabel13.Location = New Point(12, 44)
            Me.txtNome.Bounds = New Rectangle(106, 44, Me.ClientRectangle.Width - 130, 21)

            Me.xLabel14.Location = New Point(12, 68)
            Me.txtPass.Bounds = New Rectangle(106, 68, Me.ClientRectangle.Width - 130, 21)
        Else
            Me.xLabel13.Location = New Point(12, 48)
            Me.txtNome.Bounds = New Rectangle(12, 64, Me.ClientRectangle.Width - 24, 21)

            Me.xLabel14.Location = New Point(12, 96)
            Me.txtPass.Bounds = New Rectangle(12, 112, Me.ClientRectangle.Width - 24, 21)
        End If

        ' The error text stays pinned to the last 40 pixels of the panel.
        Me.lblError.Bounds = New Rectangle(15, Me.pnlID.ClientRectangle.Height - 40, Me.pnlID.ClientRectangle.Width - 30, 40)
    End Sub

    Private Sub pnlEquipa_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlEquipa.Resize
        Me.lblUSER.Width = Me.ClientRectangle.Width - 60
        Me.lblEquipa.Width = Me.ClientRectangle.Width - 60
    End Sub

    Private Sub pnlTabs_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlTabs.Paint
        ' Background
        e.Graphics.DrawString(lLABELS(8), modApp.gFONTmenu, modApp.gBRUSHwhite, 5, 3)
        e.Graphics.DrawImage(modApp.gIMAGEM, New Rectangle(Me.ClientRectangle.Width - 59, 0, 59, 60), 165, 119, 59, 60, GraphicsUnit.Pixel, modApp.gIMAGEMattr)

        ' Tabs are drawn only for a nonzero user id; the Integer converts to True for any nonzero
        ' value.
        If modApp.gMINIliga.USERid Then tabsPaintEx(e.Graphics, lTABid, lTABS, lTABx)

    End Sub

    Private Sub pnlTabs_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlTabs.MouseDown
        ' A press on a tab only marks it and repaints the strip; the switch happens on release.
        Dim index As Integer = tabsMouseDown(e.X, lTABS, lTABx)

        If (index >= 0) Then
            lTABid = index
            pnlTabs.Invalidate()
        End If
    End Sub

    Private Sub pnlTabs_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlTabs.MouseUp
        ' A release switches, to the tab marked on press, only from y = 24 down.
        If e.Y >= 24 Then
            Call pnlTabs_Select(lTABid)
        End If
    End Sub

    ''' <summary>
    ''' Only 0, 1 and 2 are handled; another value hides all three lists and keeps the previous
    ''' lLISTA.
    ''' </summary>
    Private Sub pnlTabs_Select(ByVal pINDEX As Integer)
        lTABid = pINDEX

        ' Without a logged-in user only the login panel shows, whatever tab was asked for.
        If modApp.gMINIliga.USERid = 0 Then
            Me.pnlID.Visible = True
            Me.pnlKeyb.Visible = False
            Me.pnlEquipa.Visible = False

            Me.alsJogos.Visible = False
            Me.alsLista.Visible = False
            Me.alsHall.Visible = False

        Else
            Select Case lTABid

                Case 0
                    ' Each loader returns at once when its list already has rows, so switching
                    ' back keeps the built rows and any unsent typed scores.
                    Call loadJogos()
                    lLISTA = Me.alsJogos

                Case 1
                    Call loadHist()
                    lLISTA = Me.alsLista

                Case 2
                    Call loadHall()
                    lLISTA = Me.alsHall

            End Select

            Me.pnlID.Visible = False
            Me.pnlEquipa.Visible = True
            ' On devices other than smartphones the drawn keypad shows on every tab.
            Me.pnlKeyb.Visible = Not modApp.gSMARTPHONE

            Me.alsJogos.Visible = (lTABid = 0)
            Me.alsLista.Visible = (lTABid = 1)
            Me.alsHall.Visible = (lTABid = 2)

            modApp.waitEvents()
            ' From here on errors are ignored for the rest of this routine.
            On Error Resume Next
            Me.pnlTabs.Invalidate()

            ' pnlID is hidden by this point, so Send is enabled only on tab 0 and only after a
            ' digit was typed.
            Me.mnuBtn1.Enabled = ((Me.pnlID.Visible = True) Or (lTABid = 0)) And lENVIAR

            ' Gives keyboard focus to the visible list so its key handlers receive the keys.
            lLISTA.Focus()

        End If

    End Sub

    Private Sub pnlKeyb_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlKeyb.MouseDown
        ' The strip holds twelve 20-pixel buttons over 240 pixels: 0 to 9 are digits, 10 switches
        ' the row and 11 the column. For x = 205, Fix(205 / 20) gives 10.
        If e.X > 240 Then lBUTTON = -1 : Exit Sub

        lBUTTONdown = True
        lBUTTON = Fix(e.X / 20)

        ' Only this button's area is invalidated; pnlKeyb_Paint tells it apart from a full repaint
        ' by the clip width.
        lRECT = New Rectangle(lBUTTON * 20, 0, 20, 35)


        Call pnlKeyb.Invalidate(lRECT)

    End Sub

    Private Sub pnlKeyb_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlKeyb.MouseUp

        With Me.alsJogos
            Select Case lBUTTON
                Case 0, 1, 2, 3, 4, 5, 6, 7, 8, 9
                    Call alsJogos_SetRow(lBUTTON.ToString)

                Case 10
                    ' Switches between the two match rows; alsJogos_SelectRow sets it back to 0
                    ' when there is only one row.
                    lROW = IIf(lROW = 0, 1, 0)
                    Call alsJogos_SelectRow()

                Case 11
                    ' In this single-line If everything after Else belongs to the Else, so going
                    ' from column 0 to 1 also moves the cursor to row 0, while going from 1 to 0
                    ' keeps the row.
                    If lCOL = 1 Then lCOL = 0 Else lCOL = 1 : If lROW = 1 Then lROW = 0
                    Call alsJogos_SelectRow()

            End Select
        End With

        lBUTTONdown = False

        ' Redraws the released button in its up state, using the same lRECT.
        Call Me.pnlKeyb.Invalidate(lRECT)

        lMODF = True

        ' Only a typed digit allows Send.
        Me.mnuBtn1.Enabled = lENVIAR


    End Sub

    Private Sub pnlKeyb_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlKeyb.Paint

        ' A clip as wide as the panel means a full repaint: the whole strip comes from y = 271 of
        ' gIMAGEM, then the row and column buttons are drawn over with their other images when
        ' lROW or lCOL is 1.
        If e.ClipRectangle.Width = Me.pnlKeyb.ClientRectangle.Width Then

            e.Graphics.DrawImage(modApp.gIMAGEM, New Rectangle(0, 0, 240, 35), New Rectangle(0, 271, 240, 35), GraphicsUnit.Pixel)

            If lROW = 1 Then e.Graphics.DrawImage(modApp.gIMAGEM, New Rectangle(201, 0, 20, 35), New Rectangle(241, 271, 20, 35), GraphicsUnit.Pixel)

            If lCOL = 1 Then e.Graphics.DrawImage(modApp.gIMAGEM, New Rectangle(221, 0, 20, 35), New Rectangle(261, 271, 20, 35), GraphicsUnit.Pixel)

        Else

            ' A narrower clip is one button from lRECT, copied from the same x in the image at y
            ' 305 while pressed or 271 when up; button 3 pressed copies (60, 305, 20, 35). Buttons
            ' 10 and 11 take their x from their state: 201 or 241, and 221 or 261.
            Select Case lBUTTON
                Case Is < 10
                    e.Graphics.DrawImage(modApp.gIMAGEM, e.ClipRectangle, New Rectangle(e.ClipRectangle.Left, e.ClipRectangle.Top + IIf(lBUTTONdown, 305, 271), e.ClipRectangle.Width, e.ClipRectangle.Height), GraphicsUnit.Pixel)

                Case 10
                    e.Graphics.DrawImage(modApp.gIMAGEM, e.ClipRectangle, New Rectangle( _
                                         IIf(lROW = 0, 201, 241), _
                                         e.ClipRectangle.Top + IIf(lBUTTONdown, 305, 271), _
                                         e.ClipRectangle.Width, _
                                         e.ClipRectangle.Height), _
                                        GraphicsUnit.Pixel _
                                     )

                Case 11
                    e.Graphics.DrawImage(modApp.gIMAGEM, e.ClipRectangle, New Rectangle( _
                                         IIf(lCOL = 0, 221, 261), _
                                         e.ClipRectangle.Top + IIf(lBUTTONdown, 305, 271), _
                                         e.ClipRectangle.Width, _
                                         e.ClipRectangle.Height), _
                                        GraphicsUnit.Pixel _
                                     )
            End Select
        End If

    End Sub

    Private Sub mnuBtn1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBtn1.Click
        Dim sINDEX As String

        ' With the login panel showing this command logs in; otherwise it sends the typed scores.
        If Me.pnlID.Visible = True Then
            ' After True, USERnome and USERequipa are read from gMINIliga for the user panel, and
            ' selecting tab 0 fills the match list.
            If checkUser() Then
                Me.mnuBtn1.Text = lLABELS(6)
                Me.lblUSER.Text = modApp.gMINIliga.USERnome
                Me.lblEquipa.Text = modApp.gMINIliga.USERequipa

                Me.pnlTabs.Invalidate()
                Call pnlTabs_Select(0)

            Else
                Me.lblError.Visible = True
                Me.txtNome.Focus()
            End If

        Else
            ' Scores are sent only from the match tab.
            If lTABid > 0 Then Exit Sub

            With Me.alsJogos
                ' Cells 1 and 2 of each row go back into the Golos slots they were read from, from
                ' lINDEX * 2 on; the second pair only when a next-match row exists.
                modApp.gMINIliga.Golos(lINDEX * 2) = .DataRows(0)(1)
                modApp.gMINIliga.Golos(lINDEX * 2 + 1) = .DataRows(0)(2)

                If .DataRows.Count > 1 Then
                    modApp.gMINIliga.Golos(lINDEX * 2 + 2) = .DataRows(1)(1)
                    modApp.gMINIliga.Golos(lINDEX * 2 + 3) = .DataRows(1)(2)
                End If

            End With

            With modApp.gMINIliga

                .Changed = True

                Call .SaveChanges()

                .Enviar = True

                ' AEnviar is a chain of ';'-wrapped indexes, so searching ';5;' cannot match
                ' inside ';15;'. Starting empty, sending index 5 with a filled next row gives
                ' ';5;;6;', and repeating the send adds nothing.
                sINDEX = ";" & lINDEX & ";"

                If .AEnviar.IndexOf(sINDEX) < 0 Then
                    .AEnviar = .AEnviar & sINDEX
                End If

                ' The next match is queued only when both of its score cells are non-empty.
                If Me.alsJogos.DataRows.Count > 1 AndAlso (Me.alsJogos.DataRows(1)(1) <> "" And Me.alsJogos.DataRows(1)(2) <> "") Then
                    sINDEX = ";" & lINDEX + 1 & ";"
                    If .AEnviar.IndexOf(sINDEX) < 0 Then
                        .AEnviar = .AEnviar & sINDEX
                    End If
                End If

                ' The pending list is stored as the value ML.AEnviar under cREGfolder of the local
                ' machine key.
                Registry.SetString(Registry.RootKey.LocalMachine, cREGfolder, "ML.AEnviar", .AEnviar)
            End With

            Call Me.Close()

        End If


    End Sub

    Private Sub mnuBtn2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBtn2.Click
        Call Me.Close()
    End Sub

    Private Function checkUser() As Boolean
        Dim iID As Integer


        Me.lblError.Visible = False

        ' Lets pending UI updates, such as hiding the error label, run before the check.
        Call modApp.waitEvents()

        iID = modApp.gMINIliga.checkUser(Me.txtNome.Text, Me.txtPass.Text)

        ' Any nonzero id counts as a valid login.
        If iID = 0 Then Return False Else Return True

    End Function

    ''' <summary>
    ''' The cursor walks the four score cells in the order row 0 column 0, row 0 column 1, row 1
    ''' column 0, row 1 column 1; Left and Right wrap across the row boundary, while Up and Down
    ''' keep the column.
    ''' </summary>
    Private Sub alsJogos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles alsJogos.KeyDown, pnlKeyb.KeyDown
        Select Case e.KeyCode

            Case Keys.Up
                If lROW = 1 Then lROW = 0 : Call alsJogos_SelectRow()

            Case Keys.Down
                If lROW = 0 Then lROW = 1 : Call alsJogos_SelectRow()

            Case Keys.Left
                If lCOL = 1 Then
                    lCOL = 0 : Call alsJogos_SelectRow()
                ElseIf lROW = 1 Then
                    lROW = 0 : lCOL = 1 : Call alsJogos_SelectRow()
                End If

            Case Keys.Right
                If lCOL = 0 Then
                    lCOL = 1 : Call alsJogos_SelectRow()
                ElseIf lROW = 0 Then
                    ' With only one row, the move to row 1 is undone by alsJogos_SelectRow, which
                    ' resets lROW to 0.
                    lROW = 1 : lCOL = 0 : Call alsJogos_SelectRow()
                End If

            Case Else
                ' Other keys go to the shared handler, which does not itself handle alsJogos.
                Call frmApostas_KeyDown(sender, e)
                Exit Sub

        End Select
    End Sub

    ''' <summary>
    ''' Shows the cursor by template: the cursor row gets template lCOL + 1, that is 1 for column 0
    ''' and 2 for column 1, and the other row template 0; both the normal and the selected template
    ''' index are set the same.
    ''' </summary>
    Private Sub alsJogos_SelectRow()

        With Me.alsJogos
            ' With no match left there is no row to select.
            If .DataRows.Count = 0 Then Exit Sub
            ' A cursor left on a missing second row is moved back to row 0.
            If lROW >= .DataRows.Count Then lROW = 0

            If lROW = 0 Then
                .DataRows(0).TemplateIndex = lCOL + 1 : .DataRows(0).SelectedTemplateIndex = lCOL + 1
                If .DataRows.Count > 1 Then .DataRows(1).TemplateIndex = 0 : .DataRows(1).SelectedTemplateIndex = 0

            Else
                .DataRows(0).TemplateIndex = 0 : .DataRows(0).SelectedTemplateIndex = 0
                .DataRows(1).TemplateIndex = lCOL + 1 : .DataRows(1).SelectedTemplateIndex = lCOL + 1

            End If
        End With

    End Sub

    Private Sub alsJogos_SetRow(ByVal pGOLOS As String)
        With Me.alsJogos
            ' With no match left there is no score to type.
            If .DataRows.Count = 0 Then Exit Sub
            ' Each cell holds one digit: typing replaces the whole score instead of appending to
            ' it.
            .DataRows(lROW).Item(lCOL + 1) = pGOLOS
            ' After the second cell the cursor goes to the first cell of the next row, wrapping to
            ' row 0; with one row it stays on that row. Typing 2, 1, 0, 0 on two rows fills 2-1
            ' and 0-0 and returns to row 0, column 0.
            lCOL += 1
            If lCOL > 1 Then
                lCOL = 0
                lROW += 1
                If lROW >= .DataRows.Count Then lROW = 0

            End If
            Call alsJogos_SelectRow()

            ' The full keypad repaint also updates the images of the row and column buttons.
            If Me.pnlKeyb.Visible = True Then
                Me.pnlKeyb.Invalidate()
            End If

        End With

        ' Reached only after a row received the digit.
        lENVIAR = True
        Me.mnuBtn1.Enabled = True

    End Sub
End Class
