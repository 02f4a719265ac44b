<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmByProdCost
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.FrameBPDet = New System.Windows.Forms.GroupBox()
        Me.FGBP = New System.Windows.Forms.DataGridView()
        Me.cmdHlpByProdCostDet = New System.Windows.Forms.Button()
        Me.TxtEditCost = New System.Windows.Forms.TextBox()
        Me.CmdTxtEditCross = New System.Windows.Forms.Button()
        Me.CmdTxtEditOK = New System.Windows.Forms.Button()
        Me.cmdRemove = New System.Windows.Forms.Button()
        Me.cmdAdd = New System.Windows.Forms.Button()
        Me.TxtNBPT = New System.Windows.Forms.TextBox()
        Me.lblNBPT = New System.Windows.Forms.Label()
        Me.CmdGoNextSymbol = New System.Windows.Forms.Button()
        Me.FrameProceed = New System.Windows.Forms.Panel()
        Me.CmdGoNext = New System.Windows.Forms.Button()
        Me.CmdUpDB_BPCost = New System.Windows.Forms.Button()
        Me.lblTip = New System.Windows.Forms.Label()
        Me.CmdStore_BPCost = New System.Windows.Forms.Button()
        Me.FrameBPDet.SuspendLayout()
        CType(Me.FGBP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameProceed.SuspendLayout()
        Me.SuspendLayout()
        '
        'FrameBPDet
        '
        Me.FrameBPDet.BackColor = System.Drawing.SystemColors.Control
        Me.FrameBPDet.Controls.Add(Me.FGBP)
        Me.FrameBPDet.Controls.Add(Me.cmdHlpByProdCostDet)
        Me.FrameBPDet.Controls.Add(Me.TxtEditCost)
        Me.FrameBPDet.Controls.Add(Me.CmdTxtEditCross)
        Me.FrameBPDet.Controls.Add(Me.CmdTxtEditOK)
        Me.FrameBPDet.Controls.Add(Me.cmdRemove)
        Me.FrameBPDet.Controls.Add(Me.cmdAdd)
        Me.FrameBPDet.Controls.Add(Me.TxtNBPT)
        Me.FrameBPDet.Controls.Add(Me.lblNBPT)
        Me.FrameBPDet.Font = New System.Drawing.Font("Arial", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameBPDet.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FrameBPDet.Location = New System.Drawing.Point(12, 60)
        Me.FrameBPDet.Name = "FrameBPDet"
        Me.FrameBPDet.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameBPDet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameBPDet.Size = New System.Drawing.Size(657, 385)
        Me.FrameBPDet.TabIndex = 26
        Me.FrameBPDet.TabStop = False
        Me.FrameBPDet.Text = "Details of By-Products Cost"
        '
        'FGBP
        '
        Me.FGBP.AllowUserToAddRows = False
        Me.FGBP.AllowUserToDeleteRows = False
        Me.FGBP.AllowUserToResizeColumns = False
        Me.FGBP.AllowUserToResizeRows = False
        Me.FGBP.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.FGBP.Location = New System.Drawing.Point(12, 70)
        Me.FGBP.Name = "FGBP"
        Me.FGBP.RowHeadersVisible = False
        Me.FGBP.Size = New System.Drawing.Size(630, 88)
        Me.FGBP.TabIndex = 122
        '
        'cmdHlpByProdCostDet
        '
        Me.cmdHlpByProdCostDet.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHlpByProdCostDet.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHlpByProdCostDet.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHlpByProdCostDet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHlpByProdCostDet.Location = New System.Drawing.Point(583, 0)
        Me.cmdHlpByProdCostDet.Name = "cmdHlpByProdCostDet"
        Me.cmdHlpByProdCostDet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHlpByProdCostDet.Size = New System.Drawing.Size(60, 22)
        Me.cmdHlpByProdCostDet.TabIndex = 21
        Me.cmdHlpByProdCostDet.Text = "Help (?)"
        Me.cmdHlpByProdCostDet.UseVisualStyleBackColor = False
        '
        'TxtEditCost
        '
        Me.TxtEditCost.AcceptsReturn = True
        Me.TxtEditCost.BackColor = System.Drawing.SystemColors.Window
        Me.TxtEditCost.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtEditCost.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtEditCost.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtEditCost.Location = New System.Drawing.Point(417, 45)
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
        Me.CmdTxtEditCross.Location = New System.Drawing.Point(401, 45)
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
        Me.CmdTxtEditOK.Location = New System.Drawing.Point(385, 45)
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
        Me.cmdRemove.Location = New System.Drawing.Point(313, 24)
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
        Me.cmdAdd.Location = New System.Drawing.Point(12, 24)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAdd.Size = New System.Drawing.Size(294, 25)
        Me.cmdAdd.TabIndex = 8
        Me.cmdAdd.Text = "Add By-Product Type"
        Me.cmdAdd.UseVisualStyleBackColor = False
        '
        'TxtNBPT
        '
        Me.TxtNBPT.AcceptsReturn = True
        Me.TxtNBPT.BackColor = System.Drawing.SystemColors.Window
        Me.TxtNBPT.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtNBPT.Enabled = False
        Me.TxtNBPT.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtNBPT.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtNBPT.Location = New System.Drawing.Point(558, 26)
        Me.TxtNBPT.MaxLength = 0
        Me.TxtNBPT.Name = "TxtNBPT"
        Me.TxtNBPT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtNBPT.Size = New System.Drawing.Size(33, 26)
        Me.TxtNBPT.TabIndex = 7
        Me.TxtNBPT.Visible = False
        '
        'lblNBPT
        '
        Me.lblNBPT.BackColor = System.Drawing.SystemColors.Control
        Me.lblNBPT.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNBPT.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNBPT.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNBPT.Location = New System.Drawing.Point(382, 28)
        Me.lblNBPT.Name = "lblNBPT"
        Me.lblNBPT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNBPT.Size = New System.Drawing.Size(176, 20)
        Me.lblNBPT.TabIndex = 6
        Me.lblNBPT.Text = "Types of By-Product for sale"
        Me.lblNBPT.Visible = False
        '
        'CmdGoNextSymbol
        '
        Me.CmdGoNextSymbol.BackColor = System.Drawing.SystemColors.Control
        Me.CmdGoNextSymbol.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdGoNextSymbol.Font = New System.Drawing.Font("Wingdings 3", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.CmdGoNextSymbol.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdGoNextSymbol.Location = New System.Drawing.Point(329, 8)
        Me.CmdGoNextSymbol.Name = "CmdGoNextSymbol"
        Me.CmdGoNextSymbol.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdGoNextSymbol.Size = New System.Drawing.Size(33, 49)
        Me.CmdGoNextSymbol.TabIndex = 17
        Me.CmdGoNextSymbol.Text = "u"
        Me.CmdGoNextSymbol.UseVisualStyleBackColor = False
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
        Me.FrameProceed.TabIndex = 30
        '
        'CmdGoNext
        '
        Me.CmdGoNext.BackColor = System.Drawing.SystemColors.Control
        Me.CmdGoNext.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdGoNext.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdGoNext.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdGoNext.Location = New System.Drawing.Point(9, 8)
        Me.CmdGoNext.Name = "CmdGoNext"
        Me.CmdGoNext.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdGoNext.Size = New System.Drawing.Size(321, 49)
        Me.CmdGoNext.TabIndex = 18
        Me.CmdGoNext.Text = "                  Proceed to next step                  (Go to main page)"
        Me.CmdGoNext.UseVisualStyleBackColor = False
        '
        'CmdUpDB_BPCost
        '
        Me.CmdUpDB_BPCost.BackColor = System.Drawing.SystemColors.Control
        Me.CmdUpDB_BPCost.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdUpDB_BPCost.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdUpDB_BPCost.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdUpDB_BPCost.Location = New System.Drawing.Point(179, 602)
        Me.CmdUpDB_BPCost.Name = "CmdUpDB_BPCost"
        Me.CmdUpDB_BPCost.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdUpDB_BPCost.Size = New System.Drawing.Size(204, 49)
        Me.CmdUpDB_BPCost.TabIndex = 29
        Me.CmdUpDB_BPCost.Text = "Update Database of Consumable Cost Components"
        Me.CmdUpDB_BPCost.UseVisualStyleBackColor = False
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
        Me.lblTip.TabIndex = 27
        Me.lblTip.Text = "Enter By-Products cost details for one unit"
        Me.lblTip.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'CmdStore_BPCost
        '
        Me.CmdStore_BPCost.BackColor = System.Drawing.SystemColors.Control
        Me.CmdStore_BPCost.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdStore_BPCost.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdStore_BPCost.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdStore_BPCost.Location = New System.Drawing.Point(19, 602)
        Me.CmdStore_BPCost.Name = "CmdStore_BPCost"
        Me.CmdStore_BPCost.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdStore_BPCost.Size = New System.Drawing.Size(153, 49)
        Me.CmdStore_BPCost.TabIndex = 28
        Me.CmdStore_BPCost.Text = "Store components of Consumable Cost"
        Me.CmdStore_BPCost.UseVisualStyleBackColor = False
        '
        'frmByProdCost
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 729)
        Me.Controls.Add(Me.FrameBPDet)
        Me.Controls.Add(Me.FrameProceed)
        Me.Controls.Add(Me.CmdUpDB_BPCost)
        Me.Controls.Add(Me.lblTip)
        Me.Controls.Add(Me.CmdStore_BPCost)
        Me.Name = "frmByProdCost"
        Me.Text = "By-Products cost details"
        Me.FrameBPDet.ResumeLayout(False)
        Me.FrameBPDet.PerformLayout()
        CType(Me.FGBP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameProceed.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents FrameBPDet As System.Windows.Forms.GroupBox
    Friend WithEvents FGBP As System.Windows.Forms.DataGridView
    Public WithEvents cmdHlpByProdCostDet As System.Windows.Forms.Button
    Public WithEvents TxtEditCost As System.Windows.Forms.TextBox
    Public WithEvents CmdTxtEditCross As System.Windows.Forms.Button
    Public WithEvents CmdTxtEditOK As System.Windows.Forms.Button
    Public WithEvents cmdRemove As System.Windows.Forms.Button
    Public WithEvents cmdAdd As System.Windows.Forms.Button
    Public WithEvents TxtNBPT As System.Windows.Forms.TextBox
    Public WithEvents lblNBPT As System.Windows.Forms.Label
    Public WithEvents CmdGoNextSymbol As System.Windows.Forms.Button
    Public WithEvents FrameProceed As System.Windows.Forms.Panel
    Public WithEvents CmdGoNext As System.Windows.Forms.Button
    Public WithEvents CmdUpDB_BPCost As System.Windows.Forms.Button
    Public WithEvents lblTip As System.Windows.Forms.Label
    Public WithEvents CmdStore_BPCost As System.Windows.Forms.Button
End Class
