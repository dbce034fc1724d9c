Partial Class frmParent
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmParent))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.pnForm = New System.Windows.Forms.Panel
        Me.btnEnd = New PPZCloseButton
        Me.imgMenu = New System.Windows.Forms.PictureBox
        Me.pnlMenu = New System.Windows.Forms.Panel
        Me.mnuItem12 = New SolmeRex.PPZButton
        Me.mnuItem11 = New SolmeRex.PPZButton
        Me.mnuItem10 = New SolmeRex.PPZButton
        Me.mnuItem9 = New SolmeRex.PPZButton
        Me.mnuItem8 = New SolmeRex.PPZButton
        Me.mnuItem7 = New SolmeRex.PPZButton
        Me.mnuItem6 = New SolmeRex.PPZButton
        Me.mnuItem5 = New SolmeRex.PPZButton
        Me.mnuItem4 = New SolmeRex.PPZButton
        Me.mnuItem3 = New SolmeRex.PPZButton
        Me.mnuItem2 = New SolmeRex.PPZButton
        Me.mnuItem1 = New SolmeRex.PPZButton
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.MenuItem12 = New System.Windows.Forms.MenuItem
        Me.pnlMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.ContextMenu = Me.ContextMenu1
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.HelpProvider1.SetShowHelp(Me.PictureBox1, True)
        Me.PictureBox1.Size = New System.Drawing.Size(1024, 768)
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem2, Me.MenuItem3, Me.MenuItem4, Me.MenuItem5, Me.MenuItem6, Me.MenuItem7, Me.MenuItem8, Me.MenuItem10, Me.MenuItem9, Me.MenuItem11, Me.MenuItem12})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.Text = "LEAGUE SETUP"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.Text = "TEAM SETUP"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 2
        Me.MenuItem3.Text = "SCORE SETUP"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 3
        Me.MenuItem4.Text = "REPORTING"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 4
        Me.MenuItem5.Text = "DEPTH CHART"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 5
        Me.MenuItem6.Text = "DRAFTING"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 6
        Me.MenuItem7.Text = "ANALYSIS"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 7
        Me.MenuItem8.Text = "KEEPER"
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 8
        Me.MenuItem10.Text = "PDA SETUP"
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 9
        Me.MenuItem9.Text = "ABOUT TELRILIO"
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 10
        Me.MenuItem11.Text = "STAT UPDATES"
        '
        'pnForm
        '
        Me.pnForm.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.pnForm.ContextMenu = Me.ContextMenu1
        Me.pnForm.Location = New System.Drawing.Point(52, 104)
        Me.pnForm.Name = "pnForm"
        Me.HelpProvider1.SetShowHelp(Me.pnForm, True)
        Me.pnForm.Size = New System.Drawing.Size(920, 616)
        Me.pnForm.TabIndex = 2
        '
        'btnEnd
        '
        Me.btnEnd.ButtonType = PPZCloseButton.ButtonImageType.ButtonExit
        Me.btnEnd.Location = New System.Drawing.Point(968, 12)
        Me.btnEnd.Name = "btnEnd"
        Me.btnEnd.Size = New System.Drawing.Size(43, 32)
        Me.btnEnd.TabIndex = 6
        Me.btnEnd.TabStop = False
        '
        'imgMenu
        '
        Me.imgMenu.Image = CType(resources.GetObject("imgMenu.Image"), System.Drawing.Image)
        Me.imgMenu.Location = New System.Drawing.Point(50, 66)
        Me.imgMenu.Name = "imgMenu"
        Me.HelpProvider1.SetShowHelp(Me.imgMenu, True)
        Me.imgMenu.Size = New System.Drawing.Size(125, 30)
        Me.imgMenu.TabIndex = 8
        Me.imgMenu.TabStop = False
        '
        'pnlMenu
        '
        Me.pnlMenu.AutoScroll = True
        Me.pnlMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.pnlMenu.Controls.Add(Me.mnuItem12)
        Me.pnlMenu.Controls.Add(Me.mnuItem11)
        Me.pnlMenu.Controls.Add(Me.mnuItem10)
        Me.pnlMenu.Controls.Add(Me.mnuItem9)
        Me.pnlMenu.Controls.Add(Me.mnuItem8)
        Me.pnlMenu.Controls.Add(Me.mnuItem7)
        Me.pnlMenu.Controls.Add(Me.mnuItem6)
        Me.pnlMenu.Controls.Add(Me.mnuItem5)
        Me.pnlMenu.Controls.Add(Me.mnuItem4)
        Me.pnlMenu.Controls.Add(Me.mnuItem3)
        Me.pnlMenu.Controls.Add(Me.mnuItem2)
        Me.pnlMenu.Controls.Add(Me.mnuItem1)
        Me.pnlMenu.Location = New System.Drawing.Point(41, 103)
        Me.pnlMenu.Name = "pnlMenu"
        Me.pnlMenu.Size = New System.Drawing.Size(198, 324)
        Me.pnlMenu.TabIndex = 10
        Me.pnlMenu.Visible = False
        '
        'mnuItem12
        '
        Me.mnuItem12.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonMenu
        Me.mnuItem12.Caption = "HELP"
        Me.mnuItem12.Location = New System.Drawing.Point(0, 296)
        Me.mnuItem12.Name = "mnuItem12"
        Me.HelpProvider1.SetShowHelp(Me.mnuItem12, True)
        Me.mnuItem12.Size = New System.Drawing.Size(198, 27)
        Me.mnuItem12.TabIndex = 11
        '
        'mnuItem11
        '
        Me.mnuItem11.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonMenu
        Me.mnuItem11.Caption = "STAT UPDATES"
        Me.mnuItem11.Location = New System.Drawing.Point(0, 270)
        Me.mnuItem11.Name = "mnuItem11"
        Me.HelpProvider1.SetShowHelp(Me.mnuItem11, True)
        Me.mnuItem11.Size = New System.Drawing.Size(198, 27)
        Me.mnuItem11.TabIndex = 10
        '
        'mnuItem10
        '
        Me.mnuItem10.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonMenu
        Me.mnuItem10.Caption = "PDA SETUP"
        Me.mnuItem10.Location = New System.Drawing.Point(0, 216)
        Me.mnuItem10.Name = "mnuItem10"
        Me.HelpProvider1.SetShowHelp(Me.mnuItem10, True)
        Me.mnuItem10.Size = New System.Drawing.Size(198, 27)
        Me.mnuItem10.TabIndex = 8
        '
        'mnuItem9
        '
        Me.mnuItem9.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonMenu
        Me.mnuItem9.Caption = "ABOUT TELRILIO"
        Me.mnuItem9.Location = New System.Drawing.Point(0, 243)
        Me.mnuItem9.Name = "mnuItem9"
        Me.HelpProvider1.SetShowHelp(Me.mnuItem9, True)
        Me.mnuItem9.Size = New System.Drawing.Size(198, 27)
        Me.mnuItem9.TabIndex = 9
        '
        'mnuItem8
        '
        Me.mnuItem8.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.mnuItem8.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonMenu
        Me.mnuItem8.Caption = "ANALYSIS"
        Me.mnuItem8.Location = New System.Drawing.Point(0, 189)
        Me.mnuItem8.Name = "mnuItem8"
        Me.HelpProvider1.SetShowHelp(Me.mnuItem8, True)
        Me.mnuItem8.Size = New System.Drawing.Size(198, 27)
        Me.mnuItem8.TabIndex = 7
        '
        'mnuItem7
        '
        Me.mnuItem7.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.mnuItem7.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonMenu
        Me.mnuItem7.Caption = "REPORTS"
        Me.mnuItem7.Location = New System.Drawing.Point(0, 162)
        Me.mnuItem7.Name = "mnuItem7"
        Me.HelpProvider1.SetShowHelp(Me.mnuItem7, True)
        Me.mnuItem7.Size = New System.Drawing.Size(198, 27)
        Me.mnuItem7.TabIndex = 6
        '
        'mnuItem6
        '
        Me.mnuItem6.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.mnuItem6.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonMenu
        Me.mnuItem6.Caption = "DRAFTING"
        Me.mnuItem6.Location = New System.Drawing.Point(0, 135)
        Me.mnuItem6.Name = "mnuItem6"
        Me.HelpProvider1.SetShowHelp(Me.mnuItem6, True)
        Me.mnuItem6.Size = New System.Drawing.Size(198, 27)
        Me.mnuItem6.TabIndex = 5
        '
        'mnuItem5
        '
        Me.mnuItem5.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.mnuItem5.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonMenu
        Me.mnuItem5.Caption = "KEEPER"
        Me.mnuItem5.Location = New System.Drawing.Point(0, 108)
        Me.mnuItem5.Name = "mnuItem5"
        Me.HelpProvider1.SetShowHelp(Me.mnuItem5, True)
        Me.mnuItem5.Size = New System.Drawing.Size(198, 27)
        Me.mnuItem5.TabIndex = 4
        '
        'mnuItem4
        '
        Me.mnuItem4.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.mnuItem4.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonMenu
        Me.mnuItem4.Caption = "DEPTH CHART"
        Me.mnuItem4.Location = New System.Drawing.Point(0, 81)
        Me.mnuItem4.Name = "mnuItem4"
        Me.HelpProvider1.SetShowHelp(Me.mnuItem4, True)
        Me.mnuItem4.Size = New System.Drawing.Size(198, 27)
        Me.mnuItem4.TabIndex = 3
        '
        'mnuItem3
        '
        Me.mnuItem3.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.mnuItem3.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonMenu
        Me.mnuItem3.Caption = "SCORE SETUP"
        Me.mnuItem3.Location = New System.Drawing.Point(0, 54)
        Me.mnuItem3.Name = "mnuItem3"
        Me.HelpProvider1.SetShowHelp(Me.mnuItem3, True)
        Me.mnuItem3.Size = New System.Drawing.Size(198, 27)
        Me.mnuItem3.TabIndex = 2
        '
        'mnuItem2
        '
        Me.mnuItem2.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.mnuItem2.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonMenu
        Me.mnuItem2.Caption = "TEAM SETUP"
        Me.mnuItem2.Location = New System.Drawing.Point(0, 27)
        Me.mnuItem2.Name = "mnuItem2"
        Me.HelpProvider1.SetShowHelp(Me.mnuItem2, True)
        Me.mnuItem2.Size = New System.Drawing.Size(198, 27)
        Me.mnuItem2.TabIndex = 1
        '
        'mnuItem1
        '
        Me.mnuItem1.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.mnuItem1.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonMenu
        Me.mnuItem1.Caption = "LEAGUE SETUP"
        Me.mnuItem1.Location = New System.Drawing.Point(0, 0)
        Me.mnuItem1.Name = "mnuItem1"
        Me.HelpProvider1.SetShowHelp(Me.mnuItem1, True)
        Me.mnuItem1.Size = New System.Drawing.Size(198, 27)
        Me.mnuItem1.TabIndex = 0
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = ""
        '
        'MenuItem12
        '
        Me.MenuItem12.Index = 11
        Me.MenuItem12.Text = "HELP"
        '
        'frmParent
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.Controls.Add(Me.pnlMenu)
        Me.Controls.Add(Me.imgMenu)
        Me.Controls.Add(Me.btnEnd)
        Me.Controls.Add(Me.pnForm)
        Me.Controls.Add(Me.PictureBox1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Name = "frmParent"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TelriLio"
        Me.pnlMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents mnuItem5 As SolmeRex.PPZButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents mnuItem6 As SolmeRex.PPZButton
    Friend WithEvents mnuItem7 As SolmeRex.PPZButton
    Friend WithEvents mnuItem8 As SolmeRex.PPZButton
    Friend WithEvents mnuItem3 As SolmeRex.PPZButton
    Friend WithEvents mnuItem2 As SolmeRex.PPZButton
    Friend WithEvents mnuItem9 As SolmeRex.PPZButton
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuItem1 As SolmeRex.PPZButton
    Friend WithEvents mnuItem10 As SolmeRex.PPZButton
    Friend WithEvents mnuItem11 As SolmeRex.PPZButton
    Friend WithEvents imgMenu As System.Windows.Forms.PictureBox
    Public WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents mnuItem12 As SolmeRex.PPZButton
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents pnlMenu As System.Windows.Forms.Panel
    Friend WithEvents pnForm As System.Windows.Forms.Panel
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuItem4 As SolmeRex.PPZButton
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents btnEnd As PPZCloseButton
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
End Class
