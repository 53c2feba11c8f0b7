Option Explicit On 
Option Strict On

Imports Resco.Controls
Partial Public Class frmStats
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Friend WithEvents pnlTabs As System.Windows.Forms.Panel

	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		MyBase.Dispose(disposing)
	End Sub

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	Friend WithEvents mnuBtn1 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuBtn2 As System.Windows.Forms.MenuItem
	Friend WithEvents alsStats As Resco.Controls.AdvancedList
	Friend WithEvents mnuStats As System.Windows.Forms.MainMenu
	Friend WithEvents alsRank As Resco.Controls.AdvancedList
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim tpl As Resco.Controls.RowTemplate = New Resco.Controls.RowTemplate
        Dim cl3 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim tpl2 As Resco.Controls.RowTemplate = New Resco.Controls.RowTemplate
        Dim cl5 As Resco.Controls.ImageCell = New Resco.Controls.ImageCell
        Dim cl8 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim cl9 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim tpl3 As Resco.Controls.RowTemplate = New Resco.Controls.RowTemplate
        Dim cl16 As Resco.Controls.ImageCell = New Resco.Controls.ImageCell
        Dim cl18 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim cl19 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim tpl4 As Resco.Controls.RowTemplate = New Resco.Controls.RowTemplate
        Dim cl6 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim cl7 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim cl34 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim tpl6 As Resco.Controls.RowTemplate = New Resco.Controls.RowTemplate
        Dim cl11 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim cl14 As Resco.Controls.ImageCell = New Resco.Controls.ImageCell
        Dim cl20 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim cl21 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim cl22 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim cl23 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim cl24 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim cl25 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Me.pnlTabs = New System.Windows.Forms.Panel()
        Me.mnuStats = New System.Windows.Forms.MainMenu()
        Me.mnuBtn1 = New System.Windows.Forms.MenuItem()
        Me.mnuBtn2 = New System.Windows.Forms.MenuItem()
        Me.alsStats = New Resco.Controls.AdvancedList()
        Me.alsRank = New Resco.Controls.AdvancedList()
        Me.pnlTabs.BackColor = System.Drawing.Color.Black
        Me.pnlTabs.Size = New System.Drawing.Size(195, 46)
        Me.mnuStats.MenuItems.Add(Me.mnuBtn1)
        Me.mnuStats.MenuItems.Add(Me.mnuBtn2)
        Me.mnuBtn1.Text = "Gravar"
        Me.mnuBtn2.Text = "Voltar"
        Me.alsStats.BackColor = System.Drawing.Color.White
        Me.alsStats.Border = False
        Me.alsStats.GridColor = System.Drawing.Color.FromArgb(CType(232, Byte), CType(232, Byte), CType(232, Byte))
        Me.alsStats.Location = New System.Drawing.Point(6, 58)
        Me.alsStats.Size = New System.Drawing.Size(66, 62)
        tpl.BackColor = System.Drawing.Color.FromArgb(CType(102, Byte), CType(102, Byte), CType(102, Byte))
        cl3.AutoHeight = False
        cl3.Bounds = New System.Drawing.Rectangle(2, 1, -1, 20)
        cl3.CellSource.ColumnIndex = 0
        cl3.Name = "Texto"
        cl3.TextFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        tpl.CellTemplates.Add(cl3)
        tpl.ForeColor = System.Drawing.Color.White
        tpl.Height = 20
        tpl.Name = "Header"
        tpl2.BackColor = System.Drawing.Color.White
        cl5.AutoHeight = False
        cl5.Bounds = New System.Drawing.Rectangle(4, 3, 18, 12)
        cl5.CellSource.ColumnIndex = 0
        cl5.ImageList = Nothing
        cl5.Name = "Bandeira1"
        cl8.AutoHeight = True
        cl8.Bounds = New System.Drawing.Rectangle(26, 1, -1, 16)
        cl8.CellSource.ColumnIndex = 1
        cl8.Name = "Texto"
        cl8.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        cl9.AutoHeight = False
        cl9.Bounds = New System.Drawing.Rectangle(196, 1, -1, 16)
        cl9.CellSource.ColumnIndex = 2
        cl9.Name = "Golos"
        cl9.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        tpl2.CellTemplates.Add(cl5)
        tpl2.CellTemplates.Add(cl8)
        tpl2.CellTemplates.Add(cl9)
        tpl2.ForeColor = System.Drawing.Color.Black
        tpl2.Height = 18
        tpl2.Name = "Equipas"
        tpl3.BackColor = System.Drawing.Color.White
        cl16.AutoHeight = False
        cl16.Bounds = New System.Drawing.Rectangle(4, 3, 18, 12)
        cl16.CellSource.ColumnIndex = 0
        cl16.ImageList = Nothing
        cl16.Name = "Bandeira1"
        cl18.AutoHeight = True
        cl18.Bounds = New System.Drawing.Rectangle(26, 1, -1, 16)
        cl18.CellSource.ColumnIndex = 1
        cl18.Name = "Texto"
        cl18.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        cl19.AutoHeight = False
        cl19.Bounds = New System.Drawing.Rectangle(196, 1, -1, 16)
        cl19.CellSource.ColumnIndex = 2
        cl19.Name = "Golos"
        cl19.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        tpl3.CellTemplates.Add(cl16)
        tpl3.CellTemplates.Add(cl18)
        tpl3.CellTemplates.Add(cl19)
        tpl3.ForeColor = System.Drawing.Color.Black
        tpl3.Height = 18
        tpl3.Name = "Equipas2"
        cl6.AutoHeight = True
        cl6.Bounds = New System.Drawing.Rectangle(4, 0, -1, 16)
        cl6.CellSource.ColumnIndex = 0
        cl6.Name = "Caption"
        cl6.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        cl7.AutoHeight = True
        cl7.Bounds = New System.Drawing.Rectangle(4, 14, -1, 16)
        cl7.CellSource.ColumnIndex = 1
        cl7.Name = "Texto"
        cl7.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        cl34.AutoHeight = False
        cl34.Bounds = New System.Drawing.Rectangle(174, 14, -1, 16)
        cl34.CellSource.ColumnIndex = 2
        cl34.Name = "Golos"
        cl34.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        tpl4.CellTemplates.Add(cl6)
        tpl4.CellTemplates.Add(cl7)
        tpl4.CellTemplates.Add(cl34)
        tpl4.Height = 32
        tpl4.Name = "Linha"
        Me.alsStats.Templates.Add(tpl)
        Me.alsStats.Templates.Add(tpl2)
        Me.alsStats.Templates.Add(tpl3)
        Me.alsStats.Templates.Add(tpl4)
        Me.alsRank.BackColor = System.Drawing.Color.White
        Me.alsRank.Border = False
        Me.alsRank.DbConnector.TemplateIndex = 1
        Me.alsRank.GridColor = System.Drawing.Color.FromArgb(CType(232, Byte), CType(232, Byte), CType(232, Byte))
        Me.alsRank.HeaderRow = New Resco.Controls.HeaderRow(0, New String() {""})
        Me.alsRank.Location = New System.Drawing.Point(169, 59)
        Me.alsRank.ShowHeader = True
        Me.alsRank.Size = New System.Drawing.Size(66, 62)
        Me.alsRank.TemplateIndex = 1
        tpl6.BackColor = System.Drawing.Color.FromArgb(CType(102, Byte), CType(102, Byte), CType(102, Byte))
        cl11.Alignment = Resco.Controls.Alignment.MiddleRight
        cl11.AutoHeight = False
        cl11.Bounds = New System.Drawing.Rectangle(0, 0, 20, 16)
        cl11.CellSource.ColumnIndex = 0
        cl11.Name = "Pos"
        cl11.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        cl14.AutoHeight = False
        cl14.Bounds = New System.Drawing.Rectangle(22, 3, 18, 16)
        cl14.CellSource.ColumnIndex = 1
        cl14.ImageList = Nothing
        cl14.Name = "Bandeira"
        cl20.AutoHeight = True
        cl20.Bounds = New System.Drawing.Rectangle(42, 1, 80, 16)
        cl20.CellSource.ColumnIndex = 2
        cl20.Name = "Equipa"
        cl20.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        cl21.Alignment = Resco.Controls.Alignment.MiddleRight
        cl21.AutoHeight = False
        cl21.Bounds = New System.Drawing.Rectangle(122, 1, 30, 16)
        cl21.CellSource.ColumnIndex = 3
        cl21.Name = "Pontos"
        cl21.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        cl22.Alignment = Resco.Controls.Alignment.MiddleRight
        cl22.AutoHeight = False
        cl22.Bounds = New System.Drawing.Rectangle(152, 1, 24, 16)
        cl22.CellSource.ColumnIndex = 4
        cl22.Name = "Tacas"
        cl22.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        cl23.Alignment = Resco.Controls.Alignment.MiddleRight
        cl23.AutoHeight = False
        cl23.Bounds = New System.Drawing.Rectangle(177, 1, 17, 16)
        cl23.CellSource.ColumnIndex = 5
        cl23.Name = "Vit"
        cl23.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        cl24.Alignment = Resco.Controls.Alignment.MiddleRight
        cl24.AutoHeight = False
        cl24.Bounds = New System.Drawing.Rectangle(192, 1, 20, 16)
        cl24.CellSource.ColumnIndex = 6
        cl24.Name = "Seg"
        cl24.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        cl25.Alignment = Resco.Controls.Alignment.MiddleRight
        cl25.AutoHeight = False
        cl25.Bounds = New System.Drawing.Rectangle(212, 1, -1, 16)
        cl25.CellSource.ColumnIndex = 7
        cl25.Name = "Ter"
        cl25.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        tpl6.CellTemplates.Add(cl11)
        tpl6.CellTemplates.Add(cl14)
        tpl6.CellTemplates.Add(cl20)
        tpl6.CellTemplates.Add(cl21)
        tpl6.CellTemplates.Add(cl22)
        tpl6.CellTemplates.Add(cl23)
        tpl6.CellTemplates.Add(cl24)
        tpl6.CellTemplates.Add(cl25)
        tpl6.ForeColor = System.Drawing.Color.White
        tpl6.Height = 20
        tpl6.Name = "Header"
        Me.alsRank.Templates.Add(tpl6)
        Me.alsRank.Visible = False
        Me.Controls.Add(Me.alsRank)
        Me.Controls.Add(Me.alsStats)
        Me.Controls.Add(Me.pnlTabs)
        Me.ClientSize = New System.Drawing.Size(240, 294)
        Me.Menu = Me.mnuStats
        Me.Text = "Mobile Football"

    End Sub

#End Region

End Class
