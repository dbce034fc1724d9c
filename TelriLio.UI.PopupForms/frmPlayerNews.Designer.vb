Option Strict Off
Option Explicit On
Partial Class frmPlayerNews
	Inherits TelriLio.UI.PopupForms.PPZPopup
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents txtNews As System.Windows.Forms.TextBox
	Friend WithEvents btnOK As SolmeRex.PPZButton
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
        Me.txtNews = New System.Windows.Forms.TextBox
        Me.btnOK = New SolmeRex.PPZButton
        Me.SuspendLayout()
        '
        'txtNews
        '
        Me.txtNews.AcceptsReturn = True
        Me.txtNews.AutoSize = False
        Me.txtNews.BackColor = System.Drawing.Color.FromArgb(CType(165, Byte), CType(172, Byte), CType(178, Byte))
        Me.txtNews.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNews.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNews.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNews.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNews.Location = New System.Drawing.Point(64, 65)
        Me.txtNews.MaxLength = 0
        Me.txtNews.Multiline = True
        Me.txtNews.Name = "txtNews"
        Me.txtNews.ReadOnly = True
        Me.txtNews.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNews.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNews.Size = New System.Drawing.Size(473, 193)
        Me.txtNews.TabIndex = 2
        Me.txtNews.TabStop = False
        Me.txtNews.Text = "Text1"
        '
        'btnOK
        '
        Me.btnOK.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonPopup
        Me.btnOK.Caption = "OK"
        Me.btnOK.Location = New System.Drawing.Point(243, 272)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(114, 26)
        Me.btnOK.TabIndex = 1
        '
        'frmPlayerNews
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(600, 368)
        Me.Controls.Add(Me.txtNews)
        Me.Controls.Add(Me.btnOK)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPlayerNews"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.Text = "Search Player"
        Me.Controls.SetChildIndex(Me.btnOK, 0)
        Me.Controls.SetChildIndex(Me.txtNews, 0)
        Me.ResumeLayout(False)

	End Sub
#End Region
End Class
