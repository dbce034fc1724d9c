Partial Friend Class frmDraft
    Inherits System.Windows.Forms.Form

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

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmDraft))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.tsTeam = New SolmeRex.PPZTabStrip
        Me.tsIndividual = New SolmeRex.PPZTabStrip
        Me.tvTeam = New System.Windows.Forms.TreeView
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.banWait = New SolmeRex.PPZBanner
        Me.btnLookup = New SolmeRex.PPZButton
        Me.btnPrep = New SolmeRex.PPZButton
        Me.btnStartDraft = New SolmeRex.PPZButton
        Me.btnClearDraft = New SolmeRex.PPZButton
        Me.btnMock = New SolmeRex.PPZButton
        Me.dgPlayer = New System.Windows.Forms.DataGrid
        Me.btnClose = New PPZCloseButton
        Me.lblTime = New System.Windows.Forms.Label
        Me.imgClock = New System.Windows.Forms.ImageList(Me.components)
        Me.lblTeam = New System.Windows.Forms.Label
        Me.dgProjected = New System.Windows.Forms.DataGrid
        Me.btnAdjust = New SolmeRex.PPZButton
        Me.lblStat = New System.Windows.Forms.Label
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.mnuDelete = New System.Windows.Forms.MenuItem
        CType(Me.dgPlayer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgProjected, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'tsTeam
        '
        Me.tsTeam.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.tsTeam.Location = New System.Drawing.Point(16, 64)
        Me.tsTeam.Name = "tsTeam"
        Me.tsTeam.Size = New System.Drawing.Size(100, 168)
        Me.tsTeam.TabIndex = 24
        Me.tsTeam.TabKey = New String() {"QB", "RB", "WR", "TE", "K", "DEF"}
        Me.tsTeam.TabPosition = SolmeRex.PPZTabStrip.vTabPosition.vTabVertical
        Me.tsTeam.TabText = New String() {"QUARTERBACK", "RUNNING BACK", "WIDE RECEIVER", "TIGHT END", "KICKER", "DEFENSE"}
        Me.tsTeam.TabWidth = 100
        Me.tsTeam.TotalTabs = 6
        '
        'tsIndividual
        '
        Me.tsIndividual.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.tsIndividual.Location = New System.Drawing.Point(16, 56)
        Me.tsIndividual.Name = "tsIndividual"
        Me.tsIndividual.Size = New System.Drawing.Size(100, 224)
        Me.tsIndividual.TabIndex = 23
        Me.tsIndividual.TabKey = New String() {"QB", "RB", "WR", "TE", "K", "DL", "LB", "DB"}
        Me.tsIndividual.TabPosition = SolmeRex.PPZTabStrip.vTabPosition.vTabVertical
        Me.tsIndividual.TabText = New String() {"QUARTERBACK", "RUNNING BACK", "WIDE RECEIVER", "TIGHT END", "KICKER", "DEF LINEMAN", "LINEBACKER", "SECONDARY"}
        Me.tsIndividual.TabWidth = 100
        Me.tsIndividual.TotalTabs = 8
        Me.tsIndividual.Visible = False
        '
        'tvTeam
        '
        Me.tvTeam.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tvTeam.ContextMenu = Me.ContextMenu1
        Me.tvTeam.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tvTeam.FullRowSelect = True
        Me.tvTeam.HideSelection = False
        Me.tvTeam.ImageList = Me.ImageList1
        Me.tvTeam.Indent = 34
        Me.tvTeam.ItemHeight = 20
        Me.tvTeam.Location = New System.Drawing.Point(624, 48)
        Me.tvTeam.Name = "tvTeam"
        Me.tvTeam.ShowPlusMinus = False
        Me.tvTeam.ShowRootLines = False
        Me.tvTeam.Size = New System.Drawing.Size(272, 477)
        Me.tvTeam.TabIndex = 6
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(31, 20)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'banWait
        '
        Me.banWait.Location = New System.Drawing.Point(287, 207)
        Me.banWait.Name = "banWait"
        Me.banWait.Size = New System.Drawing.Size(347, 203)
        Me.banWait.TabIndex = 7
        Me.banWait.Visible = False
        '
        'btnLookup
        '
        Me.btnLookup.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonForm
        Me.btnLookup.Caption = "PLAYER LOOKUP"
        Me.btnLookup.Location = New System.Drawing.Point(416, 576)
        Me.btnLookup.Name = "btnLookup"
        Me.btnLookup.Size = New System.Drawing.Size(190, 39)
        Me.btnLookup.TabIndex = 8
        '
        'btnPrep
        '
        Me.btnPrep.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonForm
        Me.btnPrep.Caption = "PREP DRAFT"
        Me.btnPrep.Location = New System.Drawing.Point(16, 536)
        Me.btnPrep.Name = "btnPrep"
        Me.btnPrep.Size = New System.Drawing.Size(190, 39)
        Me.btnPrep.TabIndex = 9
        '
        'btnStartDraft
        '
        Me.btnStartDraft.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonForm
        Me.btnStartDraft.Caption = "START DRAFT"
        Me.btnStartDraft.Location = New System.Drawing.Point(16, 576)
        Me.btnStartDraft.Name = "btnStartDraft"
        Me.btnStartDraft.Size = New System.Drawing.Size(190, 39)
        Me.btnStartDraft.TabIndex = 10
        '
        'btnClearDraft
        '
        Me.btnClearDraft.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonForm
        Me.btnClearDraft.Caption = "CLEAR DRAFT"
        Me.btnClearDraft.Location = New System.Drawing.Point(216, 576)
        Me.btnClearDraft.Name = "btnClearDraft"
        Me.btnClearDraft.Size = New System.Drawing.Size(190, 39)
        Me.btnClearDraft.TabIndex = 11
        '
        'btnMock
        '
        Me.btnMock.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonForm
        Me.btnMock.Caption = "MOCK DRAFT"
        Me.btnMock.Location = New System.Drawing.Point(216, 536)
        Me.btnMock.Name = "btnMock"
        Me.btnMock.Size = New System.Drawing.Size(190, 39)
        Me.btnMock.TabIndex = 12
        '
        'dgPlayer
        '
        Me.dgPlayer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dgPlayer.CaptionFont = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgPlayer.DataMember = ""
        Me.dgPlayer.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgPlayer.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgPlayer.Location = New System.Drawing.Point(120, 48)
        Me.dgPlayer.Name = "dgPlayer"
        Me.dgPlayer.Size = New System.Drawing.Size(504, 477)
        Me.dgPlayer.TabIndex = 26
        '
        'btnClose
        '
        Me.btnClose.ButtonType = PPZCloseButton.ButtonImageType.ButtonClose
        Me.btnClose.Location = New System.Drawing.Point(880, 2)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(38, 38)
        Me.btnClose.TabIndex = 27
        '
        'lblTime
        '
        Me.lblTime.BackColor = System.Drawing.Color.FromArgb(CType(CType(120, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.lblTime.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTime.ImageIndex = 0
        Me.lblTime.ImageList = Me.imgClock
        Me.lblTime.Location = New System.Drawing.Point(833, 497)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(63, 27)
        Me.lblTime.TabIndex = 29
        Me.lblTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblTime.Visible = False
        '
        'imgClock
        '
        Me.imgClock.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imgClock.ImageSize = New System.Drawing.Size(63, 27)
        Me.imgClock.ImageStream = CType(resources.GetObject("imgClock.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgClock.TransparentColor = System.Drawing.Color.Transparent
        '
        'lblTeam
        '
        Me.lblTeam.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTeam.Image = CType(resources.GetObject("lblTeam.Image"), System.Drawing.Image)
        Me.lblTeam.Location = New System.Drawing.Point(625, 497)
        Me.lblTeam.Name = "lblTeam"
        Me.lblTeam.Size = New System.Drawing.Size(208, 27)
        Me.lblTeam.TabIndex = 30
        Me.lblTeam.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblTeam.Visible = False
        '
        'dgProjected
        '
        Me.dgProjected.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dgProjected.DataMember = ""
        Me.dgProjected.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgProjected.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgProjected.Location = New System.Drawing.Point(120, 5)
        Me.dgProjected.Name = "dgProjected"
        Me.dgProjected.Size = New System.Drawing.Size(744, 43)
        Me.dgProjected.TabIndex = 31
        '
        'btnAdjust
        '
        Me.btnAdjust.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonForm
        Me.btnAdjust.Caption = "ADJUST RANK ORDER"
        Me.btnAdjust.Location = New System.Drawing.Point(416, 536)
        Me.btnAdjust.Name = "btnAdjust"
        Me.btnAdjust.Size = New System.Drawing.Size(190, 39)
        Me.btnAdjust.TabIndex = 32
        '
        'lblStat
        '
        Me.lblStat.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStat.Location = New System.Drawing.Point(38, 8)
        Me.lblStat.Name = "lblStat"
        Me.lblStat.Size = New System.Drawing.Size(80, 32)
        Me.lblStat.TabIndex = 33
        Me.lblStat.Text = "PROJECTED STATS"
        Me.lblStat.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuDelete})
        '
        'mnuDelete
        '
        Me.mnuDelete.Index = 0
        Me.mnuDelete.Text = "DELETE PLAYER"
        '
        'frmDraft
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(920, 616)
        Me.Controls.Add(Me.lblStat)
        Me.Controls.Add(Me.btnAdjust)
        Me.Controls.Add(Me.dgProjected)
        Me.Controls.Add(Me.lblTeam)
        Me.Controls.Add(Me.lblTime)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.dgPlayer)
        Me.Controls.Add(Me.btnMock)
        Me.Controls.Add(Me.btnClearDraft)
        Me.Controls.Add(Me.btnStartDraft)
        Me.Controls.Add(Me.btnPrep)
        Me.Controls.Add(Me.btnLookup)
        Me.Controls.Add(Me.banWait)
        Me.Controls.Add(Me.tvTeam)
        Me.Controls.Add(Me.tsTeam)
        Me.Controls.Add(Me.tsIndividual)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmDraft"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Text = "Form1"
        CType(Me.dgPlayer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgProjected, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents Timer1 As System.Windows.Forms.Timer
#End Region
    Friend WithEvents tsIndividual As SolmeRex.PPZTabStrip
    Friend WithEvents tvTeam As System.Windows.Forms.TreeView
    Friend WithEvents tsTeam As SolmeRex.PPZTabStrip
    Friend WithEvents btnLookup As SolmeRex.PPZButton
    Friend WithEvents btnPrep As SolmeRex.PPZButton
    Friend WithEvents btnMock As SolmeRex.PPZButton
    Friend WithEvents banWait As SolmeRex.PPZBanner
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents dgPlayer As System.Windows.Forms.DataGrid
    Friend WithEvents btnClose As PPZCloseButton
    Friend WithEvents lblTime As System.Windows.Forms.Label
    Friend WithEvents lblTeam As System.Windows.Forms.Label
    Friend WithEvents dgProjected As System.Windows.Forms.DataGrid
    Friend WithEvents btnAdjust As SolmeRex.PPZButton
    Friend WithEvents lblStat As System.Windows.Forms.Label
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuDelete As System.Windows.Forms.MenuItem
    Friend WithEvents btnClearDraft As SolmeRex.PPZButton
    Friend WithEvents btnStartDraft As SolmeRex.PPZButton
    Friend WithEvents imgClock As System.Windows.Forms.ImageList
End Class
