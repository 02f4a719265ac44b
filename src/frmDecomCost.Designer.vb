<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDecomCost
#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		' Set before the page's window exists; set later, Mono recreates it and loads the page twice.
		MdiParent = MDIMainHEEP
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing Then
				If Not components Is Nothing Then
					components.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public WithEvents FrameDecomCost As System.Windows.Forms.GroupBox
	Public WithEvents cmdHlpDecomCostDet As System.Windows.Forms.Button
	Public WithEvents FrameDecomIYD As System.Windows.Forms.GroupBox
	Public WithEvents CmdHideSub As System.Windows.Forms.Button
	Public WithEvents CmdCopyDetails As System.Windows.Forms.Button
	Public WithEvents CmdAddDecomHead As System.Windows.Forms.Button
	Public WithEvents FrameOptforDecomCDet As System.Windows.Forms.GroupBox
    Public WithEvents FrameBlockEst As System.Windows.Forms.GroupBox
    Public WithEvents FrameBlockEst_OU As System.Windows.Forms.GroupBox
    Public WithEvents TxtDecomBlockEst As System.Windows.Forms.TextBox
	Public WithEvents lbDecomBlockEst As System.Windows.Forms.Label
	Public WithEvents cmdAnnualDecom As System.Windows.Forms.Button
	Public WithEvents lblMessage As System.Windows.Forms.Label
	Public WithEvents lblTip As System.Windows.Forms.Label
	Public WithEvents FrameProceed As System.Windows.Forms.Panel
	Public WithEvents CmdGoNext As System.Windows.Forms.Button
	Public WithEvents CmdGoNextSymbol As System.Windows.Forms.Button
	Public WithEvents CmdStore_DCCost As System.Windows.Forms.Button
	Public WithEvents CmdUpDB_DCCost As System.Windows.Forms.Button
	Public WithEvents FrameDecomYW As System.Windows.Forms.GroupBox
    Friend WithEvents FGDCOU As System.Windows.Forms.DataGridView
    Friend WithEvents FGDecomYW As System.Windows.Forms.DataGridView
    Friend WithEvents FGDecomSH As System.Windows.Forms.DataGridView
    Public OptDecomC(1) As System.Windows.Forms.RadioButton
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.FrameDecomCost = New System.Windows.Forms.GroupBox
        Me.cmdHlpDecomCostDet = New System.Windows.Forms.Button
        Me.FrameDecomIYD = New System.Windows.Forms.GroupBox
        Me.FGDecomSH = New System.Windows.Forms.DataGridView
        Me.CmdHideSub = New System.Windows.Forms.Button
        Me.CmdCopyDetails = New System.Windows.Forms.Button
        Me.CmdAddDecomHead = New System.Windows.Forms.Button
        Me.FrameDecomYW = New System.Windows.Forms.GroupBox
        Me.FGDecomYW = New System.Windows.Forms.DataGridView
        Me.FrameOptforDecomCDet = New System.Windows.Forms.GroupBox
        Me.FrameBlockEst = New System.Windows.Forms.GroupBox
        Me.FrameBlockEst_OU = New System.Windows.Forms.GroupBox
        Me.FGDCOU = New System.Windows.Forms.DataGridView
        Me.TxtDecomBlockEst = New System.Windows.Forms.TextBox
        Me.lbDecomBlockEst = New System.Windows.Forms.Label
        Me.cmdAnnualDecom = New System.Windows.Forms.Button
        Me.lblMessage = New System.Windows.Forms.Label
        Me.lblTip = New System.Windows.Forms.Label
        Me.FrameProceed = New System.Windows.Forms.Panel
        Me.CmdGoNext = New System.Windows.Forms.Button
        Me.CmdGoNextSymbol = New System.Windows.Forms.Button
        Me.CmdStore_DCCost = New System.Windows.Forms.Button
        Me.CmdUpDB_DCCost = New System.Windows.Forms.Button
        Me.FrameDecomCost.SuspendLayout()
        Me.FrameDecomIYD.SuspendLayout()
        CType(Me.FGDecomSH, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameDecomYW.SuspendLayout()
        CType(Me.FGDecomYW, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameOptforDecomCDet.SuspendLayout()
        Me.FrameBlockEst.SuspendLayout()
        Me.FrameBlockEst_OU.SuspendLayout()
        CType(Me.FGDCOU, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameProceed.SuspendLayout()
        Me.SuspendLayout()
        '
        'FrameDecomCost
        '
        Me.FrameDecomCost.BackColor = System.Drawing.SystemColors.Control
        Me.FrameDecomCost.Controls.Add(Me.cmdHlpDecomCostDet)
        Me.FrameDecomCost.Controls.Add(Me.FrameDecomIYD)
        Me.FrameDecomCost.Controls.Add(Me.FrameDecomYW)
        Me.FrameDecomCost.Controls.Add(Me.FrameOptforDecomCDet)
        Me.FrameDecomCost.Font = New System.Drawing.Font("Arial", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameDecomCost.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FrameDecomCost.Location = New System.Drawing.Point(3, 46)
        Me.FrameDecomCost.Name = "FrameDecomCost"
        Me.FrameDecomCost.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameDecomCost.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameDecomCost.Size = New System.Drawing.Size(1008, 560)
        Me.FrameDecomCost.TabIndex = 36
        Me.FrameDecomCost.TabStop = False
        Me.FrameDecomCost.Text = "Details of Decommissioning Cost"
        '
        'cmdHlpDecomCostDet
        '
        Me.cmdHlpDecomCostDet.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHlpDecomCostDet.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHlpDecomCostDet.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHlpDecomCostDet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHlpDecomCostDet.Location = New System.Drawing.Point(944, 0)
        Me.cmdHlpDecomCostDet.Name = "cmdHlpDecomCostDet"
        Me.cmdHlpDecomCostDet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHlpDecomCostDet.Size = New System.Drawing.Size(65, 20)
        Me.cmdHlpDecomCostDet.TabIndex = 36
        Me.cmdHlpDecomCostDet.Text = "Help (?)"
        Me.cmdHlpDecomCostDet.UseVisualStyleBackColor = False
        '
        'FrameDecomIYD
        '
        Me.FrameDecomIYD.BackColor = System.Drawing.SystemColors.Control
        Me.FrameDecomIYD.Controls.Add(Me.FGDecomSH)
        Me.FrameDecomIYD.Controls.Add(Me.CmdHideSub)
        Me.FrameDecomIYD.Controls.Add(Me.CmdCopyDetails)
        Me.FrameDecomIYD.Controls.Add(Me.CmdAddDecomHead)
        Me.FrameDecomIYD.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameDecomIYD.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FrameDecomIYD.Location = New System.Drawing.Point(449, 183)
        Me.FrameDecomIYD.Name = "FrameDecomIYD"
        Me.FrameDecomIYD.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameDecomIYD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameDecomIYD.Size = New System.Drawing.Size(401, 369)
        Me.FrameDecomIYD.TabIndex = 7
        Me.FrameDecomIYD.TabStop = False
        Me.FrameDecomIYD.Text = "Decommissioning Cost details for the year"
        Me.FrameDecomIYD.Visible = False
        '
        'FGDecomSH
        '
        Me.FGDecomSH.AllowUserToAddRows = False
        Me.FGDecomSH.AllowUserToDeleteRows = False
        Me.FGDecomSH.AllowUserToResizeColumns = False
        Me.FGDecomSH.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.FGDecomSH.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.FGDecomSH.Location = New System.Drawing.Point(17, 97)
        Me.FGDecomSH.Name = "FGDecomSH"
        Me.FGDecomSH.RowHeadersVisible = False
        Me.FGDecomSH.Size = New System.Drawing.Size(311, 45)
        Me.FGDecomSH.TabIndex = 65
        '
        'CmdHideSub
        '
        Me.CmdHideSub.BackColor = System.Drawing.SystemColors.Control
        Me.CmdHideSub.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdHideSub.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdHideSub.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdHideSub.Location = New System.Drawing.Point(152, 15)
        Me.CmdHideSub.Name = "CmdHideSub"
        Me.CmdHideSub.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdHideSub.Size = New System.Drawing.Size(140, 59)
        Me.CmdHideSub.TabIndex = 30
        Me.CmdHideSub.Text = "Hide/Close Decommissioning  cost details"
        Me.CmdHideSub.UseVisualStyleBackColor = False
        '
        'CmdCopyDetails
        '
        Me.CmdCopyDetails.BackColor = System.Drawing.SystemColors.Control
        Me.CmdCopyDetails.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdCopyDetails.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdCopyDetails.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdCopyDetails.Location = New System.Drawing.Point(297, 15)
        Me.CmdCopyDetails.Name = "CmdCopyDetails"
        Me.CmdCopyDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdCopyDetails.Size = New System.Drawing.Size(102, 59)
        Me.CmdCopyDetails.TabIndex = 29
        Me.CmdCopyDetails.Text = "Copy details for all years"
        Me.CmdCopyDetails.UseVisualStyleBackColor = False
        '
        'CmdAddDecomHead
        '
        Me.CmdAddDecomHead.BackColor = System.Drawing.SystemColors.Control
        Me.CmdAddDecomHead.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdAddDecomHead.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.CmdAddDecomHead.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdAddDecomHead.Location = New System.Drawing.Point(8, 16)
        Me.CmdAddDecomHead.Name = "CmdAddDecomHead"
        Me.CmdAddDecomHead.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdAddDecomHead.Size = New System.Drawing.Size(140, 58)
        Me.CmdAddDecomHead.TabIndex = 21
        Me.CmdAddDecomHead.Text = "Insert Decommissioning Head"
        Me.CmdAddDecomHead.UseVisualStyleBackColor = False
        '
        'FrameDecomYW
        '
        Me.FrameDecomYW.BackColor = System.Drawing.SystemColors.Control
        Me.FrameDecomYW.Controls.Add(Me.FGDecomYW)
        Me.FrameDecomYW.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameDecomYW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FrameDecomYW.Location = New System.Drawing.Point(46, 192)
        Me.FrameDecomYW.Name = "FrameDecomYW"
        Me.FrameDecomYW.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameDecomYW.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameDecomYW.Size = New System.Drawing.Size(335, 369)
        Me.FrameDecomYW.TabIndex = 5
        Me.FrameDecomYW.TabStop = False
        Me.FrameDecomYW.Text = "Year-wise details of Decommissioning Cost"
        Me.FrameDecomYW.Visible = False
        '
        'FGDecomYW
        '
        Me.FGDecomYW.AllowUserToAddRows = False
        Me.FGDecomYW.AllowUserToDeleteRows = False
        Me.FGDecomYW.AllowUserToResizeColumns = False
        Me.FGDecomYW.AllowUserToResizeRows = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.FGDecomYW.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.FGDecomYW.ColumnHeadersHeight = 103
        Me.FGDecomYW.Location = New System.Drawing.Point(12, 48)
        Me.FGDecomYW.Name = "FGDecomYW"
        Me.FGDecomYW.RowHeadersVisible = False
        Me.FGDecomYW.Size = New System.Drawing.Size(311, 45)
        Me.FGDecomYW.TabIndex = 64
        '
        'FrameOptforDecomCDet
        '
        Me.FrameOptforDecomCDet.BackColor = System.Drawing.SystemColors.Control
        Me.FrameOptforDecomCDet.Controls.Add(Me.FrameBlockEst)
        Me.FrameOptforDecomCDet.Controls.Add(Me.cmdAnnualDecom)
        Me.FrameOptforDecomCDet.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameOptforDecomCDet.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FrameOptforDecomCDet.Location = New System.Drawing.Point(8, 24)
        Me.FrameOptforDecomCDet.Name = "FrameOptforDecomCDet"
        Me.FrameOptforDecomCDet.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameOptforDecomCDet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameOptforDecomCDet.Size = New System.Drawing.Size(985, 241)
        Me.FrameOptforDecomCDet.TabIndex = 1
        Me.FrameOptforDecomCDet.TabStop = False
        Me.FrameOptforDecomCDet.Text = "Options to provide Decommissioning cost Details"
        '
        'FrameBlockEst
        '
        Me.FrameBlockEst.BackColor = System.Drawing.SystemColors.Control
        Me.FrameBlockEst.Controls.Add(Me.FrameBlockEst_OU)
        Me.FrameBlockEst.Controls.Add(Me.TxtDecomBlockEst)
        Me.FrameBlockEst.Controls.Add(Me.lbDecomBlockEst)
        Me.FrameBlockEst.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameBlockEst.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FrameBlockEst.Location = New System.Drawing.Point(8, 54)
        Me.FrameBlockEst.Name = "FrameBlockEst"
        Me.FrameBlockEst.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameBlockEst.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameBlockEst.Size = New System.Drawing.Size(425, 179)
        Me.FrameBlockEst.TabIndex = 14
        Me.FrameBlockEst.TabStop = False
        Me.FrameBlockEst.Text = "Relevant Details for Block Estimate"
        Me.FrameBlockEst.Visible = False
        '
        'FrameBlockEst_OU
        '
        Me.FrameBlockEst_OU.BackColor = System.Drawing.SystemColors.Control
        Me.FrameBlockEst_OU.Controls.Add(Me.FGDCOU)
        Me.FrameBlockEst_OU.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameBlockEst_OU.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FrameBlockEst_OU.Location = New System.Drawing.Point(12, 50)
        Me.FrameBlockEst_OU.Name = "FrameBlockEst_OU"
        Me.FrameBlockEst_OU.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameBlockEst_OU.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameBlockEst_OU.Size = New System.Drawing.Size(300, 100)
        Me.FrameBlockEst_OU.TabIndex = 27
        Me.FrameBlockEst_OU.TabStop = False
        Me.FrameBlockEst_OU.Text = "Block estimate for utilities Decommissioning "
        '
        'FGDCOU
        '
        Me.FGDCOU.AllowUserToAddRows = False
        Me.FGDCOU.AllowUserToDeleteRows = False
        Me.FGDCOU.AllowUserToResizeColumns = False
        Me.FGDCOU.AllowUserToResizeRows = False
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.FGDCOU.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.FGDCOU.Location = New System.Drawing.Point(20, 24)
        Me.FGDCOU.Name = "FGDCOU"
        Me.FGDCOU.RowHeadersVisible = False
        Me.FGDCOU.Size = New System.Drawing.Size(272, 45)
        Me.FGDCOU.TabIndex = 63
        '
        'TxtDecomBlockEst
        '
        Me.TxtDecomBlockEst.AcceptsReturn = True
        Me.TxtDecomBlockEst.BackColor = System.Drawing.SystemColors.Window
        Me.TxtDecomBlockEst.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtDecomBlockEst.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDecomBlockEst.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtDecomBlockEst.Location = New System.Drawing.Point(373, 21)
        Me.TxtDecomBlockEst.MaxLength = 0
        Me.TxtDecomBlockEst.Name = "TxtDecomBlockEst"
        Me.TxtDecomBlockEst.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtDecomBlockEst.Size = New System.Drawing.Size(49, 26)
        Me.TxtDecomBlockEst.TabIndex = 15
        '
        'lbDecomBlockEst
        '
        Me.lbDecomBlockEst.BackColor = System.Drawing.SystemColors.Control
        Me.lbDecomBlockEst.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbDecomBlockEst.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbDecomBlockEst.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbDecomBlockEst.Location = New System.Drawing.Point(3, 24)
        Me.lbDecomBlockEst.Name = "lbDecomBlockEst"
        Me.lbDecomBlockEst.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbDecomBlockEst.Size = New System.Drawing.Size(364, 24)
        Me.lbDecomBlockEst.TabIndex = 16
        Me.lbDecomBlockEst.Text = "Decommissioning cost in terms of % of capital cost"
        Me.lbDecomBlockEst.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdAnnualDecom
        '
        Me.cmdAnnualDecom.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAnnualDecom.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAnnualDecom.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAnnualDecom.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAnnualDecom.Location = New System.Drawing.Point(584, 16)
        Me.cmdAnnualDecom.Name = "cmdAnnualDecom"
        Me.cmdAnnualDecom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAnnualDecom.Size = New System.Drawing.Size(349, 28)
        Me.cmdAnnualDecom.TabIndex = 2
        Me.cmdAnnualDecom.Text = "View/Edit yearwise Decommissioning Cost"
        Me.cmdAnnualDecom.UseVisualStyleBackColor = False
        '
        'lblMessage
        '
        Me.lblMessage.BackColor = System.Drawing.Color.Yellow
        Me.lblMessage.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMessage.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessage.ForeColor = System.Drawing.Color.Red
        Me.lblMessage.Location = New System.Drawing.Point(643, 6)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMessage.Size = New System.Drawing.Size(241, 41)
        Me.lblMessage.TabIndex = 38
        Me.lblMessage.Text = "Donot use ',' while enetering major head, minor head and any numbers."
        '
        'lblTip
        '
        Me.lblTip.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblTip.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTip.Font = New System.Drawing.Font("Comic Sans MS", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTip.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblTip.Location = New System.Drawing.Point(179, 14)
        Me.lblTip.Name = "lblTip"
        Me.lblTip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTip.Size = New System.Drawing.Size(350, 25)
        Me.lblTip.TabIndex = 37
        Me.lblTip.Text = "Enter decomissioning cost details for one unit"
        Me.lblTip.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'FrameProceed
        '
        Me.FrameProceed.BackColor = System.Drawing.SystemColors.Highlight
        Me.FrameProceed.Controls.Add(Me.CmdGoNext)
        Me.FrameProceed.Controls.Add(Me.CmdGoNextSymbol)
        Me.FrameProceed.Cursor = System.Windows.Forms.Cursors.Default
        Me.FrameProceed.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameProceed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameProceed.Location = New System.Drawing.Point(363, 616)
        Me.FrameProceed.Name = "FrameProceed"
        Me.FrameProceed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameProceed.Size = New System.Drawing.Size(521, 49)
        Me.FrameProceed.TabIndex = 41
        '
        'CmdGoNext
        '
        Me.CmdGoNext.BackColor = System.Drawing.SystemColors.Control
        Me.CmdGoNext.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdGoNext.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdGoNext.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdGoNext.Location = New System.Drawing.Point(8, 8)
        Me.CmdGoNext.Name = "CmdGoNext"
        Me.CmdGoNext.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdGoNext.Size = New System.Drawing.Size(473, 33)
        Me.CmdGoNext.TabIndex = 33
        Me.CmdGoNext.Text = "   Proceed to next step       (Go to main page)"
        Me.CmdGoNext.UseVisualStyleBackColor = False
        '
        'CmdGoNextSymbol
        '
        Me.CmdGoNextSymbol.BackColor = System.Drawing.SystemColors.Control
        Me.CmdGoNextSymbol.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdGoNextSymbol.Font = New System.Drawing.Font("Wingdings 3", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.CmdGoNextSymbol.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdGoNextSymbol.Location = New System.Drawing.Point(480, 8)
        Me.CmdGoNextSymbol.Name = "CmdGoNextSymbol"
        Me.CmdGoNextSymbol.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdGoNextSymbol.Size = New System.Drawing.Size(33, 33)
        Me.CmdGoNextSymbol.TabIndex = 32
        Me.CmdGoNextSymbol.Text = "u"
        Me.CmdGoNextSymbol.UseVisualStyleBackColor = False
        '
        'CmdStore_DCCost
        '
        Me.CmdStore_DCCost.BackColor = System.Drawing.SystemColors.Control
        Me.CmdStore_DCCost.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdStore_DCCost.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdStore_DCCost.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdStore_DCCost.Location = New System.Drawing.Point(3, 608)
        Me.CmdStore_DCCost.Name = "CmdStore_DCCost"
        Me.CmdStore_DCCost.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdStore_DCCost.Size = New System.Drawing.Size(153, 65)
        Me.CmdStore_DCCost.TabIndex = 40
        Me.CmdStore_DCCost.Text = "Store components of Decommissioning Cost"
        Me.CmdStore_DCCost.UseVisualStyleBackColor = False
        '
        'CmdUpDB_DCCost
        '
        Me.CmdUpDB_DCCost.BackColor = System.Drawing.SystemColors.Control
        Me.CmdUpDB_DCCost.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdUpDB_DCCost.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdUpDB_DCCost.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdUpDB_DCCost.Location = New System.Drawing.Point(163, 608)
        Me.CmdUpDB_DCCost.Name = "CmdUpDB_DCCost"
        Me.CmdUpDB_DCCost.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdUpDB_DCCost.Size = New System.Drawing.Size(193, 65)
        Me.CmdUpDB_DCCost.TabIndex = 39
        Me.CmdUpDB_DCCost.Text = "Update Database of Decommissioning Cost Components"
        Me.CmdUpDB_DCCost.UseVisualStyleBackColor = False
        '
        'frmDecomCost
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 729)
        Me.Controls.Add(Me.FrameProceed)
        Me.Controls.Add(Me.CmdStore_DCCost)
        Me.Controls.Add(Me.CmdUpDB_DCCost)
        Me.Controls.Add(Me.FrameDecomCost)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.lblTip)
        Me.Name = "frmDecomCost"
        Me.Text = "frmDecomCost"
        Me.FrameDecomCost.ResumeLayout(False)
        Me.FrameDecomIYD.ResumeLayout(False)
        CType(Me.FGDecomSH, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameDecomYW.ResumeLayout(False)
        CType(Me.FGDecomYW, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameOptforDecomCDet.ResumeLayout(False)
        Me.FrameBlockEst.ResumeLayout(False)
        Me.FrameBlockEst.PerformLayout()
        Me.FrameBlockEst_OU.ResumeLayout(False)
        CType(Me.FGDCOU, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameProceed.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
