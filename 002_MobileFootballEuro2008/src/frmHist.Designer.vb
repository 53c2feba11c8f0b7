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
        Dim rtemplHeader As Resco.Controls.RowTemplate = New Resco.Controls.RowTemplate
        Dim cellTEXTO As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim rtemplEquipas As Resco.Controls.RowTemplate = New Resco.Controls.RowTemplate
        Dim cellBANDEIRA1 As Resco.Controls.ImageCell = New Resco.Controls.ImageCell
        Dim cellEQUIPA1 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim cellRESULTADO As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim cellBANDEIRA2 As Resco.Controls.ImageCell = New Resco.Controls.ImageCell
        Dim cellEQUIPA2 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim cellBANDEIRA3 As Resco.Controls.ImageCell = New Resco.Controls.ImageCell
        Dim cellEQUIPA3 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim cellBANDEIRA4 As Resco.Controls.ImageCell = New Resco.Controls.ImageCell
        Dim cellEQUIPA4 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim rtemplLinha As Resco.Controls.RowTemplate = New Resco.Controls.RowTemplate
        Dim cellCAPTION As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim cellTEXTO1 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim cellGOLOS As Resco.Controls.TextCell = New Resco.Controls.TextCell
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
        rtemplHeader.BackColor = System.Drawing.Color.Gold
        cellTEXTO.AutoHeight = False
        cellTEXTO.Bounds = New System.Drawing.Rectangle(2, 1, -1, 20)
        cellTEXTO.CellSource.ColumnIndex = 0
        cellTEXTO.Name = "Texto"
        cellTEXTO.TextFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        rtemplHeader.CellTemplates.Add(cellTEXTO)
        rtemplHeader.Height = 20
        rtemplHeader.Name = "Header"
        rtemplEquipas.BackColor = System.Drawing.Color.White
        cellBANDEIRA1.AutoHeight = False
        cellBANDEIRA1.Bounds = New System.Drawing.Rectangle(4, 3, 18, 12)
        cellBANDEIRA1.CellSource.ColumnIndex = 0
        cellBANDEIRA1.ImageList = Me.ilsBand
        cellBANDEIRA1.Name = "Bandeira1"
        cellEQUIPA1.AutoHeight = True
        cellEQUIPA1.Bounds = New System.Drawing.Rectangle(26, 1, -1, 16)
        cellEQUIPA1.CellSource.ColumnIndex = 1
        cellEQUIPA1.Name = "Equipa1"
        cellEQUIPA1.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        cellRESULTADO.Alignment = Resco.Controls.Alignment.MiddleCenter
        cellRESULTADO.AutoHeight = False
        cellRESULTADO.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer))
        cellRESULTADO.Bounds = New System.Drawing.Rectangle(180, 3, -1, 30)
        cellRESULTADO.CellSource.ColumnIndex = 2
        cellRESULTADO.ForeColor = System.Drawing.Color.Black
        cellRESULTADO.Name = "Resultado"
        cellRESULTADO.TextFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        cellBANDEIRA2.AutoHeight = False
        cellBANDEIRA2.Bounds = New System.Drawing.Rectangle(4, 19, 18, 12)
        cellBANDEIRA2.CellSource.ColumnIndex = 3
        cellBANDEIRA2.ImageList = Me.ilsBand
        cellBANDEIRA2.Name = "Bandeira2"
        cellEQUIPA2.AutoHeight = True
        cellEQUIPA2.Bounds = New System.Drawing.Rectangle(26, 17, -1, 16)
        cellEQUIPA2.CellSource.ColumnIndex = 4
        cellEQUIPA2.Name = "Equipa2"
        cellEQUIPA2.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        cellBANDEIRA3.AutoHeight = False
        cellBANDEIRA3.Bounds = New System.Drawing.Rectangle(4, 35, 18, 12)
        cellBANDEIRA3.CellSource.ColumnIndex = 5
        cellBANDEIRA3.ImageList = Me.ilsBand
        cellBANDEIRA3.Name = "Bandeira3"
        cellEQUIPA3.AutoHeight = True
        cellEQUIPA3.Bounds = New System.Drawing.Rectangle(26, 33, -1, 16)
        cellEQUIPA3.CellSource.ColumnIndex = 6
        cellEQUIPA3.Name = "Equipa3"
        cellEQUIPA3.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        cellBANDEIRA4.AutoHeight = False
        cellBANDEIRA4.Bounds = New System.Drawing.Rectangle(4, 51, 18, 12)
        cellBANDEIRA4.CellSource.ColumnIndex = 7
        cellBANDEIRA4.ImageList = Me.ilsBand
        cellBANDEIRA4.Name = "Bandeira4"
        cellEQUIPA4.AutoHeight = True
        cellEQUIPA4.Bounds = New System.Drawing.Rectangle(26, 49, -1, 16)
        cellEQUIPA4.CellSource.ColumnIndex = 8
        cellEQUIPA4.Name = "Equipa4"
        cellEQUIPA4.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        rtemplEquipas.CellTemplates.Add(cellBANDEIRA1)
        rtemplEquipas.CellTemplates.Add(cellEQUIPA1)
        rtemplEquipas.CellTemplates.Add(cellRESULTADO)
        rtemplEquipas.CellTemplates.Add(cellBANDEIRA2)
        rtemplEquipas.CellTemplates.Add(cellEQUIPA2)
        rtemplEquipas.CellTemplates.Add(cellBANDEIRA3)
        rtemplEquipas.CellTemplates.Add(cellEQUIPA3)
        rtemplEquipas.CellTemplates.Add(cellBANDEIRA4)
        rtemplEquipas.CellTemplates.Add(cellEQUIPA4)
        rtemplEquipas.ForeColor = System.Drawing.Color.Black
        rtemplEquipas.Height = 65
        rtemplEquipas.Name = "Equipas"
        cellCAPTION.AutoHeight = True
        cellCAPTION.Bounds = New System.Drawing.Rectangle(4, 0, -1, 16)
        cellCAPTION.CellSource.ColumnIndex = 0
        cellCAPTION.Name = "Caption"
        cellCAPTION.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        cellTEXTO1.AutoHeight = True
        cellTEXTO1.Bounds = New System.Drawing.Rectangle(4, 14, -1, 16)
        cellTEXTO1.CellSource.ColumnIndex = 1
        cellTEXTO1.Name = "Texto"
        cellTEXTO1.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        cellGOLOS.AutoHeight = False
        cellGOLOS.Bounds = New System.Drawing.Rectangle(174, 14, -1, 16)
        cellGOLOS.CellSource.ColumnIndex = 2
        cellGOLOS.Name = "Golos"
        cellGOLOS.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        rtemplLinha.CellTemplates.Add(cellCAPTION)
        rtemplLinha.CellTemplates.Add(cellTEXTO1)
        rtemplLinha.CellTemplates.Add(cellGOLOS)
        rtemplLinha.Height = 32
        rtemplLinha.Name = "Linha"
        Me.alsHist.Templates.Add(rtemplHeader)
        Me.alsHist.Templates.Add(rtemplEquipas)
        Me.alsHist.Templates.Add(rtemplLinha)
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
