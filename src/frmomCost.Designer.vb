<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOMCost
#Region "Windows Form Designer generated code "
	Public Sub New()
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
	Public WithEvents lblTip As System.Windows.Forms.Label
	Public WithEvents FrameOptforOMCDet As System.Windows.Forms.GroupBox
	Public WithEvents FrameOMECost As System.Windows.Forms.GroupBox
	Public WithEvents TxtOMEcost As System.Windows.Forms.TextBox
	Public WithEvents lblOMECost As System.Windows.Forms.Label
	Public WithEvents chkOMECost As System.Windows.Forms.CheckBox
	Public WithEvents cmdAnnualOM As System.Windows.Forms.Button
	Public WithEvents FrameBlockEst As System.Windows.Forms.GroupBox
	Public WithEvents FrameBlockEst_OU As System.Windows.Forms.GroupBox
	Public WithEvents TxtOMBlockEst As System.Windows.Forms.TextBox
	Public WithEvents TxtRefBlockEst As System.Windows.Forms.TextBox
	Public WithEvents lbOMBlockEst As System.Windows.Forms.Label
	Public WithEvents lbRefBlockEst As System.Windows.Forms.Label
	Public WithEvents FrameProceed As System.Windows.Forms.Panel
	Public WithEvents CmdGoNextSymbol As System.Windows.Forms.Button
	Public WithEvents CmdGoNext As System.Windows.Forms.Button
	Public WithEvents CmdUpDB_OMCost As System.Windows.Forms.Button
	Public WithEvents CmdStore_OMCost As System.Windows.Forms.Button
	Public WithEvents cmdOMH2Param As System.Windows.Forms.Button
	Public WithEvents FrameOMH2 As System.Windows.Forms.GroupBox
	Public WithEvents FrameOptECost As System.Windows.Forms.GroupBox
	Public WithEvents FrameOMH2Param As System.Windows.Forms.GroupBox
	Friend WithEvents FGOMH2Param As System.Windows.Forms.DataGridView
	Friend WithEvents FGOMOU As System.Windows.Forms.DataGridView
	Public WithEvents FrameOMYW As System.Windows.Forms.GroupBox
	Public WithEvents FrameOMIYD As System.Windows.Forms.GroupBox
	Public WithEvents CmdTxtEditOK As System.Windows.Forms.Button
	Public WithEvents CmdCopyDetails As System.Windows.Forms.Button
	Public WithEvents CmdHideSub As System.Windows.Forms.Button
	Public WithEvents CmdTxtEditCross As System.Windows.Forms.Button
	Public WithEvents TxtEditCost As System.Windows.Forms.TextBox
	Friend WithEvents FGOMSH As System.Windows.Forms.DataGridView
	Friend WithEvents FGOMYW As System.Windows.Forms.DataGridView
	Public WithEvents CmdAddOMHead As System.Windows.Forms.Button
	Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
	Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
	Public WithEvents FrameOMH2C As System.Windows.Forms.GroupBox
	Friend WithEvents FGOMH2C As System.Windows.Forms.DataGridView
	Public WithEvents cmdHlpOMCostDet As System.Windows.Forms.Button
	Public WithEvents lblMessage As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.lblTip = New System.Windows.Forms.Label
        Me.FrameOptforOMCDet = New System.Windows.Forms.GroupBox
        Me.cmdHlpOMCostDet = New System.Windows.Forms.Button
        Me.FrameOMECost = New System.Windows.Forms.GroupBox
        Me.cmdOMH2Param = New System.Windows.Forms.Button
        Me.TxtOMEcost = New System.Windows.Forms.TextBox
        Me.lblOMECost = New System.Windows.Forms.Label
        Me.chkOMECost = New System.Windows.Forms.CheckBox
        Me.cmdAnnualOM = New System.Windows.Forms.Button
        Me.FrameBlockEst = New System.Windows.Forms.GroupBox
        Me.FrameBlockEst_OU = New System.Windows.Forms.GroupBox
        Me.FGOMOU = New System.Windows.Forms.DataGridView
        Me.TxtOMBlockEst = New System.Windows.Forms.TextBox
        Me.TxtRefBlockEst = New System.Windows.Forms.TextBox
        Me.lbOMBlockEst = New System.Windows.Forms.Label
        Me.lbRefBlockEst = New System.Windows.Forms.Label
        Me.FrameProceed = New System.Windows.Forms.Panel
        Me.CmdGoNextSymbol = New System.Windows.Forms.Button
        Me.CmdGoNext = New System.Windows.Forms.Button
        Me.CmdUpDB_OMCost = New System.Windows.Forms.Button
        Me.CmdStore_OMCost = New System.Windows.Forms.Button
        Me.FrameOMH2 = New System.Windows.Forms.GroupBox
        Me.FrameOMH2C = New System.Windows.Forms.GroupBox
        Me.FGOMH2C = New System.Windows.Forms.DataGridView
        Me.FrameOptECost = New System.Windows.Forms.GroupBox
        Me.FrameOMH2Param = New System.Windows.Forms.GroupBox
        Me.FGOMH2Param = New System.Windows.Forms.DataGridView
        Me.FrameOMYW = New System.Windows.Forms.GroupBox
        Me.FGOMYW = New System.Windows.Forms.DataGridView
        Me.FrameOMIYD = New System.Windows.Forms.GroupBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.CmdAddOMHead = New System.Windows.Forms.Button
        Me.FGOMSH = New System.Windows.Forms.DataGridView
        Me.CmdTxtEditOK = New System.Windows.Forms.Button
        Me.CmdCopyDetails = New System.Windows.Forms.Button
        Me.CmdHideSub = New System.Windows.Forms.Button
        Me.CmdTxtEditCross = New System.Windows.Forms.Button
        Me.TxtEditCost = New System.Windows.Forms.TextBox
        Me.lblMessage = New System.Windows.Forms.Label
        Me.FrameOptforOMCDet.SuspendLayout()
        Me.FrameOMECost.SuspendLayout()
        Me.FrameBlockEst.SuspendLayout()
        Me.FrameBlockEst_OU.SuspendLayout()
        CType(Me.FGOMOU, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameProceed.SuspendLayout()
        Me.FrameOMH2.SuspendLayout()
        Me.FrameOMH2C.SuspendLayout()
        CType(Me.FGOMH2C, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameOMH2Param.SuspendLayout()
        CType(Me.FGOMH2Param, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameOMYW.SuspendLayout()
        CType(Me.FGOMYW, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameOMIYD.SuspendLayout()
        CType(Me.FGOMSH, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTip
        '
        Me.lblTip.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblTip.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTip.Font = New System.Drawing.Font("Comic Sans MS", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTip.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblTip.Location = New System.Drawing.Point(396, 9)
        Me.lblTip.Name = "lblTip"
        Me.lblTip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTip.Size = New System.Drawing.Size(350, 25)
        Me.lblTip.TabIndex = 55
        Me.lblTip.Text = "Enter O&&M cost details for one unit"
        Me.lblTip.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'FrameOptforOMCDet
        '
        Me.FrameOptforOMCDet.BackColor = System.Drawing.SystemColors.Control
        Me.FrameOptforOMCDet.Controls.Add(Me.cmdHlpOMCostDet)
        Me.FrameOptforOMCDet.Controls.Add(Me.FrameOMECost)
        Me.FrameOptforOMCDet.Controls.Add(Me.chkOMECost)
        Me.FrameOptforOMCDet.Controls.Add(Me.cmdAnnualOM)
        Me.FrameOptforOMCDet.Controls.Add(Me.FrameBlockEst)
        Me.FrameOptforOMCDet.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameOptforOMCDet.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FrameOptforOMCDet.Location = New System.Drawing.Point(8, 52)
        Me.FrameOptforOMCDet.Name = "FrameOptforOMCDet"
        Me.FrameOptforOMCDet.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameOptforOMCDet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameOptforOMCDet.Size = New System.Drawing.Size(994, 386)
        Me.FrameOptforOMCDet.TabIndex = 57
        Me.FrameOptforOMCDet.TabStop = False
        Me.FrameOptforOMCDet.Text = "Options to provide O&&M cost Details"
        '
        'cmdHlpOMCostDet
        '
        Me.cmdHlpOMCostDet.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHlpOMCostDet.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHlpOMCostDet.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHlpOMCostDet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHlpOMCostDet.Location = New System.Drawing.Point(925, 0)
        Me.cmdHlpOMCostDet.Name = "cmdHlpOMCostDet"
        Me.cmdHlpOMCostDet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHlpOMCostDet.Size = New System.Drawing.Size(65, 20)
        Me.cmdHlpOMCostDet.TabIndex = 69
        Me.cmdHlpOMCostDet.Text = "Help (?)"
        Me.cmdHlpOMCostDet.UseVisualStyleBackColor = False
        '
        'FrameOMECost
        '
        Me.FrameOMECost.BackColor = System.Drawing.SystemColors.Control
        Me.FrameOMECost.Controls.Add(Me.cmdOMH2Param)
        Me.FrameOMECost.Controls.Add(Me.TxtOMEcost)
        Me.FrameOMECost.Controls.Add(Me.lblOMECost)
        Me.FrameOMECost.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameOMECost.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameOMECost.Location = New System.Drawing.Point(316, 8)
        Me.FrameOMECost.Name = "FrameOMECost"
        Me.FrameOMECost.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameOMECost.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameOMECost.Size = New System.Drawing.Size(294, 74)
        Me.FrameOMECost.TabIndex = 64
        Me.FrameOMECost.TabStop = False
        Me.FrameOMECost.Visible = False
        '
        'cmdOMH2Param
        '
        Me.cmdOMH2Param.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOMH2Param.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOMH2Param.Enabled = False
        Me.cmdOMH2Param.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOMH2Param.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOMH2Param.Location = New System.Drawing.Point(144, 12)
        Me.cmdOMH2Param.Name = "cmdOMH2Param"
        Me.cmdOMH2Param.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOMH2Param.Size = New System.Drawing.Size(148, 56)
        Me.cmdOMH2Param.TabIndex = 67
        Me.cmdOMH2Param.Text = "View/Edit parameters affecting operating cost due to energy consumption"
        Me.cmdOMH2Param.UseVisualStyleBackColor = False
        '
        'TxtOMEcost
        '
        Me.TxtOMEcost.AcceptsReturn = True
        Me.TxtOMEcost.BackColor = System.Drawing.SystemColors.Window
        Me.TxtOMEcost.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtOMEcost.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtOMEcost.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtOMEcost.Location = New System.Drawing.Point(4, 44)
        Me.TxtOMEcost.MaxLength = 0
        Me.TxtOMEcost.Name = "TxtOMEcost"
        Me.TxtOMEcost.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtOMEcost.Size = New System.Drawing.Size(136, 22)
        Me.TxtOMEcost.TabIndex = 65
        '
        'lblOMECost
        '
        Me.lblOMECost.BackColor = System.Drawing.SystemColors.Control
        Me.lblOMECost.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOMECost.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOMECost.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOMECost.Location = New System.Drawing.Point(4, 8)
        Me.lblOMECost.Name = "lblOMECost"
        Me.lblOMECost.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOMECost.Size = New System.Drawing.Size(136, 36)
        Me.lblOMECost.TabIndex = 66
        Me.lblOMECost.Text = "Operating cost for energy consumption"
        '
        'chkOMECost
        '
        Me.chkOMECost.BackColor = System.Drawing.SystemColors.Control
        Me.chkOMECost.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkOMECost.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOMECost.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOMECost.Location = New System.Drawing.Point(130, 16)
        Me.chkOMECost.Name = "chkOMECost"
        Me.chkOMECost.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkOMECost.Size = New System.Drawing.Size(184, 58)
        Me.chkOMECost.TabIndex = 63
        Me.chkOMECost.Text = "Use built-in feature to calculate operating cost due to energy consumption"
        Me.chkOMECost.UseVisualStyleBackColor = False
        Me.chkOMECost.Visible = False
        '
        'cmdAnnualOM
        '
        Me.cmdAnnualOM.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAnnualOM.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAnnualOM.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAnnualOM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAnnualOM.Location = New System.Drawing.Point(746, 27)
        Me.cmdAnnualOM.Name = "cmdAnnualOM"
        Me.cmdAnnualOM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAnnualOM.Size = New System.Drawing.Size(226, 28)
        Me.cmdAnnualOM.TabIndex = 2
        Me.cmdAnnualOM.Text = "View/Edit yearwise O&&M Cost"
        Me.cmdAnnualOM.UseVisualStyleBackColor = False
        '
        'FrameBlockEst
        '
        Me.FrameBlockEst.BackColor = System.Drawing.SystemColors.Control
        Me.FrameBlockEst.Controls.Add(Me.FrameBlockEst_OU)
        Me.FrameBlockEst.Controls.Add(Me.TxtOMBlockEst)
        Me.FrameBlockEst.Controls.Add(Me.TxtRefBlockEst)
        Me.FrameBlockEst.Controls.Add(Me.lbOMBlockEst)
        Me.FrameBlockEst.Controls.Add(Me.lbRefBlockEst)
        Me.FrameBlockEst.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameBlockEst.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FrameBlockEst.Location = New System.Drawing.Point(8, 76)
        Me.FrameBlockEst.Name = "FrameBlockEst"
        Me.FrameBlockEst.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameBlockEst.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameBlockEst.Size = New System.Drawing.Size(568, 296)
        Me.FrameBlockEst.TabIndex = 14
        Me.FrameBlockEst.TabStop = False
        Me.FrameBlockEst.Text = "Relevant Details for Block Estimate"
        Me.FrameBlockEst.Visible = False
        '
        'FrameBlockEst_OU
        '
        Me.FrameBlockEst_OU.BackColor = System.Drawing.SystemColors.Control
        Me.FrameBlockEst_OU.Controls.Add(Me.FGOMOU)
        Me.FrameBlockEst_OU.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameBlockEst_OU.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FrameBlockEst_OU.Location = New System.Drawing.Point(8, 72)
        Me.FrameBlockEst_OU.Name = "FrameBlockEst_OU"
        Me.FrameBlockEst_OU.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameBlockEst_OU.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameBlockEst_OU.Size = New System.Drawing.Size(344, 200)
        Me.FrameBlockEst_OU.TabIndex = 40
        Me.FrameBlockEst_OU.TabStop = False
        Me.FrameBlockEst_OU.Text = "Block estimate for O&&M of other utilities of NPP "
        '
        'FGOMOU
        '
        Me.FGOMOU.AllowUserToAddRows = False
        Me.FGOMOU.AllowUserToDeleteRows = False
        Me.FGOMOU.AllowUserToResizeColumns = False
        Me.FGOMOU.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.FGOMOU.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.FGOMOU.Location = New System.Drawing.Point(8, 18)
        Me.FGOMOU.Name = "FGOMOU"
        Me.FGOMOU.RowHeadersVisible = False
        Me.FGOMOU.Size = New System.Drawing.Size(311, 45)
        Me.FGOMOU.TabIndex = 62
        '
        'TxtOMBlockEst
        '
        Me.TxtOMBlockEst.AcceptsReturn = True
        Me.TxtOMBlockEst.BackColor = System.Drawing.SystemColors.Window
        Me.TxtOMBlockEst.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtOMBlockEst.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtOMBlockEst.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtOMBlockEst.Location = New System.Drawing.Point(200, 30)
        Me.TxtOMBlockEst.MaxLength = 0
        Me.TxtOMBlockEst.Name = "TxtOMBlockEst"
        Me.TxtOMBlockEst.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtOMBlockEst.Size = New System.Drawing.Size(32, 22)
        Me.TxtOMBlockEst.TabIndex = 16
        '
        'TxtRefBlockEst
        '
        Me.TxtRefBlockEst.AcceptsReturn = True
        Me.TxtRefBlockEst.BackColor = System.Drawing.SystemColors.Window
        Me.TxtRefBlockEst.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtRefBlockEst.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRefBlockEst.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtRefBlockEst.Location = New System.Drawing.Point(460, 30)
        Me.TxtRefBlockEst.MaxLength = 0
        Me.TxtRefBlockEst.Name = "TxtRefBlockEst"
        Me.TxtRefBlockEst.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtRefBlockEst.Size = New System.Drawing.Size(32, 22)
        Me.TxtRefBlockEst.TabIndex = 15
        '
        'lbOMBlockEst
        '
        Me.lbOMBlockEst.BackColor = System.Drawing.SystemColors.Control
        Me.lbOMBlockEst.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbOMBlockEst.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbOMBlockEst.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbOMBlockEst.Location = New System.Drawing.Point(4, 18)
        Me.lbOMBlockEst.Name = "lbOMBlockEst"
        Me.lbOMBlockEst.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbOMBlockEst.Size = New System.Drawing.Size(172, 42)
        Me.lbOMBlockEst.TabIndex = 18
        Me.lbOMBlockEst.Text = "Routine O&&M" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(% of total capital cost)"
        Me.lbOMBlockEst.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbRefBlockEst
        '
        Me.lbRefBlockEst.BackColor = System.Drawing.SystemColors.Control
        Me.lbRefBlockEst.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbRefBlockEst.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbRefBlockEst.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbRefBlockEst.Location = New System.Drawing.Point(284, 18)
        Me.lbRefBlockEst.Name = "lbRefBlockEst"
        Me.lbRefBlockEst.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbRefBlockEst.Size = New System.Drawing.Size(176, 42)
        Me.lbRefBlockEst.TabIndex = 17
        Me.lbRefBlockEst.Text = "Refurbishment" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(% of total capital cost)"
        Me.lbRefBlockEst.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FrameProceed
        '
        Me.FrameProceed.BackColor = System.Drawing.SystemColors.Highlight
        Me.FrameProceed.Controls.Add(Me.CmdGoNextSymbol)
        Me.FrameProceed.Controls.Add(Me.CmdGoNext)
        Me.FrameProceed.Cursor = System.Windows.Forms.Cursors.Default
        Me.FrameProceed.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameProceed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameProceed.Location = New System.Drawing.Point(365, 597)
        Me.FrameProceed.Name = "FrameProceed"
        Me.FrameProceed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameProceed.Size = New System.Drawing.Size(489, 49)
        Me.FrameProceed.TabIndex = 60
        '
        'CmdGoNextSymbol
        '
        Me.CmdGoNextSymbol.BackColor = System.Drawing.SystemColors.Control
        Me.CmdGoNextSymbol.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdGoNextSymbol.Font = New System.Drawing.Font("Wingdings 3", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.CmdGoNextSymbol.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdGoNextSymbol.Location = New System.Drawing.Point(456, 8)
        Me.CmdGoNextSymbol.Name = "CmdGoNextSymbol"
        Me.CmdGoNextSymbol.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdGoNextSymbol.Size = New System.Drawing.Size(25, 33)
        Me.CmdGoNextSymbol.TabIndex = 52
        Me.CmdGoNextSymbol.Text = "u"
        Me.CmdGoNextSymbol.UseVisualStyleBackColor = False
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
        Me.CmdGoNext.Size = New System.Drawing.Size(449, 40)
        Me.CmdGoNext.TabIndex = 51
        Me.CmdGoNext.Text = "   Proceed to next step       (Go to main page)"
        Me.CmdGoNext.UseVisualStyleBackColor = False
        '
        'CmdUpDB_OMCost
        '
        Me.CmdUpDB_OMCost.BackColor = System.Drawing.SystemColors.Control
        Me.CmdUpDB_OMCost.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdUpDB_OMCost.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdUpDB_OMCost.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdUpDB_OMCost.Location = New System.Drawing.Point(169, 597)
        Me.CmdUpDB_OMCost.Name = "CmdUpDB_OMCost"
        Me.CmdUpDB_OMCost.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdUpDB_OMCost.Size = New System.Drawing.Size(193, 49)
        Me.CmdUpDB_OMCost.TabIndex = 59
        Me.CmdUpDB_OMCost.Text = "Update Database of O&&M Cost Components"
        Me.CmdUpDB_OMCost.UseVisualStyleBackColor = False
        '
        'CmdStore_OMCost
        '
        Me.CmdStore_OMCost.BackColor = System.Drawing.SystemColors.Control
        Me.CmdStore_OMCost.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdStore_OMCost.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdStore_OMCost.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdStore_OMCost.Location = New System.Drawing.Point(9, 597)
        Me.CmdStore_OMCost.Name = "CmdStore_OMCost"
        Me.CmdStore_OMCost.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdStore_OMCost.Size = New System.Drawing.Size(153, 49)
        Me.CmdStore_OMCost.TabIndex = 58
        Me.CmdStore_OMCost.Text = "Store components of O&&M Cost"
        Me.CmdStore_OMCost.UseVisualStyleBackColor = False
        '
        'FrameOMH2
        '
        Me.FrameOMH2.BackColor = System.Drawing.SystemColors.Control
        Me.FrameOMH2.Controls.Add(Me.FrameOMH2C)
        Me.FrameOMH2.Controls.Add(Me.FrameOptECost)
        Me.FrameOMH2.Controls.Add(Me.FrameOMH2Param)
        Me.FrameOMH2.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameOMH2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FrameOMH2.Location = New System.Drawing.Point(500, 135)
        Me.FrameOMH2.Name = "FrameOMH2"
        Me.FrameOMH2.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameOMH2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameOMH2.Size = New System.Drawing.Size(481, 288)
        Me.FrameOMH2.TabIndex = 66
        Me.FrameOMH2.TabStop = False
        Me.FrameOMH2.Text = "Operating cost of hydrogen transport"
        Me.FrameOMH2.Visible = False
        '
        'FrameOMH2C
        '
        Me.FrameOMH2C.BackColor = System.Drawing.SystemColors.Control
        Me.FrameOMH2C.Controls.Add(Me.FGOMH2C)
        Me.FrameOMH2C.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameOMH2C.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FrameOMH2C.Location = New System.Drawing.Point(3, 162)
        Me.FrameOMH2C.Name = "FrameOMH2C"
        Me.FrameOMH2C.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameOMH2C.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameOMH2C.Size = New System.Drawing.Size(474, 121)
        Me.FrameOMH2C.TabIndex = 48
        Me.FrameOMH2C.TabStop = False
        Me.FrameOMH2C.Text = "Operating cost of Hydrogen transport"
        '
        'FGOMH2C
        '
        Me.FGOMH2C.AllowUserToAddRows = False
        Me.FGOMH2C.AllowUserToDeleteRows = False
        Me.FGOMH2C.AllowUserToResizeColumns = False
        Me.FGOMH2C.AllowUserToResizeRows = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.FGOMH2C.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.FGOMH2C.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.FGOMH2C.Location = New System.Drawing.Point(4, 18)
        Me.FGOMH2C.Name = "FGOMH2C"
        Me.FGOMH2C.RowHeadersVisible = False
        Me.FGOMH2C.Size = New System.Drawing.Size(415, 45)
        Me.FGOMH2C.TabIndex = 62
        '
        'FrameOptECost
        '
        Me.FrameOptECost.BackColor = System.Drawing.SystemColors.Control
        Me.FrameOptECost.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameOptECost.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameOptECost.Location = New System.Drawing.Point(4, 16)
        Me.FrameOptECost.Name = "FrameOptECost"
        Me.FrameOptECost.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameOptECost.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameOptECost.Size = New System.Drawing.Size(474, 48)
        Me.FrameOptECost.TabIndex = 47
        Me.FrameOptECost.TabStop = False
        '
        'FrameOMH2Param
        '
        Me.FrameOMH2Param.BackColor = System.Drawing.SystemColors.Control
        Me.FrameOMH2Param.Controls.Add(Me.FGOMH2Param)
        Me.FrameOMH2Param.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameOMH2Param.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FrameOMH2Param.Location = New System.Drawing.Point(4, 64)
        Me.FrameOMH2Param.Name = "FrameOMH2Param"
        Me.FrameOMH2Param.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameOMH2Param.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameOMH2Param.Size = New System.Drawing.Size(474, 89)
        Me.FrameOMH2Param.TabIndex = 35
        Me.FrameOMH2Param.TabStop = False
        Me.FrameOMH2Param.Text = "Parameters for calculation of transport cost"
        '
        'FGOMH2Param
        '
        Me.FGOMH2Param.AllowUserToAddRows = False
        Me.FGOMH2Param.AllowUserToDeleteRows = False
        Me.FGOMH2Param.AllowUserToResizeColumns = False
        Me.FGOMH2Param.AllowUserToResizeRows = False
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.FGOMH2Param.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.FGOMH2Param.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.FGOMH2Param.Location = New System.Drawing.Point(4, 18)
        Me.FGOMH2Param.Name = "FGOMH2Param"
        Me.FGOMH2Param.RowHeadersVisible = False
        Me.FGOMH2Param.Size = New System.Drawing.Size(415, 45)
        Me.FGOMH2Param.TabIndex = 61
        '
        'FrameOMYW
        '
        Me.FrameOMYW.BackColor = System.Drawing.SystemColors.Control
        Me.FrameOMYW.Controls.Add(Me.FGOMYW)
        Me.FrameOMYW.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameOMYW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FrameOMYW.Location = New System.Drawing.Point(130, 208)
        Me.FrameOMYW.Name = "FrameOMYW"
        Me.FrameOMYW.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameOMYW.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameOMYW.Size = New System.Drawing.Size(335, 313)
        Me.FrameOMYW.TabIndex = 67
        Me.FrameOMYW.TabStop = False
        Me.FrameOMYW.Text = "Year-wise details of O&&M Cost"
        Me.FrameOMYW.Visible = False
        '
        'FGOMYW
        '
        Me.FGOMYW.AllowUserToAddRows = False
        Me.FGOMYW.AllowUserToDeleteRows = False
        Me.FGOMYW.AllowUserToResizeColumns = False
        Me.FGOMYW.AllowUserToResizeRows = False
        Me.FGOMYW.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.FGOMYW.Location = New System.Drawing.Point(15, 28)
        Me.FGOMYW.Name = "FGOMYW"
        Me.FGOMYW.RowHeadersVisible = False
        Me.FGOMYW.Size = New System.Drawing.Size(347, 88)
        Me.FGOMYW.TabIndex = 125
        '
        'FrameOMIYD
        '
        Me.FrameOMIYD.BackColor = System.Drawing.SystemColors.Control
        Me.FrameOMIYD.Controls.Add(Me.TextBox2)
        Me.FrameOMIYD.Controls.Add(Me.TextBox1)
        Me.FrameOMIYD.Controls.Add(Me.CmdAddOMHead)
        Me.FrameOMIYD.Controls.Add(Me.FGOMSH)
        Me.FrameOMIYD.Controls.Add(Me.CmdTxtEditOK)
        Me.FrameOMIYD.Controls.Add(Me.CmdCopyDetails)
        Me.FrameOMIYD.Controls.Add(Me.CmdHideSub)
        Me.FrameOMIYD.Controls.Add(Me.CmdTxtEditCross)
        Me.FrameOMIYD.Controls.Add(Me.TxtEditCost)
        Me.FrameOMIYD.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameOMIYD.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FrameOMIYD.Location = New System.Drawing.Point(251, 268)
        Me.FrameOMIYD.Name = "FrameOMIYD"
        Me.FrameOMIYD.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameOMIYD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameOMIYD.Size = New System.Drawing.Size(497, 313)
        Me.FrameOMIYD.TabIndex = 68
        Me.FrameOMIYD.TabStop = False
        Me.FrameOMIYD.Text = "O&&M Cost details for the year"
        Me.FrameOMIYD.Visible = False
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(323, 40)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(27, 22)
        Me.TextBox2.TabIndex = 67
        Me.TextBox2.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(323, 17)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(27, 22)
        Me.TextBox1.TabIndex = 66
        Me.TextBox1.Visible = False
        '
        'CmdAddOMHead
        '
        Me.CmdAddOMHead.BackColor = System.Drawing.SystemColors.Control
        Me.CmdAddOMHead.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdAddOMHead.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdAddOMHead.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdAddOMHead.Location = New System.Drawing.Point(10, 18)
        Me.CmdAddOMHead.Name = "CmdAddOMHead"
        Me.CmdAddOMHead.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdAddOMHead.Size = New System.Drawing.Size(80, 44)
        Me.CmdAddOMHead.TabIndex = 65
        Me.CmdAddOMHead.Text = "Insert O&&M Head"
        Me.CmdAddOMHead.UseVisualStyleBackColor = False
        '
        'FGOMSH
        '
        Me.FGOMSH.AllowUserToAddRows = False
        Me.FGOMSH.AllowUserToDeleteRows = False
        Me.FGOMSH.AllowUserToResizeColumns = False
        Me.FGOMSH.AllowUserToResizeRows = False
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.FGOMSH.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.FGOMSH.ColumnHeadersHeight = 53
        Me.FGOMSH.Location = New System.Drawing.Point(10, 68)
        Me.FGOMSH.Name = "FGOMSH"
        Me.FGOMSH.RowHeadersVisible = False
        Me.FGOMSH.Size = New System.Drawing.Size(311, 45)
        Me.FGOMSH.TabIndex = 64
        '
        'CmdTxtEditOK
        '
        Me.CmdTxtEditOK.BackColor = System.Drawing.SystemColors.Control
        Me.CmdTxtEditOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdTxtEditOK.Font = New System.Drawing.Font("Wingdings", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.CmdTxtEditOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdTxtEditOK.Location = New System.Drawing.Point(336, 344)
        Me.CmdTxtEditOK.Name = "CmdTxtEditOK"
        Me.CmdTxtEditOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdTxtEditOK.Size = New System.Drawing.Size(17, 19)
        Me.CmdTxtEditOK.TabIndex = 26
        Me.CmdTxtEditOK.Text = "ü"
        Me.CmdTxtEditOK.UseVisualStyleBackColor = False
        Me.CmdTxtEditOK.Visible = False
        '
        'CmdCopyDetails
        '
        Me.CmdCopyDetails.BackColor = System.Drawing.SystemColors.Control
        Me.CmdCopyDetails.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdCopyDetails.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdCopyDetails.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdCopyDetails.Location = New System.Drawing.Point(216, 18)
        Me.CmdCopyDetails.Name = "CmdCopyDetails"
        Me.CmdCopyDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdCopyDetails.Size = New System.Drawing.Size(100, 44)
        Me.CmdCopyDetails.TabIndex = 43
        Me.CmdCopyDetails.Text = "Copy details for all years"
        Me.CmdCopyDetails.UseVisualStyleBackColor = False
        '
        'CmdHideSub
        '
        Me.CmdHideSub.BackColor = System.Drawing.SystemColors.Control
        Me.CmdHideSub.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdHideSub.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdHideSub.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdHideSub.Location = New System.Drawing.Point(110, 17)
        Me.CmdHideSub.Name = "CmdHideSub"
        Me.CmdHideSub.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdHideSub.Size = New System.Drawing.Size(100, 44)
        Me.CmdHideSub.TabIndex = 42
        Me.CmdHideSub.Text = "Hide/Close O&&M cost details"
        Me.CmdHideSub.UseVisualStyleBackColor = False
        '
        'CmdTxtEditCross
        '
        Me.CmdTxtEditCross.BackColor = System.Drawing.SystemColors.Control
        Me.CmdTxtEditCross.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdTxtEditCross.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdTxtEditCross.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdTxtEditCross.Location = New System.Drawing.Point(352, 344)
        Me.CmdTxtEditCross.Name = "CmdTxtEditCross"
        Me.CmdTxtEditCross.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdTxtEditCross.Size = New System.Drawing.Size(17, 19)
        Me.CmdTxtEditCross.TabIndex = 25
        Me.CmdTxtEditCross.Text = "X"
        Me.CmdTxtEditCross.UseVisualStyleBackColor = False
        Me.CmdTxtEditCross.Visible = False
        '
        'TxtEditCost
        '
        Me.TxtEditCost.AcceptsReturn = True
        Me.TxtEditCost.BackColor = System.Drawing.SystemColors.Window
        Me.TxtEditCost.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtEditCost.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtEditCost.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtEditCost.Location = New System.Drawing.Point(368, 344)
        Me.TxtEditCost.MaxLength = 0
        Me.TxtEditCost.Name = "TxtEditCost"
        Me.TxtEditCost.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtEditCost.Size = New System.Drawing.Size(73, 20)
        Me.TxtEditCost.TabIndex = 24
        Me.TxtEditCost.Visible = False
        '
        'lblMessage
        '
        Me.lblMessage.BackColor = System.Drawing.Color.Yellow
        Me.lblMessage.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMessage.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessage.ForeColor = System.Drawing.Color.Red
        Me.lblMessage.Location = New System.Drawing.Point(760, 1)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMessage.Size = New System.Drawing.Size(242, 42)
        Me.lblMessage.TabIndex = 69
        Me.lblMessage.Text = "Donot use ',' while enetering major head, minor head and any numbers."
        Me.lblMessage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmOMCost
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 729)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.FrameOMIYD)
        Me.Controls.Add(Me.FrameOMYW)
        Me.Controls.Add(Me.FrameOMH2)
        Me.Controls.Add(Me.FrameProceed)
        Me.Controls.Add(Me.CmdUpDB_OMCost)
        Me.Controls.Add(Me.CmdStore_OMCost)
        Me.Controls.Add(Me.FrameOptforOMCDet)
        Me.Controls.Add(Me.lblTip)
        Me.Name = "frmOMCost"
        Me.Text = "frmOMCost"
        Me.FrameOptforOMCDet.ResumeLayout(False)
        Me.FrameOMECost.ResumeLayout(False)
        Me.FrameOMECost.PerformLayout()
        Me.FrameBlockEst.ResumeLayout(False)
        Me.FrameBlockEst.PerformLayout()
        Me.FrameBlockEst_OU.ResumeLayout(False)
        CType(Me.FGOMOU, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameProceed.ResumeLayout(False)
        Me.FrameOMH2.ResumeLayout(False)
        Me.FrameOMH2C.ResumeLayout(False)
        CType(Me.FGOMH2C, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameOMH2Param.ResumeLayout(False)
        CType(Me.FGOMH2Param, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameOMYW.ResumeLayout(False)
        CType(Me.FGOMYW, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameOMIYD.ResumeLayout(False)
        Me.FrameOMIYD.PerformLayout()
        CType(Me.FGOMSH, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
