Partial Class frmSync
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents lstSync As Resco.Controls.AdvancedList
    Friend WithEvents pnlTabs As System.Windows.Forms.Panel
    Friend WithEvents mnuBtn1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuBtn2 As System.Windows.Forms.MenuItem
    Friend WithEvents lstChkBoxes As System.Windows.Forms.ImageList
    Friend WithEvents pnlAdvert As System.Windows.Forms.Panel
    Friend WithEvents lblBarra As System.Windows.Forms.Label
    Friend WithEvents pnlSyncing As System.Windows.Forms.Panel
    Friend WithEvents pnlBarra As System.Windows.Forms.Panel
    Friend WithEvents pnlLocation As System.Windows.Forms.Panel
    Friend WithEvents lstResult As Resco.Controls.AdvancedList
    Friend WithEvents mnuSync As System.Windows.Forms.MainMenu
    Friend WithEvents ilsResults As System.Windows.Forms.ImageList

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmSync))
        Dim RowTemplate1 As Resco.Controls.RowTemplate = New Resco.Controls.RowTemplate
        Dim ImageCell1 As Resco.Controls.ImageCell = New Resco.Controls.ImageCell
        Dim TextCell2 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim TextCell3 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim TextCell4 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim TextCell5 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim RowTemplate2 As Resco.Controls.RowTemplate = New Resco.Controls.RowTemplate
        Dim ImageCell2 As Resco.Controls.ImageCell = New Resco.Controls.ImageCell
        Dim TextCell6 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Dim RowTemplate3 As Resco.Controls.RowTemplate = New Resco.Controls.RowTemplate
        Dim ImageCell3 As Resco.Controls.ImageCell = New Resco.Controls.ImageCell
        Dim TextCell1 As Resco.Controls.TextCell = New Resco.Controls.TextCell
        Me.lstChkBoxes = New System.Windows.Forms.ImageList
        Me.mnuSync = New System.Windows.Forms.MainMenu
        Me.mnuBtn1 = New System.Windows.Forms.MenuItem
        Me.mnuBtn2 = New System.Windows.Forms.MenuItem
        Me.lstSync = New Resco.Controls.AdvancedList
        Me.pnlTabs = New System.Windows.Forms.Panel
        Me.pnlAdvert = New System.Windows.Forms.Panel
        Me.pnlSyncing = New System.Windows.Forms.Panel
        Me.pnlBarra = New System.Windows.Forms.Panel
        Me.lblBarra = New System.Windows.Forms.Label
        Me.pnlLocation = New System.Windows.Forms.Panel
        Me.lstResult = New Resco.Controls.AdvancedList
        Me.ilsResults = New System.Windows.Forms.ImageList
        '
        'lstChkBoxes
        '
        Me.lstChkBoxes.Images.Add(CType(resources.GetObject("resource"), System.Drawing.Image))
        Me.lstChkBoxes.Images.Add(CType(resources.GetObject("resource1"), System.Drawing.Image))
        Me.lstChkBoxes.ImageSize = New System.Drawing.Size(13, 12)
        '
        'mnuSync
        '
        Me.mnuSync.MenuItems.Add(Me.mnuBtn1)
        Me.mnuSync.MenuItems.Add(Me.mnuBtn2)
        '
        'mnuBtn1
        '
        Me.mnuBtn1.Text = "Actualizar"
        '
        'mnuBtn2
        '
        Me.mnuBtn2.Text = "Cancelar"
        '
        'lstSync
        '
        Me.lstSync.BackColor = System.Drawing.SystemColors.Window
        Me.lstSync.Border = False
        Me.lstSync.GridColor = System.Drawing.Color.LightGray
        Me.lstSync.Location = New System.Drawing.Point(5, 51)
        Me.lstSync.Size = New System.Drawing.Size(72, 41)
        ImageCell1.AutoHeight = False
        ImageCell1.Bounds = New System.Drawing.Rectangle(2, 5, 14, 14)
        ImageCell1.CellSource.ColumnIndex = 0
        ImageCell1.ImageList = Me.lstChkBoxes
        ImageCell1.Name = "Checked"
        TextCell2.AutoHeight = False
        TextCell2.Bounds = New System.Drawing.Rectangle(17, 3, -1, 16)
        TextCell2.CellSource.ColumnIndex = 1
        TextCell2.Name = "Tipo"
        TextCell2.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        TextCell3.AutoHeight = False
        TextCell3.Bounds = New System.Drawing.Rectangle(185, -17, -1, 25)
        TextCell3.CellSource.ColumnIndex = 3
        TextCell3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        TextCell3.Name = "Certas"
        TextCell3.TextFont = New System.Drawing.Font("Tahoma", 22.0!, System.Drawing.FontStyle.Bold)
        TextCell4.AutoHeight = False
        TextCell4.Bounds = New System.Drawing.Rectangle(185, -17, -1, 25)
        TextCell4.CellSource.ColumnIndex = 4
        TextCell4.ForeColor = System.Drawing.Color.Red
        TextCell4.Name = "Erradas"
        TextCell4.TextFont = New System.Drawing.Font("Tahoma", 22.0!, System.Drawing.FontStyle.Bold)
        TextCell5.AutoHeight = False
        TextCell5.Bounds = New System.Drawing.Rectangle(160, 3, -1, 16)
        TextCell5.CellSource.ColumnIndex = 2
        TextCell5.Name = "Checking"
        TextCell5.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        RowTemplate1.CellTemplates.Add(ImageCell1)
        RowTemplate1.CellTemplates.Add(TextCell2)
        RowTemplate1.CellTemplates.Add(TextCell3)
        RowTemplate1.CellTemplates.Add(TextCell4)
        RowTemplate1.CellTemplates.Add(TextCell5)
        RowTemplate1.ForeColor = System.Drawing.Color.Black
        RowTemplate1.Height = 22
        RowTemplate1.Name = "Linha"
        RowTemplate2.BackColor = System.Drawing.Color.WhiteSmoke
        ImageCell2.AutoHeight = False
        ImageCell2.Bounds = New System.Drawing.Rectangle(2, 5, 14, 14)
        ImageCell2.CellSource.ConstantData = "0"
        ImageCell2.ImageIndex = 0
        ImageCell2.ImageList = Me.lstChkBoxes
        ImageCell2.Name = "Checked"
        TextCell6.AutoHeight = False
        TextCell6.Bounds = New System.Drawing.Rectangle(17, 3, -1, 16)
        TextCell6.CellSource.ColumnIndex = 1
        TextCell6.Name = "Tipo"
        TextCell6.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        RowTemplate2.CellTemplates.Add(ImageCell2)
        RowTemplate2.CellTemplates.Add(TextCell6)
        RowTemplate2.ForeColor = System.Drawing.Color.DimGray
        RowTemplate2.Height = 22
        RowTemplate2.Name = "Linha2"
        Me.lstSync.Templates.Add(RowTemplate1)
        Me.lstSync.Templates.Add(RowTemplate2)
        '
        'pnlTabs
        '
        Me.pnlTabs.BackColor = System.Drawing.Color.Black
        Me.pnlTabs.Size = New System.Drawing.Size(195, 46)
        '
        'pnlAdvert
        '
        Me.pnlAdvert.Location = New System.Drawing.Point(2, 222)
        Me.pnlAdvert.Size = New System.Drawing.Size(239, 40)
        Me.pnlAdvert.Visible = False
        '
        'pnlSyncing
        '
        Me.pnlSyncing.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlSyncing.Controls.Add(Me.pnlBarra)
        Me.pnlSyncing.Controls.Add(Me.lblBarra)
        Me.pnlSyncing.Location = New System.Drawing.Point(2, 96)
        Me.pnlSyncing.Size = New System.Drawing.Size(216, 55)
        Me.pnlSyncing.Visible = False
        '
        'pnlBarra
        '
        Me.pnlBarra.Location = New System.Drawing.Point(10, 23)
        Me.pnlBarra.Size = New System.Drawing.Size(141, 20)
        '
        'lblBarra
        '
        Me.lblBarra.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.lblBarra.ForeColor = System.Drawing.Color.DimGray
        Me.lblBarra.Location = New System.Drawing.Point(10, 8)
        Me.lblBarra.Size = New System.Drawing.Size(187, 15)
        Me.lblBarra.Text = "Texto"
        '
        'pnlLocation
        '
        Me.pnlLocation.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlLocation.Location = New System.Drawing.Point(1, 180)
        Me.pnlLocation.Size = New System.Drawing.Size(239, 40)
        Me.pnlLocation.Visible = False
        '
        'lstResult
        '
        Me.lstResult.BackColor = System.Drawing.SystemColors.Window
        Me.lstResult.Border = False
        Me.lstResult.GridColor = System.Drawing.Color.LightGray
        Me.lstResult.Location = New System.Drawing.Point(84, 53)
        Me.lstResult.Size = New System.Drawing.Size(72, 41)
        ImageCell3.AutoHeight = False
        ImageCell3.Bounds = New System.Drawing.Rectangle(2, 5, 14, 14)
        ImageCell3.CellSource.ColumnIndex = 0
        ImageCell3.ImageList = Me.ilsResults
        ImageCell3.Name = "Checked"
        TextCell1.AutoHeight = False
        TextCell1.Bounds = New System.Drawing.Rectangle(17, 3, -1, 16)
        TextCell1.CellSource.ColumnIndex = 1
        TextCell1.Name = "Tipo"
        TextCell1.TextFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        RowTemplate3.CellTemplates.Add(ImageCell3)
        RowTemplate3.CellTemplates.Add(TextCell1)
        RowTemplate3.ForeColor = System.Drawing.Color.Black
        RowTemplate3.Height = 22
        RowTemplate3.Name = "Linha"
        Me.lstResult.Templates.Add(RowTemplate3)
        Me.lstResult.Visible = False
        '
        'ilsResults
        '
        Me.ilsResults.Images.Add(CType(resources.GetObject("resource2"), System.Drawing.Image))
        Me.ilsResults.Images.Add(CType(resources.GetObject("resource3"), System.Drawing.Image))
        Me.ilsResults.ImageSize = New System.Drawing.Size(16, 16)
        '
        'frmSync
        '
        Me.Controls.Add(Me.lstResult)
        Me.Controls.Add(Me.pnlLocation)
        Me.Controls.Add(Me.pnlSyncing)
        Me.Controls.Add(Me.pnlAdvert)
        Me.Controls.Add(Me.pnlTabs)
        Me.Controls.Add(Me.lstSync)
        Me.ClientSize = New System.Drawing.Size(240, 294)
        Me.Menu = Me.mnuSync
        Me.Text = "TechDays 2008"

    End Sub

End Class
