    Partial Class frmRegister
        Inherits TelriLio.UI.PopupForms.PPZPopup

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
        Public WithEvents Line4 As System.Windows.Forms.Label
        Public WithEvents Label3 As System.Windows.Forms.Label
        Public WithEvents Label1 As System.Windows.Forms.Label
        Public WithEvents Line2 As System.Windows.Forms.Label
        Public WithEvents Line1 As System.Windows.Forms.Label
        Public WithEvents lblRegCode As System.Windows.Forms.Label
        Public WithEvents lblEmail As System.Windows.Forms.Label
        Friend WithEvents txtEmail As SolmeRex.PPZTextBox
        Friend WithEvents txtRegCode As SolmeRex.PPZTextBox
        Friend WithEvents btnSubmit As SolmeRex.PPZButton
        Friend WithEvents btnRequest As SolmeRex.PPZButton
        Friend WithEvents btnCancel As SolmeRex.PPZButton
        'NOTE: The following procedure is required by the Windows Form Designer
        'It can be modified using the Windows Form Designer.
        'Do not modify it using the code editor.
        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
            Me.components = New System.ComponentModel.Container
            Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmRegister))
            Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
            Me.Line4 = New System.Windows.Forms.Label
            Me.Label3 = New System.Windows.Forms.Label
            Me.Label1 = New System.Windows.Forms.Label
            Me.Line2 = New System.Windows.Forms.Label
            Me.Line1 = New System.Windows.Forms.Label
            Me.lblRegCode = New System.Windows.Forms.Label
            Me.lblEmail = New System.Windows.Forms.Label
            Me.txtEmail = New SolmeRex.PPZTextBox
            Me.txtRegCode = New SolmeRex.PPZTextBox
            Me.btnSubmit = New SolmeRex.PPZButton
            Me.btnRequest = New SolmeRex.PPZButton
            Me.btnCancel = New SolmeRex.PPZButton
            Me.SuspendLayout()
            '
            'Line4
            '
            Me.Line4.BackColor = System.Drawing.SystemColors.WindowText
            Me.Line4.Location = New System.Drawing.Point(48, 128)
            Me.Line4.Name = "Line4"
            Me.Line4.Size = New System.Drawing.Size(464, 1)
            Me.Line4.TabIndex = 1
            '
            'Label3
            '
            Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
            Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
            Me.Label3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
            Me.Label3.Location = New System.Drawing.Point(56, 136)
            Me.Label3.Name = "Label3"
            Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.Label3.Size = New System.Drawing.Size(456, 80)
            Me.Label3.TabIndex = 2
            Me.Label3.Text = "If you did not receive an email from registration.example, enter the email address that y" & _
                "ou used when you purchased TelriLio.  Then click the REQUEST INFO button and we " & _
                "will send you an email with your registration code."
            '
            'Label1
            '
            Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
            Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
            Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
            Me.Label1.Location = New System.Drawing.Point(56, 48)
            Me.Label1.Name = "Label1"
            Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.Label1.Size = New System.Drawing.Size(456, 80)
            Me.Label1.TabIndex = 0
            Me.Label1.Text = "To register, enter your email address and registration code EXACTLY as they appea" & _
                "r in the email that was sent from registration.example when you purchased TelriLio.  The" & _
                "n press the SUBMIT button."
            '
            'Line2
            '
            Me.Line2.BackColor = System.Drawing.SystemColors.WindowText
            Me.Line2.Location = New System.Drawing.Point(48, 328)
            Me.Line2.Name = "Line2"
            Me.Line2.Size = New System.Drawing.Size(464, 1)
            Me.Line2.TabIndex = 8
            '
            'Line1
            '
            Me.Line1.BackColor = System.Drawing.SystemColors.WindowText
            Me.Line1.Location = New System.Drawing.Point(48, 216)
            Me.Line1.Name = "Line1"
            Me.Line1.Size = New System.Drawing.Size(464, 1)
            Me.Line1.TabIndex = 3
            '
            'lblRegCode
            '
            Me.lblRegCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
            Me.lblRegCode.Cursor = System.Windows.Forms.Cursors.Default
            Me.lblRegCode.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.lblRegCode.ForeColor = System.Drawing.SystemColors.ControlText
            Me.lblRegCode.Location = New System.Drawing.Point(56, 272)
            Me.lblRegCode.Name = "lblRegCode"
            Me.lblRegCode.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.lblRegCode.Size = New System.Drawing.Size(176, 24)
            Me.lblRegCode.TabIndex = 6
            Me.lblRegCode.Text = "Registration Code:"
            '
            'lblEmail
            '
            Me.lblEmail.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
            Me.lblEmail.Cursor = System.Windows.Forms.Cursors.Default
            Me.lblEmail.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.lblEmail.ForeColor = System.Drawing.SystemColors.ControlText
            Me.lblEmail.Location = New System.Drawing.Point(56, 224)
            Me.lblEmail.Name = "lblEmail"
            Me.lblEmail.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.lblEmail.Size = New System.Drawing.Size(161, 24)
            Me.lblEmail.TabIndex = 4
            Me.lblEmail.Text = "Email Address:"
            '
            'txtEmail
            '
            Me.txtEmail.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.txtEmail.Location = New System.Drawing.Point(56, 248)
            Me.txtEmail.Name = "txtEmail"
            Me.txtEmail.Numeric = False
            Me.txtEmail.Size = New System.Drawing.Size(448, 20)
            Me.txtEmail.TabIndex = 5
            Me.txtEmail.Text = "BramerexTextBox1"
            '
            'txtRegCode
            '
            Me.txtRegCode.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.txtRegCode.Location = New System.Drawing.Point(56, 296)
            Me.txtRegCode.Name = "txtRegCode"
            Me.txtRegCode.Numeric = False
            Me.txtRegCode.Size = New System.Drawing.Size(448, 20)
            Me.txtRegCode.TabIndex = 7
            Me.txtRegCode.Text = "BramerexTextBox2"
            '
            'btnSubmit
            '
            Me.btnSubmit.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonPopup
            Me.btnSubmit.Caption = "SUBMIT"
            Me.btnSubmit.Location = New System.Drawing.Point(56, 336)
            Me.btnSubmit.Name = "btnSubmit"
            Me.btnSubmit.Size = New System.Drawing.Size(114, 26)
            Me.btnSubmit.TabIndex = 9
            '
            'btnRequest
            '
            Me.btnRequest.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonPopup
            Me.btnRequest.Caption = "REQUEST"
            Me.btnRequest.Location = New System.Drawing.Point(224, 336)
            Me.btnRequest.Name = "btnRequest"
            Me.btnRequest.Size = New System.Drawing.Size(114, 26)
            Me.btnRequest.TabIndex = 10
            '
            'btnCancel
            '
            Me.btnCancel.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonPopup
            Me.btnCancel.Caption = "CANCEL"
            Me.btnCancel.Location = New System.Drawing.Point(392, 336)
            Me.btnCancel.Name = "btnCancel"
            Me.btnCancel.Size = New System.Drawing.Size(114, 26)
            Me.btnCancel.TabIndex = 11
            '
            'frmRegister
            '
            Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
            Me.ClientSize = New System.Drawing.Size(560, 408)
            Me.Controls.Add(Me.btnCancel)
            Me.Controls.Add(Me.btnRequest)
            Me.Controls.Add(Me.btnSubmit)
            Me.Controls.Add(Me.txtRegCode)
            Me.Controls.Add(Me.txtEmail)
            Me.Controls.Add(Me.Line4)
            Me.Controls.Add(Me.Label3)
            Me.Controls.Add(Me.Label1)
            Me.Controls.Add(Me.Line2)
            Me.Controls.Add(Me.Line1)
            Me.Controls.Add(Me.lblRegCode)
            Me.Controls.Add(Me.lblEmail)
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
            Me.Name = "frmRegister"
            Me.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.Text = "TelriLio Registration"
            Me.Controls.SetChildIndex(Me.lblEmail, 0)
            Me.Controls.SetChildIndex(Me.lblRegCode, 0)
            Me.Controls.SetChildIndex(Me.Line1, 0)
            Me.Controls.SetChildIndex(Me.Line2, 0)
            Me.Controls.SetChildIndex(Me.Label1, 0)
            Me.Controls.SetChildIndex(Me.Label3, 0)
            Me.Controls.SetChildIndex(Me.Line4, 0)
            Me.Controls.SetChildIndex(Me.txtEmail, 0)
            Me.Controls.SetChildIndex(Me.txtRegCode, 0)
            Me.Controls.SetChildIndex(Me.btnSubmit, 0)
            Me.Controls.SetChildIndex(Me.btnRequest, 0)
            Me.Controls.SetChildIndex(Me.btnCancel, 0)
            Me.ResumeLayout(False)

        End Sub

    End Class
