' Lets the user view and edit operation and maintenance cost details for one of four facility
' kinds chosen by the shared Iplant value: 1 nuclear power plant, 2 hydrogen generation, 3
' hydrogen transportation and 4 hydrogen storage, as the captions set in Load show. Load scales
' every control by SFH and SFV, creates two pairs of radio buttons at run time and wires them to
' OptOMCClick and OptEcostClick, then calls Fill_OMCost. For hydrogen kinds the operating cost
' from energy consumption is either calculated from a parameter grid or typed in directly. A
' year-wise grid opens a sub-head grid for the row picked, and OMYWIndex, shared by many handlers,
' records which year that is. Each edit sets the matching OMCStore flag to False, and FormClosed
' reads that flag to decide whether to call MessageD and possibly store the data.
Option Strict Off
Option Explicit On

Public Class frmOMCost
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Two buttons created in Load: index 0 means a constant annual cost for all years and index 1
	''' means a cost that varies by year. Bound 1 gives two elements.
	''' </summary>
	Public OptOMC(1) As System.Windows.Forms.RadioButton
	''' <summary>
	''' Index 0 selects the built-in energy cost calculation and index 1 direct entry.
	''' CmdOMH2ParamClick uses the stored OptECostCal value as an index into this array, so that
	''' value has to be 0 or 1.
	''' </summary>
	Public OptECost(1) As System.Windows.Forms.RadioButton
	''' <summary>
	''' Toggles the energy-cost parameter frame, using the button caption as its state: the caption
	''' picks the branch and each branch sets the caption for the other one. The caption strings
	''' must match the Case labels here and the captions set in OptOMCClick and
	''' chkOMECost_CheckStateChanged. Layout runs after either branch, and also when the caption
	''' matches neither label.
	''' </summary>
	Private Sub CmdOMH2ParamClick()
        Select Case cmdOMH2Param.Text
            Case "Enter/Edit parameters affecting operating cost due to energy consumption"
                ' code commoned for Iplant = 2, 3 and 4
                If Iplant = 2 Then
                    Format_FGOMH2GParam()
                    Fill_FGOMH2GParam()
                    ' The cost is recalculated only when the built-in calculation (option 0) is
                    ' chosen; with direct entry the stored cost is kept as entered.
                    If OptECostCal_H2GP = 0 Then Calculate_OM_H2GCost()
                    Format_FGOMH2GC()
                    Fill_FGOMH2GC()
                    ' Scientific format with two decimals, for example 1234.5 is shown as
                    ' 1.23E+03.
                    TxtOMEcost.Text = Format(OMECost_H2GP, "0.00E+00")
                    ' Setting Checked raises CheckedChanged, so OptEcostClick also runs here, sets
                    ' the frame visibility and marks the data as not stored.
                    OptECost(OptECostCal_H2GP).Checked = True
                ElseIf Iplant = 3 Then
                    Format_FGOMH2TParam()
                    Fill_FGOMH2TParam()
                    If OptECostCal_H2T = 0 Then Calculate_OM_H2TCost()
                    Format_FGOMH2TC()
                    Fill_FGOMH2TC()
                    TxtOMEcost.Text = Format(OMECost_H2T, "0.00E+00")
                    OptECost(OptECostCal_H2T).Checked = True
                ElseIf Iplant = 4 Then
                    Format_FGOMH2SParam()
                    Fill_FGOMH2SParam()
                    If OptECostCal_H2S = 0 Then Calculate_OM_H2SCost()
                    Format_FGOMH2SC()
                    Fill_FGOMH2SC()
                    TxtOMEcost.Text = Format(OMECost_H2S, "0.00E+00")
                    OptECost(OptECostCal_H2S).Checked = True
                End If
                FrameOMH2.Visible = True
                cmdOMH2Param.Text = "Hide parameters affecting operating cost due to energy consumption"

            Case "Hide parameters affecting operating cost due to energy consumption"
                '   code commoned for Iplant = 2, 3 and 4
                If Iplant = 2 Then
                    ' The parameter grid is saved only under the built-in option, because under
                    ' direct entry OptEcostClick hides the parameter frame. The cost grid is saved
                    ' in both cases.
                    If OptECostCal_H2GP = 0 Then Store_FGOMH2GParam()
                    Store_FGOMH2GC()
                ElseIf Iplant = 3 Then
                    If OptECostCal_H2T = 0 Then Store_FGOMH2TParam()
                    Store_FGOMH2TC()
                ElseIf Iplant = 4 Then
                    If OptECostCal_H2S = 0 Then Store_FGOMH2SParam()
                    Store_FGOMH2SC()
                End If
                FrameOMH2.Visible = False
                cmdOMH2Param.Text = "Enter/Edit parameters affecting operating cost due to energy consumption"

        End Select
        ' Order matters: the parameter frame height is set first, because the cost frame's Top and
        ' the outer frame's height are both derived from it. With SFV = 1 and a 100 pixel grid the
        ' frame is 132 high, and the cost frame starts 148 below the parameter frame's Top.
        FrameOMH2Param.Height = FGOMH2Param.Height + CInt(32 * SFV)
        FrameOMH2C.Top = FrameOMH2Param.Top + FrameOMH2Param.Height + CInt(16 * SFV)
        FrameOMH2C.Height = FGOMH2C.Height + CInt(32 * SFV)
        FrameOMH2.Height = FrameOMH2C.Height + FrameOMH2Param.Height + CInt(88 * SFV)
        FrameOMH2.Left = CInt(288 * SFH)
        If Iplant = 2 Then FrameOMH2.Text = "Operating cost of hydrogen generation"
        If Iplant = 3 Then FrameOMH2.Text = "Operating cost of hydrogen transportation"
        If Iplant = 4 Then FrameOMH2.Text = "Operating cost of hydrogen storage"
        ' The font size uses the smaller scale factor so text fits in both directions; with SFH
        ' 1.2 and SFV 1.0 it is CInt(8.5) = 8, since CInt rounds halves to even. The final 0 and 3
        ' are FontStyle.Regular and GraphicsUnit.Point.
        FormatControl(FGOMH2Param, FGOMH2Param.Left, FGOMH2Param.Width, FGOMH2Param.Top, FGOMH2Param.Height, "Arial", CInt(8.5 * Math.Min(SFH, SFV)), 0, 3)
        FGOMH2Param.ClearSelection()
        FormatControl(FGOMH2C, FGOMH2C.Left, FGOMH2C.Width, FGOMH2C.Top, FGOMH2C.Height, "Arial", CInt(8.5 * Math.Min(SFH, SFV)), 0, 3)
        FGOMH2C.ClearSelection()
        ' Places the frame 4 * SFV below the option frame, which OptOMCClick resizes, so this is
        ' applied after the other layout steps.
        FrameOMH2.Top = FrameOptforOMCDet.Top + FrameOptforOMCDet.Height + CInt(4 * SFV)
    End Sub
	''' <summary>
	''' Sets position, size and font in one call. The position and size parameters are Short, so
	''' Integer arguments are narrowed implicitly under Option Strict Off, and a value outside the
	''' Short range raises an overflow. Style and unit arrive as numbers and are cast to their
	''' enumerations.
	''' </summary>
	Private Sub FormatControl(ByVal Cntrl As System.Windows.Forms.Control, ByVal CntrlLeft As Short, ByVal CntrlWidth As Short, ByVal CntrlTop As Short, ByVal CntrlHeight As Short, ByVal CntrlFont As String, ByVal CntrlFontSize As Single, ByVal CntrlFontStyle As Short, ByVal CntrlFontUnit As Short)
		Cntrl.Top = CntrlTop
		Cntrl.Height = CntrlHeight
		Cntrl.Width = CntrlWidth
        Cntrl.Left = CntrlLeft
        Cntrl.Font = New System.Drawing.Font(CntrlFont, CntrlFontSize, CType(CntrlFontStyle, System.Drawing.FontStyle), CType(CntrlFontUnit, System.Drawing.GraphicsUnit))
	End Sub
	''' <summary>
	''' Attached to CheckedChanged of both OptECost buttons, so switching the choice raises it once
	''' for the button being cleared and once for the one being set. Both calls read the same
	''' Checked states and give the same result.
	''' </summary>
	Public Sub OptEcostClick()
        If OptECost(0).Checked Then
            FrameOMH2Param.Visible = True
            FrameOMH2C.Visible = True
            ' Built-in option: the parameter frame is shown and the cost frame sits directly under
            ' it.
            FrameOMH2C.Top = FrameOMH2Param.Top + FrameOMH2Param.Height + 4
        ElseIf OptECost(1).Checked Then
            FrameOMH2Param.Visible = False
            FrameOMH2C.Visible = True
            ' Direct entry: the parameter frame is hidden and the cost frame moves up to a fixed
            ' Top of 64.
            FrameOMH2C.Top = 64
        End If
        ' The outer frame ends 4 pixels below the cost frame, whichever layout was chosen.
        FrameOMH2.Height = FrameOMH2C.Top + FrameOMH2C.Height + 4
		Dim J As Short
		' Finds the checked index and passes it, with the current kind's OptECostCal value, to
		' Set_OptECostCal. If neither button is checked, no call is made.
		For J = 0 To 1
			If OptECost(J).Checked = True Then
				If Iplant = 2 Then Set_OptECostCal(J, OptECostCal_H2GP)
				If Iplant = 3 Then Set_OptECostCal(J, OptECostCal_H2T)
				If Iplant = 4 Then Set_OptECostCal(J, OptECostCal_H2S)
			End If
		Next J
        ' Marks the current kind's O&M data as not stored, so FormClosed will take its store path.
        If Iplant = 1 Then OMCStore_NPP = False
        If Iplant = 2 Then OMCStore_H2GP = False
        If Iplant = 3 Then OMCStore_H2T = False
        If Iplant = 4 Then OMCStore_H2S = False
    End Sub
	''' <summary>
	''' Select Case True runs the first Case whose button is checked. If neither is checked, only
	''' the final year-wise refresh runs.
	''' </summary>
	Public Sub OptOMCClick()
        Select Case True
            Case OptOMC(0).Checked
                FrameBlockEst.Visible = True
                FrameBlockEst_OU.Visible = False

                ' The energy cost checkbox and frame are shown only for hydrogen kinds. The
                ' nuclear kind gets two wide option buttons side by side instead.
                If Iplant <> 1 Then
                    chkOMECost.Visible = True
                    FrameOMECost.Visible = True
                    OptOMC(0).Width = CInt(120 * SFH)
                    OptOMC(1).Width = CInt(130 * SFH)
                    ' Puts the second option to the right of the energy cost frame, 2 * SFH away,
                    ' so the frame sits between the two options.
                    OptOMC(1).Left = FrameOMECost.Left + FrameOMECost.Width + CInt(2 * SFH)
                Else
                    chkOMECost.Visible = False
                    FrameOMECost.Visible = False
                    OptOMC(0).Width = CInt(320 * SFH)
                    OptOMC(1).Left = OptOMC(0).Width + CInt(16 * SFH)
                    OptOMC(1).Width = CInt(320 * SFH)
                End If

                FrameOptforOMCDet.Height = CInt(152 * SFV)
                FrameBlockEst.Height = CInt(70 * SFV)
                If Iplant = 1 Then
                    cmdOMH2Param.Visible = False
                    ' NPPOthUtil flags 1 to 4 are the extra nuclear plant outputs named in
                    ' CmdAddOMHead's prompts: electricity generation, desalination, district
                    ' heating and industrial heating. The other-utilities grid is shown only when
                    ' flag 1 is set.
                    If NPPOthUtil(1) = 1 Then
                        FrameBlockEst_OU.Visible = True
                        FormatControl(FGOMOU, FGOMOU.Left, FGOMOU.Width, FGOMOU.Top, FGOMOU.Height, "Arial", 8.5 * Math.Min(SFH, SFV), 0, 3)
                        Format_FGOMOU()
                        Fill_FGOMOU()
                    End If
                End If
                If Iplant = 2 Then
                    cmdOMH2Param.Visible = True
                    ' The caption follows the frame's current visibility, so the next
                    ' CmdOMH2ParamClick takes the matching show or hide branch.
                    cmdOMH2Param.Text = If(FrameOMH2.Visible, "Hide parameters affecting operating cost due to energy consumption", "Enter/Edit parameters affecting operating cost due to energy consumption")
                End If
                If Iplant = 3 Then
                    cmdOMH2Param.Visible = True
                    cmdOMH2Param.Text = If(FrameOMH2.Visible, "Hide parameters affecting operating cost due to energy consumption", "Enter/Edit parameters affecting operating cost due to energy consumption")
                End If
                If Iplant = 4 Then
                    cmdOMH2Param.Visible = True
                    cmdOMH2Param.Text = If(FrameOMH2.Visible, "Hide parameters affecting operating cost due to energy consumption", "Enter/Edit parameters affecting operating cost due to energy consumption")
                End If
            ' Varying cost: the block estimate and energy cost controls are hidden and the option
            ' frame shrinks to 70 * SFV.
            Case OptOMC(1).Checked
                FrameBlockEst.Visible = False
                chkOMECost.Visible = False
                FrameOMECost.Visible = False
                FrameOptforOMCDet.Height = CInt(70 * SFV)
                FrameBlockEst.Height = CInt(70 * SFV)
        End Select
        ' If the year-wise grid is open, it is rebuilt so it matches the newly chosen option.
        If FrameOMYW.Visible Then Format_OMCostDet()
    End Sub
	''' <summary>
	''' Scales each control from a base size: widths and Left values by SFH, heights and Top values
	''' by SFV, and fonts by the smaller of the two. For example, with SFH = 1.25 the tip label is
	''' CInt(437.5) = 438 wide. Some positions depend on controls sized earlier, so the order of the
	''' blocks matters.
	''' </summary>
	Public Sub Sizing_Control_OMCost()
        With lblTip
            .Font = New System.Drawing.Font(.Font.Name, 12.0! * Math.Min(SFH, SFV), .Font.Style)
            .Width = CInt(350 * SFH)
            .Height = CInt(25 * SFV)
            ' Centers the tip label by giving it half of the form width it leaves unused.
            .Left = CInt(0.5 * (Me.Width - .Width))
        End With
        With lblMessage
            .Font = New System.Drawing.Font(.Font.Name, CSng(9.75 * Math.Min(SFH, SFV)), .Font.Style)
            .Width = CInt(242 * SFH)
            .Height = CInt(42 * SFV)
            ' Right-aligns the message label with an 8 * SFH margin.
            .Left = Me.Width - .Width - CInt(8 * SFH)
        End With
        With CmdStore_OMCost
            .Font = New System.Drawing.Font(.Font.Name, CSng(9.75 * Math.Min(SFH, SFV)), .Font.Style)
            .Width = CInt(154 * SFH)
            .Height = CInt(50 * SFV)
            ' The button row's bottom sits just above 95% of the form height. The other buttons
            ' and FrameProceed copy this Top.
            .Top = CInt(0.95 * Me.Height - .Height - CInt(2 * SFV))
        End With
        With CmdUpDB_OMCost
            .Font = New System.Drawing.Font(.Font.Name, CSng(9.75 * Math.Min(SFH, SFV)), .Font.Style)
            .Width = CInt(154 * SFH)
            .Height = CInt(50 * SFV)
            .Top = CmdStore_OMCost.Top
            ' The store button, the update button and FrameProceed follow each other left to
            ' right, with a 2 * SFH gap between them.
            .Left = CmdStore_OMCost.Left + CmdStore_OMCost.Width + CInt(2 * SFH)
        End With
        With FrameProceed
            .Width = CInt(490 * SFH)
            .Left = CmdUpDB_OMCost.Left + CmdUpDB_OMCost.Width + CInt(2 * SFH)
            .Height = CInt(50 * SFV)
            .Top = CmdStore_OMCost.Top
        End With
        With CmdGoNext
            .Font = New System.Drawing.Font(.Font.Name, 12.0! * Math.Min(SFH, SFV), .Font.Style)
            .Width = CInt(450 * SFH)
            .Height = CInt(40 * SFV)
            ' Centers the go-next button vertically inside FrameProceed.
            .Top = CInt((FrameProceed.Height - .Height) * 0.5)
        End With
        With CmdGoNextSymbol
            .Width = CInt(25 * SFH)
            .Height = CmdGoNext.Height
            .Top = CmdGoNext.Top
            ' The arrow button butts against the right edge of the go-next button and has the same
            ' height.
            .Left = CmdGoNext.Left + CmdGoNext.Width
        End With
        With FrameOptforOMCDet
            .Font = New System.Drawing.Font(.Font.Name, CSng(9.75 * Math.Min(SFH, SFV)), .Font.Style)
            .Width = CInt(992 * SFH)
            .Height = CInt(386 * SFV)
        End With
        With cmdHlpOMCostDet
            .Font = New System.Drawing.Font(.Font.Name, 8.0! * Math.Min(SFH, SFV), .Font.Style)
            .Width = CInt(60 * SFH)
            .Height = CInt(22 * SFV)
            ' Keeps the help button 2 * SFH inside the right edge of the option frame.
            .Left = FrameOptforOMCDet.Width - .Width - CInt(2 * SFH)
        End With
        With chkOMECost
            .Font = New System.Drawing.Font(.Font.Name, CSng(9.75 * Math.Min(SFH, SFV)), .Font.Style)
            .Width = CInt(184 * SFH)
            .Height = CInt(58 * SFV)
        End With
        With FrameOMECost
            .Width = CInt(292 * SFH)
            .Height = CInt(74 * SFV)
        End With
        With lblOMECost
            .Font = New System.Drawing.Font(.Font.Name, CSng(9.75 * Math.Min(SFH, SFV)), .Font.Style)
            .Width = CInt(136 * SFH)
            .Height = CInt(36 * SFV)
        End With
        With TxtOMEcost
            .Font = New System.Drawing.Font(.Font.Name, CSng(9.75 * Math.Min(SFH, SFV)), .Font.Style)
            ' Places the text box directly below its label.
            .Top = lblOMECost.Top + lblOMECost.Height
            .Width = CInt(136 * SFH)
            .Height = CInt(22 * SFV)
        End With
        With cmdOMH2Param
            .Font = New System.Drawing.Font(.Font.Name, 8.0! * Math.Min(SFH, SFV), .Font.Style)
            .Left = TxtOMEcost.Left + TxtOMEcost.Width + CInt(4 * SFH)
            .Width = CInt(148 * SFH)
            .Height = CInt(56 * SFV)
            ' Centers the parameter button vertically in the energy cost frame.
            .Top = CInt(0.5 * (FrameOMECost.Height - .Height))
        End With
        With cmdAnnualOM
            .Font = New System.Drawing.Font(.Font.Name, 12.0! * Math.Min(SFH, SFV), .Font.Style)
            .Width = CInt(226 * SFH)
            .Height = CInt(28 * SFV)
            .Left = FrameOptforOMCDet.Width - .Width - CInt(12 * SFH)
        End With
        With FrameBlockEst
            .Font = New System.Drawing.Font(.Font.Name, CSng(9.75 * Math.Min(SFH, SFV)), .Font.Style)
            .Width = CInt(568 * SFH)
            .Height = CInt(296 * SFV)
        End With
        With lbOMBlockEst
            .Font = New System.Drawing.Font(.Font.Name, 12.0! * Math.Min(SFH, SFV), .Font.Style)
            .Width = CInt(172 * SFH)
            .Height = CInt(42 * SFV)
        End With
        With TxtOMBlockEst
            .Font = New System.Drawing.Font(.Font.Name, CSng(9.75 * Math.Min(SFH, SFV)), .Font.Style)
            .Width = CInt(32 * SFH)
            .Height = CInt(22 * SFV)
            ' Adds a gap of 0 (CInt(0 * SFH)), so the text box touches its label.
            .Left = lbOMBlockEst.Left + lbOMBlockEst.Width + CInt(0 * SFH)
        End With
        With lbRefBlockEst
            .Font = New System.Drawing.Font(.Font.Name, 12.0! * Math.Min(SFH, SFV), .Font.Style)
            .Width = CInt(176 * SFH)
            .Height = CInt(42 * SFV)
            .Left = TxtOMBlockEst.Left + TxtOMBlockEst.Width + CInt(24 * SFH)
        End With
        With TxtRefBlockEst
            .Font = New System.Drawing.Font(.Font.Name, CSng(9.75 * Math.Min(SFH, SFV)), .Font.Style)
            .Width = CInt(32 * SFH)
            .Height = CInt(22 * SFV)
            .Left = lbRefBlockEst.Left + lbRefBlockEst.Width + CInt(0 * SFH)
        End With
        With CmdAddOMHead
            .Font = New System.Drawing.Font(.Font.Name, CSng(9.75 * Math.Min(SFH, SFV)), .Font.Style)
            .Width = CInt(80 * SFH)
            .Height = CInt(44 * SFV)
        End With
        With CmdHideSub
            .Font = New System.Drawing.Font(.Font.Name, CSng(9.75 * Math.Min(SFH, SFV)), .Font.Style)
            .Width = CInt(100 * SFH)
            .Height = CInt(44 * SFV)
        End With
        With CmdCopyDetails
            .Font = New System.Drawing.Font(.Font.Name, CSng(9.75 * Math.Min(SFH, SFV)), .Font.Style)
            .Width = CInt(100 * SFH)
            .Height = CInt(44 * SFV)
        End With
        ' The other-utilities frame sits 8 * SFV below the block-estimate label.
        FrameBlockEst_OU.Top = lbOMBlockEst.Top + lbOMBlockEst.Height + CInt(8 * SFV)
        FrameBlockEst_OU.Font = New System.Drawing.Font(FrameBlockEst_OU.Font.Name, CSng(9.75 * Math.Min(SFH, SFV)), FrameBlockEst_OU.Font.Style)
	End Sub
	''' <summary>
	''' Only the flag of the current Iplant kind is checked. When data is not stored, MessageD is
	''' called and StoreData is read afterwards to decide whether to store. All four menu items are
	''' then shown again, because Load hid the one for this kind.
	''' </summary>
	Private Sub frmOMCost_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        '   Used when the form is unloaded
        If Iplant = 1 Then
            If OMCStore_NPP = False Then
                MessageD(pt, "O&M cost")
                If StoreData Then Store_OM_NPP()
            End If
        ElseIf Iplant = 2 Then
            If OMCStore_H2GP = False Then
                MessageD(pt, "O&M cost")
                If StoreData Then Store_OM_H2GP()
            End If
        ElseIf Iplant = 3 Then
            If OMCStore_H2T = False Then
                MessageD(pt, "O&M cost")
                If StoreData Then Store_OM_H2T()
            End If
        ElseIf Iplant = 4 Then
            If OMCStore_H2S = False Then
                MessageD(pt, "O&M cost")
                If StoreData Then Store_OM_H2S()
            End If
        End If
        MDIMainHEEP.mnuOMCNPP.Visible = True
        MDIMainHEEP.mnuOMCH2GP.Visible = True
        MDIMainHEEP.mnuOMCH2T.Visible = True
        MDIMainHEEP.mnuOMCH2S.Visible = True
    End Sub
    ''' <summary>
    ''' Sizing runs first, because later positions such as chkOMECost.Left are derived from sizes it
    ''' sets. The radio buttons are created and their handlers attached before Fill_OMCost runs.
    ''' </summary>
    Private Sub frmOMCost_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim I As Short
        MdiParent = MDIMainHEEP
        WindowState = System.Windows.Forms.FormWindowState.Maximized
        Sizing_Control_OMCost()
        ' Hides the menu entry for this kind while the form is open. FormClosed shows it again.
        If Iplant = 1 Then MDIMainHEEP.mnuOMCNPP.Visible = False
        If Iplant = 2 Then MDIMainHEEP.mnuOMCH2GP.Visible = False
        If Iplant = 3 Then MDIMainHEEP.mnuOMCH2T.Visible = False
        If Iplant = 4 Then MDIMainHEEP.mnuOMCH2S.Visible = False
        For I = 0 To 1
            ' Each button is added to the form's controls and then moved into its frame by setting
            ' Parent. CheckedChanged is then bound to a handler that takes no parameters.
            OptOMC(I) = New System.Windows.Forms.RadioButton
            Me.Controls.Add(OptOMC(I))
            OptOMC(I).Parent = FrameOptforOMCDet
            OptOMC(I).ForeColor = System.Drawing.SystemColors.ControlText
            AddHandler OptOMC(I).CheckedChanged, AddressOf OptOMCClick
        Next I
        ' Left and Top are fixed pixel values, while width, height and font size are scaled.
        FormatControl(OptOMC(0), 8, CInt(120 * SFH), 16, CInt(52 * SFV), "Arial", 9.75 * Math.Min(SFH, SFV), 0, 3)
        ' A doubled ampersand shows one literal & on a button or label, where a single & marks an
        ' access key. The form titles use a single & because the title bar shows it as typed.
        OptOMC(0).Text = "Constant annual O&&M Cost for all years"
        FormatControl(OptOMC(1), CInt(612 * SFH), CInt(138 * SFH), 16, CInt(52 * SFV), "Arial", 9.75 * Math.Min(SFH, SFV), 0, 3)
        OptOMC(1).Text = "Varying  O&&M Cost for different years"
        chkOMECost.Left = OptOMC(0).Left + OptOMC(0).Width + CInt(2 * SFH)
        FrameOMECost.Left = chkOMECost.Left + chkOMECost.Width + CInt(2 * SFH)
        ' The block-estimate frame starts just below the height of the energy cost frame.
        FrameBlockEst.Top = FrameOMECost.Height + CInt(2 * SFV)
        For I = 0 To 1
            OptECost(I) = New System.Windows.Forms.RadioButton
            Me.Controls.Add(OptECost(I))
            OptECost(I).Parent = FrameOptECost
            OptECost(I).ForeColor = System.Drawing.SystemColors.ControlText
            AddHandler OptECost(I).CheckedChanged, AddressOf OptEcostClick
        Next I
        FormatControl(OptECost(0), 8, CInt(236 * SFH), 8, CInt(36 * SFV), "Arial", 9.75 * Math.Min(SFH, SFV), 0, 3)
        OptECost(0).Text = "Use built-in programme to calculate cost of energy consumption"
        FormatControl(OptECost(1), CInt(250 * SFH), CInt(200 * SFH), 8, CInt(36 * SFV), "Arial", 9.75 * Math.Min(SFH, SFV), 0, 3)
        OptECost(1).Text = "Directly enter operating cost of energy consumption"
        ' The frame width is the second button's right edge plus the first button's left margin,
        ' so both sides have equal margins; with SFH = 1 it is 250 + 200 + 8 = 458.
        FrameOptECost.Width = OptECost(1).Left + OptECost(1).Width + OptECost(0).Left
        If Iplant = 1 Then
            Me.Text = "Details of O&M Cost of Nuclear Power Plant"
            CmdStore_OMCost.Text = "Store components of O&&M Cost for NPP"
            CmdUpDB_OMCost.Text = "Update Database of O&&M Cost Components for NPP"
            ' ControlChars.Cr splits the label onto two lines.
            lbOMBlockEst.Text = "Routine O&&M" & ControlChars.Cr & "(% of total capital cost)"
        End If
        If Iplant = 2 Then
            Me.Text = "Details of O&M Cost of Hydrogen Generation Plant"
            CmdStore_OMCost.Text = "Store components of O&&M Cost for H2GP"
            CmdUpDB_OMCost.Text = "Update Database of O&&M Cost Components for H2GP"
            lbOMBlockEst.Text = "Other operation && maintainance" & ControlChars.Cr & "(% of total capital cost)"
        End If
        If Iplant = 3 Then
            Me.Text = "Details of O&M Cost of Hydrogen Transportation and Distribution"
            CmdStore_OMCost.Text = "Store components of O&&M Cost for H2T"
            CmdUpDB_OMCost.Text = "Update Database of O&&M Cost Components for H2T"
            lbOMBlockEst.Text = "Other operation && maintainance" & ControlChars.Cr & "(% of total capital cost)"
        End If
        If Iplant = 4 Then
            Me.Text = "Details of O&M Cost of Hydrogen Storage facility"
            CmdStore_OMCost.Text = "Store components of O&&M Cost for H2S"
            CmdUpDB_OMCost.Text = "Update Database of O&&M Cost Components for H2S"
            lbOMBlockEst.Text = "Other operation && maintainance" & ControlChars.Cr & "(% of total capital cost)"
        End If
        Fill_OMCost()
        ' The ReadCase test runs second, so if both flags are set the update button ends up
        ' hidden.
        If BuildNewCase Then CmdUpDB_OMCost.Visible = True
        If ReadCase Then CmdUpDB_OMCost.Visible = False
	End Sub
	''' <summary>
	''' Checked: the text box is locked and the caption is reset to the Enter/Edit text before
	''' CmdOMH2ParamClick is called, so that call always takes its show branch.
	''' </summary>
	Private Sub chkOMECost_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOMECost.CheckStateChanged
        '   Used when the checkbox chkOMECost is clicked
        If chkOMECost.CheckState = System.Windows.Forms.CheckState.Checked Then
            TxtOMEcost.Enabled = False
            cmdOMH2Param.Enabled = True
            cmdOMH2Param.Text = "Enter/Edit parameters affecting operating cost due to energy consumption"
            CmdOMH2ParamClick()
        ElseIf chkOMECost.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            TxtOMEcost.Enabled = True
            cmdOMH2Param.Enabled = False
            ' Unchecked: the cost is typed into the text box and the parameter frame is closed.
            If FrameOMH2.Visible Then FrameOMH2.Visible = False
        End If
        ' Passes the CheckState value, where Unchecked is 0, Checked is 1 and Indeterminate is 2.
        Set_OMECostVal(Iplant, chkOMECost.CheckState)
    End Sub
	''' <summary>
	''' Adds a sub-head to the year in OMYWIndex. The count is raised before the grid is
	''' re-formatted, and the code that follows writes into the last row, RowCount - 1, as the new
	''' sub-head. The grid is then saved back with Memorise_OMSHeads.
	''' </summary>
	Private Sub CmdAddOMHead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAddOMHead.Click
        '   Used when the CmdAddOMHead is clicked
        Dim subhead As String
        Dim CostH, CostHD, CostHE, CostHDH, CostHIH As Single
        Fill_OMCostDet_Sub(OMYWIndex)
        nshom(OMYWIndex) = nshom(OMYWIndex) + 1
        Format_OMCostDet_Sub(OMYWIndex)
        ' Cancel returns an empty string, which is stored as the description unchanged.
        subhead = InputBox("Enter description of sub-head", "Input box to enter sub-head description")
        FGOMSH.Item(0, FGOMSH.RowCount - 1).Value = subhead
        ' The reply is converted from String to Single. Cancel returns an empty string, and an
        ' empty or non-numeric reply is taken as 0.
        If Not Single.TryParse(InputBox("Enter cost of sub-head for the facility", "Input box to enter sub-head cost"), CostH) Then CostH = 0
        FGOMSH.Item(1, FGOMSH.RowCount - 1).Value = CostH
        ' The extra cost columns 2 to 5 are asked for only for the nuclear kind and only for
        ' enabled outputs; the column index is the NPPOthUtil index plus 1. And evaluates both
        ' operands.
        If Iplant = 1 And NPPOthUtil(1) = 1 Then
            If Not Single.TryParse(InputBox("Enter cost of sub-head for Electricity Generation", "Input box to enter sub-head cost"), CostHE) Then CostHE = 0
            FGOMSH.Item(2, FGOMSH.RowCount - 1).Value = CostHE
        End If
        If Iplant = 1 And NPPOthUtil(2) = 1 Then
            If Not Single.TryParse(InputBox("Enter cost of sub-head for Desalination", "Input box to enter sub-head cost"), CostHD) Then CostHD = 0
            FGOMSH.Item(3, FGOMSH.RowCount - 1).Value = CostHD
        End If
        If Iplant = 1 And NPPOthUtil(3) = 1 Then
            If Not Single.TryParse(InputBox("Enter cost of sub-head for District Heating", "Input box to enter sub-head cost"), CostHDH) Then CostHDH = 0
            FGOMSH.Item(4, FGOMSH.RowCount - 1).Value = CostHDH
        End If
        If Iplant = 1 And NPPOthUtil(4) = 1 Then
            If Not Single.TryParse(InputBox("Enter cost of sub-head for Industrical Heating", "Input box to enter sub-head cost"), CostHIH) Then CostHIH = 0
            FGOMSH.Item(5, FGOMSH.RowCount - 1).Value = CostHIH
        End If
        Memorise_OMSHeads(OMYWIndex)
        FGOMSH.ClearSelection()
    End Sub
	''' <summary>
	''' Toggles the year-wise grid by caption, so the "&amp;&amp;" strings here must match those
	''' assigned below.
	''' </summary>
	Private Sub cmdAnnualOM_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAnnualOM.Click
        Select Case cmdAnnualOM.Text
            Case "View/Edit yearwise O&&M Cost"
                ' Under the constant-cost option, the energy cost is brought up to date and the
                ' block estimate is recalculated before the year-wise grid is built. Parameters
                ' are formatted, filled, stored and calculated only under the built-in option, and
                ' the cost grid is refreshed whenever the energy cost checkbox value is 1.
                If OptOMC(0).Checked Then
                    If Iplant = 2 Then
                        If OMECostVal_H2GP = 1 Then
                            If OptECostCal_H2GP = 0 Then
                                Format_FGOMH2GParam()
                                Fill_FGOMH2GParam()
                                Store_FGOMH2GParam()
                                Calculate_OM_H2GCost()
                            End If
                            Format_FGOMH2GC()
                            Fill_FGOMH2GC()
                            Store_FGOMH2GC()
                        End If
                    ElseIf Iplant = 3 Then
                        If OMECostVal_H2T = 1 Then
                            If OptECostCal_H2T = 0 Then
                                Format_FGOMH2TParam()
                                Fill_FGOMH2TParam()
                                Store_FGOMH2TParam()
                                Calculate_OM_H2TCost()
                            End If
                            Format_FGOMH2TC()
                            Fill_FGOMH2TC()
                            Store_FGOMH2TC()
                        End If
                    ElseIf Iplant = 4 Then
                        If OMECostVal_H2S = 1 Then
                            If OptECostCal_H2S = 0 Then
                                Format_FGOMH2SParam()
                                Fill_FGOMH2SParam()
                                Store_FGOMH2SParam()
                                Calculate_OM_H2SCost()
                            End If
                            Format_FGOMH2SC()
                            Fill_FGOMH2SC()
                            Store_FGOMH2SC()
                        End If
                    End If
                    '**'Hide H2 parameter
                    If FrameOMH2Param.Visible Then CmdOMH2ParamClick()
                    Calculate_OMCost_BlockEst()
                End If
                ' The year-wise grid is re-formatted and refilled each time it is opened, so it
                ' shows the latest values.
                Format_OMCostDet()
                FormatControl(FGOMYW, FGOMYW.Left, FGOMYW.Width, FGOMYW.Top, FGOMYW.Height, "Arial", 8.5 * Math.Min(SFH, SFV), 0, 3)
                Fill_OMCostDet()
                '**'Display detailed form for OMCost
                FrameOMYW.Visible = True
                cmdAnnualOM.Text = "Hide yearwise O&&M Cost"
            Case "Hide yearwise O&&M Cost"
                ' The sub-head grid is saved before the year grid, then each open grid is hidden.
                If FrameOMIYD.Visible Then
                    Memorise_OMSHeads(OMYWIndex)
                    FrameOMIYD.Visible = False
                End If
                If FrameOMYW.Visible Then
                    Memorise_OMMHeads()
                    FrameOMYW.Visible = False
                End If
                cmdAnnualOM.Text = "View/Edit yearwise O&&M Cost"
        End Select
    End Sub
	''' <summary>
	''' Copies the sub-heads of the year in OMYWIndex to every year, then rebuilds each year's
	''' totals as the sum of its sub-head costs. For example, sub-heads of 1.5 and 2.25 give 3.75 in
	''' column 1 of every row.
	''' </summary>
	Private Sub CmdCopyDetails_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdCopyDetails.Click
        '   Used when the CmdCopyDetails is clicked
        Dim ih As Short
        Dim jh As Short
        ' The grid is saved first, so the copy uses the latest edits to the source year.
        Memorise_OMSHeads(OMYWIndex)
        For ih = 0 To FGOMYW.RowCount - 1
            nshom(ih) = nshom(OMYWIndex)
            ' The inner bound is the sub-head grid's row count, which is the source year's
            ' sub-head count.
            For jh = 0 To FGOMSH.RowCount - 1
                shomd(ih, jh) = shomd(OMYWIndex, jh)
                shomcost(ih, jh) = shomcost(OMYWIndex, jh)
                If Iplant = 1 Then
                    If NPPOthUtil(1) = 1 Then shomcost_ele(ih, jh) = shomcost_ele(OMYWIndex, jh)
                    If NPPOthUtil(2) = 1 Then shomcost_desal(ih, jh) = shomcost_desal(OMYWIndex, jh)
                    If NPPOthUtil(3) = 1 Then shomcost_dh(ih, jh) = shomcost_dh(OMYWIndex, jh)
                    If NPPOthUtil(4) = 1 Then shomcost_ih(ih, jh) = shomcost_ih(OMYWIndex, jh)
                End If
            Next jh
        Next ih
        For ih = 0 To FGOMYW.RowCount - 1
            ' Totals are reset to 0 before summing. The extra outputs are reset and summed only
            ' when their NPPOthUtil flag is set.
            mhomcost(ih) = 0
            If Iplant = 1 Then
                If NPPOthUtil(1) = 1 Then mhomcost_ele(ih) = 0
                If NPPOthUtil(2) = 1 Then mhomcost_desal(ih) = 0
                If NPPOthUtil(3) = 1 Then mhomcost_dh(ih) = 0
                If NPPOthUtil(4) = 1 Then mhomcost_ih(ih) = 0
            End If
            For jh = 0 To FGOMSH.RowCount - 1
                mhomcost(ih) = mhomcost(ih) + shomcost(ih, jh)
                If Iplant = 1 Then
                    If NPPOthUtil(1) = 1 Then mhomcost_ele(ih) = mhomcost_ele(ih) + shomcost_ele(ih, jh)
                    If NPPOthUtil(2) = 1 Then mhomcost_desal(ih) = mhomcost_desal(ih) + shomcost_desal(ih, jh)
                    If NPPOthUtil(3) = 1 Then mhomcost_dh(ih) = mhomcost_dh(ih) + shomcost_dh(ih, jh)
                    If NPPOthUtil(4) = 1 Then mhomcost_ih(ih) = mhomcost_ih(ih) + shomcost_ih(ih, jh)
                End If
            Next jh
        Next ih

        For ih = 0 To FGOMYW.RowCount - 1
            ' Values are rounded to two decimals for display only; the arrays keep full precision.
            FGOMYW.Item(1, ih).Value = Math.Round(mhomcost(ih), 2)
            If Iplant = 1 Then
                If NPPOthUtil(1) = 1 Then FGOMYW.Item(2, ih).Value = Math.Round(mhomcost_ele(ih), 2)
                If NPPOthUtil(2) = 1 Then FGOMYW.Item(3, ih).Value = Math.Round(mhomcost_desal(ih), 2)
                If NPPOthUtil(3) = 1 Then FGOMYW.Item(4, ih).Value = Math.Round(mhomcost_dh(ih), 2)
                If NPPOthUtil(4) = 1 Then FGOMYW.Item(5, ih).Value = Math.Round(mhomcost_ih(ih), 2)
            End If
        Next ih
        ' Marks the current kind as not stored, so closing the form takes the store path.
        If Iplant = 1 Then OMCStore_NPP = False
        If Iplant = 2 Then OMCStore_H2GP = False
        If Iplant = 3 Then OMCStore_H2T = False
        If Iplant = 4 Then OMCStore_H2S = False
    End Sub
	Private Sub CmdGonext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdGoNext.Click
		' Close raises FormClosed, which may call MessageD and store before the main page is
		' shown.
		Close()
		frmMainPage.Show()
	End Sub
	Private Sub CmdGoNextSymbol_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdGoNextSymbol.Click
		' Same as the go-next button: close, then show the main page.
		Close()
        frmMainPage.Show()
	End Sub
	Private Sub CmdHideSub_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdHideSub.Click
        '   Used in the click event of CmdHideSub
        Memorise_OMSHeads(OMYWIndex)
        FrameOMIYD.Visible = False
    End Sub
	Private Sub cmdHlpOMCostDet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHlpOMCostDet.Click
		' Opens the application help file at a fixed topic id.
		Help.ShowHelp(Me, helpfile, HelpNavigator.TopicId, "431")
	End Sub
	Private Sub cmdOMH2Param_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOMH2Param.Click
        '   Used when the cmdOMH2Param is clicked
        CmdOMH2ParamClick()
	End Sub
	''' <summary>
	''' Stores the O&amp;M data of the current kind only.
	''' </summary>
	Private Sub CmdStore_OMCost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdStore_OMCost.Click
        If Iplant = 1 Then Store_OM_NPP()
        If Iplant = 2 Then Store_OM_H2GP()
        If Iplant = 3 Then Store_OM_H2T()
        If Iplant = 4 Then Store_OM_H2S()
    End Sub
	''' <summary>
	''' Stores first, so the database update uses the values now on the form.
	''' </summary>
	Private Sub CmdUpDB_OMCost_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdUpDB_OMCost.Click
		If Iplant = 1 Then
			Store_OM_NPP()
			Update_NPP_OMDB()
		ElseIf Iplant = 2 Then 
			Store_OM_H2GP()
			Update_H2GP_OMDB()
		ElseIf Iplant = 3 Then 
			Store_OM_H2T()
			Update_H2T_OMDB()
		ElseIf Iplant = 4 Then 
			Store_OM_H2S()
			Update_H2S_OMDB()
		End If
	End Sub
	''' <summary>
	''' After an edit in the energy cost grid, the grid is stored, the displayed cost is refreshed
	''' in scientific format and the data is marked as not stored.
	''' </summary>
	Private Sub FGOMH2C_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGOMH2C.CellEndEdit
		If Iplant = 2 Then
			Store_FGOMH2GC()
            TxtOMEcost.Text = Format(OMECost_H2GP, "0.00E+00")
            OMCStore_H2GP = False
		ElseIf Iplant = 3 Then 
			Store_FGOMH2TC()
            TxtOMEcost.Text = Format(OMECost_H2T, "0.00E+00")
            OMCStore_H2T = False
		ElseIf Iplant = 4 Then 
			Store_FGOMH2SC()
            TxtOMEcost.Text = Format(OMECost_H2S, "0.00E+00")
            OMCStore_H2S = False
		End If
	End Sub
	''' <summary>
	''' After an edit to a parameter, the order is store, recalculate, refill the cost grid and then
	''' show the cost, so the text box gets the new value.
	''' </summary>
	Private Sub FGOMH2Param_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGOMH2Param.CellEndEdit
		If Iplant = 2 Then
			Store_FGOMH2GParam()
			Calculate_OM_H2GCost()
			Fill_FGOMH2GC()
            TxtOMEcost.Text = Format(OMECost_H2GP, "0.00E+00")
            OMCStore_H2GP = False
		ElseIf Iplant = 3 Then 
			Store_FGOMH2TParam()
			Calculate_OM_H2TCost()
			Fill_FGOMH2TC()
            TxtOMEcost.Text = Format(OMECost_H2T, "0.00E+00")
            OMCStore_H2T = False
		ElseIf Iplant = 4 Then 
			Store_FGOMH2SParam()
			Calculate_OM_H2SCost()
			Fill_FGOMH2SC()
            TxtOMEcost.Text = Format(OMECost_H2S, "0.00E+00")
            OMCStore_H2S = False
		End If
	End Sub
	''' <summary>
	''' Edits in the other-utilities grid only mark nuclear data as not stored; nothing is saved
	''' here.
	''' </summary>
	Private Sub FGOMOU_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGOMOU.CellEndEdit
        OMCStore_NPP = False
	End Sub
	Private Sub FGOMSH_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGOMSH.CellContentClick
        ' Header clicks have RowIndex -1 and are ignored.
        If e.RowIndex < 0 Then Exit Sub
        ' The last column acts as the delete control. The row is removed through
        ' Memorise_OMHeads_Post_SHDel, the count is lowered, and the grid is rebuilt, refilled and
        ' saved again.
        If e.ColumnIndex = FGOMSH.ColumnCount - 1 Then
            Memorise_OMHeads_Post_SHDel(OMYWIndex, e.RowIndex)
            nshom(OMYWIndex) = nshom(OMYWIndex) - 1
            Format_OMCostDet_Sub(OMYWIndex)
            Fill_OMCostDet_Sub(OMYWIndex)
            Memorise_OMSHeads(OMYWIndex)
        End If
        FGOMSH.ClearSelection()
    End Sub
	Private Sub FGOMSH_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGOMSH.CellEndEdit
        ' Every finished cell edit is saved at once for the current year.
        Memorise_OMSHeads(OMYWIndex)
        FGOMSH.ClearSelection()

    End Sub
	Private Sub FGOMYW_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGOMYW.CellContentClick
        If e.RowIndex < 0 Then Exit Sub
        ' The last column opens that year's sub-heads. A sub-head frame that is already open is
        ' saved for its old year before OMYWIndex changes, so switching years keeps its edits.
        If e.ColumnIndex = FGOMYW.ColumnCount - 1 Then
            If FrameOMIYD.Visible Then
                Memorise_OMSHeads(OMYWIndex)
                FrameOMIYD.Visible = False
            End If
            OMYWIndex = e.RowIndex
            ' The per-kind count arrays start at 1 while grid rows start at 0, so clicking row 2
            ' reads element 3.
            If Iplant = 1 Then nshom(OMYWIndex) = NSHOM_NPP(OMYWIndex + 1)
            If Iplant = 2 Then nshom(OMYWIndex) = NSHOM_H2GP(OMYWIndex + 1)
            If Iplant = 3 Then nshom(OMYWIndex) = NSHOM_H2T(OMYWIndex + 1)
            If Iplant = 4 Then nshom(OMYWIndex) = NSHOM_H2S(OMYWIndex + 1)
            Format_OMCostDet_Sub(OMYWIndex)
            FormatControl(FGOMSH, FGOMSH.Left, FGOMSH.Width, FGOMSH.Top, FGOMSH.Height, "Arial", 8.5 * Math.Min(SFH, SFV), 0, 3)
            Fill_OMCostDet_Sub(OMYWIndex)
            FrameOMIYD.Visible = True
            FGOMYW.ClearSelection()
            ' Sub-heads can be added or copied across years only under the varying-cost option.
            If OptOMC(0).Checked Then
                CmdAddOMHead.Visible = False
                CmdCopyDetails.Visible = False
            ElseIf OptOMC(1).Checked Then
                CmdAddOMHead.Visible = True
                CmdCopyDetails.Visible = True
            End If
        End If

    End Sub

End Class
