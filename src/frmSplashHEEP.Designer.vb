<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmSplashHEEP
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
    Public CMDCaseOpen As System.Windows.Forms.OpenFileDialog
    Public WithEvents TxtExRate As System.Windows.Forms.TextBox
    Public WithEvents LstCurExR As System.Windows.Forms.ListBox
    Public WithEvents TxtCur As System.Windows.Forms.TextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents lblCur As System.Windows.Forms.Label
    Public WithEvents FrameCurConv As System.Windows.Forms.GroupBox
    Public WithEvents CboCur As System.Windows.Forms.ComboBox
    Public WithEvents LstCur As System.Windows.Forms.ListBox
    Public WithEvents CmdUpCurList As System.Windows.Forms.Button
    Public WithEvents lblCurrency As System.Windows.Forms.Label
    Public WithEvents FrameCurency As System.Windows.Forms.GroupBox
    Public CMD1Open As System.Windows.Forms.OpenFileDialog
    Public CMD1Save As System.Windows.Forms.SaveFileDialog
    Public CMD1Font As System.Windows.Forms.FontDialog
    Public CMD1Color As System.Windows.Forms.ColorDialog
    Public CMD1Print As System.Windows.Forms.PrintDialog
    Public WithEvents cmdHelp As System.Windows.Forms.Button
    Public WithEvents cmdQuit As System.Windows.Forms.Button
    Public WithEvents cmdCompareCases As System.Windows.Forms.Button
    Public WithEvents lblContactTELTERAEmail As System.Windows.Forms.Label
    Public WithEvents lblContactTELTERAName As System.Windows.Forms.Label
    Public WithEvents lblContactTELTERA As System.Windows.Forms.Label
    Public WithEvents FrameContact As System.Windows.Forms.GroupBox
    Public WithEvents lblOwner As System.Windows.Forms.Label
    Public WithEvents lblProgTitle As System.Windows.Forms.Label
    Public WithEvents lblDeveloper As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents cmdReadCase As System.Windows.Forms.Button
    Public WithEvents cmdNewCase As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSplashHEEP))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CMDCaseOpen = New System.Windows.Forms.OpenFileDialog
        Me.FrameCurency = New System.Windows.Forms.GroupBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.FrameCurConv = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.TxtExRate = New System.Windows.Forms.TextBox
        Me.LstCurExR = New System.Windows.Forms.ListBox
        Me.TxtCur = New System.Windows.Forms.TextBox
        Me.lblCur = New System.Windows.Forms.Label
        Me.CboCur = New System.Windows.Forms.ComboBox
        Me.LstCur = New System.Windows.Forms.ListBox
        Me.CmdUpCurList = New System.Windows.Forms.Button
        Me.lblCurrency = New System.Windows.Forms.Label
        Me.CMD1Open = New System.Windows.Forms.OpenFileDialog
        Me.CMD1Save = New System.Windows.Forms.SaveFileDialog
        Me.CMD1Font = New System.Windows.Forms.FontDialog
        Me.CMD1Color = New System.Windows.Forms.ColorDialog
        Me.CMD1Print = New System.Windows.Forms.PrintDialog
        Me.cmdHelp = New System.Windows.Forms.Button
        Me.cmdQuit = New System.Windows.Forms.Button
        Me.cmdCompareCases = New System.Windows.Forms.Button
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.PicTELTERALogo = New System.Windows.Forms.PictureBox
        Me.FrameContact = New System.Windows.Forms.GroupBox
        Me.lblContactTELTERAEmail = New System.Windows.Forms.Label
        Me.lblContactTELTERAName = New System.Windows.Forms.Label
        Me.lblContactTELTERA = New System.Windows.Forms.Label
        Me.lblOwner = New System.Windows.Forms.Label
        Me.lblProgTitle = New System.Windows.Forms.Label
        Me.lblDeveloper = New System.Windows.Forms.Label
        Me.cmdReadCase = New System.Windows.Forms.Button
        Me.cmdNewCase = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.FrameCurency.SuspendLayout()
        Me.FrameCurConv.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.PicTELTERALogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameContact.SuspendLayout()
        Me.SuspendLayout()
        '
        'FrameCurency
        '
        Me.FrameCurency.BackColor = System.Drawing.SystemColors.Control
        Me.FrameCurency.Controls.Add(Me.TextBox2)
        Me.FrameCurency.Controls.Add(Me.TextBox1)
        Me.FrameCurency.Controls.Add(Me.FrameCurConv)
        Me.FrameCurency.Controls.Add(Me.CboCur)
        Me.FrameCurency.Controls.Add(Me.LstCur)
        Me.FrameCurency.Controls.Add(Me.CmdUpCurList)
        Me.FrameCurency.Controls.Add(Me.lblCurrency)
        Me.FrameCurency.Font = New System.Drawing.Font("Arial", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameCurency.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.FrameCurency.Location = New System.Drawing.Point(280, 344)
        Me.FrameCurency.Name = "FrameCurency"
        Me.FrameCurency.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameCurency.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameCurency.Size = New System.Drawing.Size(521, 153)
        Me.FrameCurency.TabIndex = 6
        Me.FrameCurency.TabStop = False
        Me.FrameCurency.Text = "Currency settings"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(293, 19)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(58, 26)
        Me.TextBox2.TabIndex = 18
        Me.TextBox2.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(232, 19)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(56, 26)
        Me.TextBox1.TabIndex = 17
        Me.TextBox1.Visible = False
        '
        'FrameCurConv
        '
        Me.FrameCurConv.BackColor = System.Drawing.SystemColors.Control
        Me.FrameCurConv.Controls.Add(Me.Label1)
        Me.FrameCurConv.Controls.Add(Me.Label2)
        Me.FrameCurConv.Controls.Add(Me.TxtExRate)
        Me.FrameCurConv.Controls.Add(Me.LstCurExR)
        Me.FrameCurConv.Controls.Add(Me.TxtCur)
        Me.FrameCurConv.Controls.Add(Me.lblCur)
        Me.FrameCurConv.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameCurConv.ForeColor = System.Drawing.Color.Blue
        Me.FrameCurConv.Location = New System.Drawing.Point(232, 48)
        Me.FrameCurConv.Name = "FrameCurConv"
        Me.FrameCurConv.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameCurConv.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameCurConv.Size = New System.Drawing.Size(257, 64)
        Me.FrameCurConv.TabIndex = 10
        Me.FrameCurConv.TabStop = False
        Me.FrameCurConv.Text = "Conversion"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(74, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(9, 17)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "="
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(33, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(49, 18)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "USD"
        '
        'TxtExRate
        '
        Me.TxtExRate.AcceptsReturn = True
        Me.TxtExRate.BackColor = System.Drawing.SystemColors.Window
        Me.TxtExRate.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtExRate.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtExRate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtExRate.Location = New System.Drawing.Point(88, 24)
        Me.TxtExRate.MaxLength = 0
        Me.TxtExRate.Name = "TxtExRate"
        Me.TxtExRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtExRate.Size = New System.Drawing.Size(89, 26)
        Me.TxtExRate.TabIndex = 17
        Me.TxtExRate.Text = "1"
        '
        'LstCurExR
        '
        Me.LstCurExR.BackColor = System.Drawing.SystemColors.Window
        Me.LstCurExR.Cursor = System.Windows.Forms.Cursors.Default
        Me.LstCurExR.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LstCurExR.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LstCurExR.ItemHeight = 18
        Me.LstCurExR.Location = New System.Drawing.Point(88, 24)
        Me.LstCurExR.Name = "LstCurExR"
        Me.LstCurExR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LstCurExR.Size = New System.Drawing.Size(89, 22)
        Me.LstCurExR.TabIndex = 12
        '
        'TxtCur
        '
        Me.TxtCur.AcceptsReturn = True
        Me.TxtCur.BackColor = System.Drawing.SystemColors.Window
        Me.TxtCur.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtCur.Enabled = False
        Me.TxtCur.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCur.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtCur.Location = New System.Drawing.Point(9, 24)
        Me.TxtCur.MaxLength = 0
        Me.TxtCur.Name = "TxtCur"
        Me.TxtCur.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtCur.Size = New System.Drawing.Size(25, 26)
        Me.TxtCur.TabIndex = 11
        Me.TxtCur.Text = "1"
        '
        'lblCur
        '
        Me.lblCur.BackColor = System.Drawing.SystemColors.Control
        Me.lblCur.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCur.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCur.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCur.Location = New System.Drawing.Point(192, 28)
        Me.lblCur.Name = "lblCur"
        Me.lblCur.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCur.Size = New System.Drawing.Size(57, 17)
        Me.lblCur.TabIndex = 13
        Me.lblCur.Text = "Cur"
        '
        'CboCur
        '
        Me.CboCur.BackColor = System.Drawing.SystemColors.Window
        Me.CboCur.Cursor = System.Windows.Forms.Cursors.Default
        Me.CboCur.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboCur.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CboCur.Location = New System.Drawing.Point(8, 72)
        Me.CboCur.Name = "CboCur"
        Me.CboCur.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CboCur.Size = New System.Drawing.Size(185, 26)
        Me.CboCur.TabIndex = 9
        Me.CboCur.Visible = False
        '
        'LstCur
        '
        Me.LstCur.BackColor = System.Drawing.SystemColors.Window
        Me.LstCur.Cursor = System.Windows.Forms.Cursors.Default
        Me.LstCur.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LstCur.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LstCur.ItemHeight = 18
        Me.LstCur.Location = New System.Drawing.Point(8, 32)
        Me.LstCur.Name = "LstCur"
        Me.LstCur.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LstCur.Size = New System.Drawing.Size(193, 76)
        Me.LstCur.TabIndex = 8
        '
        'CmdUpCurList
        '
        Me.CmdUpCurList.BackColor = System.Drawing.SystemColors.Control
        Me.CmdUpCurList.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdUpCurList.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdUpCurList.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdUpCurList.Location = New System.Drawing.Point(88, 118)
        Me.CmdUpCurList.Name = "CmdUpCurList"
        Me.CmdUpCurList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdUpCurList.Size = New System.Drawing.Size(281, 34)
        Me.CmdUpCurList.TabIndex = 7
        Me.CmdUpCurList.Text = "Update Currency Database"
        Me.CmdUpCurList.UseVisualStyleBackColor = False
        '
        'lblCurrency
        '
        Me.lblCurrency.BackColor = System.Drawing.SystemColors.Control
        Me.lblCurrency.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCurrency.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrency.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCurrency.Location = New System.Drawing.Point(16, 48)
        Me.lblCurrency.Name = "lblCurrency"
        Me.lblCurrency.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCurrency.Size = New System.Drawing.Size(73, 25)
        Me.lblCurrency.TabIndex = 16
        Me.lblCurrency.Text = "Currency"
        '
        'cmdHelp
        '
        Me.cmdHelp.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHelp.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHelp.Location = New System.Drawing.Point(496, 571)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHelp.Size = New System.Drawing.Size(105, 33)
        Me.cmdHelp.TabIndex = 5
        Me.cmdHelp.Text = "Help (?)"
        Me.cmdHelp.UseVisualStyleBackColor = False
        '
        'cmdQuit
        '
        Me.cmdQuit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdQuit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdQuit.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdQuit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdQuit.Location = New System.Drawing.Point(472, 512)
        Me.cmdQuit.Name = "cmdQuit"
        Me.cmdQuit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdQuit.Size = New System.Drawing.Size(137, 41)
        Me.cmdQuit.TabIndex = 4
        Me.cmdQuit.Text = "Quit"
        Me.cmdQuit.UseVisualStyleBackColor = False
        '
        'cmdCompareCases
        '
        Me.cmdCompareCases.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCompareCases.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCompareCases.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCompareCases.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCompareCases.Location = New System.Drawing.Point(400, 627)
        Me.cmdCompareCases.Name = "cmdCompareCases"
        Me.cmdCompareCases.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCompareCases.Size = New System.Drawing.Size(201, 97)
        Me.cmdCompareCases.TabIndex = 3
        Me.cmdCompareCases.Text = "Compare results of case studies"
        Me.cmdCompareCases.UseVisualStyleBackColor = False
        Me.cmdCompareCases.Visible = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Frame1.Controls.Add(Me.PicTELTERALogo)
        Me.Frame1.Controls.Add(Me.FrameContact)
        Me.Frame1.Controls.Add(Me.lblOwner)
        Me.Frame1.Controls.Add(Me.lblProgTitle)
        Me.Frame1.Controls.Add(Me.lblDeveloper)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(56, 16)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(897, 321)
        Me.Frame1.TabIndex = 2
        Me.Frame1.TabStop = False
        '
        'PicTELTERALogo
        '
        Me.PicTELTERALogo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PicTELTERALogo.Cursor = System.Windows.Forms.Cursors.Default
        Me.PicTELTERALogo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PicTELTERALogo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PicTELTERALogo.Image = CType(resources.GetObject("PicTELTERALogo.Image"), System.Drawing.Image)
        Me.PicTELTERALogo.Location = New System.Drawing.Point(351, 68)
        Me.PicTELTERALogo.Name = "PicTELTERALogo"
        Me.PicTELTERALogo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PicTELTERALogo.Size = New System.Drawing.Size(97, 120)
        Me.PicTELTERALogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicTELTERALogo.TabIndex = 23
        Me.PicTELTERALogo.TabStop = False
        '
        'FrameContact
        '
        Me.FrameContact.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.FrameContact.Controls.Add(Me.lblContactTELTERAEmail)
        Me.FrameContact.Controls.Add(Me.lblContactTELTERAName)
        Me.FrameContact.Controls.Add(Me.lblContactTELTERA)
        Me.FrameContact.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameContact.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameContact.Location = New System.Drawing.Point(64, 228)
        Me.FrameContact.Name = "FrameContact"
        Me.FrameContact.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameContact.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameContact.Size = New System.Drawing.Size(721, 65)
        Me.FrameContact.TabIndex = 22
        Me.FrameContact.TabStop = False
        '
        'lblContactTELTERAEmail
        '
        Me.lblContactTELTERAEmail.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblContactTELTERAEmail.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblContactTELTERAEmail.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContactTELTERAEmail.ForeColor = System.Drawing.Color.Blue
        Me.lblContactTELTERAEmail.Location = New System.Drawing.Point(24, 44)
        Me.lblContactTELTERAEmail.Name = "lblContactTELTERAEmail"
        Me.lblContactTELTERAEmail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblContactTELTERAEmail.Size = New System.Drawing.Size(297, 17)
        Me.lblContactTELTERAEmail.TabIndex = 25
        Me.lblContactTELTERAEmail.Text = "Email: j.doe@contoso.example"
        Me.lblContactTELTERAEmail.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblContactTELTERAName
        '
        Me.lblContactTELTERAName.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblContactTELTERAName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblContactTELTERAName.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContactTELTERAName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblContactTELTERAName.Location = New System.Drawing.Point(32, 24)
        Me.lblContactTELTERAName.Name = "lblContactTELTERAName"
        Me.lblContactTELTERAName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblContactTELTERAName.Size = New System.Drawing.Size(697, 18)
        Me.lblContactTELTERAName.TabIndex = 24
        Me.lblContactTELTERAName.Text = "Dr. J. Doe, Technology Development Section, Contoso Research Council."
        Me.lblContactTELTERAName.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblContactTELTERA
        '
        Me.lblContactTELTERA.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblContactTELTERA.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblContactTELTERA.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContactTELTERA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblContactTELTERA.Location = New System.Drawing.Point(40, 8)
        Me.lblContactTELTERA.Name = "lblContactTELTERA"
        Me.lblContactTELTERA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblContactTELTERA.Size = New System.Drawing.Size(449, 17)
        Me.lblContactTELTERA.TabIndex = 23
        Me.lblContactTELTERA.Text = "For any query regarding this software please contact:"
        Me.lblContactTELTERA.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblOwner
        '
        Me.lblOwner.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblOwner.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOwner.Font = New System.Drawing.Font("Comic Sans MS", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOwner.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblOwner.Location = New System.Drawing.Point(64, 180)
        Me.lblOwner.Name = "lblOwner"
        Me.lblOwner.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOwner.Size = New System.Drawing.Size(577, 57)
        Me.lblOwner.TabIndex = 19
        Me.lblOwner.Text = "Contoso Research Council"
        Me.lblOwner.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblProgTitle
        '
        Me.lblProgTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblProgTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblProgTitle.Font = New System.Drawing.Font("Verdana", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgTitle.ForeColor = System.Drawing.Color.White
        Me.lblProgTitle.Location = New System.Drawing.Point(40, 10)
        Me.lblProgTitle.Name = "lblProgTitle"
        Me.lblProgTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblProgTitle.Size = New System.Drawing.Size(833, 49)
        Me.lblProgTitle.TabIndex = 21
        Me.lblProgTitle.Text = "Hydrogen Economic Evaluation Programme "
        Me.lblProgTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblDeveloper
        '
        Me.lblDeveloper.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblDeveloper.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDeveloper.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeveloper.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDeveloper.Location = New System.Drawing.Point(200, 296)
        Me.lblDeveloper.Name = "lblDeveloper"
        Me.lblDeveloper.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDeveloper.Size = New System.Drawing.Size(417, 17)
        Me.lblDeveloper.TabIndex = 20
        Me.lblDeveloper.Text = "Developed for Contoso Research Council by Fabrikam Labs"
        Me.lblDeveloper.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cmdReadCase
        '
        Me.cmdReadCase.BackColor = System.Drawing.SystemColors.Control
        Me.cmdReadCase.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdReadCase.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdReadCase.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdReadCase.Location = New System.Drawing.Point(624, 512)
        Me.cmdReadCase.Name = "cmdReadCase"
        Me.cmdReadCase.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdReadCase.Size = New System.Drawing.Size(177, 92)
        Me.cmdReadCase.TabIndex = 1
        Me.cmdReadCase.Text = "Read existing case"
        Me.cmdReadCase.UseVisualStyleBackColor = False
        '
        'cmdNewCase
        '
        Me.cmdNewCase.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNewCase.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNewCase.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNewCase.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNewCase.Location = New System.Drawing.Point(280, 512)
        Me.cmdNewCase.Name = "cmdNewCase"
        Me.cmdNewCase.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNewCase.Size = New System.Drawing.Size(177, 92)
        Me.cmdNewCase.TabIndex = 0
        Me.cmdNewCase.Text = "Build new case for evaluation"
        Me.cmdNewCase.UseVisualStyleBackColor = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'frmSplashHEEP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1032, 746)
        Me.ControlBox = False
        Me.Controls.Add(Me.FrameCurency)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.cmdQuit)
        Me.Controls.Add(Me.cmdCompareCases)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.cmdReadCase)
        Me.Controls.Add(Me.cmdNewCase)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmSplashHEEP"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.Text = "Splash"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.FrameCurency.ResumeLayout(False)
        Me.FrameCurency.PerformLayout()
        Me.FrameCurConv.ResumeLayout(False)
        Me.FrameCurConv.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        CType(Me.PicTELTERALogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameContact.ResumeLayout(False)
        Me.ResumeLayout(False)

	End Sub
	Public WithEvents PicTELTERALogo As System.Windows.Forms.PictureBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
#End Region
End Class
