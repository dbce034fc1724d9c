Partial Class frmRankOrder
    Inherits TelriLio.UI.PopupForms.PPZPopup

    Friend WithEvents dgPlayers As System.Windows.Forms.DataGrid
    Friend WithEvents tsTeam As SolmeRex.PPZTabStrip
    Friend WithEvents tsIndividual As SolmeRex.PPZTabStrip
    Friend WithEvents btnOK As SolmeRex.PPZButton
    Friend WithEvents btnCancel As SolmeRex.PPZButton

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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  Do not modify it
    'using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.dgPlayers = New System.Windows.Forms.DataGrid
        Me.tsTeam = New SolmeRex.PPZTabStrip
        Me.tsIndividual = New SolmeRex.PPZTabStrip
        Me.btnOK = New SolmeRex.PPZButton
        Me.btnCancel = New SolmeRex.PPZButton
        CType(Me.dgPlayers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgPlayers
        '
        Me.dgPlayers.DataMember = ""
        Me.dgPlayers.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgPlayers.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgPlayers.Location = New System.Drawing.Point(176, 56)
        Me.dgPlayers.Name = "dgPlayers"
        Me.dgPlayers.Size = New System.Drawing.Size(504, 400)
        Me.dgPlayers.TabIndex = 8
        '
        'tsTeam
        '
        Me.tsTeam.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.tsTeam.Location = New System.Drawing.Point(72, 64)
        Me.tsTeam.Name = "tsTeam"
        Me.tsTeam.Size = New System.Drawing.Size(100, 168)
        Me.tsTeam.TabIndex = 26
        Me.tsTeam.TabKey = New String() {"QB", "RB", "WR", "TE", "K", "DEF"}
        Me.tsTeam.TabPosition = SolmeRex.PPZTabStrip.vTabPosition.vTabVertical
        Me.tsTeam.TabText = New String() {"QUARTERBACK", "RUNNING BACK", "WIDE RECEIVER", "TIGHT END", "KICKER", "DEFENSE"}
        Me.tsTeam.TabWidth = 100
        Me.tsTeam.TotalTabs = 6
        '
        'tsIndividual
        '
        Me.tsIndividual.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.tsIndividual.Location = New System.Drawing.Point(72, 64)
        Me.tsIndividual.Name = "tsIndividual"
        Me.tsIndividual.Size = New System.Drawing.Size(100, 224)
        Me.tsIndividual.TabIndex = 25
        Me.tsIndividual.TabKey = New String() {"QB", "RB", "WR", "TE", "K", "DL", "LB", "DB"}
        Me.tsIndividual.TabPosition = SolmeRex.PPZTabStrip.vTabPosition.vTabVertical
        Me.tsIndividual.TabText = New String() {"QUARTERBACK", "RUNNING BACK", "WIDE RECEIVER", "TIGHT END", "KICKER", "DEF LINEMAN", "LINEBACKER", "SECONDARY"}
        Me.tsIndividual.TabWidth = 100
        Me.tsIndividual.TotalTabs = 8
        Me.tsIndividual.Visible = False
        '
        'btnOK
        '
        Me.btnOK.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonPopup
        Me.btnOK.Caption = "OK"
        Me.btnOK.Location = New System.Drawing.Point(251, 472)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(114, 26)
        Me.btnOK.TabIndex = 27
        '
        'btnCancel
        '
        Me.btnCancel.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonPopup
        Me.btnCancel.Caption = "CANCEL"
        Me.btnCancel.Location = New System.Drawing.Point(403, 472)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(114, 26)
        Me.btnCancel.TabIndex = 28
        '
        'frmRankOrder
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(768, 560)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.tsTeam)
        Me.Controls.Add(Me.tsIndividual)
        Me.Controls.Add(Me.dgPlayers)
        Me.Name = "frmRankOrder"
        Me.ShowInTaskbar = False
        Me.Text = "Rank Player Order"
        Me.Controls.SetChildIndex(Me.dgPlayers, 0)
        Me.Controls.SetChildIndex(Me.tsIndividual, 0)
        Me.Controls.SetChildIndex(Me.tsTeam, 0)
        Me.Controls.SetChildIndex(Me.btnOK, 0)
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        CType(Me.dgPlayers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
