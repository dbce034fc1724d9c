Imports SolmeRex
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLeagueSetup
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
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
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents lblStartLB As System.Windows.Forms.Label
    Public WithEvents lblStartDL As System.Windows.Forms.Label
    Public WithEvents lblStartDB As System.Windows.Forms.Label
    Public WithEvents fraDefBreakDown As System.Windows.Forms.GroupBox
    Public WithEvents optTeamDef As System.Windows.Forms.RadioButton
    Public WithEvents optTotalDef As System.Windows.Forms.RadioButton
    Public WithEvents optPlayerDef As System.Windows.Forms.RadioButton
    Public WithEvents lblTotalDB As System.Windows.Forms.Label
    Public WithEvents lblTotalDL As System.Windows.Forms.Label
    Public WithEvents lblTotalLB As System.Windows.Forms.Label
    Public WithEvents fraDefPlayerLimit As System.Windows.Forms.GroupBox
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents fraOffBreakDown As System.Windows.Forms.GroupBox
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents lblLeagueTitle As System.Windows.Forms.Label
    Friend WithEvents txtTotalDB As SolmeRex.PPZTextBox
    Friend WithEvents txtTotalLB As SolmeRex.PPZTextBox
    Friend WithEvents txtTotalDL As SolmeRex.PPZTextBox
    Friend WithEvents txtDefTotal As SolmeRex.PPZTextBox
    Friend WithEvents txtLeagueName As SolmeRex.PPZTextBox
    Friend WithEvents txtCode As SolmeRex.PPZTextBox
    Friend WithEvents txtCommissioner As SolmeRex.PPZTextBox
    Friend WithEvents txtNumTeams As SolmeRex.PPZTextBox
    Friend WithEvents txtRounds As SolmeRex.PPZTextBox
    Friend WithEvents txtStartDL As SolmeRex.PPZTextBox
    Friend WithEvents txtStartLB As SolmeRex.PPZTextBox
    Friend WithEvents txtStartDB As SolmeRex.PPZTextBox
    Friend WithEvents txtStartQB As SolmeRex.PPZTextBox
    Friend WithEvents txtStartRB As SolmeRex.PPZTextBox
    Friend WithEvents txtStartWR As SolmeRex.PPZTextBox
    Friend WithEvents txtStartTE As SolmeRex.PPZTextBox
    Friend WithEvents txtStartPK As SolmeRex.PPZTextBox
    Public WithEvents optSnake As System.Windows.Forms.RadioButton
    Public WithEvents optSeq As System.Windows.Forms.RadioButton
    Friend WithEvents mvDraft As System.Windows.Forms.MonthCalendar
    Friend WithEvents dtpTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtDraftDay As SolmeRex.PPZTextBox
    Friend WithEvents btnUpdate As SolmeRex.PPZButton
    Public WithEvents fraOffPlayerLimit As System.Windows.Forms.GroupBox
    Friend WithEvents txtTotalPK As SolmeRex.PPZTextBox
    Friend WithEvents txtTotalTE As SolmeRex.PPZTextBox
    Friend WithEvents txtTotalWR As SolmeRex.PPZTextBox
    Friend WithEvents txtTotalRB As SolmeRex.PPZTextBox
    Friend WithEvents txtTotalQB As SolmeRex.PPZTextBox
    Friend WithEvents txtOffTotal As SolmeRex.PPZTextBox
    Public WithEvents optOffPlayer As System.Windows.Forms.RadioButton
    Public WithEvents optOffTotal As System.Windows.Forms.RadioButton
    Public WithEvents lblTotalTE As System.Windows.Forms.Label
    Public WithEvents lblTotalPK As System.Windows.Forms.Label
    Public WithEvents lblTotalRB As System.Windows.Forms.Label
    Public WithEvents lblTotalQB As System.Windows.Forms.Label
    Public WithEvents lblTotalWR As System.Windows.Forms.Label
    Friend WithEvents txtFeesPerTeam As SolmeRex.PPZTextBox
    Friend WithEvents btnClose As PPZCloseButton
    Friend WithEvents btnDraftOrder As SolmeRex.PPZButton
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.optSnake = New System.Windows.Forms.RadioButton
        Me.optSeq = New System.Windows.Forms.RadioButton
        Me.txtLeagueName = New SolmeRex.PPZTextBox
        Me.txtCode = New SolmeRex.PPZTextBox
        Me.txtCommissioner = New SolmeRex.PPZTextBox
        Me.txtNumTeams = New SolmeRex.PPZTextBox
        Me.txtRounds = New SolmeRex.PPZTextBox
        Me.txtOffTotal = New SolmeRex.PPZTextBox
        Me.optOffPlayer = New System.Windows.Forms.RadioButton
        Me.txtFeesPerTeam = New SolmeRex.PPZTextBox
        Me.txtStartDB = New SolmeRex.PPZTextBox
        Me.txtStartLB = New SolmeRex.PPZTextBox
        Me.txtStartDL = New SolmeRex.PPZTextBox
        Me.txtTotalDB = New SolmeRex.PPZTextBox
        Me.txtTotalLB = New SolmeRex.PPZTextBox
        Me.txtTotalDL = New SolmeRex.PPZTextBox
        Me.txtDefTotal = New SolmeRex.PPZTextBox
        Me.optTeamDef = New System.Windows.Forms.RadioButton
        Me.optTotalDef = New System.Windows.Forms.RadioButton
        Me.optPlayerDef = New System.Windows.Forms.RadioButton
        Me.txtStartPK = New SolmeRex.PPZTextBox
        Me.txtStartTE = New SolmeRex.PPZTextBox
        Me.txtStartWR = New SolmeRex.PPZTextBox
        Me.txtStartRB = New SolmeRex.PPZTextBox
        Me.txtStartQB = New SolmeRex.PPZTextBox
        Me.dtpTime = New System.Windows.Forms.DateTimePicker
        Me.txtDraftDay = New SolmeRex.PPZTextBox
        Me.txtTotalPK = New SolmeRex.PPZTextBox
        Me.txtTotalTE = New SolmeRex.PPZTextBox
        Me.txtTotalWR = New SolmeRex.PPZTextBox
        Me.txtTotalRB = New SolmeRex.PPZTextBox
        Me.txtTotalQB = New SolmeRex.PPZTextBox
        Me.optOffTotal = New System.Windows.Forms.RadioButton
        Me.btnUpdate = New SolmeRex.PPZButton
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.fraDefBreakDown = New System.Windows.Forms.GroupBox
        Me.lblStartLB = New System.Windows.Forms.Label
        Me.lblStartDL = New System.Windows.Forms.Label
        Me.lblStartDB = New System.Windows.Forms.Label
        Me.fraDefPlayerLimit = New System.Windows.Forms.GroupBox
        Me.lblTotalDB = New System.Windows.Forms.Label
        Me.lblTotalDL = New System.Windows.Forms.Label
        Me.lblTotalLB = New System.Windows.Forms.Label
        Me.fraOffBreakDown = New System.Windows.Forms.GroupBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblLeagueTitle = New System.Windows.Forms.Label
        Me.mvDraft = New System.Windows.Forms.MonthCalendar
        Me.fraOffPlayerLimit = New System.Windows.Forms.GroupBox
        Me.lblTotalTE = New System.Windows.Forms.Label
        Me.lblTotalPK = New System.Windows.Forms.Label
        Me.lblTotalRB = New System.Windows.Forms.Label
        Me.lblTotalQB = New System.Windows.Forms.Label
        Me.lblTotalWR = New System.Windows.Forms.Label
        Me.btnClose = New PPZCloseButton
        Me.btnDraftOrder = New SolmeRex.PPZButton
        Me.Frame1.SuspendLayout()
        Me.fraDefBreakDown.SuspendLayout()
        Me.fraDefPlayerLimit.SuspendLayout()
        Me.fraOffBreakDown.SuspendLayout()
        Me.fraOffPlayerLimit.SuspendLayout()
        Me.SuspendLayout()
        '
        'optSnake
        '
        Me.optSnake.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.optSnake.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.optSnake.Cursor = System.Windows.Forms.Cursors.Default
        Me.optSnake.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optSnake.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSnake.Location = New System.Drawing.Point(8, 38)
        Me.optSnake.Name = "optSnake"
        Me.optSnake.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optSnake.Size = New System.Drawing.Size(185, 17)
        Me.optSnake.TabIndex = 22
        Me.optSnake.TabStop = True
        Me.optSnake.Text = "1 -- 10  10 -- 1"
        Me.ToolTip1.SetToolTip(Me.optSnake, "Selecting this style draft is similar to a snake style draft")
        '
        'optSeq
        '
        Me.optSeq.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.optSeq.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.optSeq.Cursor = System.Windows.Forms.Cursors.Default
        Me.optSeq.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optSeq.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSeq.Location = New System.Drawing.Point(8, 21)
        Me.optSeq.Name = "optSeq"
        Me.optSeq.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optSeq.Size = New System.Drawing.Size(185, 17)
        Me.optSeq.TabIndex = 21
        Me.optSeq.TabStop = True
        Me.optSeq.Text = "1 -- 10   1 -- 10"
        Me.ToolTip1.SetToolTip(Me.optSeq, "Selecting this sequence will draft in the same order every round")
        '
        'txtLeagueName
        '
        Me.txtLeagueName.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLeagueName.Location = New System.Drawing.Point(152, 50)
        Me.txtLeagueName.MaxLength = 50
        Me.txtLeagueName.Name = "txtLeagueName"
        Me.txtLeagueName.Numeric = False
        Me.txtLeagueName.Size = New System.Drawing.Size(267, 20)
        Me.txtLeagueName.TabIndex = 0
        Me.txtLeagueName.Tag = "leaName"
        Me.txtLeagueName.Text = ""
        Me.ToolTip1.SetToolTip(Me.txtLeagueName, "Enter your leagues name here")
        '
        'txtCode
        '
        Me.txtCode.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCode.Location = New System.Drawing.Point(152, 70)
        Me.txtCode.MaxLength = 10
        Me.txtCode.Name = "txtCode"
        Me.txtCode.Numeric = False
        Me.txtCode.Size = New System.Drawing.Size(267, 20)
        Me.txtCode.TabIndex = 1
        Me.txtCode.Tag = "leaCode"
        Me.txtCode.Text = ""
        Me.ToolTip1.SetToolTip(Me.txtCode, "Create a code for this league, to use when loging in")
        '
        'txtCommissioner
        '
        Me.txtCommissioner.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCommissioner.Location = New System.Drawing.Point(152, 90)
        Me.txtCommissioner.MaxLength = 50
        Me.txtCommissioner.Name = "txtCommissioner"
        Me.txtCommissioner.Numeric = False
        Me.txtCommissioner.Size = New System.Drawing.Size(267, 20)
        Me.txtCommissioner.TabIndex = 2
        Me.txtCommissioner.Tag = "leaCommissioner"
        Me.txtCommissioner.Text = ""
        Me.ToolTip1.SetToolTip(Me.txtCommissioner, "Enter the name of your commissioner")
        '
        'txtNumTeams
        '
        Me.txtNumTeams.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumTeams.Location = New System.Drawing.Point(152, 110)
        Me.txtNumTeams.MaxLength = 2
        Me.txtNumTeams.Name = "txtNumTeams"
        Me.txtNumTeams.Numeric = True
        Me.txtNumTeams.Size = New System.Drawing.Size(267, 20)
        Me.txtNumTeams.TabIndex = 3
        Me.txtNumTeams.Tag = "leaNumTeams"
        Me.txtNumTeams.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtNumTeams, "Enter the amount of teams in your league")
        '
        'txtRounds
        '
        Me.txtRounds.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRounds.Location = New System.Drawing.Point(152, 150)
        Me.txtRounds.MaxLength = 2
        Me.txtRounds.Name = "txtRounds"
        Me.txtRounds.Numeric = True
        Me.txtRounds.Size = New System.Drawing.Size(267, 20)
        Me.txtRounds.TabIndex = 5
        Me.txtRounds.Tag = "leaRounds"
        Me.txtRounds.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtRounds, "Enter the number of rounds during your draft")
        '
        'txtOffTotal
        '
        Me.txtOffTotal.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOffTotal.Location = New System.Drawing.Point(128, 24)
        Me.txtOffTotal.MaxLength = 2
        Me.txtOffTotal.Name = "txtOffTotal"
        Me.txtOffTotal.Numeric = True
        Me.txtOffTotal.Size = New System.Drawing.Size(96, 20)
        Me.txtOffTotal.TabIndex = 7
        Me.txtOffTotal.Tag = "leaOffTotal"
        Me.txtOffTotal.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtOffTotal, "Enter the amount of offensive players allowed in your league")
        '
        'optOffPlayer
        '
        Me.optOffPlayer.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.optOffPlayer.Cursor = System.Windows.Forms.Cursors.Default
        Me.optOffPlayer.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOffPlayer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOffPlayer.Location = New System.Drawing.Point(8, 56)
        Me.optOffPlayer.Name = "optOffPlayer"
        Me.optOffPlayer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optOffPlayer.Size = New System.Drawing.Size(136, 24)
        Me.optOffPlayer.TabIndex = 8
        Me.optOffPlayer.TabStop = True
        Me.optOffPlayer.Tag = "leaTotalOffFlag"
        Me.optOffPlayer.Text = "PLAYER SPECIFIC"
        Me.ToolTip1.SetToolTip(Me.optOffPlayer, "Selecting this feild will requires you to enter the total amount of players based" & _
                " on a specific position")
        '
        'txtFeesPerTeam
        '
        Me.txtFeesPerTeam.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFeesPerTeam.Location = New System.Drawing.Point(152, 130)
        Me.txtFeesPerTeam.Name = "txtFeesPerTeam"
        Me.txtFeesPerTeam.Numeric = False
        Me.txtFeesPerTeam.Size = New System.Drawing.Size(267, 20)
        Me.txtFeesPerTeam.TabIndex = 4
        Me.txtFeesPerTeam.Tag = "leaFeesPerTeam"
        Me.txtFeesPerTeam.Text = ""
        Me.ToolTip1.SetToolTip(Me.txtFeesPerTeam, "Enter the amount of fees collected at the begining of the season")
        '
        'txtStartDB
        '
        Me.txtStartDB.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStartDB.Location = New System.Drawing.Point(128, 72)
        Me.txtStartDB.MaxLength = 2
        Me.txtStartDB.Name = "txtStartDB"
        Me.txtStartDB.Numeric = True
        Me.txtStartDB.Size = New System.Drawing.Size(96, 20)
        Me.txtStartDB.TabIndex = 30
        Me.txtStartDB.Tag = "leaStartDB"
        Me.txtStartDB.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtStartDB, "Enter the amount of Secondary Players started on a weekly basis")
        '
        'txtStartLB
        '
        Me.txtStartLB.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStartLB.Location = New System.Drawing.Point(128, 48)
        Me.txtStartLB.MaxLength = 2
        Me.txtStartLB.Name = "txtStartLB"
        Me.txtStartLB.Numeric = True
        Me.txtStartLB.Size = New System.Drawing.Size(96, 20)
        Me.txtStartLB.TabIndex = 29
        Me.txtStartLB.Tag = "leaStartLB"
        Me.txtStartLB.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtStartLB, "Enter the amount of Linebackers started on a weekly basis")
        '
        'txtStartDL
        '
        Me.txtStartDL.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStartDL.Location = New System.Drawing.Point(128, 24)
        Me.txtStartDL.MaxLength = 2
        Me.txtStartDL.Name = "txtStartDL"
        Me.txtStartDL.Numeric = True
        Me.txtStartDL.Size = New System.Drawing.Size(96, 20)
        Me.txtStartDL.TabIndex = 28
        Me.txtStartDL.Tag = "leaStartDL"
        Me.txtStartDL.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtStartDL, "Enter the amount of Defensive Linemen started on a weekly basis")
        '
        'txtTotalDB
        '
        Me.txtTotalDB.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalDB.Location = New System.Drawing.Point(128, 136)
        Me.txtTotalDB.MaxLength = 2
        Me.txtTotalDB.Name = "txtTotalDB"
        Me.txtTotalDB.Numeric = True
        Me.txtTotalDB.Size = New System.Drawing.Size(96, 20)
        Me.txtTotalDB.TabIndex = 20
        Me.txtTotalDB.Tag = "leaTotalDB"
        Me.txtTotalDB.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtTotalDB, "Enter the total allowed Secondary Players in your draft")
        '
        'txtTotalLB
        '
        Me.txtTotalLB.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalLB.Location = New System.Drawing.Point(128, 112)
        Me.txtTotalLB.MaxLength = 2
        Me.txtTotalLB.Name = "txtTotalLB"
        Me.txtTotalLB.Numeric = True
        Me.txtTotalLB.Size = New System.Drawing.Size(96, 20)
        Me.txtTotalLB.TabIndex = 19
        Me.txtTotalLB.Tag = "leaTotalLB"
        Me.txtTotalLB.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtTotalLB, "Enter the total allowed Linebackers in your draft")
        '
        'txtTotalDL
        '
        Me.txtTotalDL.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalDL.Location = New System.Drawing.Point(128, 88)
        Me.txtTotalDL.MaxLength = 2
        Me.txtTotalDL.Name = "txtTotalDL"
        Me.txtTotalDL.Numeric = True
        Me.txtTotalDL.Size = New System.Drawing.Size(96, 20)
        Me.txtTotalDL.TabIndex = 18
        Me.txtTotalDL.Tag = "leaTotalDL"
        Me.txtTotalDL.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtTotalDL, "Enter the total allowed Defensive Linemen in your draft")
        '
        'txtDefTotal
        '
        Me.txtDefTotal.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDefTotal.Location = New System.Drawing.Point(128, 24)
        Me.txtDefTotal.MaxLength = 2
        Me.txtDefTotal.Name = "txtDefTotal"
        Me.txtDefTotal.Numeric = True
        Me.txtDefTotal.Size = New System.Drawing.Size(96, 20)
        Me.txtDefTotal.TabIndex = 15
        Me.txtDefTotal.Tag = "leaDefTotal"
        Me.txtDefTotal.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtDefTotal, "Enter the amount of defensive players allowed in your league")
        '
        'optTeamDef
        '
        Me.optTeamDef.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.optTeamDef.Cursor = System.Windows.Forms.Cursors.Default
        Me.optTeamDef.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTeamDef.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optTeamDef.Location = New System.Drawing.Point(256, 24)
        Me.optTeamDef.Name = "optTeamDef"
        Me.optTeamDef.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optTeamDef.Size = New System.Drawing.Size(177, 25)
        Me.optTeamDef.TabIndex = 16
        Me.optTeamDef.TabStop = True
        Me.optTeamDef.Tag = "leaTeamDefFlag"
        Me.optTeamDef.Text = "TEAM DEFENSE ONLY"
        Me.ToolTip1.SetToolTip(Me.optTeamDef, "This selection only allows owners to draft Team Defenses")
        '
        'optTotalDef
        '
        Me.optTotalDef.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.optTotalDef.Cursor = System.Windows.Forms.Cursors.Default
        Me.optTotalDef.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTotalDef.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optTotalDef.Location = New System.Drawing.Point(8, 24)
        Me.optTotalDef.Name = "optTotalDef"
        Me.optTotalDef.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optTotalDef.Size = New System.Drawing.Size(136, 24)
        Me.optTotalDef.TabIndex = 14
        Me.optTotalDef.TabStop = True
        Me.optTotalDef.Tag = "leaTotalDefFlag"
        Me.optTotalDef.Text = "TOTAL SPECIFIC"
        Me.ToolTip1.SetToolTip(Me.optTotalDef, "Selecting this feild will requires you to enter the amount of defensive players dr" & _
                "afted regardless of position")
        '
        'optPlayerDef
        '
        Me.optPlayerDef.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.optPlayerDef.Cursor = System.Windows.Forms.Cursors.Default
        Me.optPlayerDef.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPlayerDef.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPlayerDef.Location = New System.Drawing.Point(8, 56)
        Me.optPlayerDef.Name = "optPlayerDef"
        Me.optPlayerDef.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optPlayerDef.Size = New System.Drawing.Size(136, 24)
        Me.optPlayerDef.TabIndex = 17
        Me.optPlayerDef.TabStop = True
        Me.optPlayerDef.Tag = "leaTotalDefFlag"
        Me.optPlayerDef.Text = "PLAYER SPECIFIC"
        Me.ToolTip1.SetToolTip(Me.optPlayerDef, "Selecting this feild will requires you to enter totals based on a specific positio" & _
                "n")
        '
        'txtStartPK
        '
        Me.txtStartPK.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStartPK.Location = New System.Drawing.Point(128, 120)
        Me.txtStartPK.MaxLength = 2
        Me.txtStartPK.Name = "txtStartPK"
        Me.txtStartPK.Numeric = True
        Me.txtStartPK.Size = New System.Drawing.Size(96, 20)
        Me.txtStartPK.TabIndex = 27
        Me.txtStartPK.Tag = "leaStartPK"
        Me.txtStartPK.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtStartPK, "Enter the amount of Kickers started on a weekly basis")
        '
        'txtStartTE
        '
        Me.txtStartTE.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStartTE.Location = New System.Drawing.Point(128, 96)
        Me.txtStartTE.MaxLength = 2
        Me.txtStartTE.Name = "txtStartTE"
        Me.txtStartTE.Numeric = True
        Me.txtStartTE.Size = New System.Drawing.Size(96, 20)
        Me.txtStartTE.TabIndex = 26
        Me.txtStartTE.Tag = "leaStartTE"
        Me.txtStartTE.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtStartTE, "Enter the amount of Tight Ends started on a weekly basis")
        '
        'txtStartWR
        '
        Me.txtStartWR.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStartWR.Location = New System.Drawing.Point(128, 72)
        Me.txtStartWR.MaxLength = 2
        Me.txtStartWR.Name = "txtStartWR"
        Me.txtStartWR.Numeric = True
        Me.txtStartWR.Size = New System.Drawing.Size(96, 20)
        Me.txtStartWR.TabIndex = 25
        Me.txtStartWR.Tag = "leaStartWR"
        Me.txtStartWR.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtStartWR, "Enter the amount of Wide Receivers started on a weekly basis")
        '
        'txtStartRB
        '
        Me.txtStartRB.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStartRB.Location = New System.Drawing.Point(128, 48)
        Me.txtStartRB.MaxLength = 2
        Me.txtStartRB.Name = "txtStartRB"
        Me.txtStartRB.Numeric = True
        Me.txtStartRB.Size = New System.Drawing.Size(96, 20)
        Me.txtStartRB.TabIndex = 24
        Me.txtStartRB.Tag = "leaStartRB"
        Me.txtStartRB.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtStartRB, "Enter the amount of Running Backs started on a weekly basis")
        '
        'txtStartQB
        '
        Me.txtStartQB.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStartQB.Location = New System.Drawing.Point(128, 24)
        Me.txtStartQB.MaxLength = 2
        Me.txtStartQB.Name = "txtStartQB"
        Me.txtStartQB.Numeric = True
        Me.txtStartQB.Size = New System.Drawing.Size(96, 20)
        Me.txtStartQB.TabIndex = 23
        Me.txtStartQB.Tag = "leaStartQB"
        Me.txtStartQB.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtStartQB, "Enter the amount of Quarterbacks started on a weekly basis")
        '
        'dtpTime
        '
        Me.dtpTime.Checked = False
        Me.dtpTime.CustomFormat = "mm:ss"
        Me.dtpTime.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTime.Location = New System.Drawing.Point(728, 376)
        Me.dtpTime.Name = "dtpTime"
        Me.dtpTime.ShowUpDown = True
        Me.dtpTime.Size = New System.Drawing.Size(171, 20)
        Me.dtpTime.TabIndex = 33
        Me.dtpTime.Tag = "leaDraftTimeLmt"
        Me.ToolTip1.SetToolTip(Me.dtpTime, "This field is used to determine the amount of time an owner has for each draft pi" & _
                "ck")
        Me.dtpTime.Value = New Date(2005, 1, 23, 0, 0, 0, 0)
        '
        'txtDraftDay
        '
        Me.txtDraftDay.Enabled = False
        Me.txtDraftDay.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDraftDay.Location = New System.Drawing.Point(728, 312)
        Me.txtDraftDay.Name = "txtDraftDay"
        Me.txtDraftDay.Numeric = False
        Me.txtDraftDay.Size = New System.Drawing.Size(171, 20)
        Me.txtDraftDay.TabIndex = 32
        Me.txtDraftDay.Tag = ""
        Me.txtDraftDay.Text = ""
        Me.ToolTip1.SetToolTip(Me.txtDraftDay, "Select the day of your draft by using the calender above")
        '
        'txtTotalPK
        '
        Me.txtTotalPK.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalPK.Location = New System.Drawing.Point(344, 112)
        Me.txtTotalPK.MaxLength = 2
        Me.txtTotalPK.Name = "txtTotalPK"
        Me.txtTotalPK.Numeric = True
        Me.txtTotalPK.Size = New System.Drawing.Size(96, 20)
        Me.txtTotalPK.TabIndex = 13
        Me.txtTotalPK.Tag = "leaTotalPK"
        Me.txtTotalPK.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtTotalPK, "Enter the total allowed Kickers in your draft")
        '
        'txtTotalTE
        '
        Me.txtTotalTE.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalTE.Location = New System.Drawing.Point(344, 88)
        Me.txtTotalTE.MaxLength = 2
        Me.txtTotalTE.Name = "txtTotalTE"
        Me.txtTotalTE.Numeric = True
        Me.txtTotalTE.Size = New System.Drawing.Size(96, 20)
        Me.txtTotalTE.TabIndex = 12
        Me.txtTotalTE.Tag = "leaTotalTE"
        Me.txtTotalTE.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtTotalTE, "Enter the total allowed Tight Ends in your draft")
        '
        'txtTotalWR
        '
        Me.txtTotalWR.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalWR.Location = New System.Drawing.Point(128, 136)
        Me.txtTotalWR.MaxLength = 2
        Me.txtTotalWR.Name = "txtTotalWR"
        Me.txtTotalWR.Numeric = True
        Me.txtTotalWR.Size = New System.Drawing.Size(96, 20)
        Me.txtTotalWR.TabIndex = 11
        Me.txtTotalWR.Tag = "leaTotalWR"
        Me.txtTotalWR.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtTotalWR, "Enter the total allowed Wide Receivers in your draft")
        '
        'txtTotalRB
        '
        Me.txtTotalRB.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalRB.Location = New System.Drawing.Point(128, 112)
        Me.txtTotalRB.MaxLength = 2
        Me.txtTotalRB.Name = "txtTotalRB"
        Me.txtTotalRB.Numeric = True
        Me.txtTotalRB.Size = New System.Drawing.Size(96, 20)
        Me.txtTotalRB.TabIndex = 10
        Me.txtTotalRB.Tag = "leaTotalRB"
        Me.txtTotalRB.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtTotalRB, "Enter the total allowed Running Backs in your draft")
        '
        'txtTotalQB
        '
        Me.txtTotalQB.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalQB.Location = New System.Drawing.Point(128, 88)
        Me.txtTotalQB.MaxLength = 2
        Me.txtTotalQB.Name = "txtTotalQB"
        Me.txtTotalQB.Numeric = True
        Me.txtTotalQB.Size = New System.Drawing.Size(96, 20)
        Me.txtTotalQB.TabIndex = 9
        Me.txtTotalQB.Tag = "leaTotalQB"
        Me.txtTotalQB.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtTotalQB, "Enter the total allowed Quarterbacks in your draft")
        '
        'optOffTotal
        '
        Me.optOffTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.optOffTotal.Cursor = System.Windows.Forms.Cursors.Default
        Me.optOffTotal.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOffTotal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOffTotal.Location = New System.Drawing.Point(8, 24)
        Me.optOffTotal.Name = "optOffTotal"
        Me.optOffTotal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optOffTotal.Size = New System.Drawing.Size(136, 24)
        Me.optOffTotal.TabIndex = 6
        Me.optOffTotal.TabStop = True
        Me.optOffTotal.Tag = "leaTotalOffFlag"
        Me.optOffTotal.Text = "TOTAL SPECIFIC"
        Me.ToolTip1.SetToolTip(Me.optOffTotal, "Selecting this feild will requires you to enter the amount of offensive players d" & _
                "rafted regardless of position")
        '
        'btnUpdate
        '
        Me.btnUpdate.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonForm
        Me.btnUpdate.Caption = "UPDATE"
        Me.btnUpdate.Location = New System.Drawing.Point(728, 544)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(190, 39)
        Me.btnUpdate.TabIndex = 35
        Me.ToolTip1.SetToolTip(Me.btnUpdate, "When you are finished entering all you league information, click this Update butt" & _
                "on")
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.Frame1.Controls.Add(Me.optSnake)
        Me.Frame1.Controls.Add(Me.optSeq)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(464, 104)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(248, 72)
        Me.Frame1.TabIndex = 67
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Draft Sequence"
        '
        'fraDefBreakDown
        '
        Me.fraDefBreakDown.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.fraDefBreakDown.Controls.Add(Me.txtStartDB)
        Me.fraDefBreakDown.Controls.Add(Me.txtStartLB)
        Me.fraDefBreakDown.Controls.Add(Me.txtStartDL)
        Me.fraDefBreakDown.Controls.Add(Me.lblStartLB)
        Me.fraDefBreakDown.Controls.Add(Me.lblStartDL)
        Me.fraDefBreakDown.Controls.Add(Me.lblStartDB)
        Me.fraDefBreakDown.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraDefBreakDown.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraDefBreakDown.Location = New System.Drawing.Point(464, 392)
        Me.fraDefBreakDown.Name = "fraDefBreakDown"
        Me.fraDefBreakDown.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraDefBreakDown.Size = New System.Drawing.Size(248, 185)
        Me.fraDefBreakDown.TabIndex = 62
        Me.fraDefBreakDown.TabStop = False
        Me.fraDefBreakDown.Text = "Defensive Starters"
        '
        'lblStartLB
        '
        Me.lblStartLB.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.lblStartLB.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStartLB.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStartLB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStartLB.Location = New System.Drawing.Point(8, 48)
        Me.lblStartLB.Name = "lblStartLB"
        Me.lblStartLB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStartLB.Size = New System.Drawing.Size(107, 24)
        Me.lblStartLB.TabIndex = 65
        Me.lblStartLB.Text = "LINEBACKERS"
        '
        'lblStartDL
        '
        Me.lblStartDL.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.lblStartDL.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStartDL.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStartDL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStartDL.Location = New System.Drawing.Point(8, 24)
        Me.lblStartDL.Name = "lblStartDL"
        Me.lblStartDL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStartDL.Size = New System.Drawing.Size(107, 24)
        Me.lblStartDL.TabIndex = 64
        Me.lblStartDL.Text = "LINEMAN"
        '
        'lblStartDB
        '
        Me.lblStartDB.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.lblStartDB.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStartDB.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStartDB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStartDB.Location = New System.Drawing.Point(8, 72)
        Me.lblStartDB.Name = "lblStartDB"
        Me.lblStartDB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStartDB.Size = New System.Drawing.Size(115, 24)
        Me.lblStartDB.TabIndex = 63
        Me.lblStartDB.Text = "SECONDARY"
        '
        'fraDefPlayerLimit
        '
        Me.fraDefPlayerLimit.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.fraDefPlayerLimit.Controls.Add(Me.txtTotalDB)
        Me.fraDefPlayerLimit.Controls.Add(Me.txtTotalLB)
        Me.fraDefPlayerLimit.Controls.Add(Me.txtTotalDL)
        Me.fraDefPlayerLimit.Controls.Add(Me.txtDefTotal)
        Me.fraDefPlayerLimit.Controls.Add(Me.optTeamDef)
        Me.fraDefPlayerLimit.Controls.Add(Me.optTotalDef)
        Me.fraDefPlayerLimit.Controls.Add(Me.optPlayerDef)
        Me.fraDefPlayerLimit.Controls.Add(Me.lblTotalDB)
        Me.fraDefPlayerLimit.Controls.Add(Me.lblTotalDL)
        Me.fraDefPlayerLimit.Controls.Add(Me.lblTotalLB)
        Me.fraDefPlayerLimit.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraDefPlayerLimit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraDefPlayerLimit.Location = New System.Drawing.Point(8, 392)
        Me.fraDefPlayerLimit.Name = "fraDefPlayerLimit"
        Me.fraDefPlayerLimit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraDefPlayerLimit.Size = New System.Drawing.Size(449, 185)
        Me.fraDefPlayerLimit.TabIndex = 58
        Me.fraDefPlayerLimit.TabStop = False
        Me.fraDefPlayerLimit.Text = "Defensive Player Limits"
        '
        'lblTotalDB
        '
        Me.lblTotalDB.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.lblTotalDB.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalDB.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalDB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalDB.Location = New System.Drawing.Point(8, 136)
        Me.lblTotalDB.Name = "lblTotalDB"
        Me.lblTotalDB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalDB.Size = New System.Drawing.Size(115, 24)
        Me.lblTotalDB.TabIndex = 61
        Me.lblTotalDB.Text = "SECONDARY"
        '
        'lblTotalDL
        '
        Me.lblTotalDL.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.lblTotalDL.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalDL.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalDL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalDL.Location = New System.Drawing.Point(8, 88)
        Me.lblTotalDL.Name = "lblTotalDL"
        Me.lblTotalDL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalDL.Size = New System.Drawing.Size(107, 24)
        Me.lblTotalDL.TabIndex = 60
        Me.lblTotalDL.Text = "LINEMAN"
        '
        'lblTotalLB
        '
        Me.lblTotalLB.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.lblTotalLB.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalLB.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalLB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalLB.Location = New System.Drawing.Point(8, 112)
        Me.lblTotalLB.Name = "lblTotalLB"
        Me.lblTotalLB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalLB.Size = New System.Drawing.Size(107, 24)
        Me.lblTotalLB.TabIndex = 59
        Me.lblTotalLB.Text = "LINEBACKERS"
        '
        'fraOffBreakDown
        '
        Me.fraOffBreakDown.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.fraOffBreakDown.Controls.Add(Me.txtStartPK)
        Me.fraOffBreakDown.Controls.Add(Me.txtStartTE)
        Me.fraOffBreakDown.Controls.Add(Me.txtStartWR)
        Me.fraOffBreakDown.Controls.Add(Me.txtStartRB)
        Me.fraOffBreakDown.Controls.Add(Me.txtStartQB)
        Me.fraOffBreakDown.Controls.Add(Me.Label10)
        Me.fraOffBreakDown.Controls.Add(Me.Label8)
        Me.fraOffBreakDown.Controls.Add(Me.Label7)
        Me.fraOffBreakDown.Controls.Add(Me.Label6)
        Me.fraOffBreakDown.Controls.Add(Me.Label2)
        Me.fraOffBreakDown.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraOffBreakDown.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraOffBreakDown.Location = New System.Drawing.Point(464, 192)
        Me.fraOffBreakDown.Name = "fraOffBreakDown"
        Me.fraOffBreakDown.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraOffBreakDown.Size = New System.Drawing.Size(248, 184)
        Me.fraOffBreakDown.TabIndex = 40
        Me.fraOffBreakDown.TabStop = False
        Me.fraOffBreakDown.Text = "Offensive Starters"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(8, 120)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(120, 24)
        Me.Label10.TabIndex = 45
        Me.Label10.Text = "KICKER"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(8, 72)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(120, 24)
        Me.Label8.TabIndex = 44
        Me.Label8.Text = "WIDE RECEIVER"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(8, 97)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(120, 24)
        Me.Label7.TabIndex = 43
        Me.Label7.Text = "TIGHT END"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(120, 24)
        Me.Label6.TabIndex = 42
        Me.Label6.Text = "QUARTERBACK"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(120, 24)
        Me.Label2.TabIndex = 41
        Me.Label2.Text = "RUNNING BACK"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(8, 150)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(143, 20)
        Me.Label14.TabIndex = 57
        Me.Label14.Text = "DRAFT ROUNDS"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(728, 352)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(171, 19)
        Me.Label13.TabIndex = 56
        Me.Label13.Text = "DRAFT TIME LIMIT"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(728, 288)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(171, 24)
        Me.Label11.TabIndex = 55
        Me.Label11.Text = "DRAFT DAY"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(9, 130)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(143, 20)
        Me.Label12.TabIndex = 48
        Me.Label12.Text = "FEES PER TEAM"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(9, 110)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(143, 20)
        Me.Label5.TabIndex = 47
        Me.Label5.Text = "NUMBER OF TEAMS"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(9, 90)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(143, 20)
        Me.Label1.TabIndex = 46
        Me.Label1.Text = "COMMISSIONER"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(9, 70)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(143, 20)
        Me.Label4.TabIndex = 39
        Me.Label4.Text = "LEAGUE CODE"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(9, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(143, 20)
        Me.Label3.TabIndex = 38
        Me.Label3.Text = "LEAGUE NAME"
        '
        'lblLeagueTitle
        '
        Me.lblLeagueTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.lblLeagueTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLeagueTitle.Font = New System.Drawing.Font("Arial", 21.75!, System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLeagueTitle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLeagueTitle.Location = New System.Drawing.Point(10, 8)
        Me.lblLeagueTitle.Name = "lblLeagueTitle"
        Me.lblLeagueTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLeagueTitle.Size = New System.Drawing.Size(846, 33)
        Me.lblLeagueTitle.TabIndex = 37
        Me.lblLeagueTitle.Text = "<League Name>"
        Me.lblLeagueTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'mvDraft
        '
        Me.mvDraft.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.mvDraft.Location = New System.Drawing.Point(728, 112)
        Me.mvDraft.Name = "mvDraft"
        Me.mvDraft.TabIndex = 31
        Me.mvDraft.Tag = "leaDraftDay"
        Me.mvDraft.TitleBackColor = System.Drawing.Color.FromArgb(CType(CType(167, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(238, Byte), Integer))
        '
        'fraOffPlayerLimit
        '
        Me.fraOffPlayerLimit.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.fraOffPlayerLimit.Controls.Add(Me.txtTotalPK)
        Me.fraOffPlayerLimit.Controls.Add(Me.txtTotalTE)
        Me.fraOffPlayerLimit.Controls.Add(Me.txtTotalWR)
        Me.fraOffPlayerLimit.Controls.Add(Me.txtTotalRB)
        Me.fraOffPlayerLimit.Controls.Add(Me.txtTotalQB)
        Me.fraOffPlayerLimit.Controls.Add(Me.txtOffTotal)
        Me.fraOffPlayerLimit.Controls.Add(Me.optOffPlayer)
        Me.fraOffPlayerLimit.Controls.Add(Me.optOffTotal)
        Me.fraOffPlayerLimit.Controls.Add(Me.lblTotalTE)
        Me.fraOffPlayerLimit.Controls.Add(Me.lblTotalPK)
        Me.fraOffPlayerLimit.Controls.Add(Me.lblTotalRB)
        Me.fraOffPlayerLimit.Controls.Add(Me.lblTotalQB)
        Me.fraOffPlayerLimit.Controls.Add(Me.lblTotalWR)
        Me.fraOffPlayerLimit.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraOffPlayerLimit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraOffPlayerLimit.Location = New System.Drawing.Point(8, 192)
        Me.fraOffPlayerLimit.Name = "fraOffPlayerLimit"
        Me.fraOffPlayerLimit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraOffPlayerLimit.Size = New System.Drawing.Size(449, 185)
        Me.fraOffPlayerLimit.TabIndex = 79
        Me.fraOffPlayerLimit.TabStop = False
        Me.fraOffPlayerLimit.Text = "Offensive Player Limits"
        '
        'lblTotalTE
        '
        Me.lblTotalTE.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.lblTotalTE.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalTE.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalTE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalTE.Location = New System.Drawing.Point(253, 88)
        Me.lblTotalTE.Name = "lblTotalTE"
        Me.lblTotalTE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalTE.Size = New System.Drawing.Size(107, 24)
        Me.lblTotalTE.TabIndex = 54
        Me.lblTotalTE.Text = "TIGHT END"
        '
        'lblTotalPK
        '
        Me.lblTotalPK.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.lblTotalPK.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalPK.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalPK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalPK.Location = New System.Drawing.Point(253, 112)
        Me.lblTotalPK.Name = "lblTotalPK"
        Me.lblTotalPK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalPK.Size = New System.Drawing.Size(107, 24)
        Me.lblTotalPK.TabIndex = 53
        Me.lblTotalPK.Text = "KICKER"
        '
        'lblTotalRB
        '
        Me.lblTotalRB.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.lblTotalRB.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalRB.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalRB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalRB.Location = New System.Drawing.Point(8, 112)
        Me.lblTotalRB.Name = "lblTotalRB"
        Me.lblTotalRB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalRB.Size = New System.Drawing.Size(120, 24)
        Me.lblTotalRB.TabIndex = 52
        Me.lblTotalRB.Text = "RUNNING BACK"
        '
        'lblTotalQB
        '
        Me.lblTotalQB.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.lblTotalQB.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalQB.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalQB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalQB.Location = New System.Drawing.Point(8, 88)
        Me.lblTotalQB.Name = "lblTotalQB"
        Me.lblTotalQB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalQB.Size = New System.Drawing.Size(120, 24)
        Me.lblTotalQB.TabIndex = 51
        Me.lblTotalQB.Text = "QUARTERBACK"
        '
        'lblTotalWR
        '
        Me.lblTotalWR.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.lblTotalWR.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalWR.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalWR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalWR.Location = New System.Drawing.Point(8, 136)
        Me.lblTotalWR.Name = "lblTotalWR"
        Me.lblTotalWR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalWR.Size = New System.Drawing.Size(120, 24)
        Me.lblTotalWR.TabIndex = 50
        Me.lblTotalWR.Text = "WIDE RECEIVER"
        '
        'btnClose
        '
        Me.btnClose.ButtonType = PPZCloseButton.ButtonImageType.ButtonClose
        Me.btnClose.Location = New System.Drawing.Point(880, 2)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(38, 38)
        Me.btnClose.TabIndex = 80
        '
        'btnDraftOrder
        '
        Me.btnDraftOrder.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonForm
        Me.btnDraftOrder.Caption = "SET DRAFT ORDER"
        Me.btnDraftOrder.Location = New System.Drawing.Point(728, 424)
        Me.btnDraftOrder.Name = "btnDraftOrder"
        Me.btnDraftOrder.Size = New System.Drawing.Size(190, 39)
        Me.btnDraftOrder.TabIndex = 34
        '
        'frmLeagueSetup
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(920, 616)
        Me.Controls.Add(Me.btnDraftOrder)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.txtFeesPerTeam)
        Me.Controls.Add(Me.btnUpdate)
        Me.Controls.Add(Me.txtDraftDay)
        Me.Controls.Add(Me.dtpTime)
        Me.Controls.Add(Me.txtRounds)
        Me.Controls.Add(Me.txtNumTeams)
        Me.Controls.Add(Me.txtCommissioner)
        Me.Controls.Add(Me.txtCode)
        Me.Controls.Add(Me.txtLeagueName)
        Me.Controls.Add(Me.mvDraft)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.fraDefBreakDown)
        Me.Controls.Add(Me.fraOffBreakDown)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblLeagueTitle)
        Me.Controls.Add(Me.fraDefPlayerLimit)
        Me.Controls.Add(Me.fraOffPlayerLimit)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmLeagueSetup"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Text = " """""
        Me.Frame1.ResumeLayout(False)
        Me.fraDefBreakDown.ResumeLayout(False)
        Me.fraDefPlayerLimit.ResumeLayout(False)
        Me.fraOffBreakDown.ResumeLayout(False)
        Me.fraOffPlayerLimit.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
