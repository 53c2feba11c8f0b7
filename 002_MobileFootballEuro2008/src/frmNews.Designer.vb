Partial Public Class frmNews
    Inherits System.Windows.Forms.Form

    Friend WithEvents mnuNews As System.Windows.Forms.MainMenu
    Friend WithEvents mnuBtn1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuBtn2 As System.Windows.Forms.MenuItem

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.mnuNews = New System.Windows.Forms.MainMenu
        Me.mnuBtn1 = New System.Windows.Forms.MenuItem
        Me.mnuBtn2 = New System.Windows.Forms.MenuItem
        '
        'mnuNews
        '
        Me.mnuNews.MenuItems.Add(Me.mnuBtn1)
        Me.mnuNews.MenuItems.Add(Me.mnuBtn2)
        '
        'mnuBtn1
        '
        Me.mnuBtn1.Text = "Voltar"
        '
        'mnuBtn2
        '
        Me.mnuBtn2.Text = "Fechar"
        '
        'frmNews
        '
        Me.Menu = Me.mnuNews
        Me.Text = "TechDays 2008-Ver"

    End Sub

End Class
