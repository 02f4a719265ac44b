<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTimeSchHEEP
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
        Me.lblTip = New System.Windows.Forms.Label()
        Me.FrameTS = New System.Windows.Forms.GroupBox()
        Me.FGTS = New System.Windows.Forms.DataGridView()
        Me.FrameTP = New System.Windows.Forms.GroupBox()
        Me.FGTP = New System.Windows.Forms.DataGridView()
        Me.cmdHlpTS = New System.Windows.Forms.Button()
        Me.FrameRef = New System.Windows.Forms.GroupBox()
        Me.ChkRefurAllYr = New System.Windows.Forms.CheckBox()
        Me.FrameNRef = New System.Windows.Forms.Panel()
        Me.lblNRef = New System.Windows.Forms.Label()
        Me.TxtNRef = New System.Windows.Forms.TextBox()
        Me.lblYRef = New System.Windows.Forms.Label()
        Me.CmdStore_TS = New System.Windows.Forms.Button()
        Me.FrameProceed = New System.Windows.Forms.Panel()
        Me.CmdGoNext = New System.Windows.Forms.Button()
        Me.CmdGoNextSymbol = New System.Windows.Forms.Button()
        Me.FrameTS.SuspendLayout()
        CType(Me.FGTS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameTP.SuspendLayout()
        CType(Me.FGTP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameRef.SuspendLayout()
        Me.FrameNRef.SuspendLayout()
        Me.FrameProceed.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTip
        '
        Me.lblTip.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblTip.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTip.Font = New System.Drawing.Font("Comic Sans MS", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTip.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblTip.Location = New System.Drawing.Point(337, 9)
        Me.lblTip.Name = "lblTip"
        Me.lblTip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTip.Size = New System.Drawing.Size(350, 25)
        Me.lblTip.TabIndex = 0
        Me.lblTip.Text = "Enter time schedule of the project"
        Me.lblTip.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'FrameTS
        '
        Me.FrameTS.BackColor = System.Drawing.SystemColors.Control
        Me.FrameTS.Controls.Add(Me.FGTS)
        Me.FrameTS.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameTS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FrameTS.Location = New System.Drawing.Point(4, 52)
        Me.FrameTS.Name = "FrameTS"
        Me.FrameTS.Size = New System.Drawing.Size(520, 140)
        Me.FrameTS.TabIndex = 1
        Me.FrameTS.TabStop = False
        Me.FrameTS.Text = "Calendar years of events"
        '
        'FGTS
        '
        Me.FGTS.AllowUserToAddRows = False
        Me.FGTS.AllowUserToDeleteRows = False
        Me.FGTS.AllowUserToResizeColumns = False
        Me.FGTS.AllowUserToResizeRows = False
        Me.FGTS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.FGTS.Font = New System.Drawing.Font("Arial", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FGTS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FGTS.Location = New System.Drawing.Point(4, 25)
        Me.FGTS.Name = "FGTS"
        Me.FGTS.RowHeadersVisible = False
        Me.FGTS.Size = New System.Drawing.Size(500, 100)
        Me.FGTS.TabIndex = 2
        '
        'FrameTP
        '
        Me.FrameTP.BackColor = System.Drawing.SystemColors.Control
        Me.FrameTP.Controls.Add(Me.FGTP)
        Me.FrameTP.Controls.Add(Me.cmdHlpTS)
        Me.FrameTP.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameTP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FrameTP.Location = New System.Drawing.Point(578, 52)
        Me.FrameTP.Name = "FrameTP"
        Me.FrameTP.Size = New System.Drawing.Size(420, 230)
        Me.FrameTP.TabIndex = 3
        Me.FrameTP.TabStop = False
        Me.FrameTP.Text = "Time periods"
        '
        'FGTP
        '
        Me.FGTP.AllowUserToAddRows = False
        Me.FGTP.AllowUserToDeleteRows = False
        Me.FGTP.AllowUserToResizeColumns = False
        Me.FGTP.AllowUserToResizeRows = False
        Me.FGTP.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.FGTP.DefaultCellStyle.DataSourceNullValue = Nothing
        Me.FGTP.Font = New System.Drawing.Font("Arial", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FGTP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FGTP.Location = New System.Drawing.Point(4, 25)
        Me.FGTP.Name = "FGTP"
        Me.FGTP.RowHeadersVisible = False
        Me.FGTP.Size = New System.Drawing.Size(400, 190)
        Me.FGTP.TabIndex = 4
        '
        'cmdHlpTS
        '
        Me.cmdHlpTS.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHlpTS.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHlpTS.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHlpTS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHlpTS.Location = New System.Drawing.Point(356, 0)
        Me.cmdHlpTS.Name = "cmdHlpTS"
        Me.cmdHlpTS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHlpTS.Size = New System.Drawing.Size(60, 22)
        Me.cmdHlpTS.TabIndex = 5
        Me.cmdHlpTS.Text = "Help (?)"
        Me.cmdHlpTS.UseVisualStyleBackColor = False
        '
        'FrameRef
        '
        Me.FrameRef.BackColor = System.Drawing.SystemColors.Control
        Me.FrameRef.Controls.Add(Me.ChkRefurAllYr)
        Me.FrameRef.Controls.Add(Me.FrameNRef)
        Me.FrameRef.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameRef.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FrameRef.Location = New System.Drawing.Point(4, 300)
        Me.FrameRef.Name = "FrameRef"
        Me.FrameRef.Size = New System.Drawing.Size(520, 200)
        Me.FrameRef.TabIndex = 6
        Me.FrameRef.TabStop = False
        Me.FrameRef.Text = "Refurbishment years"
        '
        'ChkRefurAllYr
        '
        Me.ChkRefurAllYr.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkRefurAllYr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkRefurAllYr.Location = New System.Drawing.Point(8, 24)
        Me.ChkRefurAllYr.Name = "ChkRefurAllYr"
        Me.ChkRefurAllYr.Size = New System.Drawing.Size(500, 20)
        Me.ChkRefurAllYr.TabIndex = 7
        Me.ChkRefurAllYr.Text = "Refurbishment in every year of operation after the first"
        Me.ChkRefurAllYr.UseVisualStyleBackColor = True
        '
        'FrameNRef
        '
        Me.FrameNRef.Controls.Add(Me.lblNRef)
        Me.FrameNRef.Controls.Add(Me.TxtNRef)
        Me.FrameNRef.Controls.Add(Me.lblYRef)
        Me.FrameNRef.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameNRef.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameNRef.Location = New System.Drawing.Point(8, 48)
        Me.FrameNRef.Name = "FrameNRef"
        Me.FrameNRef.Size = New System.Drawing.Size(504, 140)
        Me.FrameNRef.TabIndex = 8
        '
        'lblNRef
        '
        Me.lblNRef.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNRef.Location = New System.Drawing.Point(0, 4)
        Me.lblNRef.Name = "lblNRef"
        Me.lblNRef.Size = New System.Drawing.Size(320, 20)
        Me.lblNRef.TabIndex = 9
        Me.lblNRef.Text = "Number of refurbishments during operating life"
        '
        'TxtNRef
        '
        Me.TxtNRef.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtNRef.Location = New System.Drawing.Point(324, 2)
        Me.TxtNRef.Name = "TxtNRef"
        Me.TxtNRef.Size = New System.Drawing.Size(40, 22)
        Me.TxtNRef.TabIndex = 10
        '
        'lblYRef
        '
        Me.lblYRef.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYRef.Location = New System.Drawing.Point(0, 30)
        Me.lblYRef.Name = "lblYRef"
        Me.lblYRef.Size = New System.Drawing.Size(320, 20)
        Me.lblYRef.TabIndex = 11
        Me.lblYRef.Text = "Years of refurbishment"
        '
        'CmdStore_TS
        '
        Me.CmdStore_TS.BackColor = System.Drawing.SystemColors.Control
        Me.CmdStore_TS.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdStore_TS.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdStore_TS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdStore_TS.Location = New System.Drawing.Point(19, 602)
        Me.CmdStore_TS.Name = "CmdStore_TS"
        Me.CmdStore_TS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdStore_TS.Size = New System.Drawing.Size(154, 50)
        Me.CmdStore_TS.TabIndex = 12
        Me.CmdStore_TS.Text = "Store time schedule"
        Me.CmdStore_TS.UseVisualStyleBackColor = False
        '
        'FrameProceed
        '
        Me.FrameProceed.BackColor = System.Drawing.SystemColors.Highlight
        Me.FrameProceed.Controls.Add(Me.CmdGoNext)
        Me.FrameProceed.Controls.Add(Me.CmdGoNextSymbol)
        Me.FrameProceed.Cursor = System.Windows.Forms.Cursors.Default
        Me.FrameProceed.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameProceed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameProceed.Location = New System.Drawing.Point(179, 602)
        Me.FrameProceed.Name = "FrameProceed"
        Me.FrameProceed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameProceed.Size = New System.Drawing.Size(490, 50)
        Me.FrameProceed.TabIndex = 13
        '
        'CmdGoNext
        '
        Me.CmdGoNext.BackColor = System.Drawing.SystemColors.Control
        Me.CmdGoNext.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdGoNext.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdGoNext.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdGoNext.Location = New System.Drawing.Point(9, 5)
        Me.CmdGoNext.Name = "CmdGoNext"
        Me.CmdGoNext.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdGoNext.Size = New System.Drawing.Size(450, 40)
        Me.CmdGoNext.TabIndex = 14
        Me.CmdGoNext.Text = "Proceed to next step (Go to main page)"
        Me.CmdGoNext.UseVisualStyleBackColor = False
        '
        'CmdGoNextSymbol
        '
        Me.CmdGoNextSymbol.BackColor = System.Drawing.SystemColors.Control
        Me.CmdGoNextSymbol.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdGoNextSymbol.Font = New System.Drawing.Font("Wingdings 3", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.CmdGoNextSymbol.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdGoNextSymbol.Location = New System.Drawing.Point(459, 5)
        Me.CmdGoNextSymbol.Name = "CmdGoNextSymbol"
        Me.CmdGoNextSymbol.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdGoNextSymbol.Size = New System.Drawing.Size(25, 40)
        Me.CmdGoNextSymbol.TabIndex = 15
        Me.CmdGoNextSymbol.Text = "u"
        Me.CmdGoNextSymbol.UseVisualStyleBackColor = False
        '
        'frmTimeSchHEEP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 729)
        Me.Controls.Add(Me.lblTip)
        Me.Controls.Add(Me.FrameTS)
        Me.Controls.Add(Me.FrameTP)
        Me.Controls.Add(Me.FrameRef)
        Me.Controls.Add(Me.CmdStore_TS)
        Me.Controls.Add(Me.FrameProceed)
        Me.Name = "frmTimeSchHEEP"
        Me.Text = "Time schedule of the project"
        Me.FrameTS.ResumeLayout(False)
        CType(Me.FGTS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameTP.ResumeLayout(False)
        CType(Me.FGTP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameRef.ResumeLayout(False)
        Me.FrameNRef.ResumeLayout(False)
        Me.FrameNRef.PerformLayout()
        Me.FrameProceed.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents lblTip As System.Windows.Forms.Label
    Public WithEvents FrameTS As System.Windows.Forms.GroupBox
    Friend WithEvents FGTS As System.Windows.Forms.DataGridView
    Public WithEvents FrameTP As System.Windows.Forms.GroupBox
    Friend WithEvents FGTP As System.Windows.Forms.DataGridView
    Public WithEvents cmdHlpTS As System.Windows.Forms.Button
    Public WithEvents FrameRef As System.Windows.Forms.GroupBox
    Public WithEvents ChkRefurAllYr As System.Windows.Forms.CheckBox
    Public WithEvents FrameNRef As System.Windows.Forms.Panel
    Public WithEvents lblNRef As System.Windows.Forms.Label
    Public WithEvents TxtNRef As System.Windows.Forms.TextBox
    Public WithEvents lblYRef As System.Windows.Forms.Label
    Public WithEvents CmdStore_TS As System.Windows.Forms.Button
    Public WithEvents FrameProceed As System.Windows.Forms.Panel
    Public WithEvents CmdGoNext As System.Windows.Forms.Button
    Public WithEvents CmdGoNextSymbol As System.Windows.Forms.Button
End Class
