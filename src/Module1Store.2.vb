' Copies capital-cost inputs from the capital-cost form into module-level globals for the nuclear
' power plant and, through a plant index, for three other plants. Store_CapCost_NPP is the entry
' point: it reads the calculation checkbox and the chosen option, checks text boxes with warning
' calls, and for the heads option calls Store_CCHeads, which runs Store_CCSH before Store_CCMH.
' Those two read shared zero-based arrays filled elsewhere and copy them into one-based per-plant
' arrays picked by index 1 to 4, summing main-head costs into that plant's total. The _Old
' variants read the same data straight from the form's grids.
Option Strict Off
Option Explicit On
Imports Microsoft.Office.Interop
Partial Module Module1Store
    ''' <summary>
    ''' Module-level flag set by Store_CapCost_NPP: True while no costing option button is checked,
    ''' False once one is found.
    ''' </summary>
    Public NoOpt As Object

    ''' <summary>
    ''' Copies the nuclear plant's capital-cost settings into globals. CCStore_NPP is False for the
    ''' whole run and becomes True only when the sub reaches its end.
    ''' </summary>
    Sub Store_CapCost_NPP()
        CCStore_NPP = False
        ' The common capital-cost data is stored first, before any of the plant's own fields are
        ' read.
        Store_CapCost_Common()
        With frmCapCost
            Dim i As Short
            Dim strOpt As String
            ' CheckState is held as a number: 0 is unchecked, 1 is checked, 2 is indeterminate. A
            ' value of 2 matches none of the branches below, so OptCapCost_NPP keeps its old value
            ' and neither cost block runs.
            CapCostVal_NPP = .chkCapCostCal.CheckState
            'If CapCostVal_NPP = 1 Then write selected option of costing
            If CapCostVal_NPP = 1 Then
                NoOpt = True
                ' Every button is scanned without stopping, so if more than one reads as checked,
                ' the highest index wins.
                For i = 0 To .OptCapCost.Count - 1
                    If .OptCapCost(i).Checked Then
                        OptCapCost_NPP = i
                        NoOpt = False
                    End If
                Next
                ' No option checked: the user is warned, and OptCapCost_NPP keeps whatever value
                ' it had before.
                If (NoOpt = True) Then
                    strOpt = "entering capital cost"
                    WarnMessageB(strOpt)
                End If
            ElseIf (CapCostVal_NPP = 0 Or .chkCapCostCal.CheckState = 0) Then
                ' With calculation off, the option index is reset so the heads branch below is not
                ' taken.
                OptCapCost_NPP = 0
            End If
            If (CapCostVal_NPP = 0 Or .chkCapCostCal.CheckState = 0) Then
                ' The same text box is checked here and in the option-0 branch. IsNumeric rejects
                ' text such as "abc", but the value is still read with Val after the warning,
                ' which gives 0 for it.
                If (.TxtSpCapCost.Text = "" Or .TxtSpCapCost.Text Is System.DBNull.Value Or IsNumeric(.TxtSpCapCost.Text) = False) Then
                    strOpt = "capital cost of H2 generation plant"
                    WarnMessageA(strOpt)
                End If
                ' Val reads digits only up to the first character it cannot parse, so "12.5" gives
                ' 12.5 and "1,200" gives 1.
                TotalCC_NPP = Val(.TxtSpCapCost.Text)
            End If
            If (CapCostVal_NPP = 1 Or .chkCapCostCal.CheckState = 1) Then
                ' Option 0 reads one specific cost from the text box; option 1 takes the cost from
                ' major and minor heads.
                If OptCapCost_NPP = 0 Then
                    If (.TxtSpCapCost.Text = "" Or .TxtSpCapCost.Text Is System.DBNull.Value Or IsNumeric(.TxtSpCapCost.Text) = False) Then
                        strOpt = "specific cost of nuclear power plant"
                        WarnMessageA(strOpt)
                    End If
                    SpCapCost_NPP = Val(.TxtSpCapCost.Text)
                ElseIf OptCapCost_NPP = 1 Then
                    'major and minor heads cost
                    If IsNothing(NMHCC_NPP) = True Then
                        strOpt = "major and minor heads of capital cost"
                        WarnMessageA(strOpt)
                        NMHCC_NPP = 0
                    End If
                    ' Checks that each major head has its count of minor heads; a missing count is
                    ' warned about and set to 0, so the loops that use it run no times.
                    If NMHCC_NPP > 0 Then
                        'main and minor heads defined
                        For i = 1 To NMHCC_NPP
                            'minor heads defined
                            If IsNothing(NSHCC_NPP(i)) = True Then
                                strOpt = "minor heads for major head " + MHCCD_NPP(i)
                                WarnMessageA(strOpt)
                                NSHCC_NPP(i) = 0
                            End If
                        Next i
                    End If
                    ' Copies the heads for the current plant (Iplant) from the shared arrays into
                    ' the per-plant arrays and recomputes that plant's total.
                    Store_CCHeads()
                End If
            End If
            ' Thousands separators are removed before Val so that "1,250,000" gives 1250000 and
            ' not 1. TotalCC_NPP is set here whichever branch ran above.
            TotalCC_NPP = Val(Replace(.TxtTCC.Text, ",", ""))
            'outputs
            If NPPOthUtil(1) = 1 Then
                TotalCC_Ele_Per = Val(frmCapCost.TxtCCFractionEle.Text)
            End If
            ' The button caption shows whether the base-cost cash-flow frame is open. When it is
            ' closed, the frame is opened, formatted and filled so that its grid holds data before
            ' it is stored.
            If frmCapCost.cmdBCCF.Text = "Show/Edit Base cost Cash flow" Then
                frmCapCost.FrameCCMH.Visible = False
                frmCapCost.FrameCCSH.Visible = False
                frmCapCost.FrameBCCF.Visible = True
                Format_BCCFDet()
                Fill_BCCFDet()
                frmCapCost.cmdBCCF.Text = "Hide Base cost Cash flow"
                frmCapCost.cmdBCComp.Text = "View/Edit Base Cost Components"
                ' The grid is stored only if it has one row per year from construction start to
                ' operation start, both included; for example, start years 5 and 11 need 7 rows.
                If frmCapCost.FGBCCF.RowCount = Y_OpStart_NPP - Y_ConsStart_NPP + 1 Then
                    Store_FGBCCFDet()
                End If
                OptIDC_NPP = 1 'idc option is one, as init cost is zero
                ' Either branch ends with the frame hidden and the caption back to "Show/Edit", so
                ' the next call takes the first branch again.
                frmCapCost.FrameBCCF.Visible = False
                frmCapCost.cmdBCCF.Text = "Show/Edit Base cost Cash flow"
            ElseIf frmCapCost.cmdBCCF.Text = "Hide Base cost Cash flow" Then
                ' The frame is already open here, so the grid is stored as the user left it, under
                ' the same row-count rule.
                If frmCapCost.FGBCCF.RowCount = Y_OpStart_NPP - Y_ConsStart_NPP + 1 Then
                    Store_FGBCCFDet()
                End If
                OptIDC_NPP = 1 'idc option is one, as init cost is zero
                frmCapCost.FrameBCCF.Visible = False
                frmCapCost.cmdBCCF.Text = "Show/Edit Base cost Cash flow"
            End If
        End With
        CCStore_NPP = True
    End Sub
    ''' <summary>
    ''' Sub heads are copied before main heads. Both take the plant index from Iplant.
    ''' </summary>
    Sub Store_CCHeads()
        Store_CCSH(Iplant)
        Store_CCMH(Iplant)
    End Sub
    Sub Store_CCHeads_Old()
        With (frmCapCost)
            If (.FrameCCSH.Visible = True) Then
            End If
            If (.FrameCCMH.Visible = True) Then
            End If
        End With
    End Sub

    ''' <summary>
    ''' Plant index ip picks the target: 1 is NPP, 2 is H2GP, 3 is H2T, 4 is H2S; any other value
    ''' stores nothing. The source arrays start at 0 and the targets at 1, so source item i - 1 goes
    ''' to target slot i.
    ''' </summary>
    Sub Store_CCMH(ByVal ip As Short)
        'Copy data from common form global arrays
        If ip = 1 Then NMHCC_NPP = nmhcc
        If ip = 2 Then NMHCC_H2GP = nmhcc
        If ip = 3 Then NMHCC_H2T = nmhcc
        If ip = 4 Then NMHCC_H2S = nmhcc
        'Copy main head description
        If ip = 1 Then TotalCC_NPP = 0
        If ip = 2 Then TotalCC_H2GP = 0
        If ip = 3 Then TotalCC_H2T = 0
        If ip = 4 Then TotalCC_H2S = 0
        For i = 1 To nmhcc
            ' A blank description brings a warning, and that slot keeps its previous value. The
            ' cost below is still copied and added to the total.
            If (mhccd(i - 1) = "" Or mhccd(i - 1) Is System.DBNull.Value Or mhccd(i - 1) = vbNullString) Then
                Dim strOpt As String
                strOpt = "description of main head"
                WarnMessageA(strOpt)
            Else
                If ip = 1 Then MHCCD_NPP(i) = mhccd(i - 1)
                If ip = 2 Then MHCCD_H2GP(i) = mhccd(i - 1)
                If ip = 3 Then MHCCD_H2T(i) = mhccd(i - 1)
                If ip = 4 Then MHCCD_H2S(i) = mhccd(i - 1)
            End If

            'Copy main head costs
            If ip = 1 Then
                MHCCCost_NPP(i) = mhcccost(i - 1)
                TotalCC_NPP = TotalCC_NPP + MHCCCost_NPP(i)
            End If
            If ip = 2 Then
                MHCCCost_H2GP(i) = mhcccost(i - 1)
                TotalCC_H2GP = TotalCC_H2GP + MHCCCost_H2GP(i)
            End If
            If ip = 3 Then
                MHCCCost_H2T(i) = mhcccost(i - 1)
                TotalCC_H2T = TotalCC_H2T + MHCCCost_H2T(i)
            End If
            If ip = 4 Then
                MHCCCost_H2S(i) = mhcccost(i - 1)
                TotalCC_H2S = TotalCC_H2S + MHCCCost_H2S(i)
            End If
        Next i
    End Sub
    ''' <summary>
    ''' Same work as Store_CCMH, but reads the main-head grid directly: column 0 is the description
    ''' and column 1 the cost.
    ''' </summary>
    Sub Store_CCMH_OLD(ByRef ip As Short)
        With (frmCapCost)
            Dim i As Short
            Dim strOpt As String

            If ip = 1 Then
                ' The grid's last row is not counted, so a grid of 4 rows gives 3 main heads.
                NMHCC_NPP = .FGCCMH.RowCount - 1 'no of main heads
                'Copy main head description
                For i = 1 To NMHCC_NPP
                    If (.FGCCMH(0, i - 1).Value = "" Or .FGCCMH(0, i - 1).Value Is System.DBNull.Value) Then
                        strOpt = "description of main head"
                        WarnMessageA(strOpt)
                        ' A blank description is stored as "***" so that every head slot still
                        ' holds text.
                        MHCCD_NPP(i) = "***"
                    Else
                        MHCCD_NPP(i) = .FGCCMH(0, i - 1).Value 'put main head into array
                    End If
                Next i
                'Copy main head costs
                TotalCC_NPP = 0
                For i = 1 To NMHCC_NPP
                    ' Val turns an empty or non-numeric cell into 0, so that head adds nothing to
                    ' the total.
                    MHCCCost_NPP(i) = Val(.FGCCMH(1, i - 1).Value)
                    TotalCC_NPP = TotalCC_NPP + MHCCCost_NPP(i)
                Next i
            ElseIf ip = 2 Then
                NMHCC_H2GP = .FGCCMH.RowCount - 1 'no of main heads
                'Copy main head description
                For i = 1 To NMHCC_H2GP
                    If (.FGCCMH(0, i - 1).Value = "" Or .FGCCMH(0, i - 1).Value Is System.DBNull.Value) Then
                        strOpt = "description of main head"
                        WarnMessageA(strOpt)
                        MHCCD_H2GP(i) = "***"
                    Else
                        MHCCD_H2GP(i) = .FGCCMH(0, i - 1).Value 'put main head into array
                    End If
                Next i
                'Copy main head costs
                TotalCC_H2GP = 0
                For i = 1 To NMHCC_H2GP
                    MHCCCost_H2GP(i) = Val(.FGCCMH(1, i - 1).Value)
                    TotalCC_H2GP = TotalCC_H2GP + MHCCCost_H2GP(i)
                Next i
            ElseIf ip = 3 Then
                NMHCC_H2T = .FGCCMH.RowCount - 1 'no of main heads
                'Copy main head description
                For i = 1 To NMHCC_H2T
                    If (.FGCCMH(0, i - 1).Value = "" Or .FGCCMH(0, i - 1).Value Is System.DBNull.Value) Then
                        strOpt = "description of main head"
                        WarnMessageA(strOpt)
                        MHCCD_H2T(i) = "***"
                    Else
                        MHCCD_H2T(i) = .FGCCMH(0, i - 1).Value 'put main head into array
                    End If
                Next i
                'Copy main head costs
                TotalCC_H2T = 0
                For i = 1 To NMHCC_H2T
                    MHCCCost_H2T(i) = Val(.FGCCMH(1, i - 1).Value)
                    TotalCC_H2T = TotalCC_H2T + MHCCCost_H2T(i)
                Next i
            ElseIf ip = 4 Then
                NMHCC_H2S = .FGCCMH.RowCount - 1 'no of main heads
                'Copy main head description
                For i = 1 To NMHCC_H2S
                    If (.FGCCMH(0, i - 1).Value = "" Or .FGCCMH(0, i - 1).Value Is System.DBNull.Value) Then
                        strOpt = "description of main head"
                        WarnMessageA(strOpt)
                        MHCCD_H2S(i) = "***"
                    Else
                        MHCCD_H2S(i) = .FGCCMH(0, i - 1).Value 'put main head into array
                    End If
                Next i
                'Copy main head costs
                TotalCC_H2S = 0
                For i = 1 To NMHCC_H2S
                    MHCCCost_H2S(i) = Val(.FGCCMH(1, i - 1).Value)
                    TotalCC_H2S = TotalCC_H2S + MHCCCost_H2S(i)
                Next i
            End If
        End With
    End Sub
    ''' <summary>
    ''' For each main head i, copies its count of sub heads and then each sub head's description and
    ''' cost into the per-plant two-dimensional arrays, shifting both indexes from 0-based to
    ''' 1-based.
    ''' </summary>
    Sub Store_CCSH(ByVal ip As Short)
        For i = 1 To nmhcc
            If ip = 1 Then NSHCC_NPP(i) = nshcc(i - 1)
            If ip = 2 Then NSHCC_H2GP(i) = nshcc(i - 1)
            If ip = 3 Then NSHCC_H2T(i) = nshcc(i - 1)
            If ip = 4 Then NSHCC_H2S(i) = nshcc(i - 1)
            ' The loop bound is the count just copied for this head; a count of 0 skips the head.
            For j = 1 To nshcc(i - 1)
                ' Unlike main heads, a blank sub-head description is stored as "***".
                If (shccd(i - 1, j - 1) = "" Or shccd(i - 1, j - 1) Is System.DBNull.Value Or shccd(i - 1, j - 1) = vbNullString) Then
                    Dim strOpt As String
                    strOpt = "description of sub head"
                    WarnMessageA(strOpt)
                    If ip = 1 Then SHCCD_NPP(i, j) = "***"
                    If ip = 2 Then SHCCD_H2GP(i, j) = "***"
                    If ip = 3 Then SHCCD_H2T(i, j) = "***"
                    If ip = 4 Then SHCCD_H2S(i, j) = "***"
                Else
                    If ip = 1 Then SHCCD_NPP(i, j) = shccd(i - 1, j - 1)
                    If ip = 2 Then SHCCD_H2GP(i, j) = shccd(i - 1, j - 1)
                    If ip = 3 Then SHCCD_H2T(i, j) = shccd(i - 1, j - 1)
                    If ip = 4 Then SHCCD_H2S(i, j) = shccd(i - 1, j - 1)
                End If
                ' The cost is copied whether or not the description was blank. Sub-head costs are
                ' not added to any total here.
                If ip = 1 Then SHCCCost_NPP(i, j) = shcccost(i - 1, j - 1)
                If ip = 2 Then SHCCCost_H2GP(i, j) = shcccost(i - 1, j - 1)
                If ip = 3 Then SHCCCost_H2T(i, j) = shcccost(i - 1, j - 1)
                If ip = 4 Then SHCCCost_H2S(i, j) = shcccost(i - 1, j - 1)
            Next j
        Next i
    End Sub
    ''' <summary>
    ''' Reads the sub-head grid for one main head. a0 is the zero-based index of that head, so its
    ''' data goes into slot a0 + 1.
    ''' </summary>
    Sub Store_CCSH_Old(ByRef a0 As Short, ByRef ip As Short)
        With (frmCapCost)
            Dim j As Short
            Dim strOpt As String
            If ip = 1 Then
                ' As with main heads, the grid's last row is left out of the sub-head count.
                NSHCC_NPP(a0 + 1) = .FGCCSH.RowCount - 1 'no of sub heads
                'Copy sub head description
                For j = 1 To NSHCC_NPP(a0 + 1)
                    If (.FGCCSH(0, j - 1).Value = "" Or .FGCCSH(0, j - 1).Value Is System.DBNull.Value) Then
                        strOpt = "description of sub head"
                        WarnMessageA(strOpt)
                        SHCCD_NPP(a0 + 1, j) = "***"
                    Else
                        SHCCD_NPP(a0 + 1, j) = .FGCCSH(0, j - 1).Value 'put sub head into array
                    End If
                Next j
                'Copy sub head costs
                For j = 1 To NSHCC_NPP(a0 + 1)
                    ' Val gives 0 for an empty or non-numeric cost cell.
                    SHCCCost_NPP(a0 + 1, j) = Val(.FGCCSH(1, j - 1).Value)
                Next j
            ElseIf ip = 2 Then
                NSHCC_H2GP(a0 + 1) = .FGCCSH.RowCount - 1 'no of sub heads
                'Copy sub head description
                For j = 1 To NSHCC_H2GP(a0 + 1)
                    If (.FGCCSH(0, j - 1).Value = "" Or .FGCCSH(0, j - 1).Value Is System.DBNull.Value) Then
                        strOpt = "description of sub head"
                        WarnMessageA(strOpt)
                        SHCCD_H2GP(a0 + 1, j) = "***"
                    Else
                        SHCCD_H2GP(a0 + 1, j) = .FGCCSH(0, j - 1).Value 'put sub head into array
                    End If
                Next j
                'Copy sub head costs
                For j = 1 To NSHCC_H2GP(a0 + 1)
                    SHCCCost_H2GP(a0 + 1, j) = Val(.FGCCSH(1, j - 1).Value)
                Next j
            ElseIf ip = 3 Then
                NSHCC_H2T(a0 + 1) = .FGCCSH.RowCount - 1 'no of sub heads
                'Copy sub head description
                For j = 1 To NSHCC_H2T(a0 + 1)
                    If (.FGCCSH(0, j - 1).Value = "" Or .FGCCSH(0, j - 1).Value Is System.DBNull.Value) Then
                        strOpt = "description of sub head"
                        WarnMessageA(strOpt)
                        SHCCD_H2T(a0 + 1, j) = "***"
                    Else
                        SHCCD_H2T(a0 + 1, j) = .FGCCSH(0, j - 1).Value 'put sub head into array
                    End If
                Next j
                'Copy sub head costs
                For j = 1 To NSHCC_H2T(a0 + 1)
                    SHCCCost_H2T(a0 + 1, j) = Val(.FGCCSH(1, j - 1).Value)
                Next j
            ElseIf ip = 4 Then
                NSHCC_H2S(a0 + 1) = .FGCCSH.RowCount - 1 'no of sub heads
                'Copy sub head description
                For j = 1 To NSHCC_H2S(a0 + 1)
                    If (.FGCCSH(0, j - 1).Value = "" Or .FGCCSH(0, j - 1).Value Is System.DBNull.Value) Then
                        strOpt = "description of sub head"
                        WarnMessageA(strOpt)
                        SHCCD_H2S(a0 + 1, j) = "***"
                    Else
                        SHCCD_H2S(a0 + 1, j) = .FGCCSH(0, j - 1).Value 'put sub head into array
                    End If
                Next j
                'Copy sub head costs
                For j = 1 To NSHCC_H2S(a0 + 1)
                    SHCCCost_H2S(a0 + 1, j) = Val(.FGCCSH(1, j - 1).Value)
                Next j
            End If
        End With

    End Sub


End Module
