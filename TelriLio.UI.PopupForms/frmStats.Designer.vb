Option Strict Off
Option Explicit On

Partial Class frmStats
    Inherits TelriLio.UI.PopupForms.PPZPopup

    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents lblExperience As System.Windows.Forms.Label
    Friend WithEvents wb As AxSHDocVw.AxWebBrowser
    Friend WithEvents btnInjuries As SolmeRex.PPZButton
    Friend WithEvents btnNews As SolmeRex.PPZButton
    Friend WithEvents tsStats As SolmeRex.PPZTabStrip
    Public WithEvents lblWeight As System.Windows.Forms.Label
    Public WithEvents lblCollege As System.Windows.Forms.Label
    Public WithEvents lblDOB As System.Windows.Forms.Label
    Public WithEvents lblHometown As System.Windows.Forms.Label
    Public WithEvents fraProjected As System.Windows.Forms.GroupBox
    Public WithEvents lblTeam As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnOK As SolmeRex.PPZButton

    Friend WithEvents btnTransactions As SolmeRex.PPZButton

    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents lblHeight As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents dgProjected2 As System.Windows.Forms.DataGrid
    Friend WithEvents fraNews As System.Windows.Forms.GroupBox
    Friend WithEvents dgProjected As System.Windows.Forms.DataGrid
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents fraVitals As System.Windows.Forms.GroupBox
    Friend WithEvents lvWeekly As System.Windows.Forms.ListView
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dgYearly As System.Windows.Forms.DataGrid
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents lblName As System.Windows.Forms.Label
    Public WithEvents lblPosition As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmStats))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.fraProjected = New System.Windows.Forms.GroupBox
        Me.dgProjected = New System.Windows.Forms.DataGrid
        Me.dgProjected2 = New System.Windows.Forms.DataGrid
        Me.fraVitals = New System.Windows.Forms.GroupBox
        Me.lblHometown = New System.Windows.Forms.Label
        Me.lblDOB = New System.Windows.Forms.Label
        Me.lblCollege = New System.Windows.Forms.Label
        Me.lblExperience = New System.Windows.Forms.Label
        Me.lblWeight = New System.Windows.Forms.Label
        Me.lblHeight = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblTeam = New System.Windows.Forms.Label
        Me.tsStats = New SolmeRex.PPZTabStrip
        Me.btnOK = New SolmeRex.PPZButton
        Me.lblName = New System.Windows.Forms.Label
        Me.lblPosition = New System.Windows.Forms.Label
        Me.dgYearly = New System.Windows.Forms.DataGrid
        Me.lvWeekly = New System.Windows.Forms.ListView
        Me.fraNews = New System.Windows.Forms.GroupBox
        Me.btnTransactions = New SolmeRex.PPZButton
        Me.btnNews = New SolmeRex.PPZButton
        Me.btnInjuries = New SolmeRex.PPZButton
        Me.wb = New AxSHDocVw.AxWebBrowser
        Me.fraProjected.SuspendLayout()
        CType(Me.dgProjected, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgProjected2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraVitals.SuspendLayout()
        CType(Me.dgYearly, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraNews.SuspendLayout()
        CType(Me.wb, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fraProjected
        '
        Me.fraProjected.BackColor = System.Drawing.Color.FromArgb(CType(165, Byte), CType(172, Byte), CType(178, Byte))
        Me.fraProjected.Controls.Add(Me.dgProjected)
        Me.fraProjected.Controls.Add(Me.dgProjected2)
        Me.fraProjected.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraProjected.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraProjected.Location = New System.Drawing.Point(176, 128)
        Me.fraProjected.Name = "fraProjected"
        Me.fraProjected.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraProjected.Size = New System.Drawing.Size(784, 313)
        Me.fraProjected.TabIndex = 26
        Me.fraProjected.TabStop = False
        '
        'dgProjected
        '
        Me.dgProjected.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dgProjected.DataMember = ""
        Me.dgProjected.Enabled = False
        Me.dgProjected.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgProjected.ForeColor = System.Drawing.Color.Firebrick
        Me.dgProjected.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgProjected.Location = New System.Drawing.Point(28, 48)
        Me.dgProjected.Name = "dgProjected"
        Me.dgProjected.Size = New System.Drawing.Size(692, 51)
        Me.dgProjected.TabIndex = 3
        '
        'dgProjected2
        '
        Me.dgProjected2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dgProjected2.DataMember = ""
        Me.dgProjected2.Enabled = False
        Me.dgProjected2.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgProjected2.ForeColor = System.Drawing.Color.Firebrick
        Me.dgProjected2.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgProjected2.Location = New System.Drawing.Point(28, 152)
        Me.dgProjected2.Name = "dgProjected2"
        Me.dgProjected2.Size = New System.Drawing.Size(692, 51)
        Me.dgProjected2.TabIndex = 2
        '
        'fraVitals
        '
        Me.fraVitals.BackColor = System.Drawing.Color.FromArgb(CType(165, Byte), CType(172, Byte), CType(178, Byte))
        Me.fraVitals.Controls.Add(Me.lblHometown)
        Me.fraVitals.Controls.Add(Me.lblDOB)
        Me.fraVitals.Controls.Add(Me.lblCollege)
        Me.fraVitals.Controls.Add(Me.lblExperience)
        Me.fraVitals.Controls.Add(Me.lblWeight)
        Me.fraVitals.Controls.Add(Me.lblHeight)
        Me.fraVitals.Controls.Add(Me.Label6)
        Me.fraVitals.Controls.Add(Me.Label5)
        Me.fraVitals.Controls.Add(Me.Label4)
        Me.fraVitals.Controls.Add(Me.Label3)
        Me.fraVitals.Controls.Add(Me.Label2)
        Me.fraVitals.Controls.Add(Me.Label1)
        Me.fraVitals.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraVitals.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraVitals.Location = New System.Drawing.Point(184, 128)
        Me.fraVitals.Name = "fraVitals"
        Me.fraVitals.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraVitals.Size = New System.Drawing.Size(769, 313)
        Me.fraVitals.TabIndex = 13
        Me.fraVitals.TabStop = False
        '
        'lblHometown
        '
        Me.lblHometown.BackColor = System.Drawing.Color.FromArgb(CType(165, Byte), CType(172, Byte), CType(178, Byte))
        Me.lblHometown.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHometown.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHometown.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHometown.Location = New System.Drawing.Point(414, 88)
        Me.lblHometown.Name = "lblHometown"
        Me.lblHometown.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHometown.Size = New System.Drawing.Size(145, 25)
        Me.lblHometown.TabIndex = 25
        Me.lblHometown.Text = "Label12"
        '
        'lblDOB
        '
        Me.lblDOB.BackColor = System.Drawing.Color.FromArgb(CType(165, Byte), CType(172, Byte), CType(178, Byte))
        Me.lblDOB.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDOB.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDOB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDOB.Location = New System.Drawing.Point(414, 40)
        Me.lblDOB.Name = "lblDOB"
        Me.lblDOB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDOB.Size = New System.Drawing.Size(129, 25)
        Me.lblDOB.TabIndex = 24
        Me.lblDOB.Text = "Label11"
        '
        'lblCollege
        '
        Me.lblCollege.BackColor = System.Drawing.Color.FromArgb(CType(165, Byte), CType(172, Byte), CType(178, Byte))
        Me.lblCollege.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCollege.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCollege.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCollege.Location = New System.Drawing.Point(104, 184)
        Me.lblCollege.Name = "lblCollege"
        Me.lblCollege.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCollege.Size = New System.Drawing.Size(185, 25)
        Me.lblCollege.TabIndex = 23
        Me.lblCollege.Text = "Label10"
        '
        'lblExperience
        '
        Me.lblExperience.BackColor = System.Drawing.Color.FromArgb(CType(165, Byte), CType(172, Byte), CType(178, Byte))
        Me.lblExperience.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblExperience.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExperience.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblExperience.Location = New System.Drawing.Point(104, 136)
        Me.lblExperience.Name = "lblExperience"
        Me.lblExperience.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblExperience.Size = New System.Drawing.Size(185, 25)
        Me.lblExperience.TabIndex = 22
        Me.lblExperience.Text = "Label9"
        '
        'lblWeight
        '
        Me.lblWeight.BackColor = System.Drawing.Color.FromArgb(CType(165, Byte), CType(172, Byte), CType(178, Byte))
        Me.lblWeight.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWeight.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWeight.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWeight.Location = New System.Drawing.Point(104, 88)
        Me.lblWeight.Name = "lblWeight"
        Me.lblWeight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWeight.Size = New System.Drawing.Size(185, 25)
        Me.lblWeight.TabIndex = 21
        Me.lblWeight.Text = "Label8"
        '
        'lblHeight
        '
        Me.lblHeight.BackColor = System.Drawing.Color.FromArgb(CType(165, Byte), CType(172, Byte), CType(178, Byte))
        Me.lblHeight.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHeight.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeight.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHeight.Location = New System.Drawing.Point(104, 40)
        Me.lblHeight.Name = "lblHeight"
        Me.lblHeight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHeight.Size = New System.Drawing.Size(185, 25)
        Me.lblHeight.TabIndex = 20
        Me.lblHeight.Text = "Label7"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(165, Byte), CType(172, Byte), CType(178, Byte))
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(301, 40)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(107, 25)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "DATE OF BIRTH:"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(165, Byte), CType(172, Byte), CType(178, Byte))
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(312, 88)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(96, 25)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "HOMETOWN:"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(165, Byte), CType(172, Byte), CType(178, Byte))
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(32, 184)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(72, 25)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "COLLEGE:"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(165, Byte), CType(172, Byte), CType(178, Byte))
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(16, 136)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(88, 25)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "EXPERIENCE:"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(165, Byte), CType(172, Byte), CType(178, Byte))
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(40, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(64, 25)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "WEIGHT:"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(165, Byte), CType(172, Byte), CType(178, Byte))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(48, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(56, 25)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "HEIGHT:"
        '
        'lblTeam
        '
        Me.lblTeam.BackColor = System.Drawing.Color.Transparent
        Me.lblTeam.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTeam.Font = New System.Drawing.Font("Arial", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTeam.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTeam.Location = New System.Drawing.Point(608, 72)
        Me.lblTeam.Name = "lblTeam"
        Me.lblTeam.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTeam.Size = New System.Drawing.Size(333, 30)
        Me.lblTeam.TabIndex = 10
        Me.lblTeam.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'tsStats
        '
        Me.tsStats.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.tsStats.Location = New System.Drawing.Point(72, 184)
        Me.tsStats.Name = "tsStats"
        Me.tsStats.Size = New System.Drawing.Size(100, 196)
        Me.tsStats.TabIndex = 29
        Me.tsStats.TabKey = New String() {"Key 1", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing}
        Me.tsStats.TabPosition = SolmeRex.PPZTabStrip.vTabPosition.vTabVertical
        Me.tsStats.TabText = New String() {"PROJECTED", "YEARLY TOTALS", "2003 WEEKLY", "2002 WEEKLY", "2001 WEEKLY", "VITALS", "NEWS"}
        Me.tsStats.TabWidth = 100
        Me.tsStats.TotalTabs = 7
        '
        'btnOK
        '
        Me.btnOK.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonPopup
        Me.btnOK.Caption = "OK"
        Me.btnOK.Location = New System.Drawing.Point(455, 456)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(114, 26)
        Me.btnOK.TabIndex = 30
        '
        'lblName
        '
        Me.lblName.BackColor = System.Drawing.Color.Transparent
        Me.lblName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblName.Font = New System.Drawing.Font("Arial", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblName.Location = New System.Drawing.Point(72, 72)
        Me.lblName.Name = "lblName"
        Me.lblName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblName.Size = New System.Drawing.Size(416, 30)
        Me.lblName.TabIndex = 31
        '
        'lblPosition
        '
        Me.lblPosition.BackColor = System.Drawing.Color.Transparent
        Me.lblPosition.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPosition.Font = New System.Drawing.Font("Arial", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPosition.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPosition.Location = New System.Drawing.Point(512, 72)
        Me.lblPosition.Name = "lblPosition"
        Me.lblPosition.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPosition.Size = New System.Drawing.Size(80, 30)
        Me.lblPosition.TabIndex = 32
        '
        'dgYearly
        '
        Me.dgYearly.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dgYearly.CaptionFont = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgYearly.DataMember = ""
        Me.dgYearly.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgYearly.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgYearly.Location = New System.Drawing.Point(176, 128)
        Me.dgYearly.Name = "dgYearly"
        Me.dgYearly.Size = New System.Drawing.Size(784, 312)
        Me.dgYearly.TabIndex = 33
        Me.dgYearly.Visible = False
        '
        'lvWeekly
        '
        Me.lvWeekly.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvWeekly.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvWeekly.FullRowSelect = True
        Me.lvWeekly.GridLines = True
        Me.lvWeekly.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvWeekly.Location = New System.Drawing.Point(176, 128)
        Me.lvWeekly.Name = "lvWeekly"
        Me.lvWeekly.Size = New System.Drawing.Size(784, 295)
        Me.lvWeekly.TabIndex = 34
        Me.lvWeekly.View = System.Windows.Forms.View.Details
        '
        'fraNews
        '
        Me.fraNews.Controls.Add(Me.btnTransactions)
        Me.fraNews.Controls.Add(Me.btnNews)
        Me.fraNews.Controls.Add(Me.btnInjuries)
        Me.fraNews.Controls.Add(Me.wb)
        Me.fraNews.Location = New System.Drawing.Point(176, 128)
        Me.fraNews.Name = "fraNews"
        Me.fraNews.Size = New System.Drawing.Size(784, 312)
        Me.fraNews.TabIndex = 35
        Me.fraNews.TabStop = False
        '
        'btnTransactions
        '
        Me.btnTransactions.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonPopup
        Me.btnTransactions.Caption = "TRANSACTION"
        Me.btnTransactions.Location = New System.Drawing.Point(512, 280)
        Me.btnTransactions.Name = "btnTransactions"
        Me.btnTransactions.Size = New System.Drawing.Size(114, 26)
        Me.btnTransactions.TabIndex = 3
        '
        'btnNews
        '
        Me.btnNews.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonPopup
        Me.btnNews.Caption = "NEWS"
        Me.btnNews.Location = New System.Drawing.Point(344, 280)
        Me.btnNews.Name = "btnNews"
        Me.btnNews.Size = New System.Drawing.Size(114, 26)
        Me.btnNews.TabIndex = 2
        '
        'btnInjuries
        '
        Me.btnInjuries.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonPopup
        Me.btnInjuries.Caption = "INJURIES"
        Me.btnInjuries.Location = New System.Drawing.Point(176, 280)
        Me.btnInjuries.Name = "btnInjuries"
        Me.btnInjuries.Size = New System.Drawing.Size(114, 26)
        Me.btnInjuries.TabIndex = 1
        '
        'wb
        '
        Me.wb.ContainingControl = Me
        Me.wb.Enabled = True
        Me.wb.Location = New System.Drawing.Point(8, 16)
        Me.wb.OcxState = CType(resources.GetObject("wb.OcxState"), System.Windows.Forms.AxHost.State)
        Me.wb.Size = New System.Drawing.Size(768, 256)
        Me.wb.TabIndex = 0
        '
        'frmStats
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1008, 544)
        Me.Controls.Add(Me.fraNews)
        Me.Controls.Add(Me.fraVitals)
        Me.Controls.Add(Me.lvWeekly)
        Me.Controls.Add(Me.dgYearly)
        Me.Controls.Add(Me.lblPosition)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.fraProjected)
        Me.Controls.Add(Me.lblTeam)
        Me.Controls.Add(Me.tsStats)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmStats"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.Text = "Form1"
        Me.Controls.SetChildIndex(Me.tsStats, 0)
        Me.Controls.SetChildIndex(Me.lblTeam, 0)
        Me.Controls.SetChildIndex(Me.fraProjected, 0)
        Me.Controls.SetChildIndex(Me.btnOK, 0)
        Me.Controls.SetChildIndex(Me.lblName, 0)
        Me.Controls.SetChildIndex(Me.lblPosition, 0)
        Me.Controls.SetChildIndex(Me.dgYearly, 0)
        Me.Controls.SetChildIndex(Me.lvWeekly, 0)
        Me.Controls.SetChildIndex(Me.fraVitals, 0)
        Me.Controls.SetChildIndex(Me.fraNews, 0)
        Me.fraProjected.ResumeLayout(False)
        CType(Me.dgProjected, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgProjected2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraVitals.ResumeLayout(False)
        CType(Me.dgYearly, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraNews.ResumeLayout(False)
        CType(Me.wb, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
