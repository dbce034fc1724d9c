<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFindLeague
    Inherits TelriLio.UI.PopupForms.PPZPopup

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnOK As SolmeRex.PPZButton
    Friend WithEvents dgLeague As System.Windows.Forms.DataGrid
    Friend WithEvents btnCancel As SolmeRex.PPZButton

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnOK = New SolmeRex.PPZButton
        Me.btnCancel = New SolmeRex.PPZButton
        Me.dgLeague = New System.Windows.Forms.DataGrid
        CType(Me.dgLeague, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonPopup
        Me.btnOK.Caption = "OK"
        Me.btnOK.Location = New System.Drawing.Point(195, 280)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(114, 23)
        Me.btnOK.TabIndex = 1
        '
        'btnCancel
        '
        Me.btnCancel.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonPopup
        Me.btnCancel.Caption = "CANCEL"
        Me.btnCancel.Location = New System.Drawing.Point(195, 304)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(114, 23)
        Me.btnCancel.TabIndex = 2
        '
        'dgLeague
        '
        Me.dgLeague.AlternatingBackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.dgLeague.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.dgLeague.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dgLeague.DataMember = ""
        Me.dgLeague.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgLeague.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgLeague.Location = New System.Drawing.Point(56, 56)
        Me.dgLeague.Name = "dgLeague"
        Me.dgLeague.PreferredColumnWidth = 100
        Me.dgLeague.Size = New System.Drawing.Size(392, 216)
        Me.dgLeague.TabIndex = 0
        '
        'frmFindLeague
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(504, 376)
        Me.Controls.Add(Me.dgLeague)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFindLeague"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.Text = "Select League"
        Me.Controls.SetChildIndex(Me.btnOK, 0)
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.dgLeague, 0)
        CType(Me.dgLeague, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
