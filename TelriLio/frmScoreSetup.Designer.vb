<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmScoreSetup
#Region "Windows Form Designer generated code "
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmScoreSetup))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.fraButton = New System.Windows.Forms.Panel
        Me.btnDelete = New SolmeRex.PPZButton
        Me.btnAccept = New SolmeRex.PPZButton
        Me.btnTier = New SolmeRex.PPZButton
        Me.fraTiers = New System.Windows.Forms.GroupBox
        Me.dg = New System.Windows.Forms.DataGrid
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.mnuDelete = New System.Windows.Forms.MenuItem
        Me.mnuDeleteAll = New System.Windows.Forms.MenuItem
        Me.fraPoints = New System.Windows.Forms.GroupBox
        Me.txtPer = New TelriLio.UI.Controls.PPZNumericTextBox
        Me.txtPoints = New TelriLio.UI.Controls.PPZNumericTextBox
        Me.lblPer = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblPoints = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Image3 = New System.Windows.Forms.PictureBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Image2 = New System.Windows.Forms.PictureBox
        Me.Image1 = New System.Windows.Forms.PictureBox
        Me.treeSystem = New System.Windows.Forms.TreeView
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.fraTier = New System.Windows.Forms.Panel
        Me.btnTierAccept = New SolmeRex.PPZButton
        Me.btnFlatRate = New SolmeRex.PPZButton
        Me.btnClose = New PPZCloseButton
        Me.fraButton.SuspendLayout()
        Me.fraTiers.SuspendLayout()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraPoints.SuspendLayout()
        Me.fraTier.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraButton
        '
        Me.fraButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.fraButton.Controls.Add(Me.btnDelete)
        Me.fraButton.Controls.Add(Me.btnAccept)
        Me.fraButton.Controls.Add(Me.btnTier)
        Me.fraButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraButton.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraButton.Location = New System.Drawing.Point(472, 192)
        Me.fraButton.Name = "fraButton"
        Me.fraButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraButton.Size = New System.Drawing.Size(432, 96)
        Me.fraButton.TabIndex = 15
        '
        'btnDelete
        '
        Me.btnDelete.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonForm
        Me.btnDelete.Caption = "DELETE"
        Me.btnDelete.Location = New System.Drawing.Point(224, 8)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(190, 39)
        Me.btnDelete.TabIndex = 2
        '
        'btnAccept
        '
        Me.btnAccept.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonForm
        Me.btnAccept.Caption = "APPLY"
        Me.btnAccept.Location = New System.Drawing.Point(16, 8)
        Me.btnAccept.Name = "btnAccept"
        Me.btnAccept.Size = New System.Drawing.Size(190, 39)
        Me.btnAccept.TabIndex = 1
        '
        'btnTier
        '
        Me.btnTier.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonForm
        Me.btnTier.Caption = "TIER"
        Me.btnTier.Location = New System.Drawing.Point(128, 48)
        Me.btnTier.Name = "btnTier"
        Me.btnTier.Size = New System.Drawing.Size(190, 39)
        Me.btnTier.TabIndex = 0
        '
        'fraTiers
        '
        Me.fraTiers.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.fraTiers.Controls.Add(Me.dg)
        Me.fraTiers.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraTiers.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraTiers.Location = New System.Drawing.Point(472, 56)
        Me.fraTiers.Name = "fraTiers"
        Me.fraTiers.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraTiers.Size = New System.Drawing.Size(432, 416)
        Me.fraTiers.TabIndex = 14
        Me.fraTiers.TabStop = False
        Me.fraTiers.Text = "Frame1"
        Me.fraTiers.Visible = False
        '
        'dg
        '
        Me.dg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dg.ContextMenu = Me.ContextMenu1
        Me.dg.DataMember = ""
        Me.dg.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dg.Location = New System.Drawing.Point(16, 24)
        Me.dg.Name = "dg"
        Me.dg.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(120, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.dg.Size = New System.Drawing.Size(408, 376)
        Me.dg.TabIndex = 26
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuDelete, Me.mnuDeleteAll})
        '
        'mnuDelete
        '
        Me.mnuDelete.Index = 0
        Me.mnuDelete.Text = "DELETE SCORE SETUP"
        '
        'mnuDeleteAll
        '
        Me.mnuDeleteAll.Index = 1
        Me.mnuDeleteAll.Text = "DELETE ALL SCORE SETUPS"
        '
        'fraPoints
        '
        Me.fraPoints.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.fraPoints.Controls.Add(Me.txtPer)
        Me.fraPoints.Controls.Add(Me.txtPoints)
        Me.fraPoints.Controls.Add(Me.lblPer)
        Me.fraPoints.Controls.Add(Me.Label1)
        Me.fraPoints.Controls.Add(Me.lblPoints)
        Me.fraPoints.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPoints.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPoints.Location = New System.Drawing.Point(472, 56)
        Me.fraPoints.Name = "fraPoints"
        Me.fraPoints.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPoints.Size = New System.Drawing.Size(370, 104)
        Me.fraPoints.TabIndex = 9
        Me.fraPoints.TabStop = False
        Me.fraPoints.Text = "Yardage Setup"
        Me.fraPoints.Visible = False
        '
        'txtPer
        '
        Me.txtPer.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPer.Location = New System.Drawing.Point(120, 61)
        Me.txtPer.Name = "txtPer"
        Me.txtPer.NumberType = TelriLio.UI.Controls.PPZNumericTextBox.NumericalTypes.NaturalNumber
        Me.txtPer.PatternFull = "^[0-9]+$"
        Me.txtPer.PatternPartial = "^[0-9]*$"
        Me.txtPer.Size = New System.Drawing.Size(192, 20)
        Me.txtPer.TabIndex = 16
        Me.txtPer.Text = "0"
        Me.txtPer.Value = CType(0, Double)
        '
        'txtPoints
        '
        Me.txtPoints.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPoints.Location = New System.Drawing.Point(120, 37)
        Me.txtPoints.Name = "txtPoints"
        Me.txtPoints.NumberType = TelriLio.UI.Controls.PPZNumericTextBox.NumericalTypes.IntegerNumber
        Me.txtPoints.PatternFull = "^[\-]?[0-9]+$"
        Me.txtPoints.PatternPartial = "^[\-]?[0-9]*$"
        Me.txtPoints.Size = New System.Drawing.Size(192, 20)
        Me.txtPoints.TabIndex = 15
        Me.txtPoints.Text = "0"
        Me.txtPoints.Value = CType(0, Double)
        '
        'lblPer
        '
        Me.lblPer.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.lblPer.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPer.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPer.Location = New System.Drawing.Point(20, 61)
        Me.lblPer.Name = "lblPer"
        Me.lblPer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPer.Size = New System.Drawing.Size(100, 24)
        Me.lblPer.TabIndex = 12
        Me.lblPer.Text = "PER YARDAGE"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(20, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(100, 24)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "POINTS"
        '
        'lblPoints
        '
        Me.lblPoints.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.lblPoints.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPoints.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPoints.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblPoints.Location = New System.Drawing.Point(40, 32)
        Me.lblPoints.Name = "lblPoints"
        Me.lblPoints.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPoints.Size = New System.Drawing.Size(80, 41)
        Me.lblPoints.TabIndex = 10
        Me.lblPoints.Visible = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(176, 584)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(177, 25)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "PARTIAL SCORING SETUP"
        '
        'Image3
        '
        Me.Image3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image3.Image = CType(resources.GetObject("Image3.Image"), System.Drawing.Image)
        Me.Image3.Location = New System.Drawing.Point(152, 584)
        Me.Image3.Name = "Image3"
        Me.Image3.Size = New System.Drawing.Size(24, 24)
        Me.Image3.TabIndex = 17
        Me.Image3.TabStop = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(384, 584)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(160, 25)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "SCORING NOT SETUP"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(32, 584)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(120, 25)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "SCORING SETUP"
        '
        'Image2
        '
        Me.Image2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image2.Image = CType(resources.GetObject("Image2.Image"), System.Drawing.Image)
        Me.Image2.Location = New System.Drawing.Point(360, 584)
        Me.Image2.Name = "Image2"
        Me.Image2.Size = New System.Drawing.Size(24, 24)
        Me.Image2.TabIndex = 18
        Me.Image2.TabStop = False
        '
        'Image1
        '
        Me.Image1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image1.Image = CType(resources.GetObject("Image1.Image"), System.Drawing.Image)
        Me.Image1.Location = New System.Drawing.Point(2, 584)
        Me.Image1.Name = "Image1"
        Me.Image1.Size = New System.Drawing.Size(24, 24)
        Me.Image1.TabIndex = 19
        Me.Image1.TabStop = False
        '
        'treeSystem
        '
        Me.treeSystem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.treeSystem.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.treeSystem.FullRowSelect = True
        Me.treeSystem.HideSelection = False
        Me.treeSystem.ImageList = Me.ImageList1
        Me.treeSystem.Location = New System.Drawing.Point(8, 8)
        Me.treeSystem.Name = "treeSystem"
        Me.treeSystem.ShowPlusMinus = False
        Me.treeSystem.Size = New System.Drawing.Size(448, 568)
        Me.treeSystem.TabIndex = 20
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(24, 24)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'fraTier
        '
        Me.fraTier.Controls.Add(Me.btnTierAccept)
        Me.fraTier.Controls.Add(Me.btnFlatRate)
        Me.fraTier.Location = New System.Drawing.Point(472, 488)
        Me.fraTier.Name = "fraTier"
        Me.fraTier.Size = New System.Drawing.Size(432, 56)
        Me.fraTier.TabIndex = 22
        '
        'btnTierAccept
        '
        Me.btnTierAccept.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonForm
        Me.btnTierAccept.Caption = "ADD"
        Me.btnTierAccept.Location = New System.Drawing.Point(16, 8)
        Me.btnTierAccept.Name = "btnTierAccept"
        Me.btnTierAccept.Size = New System.Drawing.Size(190, 39)
        Me.btnTierAccept.TabIndex = 4
        '
        'btnFlatRate
        '
        Me.btnFlatRate.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonForm
        Me.btnFlatRate.Caption = "FLAT RATE"
        Me.btnFlatRate.Location = New System.Drawing.Point(224, 8)
        Me.btnFlatRate.Name = "btnFlatRate"
        Me.btnFlatRate.Size = New System.Drawing.Size(190, 39)
        Me.btnFlatRate.TabIndex = 2
        '
        'btnClose
        '
        Me.btnClose.ButtonType = PPZCloseButton.ButtonImageType.ButtonClose
        Me.btnClose.Location = New System.Drawing.Point(880, 2)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(38, 38)
        Me.btnClose.TabIndex = 23
        '
        'frmScoreSetup
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(920, 616)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.fraTier)
        Me.Controls.Add(Me.treeSystem)
        Me.Controls.Add(Me.fraButton)
        Me.Controls.Add(Me.fraTiers)
        Me.Controls.Add(Me.fraPoints)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Image3)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Image2)
        Me.Controls.Add(Me.Image1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmScoreSetup"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Text = "Form1"
        Me.fraButton.ResumeLayout(False)
        Me.fraTiers.ResumeLayout(False)
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraPoints.ResumeLayout(False)
        Me.fraTier.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents Image2 As System.Windows.Forms.PictureBox
    Public WithEvents fraButton As System.Windows.Forms.Panel
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents fraTiers As System.Windows.Forms.GroupBox
    Public WithEvents lblPer As System.Windows.Forms.Label
    Public WithEvents lblPoints As System.Windows.Forms.Label
    Public WithEvents fraPoints As System.Windows.Forms.GroupBox
    Public WithEvents Image3 As System.Windows.Forms.PictureBox
    Public WithEvents Image1 As System.Windows.Forms.PictureBox
    Friend WithEvents treeSystem As System.Windows.Forms.TreeView
    Friend WithEvents btnAccept As SolmeRex.PPZButton
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents btnTier As SolmeRex.PPZButton
    Friend WithEvents mnuDelete As System.Windows.Forms.MenuItem
    Friend WithEvents dg As System.Windows.Forms.DataGrid
    Friend WithEvents btnDelete As SolmeRex.PPZButton
    Friend WithEvents btnClose As PPZCloseButton
    Friend WithEvents fraTier As System.Windows.Forms.Panel
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnFlatRate As SolmeRex.PPZButton
    Friend WithEvents btnTierAccept As SolmeRex.PPZButton
    Friend WithEvents txtPoints As TelriLio.UI.Controls.PPZNumericTextBox
    Friend WithEvents txtPer As TelriLio.UI.Controls.PPZNumericTextBox
    Friend WithEvents mnuDeleteAll As System.Windows.Forms.MenuItem
    Public WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Public WithEvents Label3 As System.Windows.Forms.Label
#End Region

End Class
