Partial Class frmCompare
#Region "Windows Form Designer generated code "
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmCompare))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblCompare = New System.Windows.Forms.Label()
        Me.lblTeam = New System.Windows.Forms.Label()
        Me.btnAnalysis = New SolmeRex.PPZButton()
        Me.btnReset = New SolmeRex.PPZButton()
        Me.cmbTeam = New SolmeRex.PPZComboBox()
        Me.cmbCompare = New SolmeRex.PPZComboBox()
        Me.tcCompare = New System.Windows.Forms.TabControl()
        Me.tpStart = New System.Windows.Forms.TabPage()
        Me.tpTrade = New System.Windows.Forms.TabPage()
        Me.imlIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.dgTeam = New System.Windows.Forms.DataGrid()
        Me.btnClose = New PPZCloseButton()
        Me.dgCompare = New System.Windows.Forms.DataGrid()
        Me.pbAnalysis = New System.Windows.Forms.Panel()
        Me.txtTrade = New System.Windows.Forms.TextBox()
        Me.lblRecStarter = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.dgResults = New System.Windows.Forms.DataGrid()
        Me.dgPlayerTeam = New System.Windows.Forms.DataGrid()
        Me.dgComparePlayer = New System.Windows.Forms.DataGrid()
        Me.tcCompare.SuspendLayout()
        CType(Me.dgTeam, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgCompare, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pbAnalysis.SuspendLayout()
        CType(Me.dgResults, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgPlayerTeam, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgComparePlayer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblCompare
        '
        Me.lblCompare.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.lblCompare.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCompare.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompare.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCompare.Location = New System.Drawing.Point(88, 440)
        Me.lblCompare.Name = "lblCompare"
        Me.lblCompare.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCompare.Size = New System.Drawing.Size(601, 17)
        Me.lblCompare.TabIndex = 14
        '
        'lblTeam
        '
        Me.lblTeam.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.lblTeam.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTeam.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTeam.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTeam.Location = New System.Drawing.Point(96, 360)
        Me.lblTeam.Name = "lblTeam"
        Me.lblTeam.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTeam.Size = New System.Drawing.Size(593, 17)
        Me.lblTeam.TabIndex = 13
        '
        'btnAnalysis
        '
        Me.btnAnalysis.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonForm
        Me.btnAnalysis.Caption = "ANALYSIS"
        Me.btnAnalysis.Location = New System.Drawing.Point(8, 560)
        Me.btnAnalysis.Name = "btnAnalysis"
        Me.btnAnalysis.Size = New System.Drawing.Size(190, 39)
        Me.btnAnalysis.TabIndex = 20
        '
        'btnReset
        '
        Me.btnReset.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonForm
        Me.btnReset.Caption = "RESET"
        Me.btnReset.Location = New System.Drawing.Point(208, 560)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(190, 39)
        Me.btnReset.TabIndex = 21
        '
        'cmbTeam
        '
        Me.cmbTeam.DBTextSelected = Nothing
        Me.cmbTeam.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTeam.IDSelected = 0
        Me.cmbTeam.Location = New System.Drawing.Point(16, 48)
        Me.cmbTeam.Name = "cmbTeam"
        Me.cmbTeam.Size = New System.Drawing.Size(296, 23)
        Me.cmbTeam.TabIndex = 23
        Me.cmbTeam.TextSelected = Nothing
        '
        'cmbCompare
        '
        Me.cmbCompare.DBTextSelected = Nothing
        Me.cmbCompare.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCompare.IDSelected = 0
        Me.cmbCompare.Location = New System.Drawing.Point(592, 48)
        Me.cmbCompare.Name = "cmbCompare"
        Me.cmbCompare.Size = New System.Drawing.Size(296, 23)
        Me.cmbCompare.TabIndex = 24
        Me.cmbCompare.TextSelected = Nothing
        '
        'tcCompare
        '
        Me.tcCompare.Appearance = System.Windows.Forms.TabAppearance.Buttons
        Me.tcCompare.Controls.Add(Me.tpStart)
        Me.tcCompare.Controls.Add(Me.tpTrade)
        Me.tcCompare.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tcCompare.Location = New System.Drawing.Point(359, 520)
        Me.tcCompare.Name = "tcCompare"
        Me.tcCompare.SelectedIndex = 0
        Me.tcCompare.Size = New System.Drawing.Size(203, 24)
        Me.tcCompare.TabIndex = 25
        '
        'tpStart
        '
        Me.tpStart.Location = New System.Drawing.Point(4, 26)
        Me.tpStart.Name = "tpStart"
        Me.tpStart.Size = New System.Drawing.Size(195, 0)
        Me.tpStart.TabIndex = 0
        Me.tpStart.Tag = "STARTBENCH"
        Me.tpStart.Text = "START / BENCH"
        '
        'tpTrade
        '
        Me.tpTrade.Location = New System.Drawing.Point(4, 26)
        Me.tpTrade.Name = "tpTrade"
        Me.tpTrade.Size = New System.Drawing.Size(195, -6)
        Me.tpTrade.TabIndex = 1
        Me.tpTrade.Tag = "TRADEANALYSIS"
        Me.tpTrade.Text = "TRADE ANALYSIS"
        '
        'imlIcons
        '
        Me.imlIcons.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imlIcons.ImageSize = New System.Drawing.Size(28, 14)
        Me.imlIcons.ImageStream = CType(resources.GetObject("imlIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlIcons.TransparentColor = System.Drawing.Color.Transparent
        '
        'dgTeam
        '
        Me.dgTeam.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dgTeam.DataMember = ""
        Me.dgTeam.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgTeam.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgTeam.Location = New System.Drawing.Point(16, 72)
        Me.dgTeam.Name = "dgTeam"
        Me.dgTeam.Size = New System.Drawing.Size(296, 264)
        Me.dgTeam.TabIndex = 26
        '
        'btnClose
        '
        Me.btnClose.ButtonType = PPZCloseButton.ButtonImageType.ButtonClose
        Me.btnClose.Location = New System.Drawing.Point(880, 2)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(38, 38)
        Me.btnClose.TabIndex = 27
        '
        'dgCompare
        '
        Me.dgCompare.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dgCompare.DataMember = ""
        Me.dgCompare.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgCompare.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgCompare.Location = New System.Drawing.Point(592, 72)
        Me.dgCompare.Name = "dgCompare"
        Me.dgCompare.Size = New System.Drawing.Size(296, 264)
        Me.dgCompare.TabIndex = 28
        '
        'pbAnalysis
        '
        Me.pbAnalysis.Controls.Add(Me.txtTrade)
        Me.pbAnalysis.Controls.Add(Me.lblRecStarter)
        Me.pbAnalysis.Controls.Add(Me.lblTitle)
        Me.pbAnalysis.Controls.Add(Me.dgResults)
        Me.pbAnalysis.Location = New System.Drawing.Point(320, 40)
        Me.pbAnalysis.Name = "pbAnalysis"
        Me.pbAnalysis.Size = New System.Drawing.Size(264, 304)
        Me.pbAnalysis.TabIndex = 30
        Me.pbAnalysis.Visible = False
        '
        'txtTrade
        '
        Me.txtTrade.AcceptsReturn = True
        Me.txtTrade.AutoSize = False
        Me.txtTrade.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.txtTrade.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTrade.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTrade.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTrade.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTrade.Location = New System.Drawing.Point(8, 64)
        Me.txtTrade.MaxLength = 0
        Me.txtTrade.Multiline = True
        Me.txtTrade.Name = "txtTrade"
        Me.txtTrade.ReadOnly = True
        Me.txtTrade.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTrade.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtTrade.Size = New System.Drawing.Size(248, 232)
        Me.txtTrade.TabIndex = 34
        Me.txtTrade.Text = ""
        '
        'lblRecStarter
        '
        Me.lblRecStarter.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.lblRecStarter.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRecStarter.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRecStarter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRecStarter.Location = New System.Drawing.Point(8, 35)
        Me.lblRecStarter.Name = "lblRecStarter"
        Me.lblRecStarter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRecStarter.Size = New System.Drawing.Size(248, 20)
        Me.lblRecStarter.TabIndex = 32
        Me.lblRecStarter.Text = "XXX"
        Me.lblRecStarter.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(76, Byte), Integer), CType(CType(117, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.lblTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitle.Location = New System.Drawing.Point(8, 8)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTitle.Size = New System.Drawing.Size(248, 24)
        Me.lblTitle.TabIndex = 33
        Me.lblTitle.Text = "Recommended Starter"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'dgResults
        '
        Me.dgResults.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dgResults.DataMember = ""
        Me.dgResults.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgResults.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgResults.Location = New System.Drawing.Point(8, 64)
        Me.dgResults.Name = "dgResults"
        Me.dgResults.Size = New System.Drawing.Size(248, 232)
        Me.dgResults.TabIndex = 31
        '
        'dgPlayerTeam
        '
        Me.dgPlayerTeam.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dgPlayerTeam.DataMember = ""
        Me.dgPlayerTeam.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgPlayerTeam.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgPlayerTeam.Location = New System.Drawing.Point(88, 384)
        Me.dgPlayerTeam.Name = "dgPlayerTeam"
        Me.dgPlayerTeam.Size = New System.Drawing.Size(744, 43)
        Me.dgPlayerTeam.TabIndex = 31
        '
        'dgComparePlayer
        '
        Me.dgComparePlayer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dgComparePlayer.DataMember = ""
        Me.dgComparePlayer.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgComparePlayer.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgComparePlayer.Location = New System.Drawing.Point(88, 464)
        Me.dgComparePlayer.Name = "dgComparePlayer"
        Me.dgComparePlayer.Size = New System.Drawing.Size(744, 43)
        Me.dgComparePlayer.TabIndex = 32
        '
        'frmCompare
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(920, 616)
        Me.Controls.Add(Me.dgComparePlayer)
        Me.Controls.Add(Me.dgPlayerTeam)
        Me.Controls.Add(Me.pbAnalysis)
        Me.Controls.Add(Me.dgCompare)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.dgTeam)
        Me.Controls.Add(Me.tcCompare)
        Me.Controls.Add(Me.cmbCompare)
        Me.Controls.Add(Me.cmbTeam)
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.btnAnalysis)
        Me.Controls.Add(Me.lblCompare)
        Me.Controls.Add(Me.lblTeam)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmCompare"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Text = "Form1"
        Me.tcCompare.ResumeLayout(False)
        CType(Me.dgTeam, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgCompare, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pbAnalysis.ResumeLayout(False)
        CType(Me.dgResults, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgPlayerTeam, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgComparePlayer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents lblCompare As System.Windows.Forms.Label
	Public WithEvents lblTeam As System.Windows.Forms.Label
    Friend WithEvents btnAnalysis As SolmeRex.PPZButton
    Friend WithEvents btnReset As SolmeRex.PPZButton
    Friend WithEvents cmbTeam As SolmeRex.PPZComboBox
    Friend WithEvents cmbCompare As SolmeRex.PPZComboBox
    Friend WithEvents tcCompare As System.Windows.Forms.TabControl
    Friend WithEvents tpStart As System.Windows.Forms.TabPage
    Friend WithEvents tpTrade As System.Windows.Forms.TabPage
    Friend WithEvents imlIcons As System.Windows.Forms.ImageList
    Friend WithEvents dgTeam As System.Windows.Forms.DataGrid
    Friend WithEvents dgCompare As System.Windows.Forms.DataGrid
    Friend WithEvents pbAnalysis As System.Windows.Forms.Panel
    Friend WithEvents dgResults As System.Windows.Forms.DataGrid
    Public WithEvents lblRecStarter As System.Windows.Forms.Label
    Public WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents btnClose As PPZCloseButton
    Public WithEvents txtTrade As System.Windows.Forms.TextBox
    Friend WithEvents dgPlayerTeam As System.Windows.Forms.DataGrid
    Friend WithEvents dgComparePlayer As System.Windows.Forms.DataGrid
#End Region
End Class
