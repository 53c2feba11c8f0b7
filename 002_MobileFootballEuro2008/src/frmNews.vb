' Builds an HTML page for the active row of a list and shows it through M002Html, keeping the page
' so the first menu button can show it again. init hands this form to M002Html, loadNEWS builds
' and stores the page in lHTML, and the second menu button closes the form.
Partial Public Class frmNews
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the page last built by loadNEWS; it stays Nothing until loadNEWS has run.
    ''' </summary>
    Public lHTML As String

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    Public Sub init()
        M002Html.HTMLinit(Me, 0, 0)
    End Sub

    Public Sub loadNEWS(ByVal pLIST As Resco.Controls.AdvancedList)
        With pLIST
            ' Column 0 of the active row becomes the heading and column 6 the body text.
            Dim dTitle As String = .DataRows(.ActiveRowIndex).StringData(0)
            Dim dBody As String = .DataRows(.ActiveRowIndex).StringData(6)
            Dim PSbuffer As String = "<HTML><HEAD>" & _
                  "<meta http-equiv=""Content-Type"" content=""text/html;charset=utf-8"" />" & _
                  "<STYLE>" & _
                  "h2 {font-family: tahoma; font-size: 10pt; font-weight: bold; color: #0099FF;} " & _
                  "body {margin: 0px; padding: 0px} " & _
                  "div {margin-left: 10px; margin-right: 10px}" & _
                  "</STYLE>" & _
                  "</HEAD>" & _
                  "<BODY><BR>" & _
                  "<DIV><H2>" & dTitle & "</H2> <BR>" & dBody & "</DIV>" & _
                  "<BR> <BR> <BR></BODY></HTML>"

            lHTML = PSbuffer
            M002Html.HTMLsetText(PSbuffer, False)
        End With
    End Sub

    Private Sub mnuBtn1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBtn1.Click
        ' Re-sends the stored page rather than rebuilding it from the list.
        M002Html.HTMLsetText(lHTML, False)
    End Sub

    Private Sub mnuBtn2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBtn2.Click
        Me.Close()
    End Sub

End Class
