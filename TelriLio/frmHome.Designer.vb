<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmHome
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
	Public WithEvents wb As AxSHDocVw.AxWebBrowser
	Friend WithEvents btnNews As SolmeRex.PPZButton
	Friend WithEvents btnTransactions As SolmeRex.PPZButton
	Friend WithEvents btnInjuries As SolmeRex.PPZButton
	Friend WithEvents btnPrint As SolmeRex.PPZButton
	Friend WithEvents btnSave As SolmeRex.PPZButton
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	Friend WithEvents sd As System.Windows.Forms.SaveFileDialog
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmHome))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.wb = New AxSHDocVw.AxWebBrowser
        Me.btnNews = New SolmeRex.PPZButton
        Me.btnTransactions = New SolmeRex.PPZButton
        Me.btnInjuries = New SolmeRex.PPZButton
        Me.btnPrint = New SolmeRex.PPZButton
        Me.btnSave = New SolmeRex.PPZButton
        Me.sd = New System.Windows.Forms.SaveFileDialog
        Me.btnClose = New Global.PPZCloseButton
        CType(Me.wb, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'wb
        '
        Me.wb.Enabled = True
        Me.wb.Location = New System.Drawing.Point(12, 48)
        Me.wb.OcxState = CType(resources.GetObject("wb.OcxState"), System.Windows.Forms.AxHost.State)
        Me.wb.Size = New System.Drawing.Size(896, 472)
        Me.wb.TabIndex = 5
        '
        'btnNews
        '
        Me.btnNews.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonForm
        Me.btnNews.Caption = "NEWS"
        Me.btnNews.Location = New System.Drawing.Point(208, 568)
        Me.btnNews.Name = "btnNews"
        Me.btnNews.Size = New System.Drawing.Size(190, 39)
        Me.btnNews.TabIndex = 6
        '
        'btnTransactions
        '
        Me.btnTransactions.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonForm
        Me.btnTransactions.Caption = "TRANSACTIONS"
        Me.btnTransactions.Location = New System.Drawing.Point(400, 568)
        Me.btnTransactions.Name = "btnTransactions"
        Me.btnTransactions.Size = New System.Drawing.Size(190, 39)
        Me.btnTransactions.TabIndex = 7
        '
        'btnInjuries
        '
        Me.btnInjuries.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonForm
        Me.btnInjuries.Caption = "INJURIES"
        Me.btnInjuries.Location = New System.Drawing.Point(16, 568)
        Me.btnInjuries.Name = "btnInjuries"
        Me.btnInjuries.Size = New System.Drawing.Size(190, 39)
        Me.btnInjuries.TabIndex = 8
        '
        'btnPrint
        '
        Me.btnPrint.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonForm
        Me.btnPrint.Caption = "PRINT"
        Me.btnPrint.Location = New System.Drawing.Point(712, 528)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(190, 39)
        Me.btnPrint.TabIndex = 9
        '
        'btnSave
        '
        Me.btnSave.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonForm
        Me.btnSave.Caption = "SAVE"
        Me.btnSave.Location = New System.Drawing.Point(712, 568)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(190, 39)
        Me.btnSave.TabIndex = 10
        '
        'btnClose
        '
        Me.btnClose.ButtonType = Global.PPZCloseButton.ButtonImageType.ButtonClose
        Me.btnClose.Location = New System.Drawing.Point(880, 2)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(38, 38)
        Me.btnClose.TabIndex = 11
        '
        'frmHome
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(920, 616)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnInjuries)
        Me.Controls.Add(Me.btnTransactions)
        Me.Controls.Add(Me.btnNews)
        Me.Controls.Add(Me.wb)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmHome"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Text = "Form1"
        CType(Me.wb, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnClose As Global.PPZCloseButton
End Class
