<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MDIMainHEEP
#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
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
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	Public WithEvents mnuGoTo As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuCC As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuCCNPP As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuCCH2GP As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuCCH2T As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuCCH2S As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuConsum As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuConsumCNPP As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuConsumCH2GP As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuConsumCH2T As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuConsumCH2S As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuOM As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuOMCNPP As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuOMCH2GP As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuOMCH2T As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuOMCH2S As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuDC As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuDCNPP As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuDCH2GP As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuDCH2T As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuDCH2S As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFEFC As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuBPDetailsH2GP As System.Windows.Forms.ToolStripMenuItem
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.mnuGoTo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCC = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCCNPP = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCCH2GP = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCCH2T = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCCH2S = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuConsum = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuConsumCNPP = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuConsumCH2GP = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuConsumCH2T = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuConsumCH2S = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOM = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOMCNPP = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOMCH2GP = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOMCH2T = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOMCH2S = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDC = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDCNPP = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDCH2GP = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDCH2T = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDCH2S = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFEFC = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuBPDetailsH2GP = New System.Windows.Forms.ToolStripMenuItem
        Me.MainMenu1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuGoTo})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(1016, 24)
        Me.MainMenu1.TabIndex = 0
        '
        'mnuGoTo
        '
        Me.mnuGoTo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCC, Me.mnuConsum, Me.mnuOM, Me.mnuDC, Me.mnuFEFC, Me.mnuBPDetailsH2GP})
        Me.mnuGoTo.Name = "mnuGoTo"
        Me.mnuGoTo.Text = "&Go to"
        '
        'mnuCC
        '
        Me.mnuCC.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCCNPP, Me.mnuCCH2GP, Me.mnuCCH2T, Me.mnuCCH2S})
        Me.mnuCC.Name = "mnuCC"
        Me.mnuCC.Text = "Capital cost"
        '
        'mnuCCNPP
        '
        Me.mnuCCNPP.Name = "mnuCCNPP"
        Me.mnuCCNPP.Text = "Nuclear Power Plant"
        '
        'mnuCCH2GP
        '
        Me.mnuCCH2GP.Name = "mnuCCH2GP"
        Me.mnuCCH2GP.Text = "Hydrogen Generation Plant"
        '
        'mnuCCH2T
        '
        Me.mnuCCH2T.Name = "mnuCCH2T"
        Me.mnuCCH2T.Text = "Hydrogen Transportation and Distribution"
        '
        'mnuCCH2S
        '
        Me.mnuCCH2S.Name = "mnuCCH2S"
        Me.mnuCCH2S.Text = "Hydrogen Storage"
        '
        'mnuConsum
        '
        Me.mnuConsum.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuConsumCNPP, Me.mnuConsumCH2GP, Me.mnuConsumCH2T, Me.mnuConsumCH2S})
        Me.mnuConsum.Name = "mnuConsum"
        Me.mnuConsum.Text = "Consumables cost"
        '
        'mnuConsumCNPP
        '
        Me.mnuConsumCNPP.Name = "mnuConsumCNPP"
        Me.mnuConsumCNPP.Text = "Nuclear Power Plant"
        '
        'mnuConsumCH2GP
        '
        Me.mnuConsumCH2GP.Name = "mnuConsumCH2GP"
        Me.mnuConsumCH2GP.Text = "Hydrogen Generation Plant"
        '
        'mnuConsumCH2T
        '
        Me.mnuConsumCH2T.Name = "mnuConsumCH2T"
        Me.mnuConsumCH2T.Text = "Hydrogen Transportation and Distribution"
        '
        'mnuConsumCH2S
        '
        Me.mnuConsumCH2S.Name = "mnuConsumCH2S"
        Me.mnuConsumCH2S.Text = "Hydrogen Storage"
        '
        'mnuOM
        '
        Me.mnuOM.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOMCNPP, Me.mnuOMCH2GP, Me.mnuOMCH2T, Me.mnuOMCH2S})
        Me.mnuOM.Name = "mnuOM"
        Me.mnuOM.Text = "O&&M cost"
        '
        'mnuOMCNPP
        '
        Me.mnuOMCNPP.Name = "mnuOMCNPP"
        Me.mnuOMCNPP.Text = "Nuclear Power Plant"
        '
        'mnuOMCH2GP
        '
        Me.mnuOMCH2GP.Name = "mnuOMCH2GP"
        Me.mnuOMCH2GP.Text = "Hydrogen Generation Plant"
        '
        'mnuOMCH2T
        '
        Me.mnuOMCH2T.Name = "mnuOMCH2T"
        Me.mnuOMCH2T.Text = "Hydrogen Transportation and Distribution"
        '
        'mnuOMCH2S
        '
        Me.mnuOMCH2S.Name = "mnuOMCH2S"
        Me.mnuOMCH2S.Text = "Hydrogen Storage"
        '
        'mnuDC
        '
        Me.mnuDC.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDCNPP, Me.mnuDCH2GP, Me.mnuDCH2T, Me.mnuDCH2S})
        Me.mnuDC.Name = "mnuDC"
        Me.mnuDC.Text = "Decommissioning cost"
        '
        'mnuDCNPP
        '
        Me.mnuDCNPP.Name = "mnuDCNPP"
        Me.mnuDCNPP.Text = "Nuclear Power Plant"
        '
        'mnuDCH2GP
        '
        Me.mnuDCH2GP.Name = "mnuDCH2GP"
        Me.mnuDCH2GP.Text = "Hydrogen Generation Plant"
        '
        'mnuDCH2T
        '
        Me.mnuDCH2T.Name = "mnuDCH2T"
        Me.mnuDCH2T.Text = "Hydrogen Transportation and Distribution"
        '
        'mnuDCH2S
        '
        Me.mnuDCH2S.Name = "mnuDCH2S"
        Me.mnuDCH2S.Text = "Hydrogen Storage"
        '
        'mnuFEFC
        '
        Me.mnuFEFC.Name = "mnuFEFC"
        Me.mnuFEFC.Text = "Fuel cost of Nuclear Power Plant"
        '
        'mnuBPDetailsH2GP
        '
        Me.mnuBPDetailsH2GP.Name = "mnuBPDetailsH2GP"
        Me.mnuBPDetailsH2GP.Text = "By-products of Hydrogen Generation Plant"
        '
        'MDIMainHEEP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1016, 734)
        Me.Controls.Add(Me.MainMenu1)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MainMenu1
        Me.Name = "MDIMainHEEP"
        Me.Text = "HEEP"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
        
	End Sub
#End Region
End Class
