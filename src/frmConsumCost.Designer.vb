<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConsumCost
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		' Set before the page's window exists; set later, Mono recreates it and loads the page twice.
		MdiParent = MDIMainHEEP
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public WithEvents FrameCTDet As System.Windows.Forms.GroupBox
	Public WithEvents cmdHlpConsumCostDet As System.Windows.Forms.Button
	Public WithEvents TxtEditCost As System.Windows.Forms.TextBox
	Public WithEvents CmdTxtEditCross As System.Windows.Forms.Button
	Public WithEvents CmdTxtEditOK As System.Windows.Forms.Button
	Public WithEvents cmdRemove As System.Windows.Forms.Button
	Public WithEvents cmdAdd As System.Windows.Forms.Button
	Public WithEvents TxtNCT As System.Windows.Forms.TextBox
	Public WithEvents lblnote As System.Windows.Forms.Label
	Public WithEvents lblNCT As System.Windows.Forms.Label
	Public WithEvents lblTip As System.Windows.Forms.Label
	Friend WithEvents FGCT As System.Windows.Forms.DataGridView
	Public WithEvents CmdGoNext As System.Windows.Forms.Button
	Public WithEvents FrameProceed As System.Windows.Forms.Panel
	Public WithEvents CmdGoNextSymbol As System.Windows.Forms.Button
	Public WithEvents CmdUpDB_ConCost As System.Windows.Forms.Button
	Public WithEvents CmdStore_ConCost As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.FrameCTDet = New System.Windows.Forms.GroupBox
        Me.FGCT = New System.Windows.Forms.DataGridView
        Me.cmdHlpConsumCostDet = New System.Windows.Forms.Button
        Me.TxtEditCost = New System.Windows.Forms.TextBox
        Me.CmdTxtEditCross = New System.Windows.Forms.Button
        Me.CmdTxtEditOK = New System.Windows.Forms.Button
        Me.cmdRemove = New System.Windows.Forms.Button
        Me.cmdAdd = New System.Windows.Forms.Button
        Me.TxtNCT = New System.Windows.Forms.TextBox
        Me.lblnote = New System.Windows.Forms.Label
        Me.lblNCT = New System.Windows.Forms.Label
        Me.lblTip = New System.Windows.Forms.Label
        Me.CmdGoNext = New System.Windows.Forms.Button
        Me.FrameProceed = New System.Windows.Forms.Panel
        Me.CmdGoNextSymbol = New System.Windows.Forms.Button
        Me.CmdUpDB_ConCost = New System.Windows.Forms.Button
        Me.CmdStore_ConCost = New System.Windows.Forms.Button
        Me.FrameCTDet.SuspendLayout()
        CType(Me.FGCT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameProceed.SuspendLayout()
        Me.SuspendLayout()
        '
        'FrameCTDet
        '
        Me.FrameCTDet.BackColor = System.Drawing.SystemColors.Control
        Me.FrameCTDet.Controls.Add(Me.FGCT)
        Me.FrameCTDet.Controls.Add(Me.cmdHlpConsumCostDet)
        Me.FrameCTDet.Controls.Add(Me.TxtEditCost)
        Me.FrameCTDet.Controls.Add(Me.CmdTxtEditCross)
        Me.FrameCTDet.Controls.Add(Me.CmdTxtEditOK)
        Me.FrameCTDet.Controls.Add(Me.cmdRemove)
        Me.FrameCTDet.Controls.Add(Me.cmdAdd)
        Me.FrameCTDet.Controls.Add(Me.TxtNCT)
        Me.FrameCTDet.Controls.Add(Me.lblnote)
        Me.FrameCTDet.Controls.Add(Me.lblNCT)
        Me.FrameCTDet.Font = New System.Drawing.Font("Arial", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameCTDet.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FrameCTDet.Location = New System.Drawing.Point(12, 60)
        Me.FrameCTDet.Name = "FrameCTDet"
        Me.FrameCTDet.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameCTDet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameCTDet.Size = New System.Drawing.Size(657, 385)
        Me.FrameCTDet.TabIndex = 21
        Me.FrameCTDet.TabStop = False
        Me.FrameCTDet.Text = "Details of Consumables for Nuclear Power Plant"
        '
        'FGCT
        '
        Me.FGCT.AllowUserToAddRows = False
        Me.FGCT.AllowUserToDeleteRows = False
        Me.FGCT.AllowUserToResizeColumns = False
        Me.FGCT.AllowUserToResizeRows = False
        Me.FGCT.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.FGCT.Location = New System.Drawing.Point(10, 70)
        Me.FGCT.Name = "FGCT"
        Me.FGCT.RowHeadersVisible = False
        Me.FGCT.Size = New System.Drawing.Size(630, 88)
        Me.FGCT.TabIndex = 122
        '
        'cmdHlpConsumCostDet
        '
        Me.cmdHlpConsumCostDet.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHlpConsumCostDet.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHlpConsumCostDet.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHlpConsumCostDet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHlpConsumCostDet.Location = New System.Drawing.Point(592, -1)
        Me.cmdHlpConsumCostDet.Name = "cmdHlpConsumCostDet"
        Me.cmdHlpConsumCostDet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHlpConsumCostDet.Size = New System.Drawing.Size(60, 22)
        Me.cmdHlpConsumCostDet.TabIndex = 21
        Me.cmdHlpConsumCostDet.Text = "Help (?)"
        Me.cmdHlpConsumCostDet.UseVisualStyleBackColor = False
        '
        'TxtEditCost
        '
        Me.TxtEditCost.AcceptsReturn = True
        Me.TxtEditCost.BackColor = System.Drawing.SystemColors.Window
        Me.TxtEditCost.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtEditCost.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtEditCost.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtEditCost.Location = New System.Drawing.Point(416, 44)
        Me.TxtEditCost.MaxLength = 0
        Me.TxtEditCost.Name = "TxtEditCost"
        Me.TxtEditCost.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtEditCost.Size = New System.Drawing.Size(73, 20)
        Me.TxtEditCost.TabIndex = 13
        Me.TxtEditCost.Visible = False
        '
        'CmdTxtEditCross
        '
        Me.CmdTxtEditCross.BackColor = System.Drawing.SystemColors.Control
        Me.CmdTxtEditCross.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdTxtEditCross.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdTxtEditCross.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdTxtEditCross.Location = New System.Drawing.Point(400, 44)
        Me.CmdTxtEditCross.Name = "CmdTxtEditCross"
        Me.CmdTxtEditCross.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdTxtEditCross.Size = New System.Drawing.Size(17, 19)
        Me.CmdTxtEditCross.TabIndex = 12
        Me.CmdTxtEditCross.Text = "X"
        Me.CmdTxtEditCross.UseVisualStyleBackColor = False
        Me.CmdTxtEditCross.Visible = False
        '
        'CmdTxtEditOK
        '
        Me.CmdTxtEditOK.BackColor = System.Drawing.SystemColors.Control
        Me.CmdTxtEditOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdTxtEditOK.Font = New System.Drawing.Font("Wingdings", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.CmdTxtEditOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdTxtEditOK.Location = New System.Drawing.Point(384, 44)
        Me.CmdTxtEditOK.Name = "CmdTxtEditOK"
        Me.CmdTxtEditOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdTxtEditOK.Size = New System.Drawing.Size(17, 19)
        Me.CmdTxtEditOK.TabIndex = 11
        Me.CmdTxtEditOK.Text = "ü"
        Me.CmdTxtEditOK.UseVisualStyleBackColor = False
        Me.CmdTxtEditOK.Visible = False
        '
        'cmdRemove
        '
        Me.cmdRemove.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRemove.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRemove.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRemove.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRemove.Location = New System.Drawing.Point(312, 23)
        Me.cmdRemove.Name = "cmdRemove"
        Me.cmdRemove.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRemove.Size = New System.Drawing.Size(57, 25)
        Me.cmdRemove.TabIndex = 9
        Me.cmdRemove.Text = "Remove 1"
        Me.cmdRemove.UseVisualStyleBackColor = False
        Me.cmdRemove.Visible = False
        '
        'cmdAdd
        '
        Me.cmdAdd.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAdd.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAdd.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAdd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAdd.Location = New System.Drawing.Point(10, 23)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAdd.Size = New System.Drawing.Size(294, 25)
        Me.cmdAdd.TabIndex = 8
        Me.cmdAdd.Text = "Add Consumable Type"
        Me.cmdAdd.UseVisualStyleBackColor = False
        '
        'TxtNCT
        '
        Me.TxtNCT.AcceptsReturn = True
        Me.TxtNCT.BackColor = System.Drawing.SystemColors.Window
        Me.TxtNCT.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtNCT.Enabled = False
        Me.TxtNCT.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtNCT.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtNCT.Location = New System.Drawing.Point(557, 23)
        Me.TxtNCT.MaxLength = 0
        Me.TxtNCT.Name = "TxtNCT"
        Me.TxtNCT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtNCT.Size = New System.Drawing.Size(34, 26)
        Me.TxtNCT.TabIndex = 7
        Me.TxtNCT.Visible = False
        '
        'lblnote
        '
        Me.lblnote.BackColor = System.Drawing.SystemColors.Control
        Me.lblnote.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblnote.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblnote.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblnote.Location = New System.Drawing.Point(8, 351)
        Me.lblnote.Name = "lblnote"
        Me.lblnote.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblnote.Size = New System.Drawing.Size(633, 25)
        Me.lblnote.TabIndex = 19
        Me.lblnote.Text = "*  : Number of years activity should be completed before actual usage of material " & _
            "in plant"
        '
        'lblNCT
        '
        Me.lblNCT.BackColor = System.Drawing.SystemColors.Control
        Me.lblNCT.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNCT.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNCT.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNCT.Location = New System.Drawing.Point(375, 28)
        Me.lblNCT.Name = "lblNCT"
        Me.lblNCT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNCT.Size = New System.Drawing.Size(176, 20)
        Me.lblNCT.TabIndex = 6
        Me.lblNCT.Text = "Types of Consumables used"
        Me.lblNCT.Visible = False
        '
        'lblTip
        '
        Me.lblTip.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblTip.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTip.Font = New System.Drawing.Font("Comic Sans MS", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTip.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblTip.Location = New System.Drawing.Point(412, 4)
        Me.lblTip.Name = "lblTip"
        Me.lblTip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTip.Size = New System.Drawing.Size(329, 25)
        Me.lblTip.TabIndex = 22
        Me.lblTip.Text = "Enter consumables cost details for one unit"
        Me.lblTip.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'CmdGoNext
        '
        Me.CmdGoNext.BackColor = System.Drawing.SystemColors.Control
        Me.CmdGoNext.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdGoNext.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdGoNext.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdGoNext.Location = New System.Drawing.Point(8, 7)
        Me.CmdGoNext.Name = "CmdGoNext"
        Me.CmdGoNext.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdGoNext.Size = New System.Drawing.Size(321, 49)
        Me.CmdGoNext.TabIndex = 18
        Me.CmdGoNext.Text = "                  Proceed to next step                  (Go to main page)"
        Me.CmdGoNext.UseVisualStyleBackColor = False
        '
        'FrameProceed
        '
        Me.FrameProceed.BackColor = System.Drawing.SystemColors.Highlight
        Me.FrameProceed.Controls.Add(Me.CmdGoNext)
        Me.FrameProceed.Controls.Add(Me.CmdGoNextSymbol)
        Me.FrameProceed.Cursor = System.Windows.Forms.Cursors.Default
        Me.FrameProceed.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameProceed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameProceed.Location = New System.Drawing.Point(403, 594)
        Me.FrameProceed.Name = "FrameProceed"
        Me.FrameProceed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameProceed.Size = New System.Drawing.Size(369, 65)
        Me.FrameProceed.TabIndex = 25
        '
        'CmdGoNextSymbol
        '
        Me.CmdGoNextSymbol.BackColor = System.Drawing.SystemColors.Control
        Me.CmdGoNextSymbol.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdGoNextSymbol.Font = New System.Drawing.Font("Wingdings 3", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.CmdGoNextSymbol.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdGoNextSymbol.Location = New System.Drawing.Point(328, 7)
        Me.CmdGoNextSymbol.Name = "CmdGoNextSymbol"
        Me.CmdGoNextSymbol.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdGoNextSymbol.Size = New System.Drawing.Size(33, 49)
        Me.CmdGoNextSymbol.TabIndex = 17
        Me.CmdGoNextSymbol.Text = "u"
        Me.CmdGoNextSymbol.UseVisualStyleBackColor = False
        '
        'CmdUpDB_ConCost
        '
        Me.CmdUpDB_ConCost.BackColor = System.Drawing.SystemColors.Control
        Me.CmdUpDB_ConCost.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdUpDB_ConCost.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdUpDB_ConCost.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdUpDB_ConCost.Location = New System.Drawing.Point(179, 602)
        Me.CmdUpDB_ConCost.Name = "CmdUpDB_ConCost"
        Me.CmdUpDB_ConCost.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdUpDB_ConCost.Size = New System.Drawing.Size(204, 49)
        Me.CmdUpDB_ConCost.TabIndex = 24
        Me.CmdUpDB_ConCost.Text = "Update Database of Consumable Cost Components"
        Me.CmdUpDB_ConCost.UseVisualStyleBackColor = False
        '
        'CmdStore_ConCost
        '
        Me.CmdStore_ConCost.BackColor = System.Drawing.SystemColors.Control
        Me.CmdStore_ConCost.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdStore_ConCost.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdStore_ConCost.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdStore_ConCost.Location = New System.Drawing.Point(19, 602)
        Me.CmdStore_ConCost.Name = "CmdStore_ConCost"
        Me.CmdStore_ConCost.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdStore_ConCost.Size = New System.Drawing.Size(153, 49)
        Me.CmdStore_ConCost.TabIndex = 23
        Me.CmdStore_ConCost.Text = "Store components of Consumable Cost"
        Me.CmdStore_ConCost.UseVisualStyleBackColor = False
        '
        'frmConsumCost
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 729)
        Me.Controls.Add(Me.FrameProceed)
        Me.Controls.Add(Me.CmdUpDB_ConCost)
        Me.Controls.Add(Me.CmdStore_ConCost)
        Me.Controls.Add(Me.FrameCTDet)
        Me.Controls.Add(Me.lblTip)
        Me.Name = "frmConsumCost"
        Me.Text = "frmConsumCost"
        Me.FrameCTDet.ResumeLayout(False)
        Me.FrameCTDet.PerformLayout()
        CType(Me.FGCT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameProceed.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
