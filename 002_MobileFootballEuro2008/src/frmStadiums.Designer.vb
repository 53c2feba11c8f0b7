Partial Class frmStadiums
    Inherits System.Windows.Forms.Form

#Region "Dispose"
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Call MyBase.Dispose(disposing)
    End Sub
#End Region

    Friend WithEvents alsStats As Resco.Controls.AdvancedList
    Friend WithEvents pnlTabs As System.Windows.Forms.Panel
    Friend WithEvents mnuBtn1 As System.Windows.Forms.MenuItem
    Friend WithEvents pnlFoto As System.Windows.Forms.Panel
    Friend WithEvents mnuStadiums As System.Windows.Forms.MainMenu
    Friend WithEvents pnlEstadios As System.Windows.Forms.Panel
    Friend WithEvents alsEstadios As Resco.Controls.AdvancedList
    Friend WithEvents pnlSetas As System.Windows.Forms.Panel
    Friend WithEvents mnuBtn2 As System.Windows.Forms.MenuItem

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim RowTemplate4 As Resco.Controls.RowTemplate = New Resco.Controls.RowTemplate
        Dim TextCell1 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim RowTemplate5 As Resco.Controls.RowTemplate = New Resco.Controls.RowTemplate
        Dim TextCell3 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim TextCell4 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim RowTemplate6 As Resco.Controls.RowTemplate = New Resco.Controls.RowTemplate
        Dim TextCell7 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim TextCell8 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim RowTemplate7 As Resco.Controls.RowTemplate = New Resco.Controls.RowTemplate
        Dim TextCell10 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim RowTemplate8 As Resco.Controls.RowTemplate = New Resco.Controls.RowTemplate
        Dim SeparatorCell2 As Resco.Controls.SeparatorCell = New Resco.Controls.SeparatorCell
        Dim TextCell18 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim RowTemplate9 As Resco.Controls.RowTemplate = New Resco.Controls.RowTemplate
        Dim TextCell22 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim ImageCell6 As Resco.Controls.ImageCell = New Resco.Controls.ImageCell
        Dim ImageCell7 As Resco.Controls.ImageCell = New Resco.Controls.ImageCell
        Dim TextCell25 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim TextCell12 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim TextCell14 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim TextCell15 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim RowTemplate11 As Resco.Controls.RowTemplate = New Resco.Controls.RowTemplate
        Dim TextCell23 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim TextCell24 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim SeparatorCell4 As Resco.Controls.SeparatorCell = New Resco.Controls.SeparatorCell
        Dim TextCell26 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim TextCell27 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim ImageCell1 As Resco.Controls.ImageCell = New Resco.Controls.ImageCell
        Dim ImageCell2 As Resco.Controls.ImageCell = New Resco.Controls.ImageCell
        Dim TextCell28 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim TextCell29 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim RowTemplate12 As Resco.Controls.RowTemplate = New Resco.Controls.RowTemplate
        Dim TextCell30 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim TextCell31 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Me.alsStats = New Resco.Controls.AdvancedList
        Me.pnlTabs = New System.Windows.Forms.Panel
        Me.pnlSetas = New System.Windows.Forms.Panel
        Me.alsEstadios = New Resco.Controls.AdvancedList
        Me.pnlFoto = New System.Windows.Forms.Panel
        Me.pnlEstadios = New System.Windows.Forms.Panel
        Me.mnuStadiums = New System.Windows.Forms.MainMenu
        Me.mnuBtn1 = New System.Windows.Forms.MenuItem
        Me.mnuBtn2 = New System.Windows.Forms.MenuItem
        '
        'alsStats
        '
        Me.alsStats.BackColor = System.Drawing.Color.White
        Me.alsStats.Border = False
        Me.alsStats.GridColor = System.Drawing.Color.FromArgb(CType(232, Byte), CType(232, Byte), CType(232, Byte))
        Me.alsStats.Location = New System.Drawing.Point(147, 96)
        Me.alsStats.Size = New System.Drawing.Size(66, 62)
        'RowTemplate4
        '
        TextCell1.Alignment = Resco.Controls.Alignment.MiddleCenter
        TextCell1.AutoHeight = False
        TextCell1.Bounds = New System.Drawing.Rectangle(2, 1, -1, 30)
        TextCell1.CellSource.ColumnIndex = 0
        TextCell1.Name = "Texto"
        TextCell1.TextFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        RowTemplate4.CellTemplates.Add(TextCell1)
        RowTemplate4.Height = 31
        RowTemplate4.Name = "Header"
        '
        'RowTemplate5
        '
        TextCell3.Alignment = Resco.Controls.Alignment.MiddleLeft
        TextCell3.AutoHeight = True
        TextCell3.Bounds = New System.Drawing.Rectangle(4, 0, 90, 16)
        TextCell3.CellSource.ColumnIndex = 0
        TextCell3.ForeColor = System.Drawing.Color.DimGray
        TextCell3.Name = "Caption"
        TextCell3.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        TextCell4.AutoHeight = True
        TextCell4.Bounds = New System.Drawing.Rectangle(98, 0, -1, 16)
        TextCell4.CellSource.ColumnIndex = 1
        TextCell4.Name = "Texto"
        TextCell4.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        RowTemplate5.CellTemplates.Add(TextCell3)
        RowTemplate5.CellTemplates.Add(TextCell4)
        RowTemplate5.Name = "Linha"
        '
        'RowTemplate6
        '
        TextCell7.Alignment = Resco.Controls.Alignment.BottomCenter
        TextCell7.AutoHeight = False
        TextCell7.Bounds = New System.Drawing.Rectangle(122, 0, -1, 30)
        TextCell7.CellSource.ColumnIndex = 0
        TextCell7.Name = "Header"
        TextCell7.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        TextCell8.Alignment = Resco.Controls.Alignment.TopCenter
        TextCell8.AutoHeight = True
        TextCell8.Bounds = New System.Drawing.Rectangle(122, 30, -1, 16)
        TextCell8.CellSource.ColumnIndex = 1
        TextCell8.Name = "Texto"
        TextCell8.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        RowTemplate6.CellTemplates.Add(TextCell7)
        RowTemplate6.CellTemplates.Add(TextCell8)
        RowTemplate6.Height = 48
        RowTemplate6.Name = "Lengenda Header"
        '
        'RowTemplate7
        '
        TextCell10.Alignment = Resco.Controls.Alignment.TopCenter
        TextCell10.AutoHeight = True
        TextCell10.Bounds = New System.Drawing.Rectangle(122, 0, -1, 16)
        TextCell10.CellSource.ColumnIndex = 0
        TextCell10.Name = Nothing
        TextCell10.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        RowTemplate7.CellTemplates.Add(TextCell10)
        RowTemplate7.Name = "Legenda"
        '
        'RowTemplate8
        '
        RowTemplate8.BackColor = System.Drawing.Color.Gold
        SeparatorCell2.AutoHeight = False
        SeparatorCell2.BackColor = System.Drawing.Color.Gold
        SeparatorCell2.Bounds = New System.Drawing.Rectangle(0, 0, -1, 5)
        SeparatorCell2.ForeColor = System.Drawing.Color.Gold
        SeparatorCell2.Name = "Separador"
        TextCell18.AutoHeight = True
        TextCell18.Bounds = New System.Drawing.Rectangle(5, 2, -1, 3)
        TextCell18.CellSource.ColumnIndex = 0
        TextCell18.Name = "Titulo"
        TextCell18.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        RowTemplate8.CellTemplates.Add(SeparatorCell2)
        RowTemplate8.CellTemplates.Add(TextCell18)
        RowTemplate8.Height = 5
        RowTemplate8.Name = "Header"
        '
        'RowTemplate9
        '
        RowTemplate9.BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(255, Byte), CType(241, Byte))
        TextCell22.Alignment = Resco.Controls.Alignment.MiddleLeft
        TextCell22.AutoHeight = True
        TextCell22.Bounds = New System.Drawing.Rectangle(1, 1, 76, 16)
        TextCell22.CellSource.ColumnIndex = 0
        TextCell22.Name = "Equipa1"
        TextCell22.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        ImageCell6.AutoHeight = False
        ImageCell6.Bounds = New System.Drawing.Rectangle(79, 3, 18, 12)
        ImageCell6.CellSource.ColumnIndex = 7
        ImageCell6.ImageList = Nothing
        ImageCell6.Name = "Bandeira1"
        ImageCell7.AutoHeight = False
        ImageCell7.Bounds = New System.Drawing.Rectangle(142, 3, 18, 12)
        ImageCell7.CellSource.ColumnIndex = 8
        ImageCell7.ImageList = Nothing
        ImageCell7.Name = "Bandeira2"
        TextCell25.AutoHeight = True
        TextCell25.Bounds = New System.Drawing.Rectangle(163, 1, -1, 16)
        TextCell25.CellSource.ColumnIndex = 3
        TextCell25.Name = "Equipa2"
        TextCell25.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        TextCell12.Alignment = Resco.Controls.Alignment.TopCenter
        TextCell12.AutoHeight = False
        TextCell12.BackColor = System.Drawing.Color.FromArgb(CType(232, Byte), CType(232, Byte), CType(232, Byte))
        TextCell12.Bounds = New System.Drawing.Rectangle(102, 0, 35, 28)
        TextCell12.CellSource.ColumnIndex = 4
        TextCell12.ForeColor = System.Drawing.Color.Black
        TextCell12.Name = "Data"
        TextCell12.TextFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        TextCell14.Alignment = Resco.Controls.Alignment.TopCenter
        TextCell14.AutoHeight = False
        TextCell14.Bounds = New System.Drawing.Rectangle(102, 13, 35, 13)
        TextCell14.CellSource.ColumnIndex = 5
        TextCell14.ForeColor = System.Drawing.Color.Black
        TextCell14.Name = "Hora"
        TextCell14.TextFont = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        TextCell15.Alignment = Resco.Controls.Alignment.TopCenter
        TextCell15.AutoHeight = False
        TextCell15.Bounds = New System.Drawing.Rectangle(15, 27, -1, 12)
        TextCell15.CellSource.ColumnIndex = 6
        TextCell15.ForeColor = System.Drawing.Color.Gray
        TextCell15.Name = "Local"
        TextCell15.TextFont = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        RowTemplate9.CellTemplates.Add(TextCell22)
        RowTemplate9.CellTemplates.Add(ImageCell6)
        RowTemplate9.CellTemplates.Add(ImageCell7)
        RowTemplate9.CellTemplates.Add(TextCell25)
        RowTemplate9.CellTemplates.Add(TextCell12)
        RowTemplate9.CellTemplates.Add(TextCell14)
        RowTemplate9.CellTemplates.Add(TextCell15)
        RowTemplate9.ForeColor = System.Drawing.Color.Black
        RowTemplate9.Height = 40
        RowTemplate9.Name = "Futuro"
        '
        'RowTemplate11
        '
        RowTemplate11.BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(255, Byte), CType(241, Byte))
        TextCell23.Alignment = Resco.Controls.Alignment.MiddleLeft
        TextCell23.AutoHeight = True
        TextCell23.Bounds = New System.Drawing.Rectangle(1, 1, 76, 16)
        TextCell23.CellSource.ColumnIndex = 0
        TextCell23.Name = "Equipa1"
        TextCell23.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        TextCell24.Alignment = Resco.Controls.Alignment.TopCenter
        TextCell24.AutoHeight = False
        TextCell24.Bounds = New System.Drawing.Rectangle(97, 1, 20, 16)
        TextCell24.CellSource.ColumnIndex = 1
        TextCell24.Name = "Golos1"
        TextCell24.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        SeparatorCell4.AutoHeight = False
        SeparatorCell4.Bounds = New System.Drawing.Rectangle(117, 0, 5, 40)
        SeparatorCell4.ForeColor = System.Drawing.Color.FromArgb(CType(232, Byte), CType(232, Byte), CType(232, Byte))
        SeparatorCell4.Name = "Separador1"
        TextCell26.Alignment = Resco.Controls.Alignment.TopCenter
        TextCell26.AutoHeight = False
        TextCell26.Bounds = New System.Drawing.Rectangle(122, 1, 20, 16)
        TextCell26.CellSource.ColumnIndex = 2
        TextCell26.Name = "Golos2"
        TextCell26.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        TextCell27.AutoHeight = True
        TextCell27.Bounds = New System.Drawing.Rectangle(163, 1, -1, 16)
        TextCell27.CellSource.ColumnIndex = 3
        TextCell27.Name = "Equipa2"
        TextCell27.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        ImageCell1.AutoHeight = False
        ImageCell1.Bounds = New System.Drawing.Rectangle(79, 3, 18, 12)
        ImageCell1.CellSource.ColumnIndex = 7
        ImageCell1.ImageList = Nothing
        ImageCell1.Name = "Bandeira1"
        ImageCell2.AutoHeight = False
        ImageCell2.Bounds = New System.Drawing.Rectangle(142, 3, 18, 12)
        ImageCell2.CellSource.ColumnIndex = 8
        ImageCell2.ImageList = Nothing
        ImageCell2.Name = "Bandeira2"
        TextCell28.Alignment = Resco.Controls.Alignment.MiddleLeft
        TextCell28.AutoHeight = True
        TextCell28.Bounds = New System.Drawing.Rectangle(1, 3, 76, 16)
        TextCell28.CellSource.ColumnIndex = 9
        TextCell28.ForeColor = System.Drawing.Color.Gray
        TextCell28.Name = "Marcadores1"
        TextCell28.TextFont = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        TextCell29.AutoHeight = True
        TextCell29.Bounds = New System.Drawing.Rectangle(165, 3, -1, 16)
        TextCell29.CellSource.ColumnIndex = 10
        TextCell29.ForeColor = System.Drawing.Color.Gray
        TextCell29.Name = "Marcadores2"
        TextCell29.TextFont = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        RowTemplate11.CellTemplates.Add(TextCell23)
        RowTemplate11.CellTemplates.Add(TextCell24)
        RowTemplate11.CellTemplates.Add(SeparatorCell4)
        RowTemplate11.CellTemplates.Add(TextCell26)
        RowTemplate11.CellTemplates.Add(TextCell27)
        RowTemplate11.CellTemplates.Add(ImageCell1)
        RowTemplate11.CellTemplates.Add(ImageCell2)
        RowTemplate11.CellTemplates.Add(TextCell28)
        RowTemplate11.CellTemplates.Add(TextCell29)
        RowTemplate11.ForeColor = System.Drawing.Color.Black
        RowTemplate11.Height = 18
        RowTemplate11.Name = "Passado"
        Me.alsStats.Templates.Add(RowTemplate4)
        Me.alsStats.Templates.Add(RowTemplate5)
        Me.alsStats.Templates.Add(RowTemplate6)
        Me.alsStats.Templates.Add(RowTemplate7)
        Me.alsStats.Templates.Add(RowTemplate8)
        Me.alsStats.Templates.Add(RowTemplate9)
        Me.alsStats.Templates.Add(RowTemplate11)
        '
        'pnlTabs
        '
        Me.pnlTabs.BackColor = System.Drawing.Color.Black
        Me.pnlTabs.Controls.Add(Me.pnlSetas)
        Me.pnlTabs.Size = New System.Drawing.Size(240, 38)
        '
        'pnlSetas
        '
        Me.pnlSetas.Location = New System.Drawing.Point(161, 8)
        Me.pnlSetas.Size = New System.Drawing.Size(33, 27)
        '
        'alsEstadios
        '
        Me.alsEstadios.BackColor = System.Drawing.Color.White
        Me.alsEstadios.Border = False
        Me.alsEstadios.GridColor = System.Drawing.Color.FromArgb(CType(232, Byte), CType(232, Byte), CType(232, Byte))
        Me.alsEstadios.HeaderRow = New Resco.Controls.HeaderRow(0, New String() {""})
        Me.alsEstadios.Location = New System.Drawing.Point(37, 19)
        Me.alsEstadios.ShowHeader = True
        Me.alsEstadios.Size = New System.Drawing.Size(66, 62)
        'RowTemplate12
        '
        RowTemplate12.BackColor = System.Drawing.Color.White
        TextCell30.Alignment = Resco.Controls.Alignment.MiddleLeft
        TextCell30.AutoHeight = False
        TextCell30.Bounds = New System.Drawing.Rectangle(0, 0, 20, 16)
        TextCell30.Name = "Pos"
        TextCell30.TextFont = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        TextCell31.AutoHeight = True
        TextCell31.Bounds = New System.Drawing.Rectangle(22, 0, -1, 16)
        TextCell31.CellSource.ColumnIndex = 1
        TextCell31.Name = "Equipa"
        TextCell31.TextFont = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        RowTemplate12.CellTemplates.Add(TextCell30)
        RowTemplate12.CellTemplates.Add(TextCell31)
        RowTemplate12.ForeColor = System.Drawing.Color.Black
        RowTemplate12.Height = 15
        RowTemplate12.Name = "Simples"
        Me.alsEstadios.Templates.Add(RowTemplate12)
        '
        'pnlFoto
        '
        Me.pnlFoto.BackColor = System.Drawing.Color.White
        Me.pnlFoto.Location = New System.Drawing.Point(98, 173)
        Me.pnlFoto.Size = New System.Drawing.Size(66, 45)
        '
        'pnlEstadios
        '
        Me.pnlEstadios.Controls.Add(Me.alsEstadios)
        Me.pnlEstadios.Location = New System.Drawing.Point(12, 78)
        Me.pnlEstadios.Size = New System.Drawing.Size(92, 48)
        '
        'mnuStadiums
        '
        Me.mnuStadiums.MenuItems.Add(Me.mnuBtn1)
        Me.mnuStadiums.MenuItems.Add(Me.mnuBtn2)
        '
        'mnuBtn1
        '
        Me.mnuBtn1.Text = "Outro"
        '
        'mnuBtn2
        '
        Me.mnuBtn2.Text = "Voltar"
        '
        'frmStadiums
        '
        Me.Controls.Add(Me.pnlEstadios)
        Me.Controls.Add(Me.pnlFoto)
        Me.Controls.Add(Me.pnlTabs)
        Me.Controls.Add(Me.alsStats)
        Me.ClientSize = New System.Drawing.Size(240, 294)
        Me.Menu = Me.mnuStadiums
        Me.Text = "Mobile Football"

    End Sub

#End Region

End Class
