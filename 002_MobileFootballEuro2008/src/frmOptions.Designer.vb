Partial Class frmOptions
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents pnlTab3 As System.Windows.Forms.Panel
    Friend WithEvents cmbFuso As System.Windows.Forms.ComboBox
    Friend WithEvents mnuOptions As System.Windows.Forms.MainMenu
    Friend WithEvents xLabel13 As System.Windows.Forms.Label
    Friend WithEvents xLabel12 As System.Windows.Forms.Label
    Friend WithEvents pnlTabs As System.Windows.Forms.Panel
    Friend WithEvents cmbLang As System.Windows.Forms.ComboBox
    Friend WithEvents pnlTab1 As System.Windows.Forms.Panel
    Friend WithEvents alsTeams As Resco.Controls.AdvancedList
    Friend WithEvents xLabel21 As System.Windows.Forms.Label
    Friend WithEvents cmbKeys As System.Windows.Forms.ComboBox
    Friend WithEvents xLabel32 As System.Windows.Forms.Label
    Friend WithEvents chkKeyb As System.Windows.Forms.CheckBox
    Friend WithEvents mnuBtn2 As System.Windows.Forms.MenuItem
    Friend WithEvents xLabel31 As System.Windows.Forms.Label
    Friend WithEvents pnlTab2 As System.Windows.Forms.Panel
    Friend WithEvents mnuBtn1 As System.Windows.Forms.MenuItem
    Friend WithEvents xLabel14 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim ImageCell5 As Resco.Controls.ImageCell
        Dim RowTemplate2 As Resco.Controls.RowTemplate = New Resco.Controls.RowTemplate
        ImageCell5 = New Resco.Controls.ImageCell
        Dim TextCell4 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim TextCell5 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim TextCell6 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Me.xLabel12 = New System.Windows.Forms.Label
        Me.cmbFuso = New System.Windows.Forms.ComboBox
        Me.xLabel13 = New System.Windows.Forms.Label
        Me.cmbLang = New System.Windows.Forms.ComboBox
        Me.xLabel14 = New System.Windows.Forms.Label
        Me.mnuOptions = New System.Windows.Forms.MainMenu
        Me.mnuBtn1 = New System.Windows.Forms.MenuItem
        Me.mnuBtn2 = New System.Windows.Forms.MenuItem
        Me.pnlTabs = New System.Windows.Forms.Panel
        Me.pnlTab1 = New System.Windows.Forms.Panel
        Me.alsTeams = New Resco.Controls.AdvancedList
        Me.pnlTab2 = New System.Windows.Forms.Panel
        Me.xLabel21 = New System.Windows.Forms.Label
        Me.pnlTab3 = New System.Windows.Forms.Panel
        Me.cmbKeys = New System.Windows.Forms.ComboBox
        Me.xLabel32 = New System.Windows.Forms.Label
        Me.chkKeyb = New System.Windows.Forms.CheckBox
        Me.xLabel31 = New System.Windows.Forms.Label
        '
        'xLabel12
        '
        Me.xLabel12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.xLabel12.Location = New System.Drawing.Point(22, 0)
        Me.xLabel12.Size = New System.Drawing.Size(207, 30)
        Me.xLabel12.Text = "Indique a língua que prefere usar."
        '
        'cmbFuso
        '
        Me.cmbFuso.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.cmbFuso.Items.Add("GMT -12")
        Me.cmbFuso.Items.Add("GMT -11")
        Me.cmbFuso.Items.Add("GMT -10")
        Me.cmbFuso.Items.Add("GMT -9")
        Me.cmbFuso.Items.Add("GMT -8")
        Me.cmbFuso.Items.Add("GMT -7")
        Me.cmbFuso.Items.Add("GMT -6")
        Me.cmbFuso.Items.Add("GMT -5")
        Me.cmbFuso.Items.Add("GMT -4")
        Me.cmbFuso.Items.Add("GMT -3")
        Me.cmbFuso.Items.Add("GMT -2")
        Me.cmbFuso.Items.Add("GMT -1")
        Me.cmbFuso.Items.Add("GMT")
        Me.cmbFuso.Items.Add("GMT +1")
        Me.cmbFuso.Items.Add("GMT +2")
        Me.cmbFuso.Items.Add("GMT +3")
        Me.cmbFuso.Items.Add("GMT +4")
        Me.cmbFuso.Items.Add("GMT +5")
        Me.cmbFuso.Items.Add("GMT +6")
        Me.cmbFuso.Items.Add("GMT +7")
        Me.cmbFuso.Items.Add("GMT +8")
        Me.cmbFuso.Items.Add("GMT +9")
        Me.cmbFuso.Items.Add("GMT +10")
        Me.cmbFuso.Items.Add("GMT +11")
        Me.cmbFuso.Items.Add("GMT +12")
        Me.cmbFuso.Location = New System.Drawing.Point(21, 120)
        Me.cmbFuso.Size = New System.Drawing.Size(192, 21)
        '
        'xLabel13
        '
        Me.xLabel13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.xLabel13.Location = New System.Drawing.Point(21, 48)
        Me.xLabel13.Size = New System.Drawing.Size(96, 13)
        Me.xLabel13.Text = "Língua"
        '
        'cmbLang
        '
        Me.cmbLang.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.cmbLang.Location = New System.Drawing.Point(21, 64)
        Me.cmbLang.Size = New System.Drawing.Size(192, 21)
        '
        'xLabel14
        '
        Me.xLabel14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.xLabel14.Location = New System.Drawing.Point(21, 104)
        Me.xLabel14.Size = New System.Drawing.Size(168, 13)
        Me.xLabel14.Text = "Fuso Horário"
        '
        'mnuOptions
        '
        Me.mnuOptions.MenuItems.Add(Me.mnuBtn1)
        Me.mnuOptions.MenuItems.Add(Me.mnuBtn2)
        '
        'mnuBtn1
        '
        Me.mnuBtn1.Text = "Gravar"
        '
        'mnuBtn2
        '
        Me.mnuBtn2.Text = "Voltar"
        '
        'pnlTabs
        '
        Me.pnlTabs.BackColor = System.Drawing.Color.Black
        Me.pnlTabs.Size = New System.Drawing.Size(195, 46)
        '
        'pnlTab1
        '
        Me.pnlTab1.Controls.Add(Me.cmbLang)
        Me.pnlTab1.Controls.Add(Me.xLabel13)
        Me.pnlTab1.Controls.Add(Me.cmbFuso)
        Me.pnlTab1.Controls.Add(Me.xLabel12)
        Me.pnlTab1.Controls.Add(Me.xLabel14)
        Me.pnlTab1.Location = New System.Drawing.Point(0, 50)
        Me.pnlTab1.Size = New System.Drawing.Size(233, 144)
        '
        'alsTeams
        '
        Me.alsTeams.BackColor = System.Drawing.Color.White
        Me.alsTeams.Border = False
        Me.alsTeams.GridColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.alsTeams.Location = New System.Drawing.Point(6, 32)
        Me.alsTeams.Size = New System.Drawing.Size(66, 62)
        RowTemplate2.BackColor = System.Drawing.Color.White
        ImageCell5.AutoHeight = False
        ImageCell5.Bounds = New System.Drawing.Rectangle(3, 3, 18, 12)
        ImageCell5.CellSource.ColumnIndex = 0
        ImageCell5.ImageList = Nothing
        ImageCell5.Name = "Bandeira"
        TextCell4.AutoHeight = False
        TextCell4.Bounds = New System.Drawing.Rectangle(22, 1, -1, 16)
        TextCell4.CellSource.ColumnIndex = 1
        TextCell4.Name = "Equipa"
        TextCell4.TextFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        TextCell5.Alignment = Resco.Controls.Alignment.TopRight
        TextCell5.AutoHeight = False
        TextCell5.Bounds = New System.Drawing.Rectangle(170, 0, -1, 16)
        TextCell5.FormatString = "{0}  "
        TextCell5.Name = "Grupo"
        TextCell5.TextFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        TextCell6.AutoHeight = False
        TextCell6.Bounds = New System.Drawing.Rectangle(200, 0, -1, 16)
        TextCell6.Name = "Pos"
        TextCell6.TextFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        RowTemplate2.CellTemplates.Add(ImageCell5)
        RowTemplate2.CellTemplates.Add(TextCell4)
        RowTemplate2.CellTemplates.Add(TextCell5)
        RowTemplate2.CellTemplates.Add(TextCell6)
        RowTemplate2.ForeColor = System.Drawing.Color.Black
        RowTemplate2.Height = 18
        RowTemplate2.Name = "Simples"
        Me.alsTeams.Templates.Add(RowTemplate2)
        '
        'pnlTab2
        '
        Me.pnlTab2.Controls.Add(Me.xLabel21)
        Me.pnlTab2.Controls.Add(Me.alsTeams)
        Me.pnlTab2.Location = New System.Drawing.Point(14, 72)
        Me.pnlTab2.Size = New System.Drawing.Size(148, 163)
        Me.pnlTab2.Visible = False
        '
        'xLabel21
        '
        Me.xLabel21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.xLabel21.Location = New System.Drawing.Point(15, 3)
        Me.xLabel21.Size = New System.Drawing.Size(207, 19)
        Me.xLabel21.Text = "Indique a língua que prefere usar."
        '
        'pnlTab3
        '
        Me.pnlTab3.Controls.Add(Me.cmbKeys)
        Me.pnlTab3.Controls.Add(Me.xLabel32)
        Me.pnlTab3.Controls.Add(Me.chkKeyb)
        Me.pnlTab3.Controls.Add(Me.xLabel31)
        Me.pnlTab3.Location = New System.Drawing.Point(30, 98)
        Me.pnlTab3.Size = New System.Drawing.Size(196, 150)
        Me.pnlTab3.Visible = False
        '
        'cmbKeys
        '
        Me.cmbKeys.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.cmbKeys.Items.Add("W")
        Me.cmbKeys.Items.Add("E")
        Me.cmbKeys.Items.Add("U")
        Me.cmbKeys.Items.Add("Z")
        Me.cmbKeys.Location = New System.Drawing.Point(146, 65)
        Me.cmbKeys.Size = New System.Drawing.Size(46, 21)
        '
        'xLabel32
        '
        Me.xLabel32.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.xLabel32.Location = New System.Drawing.Point(32, 57)
        Me.xLabel32.Size = New System.Drawing.Size(88, 32)
        Me.xLabel32.Text = "Língua"
        '
        'chkKeyb
        '
        Me.chkKeyb.Checked = True
        Me.chkKeyb.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkKeyb.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.chkKeyb.Location = New System.Drawing.Point(16, 37)
        Me.chkKeyb.Size = New System.Drawing.Size(140, 16)
        Me.chkKeyb.Text = "Mapear teclado alfanumérico"
        '
        'xLabel31
        '
        Me.xLabel31.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.xLabel31.Location = New System.Drawing.Point(16, 0)
        Me.xLabel31.Size = New System.Drawing.Size(207, 30)
        Me.xLabel31.Text = "Indique a língua que prefere usar."
        '
        'frmOptions
        '
        Me.Controls.Add(Me.pnlTab3)
        Me.Controls.Add(Me.pnlTab2)
        Me.Controls.Add(Me.pnlTab1)
        Me.Controls.Add(Me.pnlTabs)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.ClientSize = New System.Drawing.Size(240, 294)
        Me.Menu = Me.mnuOptions
        Me.MinimizeBox = False
        Me.Text = "Futebol no Bolso - Preferências"

    End Sub
End Class
