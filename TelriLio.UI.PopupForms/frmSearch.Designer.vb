Option Strict Off
Option Explicit On
Partial Class frmSearch
	Inherits TelriLio.UI.PopupForms.PPZPopup
#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()
		InitializeComponent()
	End Sub
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents cmbTeam As SolmeRex.PPZComboBox
	Friend WithEvents txtFName As SolmeRex.PPZTextBox
	Friend WithEvents txtLName As SolmeRex.PPZTextBox
	Friend WithEvents btnCancel As SolmeRex.PPZButton
	Friend WithEvents btnOK As SolmeRex.PPZButton
	Friend WithEvents txtNumber As TelriLio.UI.Controls.PPZNumericTextBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.txtFName = New SolmeRex.PPZTextBox
		Me.txtLName = New SolmeRex.PPZTextBox
		Me.cmbTeam = New SolmeRex.PPZComboBox
		Me.btnCancel = New SolmeRex.PPZButton
		Me.btnOK = New SolmeRex.PPZButton
		Me.txtNumber = New TelriLio.UI.Controls.PPZNumericTextBox
		Me.SuspendLayout()
		Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(165, Byte), CType(172, Byte), CType(178, Byte))
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(56, 184)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(91, 24)
		Me.Label4.TabIndex = 9
		Me.Label4.Text = "PLAYER #"
		Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(165, Byte), CType(172, Byte), CType(178, Byte))
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(56, 104)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(91, 24)
		Me.Label3.TabIndex = 8
		Me.Label3.Text = "LAST NAME"
		Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(165, Byte), CType(172, Byte), CType(178, Byte))
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(56, 144)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(91, 24)
		Me.Label2.TabIndex = 7
		Me.Label2.Text = "TEAM"
		Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(165, Byte), CType(172, Byte), CType(178, Byte))
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(56, 64)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(91, 24)
		Me.Label1.TabIndex = 6
		Me.Label1.Text = "FIRST NAME"
        Me.txtFName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFName.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFName.Location = New System.Drawing.Point(140, 64)
        Me.txtFName.MaxLength = 50
        Me.txtFName.Name = "txtFName"
        Me.txtFName.Numeric = False
        Me.txtFName.Size = New System.Drawing.Size(304, 20)
        Me.txtFName.TabIndex = 10
        Me.txtFName.Text = ""
        Me.txtLName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtLName.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLName.Location = New System.Drawing.Point(140, 104)
        Me.txtLName.MaxLength = 50
        Me.txtLName.Name = "txtLName"
        Me.txtLName.Numeric = False
        Me.txtLName.Size = New System.Drawing.Size(304, 20)
        Me.txtLName.TabIndex = 11
        Me.txtLName.Text = ""
		Me.cmbTeam.DBTextSelected = Nothing
		Me.cmbTeam.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbTeam.IDSelected = 0
		Me.cmbTeam.Location = New System.Drawing.Point(140, 144)
		Me.cmbTeam.Name = "cmbTeam"
		Me.cmbTeam.Size = New System.Drawing.Size(304, 22)
		Me.cmbTeam.TabIndex = 13
		Me.cmbTeam.TextSelected = Nothing
		Me.btnCancel.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonPopup
		Me.btnCancel.Caption = "CANCEL"
		Me.btnCancel.Location = New System.Drawing.Point(273, 232)
		Me.btnCancel.Name = "btnCancel"
		Me.btnCancel.Size = New System.Drawing.Size(114, 23)
		Me.btnCancel.TabIndex = 14
		Me.btnOK.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonPopup
		Me.btnOK.Caption = "OK"
		Me.btnOK.Location = New System.Drawing.Point(125, 232)
		Me.btnOK.Name = "btnOK"
		Me.btnOK.Size = New System.Drawing.Size(114, 23)
		Me.btnOK.TabIndex = 15
        Me.txtNumber.Location = New System.Drawing.Point(140, 184)
        Me.txtNumber.Name = "txtNumber"
        Me.txtNumber.NumberType = TelriLio.UI.Controls.PPZNumericTextBox.NumericalTypes.NaturalNumber
        Me.txtNumber.PatternFull = "^[\-]?[0-9]+$"
        Me.txtNumber.PatternPartial = "^[\-]?[0-9]*$"
        Me.txtNumber.Size = New System.Drawing.Size(304, 21)
        Me.txtNumber.TabIndex = 16
        Me.txtNumber.Text = ""
		Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
		Me.ClientSize = New System.Drawing.Size(512, 312)
        Me.Controls.Add(Me.txtNumber)
		Me.Controls.Add(Me.btnOK)
		Me.Controls.Add(Me.btnCancel)
		Me.Controls.Add(Me.cmbTeam)
		Me.Controls.Add(Me.txtLName)
		Me.Controls.Add(Me.txtFName)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmSearch"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.Text = "Search Player"
		Me.Controls.SetChildIndex(Me.Label1, 0)
		Me.Controls.SetChildIndex(Me.Label2, 0)
		Me.Controls.SetChildIndex(Me.Label3, 0)
		Me.Controls.SetChildIndex(Me.Label4, 0)
		Me.Controls.SetChildIndex(Me.txtFName, 0)
		Me.Controls.SetChildIndex(Me.txtLName, 0)
		Me.Controls.SetChildIndex(Me.cmbTeam, 0)
		Me.Controls.SetChildIndex(Me.btnCancel, 0)
		Me.Controls.SetChildIndex(Me.btnOK, 0)
		Me.Controls.SetChildIndex(Me.txtNumber, 0)
		Me.ResumeLayout(False)
	End Sub
#End Region 
End Class
