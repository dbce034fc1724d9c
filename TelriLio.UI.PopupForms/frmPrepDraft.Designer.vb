Option Strict Off
Option Explicit On
Partial Class frmPrepDraft
  Inherits TelriLio.UI.PopupForms.PPZPopup
  'Required by the Windows Form Designer
  Private components As System.ComponentModel.IContainer
  Public ToolTip1 As System.Windows.Forms.ToolTip
  Public WithEvents Timer1 As System.Windows.Forms.Timer
  Public WithEvents lblPlayer As System.Windows.Forms.Label
  Friend WithEvents btnCancel As SolmeRex.PPZButton
  Friend WithEvents prgDraft As GotXtraCC.XtraProgressBar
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
  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container
    Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
    Me.Timer1 = New System.Windows.Forms.Timer(components)
    Me.lblPlayer = New System.Windows.Forms.Label
    Me.btnCancel = New SolmeRex.PPZButton
    Me.prgDraft = New GotXtraCC.XtraProgressBar
    Me.SuspendLayout()
    '
    'Timer1
    '
    Me.Timer1.Enabled = True
    Me.Timer1.Interval = 250
    '
    'lblPlayer
    '
    Me.lblPlayer.BackColor = System.Drawing.Color.FromArgb(CType(165, Byte), CType(172, Byte), CType(178, Byte))
    Me.lblPlayer.Cursor = System.Windows.Forms.Cursors.Default
    Me.lblPlayer.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblPlayer.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblPlayer.Location = New System.Drawing.Point(64, 88)
    Me.lblPlayer.Name = "lblPlayer"
    Me.lblPlayer.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.lblPlayer.Size = New System.Drawing.Size(297, 25)
    Me.lblPlayer.TabIndex = 1
    Me.lblPlayer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'btnCancel
    '
    Me.btnCancel.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonPopup
    Me.btnCancel.Caption = "CANCEL"
    Me.btnCancel.Location = New System.Drawing.Point(259, 216)
    Me.btnCancel.Name = "btnCancel"
    Me.btnCancel.Size = New System.Drawing.Size(114, 26)
    Me.btnCancel.TabIndex = 6
    '
    'prgDraft
    '
    Me.prgDraft.BarColor2 = System.Drawing.Color.FromArgb(CType(74, Byte), CType(115, Byte), CType(178, Byte))
    Me.prgDraft.Location = New System.Drawing.Point(64, 136)
    Me.prgDraft.Name = "prgDraft"
    Me.prgDraft.Size = New System.Drawing.Size(504, 40)
    Me.prgDraft.TabIndex = 8
    Me.prgDraft.TextBegin = ""
    Me.prgDraft.TextContentShown = GotXtraCC.XtraProgressBar.TextShown.NONE
    '
    'frmPrepDraft
    '
    Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
    Me.ClientSize = New System.Drawing.Size(632, 296)
    Me.Controls.Add(Me.prgDraft)
    Me.Controls.Add(Me.btnCancel)
    Me.Controls.Add(Me.lblPlayer)
    Me.Cursor = System.Windows.Forms.Cursors.Default
    Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Name = "frmPrepDraft"
    Me.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.ShowInTaskbar = False
    Me.Text = "Form1"
    Me.Controls.SetChildIndex(Me.lblPlayer, 0)
    Me.Controls.SetChildIndex(Me.btnCancel, 0)
    Me.Controls.SetChildIndex(Me.prgDraft, 0)
    Me.ResumeLayout(False)

  End Sub
#End Region
End Class
