Imports TelriLio.UI.Controls

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmTeamSetup
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents lblLeagueTitle As System.Windows.Forms.Label
    Friend WithEvents btnReset As SolmeRex.PPZButton
    Friend WithEvents btnDelete As SolmeRex.PPZButton
    Friend WithEvents btnUpdate As SolmeRex.PPZButton
    Friend WithEvents btnAdd As SolmeRex.PPZButton
    Friend WithEvents txtTeamName As SolmeRex.PPZTextBox
    Friend WithEvents txtOwner As SolmeRex.PPZTextBox
    Friend WithEvents txtEmail As SolmeRex.PPZTextBox
    Friend WithEvents txtPhone As SolmeRex.PPZTextBox
    Friend WithEvents dgTeam As System.Windows.Forms.DataGrid
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnClose As PPZCloseButton
    Friend WithEvents txtFeePaid As PPZNumericTextBox
    Friend WithEvents txtStill As PPZNumericTextBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.btnReset = New SolmeRex.PPZButton
        Me.btnDelete = New SolmeRex.PPZButton
        Me.btnUpdate = New SolmeRex.PPZButton
        Me.btnAdd = New SolmeRex.PPZButton
        Me.txtTeamName = New SolmeRex.PPZTextBox
        Me.txtOwner = New SolmeRex.PPZTextBox
        Me.txtEmail = New SolmeRex.PPZTextBox
        Me.txtPhone = New SolmeRex.PPZTextBox
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.dgTeam = New System.Windows.Forms.DataGrid
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblLeagueTitle = New System.Windows.Forms.Label
        Me.btnClose = New PPZCloseButton
        Me.txtFeePaid = New PPZNumericTextBox
        Me.txtStill = New PPZNumericTextBox
        Me.Frame1.SuspendLayout()
        CType(Me.dgTeam, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnReset
        '
        Me.btnReset.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonForm
        Me.btnReset.Caption = "RESET"
        Me.btnReset.Location = New System.Drawing.Point(720, 432)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(190, 39)
        Me.btnReset.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.btnReset, "Reset all values to blank")
        '
        'btnDelete
        '
        Me.btnDelete.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonForm
        Me.btnDelete.Caption = "DELETE"
        Me.btnDelete.Location = New System.Drawing.Point(720, 472)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(190, 39)
        Me.btnDelete.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.btnDelete, "This will deltet the current team in focus in the grid")
        '
        'btnUpdate
        '
        Me.btnUpdate.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonForm
        Me.btnUpdate.Caption = "UPDATE"
        Me.btnUpdate.Location = New System.Drawing.Point(720, 512)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(190, 39)
        Me.btnUpdate.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.btnUpdate, "This button will update and changes made to the information above")
        '
        'btnAdd
        '
        Me.btnAdd.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonForm
        Me.btnAdd.Caption = "ADD"
        Me.btnAdd.Location = New System.Drawing.Point(720, 552)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(190, 39)
        Me.btnAdd.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.btnAdd, "Clicking on this button will add the current information above")
        '
        'txtTeamName
        '
        Me.txtTeamName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtTeamName.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTeamName.Location = New System.Drawing.Point(136, 69)
        Me.txtTeamName.Name = "txtTeamName"
        Me.txtTeamName.Numeric = False
        Me.txtTeamName.Size = New System.Drawing.Size(336, 20)
        Me.txtTeamName.TabIndex = 0
        Me.txtTeamName.Text = ""
        Me.ToolTip1.SetToolTip(Me.txtTeamName, "Enter the team name here")
        '
        'txtOwner
        '
        Me.txtOwner.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtOwner.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOwner.Location = New System.Drawing.Point(136, 89)
        Me.txtOwner.Name = "txtOwner"
        Me.txtOwner.Numeric = False
        Me.txtOwner.Size = New System.Drawing.Size(336, 20)
        Me.txtOwner.TabIndex = 1
        Me.txtOwner.Text = ""
        Me.ToolTip1.SetToolTip(Me.txtOwner, "Enter the name of the owner for this team")
        '
        'txtEmail
        '
        Me.txtEmail.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtEmail.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmail.Location = New System.Drawing.Point(136, 129)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Numeric = False
        Me.txtEmail.Size = New System.Drawing.Size(336, 20)
        Me.txtEmail.TabIndex = 3
        Me.txtEmail.Text = ""
        Me.ToolTip1.SetToolTip(Me.txtEmail, "Enter the email address of the owner")
        '
        'txtPhone
        '
        Me.txtPhone.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPhone.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhone.Location = New System.Drawing.Point(136, 109)
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Numeric = False
        Me.txtPhone.Size = New System.Drawing.Size(336, 20)
        Me.txtPhone.TabIndex = 2
        Me.txtPhone.Text = ""
        Me.ToolTip1.SetToolTip(Me.txtPhone, "Enter the owners phone number")
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.Frame1.Controls.Add(Me.dgTeam)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.Color.Black
        Me.Frame1.Location = New System.Drawing.Point(8, 208)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(480, 384)
        Me.Frame1.TabIndex = 14
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Teams"
        '
        'dgTeam
        '
        Me.dgTeam.AlternatingBackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.dgTeam.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dgTeam.DataMember = ""
        Me.dgTeam.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgTeam.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgTeam.Location = New System.Drawing.Point(16, 24)
        Me.dgTeam.Name = "dgTeam"
        Me.dgTeam.Size = New System.Drawing.Size(448, 352)
        Me.dgTeam.TabIndex = 10
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(14, 129)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(122, 20)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "EMAIL"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(14, 109)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(122, 19)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "PHONE NUMBER"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(256, 151)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(97, 20)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "STILL OWED"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(14, 149)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(122, 20)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "FEES PAID"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(14, 89)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(122, 20)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "TEAM OWNER"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(14, 69)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(122, 20)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "TEAM NAME"
        '
        'lblLeagueTitle
        '
        Me.lblLeagueTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.lblLeagueTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLeagueTitle.Font = New System.Drawing.Font("Arial", 21.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLeagueTitle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLeagueTitle.Location = New System.Drawing.Point(12, 8)
        Me.lblLeagueTitle.Name = "lblLeagueTitle"
        Me.lblLeagueTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLeagueTitle.Size = New System.Drawing.Size(793, 41)
        Me.lblLeagueTitle.TabIndex = 11
        Me.lblLeagueTitle.Text = "<League Name>"
        Me.lblLeagueTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnClose
        '
        Me.btnClose.ButtonType = PPZCloseButton.ButtonImageType.ButtonClose
        Me.btnClose.Location = New System.Drawing.Point(880, 2)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(38, 38)
        Me.btnClose.TabIndex = 11
        '
        'txtFeePaid
        '
        Me.txtFeePaid.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFeePaid.Location = New System.Drawing.Point(136, 149)
        Me.txtFeePaid.MaxLength = 7
        Me.txtFeePaid.Name = "txtFeePaid"
        Me.txtFeePaid.NumberType = PPZNumericTextBox.NumericalTypes.FloatingPointNonNegativeNumber
        Me.txtFeePaid.PatternFull = "^[0-9]*\.?[0-9]+$"
        Me.txtFeePaid.PatternPartial = "^[0-9]*[\.]?[0-9]*$"
        Me.txtFeePaid.Size = New System.Drawing.Size(88, 20)
        Me.txtFeePaid.TabIndex = 4
        Me.txtFeePaid.Text = ""
        '
        'txtStill
        '
        Me.txtStill.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStill.Location = New System.Drawing.Point(360, 149)
        Me.txtStill.MaxLength = 7
        Me.txtStill.Name = "txtStill"
        Me.txtStill.NumberType = PPZNumericTextBox.NumericalTypes.IntegerNumber
        Me.txtStill.PatternFull = "^[\-]?[0-9]*\.?[0-9]+$"
        Me.txtStill.PatternPartial = "^[\-]?[0-9]*[\.]?[0-9]*$"
        Me.txtStill.Size = New System.Drawing.Size(112, 20)
        Me.txtStill.TabIndex = 5
        Me.txtStill.Text = ""
        '
        'frmTeamSetup
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(920, 616)
        Me.Controls.Add(Me.txtStill)
        Me.Controls.Add(Me.txtFeePaid)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.txtPhone)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(Me.txtOwner)
        Me.Controls.Add(Me.txtTeamName)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.btnUpdate)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblLeagueTitle)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmTeamSetup"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Text = "Form1"
        Me.Frame1.ResumeLayout(False)
        CType(Me.dgTeam, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
