<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCapCost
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
    Friend WithEvents FrameOptforBCDet As System.Windows.Forms.GroupBox
    Public WithEvents chkCapCostCal As System.Windows.Forms.CheckBox
    Public WithEvents lblTip As System.Windows.Forms.Label
	Public WithEvents lblMessage As System.Windows.Forms.Label
    Public WithEvents TxtSpCapCost As System.Windows.Forms.TextBox
	Public WithEvents lblSpCapCost As System.Windows.Forms.Label
	Public WithEvents lblSpCapCostCur As System.Windows.Forms.Label
    Public WithEvents TxtCCFractionEle As System.Windows.Forms.TextBox
    Public WithEvents lblCCFractionEle As System.Windows.Forms.Label
    Public WithEvents cmdBCComp As System.Windows.Forms.Button
    Public WithEvents cmdParam As System.Windows.Forms.Button
	Public WithEvents TxtTotalCC As System.Windows.Forms.TextBox
    Public WithEvents lblTotalCapCost As System.Windows.Forms.Label
    Public WithEvents FrameFinOpt As System.Windows.Forms.GroupBox
    Public WithEvents cmdBCCF As System.Windows.Forms.Button
	Public WithEvents FrameDbtEqt As System.Windows.Forms.GroupBox
    Public WithEvents TxtDbt As System.Windows.Forms.TextBox
    Public WithEvents TxtEqt As System.Windows.Forms.TextBox
    Public WithEvents lblDbtEqt As System.Windows.Forms.Label
	Public WithEvents FrameTaxRate As System.Windows.Forms.GroupBox
    Public WithEvents TxtTaxRate As System.Windows.Forms.TextBox
	Public WithEvents lblTaxRate As System.Windows.Forms.Label
    Public WithEvents FrameBorrowInt As System.Windows.Forms.GroupBox
    Public WithEvents TxtBorrowretYrs As System.Windows.Forms.TextBox
    Public WithEvents TxtBorrowInt As System.Windows.Forms.TextBox
    Public WithEvents lblBorrowInt As System.Windows.Forms.Label
    Public WithEvents ChkRealRates As System.Windows.Forms.CheckBox
    Public WithEvents FrameDepPeriod As System.Windows.Forms.GroupBox
    Public WithEvents TxtDepPeriod As System.Windows.Forms.TextBox
    Public WithEvents lblDepPeriod As System.Windows.Forms.Label
    Public WithEvents FrameCCMH As System.Windows.Forms.GroupBox
    Public WithEvents CmdAddMainHead As System.Windows.Forms.Button
    Public WithEvents FrameCCSH As System.Windows.Forms.GroupBox
    Public WithEvents TxtEditCost As System.Windows.Forms.TextBox
    Public WithEvents CmdTxtEditCross As System.Windows.Forms.Button
    Public WithEvents CmdTxtEditOK As System.Windows.Forms.Button
    Public WithEvents CmdHideSub As System.Windows.Forms.Button
    Public WithEvents CmdAddSubHead As System.Windows.Forms.Button
    Public WithEvents TxtTCC As System.Windows.Forms.TextBox
    Friend WithEvents FGCCMH As System.Windows.Forms.DataGridView
    Friend WithEvents FGCCSH As System.Windows.Forms.DataGridView
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Public WithEvents FrameProceed As System.Windows.Forms.Panel
    Public WithEvents CmdGoNextSymbol As System.Windows.Forms.Button
    Public WithEvents CmdGoNext As System.Windows.Forms.Button
    Public WithEvents CmdStore_CapCost As System.Windows.Forms.Button
    Public WithEvents CmdUpDB_CapCost As System.Windows.Forms.Button
    Public WithEvents FrameBCCF As System.Windows.Forms.GroupBox
    Friend WithEvents FGBCCF As System.Windows.Forms.DataGridView
    Public WithEvents FrameParam As System.Windows.Forms.GroupBox
    Friend WithEvents FGCCParam As System.Windows.Forms.DataGridView
    Public WithEvents FrameCCC As System.Windows.Forms.GroupBox
    Friend WithEvents FGCCC As System.Windows.Forms.DataGridView
    Public WithEvents FrameCC As System.Windows.Forms.GroupBox
    Public WithEvents cmdHlpCapCostDet As System.Windows.Forms.Button
    Public WithEvents lblNote As System.Windows.Forms.Label
    Public WithEvents CmdHlpBCCF As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.FrameOptforBCDet = New System.Windows.Forms.GroupBox
        Me.lblNote = New System.Windows.Forms.Label
        Me.TxtTotalCC = New System.Windows.Forms.TextBox
        Me.lblTotalCapCost = New System.Windows.Forms.Label
        Me.TxtCCFractionEle = New System.Windows.Forms.TextBox
        Me.lblCCFractionEle = New System.Windows.Forms.Label
        Me.cmdBCComp = New System.Windows.Forms.Button
        Me.cmdParam = New System.Windows.Forms.Button
        Me.TxtSpCapCost = New System.Windows.Forms.TextBox
        Me.lblSpCapCost = New System.Windows.Forms.Label
        Me.lblSpCapCostCur = New System.Windows.Forms.Label
        Me.chkCapCostCal = New System.Windows.Forms.CheckBox
        Me.TxtTCC = New System.Windows.Forms.TextBox
        Me.lblTip = New System.Windows.Forms.Label
        Me.lblMessage = New System.Windows.Forms.Label
        Me.FrameFinOpt = New System.Windows.Forms.GroupBox
        Me.cmdBCCF = New System.Windows.Forms.Button
        Me.FrameDbtEqt = New System.Windows.Forms.GroupBox
        Me.TxtDbt = New System.Windows.Forms.TextBox
        Me.TxtEqt = New System.Windows.Forms.TextBox
        Me.lblDbtEqt = New System.Windows.Forms.Label
        Me.FrameTaxRate = New System.Windows.Forms.GroupBox
        Me.TxtTaxRate = New System.Windows.Forms.TextBox
        Me.lblTaxRate = New System.Windows.Forms.Label
        Me.FrameBorrowInt = New System.Windows.Forms.GroupBox
        Me.TxtBorrowretYrs = New System.Windows.Forms.TextBox
        Me.TxtBorrowInt = New System.Windows.Forms.TextBox
        Me.lblBorrowInt = New System.Windows.Forms.Label
        Me.ChkRealRates = New System.Windows.Forms.CheckBox
        Me.FrameDepPeriod = New System.Windows.Forms.GroupBox
        Me.TxtDepPeriod = New System.Windows.Forms.TextBox
        Me.lblDepPeriod = New System.Windows.Forms.Label
        Me.FrameCCMH = New System.Windows.Forms.GroupBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.FGCCMH = New System.Windows.Forms.DataGridView
        Me.CmdAddMainHead = New System.Windows.Forms.Button
        Me.FrameCCSH = New System.Windows.Forms.GroupBox
        Me.FGCCSH = New System.Windows.Forms.DataGridView
        Me.TxtEditCost = New System.Windows.Forms.TextBox
        Me.CmdTxtEditCross = New System.Windows.Forms.Button
        Me.CmdTxtEditOK = New System.Windows.Forms.Button
        Me.CmdHideSub = New System.Windows.Forms.Button
        Me.CmdAddSubHead = New System.Windows.Forms.Button
        Me.FrameProceed = New System.Windows.Forms.Panel
        Me.CmdGoNextSymbol = New System.Windows.Forms.Button
        Me.CmdGoNext = New System.Windows.Forms.Button
        Me.CmdStore_CapCost = New System.Windows.Forms.Button
        Me.CmdUpDB_CapCost = New System.Windows.Forms.Button
        Me.FrameBCCF = New System.Windows.Forms.GroupBox
        Me.CmdHlpBCCF = New System.Windows.Forms.Button
        Me.FGBCCF = New System.Windows.Forms.DataGridView
        Me.FrameParam = New System.Windows.Forms.GroupBox
        Me.FGCCParam = New System.Windows.Forms.DataGridView
        Me.FrameCCC = New System.Windows.Forms.GroupBox
        Me.FGCCC = New System.Windows.Forms.DataGridView
        Me.FrameCC = New System.Windows.Forms.GroupBox
        Me.cmdHlpCapCostDet = New System.Windows.Forms.Button
        Me.FrameOptforBCDet.SuspendLayout()
        Me.FrameFinOpt.SuspendLayout()
        Me.FrameDbtEqt.SuspendLayout()
        Me.FrameTaxRate.SuspendLayout()
        Me.FrameBorrowInt.SuspendLayout()
        Me.FrameDepPeriod.SuspendLayout()
        Me.FrameCCMH.SuspendLayout()
        CType(Me.FGCCMH, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameCCSH.SuspendLayout()
        CType(Me.FGCCSH, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameProceed.SuspendLayout()
        Me.FrameBCCF.SuspendLayout()
        CType(Me.FGBCCF, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameParam.SuspendLayout()
        CType(Me.FGCCParam, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameCCC.SuspendLayout()
        CType(Me.FGCCC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameCC.SuspendLayout()
        Me.SuspendLayout()
        '
        'FrameOptforBCDet
        '
        Me.FrameOptforBCDet.Controls.Add(Me.lblNote)
        Me.FrameOptforBCDet.Controls.Add(Me.TxtTotalCC)
        Me.FrameOptforBCDet.Controls.Add(Me.lblTotalCapCost)
        Me.FrameOptforBCDet.Controls.Add(Me.TxtCCFractionEle)
        Me.FrameOptforBCDet.Controls.Add(Me.lblCCFractionEle)
        Me.FrameOptforBCDet.Controls.Add(Me.cmdBCComp)
        Me.FrameOptforBCDet.Controls.Add(Me.cmdParam)
        Me.FrameOptforBCDet.Controls.Add(Me.TxtSpCapCost)
        Me.FrameOptforBCDet.Controls.Add(Me.lblSpCapCost)
        Me.FrameOptforBCDet.Controls.Add(Me.lblSpCapCostCur)
        Me.FrameOptforBCDet.Controls.Add(Me.chkCapCostCal)
        Me.FrameOptforBCDet.Controls.Add(Me.TxtTCC)
        Me.FrameOptforBCDet.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameOptforBCDet.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FrameOptforBCDet.Location = New System.Drawing.Point(8, 40)
        Me.FrameOptforBCDet.Name = "FrameOptforBCDet"
        Me.FrameOptforBCDet.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameOptforBCDet.Size = New System.Drawing.Size(594, 142)
        Me.FrameOptforBCDet.TabIndex = 0
        Me.FrameOptforBCDet.TabStop = False
        Me.FrameOptforBCDet.Text = "Options to provide Capital (Base) Cost Details"
        '
        'lblNote
        '
        Me.lblNote.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblNote.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNote.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNote.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNote.Location = New System.Drawing.Point(531, 103)
        Me.lblNote.Name = "lblNote"
        Me.lblNote.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNote.Size = New System.Drawing.Size(56, 24)
        Me.lblNote.TabIndex = 71
        Me.lblNote.Text = " INR"
        Me.lblNote.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TxtTotalCC
        '
        Me.TxtTotalCC.AcceptsReturn = True
        Me.TxtTotalCC.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtTotalCC.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtTotalCC.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtTotalCC.Enabled = False
        Me.TxtTotalCC.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTotalCC.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.TxtTotalCC.Location = New System.Drawing.Point(376, 16)
        Me.TxtTotalCC.MaxLength = 0
        Me.TxtTotalCC.Name = "TxtTotalCC"
        Me.TxtTotalCC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtTotalCC.Size = New System.Drawing.Size(121, 20)
        Me.TxtTotalCC.TabIndex = 66
        Me.TxtTotalCC.Visible = False
        '
        'lblTotalCapCost
        '
        Me.lblTotalCapCost.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblTotalCapCost.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalCapCost.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalCapCost.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblTotalCapCost.Location = New System.Drawing.Point(8, 94)
        Me.lblTotalCapCost.Name = "lblTotalCapCost"
        Me.lblTotalCapCost.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalCapCost.Size = New System.Drawing.Size(362, 42)
        Me.lblTotalCapCost.TabIndex = 67
        '
        'TxtCCFractionEle
        '
        Me.TxtCCFractionEle.AcceptsReturn = True
        Me.TxtCCFractionEle.BackColor = System.Drawing.SystemColors.Window
        Me.TxtCCFractionEle.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtCCFractionEle.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCCFractionEle.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtCCFractionEle.Location = New System.Drawing.Point(139, 74)
        Me.TxtCCFractionEle.MaxLength = 0
        Me.TxtCCFractionEle.Name = "TxtCCFractionEle"
        Me.TxtCCFractionEle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtCCFractionEle.Size = New System.Drawing.Size(32, 22)
        Me.TxtCCFractionEle.TabIndex = 65
        '
        'lblCCFractionEle
        '
        Me.lblCCFractionEle.BackColor = System.Drawing.SystemColors.Control
        Me.lblCCFractionEle.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCCFractionEle.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCCFractionEle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCCFractionEle.Location = New System.Drawing.Point(9, 74)
        Me.lblCCFractionEle.Name = "lblCCFractionEle"
        Me.lblCCFractionEle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCCFractionEle.Size = New System.Drawing.Size(65, 25)
        Me.lblCCFractionEle.TabIndex = 64
        Me.lblCCFractionEle.Text = "Label1"
        Me.lblCCFractionEle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdBCComp
        '
        Me.cmdBCComp.BackColor = System.Drawing.SystemColors.Control
        Me.cmdBCComp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdBCComp.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBCComp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBCComp.Location = New System.Drawing.Point(382, 54)
        Me.cmdBCComp.Name = "cmdBCComp"
        Me.cmdBCComp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdBCComp.Size = New System.Drawing.Size(197, 40)
        Me.cmdBCComp.TabIndex = 37
        Me.cmdBCComp.Text = "View/Edit Base Cost Components"
        Me.cmdBCComp.UseVisualStyleBackColor = False
        Me.cmdBCComp.Visible = False
        '
        'cmdParam
        '
        Me.cmdParam.BackColor = System.Drawing.SystemColors.Control
        Me.cmdParam.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdParam.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdParam.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdParam.Location = New System.Drawing.Point(376, 54)
        Me.cmdParam.Name = "cmdParam"
        Me.cmdParam.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdParam.Size = New System.Drawing.Size(209, 40)
        Me.cmdParam.TabIndex = 38
        Me.cmdParam.Text = "Enter/Edit Parameters"
        Me.cmdParam.UseVisualStyleBackColor = False
        Me.cmdParam.Visible = False
        '
        'TxtSpCapCost
        '
        Me.TxtSpCapCost.AcceptsReturn = True
        Me.TxtSpCapCost.BackColor = System.Drawing.SystemColors.Window
        Me.TxtSpCapCost.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtSpCapCost.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSpCapCost.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtSpCapCost.Location = New System.Drawing.Point(176, 60)
        Me.TxtSpCapCost.MaxLength = 0
        Me.TxtSpCapCost.Name = "TxtSpCapCost"
        Me.TxtSpCapCost.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtSpCapCost.Size = New System.Drawing.Size(90, 22)
        Me.TxtSpCapCost.TabIndex = 31
        Me.TxtSpCapCost.Visible = False
        '
        'lblSpCapCost
        '
        Me.lblSpCapCost.BackColor = System.Drawing.SystemColors.Control
        Me.lblSpCapCost.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSpCapCost.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSpCapCost.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSpCapCost.Location = New System.Drawing.Point(4, 54)
        Me.lblSpCapCost.Name = "lblSpCapCost"
        Me.lblSpCapCost.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSpCapCost.Size = New System.Drawing.Size(166, 20)
        Me.lblSpCapCost.TabIndex = 33
        Me.lblSpCapCost.Text = "Specific Capital Cost"
        Me.lblSpCapCost.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblSpCapCost.Visible = False
        '
        'lblSpCapCostCur
        '
        Me.lblSpCapCostCur.BackColor = System.Drawing.SystemColors.Control
        Me.lblSpCapCostCur.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSpCapCostCur.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSpCapCostCur.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSpCapCostCur.Location = New System.Drawing.Point(272, 60)
        Me.lblSpCapCostCur.Name = "lblSpCapCostCur"
        Me.lblSpCapCostCur.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSpCapCostCur.Size = New System.Drawing.Size(86, 20)
        Me.lblSpCapCostCur.TabIndex = 32
        Me.lblSpCapCostCur.Text = "Cur/MW"
        Me.lblSpCapCostCur.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSpCapCostCur.Visible = False
        '
        'chkCapCostCal
        '
        Me.chkCapCostCal.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCapCostCal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCapCostCal.Location = New System.Drawing.Point(8, 16)
        Me.chkCapCostCal.Name = "chkCapCostCal"
        Me.chkCapCostCal.Size = New System.Drawing.Size(160, 36)
        Me.chkCapCostCal.TabIndex = 0
        Me.chkCapCostCal.Text = "Use built-in features to calculate capital cost"
        Me.chkCapCostCal.UseVisualStyleBackColor = False
        '
        'TxtTCC
        '
        Me.TxtTCC.AcceptsReturn = True
        Me.TxtTCC.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtTCC.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtTCC.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtTCC.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTCC.ForeColor = System.Drawing.Color.Black
        Me.TxtTCC.Location = New System.Drawing.Point(376, 105)
        Me.TxtTCC.MaxLength = 0
        Me.TxtTCC.Name = "TxtTCC"
        Me.TxtTCC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtTCC.Size = New System.Drawing.Size(150, 23)
        Me.TxtTCC.TabIndex = 70
        '
        'lblTip
        '
        Me.lblTip.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblTip.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTip.Font = New System.Drawing.Font("Comic Sans MS", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTip.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblTip.Location = New System.Drawing.Point(361, 8)
        Me.lblTip.Name = "lblTip"
        Me.lblTip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTip.Size = New System.Drawing.Size(296, 25)
        Me.lblTip.TabIndex = 60
        Me.lblTip.Text = "Enter capital cost details for one unit"
        Me.lblTip.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblMessage
        '
        Me.lblMessage.BackColor = System.Drawing.Color.Yellow
        Me.lblMessage.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMessage.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessage.ForeColor = System.Drawing.Color.Red
        Me.lblMessage.Location = New System.Drawing.Point(680, 0)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMessage.Size = New System.Drawing.Size(242, 42)
        Me.lblMessage.TabIndex = 61
        Me.lblMessage.Text = "Donot use ',' while enetering major head, minor head and any numbers."
        Me.lblMessage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FrameFinOpt
        '
        Me.FrameFinOpt.BackColor = System.Drawing.SystemColors.Control
        Me.FrameFinOpt.Controls.Add(Me.cmdBCCF)
        Me.FrameFinOpt.Controls.Add(Me.FrameDbtEqt)
        Me.FrameFinOpt.Controls.Add(Me.FrameTaxRate)
        Me.FrameFinOpt.Controls.Add(Me.FrameBorrowInt)
        Me.FrameFinOpt.Controls.Add(Me.ChkRealRates)
        Me.FrameFinOpt.Controls.Add(Me.FrameDepPeriod)
        Me.FrameFinOpt.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameFinOpt.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FrameFinOpt.Location = New System.Drawing.Point(600, 40)
        Me.FrameFinOpt.Name = "FrameFinOpt"
        Me.FrameFinOpt.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameFinOpt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameFinOpt.Size = New System.Drawing.Size(370, 142)
        Me.FrameFinOpt.TabIndex = 65
        Me.FrameFinOpt.TabStop = False
        Me.FrameFinOpt.Text = "Finance Options of Base Cost"
        '
        'cmdBCCF
        '
        Me.cmdBCCF.BackColor = System.Drawing.SystemColors.Control
        Me.cmdBCCF.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdBCCF.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBCCF.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBCCF.Location = New System.Drawing.Point(7, 97)
        Me.cmdBCCF.Name = "cmdBCCF"
        Me.cmdBCCF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdBCCF.Size = New System.Drawing.Size(134, 42)
        Me.cmdBCCF.TabIndex = 83
        Me.cmdBCCF.Text = "Show/Edit Base cost Cash flow"
        Me.cmdBCCF.UseVisualStyleBackColor = False
        Me.cmdBCCF.Visible = False
        '
        'FrameDbtEqt
        '
        Me.FrameDbtEqt.BackColor = System.Drawing.SystemColors.Control
        Me.FrameDbtEqt.Controls.Add(Me.TxtDbt)
        Me.FrameDbtEqt.Controls.Add(Me.TxtEqt)
        Me.FrameDbtEqt.Controls.Add(Me.lblDbtEqt)
        Me.FrameDbtEqt.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameDbtEqt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameDbtEqt.Location = New System.Drawing.Point(8, 26)
        Me.FrameDbtEqt.Name = "FrameDbtEqt"
        Me.FrameDbtEqt.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameDbtEqt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameDbtEqt.Size = New System.Drawing.Size(90, 74)
        Me.FrameDbtEqt.TabIndex = 79
        Me.FrameDbtEqt.TabStop = False
        '
        'TxtDbt
        '
        Me.TxtDbt.AcceptsReturn = True
        Me.TxtDbt.BackColor = System.Drawing.SystemColors.Window
        Me.TxtDbt.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtDbt.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDbt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtDbt.Location = New System.Drawing.Point(48, 40)
        Me.TxtDbt.MaxLength = 0
        Me.TxtDbt.Name = "TxtDbt"
        Me.TxtDbt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtDbt.Size = New System.Drawing.Size(34, 26)
        Me.TxtDbt.TabIndex = 81
        Me.TxtDbt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtEqt
        '
        Me.TxtEqt.AcceptsReturn = True
        Me.TxtEqt.BackColor = System.Drawing.SystemColors.Window
        Me.TxtEqt.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtEqt.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtEqt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtEqt.Location = New System.Drawing.Point(8, 40)
        Me.TxtEqt.MaxLength = 0
        Me.TxtEqt.Name = "TxtEqt"
        Me.TxtEqt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtEqt.Size = New System.Drawing.Size(34, 26)
        Me.TxtEqt.TabIndex = 80
        Me.TxtEqt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblDbtEqt
        '
        Me.lblDbtEqt.BackColor = System.Drawing.SystemColors.Control
        Me.lblDbtEqt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDbtEqt.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDbtEqt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDbtEqt.Location = New System.Drawing.Point(8, 8)
        Me.lblDbtEqt.Name = "lblDbtEqt"
        Me.lblDbtEqt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDbtEqt.Size = New System.Drawing.Size(73, 60)
        Me.lblDbtEqt.TabIndex = 82
        Me.lblDbtEqt.Text = "Equity:Debt (%)     (%)      :    "
        Me.lblDbtEqt.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'FrameTaxRate
        '
        Me.FrameTaxRate.BackColor = System.Drawing.SystemColors.Control
        Me.FrameTaxRate.Controls.Add(Me.TxtTaxRate)
        Me.FrameTaxRate.Controls.Add(Me.lblTaxRate)
        Me.FrameTaxRate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameTaxRate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameTaxRate.Location = New System.Drawing.Point(299, 26)
        Me.FrameTaxRate.Name = "FrameTaxRate"
        Me.FrameTaxRate.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameTaxRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameTaxRate.Size = New System.Drawing.Size(64, 74)
        Me.FrameTaxRate.TabIndex = 76
        Me.FrameTaxRate.TabStop = False
        '
        'TxtTaxRate
        '
        Me.TxtTaxRate.AcceptsReturn = True
        Me.TxtTaxRate.BackColor = System.Drawing.SystemColors.Window
        Me.TxtTaxRate.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtTaxRate.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTaxRate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtTaxRate.Location = New System.Drawing.Point(16, 40)
        Me.TxtTaxRate.MaxLength = 0
        Me.TxtTaxRate.Name = "TxtTaxRate"
        Me.TxtTaxRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtTaxRate.Size = New System.Drawing.Size(33, 26)
        Me.TxtTaxRate.TabIndex = 77
        Me.TxtTaxRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblTaxRate
        '
        Me.lblTaxRate.BackColor = System.Drawing.SystemColors.Control
        Me.lblTaxRate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTaxRate.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTaxRate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTaxRate.Location = New System.Drawing.Point(8, 8)
        Me.lblTaxRate.Name = "lblTaxRate"
        Me.lblTaxRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTaxRate.Size = New System.Drawing.Size(52, 33)
        Me.lblTaxRate.TabIndex = 78
        Me.lblTaxRate.Text = "Tax Rate (%)"
        Me.lblTaxRate.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'FrameBorrowInt
        '
        Me.FrameBorrowInt.BackColor = System.Drawing.SystemColors.Control
        Me.FrameBorrowInt.Controls.Add(Me.TxtBorrowretYrs)
        Me.FrameBorrowInt.Controls.Add(Me.TxtBorrowInt)
        Me.FrameBorrowInt.Controls.Add(Me.lblBorrowInt)
        Me.FrameBorrowInt.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameBorrowInt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameBorrowInt.Location = New System.Drawing.Point(96, 26)
        Me.FrameBorrowInt.Name = "FrameBorrowInt"
        Me.FrameBorrowInt.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameBorrowInt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameBorrowInt.Size = New System.Drawing.Size(208, 74)
        Me.FrameBorrowInt.TabIndex = 66
        Me.FrameBorrowInt.TabStop = False
        '
        'TxtBorrowretYrs
        '
        Me.TxtBorrowretYrs.AcceptsReturn = True
        Me.TxtBorrowretYrs.BackColor = System.Drawing.SystemColors.Window
        Me.TxtBorrowretYrs.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtBorrowretYrs.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtBorrowretYrs.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtBorrowretYrs.Location = New System.Drawing.Point(120, 40)
        Me.TxtBorrowretYrs.MaxLength = 0
        Me.TxtBorrowretYrs.Name = "TxtBorrowretYrs"
        Me.TxtBorrowretYrs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtBorrowretYrs.Size = New System.Drawing.Size(34, 26)
        Me.TxtBorrowretYrs.TabIndex = 68
        Me.TxtBorrowretYrs.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtBorrowInt
        '
        Me.TxtBorrowInt.AcceptsReturn = True
        Me.TxtBorrowInt.BackColor = System.Drawing.SystemColors.Window
        Me.TxtBorrowInt.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtBorrowInt.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtBorrowInt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtBorrowInt.Location = New System.Drawing.Point(24, 40)
        Me.TxtBorrowInt.MaxLength = 0
        Me.TxtBorrowInt.Name = "TxtBorrowInt"
        Me.TxtBorrowInt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtBorrowInt.Size = New System.Drawing.Size(34, 26)
        Me.TxtBorrowInt.TabIndex = 67
        Me.TxtBorrowInt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblBorrowInt
        '
        Me.lblBorrowInt.BackColor = System.Drawing.SystemColors.Control
        Me.lblBorrowInt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBorrowInt.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBorrowInt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBorrowInt.Location = New System.Drawing.Point(2, 7)
        Me.lblBorrowInt.Name = "lblBorrowInt"
        Me.lblBorrowInt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBorrowInt.Size = New System.Drawing.Size(205, 33)
        Me.lblBorrowInt.TabIndex = 69
        Me.lblBorrowInt.Text = "        Market Borrowings          Int. Rate (%)  Return period (yrs)"
        Me.lblBorrowInt.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ChkRealRates
        '
        Me.ChkRealRates.BackColor = System.Drawing.SystemColors.Control
        Me.ChkRealRates.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkRealRates.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkRealRates.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkRealRates.Location = New System.Drawing.Point(228, 8)
        Me.ChkRealRates.Name = "ChkRealRates"
        Me.ChkRealRates.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkRealRates.Size = New System.Drawing.Size(140, 22)
        Me.ChkRealRates.TabIndex = 65
        Me.ChkRealRates.Text = "Ignore ""Inflation"""
        Me.ChkRealRates.UseVisualStyleBackColor = False
        '
        'FrameDepPeriod
        '
        Me.FrameDepPeriod.BackColor = System.Drawing.SystemColors.Control
        Me.FrameDepPeriod.Controls.Add(Me.TxtDepPeriod)
        Me.FrameDepPeriod.Controls.Add(Me.lblDepPeriod)
        Me.FrameDepPeriod.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameDepPeriod.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameDepPeriod.Location = New System.Drawing.Point(160, 96)
        Me.FrameDepPeriod.Name = "FrameDepPeriod"
        Me.FrameDepPeriod.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameDepPeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameDepPeriod.Size = New System.Drawing.Size(204, 40)
        Me.FrameDepPeriod.TabIndex = 73
        Me.FrameDepPeriod.TabStop = False
        '
        'TxtDepPeriod
        '
        Me.TxtDepPeriod.AcceptsReturn = True
        Me.TxtDepPeriod.BackColor = System.Drawing.SystemColors.Window
        Me.TxtDepPeriod.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtDepPeriod.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDepPeriod.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtDepPeriod.Location = New System.Drawing.Point(161, 9)
        Me.TxtDepPeriod.MaxLength = 0
        Me.TxtDepPeriod.Name = "TxtDepPeriod"
        Me.TxtDepPeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtDepPeriod.Size = New System.Drawing.Size(33, 26)
        Me.TxtDepPeriod.TabIndex = 74
        Me.TxtDepPeriod.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblDepPeriod
        '
        Me.lblDepPeriod.BackColor = System.Drawing.SystemColors.Control
        Me.lblDepPeriod.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDepPeriod.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDepPeriod.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDepPeriod.Location = New System.Drawing.Point(4, 11)
        Me.lblDepPeriod.Name = "lblDepPeriod"
        Me.lblDepPeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDepPeriod.Size = New System.Drawing.Size(150, 20)
        Me.lblDepPeriod.TabIndex = 75
        Me.lblDepPeriod.Text = "Depreciation period (yrs)"
        Me.lblDepPeriod.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'FrameCCMH
        '
        Me.FrameCCMH.BackColor = System.Drawing.SystemColors.Control
        Me.FrameCCMH.Controls.Add(Me.TextBox2)
        Me.FrameCCMH.Controls.Add(Me.TextBox1)
        Me.FrameCCMH.Controls.Add(Me.FGCCMH)
        Me.FrameCCMH.Controls.Add(Me.CmdAddMainHead)
        Me.FrameCCMH.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameCCMH.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FrameCCMH.Location = New System.Drawing.Point(8, 188)
        Me.FrameCCMH.Name = "FrameCCMH"
        Me.FrameCCMH.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameCCMH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameCCMH.Size = New System.Drawing.Size(538, 402)
        Me.FrameCCMH.TabIndex = 66
        Me.FrameCCMH.TabStop = False
        Me.FrameCCMH.Text = "Main Heads of Capital Cost"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(271, 18)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(74, 22)
        Me.TextBox2.TabIndex = 124
        Me.TextBox2.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(191, 18)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(74, 22)
        Me.TextBox1.TabIndex = 122
        Me.TextBox1.Visible = False
        '
        'FGCCMH
        '
        Me.FGCCMH.AllowUserToAddRows = False
        Me.FGCCMH.AllowUserToDeleteRows = False
        Me.FGCCMH.AllowUserToResizeColumns = False
        Me.FGCCMH.AllowUserToResizeRows = False
        Me.FGCCMH.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.FGCCMH.Location = New System.Drawing.Point(8, 68)
        Me.FGCCMH.Name = "FGCCMH"
        Me.FGCCMH.RowHeadersVisible = False
        Me.FGCCMH.Size = New System.Drawing.Size(500, 88)
        Me.FGCCMH.TabIndex = 121
        '
        'CmdAddMainHead
        '
        Me.CmdAddMainHead.BackColor = System.Drawing.SystemColors.Control
        Me.CmdAddMainHead.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdAddMainHead.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdAddMainHead.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdAddMainHead.Location = New System.Drawing.Point(4, 24)
        Me.CmdAddMainHead.Name = "CmdAddMainHead"
        Me.CmdAddMainHead.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdAddMainHead.Size = New System.Drawing.Size(126, 26)
        Me.CmdAddMainHead.TabIndex = 12
        Me.CmdAddMainHead.Text = "Insert Major Head"
        Me.CmdAddMainHead.UseVisualStyleBackColor = False
        '
        'FrameCCSH
        '
        Me.FrameCCSH.BackColor = System.Drawing.SystemColors.Control
        Me.FrameCCSH.Controls.Add(Me.FGCCSH)
        Me.FrameCCSH.Controls.Add(Me.TxtEditCost)
        Me.FrameCCSH.Controls.Add(Me.CmdTxtEditCross)
        Me.FrameCCSH.Controls.Add(Me.CmdTxtEditOK)
        Me.FrameCCSH.Controls.Add(Me.CmdHideSub)
        Me.FrameCCSH.Controls.Add(Me.CmdAddSubHead)
        Me.FrameCCSH.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameCCSH.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FrameCCSH.Location = New System.Drawing.Point(551, 188)
        Me.FrameCCSH.Name = "FrameCCSH"
        Me.FrameCCSH.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameCCSH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameCCSH.Size = New System.Drawing.Size(457, 401)
        Me.FrameCCSH.TabIndex = 67
        Me.FrameCCSH.TabStop = False
        Me.FrameCCSH.Text = "Sub-heads of Main head"
        '
        'FGCCSH
        '
        Me.FGCCSH.AllowUserToAddRows = False
        Me.FGCCSH.AllowUserToDeleteRows = False
        Me.FGCCSH.AllowUserToResizeColumns = False
        Me.FGCCSH.AllowUserToResizeRows = False
        Me.FGCCSH.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.FGCCSH.Location = New System.Drawing.Point(8, 68)
        Me.FGCCSH.Name = "FGCCSH"
        Me.FGCCSH.RowHeadersVisible = False
        Me.FGCCSH.Size = New System.Drawing.Size(436, 88)
        Me.FGCCSH.TabIndex = 122
        '
        'TxtEditCost
        '
        Me.TxtEditCost.AcceptsReturn = True
        Me.TxtEditCost.BackColor = System.Drawing.SystemColors.Window
        Me.TxtEditCost.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtEditCost.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtEditCost.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtEditCost.Location = New System.Drawing.Point(281, 54)
        Me.TxtEditCost.MaxLength = 0
        Me.TxtEditCost.Name = "TxtEditCost"
        Me.TxtEditCost.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtEditCost.Size = New System.Drawing.Size(73, 20)
        Me.TxtEditCost.TabIndex = 29
        Me.TxtEditCost.Visible = False
        '
        'CmdTxtEditCross
        '
        Me.CmdTxtEditCross.BackColor = System.Drawing.SystemColors.Control
        Me.CmdTxtEditCross.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdTxtEditCross.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdTxtEditCross.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdTxtEditCross.Location = New System.Drawing.Point(265, 54)
        Me.CmdTxtEditCross.Name = "CmdTxtEditCross"
        Me.CmdTxtEditCross.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdTxtEditCross.Size = New System.Drawing.Size(17, 19)
        Me.CmdTxtEditCross.TabIndex = 28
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
        Me.CmdTxtEditOK.Location = New System.Drawing.Point(249, 54)
        Me.CmdTxtEditOK.Name = "CmdTxtEditOK"
        Me.CmdTxtEditOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdTxtEditOK.Size = New System.Drawing.Size(17, 19)
        Me.CmdTxtEditOK.TabIndex = 27
        Me.CmdTxtEditOK.Text = "ü"
        Me.CmdTxtEditOK.UseVisualStyleBackColor = False
        Me.CmdTxtEditOK.Visible = False
        '
        'CmdHideSub
        '
        Me.CmdHideSub.BackColor = System.Drawing.SystemColors.Control
        Me.CmdHideSub.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdHideSub.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdHideSub.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdHideSub.Location = New System.Drawing.Point(8, 24)
        Me.CmdHideSub.Name = "CmdHideSub"
        Me.CmdHideSub.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdHideSub.Size = New System.Drawing.Size(204, 26)
        Me.CmdHideSub.TabIndex = 9
        Me.CmdHideSub.Text = "Hide/Close Sub Head Details"
        Me.CmdHideSub.UseVisualStyleBackColor = False
        '
        'CmdAddSubHead
        '
        Me.CmdAddSubHead.BackColor = System.Drawing.SystemColors.Control
        Me.CmdAddSubHead.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdAddSubHead.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.CmdAddSubHead.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdAddSubHead.Location = New System.Drawing.Point(218, 23)
        Me.CmdAddSubHead.Name = "CmdAddSubHead"
        Me.CmdAddSubHead.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdAddSubHead.Size = New System.Drawing.Size(110, 26)
        Me.CmdAddSubHead.TabIndex = 7
        Me.CmdAddSubHead.Text = "Insert Sub Head"
        Me.CmdAddSubHead.UseVisualStyleBackColor = False
        '
        'FrameProceed
        '
        Me.FrameProceed.BackColor = System.Drawing.SystemColors.Highlight
        Me.FrameProceed.Controls.Add(Me.CmdGoNextSymbol)
        Me.FrameProceed.Controls.Add(Me.CmdGoNext)
        Me.FrameProceed.Cursor = System.Windows.Forms.Cursors.Default
        Me.FrameProceed.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameProceed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameProceed.Location = New System.Drawing.Point(360, 594)
        Me.FrameProceed.Name = "FrameProceed"
        Me.FrameProceed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameProceed.Size = New System.Drawing.Size(625, 50)
        Me.FrameProceed.TabIndex = 70
        '
        'CmdGoNextSymbol
        '
        Me.CmdGoNextSymbol.BackColor = System.Drawing.SystemColors.Control
        Me.CmdGoNextSymbol.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdGoNextSymbol.Font = New System.Drawing.Font("Wingdings 3", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.CmdGoNextSymbol.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdGoNextSymbol.Location = New System.Drawing.Point(584, 4)
        Me.CmdGoNextSymbol.Name = "CmdGoNextSymbol"
        Me.CmdGoNextSymbol.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdGoNextSymbol.Size = New System.Drawing.Size(32, 40)
        Me.CmdGoNextSymbol.TabIndex = 58
        Me.CmdGoNextSymbol.Text = "u"
        Me.CmdGoNextSymbol.UseVisualStyleBackColor = False
        '
        'CmdGoNext
        '
        Me.CmdGoNext.BackColor = System.Drawing.SystemColors.Control
        Me.CmdGoNext.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdGoNext.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdGoNext.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdGoNext.Location = New System.Drawing.Point(8, 4)
        Me.CmdGoNext.Name = "CmdGoNext"
        Me.CmdGoNext.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdGoNext.Size = New System.Drawing.Size(576, 40)
        Me.CmdGoNext.TabIndex = 57
        Me.CmdGoNext.Text = "   Proceed to next step       (Go to main page)"
        Me.CmdGoNext.UseVisualStyleBackColor = False
        '
        'CmdStore_CapCost
        '
        Me.CmdStore_CapCost.BackColor = System.Drawing.SystemColors.Control
        Me.CmdStore_CapCost.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdStore_CapCost.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdStore_CapCost.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdStore_CapCost.Location = New System.Drawing.Point(8, 594)
        Me.CmdStore_CapCost.Name = "CmdStore_CapCost"
        Me.CmdStore_CapCost.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdStore_CapCost.Size = New System.Drawing.Size(154, 50)
        Me.CmdStore_CapCost.TabIndex = 69
        Me.CmdStore_CapCost.Text = "Store components of Capital Cost"
        Me.CmdStore_CapCost.UseVisualStyleBackColor = False
        '
        'CmdUpDB_CapCost
        '
        Me.CmdUpDB_CapCost.BackColor = System.Drawing.SystemColors.Control
        Me.CmdUpDB_CapCost.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdUpDB_CapCost.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdUpDB_CapCost.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdUpDB_CapCost.Location = New System.Drawing.Point(160, 594)
        Me.CmdUpDB_CapCost.Name = "CmdUpDB_CapCost"
        Me.CmdUpDB_CapCost.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdUpDB_CapCost.Size = New System.Drawing.Size(194, 50)
        Me.CmdUpDB_CapCost.TabIndex = 68
        Me.CmdUpDB_CapCost.Text = "Update Database of Capital Cost Components"
        Me.CmdUpDB_CapCost.UseVisualStyleBackColor = False
        '
        'FrameBCCF
        '
        Me.FrameBCCF.BackColor = System.Drawing.SystemColors.Control
        Me.FrameBCCF.Controls.Add(Me.CmdHlpBCCF)
        Me.FrameBCCF.Controls.Add(Me.FGBCCF)
        Me.FrameBCCF.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameBCCF.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FrameBCCF.Location = New System.Drawing.Point(8, 297)
        Me.FrameBCCF.Name = "FrameBCCF"
        Me.FrameBCCF.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameBCCF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameBCCF.Size = New System.Drawing.Size(537, 312)
        Me.FrameBCCF.TabIndex = 71
        Me.FrameBCCF.TabStop = False
        Me.FrameBCCF.Text = "Base Cost Cash Flow during construction"
        Me.FrameBCCF.Visible = False
        '
        'CmdHlpBCCF
        '
        Me.CmdHlpBCCF.BackColor = System.Drawing.SystemColors.Control
        Me.CmdHlpBCCF.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdHlpBCCF.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdHlpBCCF.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdHlpBCCF.Location = New System.Drawing.Point(139, -2)
        Me.CmdHlpBCCF.Name = "CmdHlpBCCF"
        Me.CmdHlpBCCF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdHlpBCCF.Size = New System.Drawing.Size(53, 20)
        Me.CmdHlpBCCF.TabIndex = 123
        Me.CmdHlpBCCF.Text = "Help (?)"
        Me.CmdHlpBCCF.UseVisualStyleBackColor = False
        '
        'FGBCCF
        '
        Me.FGBCCF.AllowUserToAddRows = False
        Me.FGBCCF.AllowUserToDeleteRows = False
        Me.FGBCCF.AllowUserToResizeColumns = False
        Me.FGBCCF.AllowUserToResizeRows = False
        Me.FGBCCF.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.FGBCCF.Location = New System.Drawing.Point(4, 53)
        Me.FGBCCF.Name = "FGBCCF"
        Me.FGBCCF.RowHeadersVisible = False
        Me.FGBCCF.Size = New System.Drawing.Size(380, 88)
        Me.FGBCCF.TabIndex = 122
        '
        'FrameParam
        '
        Me.FrameParam.BackColor = System.Drawing.SystemColors.Control
        Me.FrameParam.Controls.Add(Me.FGCCParam)
        Me.FrameParam.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameParam.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FrameParam.Location = New System.Drawing.Point(8, 24)
        Me.FrameParam.Name = "FrameParam"
        Me.FrameParam.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameParam.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameParam.Size = New System.Drawing.Size(393, 209)
        Me.FrameParam.TabIndex = 42
        Me.FrameParam.TabStop = False
        Me.FrameParam.Text = "Parameters for calculation of storage cost"
        '
        'FGCCParam
        '
        Me.FGCCParam.AllowUserToAddRows = False
        Me.FGCCParam.AllowUserToDeleteRows = False
        Me.FGCCParam.AllowUserToResizeColumns = False
        Me.FGCCParam.AllowUserToResizeRows = False
        Me.FGCCParam.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.FGCCParam.Location = New System.Drawing.Point(6, 30)
        Me.FGCCParam.Name = "FGCCParam"
        Me.FGCCParam.RowHeadersVisible = False
        Me.FGCCParam.Size = New System.Drawing.Size(380, 88)
        Me.FGCCParam.TabIndex = 123
        '
        'FrameCCC
        '
        Me.FrameCCC.BackColor = System.Drawing.SystemColors.Control
        Me.FrameCCC.Controls.Add(Me.FGCCC)
        Me.FrameCCC.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameCCC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FrameCCC.Location = New System.Drawing.Point(8, 240)
        Me.FrameCCC.Name = "FrameCCC"
        Me.FrameCCC.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameCCC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameCCC.Size = New System.Drawing.Size(393, 161)
        Me.FrameCCC.TabIndex = 44
        Me.FrameCCC.TabStop = False
        Me.FrameCCC.Text = "Capital cost of equipments for H2 storage"
        '
        'FGCCC
        '
        Me.FGCCC.AllowUserToAddRows = False
        Me.FGCCC.AllowUserToDeleteRows = False
        Me.FGCCC.AllowUserToResizeColumns = False
        Me.FGCCC.AllowUserToResizeRows = False
        Me.FGCCC.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.FGCCC.Location = New System.Drawing.Point(6, 36)
        Me.FGCCC.Name = "FGCCC"
        Me.FGCCC.RowHeadersVisible = False
        Me.FGCCC.Size = New System.Drawing.Size(380, 88)
        Me.FGCCC.TabIndex = 124
        '
        'FrameCC
        '
        Me.FrameCC.BackColor = System.Drawing.SystemColors.Control
        Me.FrameCC.Controls.Add(Me.FrameCCC)
        Me.FrameCC.Controls.Add(Me.FrameParam)
        Me.FrameCC.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameCC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FrameCC.Location = New System.Drawing.Point(325, 180)
        Me.FrameCC.Name = "FrameCC"
        Me.FrameCC.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameCC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameCC.Size = New System.Drawing.Size(409, 409)
        Me.FrameCC.TabIndex = 72
        Me.FrameCC.TabStop = False
        Me.FrameCC.Text = "Parameters for calculation of  capital cost"
        Me.FrameCC.Visible = False
        '
        'cmdHlpCapCostDet
        '
        Me.cmdHlpCapCostDet.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHlpCapCostDet.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHlpCapCostDet.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHlpCapCostDet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHlpCapCostDet.Location = New System.Drawing.Point(8, 8)
        Me.cmdHlpCapCostDet.Name = "cmdHlpCapCostDet"
        Me.cmdHlpCapCostDet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHlpCapCostDet.Size = New System.Drawing.Size(66, 20)
        Me.cmdHlpCapCostDet.TabIndex = 85
        Me.cmdHlpCapCostDet.Text = "Help (?)"
        Me.cmdHlpCapCostDet.UseVisualStyleBackColor = False
        '
        'frmCapCost
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1058, 729)
        Me.Controls.Add(Me.cmdHlpCapCostDet)
        Me.Controls.Add(Me.FrameCC)
        Me.Controls.Add(Me.FrameBCCF)
        Me.Controls.Add(Me.FrameProceed)
        Me.Controls.Add(Me.CmdStore_CapCost)
        Me.Controls.Add(Me.CmdUpDB_CapCost)
        Me.Controls.Add(Me.FrameCCSH)
        Me.Controls.Add(Me.FrameCCMH)
        Me.Controls.Add(Me.FrameFinOpt)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.lblTip)
        Me.Controls.Add(Me.FrameOptforBCDet)
        Me.Name = "frmCapCost"
        Me.Text = "frmCapCost"
        Me.FrameOptforBCDet.ResumeLayout(False)
        Me.FrameOptforBCDet.PerformLayout()
        Me.FrameFinOpt.ResumeLayout(False)
        Me.FrameDbtEqt.ResumeLayout(False)
        Me.FrameDbtEqt.PerformLayout()
        Me.FrameTaxRate.ResumeLayout(False)
        Me.FrameTaxRate.PerformLayout()
        Me.FrameBorrowInt.ResumeLayout(False)
        Me.FrameBorrowInt.PerformLayout()
        Me.FrameDepPeriod.ResumeLayout(False)
        Me.FrameDepPeriod.PerformLayout()
        Me.FrameCCMH.ResumeLayout(False)
        Me.FrameCCMH.PerformLayout()
        CType(Me.FGCCMH, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameCCSH.ResumeLayout(False)
        Me.FrameCCSH.PerformLayout()
        CType(Me.FGCCSH, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameProceed.ResumeLayout(False)
        Me.FrameBCCF.ResumeLayout(False)
        CType(Me.FGBCCF, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameParam.ResumeLayout(False)
        CType(Me.FGCCParam, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameCCC.ResumeLayout(False)
        CType(Me.FGCCC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameCC.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region 
End Class
