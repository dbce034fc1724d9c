Option Strict Off
Option Explicit On

Partial Friend Class frmReportOpts
#Region "Windows Form Designer generated code "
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
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.cmbSort = New SolmeRex.PPZComboBox()
        Me.chkDB = New System.Windows.Forms.CheckBox()
        Me.chkRB = New System.Windows.Forms.CheckBox()
        Me.chkWR = New System.Windows.Forms.CheckBox()
        Me.chkTE = New System.Windows.Forms.CheckBox()
        Me.chkK = New System.Windows.Forms.CheckBox()
        Me.chkDEF = New System.Windows.Forms.CheckBox()
        Me.chkDL = New System.Windows.Forms.CheckBox()
        Me.chkLB = New System.Windows.Forms.CheckBox()
        Me.chkQB = New System.Windows.Forms.CheckBox()
        Me.lblSort = New System.Windows.Forms.Label()
        Me.btnCancel = New SolmeRex.PPZButton()
        Me.btnOK = New SolmeRex.PPZButton()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.Frame1.Controls.Add(Me.cmbSort)
        Me.Frame1.Controls.Add(Me.chkDB)
        Me.Frame1.Controls.Add(Me.chkRB)
        Me.Frame1.Controls.Add(Me.chkWR)
        Me.Frame1.Controls.Add(Me.chkTE)
        Me.Frame1.Controls.Add(Me.chkK)
        Me.Frame1.Controls.Add(Me.chkDEF)
        Me.Frame1.Controls.Add(Me.chkDL)
        Me.Frame1.Controls.Add(Me.chkLB)
        Me.Frame1.Controls.Add(Me.chkQB)
        Me.Frame1.Controls.Add(Me.lblSort)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(54, 64)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(537, 225)
        Me.Frame1.TabIndex = 2
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Print Options"
        '
        'cmbSort
        '
        Me.cmbSort.DBTextSelected = Nothing
        Me.cmbSort.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSort.IDSelected = 0
        Me.cmbSort.Location = New System.Drawing.Point(184, 184)
        Me.cmbSort.Name = "cmbSort"
        Me.cmbSort.Size = New System.Drawing.Size(208, 22)
        Me.cmbSort.TabIndex = 13
        Me.cmbSort.TextSelected = Nothing
        '
        'chkDB
        '
        Me.chkDB.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.chkDB.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkDB.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDB.Location = New System.Drawing.Point(300, 114)
        Me.chkDB.Name = "chkDB"
        Me.chkDB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkDB.Size = New System.Drawing.Size(154, 23)
        Me.chkDB.TabIndex = 11
        Me.chkDB.Text = "DEFENSIVE BACKS"
        '
        'chkRB
        '
        Me.chkRB.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.chkRB.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkRB.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkRB.Location = New System.Drawing.Point(24, 54)
        Me.chkRB.Name = "chkRB"
        Me.chkRB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkRB.Size = New System.Drawing.Size(154, 23)
        Me.chkRB.TabIndex = 10
        Me.chkRB.Text = "RUNNING BACKS"
        '
        'chkWR
        '
        Me.chkWR.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.chkWR.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWR.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkWR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWR.Location = New System.Drawing.Point(24, 83)
        Me.chkWR.Name = "chkWR"
        Me.chkWR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWR.Size = New System.Drawing.Size(154, 23)
        Me.chkWR.TabIndex = 9
        Me.chkWR.Text = "WIDE RECEIVERS"
        '
        'chkTE
        '
        Me.chkTE.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.chkTE.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkTE.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkTE.Location = New System.Drawing.Point(24, 114)
        Me.chkTE.Name = "chkTE"
        Me.chkTE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkTE.Size = New System.Drawing.Size(154, 23)
        Me.chkTE.TabIndex = 8
        Me.chkTE.Text = "TIGHT ENDS "
        '
        'chkK
        '
        Me.chkK.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.chkK.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkK.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkK.Location = New System.Drawing.Point(24, 143)
        Me.chkK.Name = "chkK"
        Me.chkK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkK.Size = New System.Drawing.Size(154, 23)
        Me.chkK.TabIndex = 7
        Me.chkK.Text = "KICKERS"
        '
        'chkDEF
        '
        Me.chkDEF.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.chkDEF.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkDEF.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDEF.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDEF.Location = New System.Drawing.Point(300, 24)
        Me.chkDEF.Name = "chkDEF"
        Me.chkDEF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkDEF.Size = New System.Drawing.Size(154, 23)
        Me.chkDEF.TabIndex = 6
        Me.chkDEF.Text = "TEAM DEFENSE"
        '
        'chkDL
        '
        Me.chkDL.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.chkDL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkDL.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDL.Location = New System.Drawing.Point(300, 54)
        Me.chkDL.Name = "chkDL"
        Me.chkDL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkDL.Size = New System.Drawing.Size(154, 23)
        Me.chkDL.TabIndex = 5
        Me.chkDL.Text = "DEFENSIVE LINEMAN"
        '
        'chkLB
        '
        Me.chkLB.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.chkLB.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkLB.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkLB.Location = New System.Drawing.Point(300, 83)
        Me.chkLB.Name = "chkLB"
        Me.chkLB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkLB.Size = New System.Drawing.Size(154, 23)
        Me.chkLB.TabIndex = 4
        Me.chkLB.Text = "LINEBACKERS"
        '
        'chkQB
        '
        Me.chkQB.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.chkQB.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkQB.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkQB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQB.Location = New System.Drawing.Point(24, 24)
        Me.chkQB.Name = "chkQB"
        Me.chkQB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkQB.Size = New System.Drawing.Size(154, 23)
        Me.chkQB.TabIndex = 3
        Me.chkQB.Text = "QUARTERBACKS"
        '
        'lblSort
        '
        Me.lblSort.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.lblSort.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSort.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSort.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSort.Location = New System.Drawing.Point(107, 184)
        Me.lblSort.Name = "lblSort"
        Me.lblSort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSort.Size = New System.Drawing.Size(80, 25)
        Me.lblSort.TabIndex = 12
        Me.lblSort.Text = "SORT BY"
        '
        'btnCancel
        '
        Me.btnCancel.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonForm
        Me.btnCancel.Caption = "CANCEL"
        Me.btnCancel.Location = New System.Drawing.Point(328, 304)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(190, 39)
        Me.btnCancel.TabIndex = 3
        '
        'btnOK
        '
        Me.btnOK.ButtonSize = SolmeRex.PPZButton.ButtonType.ButtonForm
        Me.btnOK.Caption = "OK"
        Me.btnOK.Location = New System.Drawing.Point(136, 304)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(190, 39)
        Me.btnOK.TabIndex = 4
        '
        'frmReportOpts
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(644, 424)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.Frame1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmReportOpts"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.Text = "Search Player"
        Me.Controls.SetChildIndex(Me.Frame1, 0)
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.btnOK, 0)
        Me.Frame1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
	Public WithEvents chkDB As System.Windows.Forms.CheckBox
	Public WithEvents chkRB As System.Windows.Forms.CheckBox
	Public WithEvents chkWR As System.Windows.Forms.CheckBox
	Public WithEvents chkTE As System.Windows.Forms.CheckBox
	Public WithEvents chkK As System.Windows.Forms.CheckBox
	Public WithEvents chkDEF As System.Windows.Forms.CheckBox
	Public WithEvents chkDL As System.Windows.Forms.CheckBox
	Public WithEvents chkLB As System.Windows.Forms.CheckBox
	Public WithEvents chkQB As System.Windows.Forms.CheckBox
	Public WithEvents lblSort As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Friend WithEvents btnCancel As SolmeRex.PPZButton
	Friend WithEvents btnOK As SolmeRex.PPZButton
	Friend WithEvents cmbSort As SolmeRex.PPZComboBox
#End Region
End Class
