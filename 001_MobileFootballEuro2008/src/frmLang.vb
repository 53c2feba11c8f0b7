''' <summary>
''' The language screen: the languages of Data\Lang.dat with the stored one selected. OK stores the
''' choice in the registry value Lang, which 002 reads at its start; the other button closes
''' without storing. Its texts come from Lang.dat, as 001's sections do not follow 002's.
''' </summary>
Public Class frmLang

    Private Sub frmLang_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Translate.appName

        ' Entry 0 of langDesc is the blank one, so list position i is language id i + 1.
        For i As Integer = 1 To Translate.langCount - 1
            Me.lstLang.Items.Add(Translate.langDesc(i))
        Next
        If Me.lstLang.Items.Count > 0 Then Me.lstLang.SelectedIndex = Math.Max(Translate.id - 1, 0)
    End Sub

    Private Sub frmLang_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp, lstLang.KeyUp
        If e.KeyCode = Keys.Enter Then mnuBtn1_Click(Nothing, Nothing)
    End Sub

    Private Sub frmLang_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim W As Integer = Me.ClientRectangle.Width

        ' The title band shows the caption of the selected language.
        e.Graphics.FillRectangle(gBRUSHred, 0, 0, W, 24)
        If Me.lstLang.SelectedIndex >= 0 Then
            e.Graphics.DrawString(Translate.langLBLs(Me.lstLang.SelectedIndex + 1), gFONTsmallb, gBRUSHwhite, 4, 5)
        End If

        ' Main leaves an image Nothing when its file is missing.
        If Not gIMAGEMlogo Is Nothing Then
            e.Graphics.DrawImage(gIMAGEMlogo, New Rectangle(8, 28, gIMAGEMlogo.Width, gIMAGEMlogo.Height), 0, 0, gIMAGEMlogo.Width, gIMAGEMlogo.Height, GraphicsUnit.Pixel, gATTRlogo)
        End If
        If Not gIMAGEM Is Nothing Then
            e.Graphics.DrawImage(gIMAGEM, New Rectangle(W - gIMAGEM.Width, Me.ClientRectangle.Height - gIMAGEM.Height, gIMAGEM.Width, gIMAGEM.Height), 0, 0, gIMAGEM.Width, gIMAGEM.Height, GraphicsUnit.Pixel, gATTRimg)
        End If
        e.Graphics.DrawRectangle(gBLACKpen, Me.lstLang.Left - 1, Me.lstLang.Top - 1, Me.lstLang.Width + 1, Me.lstLang.Height + 1)
    End Sub

    Private Sub lstLang_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstLang.SelectedIndexChanged
        Me.Invalidate(New Rectangle(0, 0, Me.ClientRectangle.Width, 24))
    End Sub

    Private Sub mnuBtn1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBtn1.Click
        If Me.lstLang.SelectedIndex < 0 Then Exit Sub
        setWAITmode(True)
        Translate.id = Me.lstLang.SelectedIndex + 1
        Registry.SetInt(Registry.RootKey.LocalMachine, cREGfolder, "Lang", Translate.id)
        setWAITmode(False)
        Me.Close()
    End Sub

    Private Sub mnuBtn2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBtn2.Click
        Me.Close()
    End Sub

End Class
