Imports TelriLio.UI.PopupForms.DataPopup, SolmeRex
Imports System.Data.OleDb

Partial Class frmException
    Inherits TelriLio.UI.PopupForms.PPZPopup

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnOK As SolmeRex.PPZButton
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents txtUserInfo As System.Windows.Forms.TextBox
    Friend WithEvents btnCancel As SolmeRex.PPZButton
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnOK = New SolmeRex.PPZButton
        Me.lblInfo = New System.Windows.Forms.Label
        Me.txtUserInfo = New System.Windows.Forms.TextBox
        Me.btnCancel = New SolmeRex.PPZButton
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonPopup
        Me.btnOK.Caption = "OK"
        Me.btnOK.Location = New System.Drawing.Point(232, 280)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(114, 26)
        Me.btnOK.TabIndex = 2
        '
        'lblInfo
        '
        Me.lblInfo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo.Location = New System.Drawing.Point(56, 56)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(608, 56)
        Me.lblInfo.TabIndex = 0
        Me.lblInfo.Text = "Label1"
        '
        'txtUserInfo
        '
        Me.txtUserInfo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUserInfo.Location = New System.Drawing.Point(48, 117)
        Me.txtUserInfo.Multiline = True
        Me.txtUserInfo.Name = "txtUserInfo"
        Me.txtUserInfo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtUserInfo.Size = New System.Drawing.Size(616, 155)
        Me.txtUserInfo.TabIndex = 1
        Me.txtUserInfo.Text = "TextBox1"
        '
        'btnCancel
        '
        Me.btnCancel.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonPopup
        Me.btnCancel.Caption = "Cancel"
        Me.btnCancel.Location = New System.Drawing.Point(368, 280)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(114, 26)
        Me.btnCancel.TabIndex = 3
        '
        'frmException
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(712, 352)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.txtUserInfo)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.btnOK)
        Me.Name = "frmException"
        Me.Text = "Application Error"
        Me.TopMost = True
        Me.Controls.SetChildIndex(Me.btnOK, 0)
        Me.Controls.SetChildIndex(Me.lblInfo, 0)
        Me.Controls.SetChildIndex(Me.txtUserInfo, 0)
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.ResumeLayout(False)

    End Sub

End Class
