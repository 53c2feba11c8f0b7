Partial Class frmHist
    Inherits System.Windows.Forms.Form

    Friend WithEvents pnlTabs As System.Windows.Forms.Panel

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        InitializeComponent()

    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents mnuHist As System.Windows.Forms.MainMenu
    Friend WithEvents mnuBtn1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuBtn2 As System.Windows.Forms.MenuItem
    Friend WithEvents alsHist As Resco.Controls.AdvancedList
    Friend WithEvents ilsBand As System.Windows.Forms.ImageList

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmHist))
        Dim lROWset1x19 As Resco.Controls.RowTemplate = New Resco.Controls.RowTemplate
        Dim lCELLtextset6x112 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim lROWset2x113 As Resco.Controls.RowTemplate = New Resco.Controls.RowTemplate
        Dim lCELLimagex114 As Resco.Controls.ImageCell = New Resco.Controls.ImageCell
        Dim lCELLtextset1x115 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim lCELLtextset2x116 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim lCELLimagex215 As Resco.Controls.ImageCell = New Resco.Controls.ImageCell
        Dim lCELLtextset3x17 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim lCELLimagex31 As Resco.Controls.ImageCell = New Resco.Controls.ImageCell
        Dim lCELLtextset4x11 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim lCELLimagex414 As Resco.Controls.ImageCell = New Resco.Controls.ImageCell
        Dim lCELLtextset5x17 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim lROWset3x13 As Resco.Controls.RowTemplate = New Resco.Controls.RowTemplate
        Dim lCELLtextset4x14 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim lCELLtextset7x111 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim lCELLtextset6x15 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Me.ilsBand = New System.Windows.Forms.ImageList
        Me.pnlTabs = New System.Windows.Forms.Panel
        Me.mnuHist = New System.Windows.Forms.MainMenu
        Me.mnuBtn1 = New System.Windows.Forms.MenuItem
        Me.mnuBtn2 = New System.Windows.Forms.MenuItem
        Me.alsHist = New Resco.Controls.AdvancedList
        '
        'ilsBand
        '
        Me.ilsBand.Images.Add(CType(resources.GetObject("resource"), System.Drawing.Image))
        Me.ilsBand.Images.Add(CType(resources.GetObject("resource1"), System.Drawing.Image))
        Me.ilsBand.Images.Add(CType(resources.GetObject("resource2"), System.Drawing.Image))
        Me.ilsBand.Images.Add(CType(resources.GetObject("resource3"), System.Drawing.Image))
        Me.ilsBand.Images.Add(CType(resources.GetObject("resource4"), System.Drawing.Image))
        Me.ilsBand.Images.Add(CType(resources.GetObject("resource5"), System.Drawing.Image))
        Me.ilsBand.Images.Add(CType(resources.GetObject("resource6"), System.Drawing.Image))
        Me.ilsBand.Images.Add(CType(resources.GetObject("resource7"), System.Drawing.Image))
        Me.ilsBand.Images.Add(CType(resources.GetObject("resource8"), System.Drawing.Image))
        Me.ilsBand.Images.Add(CType(resources.GetObject("resource9"), System.Drawing.Image))
        Me.ilsBand.Images.Add(CType(resources.GetObject("resource10"), System.Drawing.Image))
        Me.ilsBand.Images.Add(CType(resources.GetObject("resource11"), System.Drawing.Image))
        Me.ilsBand.Images.Add(CType(resources.GetObject("resource12"), System.Drawing.Image))
        Me.ilsBand.Images.Add(CType(resources.GetObject("resource13"), System.Drawing.Image))
        Me.ilsBand.Images.Add(CType(resources.GetObject("resource14"), System.Drawing.Image))
        Me.ilsBand.Images.Add(CType(resources.GetObject("resource15"), System.Drawing.Image))
        Me.ilsBand.Images.Add(CType(resources.GetObject("resource16"), System.Drawing.Image))
        Me.ilsBand.Images.Add(CType(resources.GetObject("resource17"), System.Drawing.Image))
        Me.ilsBand.Images.Add(CType(resources.GetObject("resource18"), System.Drawing.Image))
        Me.ilsBand.Images.Add(CType(resources.GetObject("resource19"), System.Drawing.Image))
        Me.ilsBand.Images.Add(CType(resources.GetObject("resource20"), System.Drawing.Image))
        Me.ilsBand.Images.Add(CType(resources.GetObject("resource21"), System.Drawing.Image))
        Me.ilsBand.ImageSize = New System.Drawing.Size(18, 12)
        '
        'pnlTabs
        '
        Me.pnlTabs.BackColor = System.Drawing.Color.Black
        Me.pnlTabs.Size = New System.Drawing.Size(195, 29)
        '
        'mnuHist
        '
        Me.mnuHist.MenuItems.Add(Me.mnuBtn1)
        Me.mnuHist.MenuItems.Add(Me.mnuBtn2)
        '
        'mnuBtn1
        '
        Me.mnuBtn1.Text = "Gravar"
        '
        'mnuBtn2
        '
        Me.mnuBtn2.Text = "Voltar"
        '
        'alsHist
        '
        Me.alsHist.BackColor = System.Drawing.Color.White
        Me.alsHist.Border = False
        Me.alsHist.GridColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.alsHist.Location = New System.Drawing.Point(87, 115)
        Me.alsHist.Size = New System.Drawing.Size(66, 62)
        lROWset1x19.BackColor = System.Drawing.Color.Gold
        lCELLtextset6x112.AutoHeight = False
        lCELLtextset6x112.Bounds = New System.Drawing.Rectangle(2, 1, -1, 20)
        lCELLtextset6x112.CellSource.ColumnIndex = 0
        lCELLtextset6x112.Name = "Texto"
        lCELLtextset6x112.TextFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        lROWset1x19.CellTemplates.Add(lCELLtextset6x112)
        lROWset1x19.Height = 20
        lROWset1x19.Name = "Header"
        lROWset2x113.BackColor = System.Drawing.Color.White
        lCELLimagex114.AutoHeight = False
        lCELLimagex114.Bounds = New System.Drawing.Rectangle(4, 3, 18, 12)
        lCELLimagex114.CellSource.ColumnIndex = 0
        lCELLimagex114.ImageList = Me.ilsBand
        lCELLimagex114.Name = "Bandeira1"
        lCELLtextset1x115.AutoHeight = True
        lCELLtextset1x115.Bounds = New System.Drawing.Rectangle(26, 1, -1, 16)
        lCELLtextset1x115.CellSource.ColumnIndex = 1
        lCELLtextset1x115.Name = "Equipa1"
        lCELLtextset1x115.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        lCELLtextset2x116.Alignment = Resco.Controls.Alignment.MiddleCenter
        lCELLtextset2x116.AutoHeight = False
        lCELLtextset2x116.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer))
        lCELLtextset2x116.Bounds = New System.Drawing.Rectangle(180, 3, -1, 30)
        lCELLtextset2x116.CellSource.ColumnIndex = 2
        lCELLtextset2x116.ForeColor = System.Drawing.Color.Black
        lCELLtextset2x116.Name = "Resultado"
        lCELLtextset2x116.TextFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        lCELLimagex215.AutoHeight = False
        lCELLimagex215.Bounds = New System.Drawing.Rectangle(4, 19, 18, 12)
        lCELLimagex215.CellSource.ColumnIndex = 3
        lCELLimagex215.ImageList = Me.ilsBand
        lCELLimagex215.Name = "Bandeira2"
        lCELLtextset3x17.AutoHeight = True
        lCELLtextset3x17.Bounds = New System.Drawing.Rectangle(26, 17, -1, 16)
        lCELLtextset3x17.CellSource.ColumnIndex = 4
        lCELLtextset3x17.Name = "Equipa2"
        lCELLtextset3x17.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        lCELLimagex31.AutoHeight = False
        lCELLimagex31.Bounds = New System.Drawing.Rectangle(4, 35, 18, 12)
        lCELLimagex31.CellSource.ColumnIndex = 5
        lCELLimagex31.ImageList = Me.ilsBand
        lCELLimagex31.Name = "Bandeira3"
        lCELLtextset4x11.AutoHeight = True
        lCELLtextset4x11.Bounds = New System.Drawing.Rectangle(26, 33, -1, 16)
        lCELLtextset4x11.CellSource.ColumnIndex = 6
        lCELLtextset4x11.Name = "Equipa3"
        lCELLtextset4x11.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        lCELLimagex414.AutoHeight = False
        lCELLimagex414.Bounds = New System.Drawing.Rectangle(4, 51, 18, 12)
        lCELLimagex414.CellSource.ColumnIndex = 7
        lCELLimagex414.ImageList = Me.ilsBand
        lCELLimagex414.Name = "Bandeira4"
        lCELLtextset5x17.AutoHeight = True
        lCELLtextset5x17.Bounds = New System.Drawing.Rectangle(26, 49, -1, 16)
        lCELLtextset5x17.CellSource.ColumnIndex = 8
        lCELLtextset5x17.Name = "Equipa4"
        lCELLtextset5x17.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        lROWset2x113.CellTemplates.Add(lCELLimagex114)
        lROWset2x113.CellTemplates.Add(lCELLtextset1x115)
        lROWset2x113.CellTemplates.Add(lCELLtextset2x116)
        lROWset2x113.CellTemplates.Add(lCELLimagex215)
        lROWset2x113.CellTemplates.Add(lCELLtextset3x17)
        lROWset2x113.CellTemplates.Add(lCELLimagex31)
        lROWset2x113.CellTemplates.Add(lCELLtextset4x11)
        lROWset2x113.CellTemplates.Add(lCELLimagex414)
        lROWset2x113.CellTemplates.Add(lCELLtextset5x17)
        lROWset2x113.ForeColor = System.Drawing.Color.Black
        lROWset2x113.Height = 65
        lROWset2x113.Name = "Equipas"
        lCELLtextset4x14.AutoHeight = True
        lCELLtextset4x14.Bounds = New System.Drawing.Rectangle(4, 0, -1, 16)
        lCELLtextset4x14.CellSource.ColumnIndex = 0
        lCELLtextset4x14.Name = "Caption"
        lCELLtextset4x14.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        lCELLtextset7x111.AutoHeight = True
        lCELLtextset7x111.Bounds = New System.Drawing.Rectangle(4, 14, -1, 16)
        lCELLtextset7x111.CellSource.ColumnIndex = 1
        lCELLtextset7x111.Name = "Texto"
        lCELLtextset7x111.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        lCELLtextset6x15.AutoHeight = False
        lCELLtextset6x15.Bounds = New System.Drawing.Rectangle(174, 14, -1, 16)
        lCELLtextset6x15.CellSource.ColumnIndex = 2
        lCELLtextset6x15.Name = "Golos"
        lCELLtextset6x15.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        lROWset3x13.CellTemplates.Add(lCELLtextset4x14)
        lROWset3x13.CellTemplates.Add(lCELLtextset7x111)
        lROWset3x13.CellTemplates.Add(lCELLtextset6x15)
        lROWset3x13.Height = 32
        lROWset3x13.Name = "Linha"
        Me.alsHist.Templates.Add(lROWset1x19)
        Me.alsHist.Templates.Add(lROWset2x113)
        Me.alsHist.Templates.Add(lROWset3x13)
        '
        'frmHist
        '
        Me.Controls.Add(Me.alsHist)
        Me.Controls.Add(Me.pnlTabs)
        Me.ClientSize = New System.Drawing.Size(240, 294)
        Me.Menu = Me.mnuHist
        Me.Text = "Mobile Football"

    End Sub

#End Region

End Class
