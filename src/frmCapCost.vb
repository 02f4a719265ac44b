' Runs the capital-cost page for whichever facility the shared Iplant value selects (1 nuclear
' plant, 2 hydrogen generation, 3 hydrogen transportation, 4 hydrogen storage). The user can give
' a total or specific cost and edit major- and sub-head cost breakdowns. The page also holds a
' construction cash-flow grid, transport or storage parameter grids and financing inputs. Load
' scales the fixed controls, builds the two cost-route radio buttons and fills the page from
' shared data; the check box and radio buttons then decide which inputs are shown. Many edits
' clear the facility's CCStore flag, and FormClosed uses that flag to offer a store before
' restoring the menu items Load hid.
Option Strict Off
Option Explicit On
Partial Public Class frmCapCost
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' The two radio buttons are created in frmCapCost_Load rather than declared as controls. The
    ''' index of the checked one is what OptCapCostClick passes on: 0 for the specific-cost or
    ''' in-built formulation route and 1 for the component-level route.
    ''' </summary>
    Public OptCapCost(1) As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' EquityFocus and DebtFocus record which percentage box the user entered last. Each
    ''' TextChanged handler updates the other box only when its own flag is set, so the write it
    ''' makes does not echo back and loop.
    ''' </summary>
    Public EquityFocus As Boolean
    Public DebtFocus As Boolean
    Private Sub CmdEditMultiplier_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Applies position, size and a new font in one call. The Short style and unit are cast
    ''' straight to FontStyle and GraphicsUnit, so callers passing 0 and 3 get a regular font
    ''' measured in points.
    ''' </summary>
    Private Sub FormatControl(ByVal Cntrl As System.Windows.Forms.Control, ByVal CntrlLeft As Short, ByVal CntrlWidth As Short, ByVal CntrlTop As Short, ByVal CntrlHeight As Short, ByVal CntrlFont As String, ByVal CntrlFontSize As Single, ByVal CntrlFontStyle As Short, ByVal CntrlFontUnit As Short)
        Cntrl.Top = CntrlTop
        Cntrl.Height = CntrlHeight
        Cntrl.Width = CntrlWidth
        Cntrl.Left = CntrlLeft
        Cntrl.Font = New System.Drawing.Font(CntrlFont, CntrlFontSize, CType(CntrlFontStyle, System.Drawing.FontStyle), CType(CntrlFontUnit, System.Drawing.GraphicsUnit))
    End Sub

    ''' <summary>
    ''' Runs on CheckedChanged of both radio buttons, so a switch fires it twice: once for the
    ''' button being cleared and once for the newly checked one. It finds the checked index, shows
    ''' the controls that route needs, passes the choice to Set_OptCapCostCal and marks the
    ''' facility's cost data unsaved.
    ''' </summary>
    Private Sub OptCapCostClick()
        Dim i As Short
        Dim k As Short
        ' If no button is checked, as after the check box clears both, i keeps its default 0 and
        ' the specific-cost branch below runs.
        For k = 0 To OptCapCost.Count - 1
            If OptCapCost(k).Checked = True Then i = k
        Next k
        ' Route 0 means specific cost for facilities 1 and 2 and the in-built formulation for 3
        ' and 4, matching the captions Load gives OptCapCost(0).
        If i = 0 Then
            'NOW FILL THE VALUES
            TxtSpCapCost.Visible = True
            lblSpCapCostCur.Visible = True
            lblSpCapCost.Visible = True
            cmdBCComp.Visible = False
            cmdBCCF.Visible = True
            ' Centres the unit label vertically on the description label: with heights 36 and 20,
            ' the unit label's top sits 8 below the description's top.
            lblSpCapCostCur.Top = lblSpCapCost.Top + 0.5 * (lblSpCapCost.Height - lblSpCapCostCur.Height)
            If Iplant = 1 Then 'NPP
                cmdParam.Visible = False
                TxtSpCapCost.Visible = True
                lblSpCapCost.Visible = True
                lblSpCapCostCur.Visible = True
                TxtSpCapCost.Enabled = True
                lblSpCapCost.Text = "Specific capital cost of nuclear power plant"
                lblSpCapCostCur.Text = Cur & "/MWth"
                ' NPPOthUtil(1) = 1 adds the electricity-fraction entry to the right of the unit
                ' label; otherwise the fraction controls stay hidden.
                If NPPOthUtil(1) = 1 Then
                    lblCCFractionEle.Text = "Capital cost fraction for electricity " & _
                        "generating infrastructure (%)"
                    lblCCFractionEle.Width = 220 * SFH
                    ' The fraction label follows straight after the unit label; the CInt(0 * SFH)
                    ' term adds nothing and keeps the scaled-gap pattern used elsewhere.
                    lblCCFractionEle.Left = lblSpCapCostCur.Left + lblSpCapCostCur.Width + _
                        CInt(0 * SFH)
                    lblCCFractionEle.Top = lblSpCapCost.Top + 0.5 * (lblSpCapCost.Height - _
                           lblCCFractionEle.Height)
                    lblCCFractionEle.Height = lblSpCapCost.Height
                    TxtCCFractionEle.Left = lblCCFractionEle.Left + lblCCFractionEle.Width
                    TxtCCFractionEle.Top = TxtSpCapCost.Top
                    TxtCCFractionEle.Visible = True
                    lblCCFractionEle.Visible = True
                Else
                    TxtCCFractionEle.Visible = False
                    lblCCFractionEle.Visible = False
                End If
                ' Derives the specific cost from the displayed total. Commas are stripped first
                ' because Val stops at the first character it cannot read, so "1,200,000" would
                ' give 1. With them removed, 1200000 divided by a Power_Th of 3000 gives 400,
                ' rounded to four decimals. Setting the text fires TxtSpCapCost_TextChanged, which
                ' recomputes TxtTCC from it while the check box is checked and option 0 is
                ' selected.
                TxtSpCapCost.Text = Math.Round(Val(Replace(TxtTCC.Text, ",", "")) / Power_Th, 4)
            ElseIf Iplant = 2 Then 'H2 Generation
                cmdParam.Visible = False
                TxtSpCapCost.Visible = True
                lblSpCapCost.Visible = True
                lblSpCapCostCur.Visible = True
                TxtSpCapCost.Enabled = True
                lblSpCapCost.Text = "Specific capital cost of hydrogen generation plant"
                lblSpCapCostCur.Text = Cur & "/kg of H2"
                TxtCCFractionEle.Visible = False
                lblCCFractionEle.Visible = False
                ' Same derivation, per unit of rated hydrogen capacity H2GenCap_Rated instead of
                ' thermal power.
                TxtSpCapCost.Text = Math.Round(Val(Replace(TxtTCC.Text, ",", "")) / (H2GenCap_Rated), 4)

            ElseIf Iplant = 3 Then 'H2 Transportation
                ' Transportation has no single specific cost; its total comes from the parameter
                ' grids opened by cmdParam, so the specific-cost row is hidden.
                cmdParam.Visible = True
                cmdParam.Text = "Enter/Edit Parameters for capital cost of hydrogen transportation"
                TxtSpCapCost.Visible = False
                lblSpCapCost.Visible = False
                lblSpCapCostCur.Visible = False
                TxtCCFractionEle.Visible = False
                lblCCFractionEle.Visible = False
            ElseIf Iplant = 4 Then 'H2 Facility
                ' Storage is laid out like transportation with its own caption; cmdParam_Click
                ' tells the two apart by Iplant and by this exact caption text.
                cmdParam.Visible = True
                cmdParam.Text = "Enter/Edit Parameters for capital cost of hydrogen storage"
                TxtSpCapCost.Visible = False
                lblSpCapCost.Visible = False
                lblSpCapCostCur.Visible = False
                TxtCCFractionEle.Visible = False
                lblCCFractionEle.Visible = False
            End If
        ElseIf i = 1 Then
            'NOW FILL THE VALUES
            If Iplant = 1 Then
                ' On the component route the specific-cost row is hidden, so the fraction label
                ' takes lblSpCapCost's left and top instead of sitting beside the unit label.
                If NPPOthUtil(1) = 1 Then
                    lblCCFractionEle.Text = "Capital cost fraction for electricity " & _
                        "generating infrastructure (%)"
                    lblCCFractionEle.Width = 220 * SFH
                    lblCCFractionEle.Left = lblSpCapCost.Left
                    lblCCFractionEle.Top = lblSpCapCost.Top
                    lblCCFractionEle.Height = lblSpCapCost.Height
                    TxtCCFractionEle.Left = lblCCFractionEle.Left + lblCCFractionEle.Width
                    TxtCCFractionEle.Top = TxtSpCapCost.Top
                    TxtCCFractionEle.Visible = True
                    lblCCFractionEle.Visible = True
                Else
                    TxtCCFractionEle.Visible = False
                    lblCCFractionEle.Visible = False
                End If
            Else
                TxtCCFractionEle.Visible = False
                lblCCFractionEle.Visible = False
            End If
            ' The component route swaps the specific-cost entry for the base-cost components
            ' button; the cash-flow button stays visible on both routes.
            TxtSpCapCost.Visible = False
            lblSpCapCostCur.Visible = False
            lblSpCapCost.Visible = False
            cmdBCComp.Visible = True
            cmdBCCF.Visible = True
            cmdParam.Visible = False
        End If
        ' Open major- and sub-head frames close on every route change; cmdBCComp reopens them.
        FrameCCMH.Visible = False
        FrameCCSH.Visible = False
        ' Passes the facility and chosen index to Set_OptCapCostCal. The check-box handler later
        ' re-checks the button indexed by OptCapCost_NPP, OptCapCost_H2GP, OptCapCost_H2T or
        ' OptCapCost_H2S.
        Call Set_OptCapCostCal(Iplant, i)
        ' Clearing the facility's CCStore flag makes FormClosed offer a store before the page
        ' goes.
        If Iplant = 1 Then CCStore_NPP = False
        If Iplant = 2 Then CCStore_H2GP = False
        If Iplant = 3 Then CCStore_H2T = False
        If Iplant = 4 Then CCStore_H2S = False
    End Sub

    ''' <summary>
    ''' Scales and places the fixed controls from design sizes, using SFH for horizontal measures
    ''' and SFV for vertical ones. Fonts take the smaller factor so text fits both ways: with SFH
    ''' 1.5 and SFV 1.2, a 9.75 font becomes 11.7. Many controls are placed from other controls'
    ''' final positions, so each must be sized before anything that reads it, and the order of the
    ''' blocks matters.
    ''' </summary>
    Public Sub Sizing_Control_CapCost()
        'variables to access the controls
        Dim pButtonCC As System.Windows.Forms.Button
        Dim pPanelCC As System.Windows.Forms.Panel
        Dim pLabelCC As System.Windows.Forms.Label
        Dim pTextBoxCC As System.Windows.Forms.TextBox
        Dim pGroupBoxCC As System.Windows.Forms.GroupBox
        Dim pCheckBoxCC As System.Windows.Forms.CheckBox
        '____________________________________________________________________
        'Unit changes over

        pButtonCC = CmdStore_CapCost
        ' A Font cannot be changed in place, so a new one is built keeping the name and style and
        ' scaling only the size.
        pButtonCC.Font = New System.Drawing.Font(pButtonCC.Font.Name, _
            CSng(9.75 * Math.Min(SFH, SFV)), pButtonCC.Font.Style)
        pButtonCC.Width = 154 * SFH
        pButtonCC.Height = 50 * SFV
        ' Bottom-aligns the store button at 95 percent of the form height less a 2-unit gap. Load
        ' maximises the form before calling this, so Me.Height is the maximised height.
        pButtonCC.Top = 0.95 * Me.Height - (pButtonCC.Height) - CInt(2 * SFV)
        pButtonCC = Nothing
        ' The update button reuses the store button's top and sits just right of it, so the store
        ' button must already be sized.
        pButtonCC = CmdUpDB_CapCost
        pButtonCC.Font = New System.Drawing.Font(pButtonCC.Font.Name, _
            CSng(9.75 * Math.Min(SFH, SFV)), pButtonCC.Font.Style)
        pButtonCC.Width = 154 * SFH
        pButtonCC.Height = 50 * SFV
        pButtonCC.Top = CmdStore_CapCost.Top
        pButtonCC.Left = CmdStore_CapCost.Left + CmdStore_CapCost.Width + CInt(2 * SFH)
        pButtonCC = Nothing
        ' FrameProceed continues the bottom row after the update button, which is why that button
        ' is placed first.
        pPanelCC = FrameProceed
        pPanelCC.Width = 625 * SFH
        pPanelCC.Left = CmdUpDB_CapCost.Left + CmdUpDB_CapCost.Width + CInt(2 * SFH)
        pPanelCC.Height = 50 * SFV
        pPanelCC.Top = CmdStore_CapCost.Top
        pPanelCC = Nothing
        pButtonCC = CmdGoNext
        pButtonCC.Font = New System.Drawing.Font(pButtonCC.Font.Name, _
            12 * Math.Min(SFH, SFV), pButtonCC.Font.Style)
        pButtonCC.Width = 576 * SFH
        pButtonCC.Height = 40 * SFV
        ' Centres the next-page button vertically inside FrameProceed, so FrameProceed's height is
        ' set before this line.
        pButtonCC.Top = (FrameProceed.Height - pButtonCC.Height) * 0.5
        pButtonCC = Nothing
        pButtonCC = CmdGoNextSymbol
        pButtonCC.Height = CmdGoNext.Height
        pButtonCC.Top = CmdGoNext.Top
        pButtonCC.Left = CmdGoNext.Left + CmdGoNext.Width
        pButtonCC = Nothing
        pButtonCC = cmdHlpCapCostDet
        pButtonCC.Font = New System.Drawing.Font(pButtonCC.Font.Name, 8 * _
            Math.Min(SFH, SFV), pButtonCC.Font.Style)
        pButtonCC.Height = 20 * SFV
        pButtonCC.Width = 66 * SFH
        pButtonCC = Nothing
        pLabelCC = lblTip
        pLabelCC.Font = New System.Drawing.Font(pLabelCC.Font.Name, 12 * _
            Math.Min(SFH, SFV), pLabelCC.Font.Style)
        pLabelCC.Width = 296 * SFH
        pLabelCC.Height = 25 * SFV
        ' Centres the tip label horizontally on the form.
        pLabelCC.Left = 0.5 * (Me.Width - pLabelCC.Width)
        pLabelCC = Nothing
        pLabelCC = lblMessage
        pLabelCC.Font = New System.Drawing.Font(pLabelCC.Font.Name, CSng(9.75 * _
            Math.Min(SFH, SFV)), pLabelCC.Font.Style)
        pLabelCC.Width = 242 * SFH
        pLabelCC.Height = 42 * SFV
        ' Right-aligns the message label with an 8-unit margin.
        pLabelCC.Left = Me.Width - pLabelCC.Width - CInt(8 * SFH)
        pLabelCC = Nothing
        pCheckBoxCC = chkCapCostCal
        pCheckBoxCC.Font = New System.Drawing.Font(pCheckBoxCC.Font.Name, _
            CSng(9.75 * Math.Min(SFH, SFV)), pCheckBoxCC.Font.Style)
        pCheckBoxCC.Width = 160 * SFH
        pCheckBoxCC.Height = 36 * SFV
        pCheckBoxCC = Nothing
        pLabelCC = lblSpCapCost
        pLabelCC.Font = New System.Drawing.Font(pLabelCC.Font.Name, _
            CSng(9.75 * Math.Min(SFH, SFV)), pLabelCC.Font.Style)
        pLabelCC.Width = 166 * SFH
        ' The specific-cost row starts directly under the check box; the text box and unit label
        ' below centre on this label's height.
        pLabelCC.Top = chkCapCostCal.Top + chkCapCostCal.Height + CInt(0 * SFV)
        pLabelCC.Height = 36 * SFV
        pLabelCC = Nothing
        pTextBoxCC = TxtSpCapCost
        pTextBoxCC.Font = New System.Drawing.Font(pTextBoxCC.Font.Name, CSng(9.75 * _
            Math.Min(SFH, SFV)), pTextBoxCC.Font.Style)
        pTextBoxCC.Left = lblSpCapCost.Left + lblSpCapCost.Width + CInt(0 * SFH)
        pTextBoxCC.Height = 22 * SFV
        pTextBoxCC.Top = lblSpCapCost.Top + 0.5 * (lblSpCapCost.Height - _
           pTextBoxCC.Height)
        pTextBoxCC = Nothing
        pLabelCC = lblSpCapCostCur
        pLabelCC.Font = New System.Drawing.Font(pLabelCC.Font.Name, CSng(9.75 * _
            Math.Min(SFH, SFV)), pLabelCC.Font.Style)
        pLabelCC.Width = 86 * SFH
        pLabelCC.Height = 20 * SFV
        pLabelCC.Left = TxtSpCapCost.Left + TxtSpCapCost.Width + CInt(0 * SFH)
        pLabelCC.Top = lblSpCapCost.Top + 0.5 * (lblSpCapCost.Height - _
            pLabelCC.Height)
        pLabelCC = Nothing
        pGroupBoxCC = FrameOptforBCDet
        pGroupBoxCC.Font = New System.Drawing.Font(pGroupBoxCC.Font.Name, CSng(9.75 * _
            Math.Min(SFH, SFV)), pGroupBoxCC.Font.Style)
        pGroupBoxCC.Width = 600 * SFH
        pGroupBoxCC.Height = 142 * SFV
        pGroupBoxCC = Nothing
        pLabelCC = lblTotalCapCost
        pLabelCC.Font = New System.Drawing.Font(pLabelCC.Font.Name, CSng(11.25 * _
            Math.Min(SFH, SFV)), pLabelCC.Font.Style)
        pLabelCC.Width = 362 * SFH
        pLabelCC.Height = 42 * SFV
        ' Bottom-aligns the total label inside FrameOptforBCDet with a 6-unit margin; TxtTCC and
        ' lblNote then centre on it and follow it to the right.
        pLabelCC.Top = FrameOptforBCDet.Height - pLabelCC.Height - CInt(6 * SFV)
        pLabelCC = Nothing
        pTextBoxCC = TxtTCC
        pTextBoxCC.Font = New System.Drawing.Font(pTextBoxCC.Font.Name, CSng(11.25 * _
            Math.Min(SFH, SFV)), pTextBoxCC.Font.Style)
        pTextBoxCC.Width = 150 * SFH
        pTextBoxCC.Height = 24 * SFV
        pTextBoxCC.Top = lblTotalCapCost.Top + 0.5 * (lblTotalCapCost.Height - _
            pTextBoxCC.Height)
        pTextBoxCC.Left = lblTotalCapCost.Left + lblTotalCapCost.Width + CInt(6 * SFH)
        pTextBoxCC = Nothing

        pLabelCC = lblNote
        pLabelCC.Font = New System.Drawing.Font(pLabelCC.Font.Name, 12 * _
            Math.Min(SFH, SFV), pLabelCC.Font.Style)
        pLabelCC.Left = TxtTCC.Left + TxtTCC.Width + CInt(4 * SFH)
        pLabelCC.Width = 56 * SFH
        pLabelCC.Height = 24 * SFV
        pLabelCC.Top = lblTotalCapCost.Top + 0.5 * (lblTotalCapCost.Height - _
                pLabelCC.Height)
        pLabelCC = Nothing

        '____________________________________________________________
        pLabelCC = lblCCFractionEle
        ' Only the fraction label's font is set here; its position is set in OptCapCostClick,
        ' where it depends on the chosen route.
        pLabelCC.Font = New System.Drawing.Font(pLabelCC.Font.Name, CSng(9.75 * _
            Math.Min(SFH, SFV)), pLabelCC.Font.Style)
        pLabelCC = Nothing
        pGroupBoxCC = FrameFinOpt
        ' FrameFinOpt takes FrameOptforBCDet's top and height and sits to its right, forming the
        ' second column of the top band.
        pGroupBoxCC.Left = FrameOptforBCDet.Left + _
            FrameOptforBCDet.Width
        pGroupBoxCC.Width = 372 * SFH
        pGroupBoxCC.Height = FrameOptforBCDet.Height
        pGroupBoxCC.Top = FrameOptforBCDet.Top
        pGroupBoxCC = Nothing
        ' The debt/equity, borrowing and tax frames are laid left to right inside the financing
        ' frame, and the last two take this frame's top and height.
        pGroupBoxCC = FrameDbtEqt
        pGroupBoxCC.Left = 4 * SFH
        pGroupBoxCC.Width = 90 * SFH
        pGroupBoxCC.Height = 74 * SFV
        pGroupBoxCC.Top = 26 * SFV
        pGroupBoxCC = Nothing
        ' Reparenting the caption label into its frame makes its coordinates relative to that
        ' frame. The vbCr breaks put the ratio heading and the two percent marks on separate lines
        ' above the boxes.
        With lblDbtEqt
            .Parent = FrameDbtEqt
            .Width = FrameDbtEqt.Width - CInt(8 * SFH)
            .Left = 0.5 * (FrameDbtEqt.Width - .Width)
            .Top = 8
            .Height = FrameDbtEqt.Height - CInt(12 * SFH)
            .Text = "Equity :  Debt " & vbCr & "%        %" & vbCr & ":"
            .Font = New System.Drawing.Font(.Font.Name, CSng(9.75 * Math.Min(SFH, SFV)), _
                .Font.Style)
        End With
        With TxtDbt
            .Width = 34 * SFH
            .Height = 26 * SFV
            .Top = FrameDbtEqt.Height - .Height - CInt(8 * SFV)
            ' Centres the debt box on three quarters of the frame width and the equity box below
            ' on one quarter. With a frame width of 90 and a box width of 34, the debt box's left
            ' is 67.5 - 17 = 50.5 and the equity box's is 22.5 - 17 = 5.5.
            .Left = 0.75 * FrameDbtEqt.Width - 0.5 * .Width
            .Font = New System.Drawing.Font(.Font.Name, 12 * Math.Min(SFH, SFV), _
                .Font.Style)
        End With
        With TxtEqt
            .Width = TxtDbt.Width
            .Height = TxtDbt.Height
            .Top = TxtDbt.Top
            .Left = 0.25 * FrameDbtEqt.Width - 0.5 * .Width
            .Font = New System.Drawing.Font(.Font.Name, 12 * Math.Min(SFH, SFV), _
                .Font.Style)
        End With
        pGroupBoxCC = FrameBorrowInt
        pGroupBoxCC.Left = FrameDbtEqt.Left + FrameDbtEqt.Width
        pGroupBoxCC.Width = 208 * SFH
        pGroupBoxCC.Height = FrameDbtEqt.Height
        pGroupBoxCC.Top = FrameDbtEqt.Top
        pGroupBoxCC = Nothing
        With lblBorrowInt
            .Parent = FrameBorrowInt
            .Width = FrameBorrowInt.Width - CInt(4 * SFH)
            .Left = 0.5 * (FrameBorrowInt.Width - .Width)
            .Top = 8
            .Height = FrameBorrowInt.Height - CInt(12 * SFH)
            .Text = "Market Borrowings" & vbCr & _
                "Int. Rate (%)            Return period (yrs)"
            .Font = New System.Drawing.Font(.Font.Name, CSng(9.75 * Math.Min(SFH, SFV)), _
                .Font.Style)
        End With
        With TxtBorrowInt
            .Width = 34 * SFH
            .Height = 26 * SFV
            .Top = FrameBorrowInt.Height - .Height - CInt(6 * SFV)
            ' The interest box is centred at one quarter of the frame width and the return-period
            ' box at three quarters, under the two headings in lblBorrowInt.
            .Left = 0.25 * FrameBorrowInt.Width - 0.5 * .Width
            .Font = New System.Drawing.Font(.Font.Name, 12 * Math.Min(SFH, SFV), _
                .Font.Style)
        End With
        With TxtBorrowretYrs
            .Width = TxtBorrowInt.Width
            .Height = TxtBorrowInt.Height
            .Top = TxtBorrowInt.Top
            .Left = 0.75 * FrameBorrowInt.Width - 0.5 * .Width
            .Font = New System.Drawing.Font(.Font.Name, 12 * Math.Min(SFH, SFV), _
                .Font.Style)
        End With
        pGroupBoxCC = FrameTaxRate
        pGroupBoxCC.Left = FrameBorrowInt.Left + FrameBorrowInt.Width
        pGroupBoxCC.Width = 66 * SFH
        pGroupBoxCC.Height = FrameDbtEqt.Height
        pGroupBoxCC.Top = FrameDbtEqt.Top
        pGroupBoxCC = Nothing
        ' ChkRealRates gets a scaled left, width and font; its top is left as it was.
        ChkRealRates.Left = 171 * SFH
        ChkRealRates.Font = New System.Drawing.Font(ChkRealRates.Font.Name, CSng(9.75 * _
            Math.Min(SFH, SFV)), ChkRealRates.Font.Style)
        ChkRealRates.Width = 140 * SFH
        With lblTaxRate
            .Parent = FrameTaxRate
            .Width = FrameTaxRate.Width - CInt(8 * SFH)
            .Left = 0.5 * (FrameTaxRate.Width - .Width)
            .Top = 8
            .Height = FrameTaxRate.Height - CInt(12 * SFH)
            .Text = "Tax Rate (%)"
            .Font = New System.Drawing.Font(.Font.Name, CSng(9.75 * Math.Min(SFH, SFV)), _
                .Font.Style)
        End With
        With TxtTaxRate
            .Width = 34 * SFH
            .Height = 26 * SFV
            .Top = FrameTaxRate.Height - .Height - CInt(4 * SFV)
            .Left = 0.5 * (FrameTaxRate.Width - .Width)
            .Font = New System.Drawing.Font(.Font.Name, 12 * Math.Min(SFH, SFV), _
                .Font.Style)
        End With
        With cmdBCCF
            .Font = New System.Drawing.Font(.Font.Name, CSng(9.75 * Math.Min(SFH, SFV)), _
                .Font.Style)
            .Left = FrameDbtEqt.Left
            .Width = 134 * SFH
            .Height = 40 * SFV
            ' Bottom-aligns the cash-flow button inside FrameFinOpt. FrameDepPeriod then centres
            ' on this button, so the button is placed first.
            .Top = FrameFinOpt.Height - .Height - CInt(2 * SFV)
        End With
        pGroupBoxCC = FrameDepPeriod
        pGroupBoxCC.Width = 204 * SFH
        ' Right-aligns the depreciation frame inside FrameFinOpt with a 4-unit margin.
        pGroupBoxCC.Left = FrameFinOpt.Width - pGroupBoxCC.Width - CInt(4 * SFH)
        pGroupBoxCC.Height = 40 * SFV
        pGroupBoxCC.Top = cmdBCCF.Top + 0.5 * (cmdBCCF.Height - _
                    FrameDepPeriod.Height)
        pGroupBoxCC.Font = New System.Drawing.Font(pGroupBoxCC.Font.Name, _
            CSng(8.25 * Math.Min(SFH, SFV)), pGroupBoxCC.Font.Style)
        pGroupBoxCC = Nothing
        With lblDepPeriod
            .Parent = FrameDepPeriod
            .Left = 4 * SFH
            .Width = 150 * SFH
            .Height = 20 * SFV
            ' Adds 8 scaled units before halving, which pushes the label and box below the
            ' group-box caption. With a frame height of 40, that offset and a label height of 20,
            ' the top is 14.
            .Top = 0.5 * (FrameDepPeriod.Height + CInt(8 * SFV) - .Height)
            .Text = "Depreciation period (yrs):"
            .Font = New System.Drawing.Font(.Font.Name, CSng(9.75 * Math.Min(SFH, SFV)), _
                .Font.Style)
        End With
        With TxtDepPeriod
            .Width = 34 * SFH
            .Height = 26 * SFV
            .Top = 0.5 * (FrameDepPeriod.Height + CInt(8 * SFV) - .Height)
            .Left = FrameDepPeriod.Width - .Width - CInt(4 * SFH)
            .Font = New System.Drawing.Font(.Font.Name, 12 * Math.Min(SFH, SFV), _
                .Font.Style)
        End With

        'Left column: MH, SH and Parameters
        'NOW SET SIZE OF FMH AND FSH ..............................
        pGroupBoxCC = FrameCCMH
        ' The head frames go 6 units below the top band; the sub-head frame sits right of the
        ' major-head frame with the same top and height.
        pGroupBoxCC.Top = FrameOptforBCDet.Top + FrameOptforBCDet.Height + _
            CInt(6 * SFV)
        pGroupBoxCC.Width = 538 * SFH
        pGroupBoxCC.Height = 402 * SFV
        pGroupBoxCC.Left = FrameOptforBCDet.Left
        pGroupBoxCC = Nothing
        pButtonCC = CmdAddMainHead
        pButtonCC.Width = 126 * SFH
        pButtonCC.Height = 26 * SFV
        pButtonCC = Nothing
        pGroupBoxCC = FrameCCSH
        pGroupBoxCC.Left = FrameCCMH.Left + FrameCCMH.Width + CInt(6 * SFH)
        pGroupBoxCC.Top = FrameCCMH.Top
        pGroupBoxCC.Width = 458 * SFH
        pGroupBoxCC.Height = FrameCCMH.Height
        pGroupBoxCC = Nothing
        pButtonCC = CmdHideSub
        pButtonCC.Width = 204 * SFH
        pButtonCC.Height = 26 * SFV
        pButtonCC = Nothing
        pButtonCC = CmdAddSubHead
        ' CmdAddSubHead follows CmdHideSub, so CmdHideSub is sized first.
        pButtonCC.Left = CmdHideSub.Left + CmdHideSub.Width + CInt(6 * SFH)
        pButtonCC.Width = 110 * SFH
        pButtonCC.Height = 26 * SFV
        pButtonCC = Nothing

    End Sub

    ''' <summary>
    ''' Offers a store only when the open facility's CCStore flag is false. MessageD receives pt and
    ''' the caption, and StoreData is read after it returns to decide whether the facility's store
    ''' runs. The four menu items are shown again whichever facility was open, undoing what Load
    ''' hid.
    ''' </summary>
    Private Sub frmCapCost_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If Iplant = 1 Then
            If CCStore_NPP = False Then
                Call MessageD(pt, "Capital cost")
                If StoreData Then Call Store_CapCost_NPP()
            End If
        ElseIf Iplant = 2 Then
            If CCStore_H2GP = False Then
                Call MessageD(pt, "Capital cost")
                If StoreData Then Call Store_CapCost_H2GP()
            End If
        ElseIf Iplant = 3 Then
            If CCStore_H2T = False Then
                Call MessageD(pt, "Capital cost")
                If StoreData Then Call Store_CapCost_H2T()
            End If
        ElseIf Iplant = 4 Then
            If CCStore_H2S = False Then
                Call MessageD(pt, "Capital cost")
                If StoreData Then Call Store_CapCost_H2S()
            End If
        End If

        MDIMainHEEP.mnuCCNPP.Visible = True
        MDIMainHEEP.mnuCCH2GP.Visible = True
        MDIMainHEEP.mnuCCH2T.Visible = True
        MDIMainHEEP.mnuCCH2S.Visible = True
    End Sub
    ''' <summary>
    ''' The form becomes an MDI child and is maximised before sizing, because sizing reads Me.Width
    ''' and Me.Height. The menu item for this facility is hidden while the page is open; FormClosed
    ''' shows it again.
    ''' </summary>
    Private Sub frmCapCost_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Short
        Me.MdiParent = MDIMainHEEP
        Me.WindowState = Windows.Forms.FormWindowState.Maximized
        Call Sizing_Control_CapCost()
        If Iplant = 1 Then MDIMainHEEP.mnuCCNPP.Visible = False
        If Iplant = 2 Then MDIMainHEEP.mnuCCH2GP.Visible = False
        If Iplant = 3 Then MDIMainHEEP.mnuCCH2T.Visible = False
        If Iplant = 4 Then MDIMainHEEP.mnuCCH2S.Visible = False
        ' The buttons are created after sizing, so FormatControl gives them their own scaled
        ' bounds and font. Each is added to Me.Controls, then reparented to FrameOptforBCDet, so
        ' its coordinates are relative to that frame, and both CheckedChanged events go to
        ' OptCapCostClick.
        For i = 0 To 1 '1 for total capital cost of NPP and components capital cost of NPP
            OptCapCost(i) = New Windows.Forms.RadioButton
            Me.Controls.Add(OptCapCost(i))
            With OptCapCost(i)
                .Parent = FrameOptforBCDet
                .ForeColor = System.Drawing.SystemColors.ControlText
            End With
            AddHandler OptCapCost(i).CheckedChanged, AddressOf OptCapCostClick
        Next i
        FormatControl(OptCapCost(0), 178 * SFH, 280 * SFH, 16 * SFV, 44 * SFV, "Arial", 9.75 * Math.Min(SFH, SFV), 0, 3)
        ' The two conditions give each Iplant value from 1 to 4 exactly one caption for
        ' OptCapCost(0).
        If Iplant < 3 Then OptCapCost(0).Text = "Use Specific Cost (Cost for unit capacity)"
        If Iplant > 2 Then OptCapCost(0).Text = "Use in-built formulation for total base cost calculation"
        FormatControl(OptCapCost(1), 464 * SFH, 120 * SFH, 16 * SFV, 44 * SFV, "Arial", 9.75 * Math.Min(SFH, SFV), 0, 3)
        OptCapCost(1).Text = "Use component level details"
        ' The page takes its own facility's heads, so a store without opening them keeps them.
        Call Apply_CCMH(Iplant)
        Call Apply_CCSH(Iplant)
        ' Fill_CapCost runs after the facility's heads are applied, and both head frames are
        ' hidden afterwards, so the page opens with neither head grid shown.
        Call Fill_CapCost()
        FrameBCCF.Text = "Base Cost Cash Flow" & vbCr & "during construction"
        FrameCCMH.Visible = False
        FrameCCSH.Visible = False
        ' The database update button follows the case mode: shown when building a new case and
        ' hidden when reading one. If neither flag is set, its existing visibility stands.
        If BuildNewCase Then CmdUpDB_CapCost.Visible = True
        If ReadCase Then CmdUpDB_CapCost.Visible = False
    End Sub
    ''' <summary>
    ''' Checking the box shows both routes and re-checks the route stored for this facility, which
    ''' fires OptCapCostClick to lay out the page. Unchecking clears both buttons, which also fires
    ''' OptCapCostClick, then overrides that layout for a direct total entry. CShort of the
    ''' CheckState passes 0 for Unchecked and 1 for Checked to Set_CapCostVal.
    ''' </summary>
    Private Sub chkCapCostCal_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCapCostCal.CheckStateChanged
        If chkCapCostCal.CheckState = System.Windows.Forms.CheckState.Checked Then
            OptCapCost(0).Visible = True
            OptCapCost(1).Visible = True
            ' OptCapCost_NPP and its siblings are used as array indexes here, so each must be 0 or
            ' 1.
            If Iplant = 1 Then OptCapCost(OptCapCost_NPP).Checked = True
            If Iplant = 2 Then OptCapCost(OptCapCost_H2GP).Checked = True
            If Iplant = 3 Then OptCapCost(OptCapCost_H2T).Checked = True
            If Iplant = 4 Then OptCapCost(OptCapCost_H2S).Checked = True
        ElseIf chkCapCostCal.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            OptCapCost(0).Checked = False
            OptCapCost(1).Checked = False
            OptCapCost(0).Visible = False
            OptCapCost(1).Visible = False
            If Iplant = 1 Then
                lblSpCapCost.Text = "Capital cost of nuclear power plant"
            ElseIf Iplant = 2 Then
                lblSpCapCost.Text = "Capital cost of hydrogen generation plant"
            ElseIf Iplant = 3 Then
                lblSpCapCost.Text = "Capital cost of hydrogen transportation"
            ElseIf Iplant = 4 Then
                lblSpCapCost.Text = "Capital cost of hydrogen storage facility"
            End If
            ' The unit label shows Cur with no per-unit suffix because the box now holds a total
            ' rather than a specific cost.
            lblSpCapCostCur.Text = Cur
            lblSpCapCost.Visible = True
            lblSpCapCostCur.Visible = True
            TxtSpCapCost.Visible = True
            cmdParam.Visible = False
        End If ' 1
        'NOW FILL THE VALUES
        If chkCapCostCal.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            ' Writing the stored total into TxtSpCapCost fires its TextChanged. With the box
            ' unchecked, that handler leaves TxtTCC alone and only clears the CCStore flag.
            If Iplant = 1 Then TxtSpCapCost.Text = TotalCC_NPP
            If Iplant = 2 Then TxtSpCapCost.Text = TotalCC_H2GP
            If Iplant = 3 Then TxtSpCapCost.Text = TotalCC_H2T
            If Iplant = 4 Then TxtSpCapCost.Text = TotalCC_H2S
        End If '1
        Call Set_CapCostVal(Iplant, CShort(chkCapCostCal.CheckState))
    End Sub
    ''' <summary>
    ''' The major-head count grows first, and the new entry's sub-head count and cost at index nmhcc
    ''' - 1 are zeroed before Format_CapCostDet runs. The description goes both to the grid's last
    ''' row and to mhccd at the same index. InputBox returns an empty string on Cancel, so a
    ''' cancelled prompt still adds an unnamed head.
    ''' </summary>
    Private Sub CmdAddMainHead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAddMainHead.Click
        Dim pstring As String
        nmhcc = nmhcc + 1
        nshcc(nmhcc - 1) = 0
        mhcccost(nmhcc - 1) = 0
        Call Format_CapCostDet()
        pstring = InputBox("Enter description of major head", _
            "Input box to enter major head description")
        FGCCMH.Item(0, FGCCMH.RowCount - 1).Value = pstring
        mhccd(nmhcc - 1) = pstring
        FGCCMH.ClearSelection()
    End Sub
    ''' <summary>
    ''' Fill_CapCostDet_Sub runs for the selected head before its sub-head count grows, and
    ''' Format_CapCostDet_Sub after. The new description and price go into the grid's last row
    ''' before Memorise_CCSHeads is called for the same MHIndex, so MHIndex must name the head whose
    ''' sub-head frame is open.
    ''' </summary>
    Private Sub CmdAddSubHead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAddSubHead.Click
        Dim pstring As String
        Dim pPrice As Single
        Call Fill_CapCostDet_Sub(MHIndex)
        nshcc(MHIndex) = nshcc(MHIndex) + 1
        pstring = InputBox("Enter description of sub-head", _
            "Input box to enter sub-head description")
        Call Format_CapCostDet_Sub(MHIndex)
        FGCCSH(0, FGCCSH.RowCount - 1).Value = pstring
        ' The returned string converts to Single. A blank entry, including Cancel, or a
        ' non-numeric entry is taken as 0.
        If Not Single.TryParse(InputBox("Enter cost of sub-head", "Input box to enter " & _
            "sub-head cost"), pPrice) Then pPrice = 0
        FGCCSH(1, FGCCSH.RowCount - 1).Value = pPrice
        Call Memorise_CCSHeads(MHIndex)
        FGCCSH.ClearSelection()
    End Sub
    ''' <summary>
    ''' Both captions compared here must match the texts this handler and cmdBCComp_Click assign, or
    ''' neither branch runs. Opening hides the head frames, gives the grid and frame the scaled
    ''' Arial font, then formats and fills the grid. It also resets cmdBCComp's caption to match the
    ''' head frames it just closed.
    ''' </summary>
    Private Sub cmdBCCF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBCCF.Click
        If cmdBCCF.Text = "Show/Edit Base cost Cash flow" Then
            FrameCCMH.Visible = False
            FrameCCSH.Visible = False
            FrameBCCF.Visible = True
            Call FormatControl(FGBCCF, FGBCCF.Left, FGBCCF.Width, FGBCCF.Top, FGBCCF.Height, "Arial", 9.75 * Math.Min(SFH, SFV), 0, 3)
            Call FormatControl(FrameBCCF, FrameBCCF.Left, FrameBCCF.Width, FrameBCCF.Top, FrameBCCF.Height, "Arial", 9.75 * Math.Min(SFH, SFV), 0, 3)
            Call Format_BCCFDet()
            Call Fill_BCCFDet()
            cmdBCCF.Text = "Hide Base cost Cash flow"
            cmdBCComp.Text = "View/Edit Base Cost Components"
        ElseIf cmdBCCF.Text = "Hide Base cost Cash flow" Then
            FrameBCCF.Visible = False
            ' The frame is hidden and the caption reset before the row check below. With
            ' construction start 0 and operation start 5, the grid must hold 6 rows to be stored.
            cmdBCCF.Text = "Show/Edit Base cost Cash flow"
            ' The grid is stored only when it has the rows Format_BCCFDet gives this page's
            ' facility, one per year from construction start to operation start inclusive.
            If FGBCCF.RowCount = Choose(Iplant, Y_OpStart_NPP - Y_ConsStart_NPP, Y_OpStart_H2GP - Y_ConsStart_H2GP, Y_OpStart_H2T - Y_ConsStart_H2T, Y_OpStart_H2GP - Y_ConsStart_H2GP) + 1 Then Call Store_FGBCCFDet()

        End If
    End Sub
    ''' <summary>
    ''' Opening reapplies the facility's major and sub-heads, then formats, fills and shows the
    ''' major-head grid after closing the cash-flow frame. Hiding memorises the open sub-head grid
    ''' under MHIndex first and the major-head grid second.
    ''' </summary>
    Private Sub cmdBCComp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBCComp.Click

        If cmdBCComp.Text = "View/Edit Base Cost Components" Then
            FrameBCCF.Visible = False
            Call Apply_CCMH(Iplant)
            Call Apply_CCSH(Iplant)
            Call Format_CapCostDet()
            Call FormatControl(FGCCMH, FGCCMH.Left, FGCCMH.Width, FGCCMH.Top, FGCCMH.Height, "Arial", 9.75 * Math.Min(SFH, SFV), 0, 3)
            Call Fill_CapCostDet()
            FrameCCMH.Visible = True
            cmdBCComp.Text = "Hide Base Cost Components"
            cmdBCCF.Text = "Show/Edit Base cost Cash flow"
        ElseIf cmdBCComp.Text = "Hide Base Cost Components" Then
            If FrameCCSH.Visible = True Then
                Call Memorise_CCSHeads(MHIndex)
                FrameCCSH.Visible = False
            End If
            If FrameCCMH.Visible = True Then
                Call Memorise_CCMHeads()
                FrameCCMH.Visible = False
            End If
            cmdBCComp.Text = "View/Edit Base Cost Components"
        End If
    End Sub

    ''' <summary>
    ''' Close raises FormClosed, with its possible store prompt, before the main page is shown.
    ''' </summary>
    Private Sub CmdGonext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdGoNext.Click
        Me.Close()
        frmMainPage.Show()
    End Sub

    Private Sub CmdGoNextSymbol_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdGoNextSymbol.Click
        Me.Close()
        frmMainPage.Show()
    End Sub

    Private Sub CmdHideSub_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdHideSub.Click
        Call Memorise_CCSHeads(MHIndex)
        FrameCCSH.Visible = False
    End Sub
    ''' <summary>
    ''' Both help buttons open a topic in helpfile by topic id.
    ''' </summary>
    Private Sub CmdHlpBCCF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdHlpBCCF.Click
        Help.ShowHelp(Me, helpfile, HelpNavigator.TopicId, "423")
    End Sub
    Private Sub cmdHlpCapCostDet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHlpCapCostDet.Click
        Help.ShowHelp(Me, helpfile, HelpNavigator.TopicId, "42")
    End Sub
    ''' <summary>
    ''' Toggles the parameter frame for transportation or storage by cmdParam's caption. Each click
    ''' formats both grids at the scaled font, fills the parameter grid, shows FrameCC and stores
    ''' the parameters before computing. Opening computes the selected method's part costs, fills
    ''' and stores the cost grid and recomputes the total; closing only recomputes the total and
    ''' hides the frame. Either way TxtTCC shows the new total, and both grids end at a fixed
    ''' 8.5-point font.
    ''' </summary>
    Private Sub cmdParam_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdParam.Click
        Call FormatControl(FGCCParam, FGCCParam.Left, FGCCParam.Width, FGCCParam.Top, FGCCParam.Height, "Arial", 9.75 * Math.Min(SFH, SFV), 0, 3)
        Call FormatControl(FGCCC, FGCCC.Left, FGCCC.Width, FGCCC.Top, FGCCC.Height, "Arial", 9.75 * Math.Min(SFH, SFV), 0, 3)
        Call Format_FGCCParam()
        Call Fill_FGCCParam()
        Call Format_FGCCC()
        FrameCC.Visible = True
        If Iplant = 4 Then 'Store 
            Call Store_FGCCH2SParam()

            If cmdParam.Text = "Enter/Edit Parameters for capital cost of hydrogen storage" Then
                ' H2StoreMethod picks the part calculations. 0 runs the Comp and Tank pair, 1 the
                ' Liq and Dew pair, and 2 Calculate_CapCost_HydStore; any other value computes no
                ' part before the total.
                If H2StoreMethod = 0 Then 'Storage Tank
                    Call Calculate_CapCost_H2StoreComp()
                    Call Calculate_CapCost_H2StoreTank()
                ElseIf H2StoreMethod = 1 Then 'Liquefied Storage
                    Call Calculate_CapCost_H2StoreLiq()
                    Call Calculate_CapCost_H2StoreDew()

                ElseIf H2StoreMethod = 2 Then 'Hydrogen Storage in Metal Hydride
                    Call Calculate_CapCost_HydStore()

                End If
                Call Fill_FGCCC()
                Call Store_FGCCH2SC()
                Call Calculate_TotalCC_H2S()
                cmdParam.Text = "Hide Parameters for capital cost of hydrogen storage"
            ElseIf cmdParam.Text = "Hide Parameters for capital cost of hydrogen storage" Then
                Call Calculate_TotalCC_H2S()
                FrameCC.Visible = False
                cmdParam.Text = "Enter/Edit Parameters for capital cost of hydrogen storage"
            End If
            ' "#,#.####" groups thousands and keeps up to four decimals, so 1234567.891 shows as
            ' "1,234,567.891".
            TxtTCC.Text = TotalCC_H2S.ToString("#,#.####")
        ElseIf Iplant = 3 Then 'Transportation
            Call Store_FGCCH2TParam()
            If cmdParam.Text = "Enter/Edit Parameters for capital cost of hydrogen transportation" Then
                ' H2TTy 0 runs the TPLComp and Pipe pair and 1 runs Calculate_CapCost_H2TVeh;
                ' other values compute no part before the total.
                If H2TTy = 0 Then 'Pipe line
                    Call Calculate_CapCost_H2TPLComp()
                    Call Calculate_CapCost_H2Pipe()
                ElseIf H2TTy = 1 Then 'Cryogenic Compression
                    Call Calculate_CapCost_H2TVeh()
                End If
                Call Fill_FGCCC()
                Call Store_FGCCH2TC()
                Call Calculate_TotalCC_H2T()
                cmdParam.Text = "Hide Parameters for capital cost of hydrogen transportation"
            ElseIf cmdParam.Text = "Hide Parameters for capital cost of hydrogen transportation" Then
                Call Calculate_TotalCC_H2T()
                FrameCC.Visible = False
                cmdParam.Text = "Enter/Edit Parameters for capital cost of hydrogen transportation"
            End If
            TxtTCC.Text = TotalCC_H2T.ToString("#,#.####")
        End If
        Call FormatControl(FGCCParam, FGCCParam.Left, FGCCParam.Width, FGCCParam.Top, FGCCParam.Height, "Arial", 8.5, 0, 3)
        Call FormatControl(FGCCC, FGCCC.Left, FGCCC.Width, FGCCC.Top, FGCCC.Height, "Arial", 8.5, 0, 3)
        Call FGCCParam.ClearSelection()
        Call FGCCC.ClearSelection()
    End Sub

    ''' <summary>
    ''' Dispatches the store to the open facility's routine by Iplant.
    ''' </summary>
    Private Sub CmdStore_CapCost_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdStore_CapCost.Click
        If Iplant = 1 Then
            Call Store_CapCost_NPP()
        ElseIf Iplant = 2 Then
            Call Store_CapCost_H2GP()
        ElseIf Iplant = 3 Then
            Call Store_CapCost_H2T()
        ElseIf Iplant = 4 Then
            Call Store_CapCost_H2S()
        End If
    End Sub

    ''' <summary>
    ''' Cancels the overlay editor: the text is cleared and the editor and both buttons are hidden,
    ''' leaving the target box unchanged.
    ''' </summary>
    Private Sub CmdTxtEditCross_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdTxtEditCross.Click
        TxtEditCost.Text = ""
        TxtEditCost.Visible = False
        CmdTxtEditOK.Visible = False
        CmdTxtEditCross.Visible = False
    End Sub

    ''' <summary>
    ''' TxtEditCost is a shared overlay, and its target is recognised by Left, which the click
    ''' handlers copy from the box being edited. A specific-cost entry is rewritten in scientific
    ''' form with up to two decimals, and the total is rebuilt from that rounded text: 1234567
    ''' becomes "1.23E+06" and TxtTCC becomes "1,230,000". The fraction box takes the text as typed,
    ''' and any confirm marks the facility unsaved.
    ''' </summary>
    Private Sub CmdTxtEditOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdTxtEditOK.Click
        If TxtEditCost.Left = TxtSpCapCost.Left Then
            TxtSpCapCost.Text = Val(TxtEditCost.Text).ToString("0.##E+00")
            TxtTCC.Text = Val(TxtSpCapCost.Text).ToString("#,#.####")
        End If
        If TxtEditCost.Left = TxtCCFractionEle.Left Then
            TxtCCFractionEle.Text = TxtEditCost.Text
        End If
        TxtEditCost.Text = ""
        TxtEditCost.Visible = False
        CmdTxtEditOK.Visible = False
        CmdTxtEditCross.Visible = False
        If Iplant = 1 Then CCStore_NPP = False
        If Iplant = 2 Then CCStore_H2GP = False
        If Iplant = 3 Then CCStore_H2T = False
        If Iplant = 4 Then CCStore_H2S = False
    End Sub

    ''' <summary>
    ''' Each facility's store runs before its database update, in the same order for all four.
    ''' </summary>
    Private Sub CmdUpDB_CapCost_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdUpDB_CapCost.Click
        If Iplant = 1 Then
            Call Store_CapCost_NPP()
            Call Update_NPP_CCDB()
        ElseIf Iplant = 2 Then
            Call Store_CapCost_H2GP()
            Call Update_H2GP_CCDB()
        ElseIf Iplant = 3 Then
            Call Store_CapCost_H2T()
            Call Update_H2T_CCDB()
        ElseIf Iplant = 4 Then
            'H2 store type
            Call Store_CapCost_H2S()
            Call Update_H2S_CCDB()
        End If
    End Sub

    ''' <summary>
    ''' Column 1 edits call Reset_CF for the row. Edits in later columns pass the cell value as
    ''' Single to Check_Util_CF and then run Calculate_UtilCost_Fraction. Both checks exclude the
    ''' grid's last row, so edits there trigger neither.
    ''' </summary>
    Private Sub FGBCCF_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGBCCF.CellEndEdit
        If (e.ColumnIndex = 1) AndAlso e.RowIndex < FGBCCF.RowCount - 1 Then _
            Call Reset_CF(e.RowIndex) 'refresh or zero out if cost is tinkered with
        If (e.ColumnIndex > 1) AndAlso (e.RowIndex < FGBCCF.RowCount - 1) Then
            Call Check_Util_CF(CSng(FGBCCF(e.ColumnIndex, e.RowIndex).Value), e.RowIndex, e.ColumnIndex)
            Call Calculate_UtilCost_Fraction()
        End If
    End Sub

    ''' <summary>
    ''' Clearing the selection on focus loss leaves no highlighted cell behind; each grid on the
    ''' page does the same.
    ''' </summary>
    Private Sub FGBCCF_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles FGBCCF.LostFocus
        Call FGBCCF.ClearSelection()
    End Sub

    '-----------------------------------------------------------------------------
    Private Sub FGCCC_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGCCC.CellEndEdit
        ' An edit in column 1 re-adds that column over every row and writes the raw Single to
        ' TxtTCC without the thousands format used elsewhere, so rows of 1000.5 and 250 show
        ' 1250.5. Cell values are added through late binding under Option Strict Off.
        Dim I As Short
        Dim Sum As Single
        If e.ColumnIndex = 1 Then
            Sum = 0
            For I = 0 To FGCCC.RowCount - 1
                Sum = Sum + FGCCC.Item(1, I).Value
            Next I
            TxtTCC.Text = Sum
        End If
    End Sub

    Private Sub FGCCC_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles FGCCC.LostFocus
        Call FGCCC.ClearSelection()
    End Sub

    ''' <summary>
    ''' Header clicks (row -1) are ignored. Column 3 deletes the clicked major head: an open
    ''' sub-head frame is memorised and closed first, and Memorise_CCHeads_Post_MHDel runs before
    ''' nmhcc is decremented; the grid is then rebuilt, filled and memorised. Column 2 opens the
    ''' clicked head's sub-heads, memorising any set already open, and MHIndex then names that head
    ''' for the sub-head handlers.
    ''' </summary>
    Private Sub FGCCMH_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGCCMH.CellContentClick
        If e.RowIndex < 0 Then Exit Sub
        If e.ColumnIndex = 3 Then
            If FrameCCSH.Visible = True Then
                Call Memorise_CCSHeads(MHIndex)
                FrameCCSH.Visible = False
            End If
            MHIndexDel = e.RowIndex
            Call Memorise_CCHeads_Post_MHDel(MHIndexDel)
            nmhcc = nmhcc - 1
            Call Format_CapCostDet()
            Call Fill_CapCostDet()
            Call Memorise_CCMHeads()
        End If
        If e.ColumnIndex = 2 Then
            If FrameCCSH.Visible = True Then
                Call Memorise_CCSHeads(MHIndex)
                FrameCCSH.Visible = False
            End If
            MHIndex = e.RowIndex
            Call Format_CapCostDet_Sub(MHIndex)
            Call FormatControl(FGCCSH, FGCCSH.Left, FGCCSH.Width, FGCCSH.Top, FGCCSH.Height, "Arial", 9.75 * Math.Min(SFH, SFV), 0, 3)
            Call Fill_CapCostDet_Sub(MHIndex)
            FrameCCSH.Visible = True
        End If
        Call FGCCMH.ClearSelection()
    End Sub

    Private Sub FGCCMH_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles FGCCMH.LostFocus
        Call FGCCMH.ClearSelection()
    End Sub

    ''' <summary>
    ''' Column 2 deletes the clicked sub-head of MHIndex in the same order as a major-head deletion:
    ''' memorise around the removed row, decrement the count, rebuild and fill the grid, then
    ''' memorise it.
    ''' </summary>
    Private Sub FGCCSH_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGCCSH.CellContentClick
        If e.RowIndex < 0 Then Exit Sub
        If e.ColumnIndex = 2 Then
            SHIndexDel = e.RowIndex
            Call Memorise_CCHeads_Post_SHDel(MHIndex, SHIndexDel)
            nshcc(MHIndex) = nshcc(MHIndex) - 1
            Call Format_CapCostDet_Sub(MHIndex)
            Call Fill_CapCostDet_Sub(MHIndex)
            Call Memorise_CCSHeads(MHIndex)
        End If
        FGCCSH.ClearSelection()

    End Sub

    ''' <summary>
    ''' Each finished cell edit is written back at once through Memorise_CCSHeads, so a later
    ''' deletion, hide or head switch works from current values.
    ''' </summary>
    Private Sub FGCCSH_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGCCSH.CellEndEdit
        Call Memorise_CCSHeads(MHIndex)
        FGCCSH.ClearSelection()
    End Sub

    Private Sub FGCCSH_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles FGCCSH.LostFocus
        Call FGCCSH.ClearSelection()
    End Sub

    ''' <summary>
    ''' Stores the edited parameters first, then recomputes only the part the edited row belongs to,
    ''' then the total and the cost grid. For the storage tank, rows 0 to 4 feed
    ''' Calculate_CapCost_H2StoreComp and rows from 5 up feed Calculate_CapCost_H2StoreTank.
    ''' Liquefied storage splits at row 3, and the transport pipeline splits at row 5. The other
    ''' methods recompute their single part on any row, so changing a grid's row layout means
    ''' changing these thresholds.
    ''' </summary>
    Private Sub FGCCParam_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGCCParam.CellEndEdit
        If Iplant = 4 Then
            Call Store_FGCCH2SParam()
            If H2StoreMethod = 0 Then 'Storage Tank
                If e.RowIndex < 5 Then
                    Call Calculate_CapCost_H2StoreComp()
                ElseIf e.RowIndex > 4 Then
                    Call Calculate_CapCost_H2StoreTank()
                End If
                Call Calculate_TotalCC_H2S()
                Call Fill_FGCCC()
            ElseIf H2StoreMethod = 1 Then 'Lique Stor
                If e.RowIndex < 3 Then
                    Call Calculate_CapCost_H2StoreLiq()
                ElseIf e.RowIndex > 2 Then
                    Call Calculate_CapCost_H2StoreDew()
                End If
                Call Calculate_TotalCC_H2S()
                Call Fill_FGCCC()
            ElseIf H2StoreMethod = 2 Then 'Hydro Storage
                Call Calculate_CapCost_HydStore()
                Call Calculate_TotalCC_H2S()
                Call Fill_FGCCC()
            End If
            TxtTCC.Text = TotalCC_H2S.ToString("#,#.####")
        ElseIf Iplant = 3 Then
            Call Store_FGCCH2TParam()
            If H2TTy = 0 Then 'Pipe Line
                If e.RowIndex < 5 Then
                    Call Calculate_CapCost_H2TPLComp()
                ElseIf e.RowIndex > 4 Then
                    Call Calculate_CapCost_H2Pipe()
                End If
                Call Calculate_TotalCC_H2T()
                Call Fill_FGCCC()
            ElseIf H2TTy = 1 Then 'LH2 Cryo-Com
                Call Calculate_CapCost_H2TVeh()
                Call Calculate_TotalCC_H2T()
                Call Fill_FGCCC()
            End If
            TxtTCC.Text = TotalCC_H2T.ToString("#,#.####")
        End If
    End Sub


    Private Sub FGCCParam_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles FGCCParam.LostFocus
        Call FGCCParam.ClearSelection()
    End Sub

    ''' <summary>
    ''' Clicking any financing or cost box clears the facility's CCStore flag, even without an edit,
    ''' so FormClosed will offer a store.
    ''' </summary>
    Private Sub TxtBorrowInt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtBorrowInt.Click
        If Iplant = 1 Then CCStore_NPP = False
        If Iplant = 2 Then CCStore_H2GP = False
        If Iplant = 3 Then CCStore_H2T = False
        If Iplant = 4 Then CCStore_H2S = False
    End Sub

    Private Sub TxtBorrowretYrs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtBorrowretYrs.Click
        If Iplant = 1 Then CCStore_NPP = False
        If Iplant = 2 Then CCStore_H2GP = False
        If Iplant = 3 Then CCStore_H2T = False
        If Iplant = 4 Then CCStore_H2S = False
    End Sub


    ''' <summary>
    ''' Opens the overlay editor on the electricity-fraction box. TxtEditCost takes the box's
    ''' parent, font, bounds and text and comes to the front, with the OK and cancel buttons placed
    ''' just above it. Copying Left is what lets CmdTxtEditOK_Click tell which box to update.
    ''' </summary>
    Private Sub TxtCCFractionEle_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtCCFractionEle.Click
        TxtEditCost.Parent = FrameOptforBCDet
        TxtEditCost.Font = TxtCCFractionEle.Font
        TxtEditCost.Height = TxtCCFractionEle.Height * 1
        TxtEditCost.Left = TxtCCFractionEle.Left
        TxtEditCost.Width = TxtCCFractionEle.Width * 1
        TxtEditCost.Top = TxtCCFractionEle.Top
        TxtEditCost.Text = TxtCCFractionEle.Text
        TxtEditCost.Visible = True
        TxtEditCost.BringToFront()
        CmdTxtEditOK.Parent = FrameOptforBCDet
        CmdTxtEditOK.Left = TxtEditCost.Left
        CmdTxtEditOK.Top = TxtEditCost.Top - CmdTxtEditOK.Height
        CmdTxtEditOK.Visible = True
        CmdTxtEditCross.Parent = FrameOptforBCDet
        CmdTxtEditCross.Left = TxtEditCost.Left + CmdTxtEditOK.Width
        CmdTxtEditCross.Top = TxtEditCost.Top - CmdTxtEditCross.Height
        CmdTxtEditCross.Visible = True
        If Iplant = 1 Then CCStore_NPP = False
        If Iplant = 2 Then CCStore_H2GP = False
        If Iplant = 3 Then CCStore_H2T = False
        If Iplant = 4 Then CCStore_H2S = False
    End Sub

    ''' <summary>
    ''' Runs on LostFocus, not on text change. It reads the total percentage and keeps the shares
    ''' CC_Ele_Per(1) to CC_Ele_Per(N_Const) when they add up to it. Otherwise it splits the total
    ''' evenly, rounding each share and giving the last one the remainder: 50 over 3 entries gives
    ''' 17, 17 and 16. Math.Round rounds halves to even, so 25 over 2 gives 12 and 13. With N_Const
    ''' at 0 neither loop runs.
    ''' </summary>
    Private Sub TxtCCFractionEle_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCCFractionEle.LostFocus
        Dim i, ElePer, counterele As Short

        TotalCC_Ele_Per = Val(TxtCCFractionEle.Text)
        NoCCPer = False
        counterele = 0
        For i = 1 To N_Const
            If IsNothing(CC_Ele_Per(i)) Then NoCCPer = True
            counterele = counterele + CC_Ele_Per(i)
        Next i
        If counterele <> TotalCC_Ele_Per Then NoCCPer = True
        If NoCCPer = True Then
            ElePer = 0
            For i = 1 To N_Const
                If i <> N_Const Then
                    CC_Ele_Per(i) = Math.Round(TotalCC_Ele_Per / N_Const, 0)
                    ElePer = ElePer + CC_Ele_Per(i)
                End If
                If i = N_Const Then
                    CC_Ele_Per(i) = Math.Round(TotalCC_Ele_Per - ElePer, 0)
                End If
            Next i
        End If
    End Sub

    ''' <summary>
    ''' While the debt box has focus, the equity box gets the complement, so 30 gives 70. At 100 or
    ''' more, equity is left blank instead of going to zero or negative. Writing TxtEqt fires its
    ''' TextChanged, which does nothing because EquityFocus is false.
    ''' </summary>
    Private Sub TxtDbt_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtDbt.TextChanged
        If DebtFocus = True Then
            If Val(TxtDbt.Text) < 100 Then
                TxtEqt.Text = 100 - Val(TxtDbt.Text)
            Else
                TxtEqt.Text = ""
            End If
        End If
    End Sub

    Private Sub TxtDbt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtDbt.Click
        If Iplant = 1 Then CCStore_NPP = False
        If Iplant = 2 Then CCStore_H2GP = False
        If Iplant = 3 Then CCStore_H2T = False
        If Iplant = 4 Then CCStore_H2S = False
    End Sub

    ''' <summary>
    ''' Entering a box hands the complement update to that box's TextChanged handler.
    ''' </summary>
    Private Sub TxtDbt_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtDbt.Enter
        EquityFocus = False
        DebtFocus = True
    End Sub

    ''' <summary>
    ''' Mirrors the debt handler: 25 percent equity writes 75 to debt, and 100 or more blanks the
    ''' debt box.
    ''' </summary>
    Private Sub TxtEqt_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtEqt.TextChanged
        If EquityFocus = True Then
            If Val(TxtEqt.Text) < 100 Then
                TxtDbt.Text = 100 - Val(TxtEqt.Text)
            Else
                TxtDbt.Text = ""
            End If
        End If
    End Sub

    Private Sub TxtEqt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtEqt.Click
        If Iplant = 1 Then CCStore_NPP = False
        If Iplant = 2 Then CCStore_H2GP = False
        If Iplant = 3 Then CCStore_H2T = False
        If Iplant = 4 Then CCStore_H2S = False
    End Sub

    Private Sub TxtEqt_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtEqt.Enter
        EquityFocus = True
        DebtFocus = False
    End Sub

    ''' <summary>
    ''' With the check box checked and the specific route selected, the total is specific cost times
    ''' capacity. For the nuclear plant, 400 times a Power_Th of 3000 shows "1,200,000"; hydrogen
    ''' generation uses H2GenCap_Rated instead. Transportation and storage leave the total to
    ''' cmdParam. Any text change, including those made by code, clears the CCStore flag.
    ''' </summary>
    Private Sub TxtSpCapCost_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtSpCapCost.TextChanged
        If chkCapCostCal.CheckState = System.Windows.Forms.CheckState.Checked And OptCapCost(0).Checked = True Then '1
            If Iplant = 1 Then
                TxtTCC.Text = (Val(TxtSpCapCost.Text) * Power_Th).ToString("#,#.####")
            ElseIf Iplant = 2 Then
                TxtTCC.Text = (Val(TxtSpCapCost.Text) * (H2GenCap_Rated)).ToString("#,#.####")
            ElseIf Iplant = 3 Then


            ElseIf Iplant = 4 Then

            End If
        End If '1
        If Iplant = 1 Then CCStore_NPP = False
        If Iplant = 2 Then CCStore_H2GP = False
        If Iplant = 3 Then CCStore_H2T = False
        If Iplant = 4 Then CCStore_H2S = False
    End Sub

    ''' <summary>
    ''' The overlay editor opens on the specific-cost box only while the check box is unchecked,
    ''' when the box holds a directly entered total.
    ''' </summary>
    Private Sub TxtSpCapCost_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtSpCapCost.Click
        If chkCapCostCal.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            TxtEditCost.Parent = FrameOptforBCDet
            TxtEditCost.Font = TxtSpCapCost.Font
            TxtEditCost.Height = TxtSpCapCost.Height * 1
            TxtEditCost.Left = TxtSpCapCost.Left
            TxtEditCost.Width = TxtSpCapCost.Width * 1
            TxtEditCost.Top = TxtSpCapCost.Top
            TxtEditCost.Text = TxtSpCapCost.Text
            TxtEditCost.Visible = True
            TxtEditCost.BringToFront()
            CmdTxtEditOK.Parent = FrameOptforBCDet
            CmdTxtEditOK.Left = TxtEditCost.Left
            CmdTxtEditOK.Top = TxtEditCost.Top - CmdTxtEditOK.Height
            CmdTxtEditOK.Visible = True
            CmdTxtEditCross.Parent = FrameOptforBCDet
            CmdTxtEditCross.Left = TxtEditCost.Left + CmdTxtEditOK.Width
            CmdTxtEditCross.Top = TxtEditCost.Top - CmdTxtEditCross.Height
            CmdTxtEditCross.Visible = True
        End If
    End Sub
End Class
