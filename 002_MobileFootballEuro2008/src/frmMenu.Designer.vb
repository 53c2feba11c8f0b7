Partial Class frmMenu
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

    Friend WithEvents mnuMenu As System.Windows.Forms.MainMenu
    Friend WithEvents mnuBtn1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuBtn2 As System.Windows.Forms.MenuItem
    Friend WithEvents pnlTabs As System.Windows.Forms.Panel
    Friend WithEvents alsMenu As Resco.Controls.AdvancedList
    Friend WithEvents alsResm As Resco.Controls.AdvancedList
    Friend WithEvents alsNews As Resco.Controls.AdvancedList
    Friend WithEvents ilsBand As System.Windows.Forms.ImageList

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMenu))
        Dim rtemplEntrada As Resco.Controls.RowTemplate = New Resco.Controls.RowTemplate
        Dim cellENTRADA As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim rtemplTitulo As Resco.Controls.RowTemplate = New Resco.Controls.RowTemplate
        Dim cellTITULO As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim rtemplTexto As Resco.Controls.RowTemplate = New Resco.Controls.RowTemplate
        Dim cellTEXTO As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim rtemplJogo As Resco.Controls.RowTemplate = New Resco.Controls.RowTemplate
        Dim cellBANDEIRA1 As Resco.Controls.ImageCell = New Resco.Controls.ImageCell
        Dim cellEQUIPA1 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim cellRESULTADO As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim cellBANDEIRA2 As Resco.Controls.ImageCell = New Resco.Controls.ImageCell
        Dim cellEQUIPA2 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim cellLOCAL As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim rtemplNoticia As Resco.Controls.RowTemplate = New Resco.Controls.RowTemplate
        Dim cellNTITULO As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim cellNDATA As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim cellNRESUMO As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim rtemplNova As Resco.Controls.RowTemplate = New Resco.Controls.RowTemplate
        Dim cellNTITULO1 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim cellNDATA1 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim cellNRESUMO1 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Me.mnuMenu = New System.Windows.Forms.MainMenu
        Me.mnuBtn1 = New System.Windows.Forms.MenuItem
        Me.mnuBtn2 = New System.Windows.Forms.MenuItem
        Me.pnlTabs = New System.Windows.Forms.Panel
        Me.alsMenu = New Resco.Controls.AdvancedList
        Me.alsResm = New Resco.Controls.AdvancedList
        Me.alsNews = New Resco.Controls.AdvancedList
        Me.ilsBand = New System.Windows.Forms.ImageList
        '
        'ilsBand
        '
        For i As Integer = 0 To 21
            Me.ilsBand.Images.Add(CType(resources.GetObject("resource" & IIf(i = 0, "", i)), System.Drawing.Image))
        Next
        Me.ilsBand.ImageSize = New System.Drawing.Size(18, 12)
        '
        'mnuMenu
        '
        Me.mnuMenu.MenuItems.Add(Me.mnuBtn1)
        Me.mnuMenu.MenuItems.Add(Me.mnuBtn2)
        '
        'mnuBtn1
        '
        Me.mnuBtn1.Text = "Abrir"
        '
        'mnuBtn2
        '
        Me.mnuBtn2.Text = "Sair"
        '
        'pnlTabs
        '
        Me.pnlTabs.BackColor = System.Drawing.Color.Black
        Me.pnlTabs.Size = New System.Drawing.Size(195, 46)
        '
        'alsMenu
        '
        Me.alsMenu.BackColor = System.Drawing.Color.White
        Me.alsMenu.Border = False
        Me.alsMenu.GridColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer))
        cellENTRADA.AutoHeight = False
        cellENTRADA.Bounds = New System.Drawing.Rectangle(8, 1, -1, 20)
        cellENTRADA.CellSource.ColumnIndex = 0
        cellENTRADA.Name = "Entrada"
        cellENTRADA.TextFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        rtemplEntrada.CellTemplates.Add(cellENTRADA)
        rtemplEntrada.ForeColor = System.Drawing.Color.Black
        rtemplEntrada.Height = 22
        rtemplEntrada.Name = "Entrada"
        Me.alsMenu.Templates.Add(rtemplEntrada)
        '
        'alsResm
        '
        Me.alsResm.BackColor = System.Drawing.Color.White
        Me.alsResm.Border = False
        rtemplTitulo.BackColor = System.Drawing.Color.Gold
        cellTITULO.AutoHeight = False
        cellTITULO.Bounds = New System.Drawing.Rectangle(2, 1, -1, 16)
        cellTITULO.CellSource.ColumnIndex = 0
        cellTITULO.Name = "Titulo"
        cellTITULO.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        rtemplTitulo.CellTemplates.Add(cellTITULO)
        rtemplTitulo.Height = 18
        rtemplTitulo.Name = "Titulo"
        cellTEXTO.AutoHeight = True
        cellTEXTO.Bounds = New System.Drawing.Rectangle(2, 1, -1, -1)
        cellTEXTO.CellSource.ColumnIndex = 0
        cellTEXTO.Name = "Texto"
        cellTEXTO.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        rtemplTexto.CellTemplates.Add(cellTEXTO)
        rtemplTexto.Height = 30
        rtemplTexto.Name = "Texto"
        cellBANDEIRA1.AutoHeight = False
        cellBANDEIRA1.Bounds = New System.Drawing.Rectangle(2, 3, 18, 12)
        cellBANDEIRA1.CellSource.ColumnIndex = 4
        cellBANDEIRA1.ImageList = Me.ilsBand
        cellBANDEIRA1.Name = "Bandeira1"
        cellEQUIPA1.AutoHeight = False
        cellEQUIPA1.Bounds = New System.Drawing.Rectangle(22, 1, 76, 16)
        cellEQUIPA1.CellSource.ColumnIndex = 0
        cellEQUIPA1.Name = "Equipa1"
        cellEQUIPA1.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        cellRESULTADO.Alignment = Resco.Controls.Alignment.MiddleCenter
        cellRESULTADO.AutoHeight = False
        cellRESULTADO.Bounds = New System.Drawing.Rectangle(98, 1, 44, 16)
        cellRESULTADO.CellSource.ColumnIndex = 1
        cellRESULTADO.Name = "Resultado"
        cellRESULTADO.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        cellBANDEIRA2.AutoHeight = False
        cellBANDEIRA2.Bounds = New System.Drawing.Rectangle(142, 3, 18, 12)
        cellBANDEIRA2.CellSource.ColumnIndex = 5
        cellBANDEIRA2.ImageList = Me.ilsBand
        cellBANDEIRA2.Name = "Bandeira2"
        cellEQUIPA2.AutoHeight = False
        cellEQUIPA2.Bounds = New System.Drawing.Rectangle(162, 1, -1, 16)
        cellEQUIPA2.CellSource.ColumnIndex = 2
        cellEQUIPA2.Name = "Equipa2"
        cellEQUIPA2.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        cellLOCAL.AutoHeight = False
        cellLOCAL.Bounds = New System.Drawing.Rectangle(2, 18, -1, 14)
        cellLOCAL.CellSource.ColumnIndex = 3
        cellLOCAL.ForeColor = System.Drawing.Color.DimGray
        cellLOCAL.Name = "Local"
        cellLOCAL.TextFont = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        rtemplJogo.CellTemplates.Add(cellBANDEIRA1)
        rtemplJogo.CellTemplates.Add(cellEQUIPA1)
        rtemplJogo.CellTemplates.Add(cellRESULTADO)
        rtemplJogo.CellTemplates.Add(cellBANDEIRA2)
        rtemplJogo.CellTemplates.Add(cellEQUIPA2)
        rtemplJogo.CellTemplates.Add(cellLOCAL)
        rtemplJogo.Height = 34
        rtemplJogo.Name = "Jogo"
        Me.alsResm.Templates.Add(rtemplTitulo)
        Me.alsResm.Templates.Add(rtemplTexto)
        Me.alsResm.Templates.Add(rtemplJogo)
        '
        'alsNews
        '
        Me.alsNews.BackColor = System.Drawing.Color.White
        Me.alsNews.Border = False
        Me.alsNews.GridColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.alsNews.Visible = False
        cellNTITULO.AutoHeight = False
        cellNTITULO.Bounds = New System.Drawing.Rectangle(2, 1, -1, 16)
        cellNTITULO.CellSource.ColumnIndex = 0
        cellNTITULO.Name = "Titulo"
        cellNTITULO.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        cellNDATA.AutoHeight = False
        cellNDATA.Bounds = New System.Drawing.Rectangle(2, 16, -1, 13)
        cellNDATA.CellSource.ColumnIndex = 1
        cellNDATA.ForeColor = System.Drawing.Color.DimGray
        cellNDATA.Name = "Data"
        cellNDATA.TextFont = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        cellNRESUMO.AutoHeight = True
        cellNRESUMO.Bounds = New System.Drawing.Rectangle(2, 29, -1, 42)
        cellNRESUMO.CellSource.ColumnIndex = 2
        cellNRESUMO.Name = "Resumo"
        cellNRESUMO.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        rtemplNoticia.CellTemplates.Add(cellNTITULO)
        rtemplNoticia.CellTemplates.Add(cellNDATA)
        rtemplNoticia.CellTemplates.Add(cellNRESUMO)
        rtemplNoticia.ForeColor = System.Drawing.Color.Black
        rtemplNoticia.Height = 72
        rtemplNoticia.Name = "Noticia"
        cellNTITULO1.AutoHeight = False
        cellNTITULO1.Bounds = New System.Drawing.Rectangle(2, 1, -1, 16)
        cellNTITULO1.CellSource.ColumnIndex = 0
        cellNTITULO1.Name = "Titulo"
        cellNTITULO1.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        cellNDATA1.AutoHeight = False
        cellNDATA1.Bounds = New System.Drawing.Rectangle(2, 16, -1, 13)
        cellNDATA1.CellSource.ColumnIndex = 1
        cellNDATA1.ForeColor = System.Drawing.Color.DimGray
        cellNDATA1.Name = "Data"
        cellNDATA1.TextFont = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Bold)
        cellNRESUMO1.AutoHeight = True
        cellNRESUMO1.Bounds = New System.Drawing.Rectangle(2, 29, -1, 42)
        cellNRESUMO1.CellSource.ColumnIndex = 2
        cellNRESUMO1.Name = "Resumo"
        cellNRESUMO1.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        rtemplNova.CellTemplates.Add(cellNTITULO1)
        rtemplNova.CellTemplates.Add(cellNDATA1)
        rtemplNova.CellTemplates.Add(cellNRESUMO1)
        rtemplNova.ForeColor = System.Drawing.Color.Black
        rtemplNova.Height = 72
        rtemplNova.Name = "Nova"
        Me.alsNews.Templates.Add(rtemplNoticia)
        Me.alsNews.Templates.Add(rtemplNova)
        '
        'frmMenu
        '
        Me.ClientSize = New System.Drawing.Size(240, 294)
        Me.Controls.Add(Me.alsNews)
        Me.Controls.Add(Me.alsResm)
        Me.Controls.Add(Me.alsMenu)
        Me.Controls.Add(Me.pnlTabs)
        Me.Menu = Me.mnuMenu
        Me.Text = "Mobile Football"

    End Sub

End Class
