<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFuelCost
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
	Public WithEvents FrameOptions As System.Windows.Forms.GroupBox
	Public WithEvents cmdHlpFuelCostDet As System.Windows.Forms.Button
	Public WithEvents FrameProceed As System.Windows.Forms.Panel
	Public WithEvents CmdGoNext_1 As System.Windows.Forms.Button
	Public WithEvents CmdGoNext_0 As System.Windows.Forms.Button
	Public WithEvents CmdStore_FuelCost_BE As System.Windows.Forms.Button
	Public WithEvents CmdUpDB_FuelCost_BE As System.Windows.Forms.Button
	Public WithEvents CmdUpDB_FuelCost_FE As System.Windows.Forms.Button
	Public WithEvents CmdStore_FuelCost_FE As System.Windows.Forms.Button
	Public WithEvents FrameFTDet As System.Windows.Forms.GroupBox
	Public WithEvents cmdAdd As System.Windows.Forms.Button
	Public WithEvents lblTip As System.Windows.Forms.Label
	Friend WithEvents FGFTTit As System.Windows.Forms.DataGridView
	Friend WithEvents FGFT As System.Windows.Forms.DataGridView
	Public WithEvents FrameBEFCOpt As System.Windows.Forms.GroupBox
    Public WithEvents _OptBEFC_0 As System.Windows.Forms.RadioButton
    Public WithEvents _OptBEFC_1 As System.Windows.Forms.RadioButton
	Public WithEvents CmdGoNextSymbol_1 As System.Windows.Forms.Button
	Public WithEvents CmdGoNextSymbol_0 As System.Windows.Forms.Button
	Public WithEvents Framehide As System.Windows.Forms.GroupBox
	Public WithEvents FrameFSH As System.Windows.Forms.GroupBox
	Public WithEvents CmdHideSub As System.Windows.Forms.Button
	Public WithEvents FrameFMH As System.Windows.Forms.GroupBox
	Public WithEvents cmdHideMain As System.Windows.Forms.Button
	Public WithEvents FrameFuelProcess As System.Windows.Forms.GroupBox
	Public WithEvents lblnote As System.Windows.Forms.Label
    Friend WithEvents FGFMH As System.Windows.Forms.DataGridView
    Friend WithEvents FGFSH As System.Windows.Forms.DataGridView
	Public WithEvents FrameBEExpend As System.Windows.Forms.GroupBox
	Public WithEvents FrameBERev As System.Windows.Forms.GroupBox
	Public WithEvents FrameBEFC As System.Windows.Forms.GroupBox
	Friend WithEvents FGBEE As System.Windows.Forms.DataGridView
	Friend WithEvents FGBER As System.Windows.Forms.DataGridView
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.FrameOptions = New System.Windows.Forms.GroupBox()
        Me.cmdHlpFuelCostDet = New System.Windows.Forms.Button()
        Me.FrameProceed = New System.Windows.Forms.Panel()
        Me.CmdGoNext_1 = New System.Windows.Forms.Button()
        Me.CmdGoNext_0 = New System.Windows.Forms.Button()
        Me.CmdStore_FuelCost_BE = New System.Windows.Forms.Button()
        Me.CmdUpDB_FuelCost_BE = New System.Windows.Forms.Button()
        Me.CmdUpDB_FuelCost_FE = New System.Windows.Forms.Button()
        Me.CmdStore_FuelCost_FE = New System.Windows.Forms.Button()
        Me.FrameFTDet = New System.Windows.Forms.GroupBox()
        Me.FGFT = New System.Windows.Forms.DataGridView()
        Me.FGFTTit = New System.Windows.Forms.DataGridView()
        Me.cmdAdd = New System.Windows.Forms.Button()
        Me.lblTip = New System.Windows.Forms.Label()
        Me.FrameBEFCOpt = New System.Windows.Forms.GroupBox()
        Me._OptBEFC_0 = New System.Windows.Forms.RadioButton()
        Me._OptBEFC_1 = New System.Windows.Forms.RadioButton()
        Me.CmdGoNextSymbol_1 = New System.Windows.Forms.Button()
        Me.CmdGoNextSymbol_0 = New System.Windows.Forms.Button()
        Me.Framehide = New System.Windows.Forms.GroupBox()
        Me.FrameFSH = New System.Windows.Forms.GroupBox()
        Me.FGFSH = New System.Windows.Forms.DataGridView()
        Me.CmdHideSub = New System.Windows.Forms.Button()
        Me.FrameFMH = New System.Windows.Forms.GroupBox()
        Me.FGFMH = New System.Windows.Forms.DataGridView()
        Me.cmdHideMain = New System.Windows.Forms.Button()
        Me.FrameFuelProcess = New System.Windows.Forms.GroupBox()
        Me.lblnote = New System.Windows.Forms.Label()
        Me.FrameBEExpend = New System.Windows.Forms.GroupBox()
        Me.FGBEE = New System.Windows.Forms.DataGridView()
        Me.FrameBERev = New System.Windows.Forms.GroupBox()
        Me.FGBER = New System.Windows.Forms.DataGridView()
        Me.FrameBEFC = New System.Windows.Forms.GroupBox()
        Me.FrameOptions.SuspendLayout()
        Me.FrameFTDet.SuspendLayout()
        CType(Me.FGFT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FGFTTit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameBEFCOpt.SuspendLayout()
        Me.FrameFSH.SuspendLayout()
        CType(Me.FGFSH, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameFMH.SuspendLayout()
        CType(Me.FGFMH, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameBEExpend.SuspendLayout()
        CType(Me.FGBEE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameBERev.SuspendLayout()
        CType(Me.FGBER, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameBEFC.SuspendLayout()
        Me.SuspendLayout()
        '
        'FrameOptions
        '
        Me.FrameOptions.BackColor = System.Drawing.SystemColors.Control
        Me.FrameOptions.Controls.Add(Me.cmdHlpFuelCostDet)
        Me.FrameOptions.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameOptions.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameOptions.Location = New System.Drawing.Point(12, 0)
        Me.FrameOptions.Name = "FrameOptions"
        Me.FrameOptions.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameOptions.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameOptions.Size = New System.Drawing.Size(354, 50)
        Me.FrameOptions.TabIndex = 30
        Me.FrameOptions.TabStop = False
        '
        'cmdHlpFuelCostDet
        '
        Me.cmdHlpFuelCostDet.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHlpFuelCostDet.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHlpFuelCostDet.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHlpFuelCostDet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHlpFuelCostDet.Location = New System.Drawing.Point(288, 0)
        Me.cmdHlpFuelCostDet.Name = "cmdHlpFuelCostDet"
        Me.cmdHlpFuelCostDet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHlpFuelCostDet.Size = New System.Drawing.Size(65, 20)
        Me.cmdHlpFuelCostDet.TabIndex = 62
        Me.cmdHlpFuelCostDet.Text = "Help (?)"
        Me.cmdHlpFuelCostDet.UseVisualStyleBackColor = False
        '
        'FrameProceed
        '
        Me.FrameProceed.BackColor = System.Drawing.SystemColors.Highlight
        Me.FrameProceed.Cursor = System.Windows.Forms.Cursors.Default
        Me.FrameProceed.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameProceed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameProceed.Location = New System.Drawing.Point(435, 619)
        Me.FrameProceed.Name = "FrameProceed"
        Me.FrameProceed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameProceed.Size = New System.Drawing.Size(353, 57)
        Me.FrameProceed.TabIndex = 64
        '
        'CmdGoNext_1
        '
        Me.CmdGoNext_1.BackColor = System.Drawing.SystemColors.Control
        Me.CmdGoNext_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdGoNext_1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdGoNext_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdGoNext_1.Location = New System.Drawing.Point(651, 651)
        Me.CmdGoNext_1.Name = "CmdGoNext_1"
        Me.CmdGoNext_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdGoNext_1.Size = New System.Drawing.Size(313, 49)
        Me.CmdGoNext_1.TabIndex = 63
        Me.CmdGoNext_1.Text = "                 Proceed to next step                 (Go to main page)"
        Me.CmdGoNext_1.UseVisualStyleBackColor = False
        '
        'CmdGoNext_0
        '
        Me.CmdGoNext_0.BackColor = System.Drawing.SystemColors.Control
        Me.CmdGoNext_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdGoNext_0.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdGoNext_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdGoNext_0.Location = New System.Drawing.Point(651, 595)
        Me.CmdGoNext_0.Name = "CmdGoNext_0"
        Me.CmdGoNext_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdGoNext_0.Size = New System.Drawing.Size(313, 49)
        Me.CmdGoNext_0.TabIndex = 62
        Me.CmdGoNext_0.Text = "                  Proceed to next step                     (Go to main page)"
        Me.CmdGoNext_0.UseVisualStyleBackColor = False
        '
        'CmdStore_FuelCost_BE
        '
        Me.CmdStore_FuelCost_BE.BackColor = System.Drawing.SystemColors.Control
        Me.CmdStore_FuelCost_BE.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdStore_FuelCost_BE.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdStore_FuelCost_BE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdStore_FuelCost_BE.Location = New System.Drawing.Point(3, 619)
        Me.CmdStore_FuelCost_BE.Name = "CmdStore_FuelCost_BE"
        Me.CmdStore_FuelCost_BE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdStore_FuelCost_BE.Size = New System.Drawing.Size(169, 50)
        Me.CmdStore_FuelCost_BE.TabIndex = 61
        Me.CmdStore_FuelCost_BE.Text = "Store Back End Fuel Cycle cost details"
        Me.CmdStore_FuelCost_BE.UseVisualStyleBackColor = False
        '
        'CmdUpDB_FuelCost_BE
        '
        Me.CmdUpDB_FuelCost_BE.BackColor = System.Drawing.SystemColors.Control
        Me.CmdUpDB_FuelCost_BE.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdUpDB_FuelCost_BE.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdUpDB_FuelCost_BE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdUpDB_FuelCost_BE.Location = New System.Drawing.Point(179, 619)
        Me.CmdUpDB_FuelCost_BE.Name = "CmdUpDB_FuelCost_BE"
        Me.CmdUpDB_FuelCost_BE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdUpDB_FuelCost_BE.Size = New System.Drawing.Size(249, 49)
        Me.CmdUpDB_FuelCost_BE.TabIndex = 60
        Me.CmdUpDB_FuelCost_BE.Text = "Update Database of Cost Components of Back End of Fuel Cycle"
        Me.CmdUpDB_FuelCost_BE.UseVisualStyleBackColor = False
        '
        'CmdUpDB_FuelCost_FE
        '
        Me.CmdUpDB_FuelCost_FE.BackColor = System.Drawing.SystemColors.Control
        Me.CmdUpDB_FuelCost_FE.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdUpDB_FuelCost_FE.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdUpDB_FuelCost_FE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdUpDB_FuelCost_FE.Location = New System.Drawing.Point(611, 619)
        Me.CmdUpDB_FuelCost_FE.Name = "CmdUpDB_FuelCost_FE"
        Me.CmdUpDB_FuelCost_FE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdUpDB_FuelCost_FE.Size = New System.Drawing.Size(249, 49)
        Me.CmdUpDB_FuelCost_FE.TabIndex = 59
        Me.CmdUpDB_FuelCost_FE.Text = "Update Database of Cost Components of Front End of Fuel Cycle"
        Me.CmdUpDB_FuelCost_FE.UseVisualStyleBackColor = False
        '
        'CmdStore_FuelCost_FE
        '
        Me.CmdStore_FuelCost_FE.BackColor = System.Drawing.SystemColors.Control
        Me.CmdStore_FuelCost_FE.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdStore_FuelCost_FE.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdStore_FuelCost_FE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdStore_FuelCost_FE.Location = New System.Drawing.Point(435, 619)
        Me.CmdStore_FuelCost_FE.Name = "CmdStore_FuelCost_FE"
        Me.CmdStore_FuelCost_FE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdStore_FuelCost_FE.Size = New System.Drawing.Size(169, 49)
        Me.CmdStore_FuelCost_FE.TabIndex = 58
        Me.CmdStore_FuelCost_FE.Text = "Store Front End of Fuel Cycle cost details"
        Me.CmdStore_FuelCost_FE.UseVisualStyleBackColor = False
        '
        'FrameFTDet
        '
        Me.FrameFTDet.BackColor = System.Drawing.SystemColors.Control
        Me.FrameFTDet.Controls.Add(Me.FGFT)
        Me.FrameFTDet.Controls.Add(Me.FGFTTit)
        Me.FrameFTDet.Controls.Add(Me.cmdAdd)
        Me.FrameFTDet.Font = New System.Drawing.Font("Arial", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameFTDet.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FrameFTDet.Location = New System.Drawing.Point(12, 54)
        Me.FrameFTDet.Name = "FrameFTDet"
        Me.FrameFTDet.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameFTDet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameFTDet.Size = New System.Drawing.Size(994, 230)
        Me.FrameFTDet.TabIndex = 65
        Me.FrameFTDet.TabStop = False
        Me.FrameFTDet.Text = "Details of Nuclear Power Plant Fuel"
        '
        'FGFT
        '
        Me.FGFT.AllowUserToAddRows = False
        Me.FGFT.AllowUserToDeleteRows = False
        Me.FGFT.AllowUserToResizeColumns = False
        Me.FGFT.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.FGFT.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.FGFT.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.FGFT.Location = New System.Drawing.Point(9, 87)
        Me.FGFT.Name = "FGFT"
        Me.FGFT.RowHeadersVisible = False
        Me.FGFT.Size = New System.Drawing.Size(969, 45)
        Me.FGFT.TabIndex = 10
        '
        'FGFTTit
        '
        Me.FGFTTit.AllowUserToAddRows = False
        Me.FGFTTit.AllowUserToDeleteRows = False
        Me.FGFTTit.AllowUserToResizeColumns = False
        Me.FGFTTit.AllowUserToResizeRows = False
        Me.FGFTTit.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.FGFTTit.Location = New System.Drawing.Point(9, 46)
        Me.FGFTTit.Name = "FGFTTit"
        Me.FGFTTit.RowHeadersVisible = False
        Me.FGFTTit.Size = New System.Drawing.Size(969, 45)
        Me.FGFTTit.TabIndex = 9
        '
        'cmdAdd
        '
        Me.cmdAdd.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAdd.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAdd.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAdd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAdd.Location = New System.Drawing.Point(9, 18)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAdd.Size = New System.Drawing.Size(290, 24)
        Me.cmdAdd.TabIndex = 8
        Me.cmdAdd.Text = "Add new Fuel Type"
        Me.cmdAdd.UseVisualStyleBackColor = False
        '
        'lblTip
        '
        Me.lblTip.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblTip.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTip.Font = New System.Drawing.Font("Comic Sans MS", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTip.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblTip.Location = New System.Drawing.Point(524, 7)
        Me.lblTip.Name = "lblTip"
        Me.lblTip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTip.Size = New System.Drawing.Size(310, 25)
        Me.lblTip.TabIndex = 61
        Me.lblTip.Text = "Enter fuel cost details for one unit"
        Me.lblTip.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'FrameBEFCOpt
        '
        Me.FrameBEFCOpt.BackColor = System.Drawing.SystemColors.Control
        Me.FrameBEFCOpt.Controls.Add(Me._OptBEFC_0)
        Me.FrameBEFCOpt.Controls.Add(Me._OptBEFC_1)
        Me.FrameBEFCOpt.Font = New System.Drawing.Font("Arial", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameBEFCOpt.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FrameBEFCOpt.Location = New System.Drawing.Point(371, 35)
        Me.FrameBEFCOpt.Name = "FrameBEFCOpt"
        Me.FrameBEFCOpt.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameBEFCOpt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameBEFCOpt.Size = New System.Drawing.Size(306, 56)
        Me.FrameBEFCOpt.TabIndex = 66
        Me.FrameBEFCOpt.TabStop = False
        Me.FrameBEFCOpt.Text = "Options for Back End of Fuel Cycle"
        '
        '_OptBEFC_0
        '
        Me._OptBEFC_0.BackColor = System.Drawing.SystemColors.Control
        Me._OptBEFC_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptBEFC_0.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._OptBEFC_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptBEFC_0.Location = New System.Drawing.Point(16, 24)
        Me._OptBEFC_0.Name = "_OptBEFC_0"
        Me._OptBEFC_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptBEFC_0.Size = New System.Drawing.Size(137, 25)
        Me._OptBEFC_0.TabIndex = 52
        Me._OptBEFC_0.TabStop = True
        Me._OptBEFC_0.Text = "Direct Disposal"
        Me._OptBEFC_0.UseVisualStyleBackColor = False
        Me._OptBEFC_0.Visible = False
        '
        '_OptBEFC_1
        '
        Me._OptBEFC_1.BackColor = System.Drawing.SystemColors.Control
        Me._OptBEFC_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptBEFC_1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._OptBEFC_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptBEFC_1.Location = New System.Drawing.Point(168, 24)
        Me._OptBEFC_1.Name = "_OptBEFC_1"
        Me._OptBEFC_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptBEFC_1.Size = New System.Drawing.Size(121, 25)
        Me._OptBEFC_1.TabIndex = 51
        Me._OptBEFC_1.TabStop = True
        Me._OptBEFC_1.Text = "Reprocessing"
        Me._OptBEFC_1.UseVisualStyleBackColor = False
        Me._OptBEFC_1.Visible = False
        '
        'CmdGoNextSymbol_1
        '
        Me.CmdGoNextSymbol_1.BackColor = System.Drawing.SystemColors.Control
        Me.CmdGoNextSymbol_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdGoNextSymbol_1.Font = New System.Drawing.Font("Wingdings 3", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.CmdGoNextSymbol_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdGoNextSymbol_1.Location = New System.Drawing.Point(963, 651)
        Me.CmdGoNextSymbol_1.Name = "CmdGoNextSymbol_1"
        Me.CmdGoNextSymbol_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdGoNextSymbol_1.Size = New System.Drawing.Size(33, 49)
        Me.CmdGoNextSymbol_1.TabIndex = 69
        Me.CmdGoNextSymbol_1.Text = "u"
        Me.CmdGoNextSymbol_1.UseVisualStyleBackColor = False
        '
        'CmdGoNextSymbol_0
        '
        Me.CmdGoNextSymbol_0.BackColor = System.Drawing.SystemColors.Control
        Me.CmdGoNextSymbol_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdGoNextSymbol_0.Font = New System.Drawing.Font("Wingdings 3", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.CmdGoNextSymbol_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdGoNextSymbol_0.Location = New System.Drawing.Point(963, 595)
        Me.CmdGoNextSymbol_0.Name = "CmdGoNextSymbol_0"
        Me.CmdGoNextSymbol_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdGoNextSymbol_0.Size = New System.Drawing.Size(33, 49)
        Me.CmdGoNextSymbol_0.TabIndex = 68
        Me.CmdGoNextSymbol_0.Text = "u"
        Me.CmdGoNextSymbol_0.UseVisualStyleBackColor = False
        '
        'Framehide
        '
        Me.Framehide.BackColor = System.Drawing.SystemColors.Control
        Me.Framehide.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Framehide.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Framehide.Location = New System.Drawing.Point(857, 12)
        Me.Framehide.Name = "Framehide"
        Me.Framehide.Padding = New System.Windows.Forms.Padding(0)
        Me.Framehide.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Framehide.Size = New System.Drawing.Size(209, 49)
        Me.Framehide.TabIndex = 70
        Me.Framehide.TabStop = False
        Me.Framehide.Text = "FrameHide"
        Me.Framehide.Visible = False
        '
        'FrameFSH
        '
        Me.FrameFSH.BackColor = System.Drawing.SystemColors.Control
        Me.FrameFSH.Controls.Add(Me.FGFSH)
        Me.FrameFSH.Controls.Add(Me.CmdHideSub)
        Me.FrameFSH.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameFSH.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.FrameFSH.Location = New System.Drawing.Point(508, 264)
        Me.FrameFSH.Name = "FrameFSH"
        Me.FrameFSH.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameFSH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameFSH.Size = New System.Drawing.Size(330, 305)
        Me.FrameFSH.TabIndex = 72
        Me.FrameFSH.TabStop = False
        Me.FrameFSH.Text = "Additional Cost Break-up Fuel Type (Sub-Heads)"
        '
        'FGFSH
        '
        Me.FGFSH.AllowUserToAddRows = False
        Me.FGFSH.AllowUserToDeleteRows = False
        Me.FGFSH.AllowUserToResizeColumns = False
        Me.FGFSH.AllowUserToResizeRows = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.FGFSH.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.FGFSH.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.FGFSH.Location = New System.Drawing.Point(8, 81)
        Me.FGFSH.Name = "FGFSH"
        Me.FGFSH.RowHeadersVisible = False
        Me.FGFSH.Size = New System.Drawing.Size(310, 45)
        Me.FGFSH.StandardTab = True
        Me.FGFSH.TabIndex = 61
        '
        'CmdHideSub
        '
        Me.CmdHideSub.BackColor = System.Drawing.SystemColors.Control
        Me.CmdHideSub.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdHideSub.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdHideSub.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdHideSub.Location = New System.Drawing.Point(35, 26)
        Me.CmdHideSub.Name = "CmdHideSub"
        Me.CmdHideSub.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdHideSub.Size = New System.Drawing.Size(240, 26)
        Me.CmdHideSub.TabIndex = 38
        Me.CmdHideSub.Text = "Hide/Close Sub Head Details"
        Me.CmdHideSub.UseVisualStyleBackColor = False
        '
        'FrameFMH
        '
        Me.FrameFMH.BackColor = System.Drawing.SystemColors.Control
        Me.FrameFMH.Controls.Add(Me.FGFMH)
        Me.FrameFMH.Controls.Add(Me.cmdHideMain)
        Me.FrameFMH.Controls.Add(Me.FrameFuelProcess)
        Me.FrameFMH.Controls.Add(Me.lblnote)
        Me.FrameFMH.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameFMH.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.FrameFMH.Location = New System.Drawing.Point(12, 264)
        Me.FrameFMH.Name = "FrameFMH"
        Me.FrameFMH.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameFMH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameFMH.Size = New System.Drawing.Size(490, 338)
        Me.FrameFMH.TabIndex = 71
        Me.FrameFMH.TabStop = False
        Me.FrameFMH.Text = "Cost Details of Fuel Cycle for Fuel Type"
        '
        'FGFMH
        '
        Me.FGFMH.AllowUserToAddRows = False
        Me.FGFMH.AllowUserToDeleteRows = False
        Me.FGFMH.AllowUserToResizeColumns = False
        Me.FGFMH.AllowUserToResizeRows = False
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.FGFMH.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.FGFMH.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.FGFMH.Location = New System.Drawing.Point(4, 114)
        Me.FGFMH.Name = "FGFMH"
        Me.FGFMH.RowHeadersVisible = False
        Me.FGFMH.Size = New System.Drawing.Size(473, 45)
        Me.FGFMH.TabIndex = 60
        '
        'cmdHideMain
        '
        Me.cmdHideMain.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHideMain.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHideMain.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHideMain.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHideMain.Location = New System.Drawing.Point(8, 24)
        Me.cmdHideMain.Name = "cmdHideMain"
        Me.cmdHideMain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHideMain.Size = New System.Drawing.Size(336, 28)
        Me.cmdHideMain.TabIndex = 59
        Me.cmdHideMain.Text = "Hide main processes of front end of fuel cycle"
        Me.cmdHideMain.UseVisualStyleBackColor = False
        '
        'FrameFuelProcess
        '
        Me.FrameFuelProcess.BackColor = System.Drawing.SystemColors.Control
        Me.FrameFuelProcess.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameFuelProcess.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.FrameFuelProcess.Location = New System.Drawing.Point(4, 60)
        Me.FrameFuelProcess.Name = "FrameFuelProcess"
        Me.FrameFuelProcess.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameFuelProcess.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameFuelProcess.Size = New System.Drawing.Size(482, 44)
        Me.FrameFuelProcess.TabIndex = 45
        Me.FrameFuelProcess.TabStop = False
        Me.FrameFuelProcess.Text = "Main Processes of front end of fuel cycle"
        '
        'lblnote
        '
        Me.lblnote.BackColor = System.Drawing.SystemColors.Control
        Me.lblnote.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblnote.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblnote.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblnote.Location = New System.Drawing.Point(8, 296)
        Me.lblnote.Name = "lblnote"
        Me.lblnote.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblnote.Size = New System.Drawing.Size(474, 34)
        Me.lblnote.TabIndex = 36
        Me.lblnote.Text = "*  : Number of years activity should be completed before actual usage of fuel in r" & _
            "eactor  **: Cost per kg of finished fuel"
        '
        'FrameBEExpend
        '
        Me.FrameBEExpend.BackColor = System.Drawing.SystemColors.Control
        Me.FrameBEExpend.Controls.Add(Me.FGBEE)
        Me.FrameBEExpend.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameBEExpend.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.FrameBEExpend.Location = New System.Drawing.Point(8, 32)
        Me.FrameBEExpend.Name = "FrameBEExpend"
        Me.FrameBEExpend.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameBEExpend.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameBEExpend.Size = New System.Drawing.Size(472, 200)
        Me.FrameBEExpend.TabIndex = 32
        Me.FrameBEExpend.TabStop = False
        Me.FrameBEExpend.Text = "Back End Expenditures"
        '
        'FGBEE
        '
        Me.FGBEE.AllowUserToAddRows = False
        Me.FGBEE.AllowUserToDeleteRows = False
        Me.FGBEE.AllowUserToResizeColumns = False
        Me.FGBEE.AllowUserToResizeRows = False
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.FGBEE.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.FGBEE.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.FGBEE.Location = New System.Drawing.Point(8, 24)
        Me.FGBEE.Name = "FGBEE"
        Me.FGBEE.RowHeadersVisible = False
        Me.FGBEE.Size = New System.Drawing.Size(446, 45)
        Me.FGBEE.TabIndex = 61
        '
        'FrameBERev
        '
        Me.FrameBERev.BackColor = System.Drawing.SystemColors.Control
        Me.FrameBERev.Controls.Add(Me.FGBER)
        Me.FrameBERev.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameBERev.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.FrameBERev.Location = New System.Drawing.Point(504, 32)
        Me.FrameBERev.Name = "FrameBERev"
        Me.FrameBERev.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameBERev.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameBERev.Size = New System.Drawing.Size(472, 200)
        Me.FrameBERev.TabIndex = 33
        Me.FrameBERev.TabStop = False
        Me.FrameBERev.Text = "Back End Revenue"
        '
        'FGBER
        '
        Me.FGBER.AllowUserToAddRows = False
        Me.FGBER.AllowUserToDeleteRows = False
        Me.FGBER.AllowUserToResizeColumns = False
        Me.FGBER.AllowUserToResizeRows = False
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.FGBER.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.FGBER.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.FGBER.Location = New System.Drawing.Point(8, 24)
        Me.FGBER.Name = "FGBER"
        Me.FGBER.RowHeadersVisible = False
        Me.FGBER.Size = New System.Drawing.Size(446, 45)
        Me.FGBER.TabIndex = 62
        '
        'FrameBEFC
        '
        Me.FrameBEFC.BackColor = System.Drawing.SystemColors.Control
        Me.FrameBEFC.Controls.Add(Me.FrameBERev)
        Me.FrameBEFC.Controls.Add(Me.FrameBEExpend)
        Me.FrameBEFC.Font = New System.Drawing.Font("Arial", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameBEFC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FrameBEFC.Location = New System.Drawing.Point(8, 170)
        Me.FrameBEFC.Name = "FrameBEFC"
        Me.FrameBEFC.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameBEFC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameBEFC.Size = New System.Drawing.Size(993, 258)
        Me.FrameBEFC.TabIndex = 67
        Me.FrameBEFC.TabStop = False
        Me.FrameBEFC.Text = "Cost Details of Back End of Fuel Cycle"
        '
        'frmFuelCost
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 729)
        Me.Controls.Add(Me.FrameFSH)
        Me.Controls.Add(Me.FrameFMH)
        Me.Controls.Add(Me.Framehide)
        Me.Controls.Add(Me.CmdGoNextSymbol_1)
        Me.Controls.Add(Me.CmdGoNextSymbol_0)
        Me.Controls.Add(Me.FrameBEFC)
        Me.Controls.Add(Me.FrameBEFCOpt)
        Me.Controls.Add(Me.lblTip)
        Me.Controls.Add(Me.FrameFTDet)
        Me.Controls.Add(Me.FrameProceed)
        Me.Controls.Add(Me.CmdGoNext_1)
        Me.Controls.Add(Me.CmdGoNext_0)
        Me.Controls.Add(Me.CmdStore_FuelCost_BE)
        Me.Controls.Add(Me.CmdUpDB_FuelCost_BE)
        Me.Controls.Add(Me.CmdUpDB_FuelCost_FE)
        Me.Controls.Add(Me.CmdStore_FuelCost_FE)
        Me.Controls.Add(Me.FrameOptions)
        Me.Name = "frmFuelCost"
        Me.Text = "frmFuelCost"
        Me.FrameOptions.ResumeLayout(False)
        Me.FrameFTDet.ResumeLayout(False)
        CType(Me.FGFT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FGFTTit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameBEFCOpt.ResumeLayout(False)
        Me.FrameFSH.ResumeLayout(False)
        CType(Me.FGFSH, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameFMH.ResumeLayout(False)
        CType(Me.FGFMH, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameBEExpend.ResumeLayout(False)
        CType(Me.FGBEE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameBERev.ResumeLayout(False)
        CType(Me.FGBER, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameBEFC.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
