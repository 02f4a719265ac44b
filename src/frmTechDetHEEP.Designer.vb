<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTechDetHEEP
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
	Public WithEvents cmdHlpTechDet As System.Windows.Forms.Button
	Public WithEvents FrameNPP As System.Windows.Forms.GroupBox
	Public WithEvents lblReactorType As System.Windows.Forms.Label
	Public WithEvents TxtReactorType As System.Windows.Forms.TextBox
	Public WithEvents lblReactorClass As System.Windows.Forms.Label
	Public WithEvents TxtReactorClass As System.Windows.Forms.TextBox
	Public WithEvents lblNU_NPP As System.Windows.Forms.Label
	Public WithEvents TxtNU_NPP As System.Windows.Forms.TextBox
	Public WithEvents FrameNPPOU As System.Windows.Forms.GroupBox
	Friend WithEvents FGTDNPP As System.Windows.Forms.DataGridView
	Public WithEvents FrameH2GP As System.Windows.Forms.GroupBox
	Public WithEvents FrameH2GPLoc As System.Windows.Forms.GroupBox
	Public WithEvents lblNU_H2GP As System.Windows.Forms.Label
	Public WithEvents TxtNU_H2GP As System.Windows.Forms.TextBox
	Friend WithEvents FGH2GDet As System.Windows.Forms.DataGridView
	Public WithEvents FrameH2S As System.Windows.Forms.GroupBox
	Public WithEvents FrameH2StoreMethod As System.Windows.Forms.GroupBox
	Friend WithEvents FGH2StoreDet As System.Windows.Forms.DataGridView
	Public WithEvents FrameH2T As System.Windows.Forms.GroupBox
	Public WithEvents FrameH2TTy As System.Windows.Forms.GroupBox
	Public WithEvents FramePLDet As System.Windows.Forms.GroupBox
	Friend WithEvents FGPLDet As System.Windows.Forms.DataGridView
	Public WithEvents FrameVTDet As System.Windows.Forms.GroupBox
	Friend WithEvents FGVTDet As System.Windows.Forms.DataGridView
	Public WithEvents CmdStore_TechDet As System.Windows.Forms.Button
	Public WithEvents CmdUpDB_TechDet As System.Windows.Forms.Button
	Public WithEvents FrameProceed As System.Windows.Forms.Panel
	Public WithEvents CmdGoNext As System.Windows.Forms.Button
	Public WithEvents CmdGoNextSymbol As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.lblTip = New System.Windows.Forms.Label
        Me.cmdHlpTechDet = New System.Windows.Forms.Button
        Me.FrameNPP = New System.Windows.Forms.GroupBox
        Me.lblReactorType = New System.Windows.Forms.Label
        Me.TxtReactorType = New System.Windows.Forms.TextBox
        Me.lblReactorClass = New System.Windows.Forms.Label
        Me.TxtReactorClass = New System.Windows.Forms.TextBox
        Me.lblNU_NPP = New System.Windows.Forms.Label
        Me.TxtNU_NPP = New System.Windows.Forms.TextBox
        Me.FrameNPPOU = New System.Windows.Forms.GroupBox
        Me.FGTDNPP = New System.Windows.Forms.DataGridView
        Me.FrameH2GP = New System.Windows.Forms.GroupBox
        Me.FrameH2GPLoc = New System.Windows.Forms.GroupBox
        Me.lblNU_H2GP = New System.Windows.Forms.Label
        Me.TxtNU_H2GP = New System.Windows.Forms.TextBox
        Me.FGH2GDet = New System.Windows.Forms.DataGridView
        Me.FrameH2S = New System.Windows.Forms.GroupBox
        Me.FrameH2StoreMethod = New System.Windows.Forms.GroupBox
        Me.FGH2StoreDet = New System.Windows.Forms.DataGridView
        Me.FrameH2T = New System.Windows.Forms.GroupBox
        Me.FrameH2TTy = New System.Windows.Forms.GroupBox
        Me.FramePLDet = New System.Windows.Forms.GroupBox
        Me.FGPLDet = New System.Windows.Forms.DataGridView
        Me.FrameVTDet = New System.Windows.Forms.GroupBox
        Me.FGVTDet = New System.Windows.Forms.DataGridView
        Me.CmdStore_TechDet = New System.Windows.Forms.Button
        Me.CmdUpDB_TechDet = New System.Windows.Forms.Button
        Me.FrameProceed = New System.Windows.Forms.Panel
        Me.CmdGoNext = New System.Windows.Forms.Button
        Me.CmdGoNextSymbol = New System.Windows.Forms.Button
        Me.FrameNPP.SuspendLayout()
        CType(Me.FGTDNPP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameH2GP.SuspendLayout()
        CType(Me.FGH2GDet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameH2S.SuspendLayout()
        CType(Me.FGH2StoreDet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameH2T.SuspendLayout()
        Me.FramePLDet.SuspendLayout()
        CType(Me.FGPLDet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameVTDet.SuspendLayout()
        CType(Me.FGVTDet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameProceed.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataGridViewCellStyle1 (column headers of every grid)
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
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
        Me.lblTip.TabIndex = 0
        Me.lblTip.Text = "Enter technical details for one unit"
        Me.lblTip.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cmdHlpTechDet
        '
        Me.cmdHlpTechDet.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHlpTechDet.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHlpTechDet.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHlpTechDet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHlpTechDet.Location = New System.Drawing.Point(935, 30)
        Me.cmdHlpTechDet.Name = "cmdHlpTechDet"
        Me.cmdHlpTechDet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHlpTechDet.Size = New System.Drawing.Size(65, 20)
        Me.cmdHlpTechDet.TabIndex = 1
        Me.cmdHlpTechDet.Text = "Help (?)"
        Me.cmdHlpTechDet.UseVisualStyleBackColor = False
        '
        'FrameNPP
        '
        Me.FrameNPP.BackColor = System.Drawing.SystemColors.Control
        Me.FrameNPP.Controls.Add(Me.lblReactorType)
        Me.FrameNPP.Controls.Add(Me.TxtReactorType)
        Me.FrameNPP.Controls.Add(Me.lblReactorClass)
        Me.FrameNPP.Controls.Add(Me.TxtReactorClass)
        Me.FrameNPP.Controls.Add(Me.lblNU_NPP)
        Me.FrameNPP.Controls.Add(Me.TxtNU_NPP)
        Me.FrameNPP.Controls.Add(Me.FrameNPPOU)
        Me.FrameNPP.Controls.Add(Me.FGTDNPP)
        Me.FrameNPP.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameNPP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FrameNPP.Location = New System.Drawing.Point(8, 52)
        Me.FrameNPP.Name = "FrameNPP"
        Me.FrameNPP.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameNPP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameNPP.Size = New System.Drawing.Size(992, 540)
        Me.FrameNPP.TabIndex = 2
        Me.FrameNPP.TabStop = False
        Me.FrameNPP.Text = "Technical details of nuclear power plant"
        Me.FrameNPP.Visible = False
        '
        'lblReactorType
        '
        Me.lblReactorType.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReactorType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblReactorType.Location = New System.Drawing.Point(8, 28)
        Me.lblReactorType.Name = "lblReactorType"
        Me.lblReactorType.Size = New System.Drawing.Size(140, 20)
        Me.lblReactorType.TabIndex = 0
        Me.lblReactorType.Text = "Reactor type"
        '
        'TxtReactorType
        '
        Me.TxtReactorType.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtReactorType.Location = New System.Drawing.Point(150, 26)
        Me.TxtReactorType.Name = "TxtReactorType"
        Me.TxtReactorType.Size = New System.Drawing.Size(160, 22)
        Me.TxtReactorType.TabIndex = 1
        '
        'lblReactorClass
        '
        Me.lblReactorClass.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReactorClass.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblReactorClass.Location = New System.Drawing.Point(8, 56)
        Me.lblReactorClass.Name = "lblReactorClass"
        Me.lblReactorClass.Size = New System.Drawing.Size(140, 20)
        Me.lblReactorClass.TabIndex = 2
        Me.lblReactorClass.Text = "Reactor class"
        '
        'TxtReactorClass
        '
        Me.TxtReactorClass.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtReactorClass.Location = New System.Drawing.Point(150, 54)
        Me.TxtReactorClass.Name = "TxtReactorClass"
        Me.TxtReactorClass.Size = New System.Drawing.Size(160, 22)
        Me.TxtReactorClass.TabIndex = 3
        '
        'lblNU_NPP
        '
        Me.lblNU_NPP.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNU_NPP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNU_NPP.Location = New System.Drawing.Point(8, 84)
        Me.lblNU_NPP.Name = "lblNU_NPP"
        Me.lblNU_NPP.Size = New System.Drawing.Size(140, 20)
        Me.lblNU_NPP.TabIndex = 4
        Me.lblNU_NPP.Text = "Number of units"
        '
        'TxtNU_NPP
        '
        Me.TxtNU_NPP.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtNU_NPP.Location = New System.Drawing.Point(150, 82)
        Me.TxtNU_NPP.Name = "TxtNU_NPP"
        Me.TxtNU_NPP.Size = New System.Drawing.Size(60, 22)
        Me.TxtNU_NPP.TabIndex = 5
        '
        'FrameNPPOU
        '
        Me.FrameNPPOU.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameNPPOU.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FrameNPPOU.Location = New System.Drawing.Point(8, 116)
        Me.FrameNPPOU.Name = "FrameNPPOU"
        Me.FrameNPPOU.Size = New System.Drawing.Size(302, 150)
        Me.FrameNPPOU.TabIndex = 6
        Me.FrameNPPOU.TabStop = False
        Me.FrameNPPOU.Text = "Utilisation of NPP"
        '
        'FGTDNPP
        '
        Me.FGTDNPP.AllowUserToAddRows = False
        Me.FGTDNPP.AllowUserToDeleteRows = False
        Me.FGTDNPP.AllowUserToResizeColumns = False
        Me.FGTDNPP.AllowUserToResizeRows = False
        Me.FGTDNPP.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.FGTDNPP.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.FGTDNPP.Location = New System.Drawing.Point(330, 28)
        Me.FGTDNPP.Name = "FGTDNPP"
        Me.FGTDNPP.RowHeadersVisible = False
        Me.FGTDNPP.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.FGTDNPP.Size = New System.Drawing.Size(271, 180)
        Me.FGTDNPP.TabIndex = 7
        '
        'FrameH2GP
        '
        Me.FrameH2GP.BackColor = System.Drawing.SystemColors.Control
        Me.FrameH2GP.Controls.Add(Me.FrameH2GPLoc)
        Me.FrameH2GP.Controls.Add(Me.lblNU_H2GP)
        Me.FrameH2GP.Controls.Add(Me.TxtNU_H2GP)
        Me.FrameH2GP.Controls.Add(Me.FGH2GDet)
        Me.FrameH2GP.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameH2GP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FrameH2GP.Location = New System.Drawing.Point(8, 52)
        Me.FrameH2GP.Name = "FrameH2GP"
        Me.FrameH2GP.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameH2GP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameH2GP.Size = New System.Drawing.Size(992, 540)
        Me.FrameH2GP.TabIndex = 3
        Me.FrameH2GP.TabStop = False
        Me.FrameH2GP.Text = "Technical details of hydrogen generation plant"
        Me.FrameH2GP.Visible = False
        '
        'FrameH2GPLoc
        '
        Me.FrameH2GPLoc.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameH2GPLoc.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FrameH2GPLoc.Location = New System.Drawing.Point(8, 24)
        Me.FrameH2GPLoc.Name = "FrameH2GPLoc"
        Me.FrameH2GPLoc.Size = New System.Drawing.Size(334, 48)
        Me.FrameH2GPLoc.TabIndex = 0
        Me.FrameH2GPLoc.TabStop = False
        Me.FrameH2GPLoc.Text = "Location of H2 Generation Plant"
        '
        'lblNU_H2GP
        '
        Me.lblNU_H2GP.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNU_H2GP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNU_H2GP.Location = New System.Drawing.Point(8, 84)
        Me.lblNU_H2GP.Name = "lblNU_H2GP"
        Me.lblNU_H2GP.Size = New System.Drawing.Size(260, 20)
        Me.lblNU_H2GP.TabIndex = 1
        Me.lblNU_H2GP.Text = "Number of H2 generating units"
        '
        'TxtNU_H2GP
        '
        Me.TxtNU_H2GP.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtNU_H2GP.Location = New System.Drawing.Point(270, 82)
        Me.TxtNU_H2GP.Name = "TxtNU_H2GP"
        Me.TxtNU_H2GP.Size = New System.Drawing.Size(60, 22)
        Me.TxtNU_H2GP.TabIndex = 2
        '
        'FGH2GDet
        '
        Me.FGH2GDet.AllowUserToAddRows = False
        Me.FGH2GDet.AllowUserToDeleteRows = False
        Me.FGH2GDet.AllowUserToResizeColumns = False
        Me.FGH2GDet.AllowUserToResizeRows = False
        Me.FGH2GDet.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.FGH2GDet.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.FGH2GDet.Location = New System.Drawing.Point(8, 110)
        Me.FGH2GDet.Name = "FGH2GDet"
        Me.FGH2GDet.RowHeadersVisible = False
        Me.FGH2GDet.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.FGH2GDet.Size = New System.Drawing.Size(333, 180)
        Me.FGH2GDet.TabIndex = 3
        '
        'FrameH2S
        '
        Me.FrameH2S.BackColor = System.Drawing.SystemColors.Control
        Me.FrameH2S.Controls.Add(Me.FrameH2StoreMethod)
        Me.FrameH2S.Controls.Add(Me.FGH2StoreDet)
        Me.FrameH2S.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameH2S.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FrameH2S.Location = New System.Drawing.Point(8, 52)
        Me.FrameH2S.Name = "FrameH2S"
        Me.FrameH2S.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameH2S.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameH2S.Size = New System.Drawing.Size(992, 540)
        Me.FrameH2S.TabIndex = 4
        Me.FrameH2S.TabStop = False
        Me.FrameH2S.Text = "Technical details of hydrogen storage facility"
        Me.FrameH2S.Visible = False
        '
        'FrameH2StoreMethod
        '
        Me.FrameH2StoreMethod.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameH2StoreMethod.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FrameH2StoreMethod.Location = New System.Drawing.Point(8, 24)
        Me.FrameH2StoreMethod.Name = "FrameH2StoreMethod"
        Me.FrameH2StoreMethod.Size = New System.Drawing.Size(480, 48)
        Me.FrameH2StoreMethod.TabIndex = 0
        Me.FrameH2StoreMethod.TabStop = False
        Me.FrameH2StoreMethod.Text = "Method of H2 storage"
        '
        'FGH2StoreDet
        '
        Me.FGH2StoreDet.AllowUserToAddRows = False
        Me.FGH2StoreDet.AllowUserToDeleteRows = False
        Me.FGH2StoreDet.AllowUserToResizeColumns = False
        Me.FGH2StoreDet.AllowUserToResizeRows = False
        Me.FGH2StoreDet.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.FGH2StoreDet.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.FGH2StoreDet.Location = New System.Drawing.Point(8, 120)
        Me.FGH2StoreDet.Name = "FGH2StoreDet"
        Me.FGH2StoreDet.RowHeadersVisible = False
        Me.FGH2StoreDet.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.FGH2StoreDet.Size = New System.Drawing.Size(333, 180)
        Me.FGH2StoreDet.TabIndex = 1
        '
        'FrameH2T
        '
        Me.FrameH2T.BackColor = System.Drawing.SystemColors.Control
        Me.FrameH2T.Controls.Add(Me.FrameH2TTy)
        Me.FrameH2T.Controls.Add(Me.FramePLDet)
        Me.FrameH2T.Controls.Add(Me.FrameVTDet)
        Me.FrameH2T.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameH2T.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FrameH2T.Location = New System.Drawing.Point(8, 52)
        Me.FrameH2T.Name = "FrameH2T"
        Me.FrameH2T.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameH2T.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameH2T.Size = New System.Drawing.Size(992, 540)
        Me.FrameH2T.TabIndex = 5
        Me.FrameH2T.TabStop = False
        Me.FrameH2T.Text = "Technical details of hydrogen transportation"
        Me.FrameH2T.Visible = False
        '
        'FrameH2TTy
        '
        Me.FrameH2TTy.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameH2TTy.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FrameH2TTy.Location = New System.Drawing.Point(8, 24)
        Me.FrameH2TTy.Name = "FrameH2TTy"
        Me.FrameH2TTy.Size = New System.Drawing.Size(334, 48)
        Me.FrameH2TTy.TabIndex = 0
        Me.FrameH2TTy.TabStop = False
        Me.FrameH2TTy.Text = "Type of H2 transportation"
        '
        'FramePLDet
        '
        Me.FramePLDet.Controls.Add(Me.FGPLDet)
        Me.FramePLDet.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FramePLDet.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FramePLDet.Location = New System.Drawing.Point(8, 80)
        Me.FramePLDet.Name = "FramePLDet"
        Me.FramePLDet.Size = New System.Drawing.Size(560, 260)
        Me.FramePLDet.TabIndex = 1
        Me.FramePLDet.TabStop = False
        Me.FramePLDet.Text = "Details of pipeline transportation"
        Me.FramePLDet.Visible = False
        '
        'FGPLDet
        '
        Me.FGPLDet.AllowUserToAddRows = False
        Me.FGPLDet.AllowUserToDeleteRows = False
        Me.FGPLDet.AllowUserToResizeColumns = False
        Me.FGPLDet.AllowUserToResizeRows = False
        Me.FGPLDet.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.FGPLDet.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.FGPLDet.Location = New System.Drawing.Point(8, 64)
        Me.FGPLDet.Name = "FGPLDet"
        Me.FGPLDet.RowHeadersVisible = False
        Me.FGPLDet.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.FGPLDet.Size = New System.Drawing.Size(271, 160)
        Me.FGPLDet.TabIndex = 2
        '
        'FrameVTDet
        '
        Me.FrameVTDet.Controls.Add(Me.FGVTDet)
        Me.FrameVTDet.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameVTDet.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FrameVTDet.Location = New System.Drawing.Point(8, 80)
        Me.FrameVTDet.Name = "FrameVTDet"
        Me.FrameVTDet.Size = New System.Drawing.Size(290, 140)
        Me.FrameVTDet.TabIndex = 2
        Me.FrameVTDet.TabStop = False
        Me.FrameVTDet.Text = "Details of vehicle transportation"
        Me.FrameVTDet.Visible = False
        '
        'FGVTDet
        '
        Me.FGVTDet.AllowUserToAddRows = False
        Me.FGVTDet.AllowUserToDeleteRows = False
        Me.FGVTDet.AllowUserToResizeColumns = False
        Me.FGVTDet.AllowUserToResizeRows = False
        Me.FGVTDet.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.FGVTDet.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.FGVTDet.Location = New System.Drawing.Point(8, 22)
        Me.FGVTDet.Name = "FGVTDet"
        Me.FGVTDet.RowHeadersVisible = False
        Me.FGVTDet.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.FGVTDet.Size = New System.Drawing.Size(271, 110)
        Me.FGVTDet.TabIndex = 0
        '
        'CmdStore_TechDet
        '
        Me.CmdStore_TechDet.BackColor = System.Drawing.SystemColors.Control
        Me.CmdStore_TechDet.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdStore_TechDet.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdStore_TechDet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdStore_TechDet.Location = New System.Drawing.Point(8, 610)
        Me.CmdStore_TechDet.Name = "CmdStore_TechDet"
        Me.CmdStore_TechDet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdStore_TechDet.Size = New System.Drawing.Size(154, 50)
        Me.CmdStore_TechDet.TabIndex = 6
        Me.CmdStore_TechDet.Text = "Store technical details"
        Me.CmdStore_TechDet.UseVisualStyleBackColor = False
        '
        'CmdUpDB_TechDet
        '
        Me.CmdUpDB_TechDet.BackColor = System.Drawing.SystemColors.Control
        Me.CmdUpDB_TechDet.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdUpDB_TechDet.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdUpDB_TechDet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdUpDB_TechDet.Location = New System.Drawing.Point(164, 610)
        Me.CmdUpDB_TechDet.Name = "CmdUpDB_TechDet"
        Me.CmdUpDB_TechDet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdUpDB_TechDet.Size = New System.Drawing.Size(154, 50)
        Me.CmdUpDB_TechDet.TabIndex = 7
        Me.CmdUpDB_TechDet.Text = "Update Database of technical details"
        Me.CmdUpDB_TechDet.UseVisualStyleBackColor = False
        Me.CmdUpDB_TechDet.Visible = False
        '
        'FrameProceed
        '
        Me.FrameProceed.BackColor = System.Drawing.SystemColors.Highlight
        Me.FrameProceed.Controls.Add(Me.CmdGoNext)
        Me.FrameProceed.Controls.Add(Me.CmdGoNextSymbol)
        Me.FrameProceed.Cursor = System.Windows.Forms.Cursors.Default
        Me.FrameProceed.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameProceed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameProceed.Location = New System.Drawing.Point(320, 610)
        Me.FrameProceed.Name = "FrameProceed"
        Me.FrameProceed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameProceed.Size = New System.Drawing.Size(490, 50)
        Me.FrameProceed.TabIndex = 8
        '
        'CmdGoNext
        '
        Me.CmdGoNext.BackColor = System.Drawing.SystemColors.Control
        Me.CmdGoNext.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdGoNext.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdGoNext.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdGoNext.Location = New System.Drawing.Point(8, 5)
        Me.CmdGoNext.Name = "CmdGoNext"
        Me.CmdGoNext.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdGoNext.Size = New System.Drawing.Size(450, 40)
        Me.CmdGoNext.TabIndex = 0
        Me.CmdGoNext.Text = "   Proceed to next step       (Go to main page)"
        Me.CmdGoNext.UseVisualStyleBackColor = False
        '
        'CmdGoNextSymbol
        '
        Me.CmdGoNextSymbol.BackColor = System.Drawing.SystemColors.Control
        Me.CmdGoNextSymbol.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdGoNextSymbol.Font = New System.Drawing.Font("Wingdings 3", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.CmdGoNextSymbol.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdGoNextSymbol.Location = New System.Drawing.Point(458, 5)
        Me.CmdGoNextSymbol.Name = "CmdGoNextSymbol"
        Me.CmdGoNextSymbol.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdGoNextSymbol.Size = New System.Drawing.Size(25, 40)
        Me.CmdGoNextSymbol.TabIndex = 1
        Me.CmdGoNextSymbol.Text = "u"
        Me.CmdGoNextSymbol.UseVisualStyleBackColor = False
        '
        'frmTechDetHEEP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 729)
        Me.Controls.Add(Me.FrameProceed)
        Me.Controls.Add(Me.CmdUpDB_TechDet)
        Me.Controls.Add(Me.CmdStore_TechDet)
        Me.Controls.Add(Me.FrameH2T)
        Me.Controls.Add(Me.FrameH2S)
        Me.Controls.Add(Me.FrameH2GP)
        Me.Controls.Add(Me.FrameNPP)
        Me.Controls.Add(Me.cmdHlpTechDet)
        Me.Controls.Add(Me.lblTip)
        Me.Name = "frmTechDetHEEP"
        Me.Text = "frmTechDetHEEP"
        Me.FrameNPP.ResumeLayout(False)
        Me.FrameNPP.PerformLayout()
        CType(Me.FGTDNPP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameH2GP.ResumeLayout(False)
        Me.FrameH2GP.PerformLayout()
        CType(Me.FGH2GDet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameH2S.ResumeLayout(False)
        CType(Me.FGH2StoreDet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameH2T.ResumeLayout(False)
        Me.FramePLDet.ResumeLayout(False)
        CType(Me.FGPLDet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameVTDet.ResumeLayout(False)
        CType(Me.FGVTDet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameProceed.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
