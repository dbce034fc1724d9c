Partial Class PPZPopup
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents pbTopLeft As System.Windows.Forms.PictureBox
    Friend WithEvents pbTop As System.Windows.Forms.PictureBox
    Friend WithEvents pbTopRight As System.Windows.Forms.PictureBox
    Friend WithEvents pbLeft As System.Windows.Forms.PictureBox
    Friend WithEvents pbRight As System.Windows.Forms.PictureBox
    Friend WithEvents pbBottomLeft As System.Windows.Forms.PictureBox
    Friend WithEvents pbBottom As System.Windows.Forms.PictureBox
    Friend WithEvents pbBottomRight As System.Windows.Forms.PictureBox
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(PPZPopup))
        Me.pbTopLeft = New System.Windows.Forms.PictureBox
        Me.pbTop = New System.Windows.Forms.PictureBox
        Me.pbTopRight = New System.Windows.Forms.PictureBox
        Me.pbLeft = New System.Windows.Forms.PictureBox
        Me.pbRight = New System.Windows.Forms.PictureBox
        Me.pbBottomLeft = New System.Windows.Forms.PictureBox
        Me.pbBottom = New System.Windows.Forms.PictureBox
        Me.pbBottomRight = New System.Windows.Forms.PictureBox
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.SuspendLayout()
        '
        'pbTopLeft
        '
        Me.pbTopLeft.Enabled = False
        Me.pbTopLeft.Image = CType(resources.GetObject("pbTopLeft.Image"), System.Drawing.Image)
        Me.pbTopLeft.Location = New System.Drawing.Point(0, 0)
        Me.pbTopLeft.Name = "pbTopLeft"
        Me.pbTopLeft.Size = New System.Drawing.Size(87, 45)
        Me.pbTopLeft.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbTopLeft.TabIndex = 0
        Me.pbTopLeft.TabStop = False
        '
        'pbTop
        '
        Me.pbTop.Enabled = False
        Me.pbTop.Image = CType(resources.GetObject("pbTop.Image"), System.Drawing.Image)
        Me.pbTop.Location = New System.Drawing.Point(85, 0)
        Me.pbTop.Name = "pbTop"
        Me.pbTop.Size = New System.Drawing.Size(317, 45)
        Me.pbTop.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbTop.TabIndex = 1
        Me.pbTop.TabStop = False
        '
        'pbTopRight
        '
        Me.pbTopRight.Enabled = False
        Me.pbTopRight.Image = CType(resources.GetObject("pbTopRight.Image"), System.Drawing.Image)
        Me.pbTopRight.Location = New System.Drawing.Point(400, 0)
        Me.pbTopRight.Name = "pbTopRight"
        Me.pbTopRight.Size = New System.Drawing.Size(41, 45)
        Me.pbTopRight.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbTopRight.TabIndex = 2
        Me.pbTopRight.TabStop = False
        '
        'pbLeft
        '
        Me.pbLeft.Enabled = False
        Me.pbLeft.Image = CType(resources.GetObject("pbLeft.Image"), System.Drawing.Image)
        Me.pbLeft.Location = New System.Drawing.Point(0, 43)
        Me.pbLeft.Name = "pbLeft"
        Me.pbLeft.Size = New System.Drawing.Size(45, 209)
        Me.pbLeft.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbLeft.TabIndex = 3
        Me.pbLeft.TabStop = False
        '
        'pbRight
        '
        Me.pbRight.Enabled = False
        Me.pbRight.Image = CType(resources.GetObject("pbRight.Image"), System.Drawing.Image)
        Me.pbRight.Location = New System.Drawing.Point(400, 43)
        Me.pbRight.Name = "pbRight"
        Me.pbRight.Size = New System.Drawing.Size(41, 209)
        Me.pbRight.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbRight.TabIndex = 4
        Me.pbRight.TabStop = False
        '
        'pbBottomLeft
        '
        Me.pbBottomLeft.Enabled = False
        Me.pbBottomLeft.Image = CType(resources.GetObject("pbBottomLeft.Image"), System.Drawing.Image)
        Me.pbBottomLeft.Location = New System.Drawing.Point(0, 250)
        Me.pbBottomLeft.Name = "pbBottomLeft"
        Me.pbBottomLeft.Size = New System.Drawing.Size(45, 41)
        Me.pbBottomLeft.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbBottomLeft.TabIndex = 5
        Me.pbBottomLeft.TabStop = False
        '
        'pbBottom
        '
        Me.pbBottom.Enabled = False
        Me.pbBottom.Image = CType(resources.GetObject("pbBottom.Image"), System.Drawing.Image)
        Me.pbBottom.Location = New System.Drawing.Point(43, 250)
        Me.pbBottom.Name = "pbBottom"
        Me.pbBottom.Size = New System.Drawing.Size(234, 41)
        Me.pbBottom.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbBottom.TabIndex = 6
        Me.pbBottom.TabStop = False
        '
        'pbBottomRight
        '
        Me.pbBottomRight.Enabled = False
        Me.pbBottomRight.Image = CType(resources.GetObject("pbBottomRight.Image"), System.Drawing.Image)
        Me.pbBottomRight.Location = New System.Drawing.Point(275, 250)
        Me.pbBottomRight.Name = "pbBottomRight"
        Me.pbBottomRight.Size = New System.Drawing.Size(166, 41)
        Me.pbBottomRight.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbBottomRight.TabIndex = 7
        Me.pbBottomRight.TabStop = False
        '
        'BRAMEREXPopup
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(441, 291)
        Me.Controls.Add(Me.pbBottomRight)
        Me.Controls.Add(Me.pbBottom)
        Me.Controls.Add(Me.pbBottomLeft)
        Me.Controls.Add(Me.pbRight)
        Me.Controls.Add(Me.pbLeft)
        Me.Controls.Add(Me.pbTopRight)
        Me.Controls.Add(Me.pbTop)
        Me.Controls.Add(Me.pbTopLeft)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "BRAMEREXPopup"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "TelriLio"
        Me.ResumeLayout(False)

    End Sub

End Class
