Partial Class frmLogin
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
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
	Public WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents txtLogin As SolmeRex.PPZTextBox
	Friend WithEvents btnBrowseLeague As SolmeRex.PPZButton
	Friend WithEvents btnCreateLeague As SolmeRex.PPZButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents flashplayer As AxShockwaveFlashObjects.AxShockwaveFlash
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmLogin))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtLogin = New SolmeRex.PPZTextBox()
        Me.btnBrowseLeague = New SolmeRex.PPZButton()
        Me.btnCreateLeague = New SolmeRex.PPZButton()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.flashplayer = New AxShockwaveFlashObjects.AxShockwaveFlash()
        CType(Me.flashplayer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(232, 488)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(72, 27)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "LOGIN:"
        '
        'txtLogin
        '
        Me.txtLogin.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtLogin.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLogin.Location = New System.Drawing.Point(328, 488)
        Me.txtLogin.MaxLength = 10
        Me.txtLogin.Name = "txtLogin"
        Me.txtLogin.Numeric = False
        Me.txtLogin.Size = New System.Drawing.Size(368, 20)
        Me.txtLogin.TabIndex = 0
        Me.txtLogin.Text = ""
        '
        'btnBrowseLeague
        '
        Me.btnBrowseLeague.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonForm
        Me.btnBrowseLeague.Caption = "BROWSE LEAGUE"
        Me.btnBrowseLeague.Location = New System.Drawing.Point(465, 528)
        Me.btnBrowseLeague.Name = "btnBrowseLeague"
        Me.btnBrowseLeague.Size = New System.Drawing.Size(190, 39)
        Me.btnBrowseLeague.TabIndex = 2
        '
        'btnCreateLeague
        '
        Me.btnCreateLeague.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonForm
        Me.btnCreateLeague.Caption = "CREATE LEAGUE"
        Me.btnCreateLeague.Location = New System.Drawing.Point(265, 528)
        Me.btnCreateLeague.Name = "btnCreateLeague"
        Me.btnCreateLeague.Size = New System.Drawing.Size(190, 39)
        Me.btnCreateLeague.TabIndex = 1
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(18, 56)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(900, 74)
        Me.PictureBox1.TabIndex = 3
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(18, 352)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(900, 94)
        Me.PictureBox2.TabIndex = 4
        Me.PictureBox2.TabStop = False
        '
        'flashplayer
        '
        Me.flashplayer.Enabled = True
        Me.flashplayer.Location = New System.Drawing.Point(18, 130)
        Me.flashplayer.Name = "flashplayer"
        Me.flashplayer.OcxState = CType(resources.GetObject("flashplayer.OcxState"), System.Windows.Forms.AxHost.State)
        Me.flashplayer.Size = New System.Drawing.Size(850, 216)
        Me.flashplayer.TabIndex = 5
        '
        'frmLogin
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(920, 616)
        Me.Controls.Add(Me.flashplayer)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.btnCreateLeague)
        Me.Controls.Add(Me.btnBrowseLeague)
        Me.Controls.Add(Me.txtLogin)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Location = New System.Drawing.Point(4, 30)
        Me.Name = "frmLogin"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Text = "Form1"
        CType(Me.flashplayer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
