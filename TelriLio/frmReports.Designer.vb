<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmReports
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
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmReports))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.wb = New AxSHDocVw.AxWebBrowser
        Me.btnSave = New SolmeRex.PPZButton
        Me.btnPrint = New SolmeRex.PPZButton
        Me.btnSchedule = New SolmeRex.PPZButton
        Me.btnDraft = New SolmeRex.PPZButton
        Me.btnCheatSheet = New SolmeRex.PPZButton
        Me.btnDepthChart = New SolmeRex.PPZButton
        Me.btnPlayers = New SolmeRex.PPZButton
		Me.sd = New System.Windows.Forms.SaveFileDialog
		Me.btnClose = New PPZCloseButton
		CType(Me.wb, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		Me.wb.Enabled = True
		Me.wb.Location = New System.Drawing.Point(6, 48)
		Me.wb.OcxState = CType(resources.GetObject("wb.OcxState"), System.Windows.Forms.AxHost.State)
		Me.wb.Size = New System.Drawing.Size(908, 472)
		Me.wb.TabIndex = 6
        Me.btnSave.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonForm
        Me.btnSave.Caption = "SAVE"
        Me.btnSave.Location = New System.Drawing.Point(720, 568)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(190, 39)
        Me.btnSave.TabIndex = 8
        Me.btnPrint.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonForm
        Me.btnPrint.Caption = "PRINT"
        Me.btnPrint.Location = New System.Drawing.Point(720, 528)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(190, 39)
        Me.btnPrint.TabIndex = 9
        Me.btnSchedule.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonForm
        Me.btnSchedule.Caption = "SCHEDULE"
        Me.btnSchedule.Location = New System.Drawing.Point(392, 568)
        Me.btnSchedule.Name = "btnSchedule"
        Me.btnSchedule.Size = New System.Drawing.Size(190, 39)
        Me.btnSchedule.TabIndex = 10
        Me.btnDraft.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonForm
        Me.btnDraft.Caption = "DRAFT REPORT"
        Me.btnDraft.Location = New System.Drawing.Point(200, 528)
        Me.btnDraft.Name = "btnDraft"
        Me.btnDraft.Size = New System.Drawing.Size(190, 39)
        Me.btnDraft.TabIndex = 11
        Me.btnCheatSheet.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonForm
        Me.btnCheatSheet.Caption = "CHEAT SHEET"
        Me.btnCheatSheet.Location = New System.Drawing.Point(200, 568)
        Me.btnCheatSheet.Name = "btnCheatSheet"
        Me.btnCheatSheet.Size = New System.Drawing.Size(190, 39)
        Me.btnCheatSheet.TabIndex = 12
        Me.btnDepthChart.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonForm
        Me.btnDepthChart.Caption = "DEPTH CHART"
        Me.btnDepthChart.Location = New System.Drawing.Point(8, 568)
        Me.btnDepthChart.Name = "btnDepthChart"
        Me.btnDepthChart.Size = New System.Drawing.Size(190, 39)
        Me.btnDepthChart.TabIndex = 13
        Me.btnPlayers.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonForm
        Me.btnPlayers.Caption = "PLAYERS"
        Me.btnPlayers.Location = New System.Drawing.Point(8, 528)
        Me.btnPlayers.Name = "btnPlayers"
        Me.btnPlayers.Size = New System.Drawing.Size(190, 39)
        Me.btnPlayers.TabIndex = 14
		Me.btnClose.ButtonType = PPZCloseButton.ButtonImageType.ButtonClose
		Me.btnClose.Location = New System.Drawing.Point(880, 2)
		Me.btnClose.Name = "btnClose"
		Me.btnClose.Size = New System.Drawing.Size(38, 38)
		Me.btnClose.TabIndex = 15
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.BackColor = System.Drawing.Color.FromArgb(165, 172, 178)
		Me.ClientSize = New System.Drawing.Size(920, 616)
		Me.Controls.Add(btnClose)
		Me.Controls.Add(Me.btnPlayers)
		Me.Controls.Add(Me.btnDepthChart)
		Me.Controls.Add(Me.btnCheatSheet)
		Me.Controls.Add(Me.btnDraft)
		Me.Controls.Add(Me.btnSchedule)
		Me.Controls.Add(Me.btnPrint)
		Me.Controls.Add(Me.btnSave)
		Me.Controls.Add(Me.wb)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
		Me.Name = "frmReports"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
		Me.Text = "Form1"
		CType(Me.wb, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
	End Sub
	Public WithEvents wb As AxSHDocVw.AxWebBrowser
    Friend WithEvents btnSave As SolmeRex.PPZButton
    Friend WithEvents btnPrint As SolmeRex.PPZButton
    Friend WithEvents btnSchedule As SolmeRex.PPZButton
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnDraft As SolmeRex.PPZButton
    Friend WithEvents btnCheatSheet As SolmeRex.PPZButton
    Friend WithEvents btnDepthChart As SolmeRex.PPZButton
    Friend WithEvents btnPlayers As SolmeRex.PPZButton
    Friend WithEvents sd As System.Windows.Forms.SaveFileDialog
	Friend WithEvents btnClose As PPZCloseButton
#End Region 
End Class
