Imports TelriLio.UI.PopupForms.MessageBox

Partial Class frmUpdate
	Inherits TelriLio.UI.PopupForms.PPZPopup

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub

	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'Do not modify it using the code editor.
    Public ToolTip1 As System.Windows.Forms.ToolTip
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmUpdate))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.lblUpdProg = New System.Windows.Forms.Label
		Me.lblAppVer = New System.Windows.Forms.Label
		Me.Line1 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.btnGetStats = New SolmeRex.PPZButton
		Me.btnCancel = New SolmeRex.PPZButton
		Me.btnFindUpdates = New SolmeRex.PPZButton
		Me.lvUpdates = New System.Windows.Forms.ListView
		Me.ColumnID = New System.Windows.Forms.ColumnHeader
		Me.ColumnNAME = New System.Windows.Forms.ColumnHeader
		Me.ColumnCREATED = New System.Windows.Forms.ColumnHeader
		Me.ColumnMINVER = New System.Windows.Forms.ColumnHeader
		Me.SuspendLayout()
		'
		'lblUpdProg
		'
		Me.lblUpdProg.BackColor = System.Drawing.Color.FromArgb(CType(165, Byte), CType(172, Byte), CType(178, Byte))
		Me.lblUpdProg.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblUpdProg.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblUpdProg.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblUpdProg.Location = New System.Drawing.Point(56, 208)
		Me.lblUpdProg.Name = "lblUpdProg"
		Me.lblUpdProg.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblUpdProg.Size = New System.Drawing.Size(456, 24)
		Me.lblUpdProg.TabIndex = 7
		Me.lblUpdProg.Text = "<UPDATE PROGRESS>"
		Me.lblUpdProg.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblAppVer
		'
		Me.lblAppVer.BackColor = System.Drawing.Color.FromArgb(CType(165, Byte), CType(172, Byte), CType(178, Byte))
		Me.lblAppVer.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAppVer.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblAppVer.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblAppVer.Location = New System.Drawing.Point(56, 176)
		Me.lblAppVer.Name = "lblAppVer"
		Me.lblAppVer.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAppVer.Size = New System.Drawing.Size(456, 24)
		Me.lblAppVer.TabIndex = 6
		Me.lblAppVer.Text = "<APP VERSION INFO>"
		Me.lblAppVer.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Line1
		'
		Me.Line1.BackColor = System.Drawing.SystemColors.WindowText
		Me.Line1.Location = New System.Drawing.Point(48, 112)
		Me.Line1.Name = "Line1"
		Me.Line1.Size = New System.Drawing.Size(464, 1)
		Me.Line1.TabIndex = 8
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(165, Byte), CType(172, Byte), CType(178, Byte))
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(56, 56)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(456, 48)
		Me.Label1.TabIndex = 0
		Me.Label1.Text = "Click the FIND UPDATES button to retrieve the list of available updates."
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'btnGetStats
		'
		Me.btnGetStats.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonPopup
		Me.btnGetStats.Caption = "GET STATS"
		Me.btnGetStats.Location = New System.Drawing.Point(224, 240)
		Me.btnGetStats.Name = "btnGetStats"
		Me.btnGetStats.Size = New System.Drawing.Size(114, 26)
		Me.btnGetStats.TabIndex = 9
		'
		'btnCancel
		'
		Me.btnCancel.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonPopup
		Me.btnCancel.Caption = "CANCEL"
		Me.btnCancel.Location = New System.Drawing.Point(392, 240)
		Me.btnCancel.Name = "btnCancel"
		Me.btnCancel.Size = New System.Drawing.Size(114, 26)
		Me.btnCancel.TabIndex = 10
		'
		'btnFindUpdates
		'
		Me.btnFindUpdates.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonPopup
		Me.btnFindUpdates.Caption = "FIND UPDATES"
		Me.btnFindUpdates.Location = New System.Drawing.Point(56, 240)
		Me.btnFindUpdates.Name = "btnFindUpdates"
		Me.btnFindUpdates.Size = New System.Drawing.Size(114, 26)
		Me.btnFindUpdates.TabIndex = 11
		'
		'lvUpdates
		'
		Me.lvUpdates.BackColor = System.Drawing.Color.FromArgb(CType(165, Byte), CType(172, Byte), CType(178, Byte))
		Me.lvUpdates.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnID, Me.ColumnNAME, Me.ColumnCREATED, Me.ColumnMINVER})
		Me.lvUpdates.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lvUpdates.FullRowSelect = True
		Me.lvUpdates.Location = New System.Drawing.Point(48, 120)
		Me.lvUpdates.Name = "lvUpdates"
		Me.lvUpdates.Size = New System.Drawing.Size(464, 45)
		Me.lvUpdates.TabIndex = 12
		Me.lvUpdates.View = System.Windows.Forms.View.Details
		'
		'ColumnID
		'
		Me.ColumnID.Text = "ID"
		Me.ColumnID.Width = 0
		'
		'ColumnNAME
		'
		Me.ColumnNAME.Text = "Name"
		Me.ColumnNAME.Width = 300
		'
		'ColumnCREATED
		'
		Me.ColumnCREATED.Text = "Created"
		Me.ColumnCREATED.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.ColumnCREATED.Width = 160
		'
		'ColumnMINVER
		'
		Me.ColumnMINVER.Text = "Min Version"
		Me.ColumnMINVER.Width = 0
		'
		'frmUpdate
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(560, 312)
		Me.Controls.Add(Me.lvUpdates)
		Me.Controls.Add(Me.btnFindUpdates)
		Me.Controls.Add(Me.btnCancel)
		Me.Controls.Add(Me.btnGetStats)
		Me.Controls.Add(Me.lblUpdProg)
		Me.Controls.Add(Me.lblAppVer)
		Me.Controls.Add(Me.Line1)
		Me.Controls.Add(Me.Label1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Name = "frmUpdate"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "TelriLio Stat Update"
		Me.Controls.SetChildIndex(Me.Label1, 0)
		Me.Controls.SetChildIndex(Me.Line1, 0)
		Me.Controls.SetChildIndex(Me.lblAppVer, 0)
		Me.Controls.SetChildIndex(Me.lblUpdProg, 0)
		Me.Controls.SetChildIndex(Me.btnGetStats, 0)
		Me.Controls.SetChildIndex(Me.btnCancel, 0)
		Me.Controls.SetChildIndex(Me.btnFindUpdates, 0)
		Me.Controls.SetChildIndex(Me.lvUpdates, 0)
		Me.ResumeLayout(False)

	End Sub
    Public WithEvents lblUpdProg As System.Windows.Forms.Label
    Public WithEvents lblAppVer As System.Windows.Forms.Label
    Public WithEvents Line1 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lvUpdates As System.Windows.Forms.ListView
    Friend WithEvents btnGetStats As SolmeRex.PPZButton
    Friend WithEvents btnCancel As SolmeRex.PPZButton
    Friend WithEvents btnFindUpdates As SolmeRex.PPZButton
    Friend WithEvents ColumnID As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnNAME As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnCREATED As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnMINVER As System.Windows.Forms.ColumnHeader
End Class
