Partial Class frmLang
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents mnuLang As System.Windows.Forms.MainMenu
    Friend WithEvents mnuBtn1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuBtn2 As System.Windows.Forms.MenuItem
    Friend WithEvents lstLang As System.Windows.Forms.ListBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.mnuLang = New System.Windows.Forms.MainMenu
        Me.mnuBtn1 = New System.Windows.Forms.MenuItem
        Me.mnuBtn2 = New System.Windows.Forms.MenuItem
        Me.lstLang = New System.Windows.Forms.ListBox
        '
        'mnuLang
        '
        Me.mnuLang.MenuItems.Add(Me.mnuBtn1)
        Me.mnuLang.MenuItems.Add(Me.mnuBtn2)
        '
        'mnuBtn1
        '
        Me.mnuBtn1.Text = "OK"
        '
        'mnuBtn2
        '
        Me.mnuBtn2.Text = "X"
        '
        'lstLang
        '
        Me.lstLang.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.lstLang.Location = New System.Drawing.Point(8, 96)
        Me.lstLang.Size = New System.Drawing.Size(224, 120)
        '
        'frmLang
        '
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(240, 294)
        Me.Controls.Add(Me.lstLang)
        Me.Menu = Me.mnuLang
        Me.Text = "Mobile Football"

    End Sub

End Class
