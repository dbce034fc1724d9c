Partial Class frmPDASetup
    Inherits TelriLio.UI.PopupForms.PPZPopup

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnOK As SolmeRex.PPZButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents prgTable As GotXtraCC.XtraProgressBar
    Friend WithEvents btnDesktop As SolmeRex.PPZButton
    Friend WithEvents btnHandheld As SolmeRex.PPZButton
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnOK = New SolmeRex.PPZButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnDesktop = New SolmeRex.PPZButton()
        Me.btnHandheld = New SolmeRex.PPZButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.prgTable = New GotXtraCC.XtraProgressBar()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(88, 120)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(376, 24)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "2.  Make sure that your league has been setup properly."
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(196, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(248, 24)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "STEPS TO SETUP YOUR PDA"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(88, 168)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(464, 24)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "4.  Make sure that you have specified a draft order for the league's draft."
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(88, 96)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(448, 24)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "1.  Make sure that you have downloaded the latest player/team stats."
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(88, 144)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(376, 24)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "3.  Make sure that you have already run the prep draft."
        '
        'btnOK
        '
        Me.btnOK.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonPopup
        Me.btnOK.Caption = "OK"
        Me.btnOK.Location = New System.Drawing.Point(263, 472)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(114, 26)
        Me.btnOK.TabIndex = 16
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.btnDesktop)
        Me.GroupBox1.Controls.Add(Me.btnHandheld)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(88, 224)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(464, 176)
        Me.GroupBox1.TabIndex = 20
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Please select a method for syncing with your handheld"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(36, 32)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(172, 64)
        Me.Label8.TabIndex = 23
        Me.Label8.Text = "Selecting this button will upload data to your handheld"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnDesktop
        '
        Me.btnDesktop.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonForm
        Me.btnDesktop.Caption = "INSTALL TO DESKTOP"
        Me.btnDesktop.Location = New System.Drawing.Point(252, 120)
        Me.btnDesktop.Name = "btnDesktop"
        Me.btnDesktop.Size = New System.Drawing.Size(190, 39)
        Me.btnDesktop.TabIndex = 22
        '
        'btnHandheld
        '
        Me.btnHandheld.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonForm
        Me.btnHandheld.Caption = "INSTALL TO HANDHELD"
        Me.btnHandheld.Location = New System.Drawing.Point(20, 120)
        Me.btnHandheld.Name = "btnHandheld"
        Me.btnHandheld.Size = New System.Drawing.Size(190, 39)
        Me.btnHandheld.TabIndex = 21
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(252, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(188, 64)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Selecting this button will upload data from your handheld to the desktop applicat" & _
        "ion"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'prgTable
        '
        Me.prgTable.BarColor2 = System.Drawing.Color.FromArgb(CType(CType(74, Byte), Integer), CType(CType(115, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.prgTable.Location = New System.Drawing.Point(104, 424)
        Me.prgTable.Name = "prgTable"
        Me.prgTable.Size = New System.Drawing.Size(440, 32)
        Me.prgTable.TabIndex = 21
        Me.prgTable.Visible = False
        '
        'frmPDASetup
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(640, 552)
        Me.Controls.Add(Me.prgTable)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "frmPDASetup"
        Me.Text = "frmPDASetup"
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.Label4, 0)
        Me.Controls.SetChildIndex(Me.Label5, 0)
        Me.Controls.SetChildIndex(Me.Label6, 0)
        Me.Controls.SetChildIndex(Me.btnOK, 0)
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.Controls.SetChildIndex(Me.prgTable, 0)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
