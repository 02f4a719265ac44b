' Runs the decommissioning-cost screen for whichever plant type Iplant selects (1 to 4), and
' routes every store, database update and unsaved-data check to that plant's own routines and
' flags. Load sizes the controls, hides that plant's menu entry, creates the two cost-option radio
' buttons and fills the form; FormClosed offers to store unsaved data and shows all four menu
' entries again. Year-wise totals sit in grid FGDecomYW, and the sub-heads of one chosen year
' (DCYWIndex) sit in FGDecomSH. Edits to sub-heads are copied into shared arrays through
' Memorise_DCSHeads before their grid is hidden, refilled or switched to another year. Edits
' through the text box and the copy button clear the plant's DCStore flag.
Option Strict Off
Option Explicit On
Partial Public Class frmDecomCost
    Inherits System.Windows.Forms.Form

	''' <summary>
	''' Sets position, size and font in one call. Style and unit arrive as Short and are cast to the
	''' System.Drawing enums, so callers passing 0 and 3 get FontStyle.Regular in
	''' GraphicsUnit.Point.
	''' </summary>
	Private Sub FormatControl(ByVal Cntrl As System.Windows.Forms.Control, ByVal CntrlLeft As Short, ByVal CntrlWidth As Short, ByVal CntrlTop As Short, ByVal CntrlHeight As Short, ByVal CntrlFont As String, ByVal CntrlFontSize As Single, ByVal CntrlFontStyle As Short, ByVal CntrlFontUnit As Short)

		Cntrl.Top = CntrlTop
		Cntrl.Height = CntrlHeight
		Cntrl.Width = CntrlWidth
		Cntrl.Left = CntrlLeft
		Cntrl.Font = New System.Drawing.Font(CntrlFont, CntrlFontSize, CType(CntrlFontStyle, System.Drawing.FontStyle), CType(CntrlFontUnit, System.Drawing.GraphicsUnit))

	End Sub

	''' <summary>
	''' Both radio buttons call this from CheckedChanged, so one switch runs it twice: once for the
	''' button being cleared and once for the one being set. Only the Checked state is read, so both
	''' calls end with the same layout.
	''' </summary>
	Private Sub OptDecomCClick()
		With Me
		If .OptDecomC(0).Checked Then
			.FrameBlockEst.Visible = True
			.FrameBlockEst_OU.Visible = False
			.FrameOptforDecomCDet.Height = (152 * SFV)
			.FrameBlockEst.Height = (70 * SFV)
			' The extra block-estimate frame and its grid are only used for plant type 1 when the
			' utility flagged by NPPOthUtil(1) is enabled.
			If Iplant = 1 Then
				If NPPOthUtil(1) = 1 Then
					.FrameBlockEst_OU.Visible = True
					Format_FGDCOU()
					FormatControl(FGDCOU, FGDCOU.Left, FGDCOU.Width, FGDCOU.Top, FGDCOU.Height, "Arial", 8.5 * Math.Min(SFH, SFV), 0, 3)
				End If
			End If
		ElseIf .OptDecomC(1).Checked Then
			.FrameBlockEst.Visible = False
			.FrameOptforDecomCDet.Height = (70 * SFV)
			.FrameBlockEst.Height = (70 * SFV)
		End If
		End With
    End Sub

    ''' <summary>
    ''' Widths and left positions scale by SFH and heights by SFV. Font sizes use the smaller of the
    ''' two so text fits both ways; for example, with SFH = 1.25 and SFV = 1.0 a 9.75 pt font stays
    ''' 9.75 pt.
    ''' </summary>
    Public Sub Sizing_Control_OMCost()

        With FrameDecomCost
            .Width = 1008 * SFH
            .Height = 560 * SFV
        End With

        With lblTip
            .Font = New System.Drawing.Font(lblTip.Font.Name, 12 * Math.Min(SFH, SFV), lblTip.Font.Style)
            .Width = 350 * SFH
            .Height = 25 * SFV
            ' Centres the tip using the form's current width, so this must run after the form has
            ' been sized. Load maximizes the form first for this reason.
            .Left = (Me.Width - .Width) * 0.5
        End With
        With lblMessage
            .Font = New System.Drawing.Font(lblMessage.Font.Name, CSng(9.75 * Math.Min(SFH, SFV)), lblMessage.Font.Style)
            .Width = 242 * SFH
            .Height = 42 * SFV
            .Left = Me.Width - .Width - CInt(8 * SFH)

        End With
        With CmdStore_DCCost
            .Font = New System.Drawing.Font(CmdStore_DCCost.Font.Name, CSng(9.75 * Math.Min(SFH, SFV)), CmdStore_DCCost.Font.Style)
            .Width = 154 * SFH
            .Height = 50 * SFV
            ' Anchors the bottom button row at 95% of the form height. The update button and
            ' FrameProceed copy this Top and chain to the right of it, so this block must run
            ' before theirs.
            .Top = 0.95 * Me.Height - CmdStore_DCCost.Height - CInt(2 * SFV)
        End With
        With CmdUpDB_DCCost
            .Font = New System.Drawing.Font(CmdUpDB_DCCost.Font.Name, CSng(9.75 * Math.Min(SFH, SFV)), CmdUpDB_DCCost.Font.Style)
            .Width = 154 * SFH
            .Height = 50 * SFV
            .Top = CmdStore_DCCost.Top
            .Left = CmdStore_DCCost.Left + CmdStore_DCCost.Width + CInt(2 * SFH)
        End With
        With FrameProceed
            .Width = 490 * SFH
            .Left = CmdUpDB_DCCost.Left + CmdUpDB_DCCost.Width + CInt(2 * SFH)
            .Height = 50 * SFV
            .Top = CmdStore_DCCost.Top
        End With
        With CmdGoNext
            .Font = New System.Drawing.Font(CmdGoNext.Font.Name, 12 * Math.Min(SFH, SFV), CmdGoNext.Font.Style)
            .Width = 450 * SFH
            .Height = 40 * SFV
            .Top = (FrameProceed.Height - .Height) * 0.5
        End With
        With CmdGoNextSymbol
            .Width = 25 * SFH
            .Height = CmdGoNext.Height
            .Top = CmdGoNext.Top
            .Left = CmdGoNext.Left + CmdGoNext.Width
        End With
        With FrameOptforDecomCDet
            .Font = New System.Drawing.Font(FrameOptforDecomCDet.Font.Name, CSng(9.75 * Math.Min(SFH, SFV)), FrameOptforDecomCDet.Font.Style)
            .Width = 992 * SFH
            .Height = 386 * SFV
        End With
        With cmdHlpDecomCostDet
            .Font = New System.Drawing.Font(cmdHlpDecomCostDet.Font.Name, CSng(8.0 * Math.Min(SFH, SFV)), cmdHlpDecomCostDet.Font.Style)
            .Width = 60 * SFH
            .Height = 22 * SFV
            .Left = FrameDecomCost.Width - .Width - CInt(2 * SFH)
        End With
        With cmdAnnualDecom
            .Font = New System.Drawing.Font(cmdAnnualDecom.Font.Name, 12 * Math.Min(SFH, SFV), cmdAnnualDecom.Font.Style)
            .Width = 350 * SFH
            .Height = 28 * SFV
            .Left = FrameOptforDecomCDet.Width - .Width - CInt(12 * SFH)
        End With
        With FrameBlockEst
            .Font = New System.Drawing.Font(FrameBlockEst.Font.Name, CSng(9.75 * Math.Min(SFH, SFV)), FrameBlockEst.Font.Style)
            .Width = 424 * SFH
            .Height = 180 * SFV
        End With
        With lbDecomBlockEst
            .Font = New System.Drawing.Font(lbDecomBlockEst.Font.Name, 12 * Math.Min(SFH, SFV), lbDecomBlockEst.Font.Style)
            .Width = 364 * SFH
            .Height = 24 * SFV
        End With
        With TxtDecomBlockEst
            .Font = New System.Drawing.Font(TxtDecomBlockEst.Font.Name, CSng(9.75 * Math.Min(SFH, SFV)), TxtDecomBlockEst.Font.Style)
            .Width = 32 * SFH
            .Height = 22 * SFV
            ' Placed directly after the label with no gap, so the label's Width must already be
            ' scaled above.
            .Left = lbDecomBlockEst.Left + lbDecomBlockEst.Width + CInt(0 * SFH)
        End With
        With CmdAddDecomHead
            .Font = New System.Drawing.Font(CmdAddDecomHead.Font.Name, CSng(9.75 * Math.Min(SFH, SFV)), CmdAddDecomHead.Font.Style)
            .Width = 140 * SFH
            .Height = 58 * SFV
        End With
        With CmdHideSub
            .Font = New System.Drawing.Font(CmdHideSub.Font.Name, CSng(9.75 * Math.Min(SFH, SFV)), CmdHideSub.Font.Style)
            .Width = 140 * SFH
            .Height = 58 * SFV
        End With
        With CmdCopyDetails
            .Font = New System.Drawing.Font(CmdCopyDetails.Font.Name, CSng(9.75 * Math.Min(SFH, SFV)), CmdCopyDetails.Font.Style)
            .Width = 100 * SFH
            .Height = 58 * SFV
        End With
        ' Depends on lbDecomBlockEst's scaled Height set a few blocks earlier.
        FrameBlockEst_OU.Top = lbDecomBlockEst.Top + lbDecomBlockEst.Height + CInt(8 * SFV)
        FrameBlockEst_OU.Font = New System.Drawing.Font(FrameBlockEst_OU.Font.Name, CSng(9.75 * Math.Min(SFH, SFV)), FrameBlockEst_OU.Font.Style)

    End Sub
	''' <summary>
	''' For the current plant type, unsaved data (DCStore flag False) triggers the MessageD prompt.
	''' The matching Store routine runs only if StoreData is True after that prompt.
	''' </summary>
	Private Sub frmDecomCost_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        If Iplant = 1 Then
            If Not DCStore_NPP Then
                MessageD(pt, "Decommissioning cost")
                If StoreData Then Store_Decom_NPP()
            End If
        ElseIf Iplant = 2 Then
            If Not DCStore_H2GP Then
                MessageD(pt, "Decommissioning cost")
                If StoreData Then Store_Decom_H2GP()
            End If
        ElseIf Iplant = 3 Then
            If Not DCStore_H2T Then
                MessageD(pt, "Decomissioning cost")
                If StoreData Then Store_Decom_H2T()
            End If
        ElseIf Iplant = 4 Then
            If Not DCStore_H2S Then
                MessageD(pt, "Decomissioning cost")
                If StoreData Then Store_Decom_H2S()
            End If
        End If
        ' Shows all four plant menu entries again, undoing the entry that Load hid.
        MDIMainHEEP.mnuDCNPP.Visible = True
        MDIMainHEEP.mnuDCH2GP.Visible = True
        MDIMainHEEP.mnuDCH2T.Visible = True
        MDIMainHEEP.mnuDCH2S.Visible = True

    End Sub


	Private Sub frmDecomCost_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Maximizing before Sizing_Control_OMCost matters, because that routine positions controls
        ' from Me.Width and Me.Height.
        Me.MdiParent = MDIMainHEEP
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized

        Sizing_Control_OMCost()

        ' Hides the menu entry for the current plant type while this form is open.
        If Iplant = 1 Then
            MDIMainHEEP.mnuDCNPP.Visible = False
        End If
        If Iplant = 2 Then
            MDIMainHEEP.mnuDCH2GP.Visible = False
        End If
        If Iplant = 3 Then
            MDIMainHEEP.mnuDCH2T.Visible = False
        End If
        If Iplant = 4 Then
            MDIMainHEEP.mnuDCH2S.Visible = False
        End If

        Dim ctlRefIndex As Short
        For ctlRefIndex = 0 To 1
            ' The radio buttons are built here at runtime. Each is added to the form and then
            ' re-parented into FrameOptforDecomCDet, so its Top and Left are relative to that
            ' frame.
            OptDecomC(ctlRefIndex) = New System.Windows.Forms.RadioButton
            Me.Controls.Add(OptDecomC(ctlRefIndex))
            OptDecomC(ctlRefIndex).Parent = FrameOptforDecomCDet
            OptDecomC(ctlRefIndex).ForeColor = System.Drawing.SystemColors.ControlText
            ' The handler is attached before Fill_DCCost runs, so if filling checks a button, the
            ' layout switch in OptDecomCClick runs too.
            AddHandler OptDecomC(ctlRefIndex).CheckedChanged, AddressOf OptDecomCClick
        Next ctlRefIndex
        ' Left and Top are passed unscaled here (8 and 20), while widths, heights and fonts use
        ' SFH and SFV.
        FormatControl(OptDecomC(0), 8, 280 * SFH, 20, 36 * SFV, "Arial", 9.75 * Math.Min(SFH, SFV), 0, 3)

        OptDecomC(0).Text = "Constant annual decommissioning Cost for all years"
        FormatControl(OptDecomC(1), 288 * SFH, 240 * SFH, 20, 36 * SFV, "Arial", 9.75 * Math.Min(SFH, SFV), 0, 3)

        OptDecomC(1).Text = "Varying decommissioning Cost for different years"

        FrameBlockEst.Top = OptDecomC(0).Top + OptDecomC(0).Height + CInt(8 * SFV)

        Fill_DCCost()

        ' ReadCase is tested after BuildNewCase, so when both are True the update button ends up
        ' hidden.
        If BuildNewCase = True Then
            CmdUpDB_DCCost.Visible = True
        End If
        If ReadCase = True Then
            CmdUpDB_DCCost.Visible = False
        End If
    End Sub

    Private Sub CmdAddDecomHead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAddDecomHead.Click
        Dim shdccostele As Single
        Dim shdccostdesal As Single
        Dim shdccostdh As Single
        Dim shdccostih As Single
        Dim SDHeadDes As String
        Dim shdccost As Single
        'To add new Decommissioning Head with minor heads

        Fill_DecomCostDet_Sub(DCYWIndex)
        nshdc(DCYWIndex) = nshdc(DCYWIndex) + 1
        Format_DecomCostDet_Sub(DCYWIndex)

        SDHeadDes = InputBox("Enter description of sub-head", "Input box to enter sub-head description")
        FGDecomSH(0, FGDecomSH.RowCount() - 1).Value = SDHeadDes
        ' The string reply is converted to Single here. An empty reply, as from Cancel, or
        ' non-numeric text is taken as 0.
        If Not Single.TryParse(InputBox("Enter cost of sub-head for facility", "Input box to enter sub-head cost"), shdccost) Then shdccost = 0
        ' Inside this method, shdccost is the local Single declared above, not the two-dimensional
        ' array of the same name used by CmdCopyDetails_Click.
        FGDecomSH(1, FGDecomSH.RowCount() - 1).Value = shdccost
        ' Column 1 holds the facility cost. Columns 2 to 5 exist only for plant type 1, one per
        ' enabled utility in NPPOthUtil(1) to NPPOthUtil(4).
        If Iplant = 1 And NPPOthUtil(1) = 1 Then
            If Not Single.TryParse(InputBox("Enter cost of sub-head for Electricity Generation", "Input box to enter sub-head cost"), shdccostele) Then shdccostele = 0
            FGDecomSH(2, FGDecomSH.RowCount() - 1).Value = shdccostele
        End If
        If Iplant = 1 And NPPOthUtil(2) = 1 Then
            If Not Single.TryParse(InputBox("Enter cost of sub-head for Desalination", "Input box to enter sub-head cost"), shdccostdesal) Then shdccostdesal = 0
            FGDecomSH(3, FGDecomSH.RowCount() - 1).Value = shdccostdesal
        End If
        If Iplant = 1 And NPPOthUtil(3) = 1 Then
            If Not Single.TryParse(InputBox("Enter cost of sub-head for District Heating", "Input box to enter sub-head cost"), shdccostdh) Then shdccostdh = 0
            FGDecomSH(4, FGDecomSH.RowCount() - 1).Value = shdccostdh
        End If
        If Iplant = 1 And NPPOthUtil(4) = 1 Then
            If Not Single.TryParse(InputBox("Enter cost of sub-head for Industrial Heating", "Input box to enter sub-head cost"), shdccostih) Then shdccostih = 0
            FGDecomSH(5, FGDecomSH.RowCount() - 1).Value = shdccostih
        End If
        ' Copies the grid, new row included, back into the arrays for year DCYWIndex.
        Memorise_DCSHeads(DCYWIndex)
        FGDecomSH.ClearSelection()
    End Sub

    ''' <summary>
    ''' Works as a toggle driven by the caption text. The captions must match these literals
    ''' exactly, or neither branch runs.
    ''' </summary>
    Private Sub cmdAnnualDecom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnnualDecom.Click
        If cmdAnnualDecom.Text = "View/Edit yearwise Decommissioning Cost" Then
            ' With the constant-cost option, the year-wise values are first computed from the
            ' block estimate, then the grid is formatted and filled.
            If OptDecomC(0).Checked Then
                Calculate_DCCost_BlockEst()
            End If
            Format_DecomCostDet()
            FormatControl(FGDecomYW, FGDecomYW.Left, FGDecomYW.Width, FGDecomYW.Top, FGDecomYW.Height, "Arial", 8.5 * Math.Min(SFH, SFV), 0, 3)
            Fill_DecomCostDet()
            FrameDecomYW.Visible = True
            cmdAnnualDecom.Text = "Hide yearwise Decommissioning Cost"
        ElseIf cmdAnnualDecom.Text = "Hide yearwise Decommissioning Cost" Then
            ' Hiding the year-wise view also closes any open sub-head detail frame.
            If FrameDecomIYD.Visible Then FrameDecomIYD.Visible = False
            If FrameDecomYW.Visible Then FrameDecomYW.Visible = False
            cmdAnnualDecom.Text = "View/Edit yearwise Decommissioning Cost"
        End If

    End Sub

    Private Sub CmdCopyDetails_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles CmdCopyDetails.Click
        Dim ID As Short
        Dim IS_ As Short

        ' Saves the displayed year's grid first, so the copy uses its latest edits.
        Memorise_DCSHeads(DCYWIndex)

        'Copy Year-wise decommissioning Cost Details  for all years
        For ID = 0 To FGDecomYW.RowCount() - 1
            nshdc(ID) = nshdc(DCYWIndex)
            For IS_ = 0 To FGDecomSH.RowCount() - 1
                shdcd(ID, IS_) = shdcd(DCYWIndex, IS_)
                shdccost(ID, IS_) = shdccost(DCYWIndex, IS_)
                If Iplant = 1 Then
                    If NPPOthUtil(1) = 1 Then shdccost_ele(ID, IS_) = shdccost_ele(DCYWIndex, IS_)
                    If NPPOthUtil(2) = 1 Then shdccost_desal(ID, IS_) = shdccost_desal(DCYWIndex, IS_)
                    If NPPOthUtil(3) = 1 Then shdccost_dh(ID, IS_) = shdccost_dh(DCYWIndex, IS_)
                    If NPPOthUtil(4) = 1 Then shdccost_ih(ID, IS_) = shdccost_ih(DCYWIndex, IS_)
                End If
            Next IS_
        Next ID
        ' Rebuilds each year's totals as the sum of its sub-head costs. For example, sub-heads of
        ' 1.5 and 2.25 give 3.75 in every year after the copy.
        For ID = 0 To FGDecomYW.RowCount() - 1
            mhdccost(ID) = 0
            If Iplant = 1 Then
                If NPPOthUtil(1) = 1 Then mhdccost_ele(ID) = 0
                If NPPOthUtil(2) = 1 Then mhdccost_desal(ID) = 0
                If NPPOthUtil(3) = 1 Then mhdccost_dh(ID) = 0
                If NPPOthUtil(4) = 1 Then mhdccost_ih(ID) = 0
            End If
            For IS_ = 0 To FGDecomSH.RowCount() - 1
                mhdccost(ID) = mhdccost(ID) + shdccost(ID, IS_)
                If Iplant = 1 Then
                    If NPPOthUtil(1) = 1 Then mhdccost_ele(ID) = mhdccost_ele(ID) + shdccost_ele(ID, IS_)
                    If NPPOthUtil(2) = 1 Then mhdccost_desal(ID) = mhdccost_desal(ID) + shdccost_desal(ID, IS_)
                    If NPPOthUtil(3) = 1 Then mhdccost_dh(ID) = mhdccost_dh(ID) + shdccost_dh(ID, IS_)
                    If NPPOthUtil(4) = 1 Then mhdccost_ih(ID) = mhdccost_ih(ID) + shdccost_ih(ID, IS_)
                End If
            Next IS_
        Next ID
        ' Writes the totals, rounded to two decimals, into grid columns 1 to 5, the same layout as
        ' the sub-head grid.
        For ID = 0 To FGDecomYW.RowCount() - 1
            FGDecomYW.Item(1, ID).Value = Math.Round(CDbl(mhdccost(ID)), 2)
            If Iplant = 1 Then
                If NPPOthUtil(1) = 1 Then FGDecomYW.Item(2, ID).Value = Math.Round(CDbl(mhdccost_ele(ID)), 2)
                If NPPOthUtil(2) = 1 Then FGDecomYW.Item(3, ID).Value = Math.Round(CDbl(mhdccost_desal(ID)), 2)
                If NPPOthUtil(3) = 1 Then FGDecomYW.Item(4, ID).Value = Math.Round(CDbl(mhdccost_dh(ID)), 2)
                If NPPOthUtil(4) = 1 Then FGDecomYW.Item(5, ID).Value = Math.Round(CDbl(mhdccost_ih(ID)), 2)
            End If
        Next ID

        ' Marks the data as unsaved, so closing the form will prompt to store it.
        If Iplant = 1 Then
            DCStore_NPP = False
        ElseIf Iplant = 2 Then
            DCStore_H2GP = False
        ElseIf Iplant = 3 Then
            DCStore_H2T = False
        ElseIf Iplant = 4 Then
            DCStore_H2S = False
        End If

    End Sub

    Private Sub CmdGonext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdGoNext.Click
        ' Closing runs FormClosed, with its store prompt and menu reset, before the main page is
        ' shown.
        Me.Close()
        frmMainPage.Show()
    End Sub
    Private Sub CmdGoNextSymbol_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdGoNextSymbol.Click
        Me.Close()
        frmMainPage.Show()
    End Sub

    Private Sub CmdHideSub_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdHideSub.Click

        Memorise_DCSHeads(DCYWIndex)
        FrameDecomIYD.Visible = False

    End Sub

    Private Sub cmdHlpDecomCostDet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHlpDecomCostDet.Click
        'Displays a specific topicId of the helpfile
        System.Windows.Forms.Help.ShowHelp(Me, helpfile, System.Windows.Forms.HelpNavigator.TopicId, "44")
    End Sub


    ''' <summary>
    ''' Dispatches to the Store routine for the current plant type only.
    ''' </summary>
    Private Sub CmdStore_DCCost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdStore_DCCost.Click

        If Iplant = 1 Then
            Store_Decom_NPP()
        End If
        If Iplant = 2 Then
            Store_Decom_H2GP()
        End If
        If Iplant = 3 Then
            Store_Decom_H2T()
        End If
        If Iplant = 4 Then
            Store_Decom_H2S()
        End If
    End Sub

    Private Sub CmdUpDB_DCCost_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdUpDB_DCCost.Click

        ' Stores the data first, then runs the database update for the same plant type.
        If Iplant = 1 Then
            Store_Decom_NPP()
            Update_NPP_DCDB()
        ElseIf Iplant = 2 Then
            Store_Decom_H2GP()
            Update_H2GP_DCDB()
        ElseIf Iplant = 3 Then
            Store_Decom_H2T()
            Update_H2T_DCDB()
        ElseIf Iplant = 4 Then
            Store_Decom_H2S()
            Update_H2S_DCDB()
        End If

    End Sub


    ''' <summary>
    ''' Header clicks report RowIndex -1 and are ignored. A click in the last column deletes that
    ''' sub-head.
    ''' </summary>
    Private Sub FGDecomSH_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGDecomSH.CellContentClick
        If e.RowIndex < 0 Then Exit Sub
        If e.ColumnIndex = FGDecomSH.ColumnCount - 1 Then
            ' The post-delete routine gets the row before the count drops. The grid is then
            ' rebuilt from the arrays and saved again, so grid and arrays agree.
            Memorise_DCHeads_Post_SHDel((DCYWIndex), (e.RowIndex))
            nshdc((DCYWIndex)) = nshdc((DCYWIndex)) - 1
            Format_DecomCostDet_Sub(DCYWIndex)
            Fill_DecomCostDet_Sub(DCYWIndex)
            Memorise_DCSHeads(DCYWIndex)
        End If
        FGDecomSH.ClearSelection()

    End Sub

    Private Sub FGDecomSH_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGDecomSH.CellEndEdit

        Memorise_DCSHeads(DCYWIndex)
        FGDecomSH.ClearSelection()
    End Sub

    ''' <summary>
    ''' A click in the last column of a year row opens that year's sub-head detail.
    ''' </summary>
    Private Sub FGDecomYW_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGDecomYW.CellContentClick
        If e.RowIndex < 0 Then Exit Sub
        If e.ColumnIndex = FGDecomYW.ColumnCount - 1 Then
            ' If another year's detail is already open, its edits are saved under the old
            ' DCYWIndex before the index changes.
            If FrameDecomIYD.Visible Then
                Memorise_DCSHeads(DCYWIndex)
                FrameDecomIYD.Visible = False
            End If
            DCYWIndex = e.RowIndex
            ' The per-plant count arrays are indexed from 1 while grid rows start at 0, so row 0
            ' reads element 1.
            If Iplant = 1 Then nshdc(DCYWIndex) = NSHDC_NPP(DCYWIndex + 1)
            If Iplant = 2 Then nshdc(DCYWIndex) = NSHDC_H2GP(DCYWIndex + 1)
            If Iplant = 3 Then nshdc(DCYWIndex) = NSHDC_H2T(DCYWIndex + 1)
            If Iplant = 4 Then nshdc(DCYWIndex) = NSHDC_H2S(DCYWIndex + 1)

            Format_DecomCostDet_Sub(DCYWIndex)
            FormatControl(FGDecomSH, FGDecomSH.Left, FGDecomSH.Width, FGDecomSH.Top, FGDecomSH.Height, "Arial", 8.5 * Math.Min(SFH, SFV), 0, 3)
            Fill_DecomCostDet_Sub(DCYWIndex)
            FrameDecomIYD.Visible = True
            FGDecomYW.ClearSelection()
            ' Sub-heads can be added or copied only with the varying-cost option; with the
            ' constant option those buttons are hidden.
            If OptDecomC(0).Checked Then
                CmdAddDecomHead.Visible = False
                CmdCopyDetails.Visible = False
            ElseIf OptDecomC(1).Checked Then
                CmdAddDecomHead.Visible = True
                CmdCopyDetails.Visible = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' TextChanged fires for programmatic changes as well as typing. Any change to the block
    ''' estimate marks the current plant's data as unsaved.
    ''' </summary>
    Private Sub TxtDecomBlockEst_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDecomBlockEst.TextChanged
        If Iplant = 1 Then
            DCStore_NPP = False
        ElseIf Iplant = 2 Then
            DCStore_H2GP = False
        ElseIf Iplant = 3 Then
            DCStore_H2T = False
        ElseIf Iplant = 4 Then
            DCStore_H2S = False
        End If
    End Sub
End Class
