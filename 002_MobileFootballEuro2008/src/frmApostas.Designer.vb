Partial Class frmApostas
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents mnuApostas As System.Windows.Forms.MainMenu
    Friend WithEvents mnuBtn1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuBtn2 As System.Windows.Forms.MenuItem
    Friend WithEvents pnlTabs As System.Windows.Forms.Panel
    Friend WithEvents alsJogos As Resco.Controls.AdvancedList
    Friend WithEvents pnlKeyb As System.Windows.Forms.Panel
    Friend WithEvents pnlID As System.Windows.Forms.Panel
    Friend WithEvents xLabel12 As System.Windows.Forms.Label
    Friend WithEvents xLabel13 As System.Windows.Forms.Label
    Friend WithEvents txtNome As System.Windows.Forms.TextBox
    Friend WithEvents txtPass As System.Windows.Forms.TextBox
    Friend WithEvents xLabel14 As System.Windows.Forms.Label
    Friend WithEvents lblError As System.Windows.Forms.Label
    Friend WithEvents alsLista As Resco.Controls.AdvancedList
    Friend WithEvents pnlEquipa As System.Windows.Forms.Panel
    Friend WithEvents lblUSER As System.Windows.Forms.Label
    Friend WithEvents lblEquipa As System.Windows.Forms.Label
    Friend WithEvents alsHall As Resco.Controls.AdvancedList

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim rtemplIdle As Resco.Controls.RowTemplate = New Resco.Controls.RowTemplate()
        Dim cellFUNDO As Resco.Controls.Cell = New Resco.Controls.Cell()
        Dim cellEQUIPA1 As Resco.Controls.TextCell = New Resco.Controls.TextCell()
        Dim cellBANDEIRA1 As Resco.Controls.ImageCell = New Resco.Controls.ImageCell()
        Dim cellSeparador1 As Resco.Controls.SeparatorCell = New Resco.Controls.SeparatorCell()
        Dim cellBANDEIRA2 As Resco.Controls.ImageCell = New Resco.Controls.ImageCell()
        Dim cellEQUIPA2 As Resco.Controls.TextCell = New Resco.Controls.TextCell()
        Dim cellGOLOS1 As Resco.Controls.TextCell = New Resco.Controls.TextCell()
        Dim cellGOLOS2 As Resco.Controls.TextCell = New Resco.Controls.TextCell()
        Dim rtemplPrimeiraEq As Resco.Controls.RowTemplate = New Resco.Controls.RowTemplate()
        Dim cellFUNDO1 As Resco.Controls.Cell = New Resco.Controls.Cell()
        Dim cellEQUIPA11 As Resco.Controls.TextCell = New Resco.Controls.TextCell()
        Dim cellBANDEIRA11 As Resco.Controls.ImageCell = New Resco.Controls.ImageCell()
        Dim cellSeparador11 As Resco.Controls.SeparatorCell = New Resco.Controls.SeparatorCell()
        Dim cellBANDEIRA21 As Resco.Controls.ImageCell = New Resco.Controls.ImageCell()
        Dim cellEQUIPA21 As Resco.Controls.TextCell = New Resco.Controls.TextCell()
        Dim cellGOLOS11 As Resco.Controls.TextCell = New Resco.Controls.TextCell()
        Dim cellGOLOS21 As Resco.Controls.TextCell = New Resco.Controls.TextCell()
        Dim rtemplSegundaEq As Resco.Controls.RowTemplate = New Resco.Controls.RowTemplate()
        Dim cellFUNDO2 As Resco.Controls.Cell = New Resco.Controls.Cell()
        Dim cellEQUIPA12 As Resco.Controls.TextCell = New Resco.Controls.TextCell()
        Dim cellBANDEIRA12 As Resco.Controls.ImageCell = New Resco.Controls.ImageCell()
        Dim cellSeparador12 As Resco.Controls.SeparatorCell = New Resco.Controls.SeparatorCell()
        Dim cellBANDEIRA22 As Resco.Controls.ImageCell = New Resco.Controls.ImageCell()
        Dim cellEQUIPA22 As Resco.Controls.TextCell = New Resco.Controls.TextCell()
        Dim cellGOLOS12 As Resco.Controls.TextCell = New Resco.Controls.TextCell()
        Dim cellGOLOS22 As Resco.Controls.TextCell = New Resco.Controls.TextCell()
        Dim rtemplLista As Resco.Controls.RowTemplate = New Resco.Controls.RowTemplate()
        Dim cellJOGO As Resco.Controls.TextCell = New Resco.Controls.TextCell()
        Dim cellRESULTADO As Resco.Controls.TextCell = New Resco.Controls.TextCell()
        Dim cellPONTOS1 As Resco.Controls.TextCell = New Resco.Controls.TextCell()
        Dim cellNOMES As Resco.Controls.TextCell = New Resco.Controls.TextCell()
        Dim cellAPOSTAS As Resco.Controls.TextCell = New Resco.Controls.TextCell()
        Dim cellPONTOS2 As Resco.Controls.TextCell = New Resco.Controls.TextCell()
        Dim rtemplHall As Resco.Controls.RowTemplate = New Resco.Controls.RowTemplate()
        Dim cellScore_2 As Resco.Controls.TextCell = New Resco.Controls.TextCell()
        Dim cellPonto_2 As Resco.Controls.TextCell = New Resco.Controls.TextCell()
        Dim cellAposta_2 As Resco.Controls.TextCell = New Resco.Controls.TextCell()
        Dim rtemplEquipas As Resco.Controls.RowTemplate = New Resco.Controls.RowTemplate()
        Dim cellPOSICAO As Resco.Controls.TextCell = New Resco.Controls.TextCell()
        Dim cellEQUIPA As Resco.Controls.TextCell = New Resco.Controls.TextCell()
        Dim cellPONTOS As Resco.Controls.TextCell = New Resco.Controls.TextCell()
        Dim cellAPOSTAS1 As Resco.Controls.TextCell = New Resco.Controls.TextCell()
        Me.mnuApostas = New System.Windows.Forms.MainMenu()
        Me.mnuBtn1 = New System.Windows.Forms.MenuItem()
        Me.mnuBtn2 = New System.Windows.Forms.MenuItem()
        Me.pnlTabs = New System.Windows.Forms.Panel()
        Me.alsJogos = New Resco.Controls.AdvancedList()
        Me.pnlKeyb = New System.Windows.Forms.Panel()
        Me.pnlID = New System.Windows.Forms.Panel()
        Me.lblError = New System.Windows.Forms.Label()
        Me.txtPass = New System.Windows.Forms.TextBox()
        Me.xLabel14 = New System.Windows.Forms.Label()
        Me.txtNome = New System.Windows.Forms.TextBox()
        Me.xLabel13 = New System.Windows.Forms.Label()
        Me.xLabel12 = New System.Windows.Forms.Label()
        Me.alsLista = New Resco.Controls.AdvancedList()
        Me.pnlEquipa = New System.Windows.Forms.Panel()
        Me.lblEquipa = New System.Windows.Forms.Label()
        Me.lblUSER = New System.Windows.Forms.Label()
        Me.alsHall = New Resco.Controls.AdvancedList()
        Me.mnuApostas.MenuItems.Add(Me.mnuBtn1)
        Me.mnuApostas.MenuItems.Add(Me.mnuBtn2)
        Me.mnuBtn1.Text = "Enviar"
        Me.mnuBtn2.Text = "Voltar"
        Me.pnlTabs.BackColor = System.Drawing.Color.Black
        Me.pnlTabs.Size = New System.Drawing.Size(195, 46)
        Me.alsJogos.BackColor = System.Drawing.Color.White
        Me.alsJogos.Border = False
        Me.alsJogos.GridColor = System.Drawing.Color.FromArgb(CType(232, Byte), CType(232, Byte), CType(232, Byte))
        Me.alsJogos.Location = New System.Drawing.Point(62, 202)
        Me.alsJogos.Size = New System.Drawing.Size(66, 62)
        rtemplIdle.BackColor = System.Drawing.Color.Transparent
        cellFUNDO.AutoHeight = False
        cellFUNDO.Bounds = New System.Drawing.Rectangle(0, 0, 1, 1)
        cellFUNDO.Name = "Fundo"
        cellEQUIPA1.Alignment = Resco.Controls.Alignment.MiddleRight
        cellEQUIPA1.AutoHeight = True
        cellEQUIPA1.Bounds = New System.Drawing.Rectangle(1, 1, 93, 16)
        cellEQUIPA1.CellSource.ColumnIndex = 0
        cellEQUIPA1.Name = "Equipa1"
        cellEQUIPA1.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        cellBANDEIRA1.AutoHeight = False
        cellBANDEIRA1.Bounds = New System.Drawing.Rectangle(97, 3, 18, 12)
        cellBANDEIRA1.CellSource.ColumnIndex = 7
        cellBANDEIRA1.ImageList = Nothing
        cellBANDEIRA1.Name = "Bandeira1"
        cellSeparador1.AutoHeight = False
        cellSeparador1.Bounds = New System.Drawing.Rectangle(117, 0, 5, 40)
        cellSeparador1.ForeColor = System.Drawing.Color.FromArgb(CType(232, Byte), CType(232, Byte), CType(232, Byte))
        cellSeparador1.Name = "Separador1"
        cellBANDEIRA2.AutoHeight = False
        cellBANDEIRA2.Bounds = New System.Drawing.Rectangle(122, 3, 18, 12)
        cellBANDEIRA2.CellSource.ColumnIndex = 8
        cellBANDEIRA2.ImageList = Nothing
        cellBANDEIRA2.Name = "Bandeira2"
        cellEQUIPA2.AutoHeight = True
        cellEQUIPA2.Bounds = New System.Drawing.Rectangle(143, 1, -1, 16)
        cellEQUIPA2.CellSource.ColumnIndex = 3
        cellEQUIPA2.Name = "Equipa2"
        cellEQUIPA2.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        cellGOLOS1.Alignment = Resco.Controls.Alignment.MiddleRight
        cellGOLOS1.AutoHeight = False
        cellGOLOS1.Bounds = New System.Drawing.Rectangle(1, 18, 93, 16)
        cellGOLOS1.CellSource.ColumnIndex = 1
        cellGOLOS1.Name = "Golos1"
        cellGOLOS1.TextFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        cellGOLOS2.AutoHeight = False
        cellGOLOS2.Bounds = New System.Drawing.Rectangle(143, 18, -1, 16)
        cellGOLOS2.CellSource.ColumnIndex = 2
        cellGOLOS2.Name = "Golos2"
        cellGOLOS2.TextFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        rtemplIdle.CellTemplates.Add(cellFUNDO)
        rtemplIdle.CellTemplates.Add(cellEQUIPA1)
        rtemplIdle.CellTemplates.Add(cellBANDEIRA1)
        rtemplIdle.CellTemplates.Add(cellSeparador1)
        rtemplIdle.CellTemplates.Add(cellBANDEIRA2)
        rtemplIdle.CellTemplates.Add(cellEQUIPA2)
        rtemplIdle.CellTemplates.Add(cellGOLOS1)
        rtemplIdle.CellTemplates.Add(cellGOLOS2)
        rtemplIdle.ForeColor = System.Drawing.Color.Black
        rtemplIdle.Height = 40
        rtemplIdle.Name = "Desmarcado"
        rtemplPrimeiraEq.BackColor = System.Drawing.Color.Transparent
        cellFUNDO1.AutoHeight = False
        cellFUNDO1.BackColor = System.Drawing.Color.FromArgb(CType(237, Byte), CType(41, Byte), CType(57, Byte))
        cellFUNDO1.Bounds = New System.Drawing.Rectangle(0, 0, 119, 40)
        cellFUNDO1.Name = "Fundo"
        cellEQUIPA11.Alignment = Resco.Controls.Alignment.MiddleRight
        cellEQUIPA11.AutoHeight = True
        cellEQUIPA11.Bounds = New System.Drawing.Rectangle(1, 1, 93, 16)
        cellEQUIPA11.CellSource.ColumnIndex = 0
        cellEQUIPA11.ForeColor = System.Drawing.Color.White
        cellEQUIPA11.Name = "Equipa1"
        cellEQUIPA11.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        cellBANDEIRA11.AutoHeight = False
        cellBANDEIRA11.Bounds = New System.Drawing.Rectangle(97, 3, 18, 12)
        cellBANDEIRA11.CellSource.ColumnIndex = 7
        cellBANDEIRA11.ImageList = Nothing
        cellBANDEIRA11.Name = "Bandeira1"
        cellSeparador11.AutoHeight = False
        cellSeparador11.Bounds = New System.Drawing.Rectangle(117, 0, 5, 40)
        cellSeparador11.ForeColor = System.Drawing.Color.FromArgb(CType(232, Byte), CType(232, Byte), CType(232, Byte))
        cellSeparador11.Name = "Separador1"
        cellBANDEIRA21.AutoHeight = False
        cellBANDEIRA21.Bounds = New System.Drawing.Rectangle(122, 3, 18, 12)
        cellBANDEIRA21.CellSource.ColumnIndex = 8
        cellBANDEIRA21.ImageList = Nothing
        cellBANDEIRA21.Name = "Bandeira2"
        cellEQUIPA21.AutoHeight = True
        cellEQUIPA21.Bounds = New System.Drawing.Rectangle(143, 1, -1, 16)
        cellEQUIPA21.CellSource.ColumnIndex = 3
        cellEQUIPA21.Name = "Equipa2"
        cellEQUIPA21.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        cellGOLOS11.Alignment = Resco.Controls.Alignment.MiddleRight
        cellGOLOS11.AutoHeight = False
        cellGOLOS11.Bounds = New System.Drawing.Rectangle(1, 18, 93, 16)
        cellGOLOS11.CellSource.ColumnIndex = 1
        cellGOLOS11.ForeColor = System.Drawing.Color.White
        cellGOLOS11.Name = "Golos1"
        cellGOLOS11.TextFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        cellGOLOS21.AutoHeight = False
        cellGOLOS21.Bounds = New System.Drawing.Rectangle(143, 18, -1, 16)
        cellGOLOS21.CellSource.ColumnIndex = 2
        cellGOLOS21.Name = "Golos2"
        cellGOLOS21.TextFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        rtemplPrimeiraEq.CellTemplates.Add(cellFUNDO1)
        rtemplPrimeiraEq.CellTemplates.Add(cellEQUIPA11)
        rtemplPrimeiraEq.CellTemplates.Add(cellBANDEIRA11)
        rtemplPrimeiraEq.CellTemplates.Add(cellSeparador11)
        rtemplPrimeiraEq.CellTemplates.Add(cellBANDEIRA21)
        rtemplPrimeiraEq.CellTemplates.Add(cellEQUIPA21)
        rtemplPrimeiraEq.CellTemplates.Add(cellGOLOS11)
        rtemplPrimeiraEq.CellTemplates.Add(cellGOLOS21)
        rtemplPrimeiraEq.ForeColor = System.Drawing.Color.Black
        rtemplPrimeiraEq.Height = 40
        rtemplPrimeiraEq.Name = "PrimeiraEq"
        rtemplSegundaEq.BackColor = System.Drawing.Color.Transparent
        cellFUNDO2.AutoHeight = False
        cellFUNDO2.BackColor = System.Drawing.Color.FromArgb(CType(237, Byte), CType(41, Byte), CType(57, Byte))
        cellFUNDO2.Bounds = New System.Drawing.Rectangle(119, 0, -1, 40)
        cellFUNDO2.Name = "Fundo"
        cellEQUIPA12.Alignment = Resco.Controls.Alignment.MiddleRight
        cellEQUIPA12.AutoHeight = True
        cellEQUIPA12.Bounds = New System.Drawing.Rectangle(1, 1, 93, 16)
        cellEQUIPA12.CellSource.ColumnIndex = 0
        cellEQUIPA12.Name = "Equipa1"
        cellEQUIPA12.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        cellBANDEIRA12.AutoHeight = False
        cellBANDEIRA12.Bounds = New System.Drawing.Rectangle(97, 3, 18, 12)
        cellBANDEIRA12.CellSource.ColumnIndex = 7
        cellBANDEIRA12.ImageList = Nothing
        cellBANDEIRA12.Name = "Bandeira1"
        cellSeparador12.AutoHeight = False
        cellSeparador12.Bounds = New System.Drawing.Rectangle(117, 0, 5, 40)
        cellSeparador12.ForeColor = System.Drawing.Color.FromArgb(CType(232, Byte), CType(232, Byte), CType(232, Byte))
        cellSeparador12.Name = "Separador1"
        cellBANDEIRA22.AutoHeight = False
        cellBANDEIRA22.Bounds = New System.Drawing.Rectangle(122, 3, 18, 12)
        cellBANDEIRA22.CellSource.ColumnIndex = 8
        cellBANDEIRA22.ImageList = Nothing
        cellBANDEIRA22.Name = "Bandeira2"
        cellEQUIPA22.AutoHeight = True
        cellEQUIPA22.Bounds = New System.Drawing.Rectangle(143, 1, -1, 16)
        cellEQUIPA22.CellSource.ColumnIndex = 3
        cellEQUIPA22.ForeColor = System.Drawing.Color.White
        cellEQUIPA22.Name = "Equipa2"
        cellEQUIPA22.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        cellGOLOS12.Alignment = Resco.Controls.Alignment.MiddleRight
        cellGOLOS12.AutoHeight = False
        cellGOLOS12.Bounds = New System.Drawing.Rectangle(1, 18, 93, 16)
        cellGOLOS12.CellSource.ColumnIndex = 1
        cellGOLOS12.Name = "Golos1"
        cellGOLOS12.TextFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        cellGOLOS22.AutoHeight = False
        cellGOLOS22.Bounds = New System.Drawing.Rectangle(143, 18, -1, 16)
        cellGOLOS22.CellSource.ColumnIndex = 2
        cellGOLOS22.ForeColor = System.Drawing.Color.White
        cellGOLOS22.Name = "Golos2"
        cellGOLOS22.TextFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        rtemplSegundaEq.CellTemplates.Add(cellFUNDO2)
        rtemplSegundaEq.CellTemplates.Add(cellEQUIPA12)
        rtemplSegundaEq.CellTemplates.Add(cellBANDEIRA12)
        rtemplSegundaEq.CellTemplates.Add(cellSeparador12)
        rtemplSegundaEq.CellTemplates.Add(cellBANDEIRA22)
        rtemplSegundaEq.CellTemplates.Add(cellEQUIPA22)
        rtemplSegundaEq.CellTemplates.Add(cellGOLOS12)
        rtemplSegundaEq.CellTemplates.Add(cellGOLOS22)
        rtemplSegundaEq.ForeColor = System.Drawing.Color.Black
        rtemplSegundaEq.Height = 40
        rtemplSegundaEq.Name = "SegundaEq"
        Me.alsJogos.Templates.Add(rtemplIdle)
        Me.alsJogos.Templates.Add(rtemplPrimeiraEq)
        Me.alsJogos.Templates.Add(rtemplSegundaEq)
        Me.alsJogos.Visible = False
        Me.pnlKeyb.BackColor = System.Drawing.Color.FromArgb(CType(49, Byte), CType(49, Byte), CType(49, Byte))
        Me.pnlKeyb.Location = New System.Drawing.Point(3, 232)
        Me.pnlKeyb.Size = New System.Drawing.Size(40, 34)
        Me.pnlID.Controls.Add(Me.lblError)
        Me.pnlID.Controls.Add(Me.txtPass)
        Me.pnlID.Controls.Add(Me.xLabel14)
        Me.pnlID.Controls.Add(Me.txtNome)
        Me.pnlID.Controls.Add(Me.xLabel13)
        Me.pnlID.Controls.Add(Me.xLabel12)
        Me.pnlID.Location = New System.Drawing.Point(0, 46)
        Me.pnlID.Size = New System.Drawing.Size(236, 197)
        Me.lblError.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblError.ForeColor = System.Drawing.Color.IndianRed
        Me.lblError.Location = New System.Drawing.Point(22, 142)
        Me.lblError.Size = New System.Drawing.Size(170, 34)
        Me.lblError.Text = "O Nome ou a password são inválidos"
        Me.lblError.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblError.Visible = False
        Me.txtPass.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.txtPass.Location = New System.Drawing.Point(12, 112)
        Me.txtPass.PasswordChar = "*"c
        Me.txtPass.Size = New System.Drawing.Size(196, 21)
        Me.txtPass.Text = ""
        Me.xLabel14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.xLabel14.Location = New System.Drawing.Point(12, 96)
        Me.xLabel14.Size = New System.Drawing.Size(89, 16)
        Me.xLabel14.Text = "Palavra-chave"
        Me.txtNome.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.txtNome.Location = New System.Drawing.Point(12, 64)
        Me.txtNome.Size = New System.Drawing.Size(196, 21)
        Me.txtNome.Text = ""
        Me.xLabel13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.xLabel13.Location = New System.Drawing.Point(12, 48)
        Me.xLabel13.Size = New System.Drawing.Size(47, 15)
        Me.xLabel13.Text = "Nome"
        Me.xLabel12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.xLabel12.Location = New System.Drawing.Point(12, 10)
        Me.xLabel12.Size = New System.Drawing.Size(208, 29)
        Me.xLabel12.Text = "Para participar tem que estar registado como jogador de uma equipa."
        Me.alsLista.BackColor = System.Drawing.SystemColors.Window
        Me.alsLista.Border = False
        Me.alsLista.GridColor = System.Drawing.Color.Gainsboro
        Me.alsLista.Location = New System.Drawing.Point(143, 216)
        Me.alsLista.Size = New System.Drawing.Size(49, 41)
        rtemplLista.BackColor = System.Drawing.SystemColors.Window
        cellJOGO.Alignment = Resco.Controls.Alignment.TopCenter
        cellJOGO.AutoHeight = False
        cellJOGO.BackColor = System.Drawing.Color.FromArgb(CType(102, Byte), CType(102, Byte), CType(102, Byte))
        cellJOGO.Bounds = New System.Drawing.Rectangle(0, 0, -1, 16)
        cellJOGO.CellSource.ColumnIndex = 0
        cellJOGO.ForeColor = System.Drawing.Color.White
        cellJOGO.Name = "Jogo"
        cellJOGO.TextFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        cellRESULTADO.AutoHeight = False
        cellRESULTADO.Bounds = New System.Drawing.Rectangle(150, 0, -1, 16)
        cellRESULTADO.CellSource.ColumnIndex = 1
        cellRESULTADO.Name = "Resultado"
        cellRESULTADO.TextFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        cellPONTOS1.Alignment = Resco.Controls.Alignment.TopRight
        cellPONTOS1.AutoHeight = False
        cellPONTOS1.Bounds = New System.Drawing.Rectangle(197, 0, -1, 16)
        cellPONTOS1.CellSource.ColumnIndex = 2
        cellPONTOS1.Name = "Pontos"
        cellPONTOS1.TextFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        cellNOMES.AutoHeight = True
        cellNOMES.Bounds = New System.Drawing.Rectangle(4, 16, -1, 16)
        cellNOMES.CellSource.ColumnIndex = 3
        cellNOMES.Name = "Nomes"
        cellNOMES.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        cellAPOSTAS.AutoHeight = True
        cellAPOSTAS.Bounds = New System.Drawing.Rectangle(150, 16, 50, 16)
        cellAPOSTAS.CellSource.ColumnIndex = 4
        cellAPOSTAS.Name = "Apostas"
        cellAPOSTAS.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        cellPONTOS2.Alignment = Resco.Controls.Alignment.MiddleRight
        cellPONTOS2.AutoHeight = True
        cellPONTOS2.Bounds = New System.Drawing.Rectangle(200, 16, -1, 16)
        cellPONTOS2.CellSource.ColumnIndex = 5
        cellPONTOS2.Name = "Pontos2"
        cellPONTOS2.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        rtemplLista.CellTemplates.Add(cellJOGO)
        rtemplLista.CellTemplates.Add(cellRESULTADO)
        rtemplLista.CellTemplates.Add(cellPONTOS1)
        rtemplLista.CellTemplates.Add(cellNOMES)
        rtemplLista.CellTemplates.Add(cellAPOSTAS)
        rtemplLista.CellTemplates.Add(cellPONTOS2)
        rtemplLista.ForeColor = System.Drawing.SystemColors.WindowText
        rtemplLista.Height = 48
        rtemplLista.Name = "Apostas"
        Me.alsLista.Templates.Add(rtemplLista)
        Me.alsLista.Visible = False
        Me.pnlEquipa.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlEquipa.Controls.Add(Me.lblEquipa)
        Me.pnlEquipa.Controls.Add(Me.lblUSER)
        Me.pnlEquipa.Location = New System.Drawing.Point(10, 23)
        Me.pnlEquipa.Size = New System.Drawing.Size(219, 40)
        Me.pnlEquipa.Visible = False
        Me.lblEquipa.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.lblEquipa.Location = New System.Drawing.Point(8, 21)
        Me.lblEquipa.Size = New System.Drawing.Size(194, 16)
        Me.lblEquipa.Text = "Nome"
        Me.lblUSER.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblUSER.Location = New System.Drawing.Point(8, 4)
        Me.lblUSER.Size = New System.Drawing.Size(194, 16)
        Me.lblUSER.Text = "Nome"
        Me.alsHall.BackColor = System.Drawing.Color.White
        Me.alsHall.Border = False
        Me.alsHall.GridColor = System.Drawing.Color.FromArgb(CType(232, Byte), CType(232, Byte), CType(232, Byte))
        Me.alsHall.Location = New System.Drawing.Point(205, 208)
        Me.alsHall.Size = New System.Drawing.Size(66, 48)
        rtemplHall.BackColor = System.Drawing.Color.FromArgb(CType(102, Byte), CType(102, Byte), CType(102, Byte))
        cellScore_2.AutoHeight = False
        cellScore_2.Bounds = New System.Drawing.Rectangle(2, 1, -1, 20)
        cellScore_2.CellSource.ColumnIndex = 0
        cellScore_2.Name = "Texto"
        cellScore_2.TextFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        cellPonto_2.Alignment = Resco.Controls.Alignment.MiddleRight
        cellPonto_2.AutoHeight = False
        cellPonto_2.Bounds = New System.Drawing.Rectangle(160, 1, 34, 16)
        cellPonto_2.CellSource.ColumnIndex = 1
        cellPonto_2.Name = "Pontos"
        cellPonto_2.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        cellAposta_2.Alignment = Resco.Controls.Alignment.MiddleRight
        cellAposta_2.AutoHeight = False
        cellAposta_2.Bounds = New System.Drawing.Rectangle(204, 1, -1, 16)
        cellAposta_2.CellSource.ColumnIndex = 2
        cellAposta_2.Name = "Apostas"
        cellAposta_2.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        rtemplHall.CellTemplates.Add(cellScore_2)
        rtemplHall.CellTemplates.Add(cellPonto_2)
        rtemplHall.CellTemplates.Add(cellAposta_2)
        rtemplHall.ForeColor = System.Drawing.Color.White
        rtemplHall.Height = 21
        rtemplHall.Name = "Header"
        rtemplEquipas.BackColor = System.Drawing.Color.White
        cellPOSICAO.Alignment = Resco.Controls.Alignment.MiddleRight
        cellPOSICAO.AutoHeight = False
        cellPOSICAO.Bounds = New System.Drawing.Rectangle(0, 1, 24, 16)
        cellPOSICAO.CellSource.ColumnIndex = 1
        cellPOSICAO.Name = "Posc"
        cellPOSICAO.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        cellEQUIPA.AutoHeight = True
        cellEQUIPA.Bounds = New System.Drawing.Rectangle(26, 1, -1, 16)
        cellEQUIPA.CellSource.ColumnIndex = 2
        cellEQUIPA.Name = "Nome"
        cellEQUIPA.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        cellPONTOS.Alignment = Resco.Controls.Alignment.MiddleRight
        cellPONTOS.AutoHeight = False
        cellPONTOS.Bounds = New System.Drawing.Rectangle(160, 1, 34, 16)
        cellPONTOS.CellSource.ColumnIndex = 3
        cellPONTOS.Name = "Pontos"
        cellPONTOS.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        cellAPOSTAS1.Alignment = Resco.Controls.Alignment.MiddleRight
        cellAPOSTAS1.AutoHeight = False
        cellAPOSTAS1.Bounds = New System.Drawing.Rectangle(204, 1, -1, 16)
        cellAPOSTAS1.CellSource.ColumnIndex = 4
        cellAPOSTAS1.Name = "Apostas"
        cellAPOSTAS1.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        rtemplEquipas.CellTemplates.Add(cellPOSICAO)
        rtemplEquipas.CellTemplates.Add(cellEQUIPA)
        rtemplEquipas.CellTemplates.Add(cellPONTOS)
        rtemplEquipas.CellTemplates.Add(cellAPOSTAS1)
        rtemplEquipas.ForeColor = System.Drawing.Color.Black
        rtemplEquipas.Height = 18
        rtemplEquipas.Name = "Equipas"
        Me.alsHall.Templates.Add(rtemplHall)
        Me.alsHall.Templates.Add(rtemplEquipas)
        Me.Controls.Add(Me.alsHall)
        Me.Controls.Add(Me.pnlEquipa)
        Me.Controls.Add(Me.alsLista)
        Me.Controls.Add(Me.alsJogos)
        Me.Controls.Add(Me.pnlID)
        Me.Controls.Add(Me.pnlKeyb)
        Me.Controls.Add(Me.pnlTabs)
        Me.ClientSize = New System.Drawing.Size(240, 294)
        Me.Menu = Me.mnuApostas
        Me.Text = "ObriVel Mobile Football"
    End Sub

End Class
