Partial Class frmMockDraft
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.btnCancel = New SolmeRex.PPZButton
        Me.btnOK = New SolmeRex.PPZButton
        Me.dgTeam = New System.Windows.Forms.DataGrid
        Me.dgUser = New System.Windows.Forms.DataGrid
        Me.dgCPU = New System.Windows.Forms.DataGrid
        CType(Me.dgTeam, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgCPU, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonPopup
        Me.btnCancel.Caption = "CANCEL"
        Me.btnCancel.Location = New System.Drawing.Point(459, 456)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(114, 23)
        Me.btnCancel.TabIndex = 15
        '
        'btnOK
        '
        Me.btnOK.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonPopup
        Me.btnOK.Caption = "OK"
        Me.btnOK.Location = New System.Drawing.Point(315, 456)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(114, 23)
        Me.btnOK.TabIndex = 16
        '
        'dgTeam
        '
        Me.dgTeam.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dgTeam.CaptionText = "                                                            TEAMS"
        Me.dgTeam.DataMember = ""
        Me.dgTeam.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgTeam.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgTeam.Location = New System.Drawing.Point(56, 56)
        Me.dgTeam.Name = "dgTeam"
        Me.dgTeam.Size = New System.Drawing.Size(456, 384)
        Me.dgTeam.TabIndex = 22
        '
        'dgUser
        '
        Me.dgUser.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dgUser.CaptionText = "                             USER GENERATED"
        Me.dgUser.DataMember = ""
        Me.dgUser.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgUser.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgUser.Location = New System.Drawing.Point(536, 56)
        Me.dgUser.Name = "dgUser"
        Me.dgUser.Size = New System.Drawing.Size(304, 184)
        Me.dgUser.TabIndex = 23
        '
        'dgCPU
        '
        Me.dgCPU.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dgCPU.CaptionText = "                               CPU GENERATED"
        Me.dgCPU.DataMember = ""
        Me.dgCPU.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgCPU.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgCPU.Location = New System.Drawing.Point(536, 256)
        Me.dgCPU.Name = "dgCPU"
        Me.dgCPU.Size = New System.Drawing.Size(304, 184)
        Me.dgCPU.TabIndex = 24
        '
        'frmMockDraft
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(888, 541)
        Me.Controls.Add(Me.dgCPU)
        Me.Controls.Add(Me.dgUser)
        Me.Controls.Add(Me.dgTeam)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmMockDraft"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.Text = "Form1"
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.btnOK, 0)
        Me.Controls.SetChildIndex(Me.dgTeam, 0)
        Me.Controls.SetChildIndex(Me.dgUser, 0)
        Me.Controls.SetChildIndex(Me.dgCPU, 0)
        CType(Me.dgTeam, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgCPU, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents btnCancel As SolmeRex.PPZButton
    Friend WithEvents btnOK As SolmeRex.PPZButton
    Friend WithEvents dgTeam As System.Windows.Forms.DataGrid
    Friend WithEvents dgUser As System.Windows.Forms.DataGrid
    Friend WithEvents dgCPU As System.Windows.Forms.DataGrid
#End Region
End Class
