''' <summary>
''' Shows a read-only history list. init translates the form's text, creates selection templates on
''' alsHist and fills the list from gLIGA.Historia. Each non-empty history entry is a
''' semicolon-separated record that becomes four rows: a heading, a row of four teams with flags and
''' a value, and two label/value rows. Team codes are either "#P" codes, resolved through the
''' frmHistLbl labels, or plain numbers, resolved through Translate.Equipas. loadTrans must run
''' before loadHistorico because the rows read lLABELS and lLBLteams.
''' </summary>
Public Class frmHist

#Region "--- variaveis -------------------------------------------------------------------------------------------"

    Private lLABELS() As String
    Private lLBLteams() As String

    ''' <summary>
    ''' Index of the first template from alsCreateSelTemplates; the heading, team and detail rows
    ''' use it plus 0, 1 and 2.
    ''' </summary>
    Private lTEMPLATEsel As Integer

#End Region

#Region "--- inicializacao ----------------------------------------------------------------------------------------"

    Public Sub init()
        Call loadTrans()

        lTEMPLATEsel = mAdvancedList.alsCreateSelTemplates(alsHist)
        Call loadHistorico()
    End Sub

    Public Sub loadTrans()
        ' Translate is called twice, and its labels are read after each call, so lLABELS takes the
        ' frmHist set and lLBLteams takes the frmHistLbl set.
        Call modApp.Translate.Translate("frmHist")
        Me.Text = modApp.Translate.appName
        lLABELS = modApp.Translate.labels

        mnuBtn1.Text = ""
        ' The first button is blanked and disabled, so mnuBtn2 is the visible way to close the
        ' form.
        mnuBtn1.Enabled = False
        mnuBtn2.Text = modApp.Translate.labels(2)

        Call modApp.Translate.Translate("frmHistLbl")
        lLBLteams = modApp.Translate.labels
    End Sub

    Private Sub loadHistorico()
        Call gLIGA.loadHistoria()

        Dim I As Integer = 0
        Dim lJORNADA As Integer

        With alsHist
            ' When the list already has rows, filling is skipped, so a repeated init adds no
            ' duplicates, although loadHistoria still runs.
            If .DataRows.Count > 0 Then Exit Sub

            ' Redraw is suspended inside BeginInit/EndInit so all rows are added before one
            ' repaint.
            .SuspendRedraw()
            .BeginInit()

            .TemplateIndex = 0
            .DataRows.Clear()

            lJORNADA = 0

            For I = 0 To gLIGA.Historia.Length - 1
                If gLIGA.Historia(I) <> "" Then
                    ' Fields 0 and 1 form the heading, 3 to 6 are team codes, 7 is shown after the
                    ' first team, 8 is a value, and 9 holds one leading character plus text.
                    Dim lSPLIT() As String = gLIGA.Historia(I).Split(";"c)

                    '--- jornada
                    Dim lROW As New Row(0, lTEMPLATEsel, New String() {lSPLIT(0) & " - " & getTeamName(lSPLIT(1))})
                    .DataRows.Add(lROW)
                    '--- equipas
                    lROW = New Row(1, lTEMPLATEsel + 1, New String() {getFlagID(lSPLIT(3)).ToString, getTeamName(lSPLIT(3)), _
                                                                      lSPLIT(7), _
                                                                      getFlagID(lSPLIT(4)).ToString, getTeamName(lSPLIT(4)), _
                                                                      getFlagID(lSPLIT(5)).ToString, getTeamName(lSPLIT(5)), _
                                                                      getFlagID(lSPLIT(6)).ToString, getTeamName(lSPLIT(6))})
                    .DataRows.Add(lROW)
                    '--- paragem
                    lROW = New Row(2, lTEMPLATEsel + 2, New String() {lLABELS(3), lSPLIT(8)})
                    .DataRows.Add(lROW)

                    ' For a field 9 of "1:a,b", lPARAGEM is "1" and the explanation is "a" and "b"
                    ' on two lines, because the character at index 1 is skipped.
                    Dim lPARAGEM As String = lSPLIT(9).Substring(0, 1)
                    Dim lEXPLICACAO As String = replaceTeamName(lSPLIT(9).Substring(2).Replace(",", vbLf))

                    '--- explicacao
                    lROW = New Row(2, lTEMPLATEsel + 2, New String() {lLABELS(4), lEXPLICACAO, lPARAGEM})
                    .DataRows.Add(lROW)
                End If
            Next I

            .EnsureVisible(0)

            .EndInit()
            .ResumeRedraw()
        End With
    End Sub

    ''' <summary>
    ''' Numeric codes are shifted down by one, e.g. "5" gives flag 4, while getTeamName reads
    ''' Equipas(5) unshifted.
    ''' </summary>
    Private Function getFlagID(ByVal pSIGLA As String) As Integer
        If pSIGLA.StartsWith("#P") Then
            Select Case pSIGLA
                Case "#P03"
                    Return 20
                Case "#P04"
                    Return 4
                Case "#P07"
                    Return 18
                Case "#P13"
                    Return 16
                Case "#P14"
                    Return 1
                Case "#P15"
                    Return 17
                Case "#P08"
                    Return 19
                Case "#P16"
                    Return 21
            End Select
        Else
            Return CInt(Val(pSIGLA) - 1)
        End If
    End Function

    Private Function getTeamName(ByVal pSIGLA As String) As String
        If pSIGLA.StartsWith("#P") Then
            ' "#P03" reads lLBLteams(3).
            Return lLBLteams(CInt(Val(pSIGLA.Substring(2))))
        Else
            Return modApp.Translate.Equipas(CInt(Val(pSIGLA)))
        End If
    End Function

    Private Function replaceTeamName(ByVal pTEXTO As String) As String
        ' Text without "#P" is returned unchanged.
        If pTEXTO.IndexOf("#P") < 0 Then
            Return pTEXTO
        Else
            Dim lTEXTO As String = pTEXTO
            Dim lPOS As Integer
            Dim lINDEX As Integer

            While lTEXTO.IndexOf("#P") >= 0
                lPOS = lTEXTO.IndexOf("#P")
                ' Only the two characters after "#P" are read, so each code spans four characters.
                ' Replace swaps every copy of that code at once, e.g. both "#P14" in "#P14 x #P14"
                ' in one pass.
                lINDEX = CInt(Val(lTEXTO.Substring(lPOS + 2, 2)))
                lTEXTO = lTEXTO.Replace(lTEXTO.Substring(lPOS, 4), lLBLteams(lINDEX))
            End While
            Return lTEXTO
        End If
    End Function

#End Region

#Region "--- handles ----------------------------------------------------------------------------------------------"

    Private Sub frmHist_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Wait mode is cleared each time the form becomes active.
        Call setWAITmode(False)
    End Sub

    Private Sub frmHist_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown, alsHist.KeyDown, pnlTabs.KeyDown
        ' Up and Down move the list selection even when the form or the tab panel has focus.
        Select Case e.KeyCode
            Case Keys.Up
                Call mAdvancedList.alsMovePrev(alsHist)
            Case Keys.Down
                Call mAdvancedList.alsMoveNext(alsHist)
        End Select
    End Sub

    Private Sub frmHist_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Dim lWIDTH As Integer = Me.ClientRectangle.Width

        pnlTabs.Width = lWIDTH
        ' The list fills the whole client area below the tab panel.
        alsHist.Bounds = New Rectangle(0, pnlTabs.Height, lWIDTH, Me.ClientRectangle.Height - pnlTabs.Height)
    End Sub

    Private Sub pnlTabs_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlTabs.Paint
        e.Graphics.DrawString(lLABELS(1), gFONTmenu, gBRUSHwhite, 5, 3)
    End Sub

    Private Sub mnuBtn1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuBtn1.Click
        Me.Close()
    End Sub

    Private Sub mnuBtn2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuBtn2.Click
        Me.Close()
    End Sub

#End Region

End Class
