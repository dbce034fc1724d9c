Partial Class frmDepthChart
#Region "Windows Form Designer generated code "
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.fraDefense = New System.Windows.Forms.GroupBox
        Me.dgLCB = New System.Windows.Forms.DataGrid
        Me.dgSS = New System.Windows.Forms.DataGrid
        Me.dgFS = New System.Windows.Forms.DataGrid
        Me.dgRCB = New System.Windows.Forms.DataGrid
        Me.dgLB1 = New System.Windows.Forms.DataGrid
        Me.dgLB2 = New System.Windows.Forms.DataGrid
        Me.dgLB3 = New System.Windows.Forms.DataGrid
        Me.dgLB4 = New System.Windows.Forms.DataGrid
        Me.dgDL4 = New System.Windows.Forms.DataGrid
        Me.dgDL1 = New System.Windows.Forms.DataGrid
        Me.dgDL2 = New System.Windows.Forms.DataGrid
        Me.dgDL3 = New System.Windows.Forms.DataGrid
        Me.fraOffense = New System.Windows.Forms.GroupBox
        Me.dgFB = New System.Windows.Forms.DataGrid
        Me.dgRB = New System.Windows.Forms.DataGrid
        Me.dgK = New System.Windows.Forms.DataGrid
        Me.dgWR1 = New System.Windows.Forms.DataGrid
        Me.dgWR2 = New System.Windows.Forms.DataGrid
        Me.dgTE = New System.Windows.Forms.DataGrid
        Me.dgQB = New System.Windows.Forms.DataGrid
        Me.lblByeWeek = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbTeams = New SolmeRex.PPZComboBox
        Me.banner = New SolmeRex.PPZBanner
        Me.btnClose = New PPZCloseButton
        Me.fraDefense.SuspendLayout()
        CType(Me.dgLCB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgSS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgFS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgRCB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgLB1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgLB2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgLB3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgLB4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgDL4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgDL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgDL2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgDL3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraOffense.SuspendLayout()
        CType(Me.dgFB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgRB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgWR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgWR2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgTE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgQB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fraDefense
        '
        Me.fraDefense.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.fraDefense.Controls.Add(Me.dgLCB)
        Me.fraDefense.Controls.Add(Me.dgSS)
        Me.fraDefense.Controls.Add(Me.dgFS)
        Me.fraDefense.Controls.Add(Me.dgRCB)
        Me.fraDefense.Controls.Add(Me.dgLB1)
        Me.fraDefense.Controls.Add(Me.dgLB2)
        Me.fraDefense.Controls.Add(Me.dgLB3)
        Me.fraDefense.Controls.Add(Me.dgLB4)
        Me.fraDefense.Controls.Add(Me.dgDL4)
        Me.fraDefense.Controls.Add(Me.dgDL1)
        Me.fraDefense.Controls.Add(Me.dgDL2)
        Me.fraDefense.Controls.Add(Me.dgDL3)
        Me.fraDefense.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraDefense.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraDefense.Location = New System.Drawing.Point(8, 264)
        Me.fraDefense.Name = "fraDefense"
        Me.fraDefense.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraDefense.Size = New System.Drawing.Size(864, 352)
        Me.fraDefense.TabIndex = 15
        Me.fraDefense.TabStop = False
        Me.fraDefense.Text = "Defensive Depth Chart"
        '
        'dgLCB
        '
        Me.dgLCB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dgLCB.CaptionFont = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgLCB.CaptionText = "           LEFT CORNER BACK"
        Me.dgLCB.DataMember = ""
        Me.dgLCB.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgLCB.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgLCB.Location = New System.Drawing.Point(8, 236)
        Me.dgLCB.Name = "dgLCB"
        Me.dgLCB.PreferredRowHeight = 10
        Me.dgLCB.Size = New System.Drawing.Size(208, 111)
        Me.dgLCB.TabIndex = 73
        Me.dgLCB.TabStop = False
        '
        'dgSS
        '
        Me.dgSS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dgSS.CaptionFont = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgSS.CaptionText = "              STRONG SAFETY"
        Me.dgSS.DataMember = ""
        Me.dgSS.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgSS.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgSS.Location = New System.Drawing.Point(216, 236)
        Me.dgSS.Name = "dgSS"
        Me.dgSS.PreferredRowHeight = 10
        Me.dgSS.Size = New System.Drawing.Size(208, 111)
        Me.dgSS.TabIndex = 72
        Me.dgSS.TabStop = False
        '
        'dgFS
        '
        Me.dgFS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dgFS.CaptionFont = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgFS.CaptionText = "                  FREE SAFETY"
        Me.dgFS.DataMember = ""
        Me.dgFS.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgFS.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgFS.Location = New System.Drawing.Point(424, 236)
        Me.dgFS.Name = "dgFS"
        Me.dgFS.PreferredRowHeight = 10
        Me.dgFS.Size = New System.Drawing.Size(208, 111)
        Me.dgFS.TabIndex = 71
        Me.dgFS.TabStop = False
        '
        'dgRCB
        '
        Me.dgRCB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dgRCB.CaptionFont = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgRCB.CaptionText = "          RIGHT CORNER BACK"
        Me.dgRCB.DataMember = ""
        Me.dgRCB.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgRCB.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgRCB.Location = New System.Drawing.Point(632, 236)
        Me.dgRCB.Name = "dgRCB"
        Me.dgRCB.PreferredRowHeight = 10
        Me.dgRCB.Size = New System.Drawing.Size(208, 111)
        Me.dgRCB.TabIndex = 70
        Me.dgRCB.TabStop = False
        '
        'dgLB1
        '
        Me.dgLB1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dgLB1.CaptionFont = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgLB1.CaptionText = "     LEFT OUTSIDE LINEBACKER"
        Me.dgLB1.DataMember = ""
        Me.dgLB1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgLB1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgLB1.Location = New System.Drawing.Point(8, 126)
        Me.dgLB1.Name = "dgLB1"
        Me.dgLB1.PreferredRowHeight = 10
        Me.dgLB1.Size = New System.Drawing.Size(208, 111)
        Me.dgLB1.TabIndex = 69
        Me.dgLB1.TabStop = False
        '
        'dgLB2
        '
        Me.dgLB2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dgLB2.CaptionFont = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgLB2.CaptionText = "      LEFT INSIDE LINEBACKER"
        Me.dgLB2.DataMember = ""
        Me.dgLB2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgLB2.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgLB2.Location = New System.Drawing.Point(216, 126)
        Me.dgLB2.Name = "dgLB2"
        Me.dgLB2.PreferredRowHeight = 10
        Me.dgLB2.Size = New System.Drawing.Size(208, 111)
        Me.dgLB2.TabIndex = 68
        Me.dgLB2.TabStop = False
        '
        'dgLB3
        '
        Me.dgLB3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dgLB3.CaptionFont = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgLB3.CaptionText = "     RIGHT INSIDE LINEBACKER"
        Me.dgLB3.DataMember = ""
        Me.dgLB3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgLB3.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgLB3.Location = New System.Drawing.Point(424, 126)
        Me.dgLB3.Name = "dgLB3"
        Me.dgLB3.PreferredRowHeight = 10
        Me.dgLB3.Size = New System.Drawing.Size(208, 111)
        Me.dgLB3.TabIndex = 67
        Me.dgLB3.TabStop = False
        '
        'dgLB4
        '
        Me.dgLB4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dgLB4.CaptionFont = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgLB4.CaptionText = "   RIGHT OUTSIDE LINEBACKER"
        Me.dgLB4.DataMember = ""
        Me.dgLB4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgLB4.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgLB4.Location = New System.Drawing.Point(632, 126)
        Me.dgLB4.Name = "dgLB4"
        Me.dgLB4.PreferredRowHeight = 10
        Me.dgLB4.Size = New System.Drawing.Size(208, 111)
        Me.dgLB4.TabIndex = 66
        Me.dgLB4.TabStop = False
        '
        'dgDL4
        '
        Me.dgDL4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dgDL4.CaptionFont = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgDL4.CaptionText = "         RIGHT DEFENSIVE END"
        Me.dgDL4.DataMember = ""
        Me.dgDL4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgDL4.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgDL4.Location = New System.Drawing.Point(632, 16)
        Me.dgDL4.Name = "dgDL4"
        Me.dgDL4.PreferredRowHeight = 10
        Me.dgDL4.Size = New System.Drawing.Size(208, 111)
        Me.dgDL4.TabIndex = 65
        Me.dgDL4.TabStop = False
        '
        'dgDL1
        '
        Me.dgDL1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dgDL1.CaptionFont = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgDL1.CaptionText = "          LEFT DEFENSIVE END"
        Me.dgDL1.DataMember = ""
        Me.dgDL1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgDL1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgDL1.Location = New System.Drawing.Point(8, 16)
        Me.dgDL1.Name = "dgDL1"
        Me.dgDL1.PreferredRowHeight = 10
        Me.dgDL1.Size = New System.Drawing.Size(208, 111)
        Me.dgDL1.TabIndex = 64
        Me.dgDL1.TabStop = False
        '
        'dgDL2
        '
        Me.dgDL2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dgDL2.CaptionFont = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgDL2.CaptionText = "      LEFT DEFENSIVE TACKLE"
        Me.dgDL2.DataMember = ""
        Me.dgDL2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgDL2.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgDL2.Location = New System.Drawing.Point(216, 16)
        Me.dgDL2.Name = "dgDL2"
        Me.dgDL2.PreferredRowHeight = 10
        Me.dgDL2.Size = New System.Drawing.Size(208, 111)
        Me.dgDL2.TabIndex = 63
        Me.dgDL2.TabStop = False
        '
        'dgDL3
        '
        Me.dgDL3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dgDL3.CaptionFont = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgDL3.CaptionText = "      RIGHT DEFENSIVE TACKLE"
        Me.dgDL3.DataMember = ""
        Me.dgDL3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgDL3.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgDL3.Location = New System.Drawing.Point(424, 16)
        Me.dgDL3.Name = "dgDL3"
        Me.dgDL3.PreferredRowHeight = 10
        Me.dgDL3.Size = New System.Drawing.Size(208, 111)
        Me.dgDL3.TabIndex = 61
        Me.dgDL3.TabStop = False
        '
        'fraOffense
        '
        Me.fraOffense.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.fraOffense.Controls.Add(Me.dgFB)
        Me.fraOffense.Controls.Add(Me.dgRB)
        Me.fraOffense.Controls.Add(Me.dgK)
        Me.fraOffense.Controls.Add(Me.dgWR1)
        Me.fraOffense.Controls.Add(Me.dgWR2)
        Me.fraOffense.Controls.Add(Me.dgTE)
        Me.fraOffense.Controls.Add(Me.dgQB)
        Me.fraOffense.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraOffense.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraOffense.Location = New System.Drawing.Point(8, 24)
        Me.fraOffense.Name = "fraOffense"
        Me.fraOffense.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraOffense.Size = New System.Drawing.Size(864, 240)
        Me.fraOffense.TabIndex = 4
        Me.fraOffense.TabStop = False
        Me.fraOffense.Text = "Offensive Depth Chart"
        '
        'dgFB
        '
        Me.dgFB.BackColor = System.Drawing.SystemColors.Info
        Me.dgFB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dgFB.CaptionFont = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgFB.CaptionText = "                    FULLBACK"
        Me.dgFB.DataMember = ""
        Me.dgFB.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgFB.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgFB.Location = New System.Drawing.Point(216, 16)
        Me.dgFB.Name = "dgFB"
        Me.dgFB.PreferredRowHeight = 10
        Me.dgFB.Size = New System.Drawing.Size(208, 111)
        Me.dgFB.TabIndex = 56
        Me.dgFB.TabStop = False
        '
        'dgRB
        '
        Me.dgRB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dgRB.CaptionFont = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgRB.CaptionText = "                RUNNING BACK"
        Me.dgRB.DataMember = ""
        Me.dgRB.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgRB.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgRB.Location = New System.Drawing.Point(424, 16)
        Me.dgRB.Name = "dgRB"
        Me.dgRB.PreferredRowHeight = 10
        Me.dgRB.Size = New System.Drawing.Size(208, 111)
        Me.dgRB.TabIndex = 55
        Me.dgRB.TabStop = False
        '
        'dgK
        '
        Me.dgK.BackColor = System.Drawing.SystemColors.Info
        Me.dgK.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dgK.CaptionFont = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgK.CaptionText = "                      KICKER"
        Me.dgK.DataMember = ""
        Me.dgK.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgK.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgK.Location = New System.Drawing.Point(632, 16)
        Me.dgK.Name = "dgK"
        Me.dgK.PreferredRowHeight = 10
        Me.dgK.Size = New System.Drawing.Size(208, 111)
        Me.dgK.TabIndex = 54
        Me.dgK.TabStop = False
        '
        'dgWR1
        '
        Me.dgWR1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dgWR1.CaptionFont = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgWR1.CaptionText = "              WIDE RECEIVER 1"
        Me.dgWR1.DataMember = ""
        Me.dgWR1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgWR1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgWR1.Location = New System.Drawing.Point(8, 127)
        Me.dgWR1.Name = "dgWR1"
        Me.dgWR1.PreferredRowHeight = 10
        Me.dgWR1.Size = New System.Drawing.Size(208, 111)
        Me.dgWR1.TabIndex = 53
        Me.dgWR1.TabStop = False
        '
        'dgWR2
        '
        Me.dgWR2.BackColor = System.Drawing.SystemColors.Info
        Me.dgWR2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dgWR2.CaptionFont = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgWR2.CaptionText = "              WIDE RECEIVER 2"
        Me.dgWR2.DataMember = ""
        Me.dgWR2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgWR2.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgWR2.Location = New System.Drawing.Point(216, 127)
        Me.dgWR2.Name = "dgWR2"
        Me.dgWR2.PreferredRowHeight = 10
        Me.dgWR2.RowHeadersVisible = False
        Me.dgWR2.Size = New System.Drawing.Size(208, 111)
        Me.dgWR2.TabIndex = 52
        Me.dgWR2.TabStop = False
        '
        'dgTE
        '
        Me.dgTE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dgTE.CaptionFont = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgTE.CaptionText = "                   TIGHT END"
        Me.dgTE.DataMember = ""
        Me.dgTE.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgTE.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgTE.Location = New System.Drawing.Point(424, 127)
        Me.dgTE.Name = "dgTE"
        Me.dgTE.PreferredRowHeight = 10
        Me.dgTE.RowHeadersVisible = False
        Me.dgTE.Size = New System.Drawing.Size(208, 111)
        Me.dgTE.TabIndex = 51
        Me.dgTE.TabStop = False
        '
        'dgQB
        '
        Me.dgQB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dgQB.CaptionFont = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgQB.CaptionText = "                QUARTERBACK"
        Me.dgQB.DataMember = ""
        Me.dgQB.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgQB.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgQB.Location = New System.Drawing.Point(8, 16)
        Me.dgQB.Name = "dgQB"
        Me.dgQB.PreferredRowHeight = 10
        Me.dgQB.Size = New System.Drawing.Size(208, 111)
        Me.dgQB.TabIndex = 49
        Me.dgQB.TabStop = False
        '
        'lblByeWeek
        '
        Me.lblByeWeek.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.lblByeWeek.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblByeWeek.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblByeWeek.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblByeWeek.Location = New System.Drawing.Point(608, 0)
        Me.lblByeWeek.Name = "lblByeWeek"
        Me.lblByeWeek.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblByeWeek.Size = New System.Drawing.Size(104, 20)
        Me.lblByeWeek.TabIndex = 43
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(520, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(88, 20)
        Me.Label20.TabIndex = 42
        Me.Label20.Text = "BYE WEEK:"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(20, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(49, 18)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "TEAM:"
        '
        'cmbTeams
        '
        Me.cmbTeams.DBTextSelected = Nothing
        Me.cmbTeams.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTeams.IDSelected = 0
        Me.cmbTeams.Location = New System.Drawing.Point(72, 2)
        Me.cmbTeams.Name = "cmbTeams"
        Me.cmbTeams.Size = New System.Drawing.Size(400, 22)
        Me.cmbTeams.TabIndex = 0
        Me.cmbTeams.TextSelected = Nothing
        '
        'banner
        '
        Me.banner.Location = New System.Drawing.Point(287, 207)
        Me.banner.Name = "banner"
        Me.banner.Size = New System.Drawing.Size(347, 203)
        Me.banner.TabIndex = 57
        Me.banner.Visible = False
        '
        'btnClose
        '
        Me.btnClose.ButtonType = PPZCloseButton.ButtonImageType.ButtonClose
        Me.btnClose.Location = New System.Drawing.Point(880, 2)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(38, 38)
        Me.btnClose.TabIndex = 58
        '
        'frmDepthChart
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(920, 616)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.cmbTeams)
        Me.Controls.Add(Me.fraDefense)
        Me.Controls.Add(Me.fraOffense)
        Me.Controls.Add(Me.lblByeWeek)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.banner)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmDepthChart"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Text = "Form1"
        Me.fraDefense.ResumeLayout(False)
        CType(Me.dgLCB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgSS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgFS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgRCB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgLB1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgLB2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgLB3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgLB4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgDL4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgDL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgDL2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgDL3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraOffense.ResumeLayout(False)
        CType(Me.dgFB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgRB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgWR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgWR2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgTE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgQB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
	Public WithEvents fraDefense As System.Windows.Forms.GroupBox
	Public WithEvents fraOffense As System.Windows.Forms.GroupBox
    Public WithEvents lblByeWeek As System.Windows.Forms.Label
    Public WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbTeams As SolmeRex.PPZComboBox
    Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents dgQB As System.Windows.Forms.DataGrid
    Friend WithEvents dgTE As System.Windows.Forms.DataGrid
    Friend WithEvents dgWR2 As System.Windows.Forms.DataGrid
    Friend WithEvents dgWR1 As System.Windows.Forms.DataGrid
    Friend WithEvents dgK As System.Windows.Forms.DataGrid
    Friend WithEvents dgRB As System.Windows.Forms.DataGrid
    Friend WithEvents dgFB As System.Windows.Forms.DataGrid
    Friend WithEvents dgRCB As System.Windows.Forms.DataGrid
    Friend WithEvents dgFS As System.Windows.Forms.DataGrid
    Friend WithEvents dgSS As System.Windows.Forms.DataGrid
    Friend WithEvents dgLCB As System.Windows.Forms.DataGrid
    Friend WithEvents banner As SolmeRex.PPZBanner
    Friend WithEvents dgDL4 As System.Windows.Forms.DataGrid
    Friend WithEvents dgDL1 As System.Windows.Forms.DataGrid
    Friend WithEvents dgDL2 As System.Windows.Forms.DataGrid
    Friend WithEvents dgDL3 As System.Windows.Forms.DataGrid
    Friend WithEvents dgLB1 As System.Windows.Forms.DataGrid
    Friend WithEvents dgLB2 As System.Windows.Forms.DataGrid
    Friend WithEvents dgLB3 As System.Windows.Forms.DataGrid
    Friend WithEvents dgLB4 As System.Windows.Forms.DataGrid
    Friend WithEvents btnClose As PPZCloseButton
#End Region
End Class
