Option Strict Off
Option Explicit On
Partial Friend Class frmOrder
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
	Friend WithEvents btnRandom As SolmeRex.PPZButton
	Friend WithEvents btnOK As SolmeRex.PPZButton
	Friend WithEvents udDown As SolmeRex.PPZArrow
	Friend WithEvents btnCancel As SolmeRex.PPZButton
    Friend WithEvents udUp As SolmeRex.PPZArrow
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
    Friend WithEvents dgTeam As System.Windows.Forms.DataGrid
    Friend WithEvents dgOrder As System.Windows.Forms.DataGrid
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnOK = New SolmeRex.PPZButton
        Me.btnCancel = New SolmeRex.PPZButton
        Me.btnRandom = New SolmeRex.PPZButton
        Me.udDown = New SolmeRex.PPZArrow
        Me.udUp = New SolmeRex.PPZArrow
        Me.dgTeam = New System.Windows.Forms.DataGrid
        Me.dgOrder = New System.Windows.Forms.DataGrid
        CType(Me.dgTeam, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgOrder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonPopup
        Me.btnOK.Caption = "OK"
        Me.btnOK.Location = New System.Drawing.Point(303, 440)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(114, 23)
        Me.btnOK.TabIndex = 10
        '
        'btnCancel
        '
        Me.btnCancel.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonPopup
        Me.btnCancel.Caption = "CANCEL"
        Me.btnCancel.Location = New System.Drawing.Point(463, 440)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(114, 23)
        Me.btnCancel.TabIndex = 11
        '
        'btnRandom
        '
        Me.btnRandom.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonPopup
        Me.btnRandom.Caption = "RANDOMIZE"
        Me.btnRandom.Location = New System.Drawing.Point(616, 408)
        Me.btnRandom.Name = "btnRandom"
        Me.btnRandom.Size = New System.Drawing.Size(114, 23)
        Me.btnRandom.TabIndex = 12
        '
        'udDown
        '
        Me.udDown.ArrowDirection = SolmeRex.PPZArrow.ArrowDir.ArrowDown
        Me.udDown.Location = New System.Drawing.Point(800, 216)
        Me.udDown.Name = "udDown"
        Me.udDown.Size = New System.Drawing.Size(32, 34)
        Me.udDown.TabIndex = 15
        '
        'udUp
        '
        Me.udUp.ArrowDirection = SolmeRex.PPZArrow.ArrowDir.ArrowUp
        Me.udUp.Location = New System.Drawing.Point(800, 176)
        Me.udUp.Name = "udUp"
        Me.udUp.Size = New System.Drawing.Size(32, 34)
        Me.udUp.TabIndex = 16
        '
        'dgTeam
        '
        Me.dgTeam.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dgTeam.CaptionText = "                                                     TEAM"
        Me.dgTeam.DataMember = ""
        Me.dgTeam.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgTeam.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgTeam.Location = New System.Drawing.Point(48, 48)
        Me.dgTeam.Name = "dgTeam"
        Me.dgTeam.Size = New System.Drawing.Size(400, 352)
        Me.dgTeam.TabIndex = 17
        '
        'dgOrder
        '
        Me.dgOrder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dgOrder.CaptionText = "                                 DRAFT ORDER"
        Me.dgOrder.DataMember = ""
        Me.dgOrder.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgOrder.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgOrder.Location = New System.Drawing.Point(488, 48)
        Me.dgOrder.Name = "dgOrder"
        Me.dgOrder.Size = New System.Drawing.Size(304, 352)
        Me.dgOrder.TabIndex = 18
        '
        'frmOrder
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(880, 517)
        Me.Controls.Add(Me.dgOrder)
        Me.Controls.Add(Me.dgTeam)
        Me.Controls.Add(Me.udUp)
        Me.Controls.Add(Me.udDown)
        Me.Controls.Add(Me.btnRandom)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmOrder"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.Text = "Form1"
        Me.Controls.SetChildIndex(Me.btnOK, 0)
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.btnRandom, 0)
        Me.Controls.SetChildIndex(Me.udDown, 0)
        Me.Controls.SetChildIndex(Me.udUp, 0)
        Me.Controls.SetChildIndex(Me.dgTeam, 0)
        Me.Controls.SetChildIndex(Me.dgOrder, 0)
        CType(Me.dgTeam, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgOrder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
