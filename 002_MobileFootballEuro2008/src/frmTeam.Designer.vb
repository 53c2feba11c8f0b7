Partial Class frmTeam
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)

        MyBase.Dispose(disposing)

    End Sub

    Friend WithEvents alsJogos As Resco.Controls.AdvancedList
    Friend WithEvents alsStats As Resco.Controls.AdvancedList
    Friend WithEvents pnlTabs As System.Windows.Forms.Panel
    Friend WithEvents alsTeams As Resco.Controls.AdvancedList
    Friend WithEvents mnuTeams As System.Windows.Forms.MainMenu
    Friend WithEvents mnuBtn1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuBtn2 As System.Windows.Forms.MenuItem
    Friend WithEvents ilsFotos As System.Windows.Forms.ImageList

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmTeam))
        Dim RowTemplate13 As Resco.Controls.RowTemplate = New Resco.Controls.RowTemplate
        Dim SeparatorCell9 As Resco.Controls.SeparatorCell = New Resco.Controls.SeparatorCell
        Dim TextCell31 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim RowTemplate14 As Resco.Controls.RowTemplate = New Resco.Controls.RowTemplate
        Dim TextCell32 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim ImageCell9 As Resco.Controls.ImageCell = New Resco.Controls.ImageCell
        Dim ImageCell10 As Resco.Controls.ImageCell = New Resco.Controls.ImageCell
        Dim TextCell33 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim TextCell34 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim TextCell35 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim TextCell36 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim RowTemplate15 As Resco.Controls.RowTemplate = New Resco.Controls.RowTemplate
        Dim TextCell37 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim TextCell38 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim SeparatorCell10 As Resco.Controls.SeparatorCell = New Resco.Controls.SeparatorCell
        Dim TextCell39 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim TextCell40 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim ImageCell11 As Resco.Controls.ImageCell = New Resco.Controls.ImageCell
        Dim ImageCell12 As Resco.Controls.ImageCell = New Resco.Controls.ImageCell
        Dim TextCell41 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim TextCell42 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim RowTemplate16 As Resco.Controls.RowTemplate = New Resco.Controls.RowTemplate
        Dim ImageCell13 As Resco.Controls.ImageCell = New Resco.Controls.ImageCell
        Dim RowTemplate17 As Resco.Controls.RowTemplate = New Resco.Controls.RowTemplate
        Dim SeparatorCell11 As Resco.Controls.SeparatorCell = New Resco.Controls.SeparatorCell
        Dim TextCell43 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim RowTemplate18 As Resco.Controls.RowTemplate = New Resco.Controls.RowTemplate
        Dim TextCell44 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim TextCell45 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim TextCell46 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim TextCell47 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim TextCell48 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim TextCell49 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim RowTemplate19 As Resco.Controls.RowTemplate = New Resco.Controls.RowTemplate
        Dim TextCell50 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim TextCell51 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim TextCell52 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim TextCell53 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim TextCell54 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim TextCell55 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim RowTemplate20 As Resco.Controls.RowTemplate = New Resco.Controls.RowTemplate
        Dim TextCell56 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim TextCell57 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim TextCell58 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim TextCell59 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim TextCell60 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim TextCell61 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim TextCell62 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim RowTemplate21 As Resco.Controls.RowTemplate = New Resco.Controls.RowTemplate
        Dim TextCell63 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim TextCell64 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim TextCell65 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim TextCell66 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim TextCell67 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim SeparatorCell12 As Resco.Controls.SeparatorCell = New Resco.Controls.SeparatorCell
        Dim RowTemplate22 As Resco.Controls.RowTemplate = New Resco.Controls.RowTemplate
        Dim TextCell68 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim TextCell69 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim SeparatorCell13 As Resco.Controls.SeparatorCell = New Resco.Controls.SeparatorCell
        Dim TextCell70 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim TextCell71 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim RowTemplate23 As Resco.Controls.RowTemplate = New Resco.Controls.RowTemplate
        Dim TextCell72 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim TextCell73 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim RowTemplate24 As Resco.Controls.RowTemplate = New Resco.Controls.RowTemplate
        Dim TextCell74 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim TextCell75 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim RowTemplate25 As Resco.Controls.RowTemplate = New Resco.Controls.RowTemplate
        Dim TextCell76 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim TextCell77 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim RowTemplate26 As Resco.Controls.RowTemplate = New Resco.Controls.RowTemplate
        Dim ImageCell14 As Resco.Controls.ImageCell = New Resco.Controls.ImageCell
        Dim TextCell78 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim TextCell79 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim TextCell80 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Me.ilsFotos = New System.Windows.Forms.ImageList
        Me.alsJogos = New Resco.Controls.AdvancedList
        Me.alsStats = New Resco.Controls.AdvancedList
        Me.pnlTabs = New System.Windows.Forms.Panel
        Me.alsTeams = New Resco.Controls.AdvancedList
        Me.mnuTeams = New System.Windows.Forms.MainMenu
        Me.mnuBtn1 = New System.Windows.Forms.MenuItem
        Me.mnuBtn2 = New System.Windows.Forms.MenuItem
        '
        'ilsFotos
        '
        Me.ilsFotos.Images.Add(CType(resources.GetObject("resource"), System.Drawing.Image))
        Me.ilsFotos.Images.Add(CType(resources.GetObject("resource1"), System.Drawing.Image))
        Me.ilsFotos.Images.Add(CType(resources.GetObject("resource2"), System.Drawing.Image))
        Me.ilsFotos.Images.Add(CType(resources.GetObject("resource3"), System.Drawing.Image))
        Me.ilsFotos.Images.Add(CType(resources.GetObject("resource4"), System.Drawing.Image))
        Me.ilsFotos.Images.Add(CType(resources.GetObject("resource5"), System.Drawing.Image))
        Me.ilsFotos.Images.Add(CType(resources.GetObject("resource6"), System.Drawing.Image))
        Me.ilsFotos.Images.Add(CType(resources.GetObject("resource7"), System.Drawing.Image))
        Me.ilsFotos.Images.Add(CType(resources.GetObject("resource8"), System.Drawing.Image))
        Me.ilsFotos.Images.Add(CType(resources.GetObject("resource9"), System.Drawing.Image))
        Me.ilsFotos.Images.Add(CType(resources.GetObject("resource10"), System.Drawing.Image))
        Me.ilsFotos.Images.Add(CType(resources.GetObject("resource11"), System.Drawing.Image))
        Me.ilsFotos.Images.Add(CType(resources.GetObject("resource12"), System.Drawing.Image))
        Me.ilsFotos.Images.Add(CType(resources.GetObject("resource13"), System.Drawing.Image))
        Me.ilsFotos.Images.Add(CType(resources.GetObject("resource14"), System.Drawing.Image))
        Me.ilsFotos.Images.Add(CType(resources.GetObject("resource15"), System.Drawing.Image))
        Me.ilsFotos.Images.Add(CType(resources.GetObject("resource16"), System.Drawing.Image))
        Me.ilsFotos.ImageSize = New System.Drawing.Size(200, 100)
        '
        'alsJogos
        '
        Me.alsJogos.BackColor = System.Drawing.Color.White
        Me.alsJogos.Border = False
        Me.alsJogos.GridColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.alsJogos.Location = New System.Drawing.Point(95, 77)
        Me.alsJogos.Size = New System.Drawing.Size(66, 62)
        RowTemplate13.BackColor = System.Drawing.Color.Gold
        SeparatorCell9.AutoHeight = False
        SeparatorCell9.BackColor = System.Drawing.Color.Gold
        SeparatorCell9.Bounds = New System.Drawing.Rectangle(0, 0, -1, 5)
        SeparatorCell9.ForeColor = System.Drawing.Color.Gold
        SeparatorCell9.Name = "Separador"
        TextCell31.AutoHeight = True
        TextCell31.Bounds = New System.Drawing.Rectangle(5, 2, -1, 3)
        TextCell31.CellSource.ColumnIndex = 0
        TextCell31.Name = "Titulo"
        TextCell31.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        RowTemplate13.CellTemplates.Add(SeparatorCell9)
        RowTemplate13.CellTemplates.Add(TextCell31)
        RowTemplate13.Height = 5
        RowTemplate13.Name = "Header"
        RowTemplate14.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(241, Byte), Integer))
        TextCell32.Alignment = Resco.Controls.Alignment.MiddleRight
        TextCell32.AutoHeight = True
        TextCell32.Bounds = New System.Drawing.Rectangle(1, 1, 76, 16)
        TextCell32.CellSource.ColumnIndex = 0
        TextCell32.Name = "Equipa1"
        TextCell32.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        ImageCell9.AutoHeight = False
        ImageCell9.Bounds = New System.Drawing.Rectangle(79, 3, 18, 12)
        ImageCell9.CellSource.ColumnIndex = 7
        ImageCell9.ImageList = Nothing
        ImageCell9.Name = "Bandeira1"
        ImageCell10.AutoHeight = False
        ImageCell10.Bounds = New System.Drawing.Rectangle(142, 3, 18, 12)
        ImageCell10.CellSource.ColumnIndex = 8
        ImageCell10.ImageList = Nothing
        ImageCell10.Name = "Bandeira2"
        TextCell33.AutoHeight = True
        TextCell33.Bounds = New System.Drawing.Rectangle(163, 1, -1, 16)
        TextCell33.CellSource.ColumnIndex = 3
        TextCell33.Name = "Equipa2"
        TextCell33.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        TextCell34.Alignment = Resco.Controls.Alignment.MiddleCenter
        TextCell34.AutoHeight = False
        TextCell34.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer))
        TextCell34.Bounds = New System.Drawing.Rectangle(102, 0, 35, 28)
        TextCell34.CellSource.ColumnIndex = 4
        TextCell34.Name = "Data"
        TextCell34.TextFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        TextCell35.Alignment = Resco.Controls.Alignment.MiddleCenter
        TextCell35.AutoHeight = False
        TextCell35.Bounds = New System.Drawing.Rectangle(102, 13, 35, 13)
        TextCell35.CellSource.ColumnIndex = 5
        TextCell35.Name = "Hora"
        TextCell35.TextFont = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        TextCell36.Alignment = Resco.Controls.Alignment.MiddleCenter
        TextCell36.AutoHeight = False
        TextCell36.Bounds = New System.Drawing.Rectangle(30, 27, -1, 12)
        TextCell36.CellSource.ColumnIndex = 6
        TextCell36.ForeColor = System.Drawing.Color.Gray
        TextCell36.Name = "Local"
        TextCell36.TextFont = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        RowTemplate14.CellTemplates.Add(TextCell32)
        RowTemplate14.CellTemplates.Add(ImageCell9)
        RowTemplate14.CellTemplates.Add(ImageCell10)
        RowTemplate14.CellTemplates.Add(TextCell33)
        RowTemplate14.CellTemplates.Add(TextCell34)
        RowTemplate14.CellTemplates.Add(TextCell35)
        RowTemplate14.CellTemplates.Add(TextCell36)
        RowTemplate14.ForeColor = System.Drawing.Color.Black
        RowTemplate14.Height = 40
        RowTemplate14.Name = "Futuro"
        RowTemplate15.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(241, Byte), Integer))
        TextCell37.Alignment = Resco.Controls.Alignment.MiddleRight
        TextCell37.AutoHeight = True
        TextCell37.Bounds = New System.Drawing.Rectangle(1, 1, 76, 16)
        TextCell37.CellSource.ColumnIndex = 0
        TextCell37.Name = "Equipa1"
        TextCell37.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        TextCell38.Alignment = Resco.Controls.Alignment.MiddleCenter
        TextCell38.AutoHeight = False
        TextCell38.Bounds = New System.Drawing.Rectangle(97, 1, 20, 16)
        TextCell38.CellSource.ColumnIndex = 1
        TextCell38.Name = "Golos1"
        TextCell38.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        SeparatorCell10.AutoHeight = False
        SeparatorCell10.Bounds = New System.Drawing.Rectangle(117, 0, 5, 40)
        SeparatorCell10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer))
        SeparatorCell10.Name = "Separador1"
        TextCell39.Alignment = Resco.Controls.Alignment.MiddleCenter
        TextCell39.AutoHeight = False
        TextCell39.Bounds = New System.Drawing.Rectangle(122, 1, 20, 16)
        TextCell39.CellSource.ColumnIndex = 2
        TextCell39.Name = "Golos2"
        TextCell39.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        TextCell40.AutoHeight = True
        TextCell40.Bounds = New System.Drawing.Rectangle(163, 1, -1, 16)
        TextCell40.CellSource.ColumnIndex = 3
        TextCell40.Name = "Equipa2"
        TextCell40.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        ImageCell11.AutoHeight = False
        ImageCell11.Bounds = New System.Drawing.Rectangle(79, 3, 18, 12)
        ImageCell11.CellSource.ColumnIndex = 7
        ImageCell11.ImageList = Nothing
        ImageCell11.Name = "Bandeira1"
        ImageCell12.AutoHeight = False
        ImageCell12.Bounds = New System.Drawing.Rectangle(142, 3, 18, 12)
        ImageCell12.CellSource.ColumnIndex = 8
        ImageCell12.ImageList = Nothing
        ImageCell12.Name = "Bandeira2"
        TextCell41.Alignment = Resco.Controls.Alignment.MiddleRight
        TextCell41.AutoHeight = True
        TextCell41.Bounds = New System.Drawing.Rectangle(1, 3, 76, 16)
        TextCell41.CellSource.ColumnIndex = 9
        TextCell41.ForeColor = System.Drawing.Color.Gray
        TextCell41.Name = "Marcadores1"
        TextCell41.TextFont = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        TextCell42.AutoHeight = True
        TextCell42.Bounds = New System.Drawing.Rectangle(165, 3, -1, 16)
        TextCell42.CellSource.ColumnIndex = 10
        TextCell42.ForeColor = System.Drawing.Color.Gray
        TextCell42.Name = "Marcadores2"
        TextCell42.TextFont = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        RowTemplate15.CellTemplates.Add(TextCell37)
        RowTemplate15.CellTemplates.Add(TextCell38)
        RowTemplate15.CellTemplates.Add(SeparatorCell10)
        RowTemplate15.CellTemplates.Add(TextCell39)
        RowTemplate15.CellTemplates.Add(TextCell40)
        RowTemplate15.CellTemplates.Add(ImageCell11)
        RowTemplate15.CellTemplates.Add(ImageCell12)
        RowTemplate15.CellTemplates.Add(TextCell41)
        RowTemplate15.CellTemplates.Add(TextCell42)
        RowTemplate15.ForeColor = System.Drawing.Color.Black
        RowTemplate15.Height = 18
        RowTemplate15.Name = "Passado"
        Me.alsJogos.Templates.Add(RowTemplate13)
        Me.alsJogos.Templates.Add(RowTemplate14)
        Me.alsJogos.Templates.Add(RowTemplate15)
        '
        'alsStats
        '
        Me.alsStats.BackColor = System.Drawing.Color.White
        Me.alsStats.Border = False
        Me.alsStats.GridColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.alsStats.Location = New System.Drawing.Point(15, 77)
        Me.alsStats.Size = New System.Drawing.Size(66, 62)
        ImageCell13.AutoHeight = False
        ImageCell13.Bounds = New System.Drawing.Rectangle(2, 2, -1, 100)
        ImageCell13.CellSource.ColumnIndex = 0
        ImageCell13.ImageList = Me.ilsFotos
        ImageCell13.Name = "Foto"
        RowTemplate16.CellTemplates.Add(ImageCell13)
        RowTemplate16.Height = 104
        RowTemplate16.Name = "Foto"
        RowTemplate17.BackColor = System.Drawing.Color.Gold
        SeparatorCell11.AutoHeight = False
        SeparatorCell11.BackColor = System.Drawing.Color.Gold
        SeparatorCell11.Bounds = New System.Drawing.Rectangle(0, 0, -1, 5)
        SeparatorCell11.ForeColor = System.Drawing.Color.Gold
        SeparatorCell11.Name = "Separador"
        TextCell43.AutoHeight = True
        TextCell43.Bounds = New System.Drawing.Rectangle(5, 2, -1, 3)
        TextCell43.CellSource.ColumnIndex = 0
        TextCell43.Name = "Titulo"
        TextCell43.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        RowTemplate17.CellTemplates.Add(SeparatorCell11)
        RowTemplate17.CellTemplates.Add(TextCell43)
        RowTemplate17.Height = 5
        RowTemplate17.Name = "Header"
        TextCell44.AutoHeight = True
        TextCell44.Bounds = New System.Drawing.Rectangle(4, 0, -1, 16)
        TextCell44.CellSource.ColumnIndex = 1
        TextCell44.Name = "Nome"
        TextCell44.TextFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        TextCell45.Alignment = Resco.Controls.Alignment.MiddleRight
        TextCell45.AutoHeight = True
        TextCell45.Bounds = New System.Drawing.Rectangle(160, 0, 30, 16)
        TextCell45.CellSource.ColumnIndex = 2
        TextCell45.Name = "Jogos"
        TextCell45.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        TextCell46.Alignment = Resco.Controls.Alignment.MiddleRight
        TextCell46.AutoHeight = False
        TextCell46.Bounds = New System.Drawing.Rectangle(190, 0, -1, 16)
        TextCell46.CellSource.ColumnIndex = 3
        TextCell46.Name = "Golos"
        TextCell46.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        TextCell47.AutoHeight = False
        TextCell47.Bounds = New System.Drawing.Rectangle(4, 14, -1, 12)
        TextCell47.CellSource.ColumnIndex = 4
        TextCell47.Name = "Equipa"
        TextCell47.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        TextCell48.AutoHeight = False
        TextCell48.Bounds = New System.Drawing.Rectangle(140, 14, -1, 12)
        TextCell48.CellSource.ColumnIndex = 5
        TextCell48.ForeColor = System.Drawing.Color.Gold
        TextCell48.Name = "CAmarelos"
        TextCell48.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        TextCell49.AutoHeight = False
        TextCell49.Bounds = New System.Drawing.Rectangle(160, 14, -1, 12)
        TextCell49.CellSource.ColumnIndex = 6
        TextCell49.ForeColor = System.Drawing.Color.Red
        TextCell49.Name = "CVermelhos"
        TextCell49.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        RowTemplate18.CellTemplates.Add(TextCell44)
        RowTemplate18.CellTemplates.Add(TextCell45)
        RowTemplate18.CellTemplates.Add(TextCell46)
        RowTemplate18.CellTemplates.Add(TextCell47)
        RowTemplate18.CellTemplates.Add(TextCell48)
        RowTemplate18.CellTemplates.Add(TextCell49)
        RowTemplate18.Height = 29
        RowTemplate18.Name = "Jogadores"
        TextCell50.AutoHeight = False
        TextCell50.Bounds = New System.Drawing.Rectangle(3, 0, 55, 16)
        TextCell50.CellSource.ColumnIndex = 1
        TextCell50.Name = "Pos"
        TextCell50.TextFont = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Bold)
        TextCell51.Alignment = Resco.Controls.Alignment.MiddleRight
        TextCell51.AutoHeight = False
        TextCell51.Bounds = New System.Drawing.Rectangle(95, 0, 30, 16)
        TextCell51.CellSource.ColumnIndex = 2
        TextCell51.Name = "Pts"
        TextCell51.TextFont = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Bold)
        TextCell52.Alignment = Resco.Controls.Alignment.MiddleRight
        TextCell52.AutoHeight = False
        TextCell52.Bounds = New System.Drawing.Rectangle(125, 0, 20, 16)
        TextCell52.CellSource.ColumnIndex = 3
        TextCell52.Name = "Vitorias"
        TextCell52.TextFont = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Bold)
        TextCell53.Alignment = Resco.Controls.Alignment.MiddleRight
        TextCell53.AutoHeight = False
        TextCell53.Bounds = New System.Drawing.Rectangle(145, 0, 20, 16)
        TextCell53.CellSource.ColumnIndex = 4
        TextCell53.Name = "Empates"
        TextCell53.TextFont = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Bold)
        TextCell54.Alignment = Resco.Controls.Alignment.MiddleRight
        TextCell54.AutoHeight = False
        TextCell54.Bounds = New System.Drawing.Rectangle(165, 0, 20, 16)
        TextCell54.CellSource.ColumnIndex = 5
        TextCell54.Name = "Derrotas"
        TextCell54.TextFont = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Bold)
        TextCell55.Alignment = Resco.Controls.Alignment.MiddleCenter
        TextCell55.AutoHeight = False
        TextCell55.Bounds = New System.Drawing.Rectangle(185, 0, -1, 16)
        TextCell55.CellSource.ColumnIndex = 6
        TextCell55.Name = "Golos"
        TextCell55.TextFont = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Bold)
        RowTemplate19.CellTemplates.Add(TextCell50)
        RowTemplate19.CellTemplates.Add(TextCell51)
        RowTemplate19.CellTemplates.Add(TextCell52)
        RowTemplate19.CellTemplates.Add(TextCell53)
        RowTemplate19.CellTemplates.Add(TextCell54)
        RowTemplate19.CellTemplates.Add(TextCell55)
        RowTemplate19.Name = "Grupo Header"
        TextCell56.AutoHeight = False
        TextCell56.Bounds = New System.Drawing.Rectangle(2, 0, 10, 16)
        TextCell56.CellSource.ColumnIndex = 0
        TextCell56.Name = "Pos"
        TextCell56.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        TextCell57.AutoHeight = True
        TextCell57.Bounds = New System.Drawing.Rectangle(12, 0, 83, 16)
        TextCell57.CellSource.ColumnIndex = 1
        TextCell57.Name = "Grupo"
        TextCell57.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        TextCell58.Alignment = Resco.Controls.Alignment.MiddleRight
        TextCell58.AutoHeight = False
        TextCell58.Bounds = New System.Drawing.Rectangle(95, 0, 30, 16)
        TextCell58.CellSource.ColumnIndex = 2
        TextCell58.Name = "Pts"
        TextCell58.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        TextCell59.Alignment = Resco.Controls.Alignment.MiddleRight
        TextCell59.AutoHeight = False
        TextCell59.Bounds = New System.Drawing.Rectangle(125, 0, 20, 16)
        TextCell59.CellSource.ColumnIndex = 3
        TextCell59.Name = "Vitorias"
        TextCell59.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        TextCell60.Alignment = Resco.Controls.Alignment.MiddleRight
        TextCell60.AutoHeight = False
        TextCell60.Bounds = New System.Drawing.Rectangle(145, 0, 20, 16)
        TextCell60.CellSource.ColumnIndex = 4
        TextCell60.Name = "Empates"
        TextCell60.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        TextCell61.Alignment = Resco.Controls.Alignment.MiddleRight
        TextCell61.AutoHeight = False
        TextCell61.Bounds = New System.Drawing.Rectangle(165, 0, 20, 16)
        TextCell61.CellSource.ColumnIndex = 5
        TextCell61.Name = "Derrotas"
        TextCell61.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        TextCell62.Alignment = Resco.Controls.Alignment.MiddleCenter
        TextCell62.AutoHeight = False
        TextCell62.Bounds = New System.Drawing.Rectangle(185, 0, -1, 16)
        TextCell62.CellSource.ColumnIndex = 6
        TextCell62.Name = "Golos"
        TextCell62.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        RowTemplate20.CellTemplates.Add(TextCell56)
        RowTemplate20.CellTemplates.Add(TextCell57)
        RowTemplate20.CellTemplates.Add(TextCell58)
        RowTemplate20.CellTemplates.Add(TextCell59)
        RowTemplate20.CellTemplates.Add(TextCell60)
        RowTemplate20.CellTemplates.Add(TextCell61)
        RowTemplate20.CellTemplates.Add(TextCell62)
        RowTemplate20.Name = "Grupo"
        RowTemplate21.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(241, Byte), Integer))
        TextCell63.Alignment = Resco.Controls.Alignment.MiddleRight
        TextCell63.AutoHeight = True
        TextCell63.Bounds = New System.Drawing.Rectangle(1, 1, 95, 16)
        TextCell63.CellSource.ColumnIndex = 0
        TextCell63.Name = "Equipa1"
        TextCell63.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        TextCell64.AutoHeight = True
        TextCell64.Bounds = New System.Drawing.Rectangle(144, 1, -1, 16)
        TextCell64.CellSource.ColumnIndex = 3
        TextCell64.Name = "Equipa2"
        TextCell64.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        TextCell65.Alignment = Resco.Controls.Alignment.MiddleCenter
        TextCell65.AutoHeight = False
        TextCell65.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer))
        TextCell65.Bounds = New System.Drawing.Rectangle(102, 1, 35, 27)
        TextCell65.CellSource.ColumnIndex = 4
        TextCell65.Name = "Data"
        TextCell65.TextFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        TextCell66.Alignment = Resco.Controls.Alignment.MiddleCenter
        TextCell66.AutoHeight = False
        TextCell66.Bounds = New System.Drawing.Rectangle(102, 13, 35, 13)
        TextCell66.CellSource.ColumnIndex = 5
        TextCell66.Name = "Hora"
        TextCell66.TextFont = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        TextCell67.Alignment = Resco.Controls.Alignment.MiddleCenter
        TextCell67.AutoHeight = False
        TextCell67.Bounds = New System.Drawing.Rectangle(30, 27, -1, 12)
        TextCell67.CellSource.ColumnIndex = 6
        TextCell67.ForeColor = System.Drawing.Color.Gray
        TextCell67.Name = "Local"
        TextCell67.TextFont = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        SeparatorCell12.AutoHeight = False
        SeparatorCell12.BackColor = System.Drawing.Color.White
        SeparatorCell12.Bounds = New System.Drawing.Rectangle(102, 0, 35, 2)
        SeparatorCell12.Name = "Linha"
        SeparatorCell12.SeparatorType = Resco.Controls.SeparatorType.Horizontal
        RowTemplate21.CellTemplates.Add(TextCell63)
        RowTemplate21.CellTemplates.Add(TextCell64)
        RowTemplate21.CellTemplates.Add(TextCell65)
        RowTemplate21.CellTemplates.Add(TextCell66)
        RowTemplate21.CellTemplates.Add(TextCell67)
        RowTemplate21.CellTemplates.Add(SeparatorCell12)
        RowTemplate21.ForeColor = System.Drawing.Color.Black
        RowTemplate21.Height = 40
        RowTemplate21.Name = "Futuro"
        RowTemplate22.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(241, Byte), Integer))
        TextCell68.Alignment = Resco.Controls.Alignment.MiddleRight
        TextCell68.AutoHeight = True
        TextCell68.Bounds = New System.Drawing.Rectangle(1, 1, 95, 16)
        TextCell68.CellSource.ColumnIndex = 0
        TextCell68.Name = "Equipa1"
        TextCell68.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        TextCell69.Alignment = Resco.Controls.Alignment.MiddleCenter
        TextCell69.AutoHeight = False
        TextCell69.Bounds = New System.Drawing.Rectangle(97, 1, 20, 16)
        TextCell69.CellSource.ColumnIndex = 1
        TextCell69.Name = "Golos1"
        TextCell69.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        SeparatorCell13.AutoHeight = False
        SeparatorCell13.Bounds = New System.Drawing.Rectangle(117, 0, 5, 40)
        SeparatorCell13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer))
        SeparatorCell13.Name = "Separador1"
        TextCell70.Alignment = Resco.Controls.Alignment.MiddleCenter
        TextCell70.AutoHeight = False
        TextCell70.Bounds = New System.Drawing.Rectangle(122, 1, 20, 16)
        TextCell70.CellSource.ColumnIndex = 2
        TextCell70.Name = "Golos2"
        TextCell70.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        TextCell71.AutoHeight = True
        TextCell71.Bounds = New System.Drawing.Rectangle(144, 1, -1, 16)
        TextCell71.CellSource.ColumnIndex = 3
        TextCell71.Name = "Equipa2"
        TextCell71.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        RowTemplate22.CellTemplates.Add(TextCell68)
        RowTemplate22.CellTemplates.Add(TextCell69)
        RowTemplate22.CellTemplates.Add(SeparatorCell13)
        RowTemplate22.CellTemplates.Add(TextCell70)
        RowTemplate22.CellTemplates.Add(TextCell71)
        RowTemplate22.ForeColor = System.Drawing.Color.Black
        RowTemplate22.Height = 18
        RowTemplate22.Name = "Passado"
        TextCell72.Alignment = Resco.Controls.Alignment.MiddleRight
        TextCell72.AutoHeight = False
        TextCell72.Bounds = New System.Drawing.Rectangle(0, 0, 100, 16)
        TextCell72.CellSource.ColumnIndex = 0
        TextCell72.Name = "Titulo"
        TextCell72.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        TextCell73.AutoHeight = False
        TextCell73.Bounds = New System.Drawing.Rectangle(104, 0, -1, 16)
        TextCell73.CellSource.ColumnIndex = 1
        TextCell73.Name = "Texto"
        TextCell73.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        RowTemplate23.CellTemplates.Add(TextCell72)
        RowTemplate23.CellTemplates.Add(TextCell73)
        RowTemplate23.Name = "Grelha"
        TextCell74.Alignment = Resco.Controls.Alignment.MiddleRight
        TextCell74.AutoHeight = False
        TextCell74.Bounds = New System.Drawing.Rectangle(0, 0, 42, 16)
        TextCell74.CellSource.ColumnIndex = 0
        TextCell74.Name = "Ano"
        TextCell74.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        TextCell75.AutoHeight = False
        TextCell75.Bounds = New System.Drawing.Rectangle(47, 0, -1, 16)
        TextCell75.CellSource.ColumnIndex = 1
        TextCell75.Name = "Posição"
        TextCell75.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        RowTemplate24.CellTemplates.Add(TextCell74)
        RowTemplate24.CellTemplates.Add(TextCell75)
        RowTemplate24.Name = "Historico"
        Me.alsStats.Templates.Add(RowTemplate16)
        Me.alsStats.Templates.Add(RowTemplate17)
        Me.alsStats.Templates.Add(RowTemplate18)
        Me.alsStats.Templates.Add(RowTemplate19)
        Me.alsStats.Templates.Add(RowTemplate20)
        Me.alsStats.Templates.Add(RowTemplate21)
        Me.alsStats.Templates.Add(RowTemplate22)
        Me.alsStats.Templates.Add(RowTemplate23)
        Me.alsStats.Templates.Add(RowTemplate24)
        Me.alsStats.Visible = False
        '
        'pnlTabs
        '
        Me.pnlTabs.BackColor = System.Drawing.Color.Black
        Me.pnlTabs.Size = New System.Drawing.Size(240, 46)
        '
        'alsTeams
        '
        Me.alsTeams.BackColor = System.Drawing.Color.White
        Me.alsTeams.Border = False
        Me.alsTeams.GridColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.alsTeams.HeaderRow = New Resco.Controls.HeaderRow(0, New String() {""})
        Me.alsTeams.Location = New System.Drawing.Point(161, 18)
        Me.alsTeams.ShowHeader = True
        Me.alsTeams.Size = New System.Drawing.Size(66, 62)
        RowTemplate25.BackColor = System.Drawing.Color.Black
        TextCell76.AutoHeight = False
        TextCell76.Bounds = New System.Drawing.Rectangle(170, 0, -1, 14)
        TextCell76.CellSource.ColumnIndex = 1
        TextCell76.Name = "Grupo"
        TextCell76.TextFont = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        TextCell77.AutoHeight = False
        TextCell77.Bounds = New System.Drawing.Rectangle(200, 0, -1, 14)
        TextCell77.Name = "Pos"
        TextCell77.TextFont = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        RowTemplate25.CellTemplates.Add(TextCell76)
        RowTemplate25.CellTemplates.Add(TextCell77)
        RowTemplate25.ForeColor = System.Drawing.Color.White
        RowTemplate25.Height = 14
        RowTemplate25.Name = "Header"
        RowTemplate26.BackColor = System.Drawing.Color.White
        ImageCell14.AutoHeight = False
        ImageCell14.Bounds = New System.Drawing.Rectangle(3, 3, 18, 12)
        ImageCell14.CellSource.ColumnIndex = 0
        ImageCell14.ImageList = Nothing
        ImageCell14.Name = "Bandeira"
        TextCell78.AutoHeight = False
        TextCell78.Bounds = New System.Drawing.Rectangle(22, 1, -1, 16)
        TextCell78.CellSource.ColumnIndex = 1
        TextCell78.Name = "Equipa"
        TextCell78.TextFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        TextCell79.Alignment = Resco.Controls.Alignment.TopRight
        TextCell79.AutoHeight = False
        TextCell79.Bounds = New System.Drawing.Rectangle(170, 0, -1, 16)
        TextCell79.FormatString = "{0}  "
        TextCell79.Name = "Grupo"
        TextCell79.TextFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        TextCell80.AutoHeight = False
        TextCell80.Bounds = New System.Drawing.Rectangle(200, 0, -1, 16)
        TextCell80.Name = "Pos"
        TextCell80.TextFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        RowTemplate26.CellTemplates.Add(ImageCell14)
        RowTemplate26.CellTemplates.Add(TextCell78)
        RowTemplate26.CellTemplates.Add(TextCell79)
        RowTemplate26.CellTemplates.Add(TextCell80)
        RowTemplate26.ForeColor = System.Drawing.Color.Black
        RowTemplate26.Height = 18
        RowTemplate26.Name = "Simples"
        Me.alsTeams.Templates.Add(RowTemplate25)
        Me.alsTeams.Templates.Add(RowTemplate26)
        '
        'mnuTeams
        '
        Me.mnuTeams.MenuItems.Add(Me.mnuBtn1)
        Me.mnuTeams.MenuItems.Add(Me.mnuBtn2)
        '
        'mnuBtn1
        '
        Me.mnuBtn1.Text = "Outro"
        '
        'mnuBtn2
        '
        Me.mnuBtn2.Text = "Voltar"
        '
        'frmTeam
        '
        Me.Controls.Add(Me.alsTeams)
        Me.Controls.Add(Me.pnlTabs)
        Me.Controls.Add(Me.alsStats)
        Me.Controls.Add(Me.alsJogos)
        Me.ClientSize = New System.Drawing.Size(240, 294)
        Me.Menu = Me.mnuTeams
        Me.Text = "Mobile Football"

    End Sub

End Class
