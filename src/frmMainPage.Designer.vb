Partial Class frmMainPage
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.FrameH2GPLoc = New System.Windows.Forms.GroupBox()
        Me.FrameH2StoreMethod = New System.Windows.Forms.GroupBox()
        Me.FrameH2TransType = New System.Windows.Forms.GroupBox()
        Me.FrameFacilitySelection = New System.Windows.Forms.GroupBox()
        Me.LblNote = New System.Windows.Forms.Label()
        Me.FrameFinDetails = New System.Windows.Forms.GroupBox()
        Me.ChkRealRates = New System.Windows.Forms.CheckBox()
        Me.FrameROE = New System.Windows.Forms.GroupBox()
        Me.lblROE = New System.Windows.Forms.Label()
        Me.TxtROE = New System.Windows.Forms.TextBox()
        Me.FrameIntBorro = New System.Windows.Forms.GroupBox()
        Me.TxtBorrowInt = New System.Windows.Forms.TextBox()
        Me.cmdHlpFin = New System.Windows.Forms.Button()
        Me.TxtInflR = New System.Windows.Forms.TextBox()
        Me.TxtRealDiscR = New System.Windows.Forms.TextBox()
        Me.FrameDbtEqt = New System.Windows.Forms.GroupBox()
        Me.TxtDbt = New System.Windows.Forms.TextBox()
        Me.TxtEqt = New System.Windows.Forms.TextBox()
        Me.FrameTaxRate = New System.Windows.Forms.GroupBox()
        Me.TxtTaxRate = New System.Windows.Forms.TextBox()
        Me.FrameDepPeriod = New System.Windows.Forms.GroupBox()
        Me.TxtDepPeriod = New System.Windows.Forms.TextBox()
        Me.lblInflR = New System.Windows.Forms.Label()
        Me.lblRealDiscR = New System.Windows.Forms.Label()
        Me.CmdStoreCase = New System.Windows.Forms.Button()
        Me.CmdGoPrevious = New System.Windows.Forms.Button()
        Me.FrameTPs = New System.Windows.Forms.GroupBox()
        Me.cmdHlpTP = New System.Windows.Forms.Button()
        Me.CmdAdvIP_TP = New System.Windows.Forms.Button()
        Me.FrameTPOp = New System.Windows.Forms.GroupBox()
        Me.TxtTPOp = New System.Windows.Forms.TextBox()
        Me.FrameTPConst = New System.Windows.Forms.GroupBox()
        Me.TxtTPConst = New System.Windows.Forms.TextBox()
        Me.CmdQuickEst = New System.Windows.Forms.Button()
        Me.FGDetNPP = New System.Windows.Forms.DataGridView()
        Me.FGDetH2G = New System.Windows.Forms.DataGridView()
        Me.FGDetH2S = New System.Windows.Forms.DataGridView()
        Me.FGDetH2T = New System.Windows.Forms.DataGridView()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.CMDCaseOpen = New System.Windows.Forms.OpenFileDialog()
        Me.FrameResults = New System.Windows.Forms.GroupBox()
        Me.lblEffH2GP = New System.Windows.Forms.Label()
        Me.lblEffNPP = New System.Windows.Forms.Label()
        Me.cmdHlpRes = New System.Windows.Forms.Button()
        Me.FrameL1Legend = New System.Windows.Forms.GroupBox()
        Me.PBL1 = New System.Windows.Forms.PictureBox()
        Me.lblH2Cost = New System.Windows.Forms.Label()
        Me.cmdGoUp = New System.Windows.Forms.Button()
        Me.FGFacilityCost = New System.Windows.Forms.DataGridView()
        Me.PieChart = New System.Windows.Forms.PictureBox()
        Me.FrameL2Legend = New System.Windows.Forms.GroupBox()
        Me.PBL2 = New System.Windows.Forms.PictureBox()
        Me.cmdReport = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.CMDCaseSave = New System.Windows.Forms.SaveFileDialog()
        Me.CmdPicRep = New System.Windows.Forms.Button()
        Me.CmdSensitivity = New System.Windows.Forms.Button()
        Me.lblDbtEqt = New System.Windows.Forms.Label()
        Me.lblIntBorro = New System.Windows.Forms.Label()
        Me.lblTaxRate = New System.Windows.Forms.Label()
        Me.lblDepPeriod = New System.Windows.Forms.Label()
        Me.lblTPConst = New System.Windows.Forms.Label()
        Me.lblTPOP = New System.Windows.Forms.Label()
        Me.FrameFinDetails.SuspendLayout()
        Me.FrameROE.SuspendLayout()
        Me.FrameIntBorro.SuspendLayout()
        Me.FrameDbtEqt.SuspendLayout()
        Me.FrameTaxRate.SuspendLayout()
        Me.FrameDepPeriod.SuspendLayout()
        Me.FrameTPs.SuspendLayout()
        Me.FrameTPOp.SuspendLayout()
        Me.FrameTPConst.SuspendLayout()
        CType(Me.FGDetNPP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FGDetH2G, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FGDetH2S, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FGDetH2T, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameResults.SuspendLayout()
        Me.FrameL1Legend.SuspendLayout()
        CType(Me.PBL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FGFacilityCost, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PieChart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameL2Legend.SuspendLayout()
        CType(Me.PBL2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FrameH2GPLoc
        '
        Me.FrameH2GPLoc.BackColor = System.Drawing.SystemColors.Control
        Me.FrameH2GPLoc.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameH2GPLoc.ForeColor = System.Drawing.Color.Blue
        Me.FrameH2GPLoc.Location = New System.Drawing.Point(151, 151)
        Me.FrameH2GPLoc.Name = "FrameH2GPLoc"
        Me.FrameH2GPLoc.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameH2GPLoc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameH2GPLoc.Size = New System.Drawing.Size(241, 32)
        Me.FrameH2GPLoc.TabIndex = 112
        Me.FrameH2GPLoc.TabStop = False
        Me.FrameH2GPLoc.Text = "Location of H2 Generation Plant"
        '
        'FrameH2StoreMethod
        '
        Me.FrameH2StoreMethod.BackColor = System.Drawing.SystemColors.Control
        Me.FrameH2StoreMethod.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameH2StoreMethod.ForeColor = System.Drawing.Color.Blue
        Me.FrameH2StoreMethod.Location = New System.Drawing.Point(414, 151)
        Me.FrameH2StoreMethod.Name = "FrameH2StoreMethod"
        Me.FrameH2StoreMethod.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameH2StoreMethod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameH2StoreMethod.Size = New System.Drawing.Size(237, 52)
        Me.FrameH2StoreMethod.TabIndex = 114
        Me.FrameH2StoreMethod.TabStop = False
        Me.FrameH2StoreMethod.Text = "H2 Storage Method"
        '
        'FrameH2TransType
        '
        Me.FrameH2TransType.BackColor = System.Drawing.SystemColors.Control
        Me.FrameH2TransType.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameH2TransType.ForeColor = System.Drawing.Color.Blue
        Me.FrameH2TransType.Location = New System.Drawing.Point(661, 151)
        Me.FrameH2TransType.Name = "FrameH2TransType"
        Me.FrameH2TransType.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameH2TransType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameH2TransType.Size = New System.Drawing.Size(241, 52)
        Me.FrameH2TransType.TabIndex = 113
        Me.FrameH2TransType.TabStop = False
        Me.FrameH2TransType.Text = "Type of H2 Transportation"
        '
        'FrameFacilitySelection
        '
        Me.FrameFacilitySelection.BackColor = System.Drawing.SystemColors.Control
        Me.FrameFacilitySelection.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameFacilitySelection.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.FrameFacilitySelection.Location = New System.Drawing.Point(4, 77)
        Me.FrameFacilitySelection.Name = "FrameFacilitySelection"
        Me.FrameFacilitySelection.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameFacilitySelection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameFacilitySelection.Size = New System.Drawing.Size(1012, 36)
        Me.FrameFacilitySelection.TabIndex = 111
        Me.FrameFacilitySelection.TabStop = False
        Me.FrameFacilitySelection.Text = "Facilities to be considered for evaluation"
        '
        'LblNote
        '
        Me.LblNote.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblNote.Location = New System.Drawing.Point(301, 347)
        Me.LblNote.Name = "LblNote"
        Me.LblNote.Size = New System.Drawing.Size(233, 26)
        Me.LblNote.TabIndex = 119
        Me.LblNote.Text = "#: Cost to be entered, if energy is drawn from grid @ market rate"
        '
        'FrameFinDetails
        '
        Me.FrameFinDetails.BackColor = System.Drawing.SystemColors.Control
        Me.FrameFinDetails.Controls.Add(Me.ChkRealRates)
        Me.FrameFinDetails.Controls.Add(Me.FrameROE)
        Me.FrameFinDetails.Controls.Add(Me.FrameIntBorro)
        Me.FrameFinDetails.Controls.Add(Me.cmdHlpFin)
        Me.FrameFinDetails.Controls.Add(Me.TxtInflR)
        Me.FrameFinDetails.Controls.Add(Me.TxtRealDiscR)
        Me.FrameFinDetails.Controls.Add(Me.FrameDbtEqt)
        Me.FrameFinDetails.Controls.Add(Me.FrameTaxRate)
        Me.FrameFinDetails.Controls.Add(Me.FrameDepPeriod)
        Me.FrameFinDetails.Controls.Add(Me.lblInflR)
        Me.FrameFinDetails.Controls.Add(Me.lblRealDiscR)
        Me.FrameFinDetails.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameFinDetails.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.FrameFinDetails.Location = New System.Drawing.Point(4, 0)
        Me.FrameFinDetails.Name = "FrameFinDetails"
        Me.FrameFinDetails.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameFinDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameFinDetails.Size = New System.Drawing.Size(452, 78)
        Me.FrameFinDetails.TabIndex = 110
        Me.FrameFinDetails.TabStop = False
        Me.FrameFinDetails.Text = "Finance Details"
        '
        'ChkRealRates
        '
        Me.ChkRealRates.BackColor = System.Drawing.SystemColors.Control
        Me.ChkRealRates.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkRealRates.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkRealRates.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkRealRates.Location = New System.Drawing.Point(171, 8)
        Me.ChkRealRates.Name = "ChkRealRates"
        Me.ChkRealRates.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkRealRates.Size = New System.Drawing.Size(140, 20)
        Me.ChkRealRates.TabIndex = 120
        Me.ChkRealRates.Text = "Ignore ""Inflation"""
        Me.ChkRealRates.UseVisualStyleBackColor = False
        '
        'FrameROE
        '
        Me.FrameROE.BackColor = System.Drawing.SystemColors.Control
        Me.FrameROE.Controls.Add(Me.lblROE)
        Me.FrameROE.Controls.Add(Me.TxtROE)
        Me.FrameROE.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameROE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameROE.Location = New System.Drawing.Point(154, 0)
        Me.FrameROE.Name = "FrameROE"
        Me.FrameROE.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameROE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameROE.Size = New System.Drawing.Size(162, 26)
        Me.FrameROE.TabIndex = 119
        Me.FrameROE.TabStop = False
        Me.FrameROE.Visible = False
        '
        'lblROE
        '
        Me.lblROE.BackColor = System.Drawing.SystemColors.Control
        Me.lblROE.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblROE.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblROE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblROE.Location = New System.Drawing.Point(3, 9)
        Me.lblROE.Name = "lblROE"
        Me.lblROE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblROE.Size = New System.Drawing.Size(115, 12)
        Me.lblROE.TabIndex = 110
        Me.lblROE.Text = "Return on Equity (%)"
        Me.lblROE.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblROE.Visible = False
        '
        'TxtROE
        '
        Me.TxtROE.AcceptsReturn = True
        Me.TxtROE.BackColor = System.Drawing.SystemColors.Window
        Me.TxtROE.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtROE.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtROE.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtROE.Location = New System.Drawing.Point(124, 6)
        Me.TxtROE.MaxLength = 0
        Me.TxtROE.Name = "TxtROE"
        Me.TxtROE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtROE.Size = New System.Drawing.Size(33, 20)
        Me.TxtROE.TabIndex = 108
        Me.TxtROE.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TxtROE.Visible = False
        '
        'FrameIntBorro
        '
        Me.FrameIntBorro.BackColor = System.Drawing.SystemColors.Control
        Me.FrameIntBorro.Controls.Add(Me.TxtBorrowInt)
        Me.FrameIntBorro.Controls.Add(Me.lblIntBorro)
        Me.FrameIntBorro.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameIntBorro.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameIntBorro.Location = New System.Drawing.Point(225, 27)
        Me.FrameIntBorro.Name = "FrameIntBorro"
        Me.FrameIntBorro.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameIntBorro.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameIntBorro.Size = New System.Drawing.Size(78, 50)
        Me.FrameIntBorro.TabIndex = 104
        Me.FrameIntBorro.TabStop = False
        Me.FrameIntBorro.Text = "Borrowing interest (%)"
        '
        'TxtBorrowInt
        '
        Me.TxtBorrowInt.AcceptsReturn = True
        Me.TxtBorrowInt.BackColor = System.Drawing.SystemColors.Window
        Me.TxtBorrowInt.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtBorrowInt.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtBorrowInt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtBorrowInt.Location = New System.Drawing.Point(14, 28)
        Me.TxtBorrowInt.MaxLength = 0
        Me.TxtBorrowInt.Name = "TxtBorrowInt"
        Me.TxtBorrowInt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtBorrowInt.Size = New System.Drawing.Size(33, 20)
        Me.TxtBorrowInt.TabIndex = 105
        Me.TxtBorrowInt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdHlpFin
        '
        Me.cmdHlpFin.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHlpFin.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHlpFin.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHlpFin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHlpFin.Location = New System.Drawing.Point(382, 2)
        Me.cmdHlpFin.Name = "cmdHlpFin"
        Me.cmdHlpFin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHlpFin.Size = New System.Drawing.Size(65, 20)
        Me.cmdHlpFin.TabIndex = 118
        Me.cmdHlpFin.Text = "Help (?)"
        Me.cmdHlpFin.UseVisualStyleBackColor = False
        '
        'TxtInflR
        '
        Me.TxtInflR.AcceptsReturn = True
        Me.TxtInflR.BackColor = System.Drawing.SystemColors.Window
        Me.TxtInflR.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtInflR.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtInflR.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtInflR.Location = New System.Drawing.Point(100, 48)
        Me.TxtInflR.MaxLength = 0
        Me.TxtInflR.Name = "TxtInflR"
        Me.TxtInflR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtInflR.Size = New System.Drawing.Size(25, 20)
        Me.TxtInflR.TabIndex = 115
        Me.TxtInflR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtRealDiscR
        '
        Me.TxtRealDiscR.AcceptsReturn = True
        Me.TxtRealDiscR.BackColor = System.Drawing.SystemColors.Window
        Me.TxtRealDiscR.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtRealDiscR.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRealDiscR.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtRealDiscR.Location = New System.Drawing.Point(100, 22)
        Me.TxtRealDiscR.MaxLength = 0
        Me.TxtRealDiscR.Name = "TxtRealDiscR"
        Me.TxtRealDiscR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtRealDiscR.Size = New System.Drawing.Size(25, 20)
        Me.TxtRealDiscR.TabIndex = 114
        Me.TxtRealDiscR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'FrameDbtEqt
        '
        Me.FrameDbtEqt.BackColor = System.Drawing.SystemColors.Control
        Me.FrameDbtEqt.Controls.Add(Me.TxtDbt)
        Me.FrameDbtEqt.Controls.Add(Me.TxtEqt)
        Me.FrameDbtEqt.Controls.Add(Me.lblDbtEqt)
        Me.FrameDbtEqt.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameDbtEqt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameDbtEqt.Location = New System.Drawing.Point(141, 26)
        Me.FrameDbtEqt.Name = "FrameDbtEqt"
        Me.FrameDbtEqt.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameDbtEqt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameDbtEqt.Size = New System.Drawing.Size(84, 50)
        Me.FrameDbtEqt.TabIndex = 110
        Me.FrameDbtEqt.TabStop = False
        Me.FrameDbtEqt.Text = "Equity : Debt    %         %            : "
        '
        'TxtDbt
        '
        Me.TxtDbt.AcceptsReturn = True
        Me.TxtDbt.BackColor = System.Drawing.SystemColors.Window
        Me.TxtDbt.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtDbt.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDbt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtDbt.Location = New System.Drawing.Point(48, 26)
        Me.TxtDbt.MaxLength = 0
        Me.TxtDbt.Name = "TxtDbt"
        Me.TxtDbt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtDbt.Size = New System.Drawing.Size(25, 20)
        Me.TxtDbt.TabIndex = 112
        Me.TxtDbt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtEqt
        '
        Me.TxtEqt.AcceptsReturn = True
        Me.TxtEqt.BackColor = System.Drawing.SystemColors.Window
        Me.TxtEqt.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtEqt.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtEqt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtEqt.Location = New System.Drawing.Point(8, 26)
        Me.TxtEqt.MaxLength = 0
        Me.TxtEqt.Name = "TxtEqt"
        Me.TxtEqt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtEqt.Size = New System.Drawing.Size(25, 20)
        Me.TxtEqt.TabIndex = 111
        Me.TxtEqt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'FrameTaxRate
        '
        Me.FrameTaxRate.BackColor = System.Drawing.SystemColors.Control
        Me.FrameTaxRate.Controls.Add(Me.TxtTaxRate)
        Me.FrameTaxRate.Controls.Add(Me.lblTaxRate)
        Me.FrameTaxRate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameTaxRate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameTaxRate.Location = New System.Drawing.Point(300, 26)
        Me.FrameTaxRate.Name = "FrameTaxRate"
        Me.FrameTaxRate.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameTaxRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameTaxRate.Size = New System.Drawing.Size(65, 50)
        Me.FrameTaxRate.TabIndex = 101
        Me.FrameTaxRate.TabStop = False
        Me.FrameTaxRate.Text = "Tax Rate       (%)"
        '
        'TxtTaxRate
        '
        Me.TxtTaxRate.AcceptsReturn = True
        Me.TxtTaxRate.BackColor = System.Drawing.SystemColors.Window
        Me.TxtTaxRate.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtTaxRate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTaxRate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtTaxRate.Location = New System.Drawing.Point(21, 28)
        Me.TxtTaxRate.MaxLength = 0
        Me.TxtTaxRate.Name = "TxtTaxRate"
        Me.TxtTaxRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtTaxRate.Size = New System.Drawing.Size(33, 20)
        Me.TxtTaxRate.TabIndex = 102
        Me.TxtTaxRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'FrameDepPeriod
        '
        Me.FrameDepPeriod.BackColor = System.Drawing.SystemColors.Control
        Me.FrameDepPeriod.Controls.Add(Me.TxtDepPeriod)
        Me.FrameDepPeriod.Controls.Add(Me.lblDepPeriod)
        Me.FrameDepPeriod.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameDepPeriod.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameDepPeriod.Location = New System.Drawing.Point(360, 26)
        Me.FrameDepPeriod.Name = "FrameDepPeriod"
        Me.FrameDepPeriod.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameDepPeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameDepPeriod.Size = New System.Drawing.Size(84, 50)
        Me.FrameDepPeriod.TabIndex = 98
        Me.FrameDepPeriod.TabStop = False
        Me.FrameDepPeriod.Text = "Depreciation period (yrs)"
        '
        'TxtDepPeriod
        '
        Me.TxtDepPeriod.AcceptsReturn = True
        Me.TxtDepPeriod.BackColor = System.Drawing.SystemColors.Window
        Me.TxtDepPeriod.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtDepPeriod.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDepPeriod.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtDepPeriod.Location = New System.Drawing.Point(32, 28)
        Me.TxtDepPeriod.MaxLength = 0
        Me.TxtDepPeriod.Name = "TxtDepPeriod"
        Me.TxtDepPeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtDepPeriod.Size = New System.Drawing.Size(33, 20)
        Me.TxtDepPeriod.TabIndex = 99
        Me.TxtDepPeriod.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblInflR
        '
        Me.lblInflR.BackColor = System.Drawing.SystemColors.Control
        Me.lblInflR.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInflR.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInflR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInflR.Location = New System.Drawing.Point(4, 50)
        Me.lblInflR.Name = "lblInflR"
        Me.lblInflR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInflR.Size = New System.Drawing.Size(134, 17)
        Me.lblInflR.TabIndex = 117
        Me.lblInflR.Text = "Inflation rate (%):"
        '
        'lblRealDiscR
        '
        Me.lblRealDiscR.BackColor = System.Drawing.SystemColors.Control
        Me.lblRealDiscR.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRealDiscR.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRealDiscR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRealDiscR.Location = New System.Drawing.Point(4, 24)
        Me.lblRealDiscR.Name = "lblRealDiscR"
        Me.lblRealDiscR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRealDiscR.Size = New System.Drawing.Size(134, 17)
        Me.lblRealDiscR.TabIndex = 116
        Me.lblRealDiscR.Text = "Discount rate (%):"
        '
        'CmdStoreCase
        '
        Me.CmdStoreCase.BackColor = System.Drawing.SystemColors.Control
        Me.CmdStoreCase.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdStoreCase.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdStoreCase.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdStoreCase.Location = New System.Drawing.Point(712, 37)
        Me.CmdStoreCase.Name = "CmdStoreCase"
        Me.CmdStoreCase.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdStoreCase.Size = New System.Drawing.Size(90, 41)
        Me.CmdStoreCase.TabIndex = 109
        Me.CmdStoreCase.Text = "Update and store Case"
        Me.CmdStoreCase.UseVisualStyleBackColor = False
        '
        'CmdGoPrevious
        '
        Me.CmdGoPrevious.BackColor = System.Drawing.SystemColors.Control
        Me.CmdGoPrevious.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdGoPrevious.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdGoPrevious.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdGoPrevious.Location = New System.Drawing.Point(712, 4)
        Me.CmdGoPrevious.Name = "CmdGoPrevious"
        Me.CmdGoPrevious.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdGoPrevious.Size = New System.Drawing.Size(90, 27)
        Me.CmdGoPrevious.TabIndex = 107
        Me.CmdGoPrevious.Text = "Go Back"
        Me.CmdGoPrevious.UseVisualStyleBackColor = False
        '
        'FrameTPs
        '
        Me.FrameTPs.BackColor = System.Drawing.SystemColors.Control
        Me.FrameTPs.Controls.Add(Me.cmdHlpTP)
        Me.FrameTPs.Controls.Add(Me.CmdAdvIP_TP)
        Me.FrameTPs.Controls.Add(Me.FrameTPOp)
        Me.FrameTPs.Controls.Add(Me.FrameTPConst)
        Me.FrameTPs.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameTPs.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.FrameTPs.Location = New System.Drawing.Point(461, 0)
        Me.FrameTPs.Name = "FrameTPs"
        Me.FrameTPs.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameTPs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameTPs.Size = New System.Drawing.Size(244, 76)
        Me.FrameTPs.TabIndex = 108
        Me.FrameTPs.TabStop = False
        Me.FrameTPs.Text = "Chronological details (Years)"
        '
        'cmdHlpTP
        '
        Me.cmdHlpTP.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHlpTP.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHlpTP.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHlpTP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHlpTP.Location = New System.Drawing.Point(191, 0)
        Me.cmdHlpTP.Name = "cmdHlpTP"
        Me.cmdHlpTP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHlpTP.Size = New System.Drawing.Size(54, 20)
        Me.cmdHlpTP.TabIndex = 119
        Me.cmdHlpTP.Text = "Help (?)"
        Me.cmdHlpTP.UseVisualStyleBackColor = False
        '
        'CmdAdvIP_TP
        '
        Me.CmdAdvIP_TP.BackColor = System.Drawing.SystemColors.Control
        Me.CmdAdvIP_TP.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdAdvIP_TP.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdAdvIP_TP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdAdvIP_TP.Location = New System.Drawing.Point(165, 22)
        Me.CmdAdvIP_TP.Name = "CmdAdvIP_TP"
        Me.CmdAdvIP_TP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdAdvIP_TP.Size = New System.Drawing.Size(74, 52)
        Me.CmdAdvIP_TP.TabIndex = 38
        Me.CmdAdvIP_TP.Text = "View/Edit Additional Inputs"
        Me.CmdAdvIP_TP.UseVisualStyleBackColor = False
        '
        'FrameTPOp
        '
        Me.FrameTPOp.BackColor = System.Drawing.SystemColors.Control
        Me.FrameTPOp.Controls.Add(Me.TxtTPOp)
        Me.FrameTPOp.Controls.Add(Me.lblTPOP)
        Me.FrameTPOp.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameTPOp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameTPOp.Location = New System.Drawing.Point(87, 22)
        Me.FrameTPOp.Name = "FrameTPOp"
        Me.FrameTPOp.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameTPOp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameTPOp.Size = New System.Drawing.Size(70, 47)
        Me.FrameTPOp.TabIndex = 34
        Me.FrameTPOp.TabStop = False
        Me.FrameTPOp.Text = "Operating Period"
        '
        'TxtTPOp
        '
        Me.TxtTPOp.AcceptsReturn = True
        Me.TxtTPOp.BackColor = System.Drawing.SystemColors.Window
        Me.TxtTPOp.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtTPOp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTPOp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtTPOp.Location = New System.Drawing.Point(16, 26)
        Me.TxtTPOp.MaxLength = 0
        Me.TxtTPOp.Name = "TxtTPOp"
        Me.TxtTPOp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtTPOp.Size = New System.Drawing.Size(33, 20)
        Me.TxtTPOp.TabIndex = 35
        Me.TxtTPOp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'FrameTPConst
        '
        Me.FrameTPConst.BackColor = System.Drawing.SystemColors.Control
        Me.FrameTPConst.Controls.Add(Me.TxtTPConst)
        Me.FrameTPConst.Controls.Add(Me.lblTPConst)
        Me.FrameTPConst.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameTPConst.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameTPConst.Location = New System.Drawing.Point(11, 22)
        Me.FrameTPConst.Name = "FrameTPConst"
        Me.FrameTPConst.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameTPConst.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameTPConst.Size = New System.Drawing.Size(82, 47)
        Me.FrameTPConst.TabIndex = 31
        Me.FrameTPConst.TabStop = False
        Me.FrameTPConst.Text = "Construction Period"
        '
        'TxtTPConst
        '
        Me.TxtTPConst.AcceptsReturn = True
        Me.TxtTPConst.BackColor = System.Drawing.SystemColors.Window
        Me.TxtTPConst.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtTPConst.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTPConst.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtTPConst.Location = New System.Drawing.Point(19, 26)
        Me.TxtTPConst.MaxLength = 0
        Me.TxtTPConst.Name = "TxtTPConst"
        Me.TxtTPConst.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtTPConst.Size = New System.Drawing.Size(33, 20)
        Me.TxtTPConst.TabIndex = 32
        Me.TxtTPConst.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CmdQuickEst
        '
        Me.CmdQuickEst.BackColor = System.Drawing.SystemColors.Control
        Me.CmdQuickEst.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdQuickEst.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdQuickEst.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdQuickEst.Location = New System.Drawing.Point(802, 4)
        Me.CmdQuickEst.Name = "CmdQuickEst"
        Me.CmdQuickEst.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdQuickEst.Size = New System.Drawing.Size(204, 24)
        Me.CmdQuickEst.TabIndex = 106
        Me.CmdQuickEst.Text = "Estimate hydrogen cost"
        Me.CmdQuickEst.UseVisualStyleBackColor = False
        '
        'FGDetNPP
        '
        Me.FGDetNPP.AllowUserToAddRows = False
        Me.FGDetNPP.AllowUserToResizeColumns = False
        Me.FGDetNPP.AllowUserToResizeRows = False
        Me.FGDetNPP.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.NullValue = Nothing
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.FGDetNPP.DefaultCellStyle = DataGridViewCellStyle1
        Me.FGDetNPP.Location = New System.Drawing.Point(4, 216)
        Me.FGDetNPP.Name = "FGDetNPP"
        Me.FGDetNPP.RowHeadersVisible = False
        Me.FGDetNPP.Size = New System.Drawing.Size(222, 88)
        Me.FGDetNPP.TabIndex = 120
        '
        'FGDetH2G
        '
        Me.FGDetH2G.AllowUserToAddRows = False
        Me.FGDetH2G.AllowUserToResizeColumns = False
        Me.FGDetH2G.AllowUserToResizeRows = False
        Me.FGDetH2G.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.FGDetH2G.Location = New System.Drawing.Point(237, 216)
        Me.FGDetH2G.Name = "FGDetH2G"
        Me.FGDetH2G.RowHeadersVisible = False
        Me.FGDetH2G.Size = New System.Drawing.Size(222, 88)
        Me.FGDetH2G.TabIndex = 121
        '
        'FGDetH2S
        '
        Me.FGDetH2S.AllowUserToAddRows = False
        Me.FGDetH2S.AllowUserToResizeColumns = False
        Me.FGDetH2S.AllowUserToResizeRows = False
        Me.FGDetH2S.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.FGDetH2S.Location = New System.Drawing.Point(465, 216)
        Me.FGDetH2S.Name = "FGDetH2S"
        Me.FGDetH2S.RowHeadersVisible = False
        Me.FGDetH2S.Size = New System.Drawing.Size(222, 88)
        Me.FGDetH2S.TabIndex = 122
        '
        'FGDetH2T
        '
        Me.FGDetH2T.AllowUserToAddRows = False
        Me.FGDetH2T.AllowUserToResizeColumns = False
        Me.FGDetH2T.AllowUserToResizeRows = False
        Me.FGDetH2T.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.FGDetH2T.Location = New System.Drawing.Point(693, 216)
        Me.FGDetH2T.Name = "FGDetH2T"
        Me.FGDetH2T.RowHeadersVisible = False
        Me.FGDetH2T.Size = New System.Drawing.Size(222, 88)
        Me.FGDetH2T.TabIndex = 123
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(409, 106)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(106, 26)
        Me.Button1.TabIndex = 124
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'FrameResults
        '
        Me.FrameResults.BackColor = System.Drawing.SystemColors.Control
        Me.FrameResults.Controls.Add(Me.lblEffH2GP)
        Me.FrameResults.Controls.Add(Me.lblEffNPP)
        Me.FrameResults.Controls.Add(Me.cmdHlpRes)
        Me.FrameResults.Controls.Add(Me.FrameL1Legend)
        Me.FrameResults.Controls.Add(Me.cmdGoUp)
        Me.FrameResults.Controls.Add(Me.FGFacilityCost)
        Me.FrameResults.Controls.Add(Me.PieChart)
        Me.FrameResults.Controls.Add(Me.FrameL2Legend)
        Me.FrameResults.Controls.Add(Me.cmdReport)
        Me.FrameResults.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameResults.ForeColor = System.Drawing.SystemColors.Desktop
        Me.FrameResults.Location = New System.Drawing.Point(4, 496)
        Me.FrameResults.Name = "FrameResults"
        Me.FrameResults.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameResults.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameResults.Size = New System.Drawing.Size(1012, 200)
        Me.FrameResults.TabIndex = 125
        Me.FrameResults.TabStop = False
        Me.FrameResults.Text = "HEEP Results"
        Me.FrameResults.Visible = False
        '
        'lblEffH2GP
        '
        Me.lblEffH2GP.AutoSize = True
        Me.lblEffH2GP.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblEffH2GP.Location = New System.Drawing.Point(168, 16)
        Me.lblEffH2GP.Name = "lblEffH2GP"
        Me.lblEffH2GP.Size = New System.Drawing.Size(58, 16)
        Me.lblEffH2GP.TabIndex = 139
        Me.lblEffH2GP.Text = "**********"
        '
        'lblEffNPP
        '
        Me.lblEffNPP.AutoSize = True
        Me.lblEffNPP.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblEffNPP.Location = New System.Drawing.Point(8, 16)
        Me.lblEffNPP.Name = "lblEffNPP"
        Me.lblEffNPP.Size = New System.Drawing.Size(58, 16)
        Me.lblEffNPP.TabIndex = 138
        Me.lblEffNPP.Text = "**********"
        '
        'cmdHlpRes
        '
        Me.cmdHlpRes.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHlpRes.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHlpRes.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHlpRes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHlpRes.Location = New System.Drawing.Point(880, 0)
        Me.cmdHlpRes.Name = "cmdHlpRes"
        Me.cmdHlpRes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHlpRes.Size = New System.Drawing.Size(65, 22)
        Me.cmdHlpRes.TabIndex = 124
        Me.cmdHlpRes.Text = "Help (?)"
        Me.cmdHlpRes.UseVisualStyleBackColor = False
        '
        'FrameL1Legend
        '
        Me.FrameL1Legend.BackColor = System.Drawing.SystemColors.Control
        Me.FrameL1Legend.Controls.Add(Me.PBL1)
        Me.FrameL1Legend.Controls.Add(Me.lblH2Cost)
        Me.FrameL1Legend.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameL1Legend.ForeColor = System.Drawing.SystemColors.Desktop
        Me.FrameL1Legend.Location = New System.Drawing.Point(397, 35)
        Me.FrameL1Legend.Name = "FrameL1Legend"
        Me.FrameL1Legend.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameL1Legend.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameL1Legend.Size = New System.Drawing.Size(220, 160)
        Me.FrameL1Legend.TabIndex = 134
        Me.FrameL1Legend.TabStop = False
        Me.FrameL1Legend.Text = "Legend"
        Me.FrameL1Legend.Visible = False
        '
        'PBL1
        '
        Me.PBL1.Location = New System.Drawing.Point(3, 17)
        Me.PBL1.Name = "PBL1"
        Me.PBL1.Size = New System.Drawing.Size(20, 114)
        Me.PBL1.TabIndex = 76
        Me.PBL1.TabStop = False
        '
        'lblH2Cost
        '
        Me.lblH2Cost.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblH2Cost.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH2Cost.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblH2Cost.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblH2Cost.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblH2Cost.Location = New System.Drawing.Point(23, 133)
        Me.lblH2Cost.Name = "lblH2Cost"
        Me.lblH2Cost.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblH2Cost.Size = New System.Drawing.Size(185, 17)
        Me.lblH2Cost.TabIndex = 75
        Me.lblH2Cost.Text = "Total hydrogen cost:"
        '
        'cmdGoUp
        '
        Me.cmdGoUp.BackColor = System.Drawing.SystemColors.Control
        Me.cmdGoUp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdGoUp.Font = New System.Drawing.Font("Wingdings 3", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.cmdGoUp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdGoUp.Location = New System.Drawing.Point(3, 35)
        Me.cmdGoUp.Name = "cmdGoUp"
        Me.cmdGoUp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdGoUp.Size = New System.Drawing.Size(25, 17)
        Me.cmdGoUp.TabIndex = 137
        Me.cmdGoUp.Text = "p"
        Me.cmdGoUp.UseVisualStyleBackColor = False
        '
        'FGFacilityCost
        '
        Me.FGFacilityCost.AllowUserToAddRows = False
        Me.FGFacilityCost.AllowUserToResizeColumns = False
        Me.FGFacilityCost.AllowUserToResizeRows = False
        Me.FGFacilityCost.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.Desktop
        DataGridViewCellStyle2.NullValue = Nothing
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.FGFacilityCost.DefaultCellStyle = DataGridViewCellStyle2
        Me.FGFacilityCost.Location = New System.Drawing.Point(388, 42)
        Me.FGFacilityCost.Name = "FGFacilityCost"
        Me.FGFacilityCost.RowHeadersVisible = False
        Me.FGFacilityCost.Size = New System.Drawing.Size(268, 88)
        Me.FGFacilityCost.TabIndex = 133
        '
        'PieChart
        '
        Me.PieChart.BackColor = System.Drawing.SystemColors.Control
        Me.PieChart.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PieChart.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PieChart.Cursor = System.Windows.Forms.Cursors.Default
        Me.PieChart.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PieChart.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PieChart.Location = New System.Drawing.Point(3, 35)
        Me.PieChart.Name = "PieChart"
        Me.PieChart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PieChart.Size = New System.Drawing.Size(160, 160)
        Me.PieChart.TabIndex = 135
        Me.PieChart.TabStop = False
        '
        'FrameL2Legend
        '
        Me.FrameL2Legend.BackColor = System.Drawing.SystemColors.Control
        Me.FrameL2Legend.Controls.Add(Me.PBL2)
        Me.FrameL2Legend.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameL2Legend.ForeColor = System.Drawing.SystemColors.Desktop
        Me.FrameL2Legend.Location = New System.Drawing.Point(167, 35)
        Me.FrameL2Legend.Name = "FrameL2Legend"
        Me.FrameL2Legend.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameL2Legend.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameL2Legend.Size = New System.Drawing.Size(220, 160)
        Me.FrameL2Legend.TabIndex = 136
        Me.FrameL2Legend.TabStop = False
        Me.FrameL2Legend.Text = "Legend"
        Me.FrameL2Legend.Visible = False
        '
        'PBL2
        '
        Me.PBL2.Location = New System.Drawing.Point(3, 16)
        Me.PBL2.Name = "PBL2"
        Me.PBL2.Size = New System.Drawing.Size(20, 141)
        Me.PBL2.TabIndex = 77
        Me.PBL2.TabStop = False
        '
        'cmdReport
        '
        Me.cmdReport.BackColor = System.Drawing.SystemColors.Control
        Me.cmdReport.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdReport.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdReport.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdReport.Location = New System.Drawing.Point(952, 6)
        Me.cmdReport.Name = "cmdReport"
        Me.cmdReport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdReport.Size = New System.Drawing.Size(60, 36)
        Me.cmdReport.TabIndex = 95
        Me.cmdReport.Text = "Generate Report"
        Me.cmdReport.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(521, 106)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(88, 26)
        Me.Button2.TabIndex = 126
        Me.Button2.Text = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(761, 119)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(221, 194)
        Me.GroupBox1.TabIndex = 127
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "GroupBox1"
        Me.GroupBox1.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(615, 106)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(81, 20)
        Me.TextBox1.TabIndex = 128
        Me.TextBox1.Visible = False
        '
        'CmdPicRep
        '
        Me.CmdPicRep.BackColor = System.Drawing.SystemColors.Control
        Me.CmdPicRep.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdPicRep.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdPicRep.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdPicRep.Location = New System.Drawing.Point(802, 54)
        Me.CmdPicRep.Name = "CmdPicRep"
        Me.CmdPicRep.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdPicRep.Size = New System.Drawing.Size(205, 24)
        Me.CmdPicRep.TabIndex = 129
        Me.CmdPicRep.Text = "View Pictorial Representation"
        Me.CmdPicRep.UseVisualStyleBackColor = False
        '
        'CmdSensitivity
        '
        Me.CmdSensitivity.BackColor = System.Drawing.SystemColors.Control
        Me.CmdSensitivity.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdSensitivity.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdSensitivity.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdSensitivity.Location = New System.Drawing.Point(802, 29)
        Me.CmdSensitivity.Name = "CmdSensitivity"
        Me.CmdSensitivity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdSensitivity.Size = New System.Drawing.Size(204, 24)
        Me.CmdSensitivity.TabIndex = 130
        Me.CmdSensitivity.Text = "Study parameter sensitivity"
        Me.CmdSensitivity.UseVisualStyleBackColor = False
        Me.CmdSensitivity.Visible = False
        '
        'lblDbtEqt
        '
        Me.lblDbtEqt.Location = New System.Drawing.Point(0, 3)
        Me.lblDbtEqt.Name = "lblDbtEqt"
        Me.lblDbtEqt.Size = New System.Drawing.Size(84, 24)
        Me.lblDbtEqt.TabIndex = 113
        Me.lblDbtEqt.Text = "Equity : Debt    %         %            : "
        Me.lblDbtEqt.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblIntBorro
        '
        Me.lblIntBorro.Location = New System.Drawing.Point(-3, 13)
        Me.lblIntBorro.Name = "lblIntBorro"
        Me.lblIntBorro.Size = New System.Drawing.Size(84, 24)
        Me.lblIntBorro.TabIndex = 114
        Me.lblIntBorro.Text = "xxxxx"
        Me.lblIntBorro.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTaxRate
        '
        Me.lblTaxRate.Location = New System.Drawing.Point(9, 9)
        Me.lblTaxRate.Name = "lblTaxRate"
        Me.lblTaxRate.Size = New System.Drawing.Size(53, 24)
        Me.lblTaxRate.TabIndex = 115
        Me.lblTaxRate.Text = "xxxxx"
        Me.lblTaxRate.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblDepPeriod
        '
        Me.lblDepPeriod.Location = New System.Drawing.Point(16, 13)
        Me.lblDepPeriod.Name = "lblDepPeriod"
        Me.lblDepPeriod.Size = New System.Drawing.Size(53, 24)
        Me.lblDepPeriod.TabIndex = 116
        Me.lblDepPeriod.Text = "xxxxx"
        Me.lblDepPeriod.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTPConst
        '
        Me.lblTPConst.Location = New System.Drawing.Point(15, 11)
        Me.lblTPConst.Name = "lblTPConst"
        Me.lblTPConst.Size = New System.Drawing.Size(53, 24)
        Me.lblTPConst.TabIndex = 117
        Me.lblTPConst.Text = "xxxxx"
        Me.lblTPConst.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTPOP
        '
        Me.lblTPOP.Location = New System.Drawing.Point(9, 11)
        Me.lblTPOP.Name = "lblTPOP"
        Me.lblTPOP.Size = New System.Drawing.Size(53, 24)
        Me.lblTPOP.TabIndex = 118
        Me.lblTPOP.Text = "xxxxx"
        Me.lblTPOP.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmMainPage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1058, 741)
        Me.Controls.Add(Me.CmdSensitivity)
        Me.Controls.Add(Me.CmdPicRep)
        Me.Controls.Add(Me.FrameFinDetails)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.FrameResults)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.FGDetH2T)
        Me.Controls.Add(Me.FGDetH2S)
        Me.Controls.Add(Me.FGDetH2G)
        Me.Controls.Add(Me.FGDetNPP)
        Me.Controls.Add(Me.LblNote)
        Me.Controls.Add(Me.FrameH2GPLoc)
        Me.Controls.Add(Me.FrameH2StoreMethod)
        Me.Controls.Add(Me.FrameH2TransType)
        Me.Controls.Add(Me.FrameFacilitySelection)
        Me.Controls.Add(Me.CmdStoreCase)
        Me.Controls.Add(Me.CmdGoPrevious)
        Me.Controls.Add(Me.FrameTPs)
        Me.Controls.Add(Me.CmdQuickEst)
        Me.Name = "frmMainPage"
        Me.Text = "Mandatory details of all plants and facilities"
        Me.FrameFinDetails.ResumeLayout(False)
        Me.FrameFinDetails.PerformLayout()
        Me.FrameROE.ResumeLayout(False)
        Me.FrameROE.PerformLayout()
        Me.FrameIntBorro.ResumeLayout(False)
        Me.FrameIntBorro.PerformLayout()
        Me.FrameDbtEqt.ResumeLayout(False)
        Me.FrameDbtEqt.PerformLayout()
        Me.FrameTaxRate.ResumeLayout(False)
        Me.FrameTaxRate.PerformLayout()
        Me.FrameDepPeriod.ResumeLayout(False)
        Me.FrameDepPeriod.PerformLayout()
        Me.FrameTPs.ResumeLayout(False)
        Me.FrameTPOp.ResumeLayout(False)
        Me.FrameTPOp.PerformLayout()
        Me.FrameTPConst.ResumeLayout(False)
        Me.FrameTPConst.PerformLayout()
        CType(Me.FGDetNPP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FGDetH2G, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FGDetH2S, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FGDetH2T, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameResults.ResumeLayout(False)
        Me.FrameResults.PerformLayout()
        Me.FrameL1Legend.ResumeLayout(False)
        CType(Me.PBL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FGFacilityCost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PieChart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameL2Legend.ResumeLayout(False)
        CType(Me.PBL2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
