Partial Class frmKeeper
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.lblKeeper = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.tsTeam = New SolmeRex.PPZTabStrip
        Me.btnADD = New SolmeRex.PPZButton
        Me.tsIndividual = New SolmeRex.PPZTabStrip
        Me.dgPlayer = New System.Windows.Forms.DataGrid
        Me.dgTeam = New System.Windows.Forms.DataGrid
        Me.dgAvail = New System.Windows.Forms.DataGrid
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.mnuDelete = New System.Windows.Forms.MenuItem
        Me.mnuDeleteAll = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.mnuUpdate = New System.Windows.Forms.MenuItem
        Me.mnuUpdateAll = New System.Windows.Forms.MenuItem
        Me.btnClose = New PPZCloseButton
        CType(Me.dgPlayer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgTeam, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgAvail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblKeeper
        '
        Me.lblKeeper.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.lblKeeper.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblKeeper.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblKeeper.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKeeper.Location = New System.Drawing.Point(8, 288)
        Me.lblKeeper.Name = "lblKeeper"
        Me.lblKeeper.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblKeeper.Size = New System.Drawing.Size(472, 17)
        Me.lblKeeper.TabIndex = 14
        Me.lblKeeper.Text = "TEAM KEEPER'S"
        Me.lblKeeper.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(384, 17)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "LEAGUE TEAMS"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'tsTeam
        '
        Me.tsTeam.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.tsTeam.Location = New System.Drawing.Point(416, 56)
        Me.tsTeam.Name = "tsTeam"
        Me.tsTeam.Size = New System.Drawing.Size(100, 168)
        Me.tsTeam.TabIndex = 15
        Me.tsTeam.TabKey = New String() {"QB", "RB", "WR", "TE", "K", "DEF"}
        Me.tsTeam.TabPosition = SolmeRex.PPZTabStrip.vTabPosition.vTabVertical
        Me.tsTeam.TabText = New String() {"QUARTERBACK", "RUNNING BACK", "WIDE RECEIVER", "TIGHT END", "KICKER", "DEFENSE"}
        Me.tsTeam.TabWidth = 100
        Me.tsTeam.TotalTabs = 6
        '
        'btnADD
        '
        Me.btnADD.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonForm
        Me.btnADD.Caption = "ADD KEEPERS"
        Me.btnADD.Location = New System.Drawing.Point(152, 552)
        Me.btnADD.Name = "btnADD"
        Me.btnADD.Size = New System.Drawing.Size(190, 39)
        Me.btnADD.TabIndex = 19
        '
        'tsIndividual
        '
        Me.tsIndividual.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.tsIndividual.Location = New System.Drawing.Point(416, 56)
        Me.tsIndividual.Name = "tsIndividual"
        Me.tsIndividual.Size = New System.Drawing.Size(100, 224)
        Me.tsIndividual.TabIndex = 22
        Me.tsIndividual.TabKey = New String() {"QB", "RB", "WR", "TE", "K", "DL", "LB", "DB"}
        Me.tsIndividual.TabPosition = SolmeRex.PPZTabStrip.vTabPosition.vTabVertical
        Me.tsIndividual.TabText = New String() {"QUARTERBACK", "RUNNING BACK", "WIDE RECEIVER", "TIGHT END", "KICKER", "DEF LINEMAN", "LINEBACKER", "SECONDARY"}
        Me.tsIndividual.TabWidth = 100
        Me.tsIndividual.TotalTabs = 8
        Me.tsIndividual.Visible = False
        '
        'dgPlayer
        '
        Me.dgPlayer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dgPlayer.DataMember = ""
        Me.dgPlayer.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgPlayer.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgPlayer.Location = New System.Drawing.Point(520, 56)
        Me.dgPlayer.Name = "dgPlayer"
        Me.dgPlayer.SelectionBackColor = System.Drawing.Color.Chartreuse
        Me.dgPlayer.Size = New System.Drawing.Size(400, 488)
        Me.dgPlayer.TabIndex = 23
        '
        'dgTeam
        '
        Me.dgTeam.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dgTeam.DataMember = ""
        Me.dgTeam.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgTeam.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgTeam.Location = New System.Drawing.Point(8, 56)
        Me.dgTeam.Name = "dgTeam"
        Me.dgTeam.Size = New System.Drawing.Size(376, 216)
        Me.dgTeam.TabIndex = 24
        '
        'dgAvail
        '
        Me.dgAvail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dgAvail.ContextMenu = Me.ContextMenu1
        Me.dgAvail.DataMember = ""
        Me.dgAvail.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgAvail.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgAvail.Location = New System.Drawing.Point(8, 312)
        Me.dgAvail.Name = "dgAvail"
        Me.dgAvail.Size = New System.Drawing.Size(488, 232)
        Me.dgAvail.TabIndex = 25
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuDelete, Me.mnuDeleteAll, Me.MenuItem3, Me.mnuUpdate, Me.mnuUpdateAll})
        '
        'mnuDelete
        '
        Me.mnuDelete.Index = 0
        Me.mnuDelete.Text = "DELETE CURRENTLY DRAFTED PLAYER"
        '
        'mnuDeleteAll
        '
        Me.mnuDeleteAll.Index = 1
        Me.mnuDeleteAll.Text = "DELETE ALL DRAFTED PLAYERS"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 2
        Me.MenuItem3.Text = "-"
        '
        'mnuUpdate
        '
        Me.mnuUpdate.Index = 3
        Me.mnuUpdate.Text = "UPDATE DRAFTED ROUND"
        '
        'mnuUpdateAll
        '
        Me.mnuUpdateAll.Index = 4
        Me.mnuUpdateAll.Text = "UPDATE ALL DRAFTED ROUNDS"
        '
        'btnClose
        '
        Me.btnClose.ButtonType = PPZCloseButton.ButtonImageType.ButtonClose
        Me.btnClose.Location = New System.Drawing.Point(880, 2)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(38, 38)
        Me.btnClose.TabIndex = 26
        '
        'frmKeeper
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(920, 616)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.dgAvail)
        Me.Controls.Add(Me.dgTeam)
        Me.Controls.Add(Me.dgPlayer)
        Me.Controls.Add(Me.tsIndividual)
        Me.Controls.Add(Me.btnADD)
        Me.Controls.Add(Me.tsTeam)
        Me.Controls.Add(Me.lblKeeper)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmKeeper"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Text = "Form1"
        CType(Me.dgPlayer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgTeam, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgAvail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents lblKeeper As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnADD As SolmeRex.PPZButton
    Friend WithEvents tsTeam As SolmeRex.PPZTabStrip
    Friend WithEvents tsIndividual As SolmeRex.PPZTabStrip
    Friend WithEvents dgTeam As System.Windows.Forms.DataGrid
    Friend WithEvents dgAvail As System.Windows.Forms.DataGrid
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuDelete As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDeleteAll As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuUpdate As System.Windows.Forms.MenuItem
    Friend WithEvents mnuUpdateAll As System.Windows.Forms.MenuItem
    Friend WithEvents dgPlayer As System.Windows.Forms.DataGrid
    Friend WithEvents btnClose As PPZCloseButton
#End Region
End Class
