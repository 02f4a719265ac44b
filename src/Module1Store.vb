' Validates and saves the data-entry forms for a hydrogen plant's economics into shared
' module-level variables, warning the user about each missing or non-numeric entry without
' stopping. Store_CapCost_Common reads the financing fields (equity, debt, interest, repayment
' years, tax, depreciation) and copies them into the set chosen by Iplant. The three
' plant-specific routines call it, then use the capital-cost check box and option list on
' frmCapCost to decide whether a single cost figure, a component grid or major/minor cost heads
' are stored. Each one then saves the base cost cash flow grid and sets its CCStore flag.
' Store_ByProdCost separately copies by-product rows into the H2GP arrays.
Partial Module Module1Store
    Public NoCCPer, SelectProcess As Boolean

    ''' <summary>
    ''' Wraps the field name in double quotes inside a fixed prompt and stores the MsgBox result in
    ''' the shared Reply. The box has only an OK button, so it informs the user but never lets them
    ''' cancel the calling routine.
    ''' </summary>
    Public Sub WarnMessageA(ByRef variable As String)
        Reply = MsgBox("You have to enter following data:" & vbCr & vbCr _
            & "Please enter " & """" & variable & """" & ".", MsgBoxStyle.Information + MsgBoxStyle.OKOnly, "Warning message")
    End Sub

    ''' <summary>
    ''' Same as WarnMessageA, but the prompt asks the user to select an option rather than enter
    ''' data.
    ''' </summary>
    Public Sub WarnMessageB(ByRef variable As String)
        Reply = MsgBox("You have to selecte option for " & """" & variable & """" & "." & vbCr _
        & vbCr & "Please select your option.", MsgBoxStyle.Information + MsgBoxStyle.OKOnly, "Warning message")
    End Sub

    ''' <summary>
    ''' Memorise_ByProdDet runs before any checks. The BP source arrays are zero-based and the H2GP
    ''' targets are one-based, so row i is read from index i-1 and written to index i. For example,
    ''' with nByProd = 3, BPty(0..2) goes to ByProdTy_H2GP(1..3). Only ip = 2 copies anything.
    ''' </summary>
    Public Sub Store_ByProdCost(ByVal ip As Short)
        Memorise_ByProdDet()

        Dim i As Short
        ' The warning does not exit. With nByProd = 0 the loop runs zero times, yet for ip = 2 the
        ' count 0 and the stored flag are still written.
        If nByProd = 0 Then
            WarnMessageA("number of By-Products")
        End If

        If ip = 2 Then 'If H2GP
            NByProd_H2GP = nByProd
        End If

        For i = 1 To nByProd
            ' An empty description is replaced by a numbered default. Str puts a leading space
            ' before positive numbers, so row 2 becomes "By-Product Type- 2".
            If BPty(i - 1) = "" Then
                WarnMessageA("description of By-Product")
                BPty(i - 1) = "By-Product Type-" & Str(i)
            End If

            If BPunit(i - 1) = "" Then
                WarnMessageA("measuring unit of consumable")
                BPunit(i - 1) = "unit"
            End If

            ' Non-numeric annual feed or rate values are only warned about and are still copied
            ' unchanged below.
            If Not IsNumeric(BPAF(i - 1)) Then
                WarnMessageA("annual feed for " & BPty(i - 1))
            End If
            If Not IsNumeric(BPRate(i - 1)) Then
                WarnMessageA("rate for consuable " & BPty(i - 1))
            End If

            If ip = 2 Then
                ByProdTy_H2GP(i) = BPty(i - 1)
                ByProdUnit_H2GP(i) = BPunit(i - 1)
                ByProdAF_H2GP(i) = BPAF(i - 1)
                ByProdRate_H2GP(i) = BPRate(i - 1)
            End If
        Next

        If ip = 2 Then
            BPCStore_H2GP = True
        End If
    End Sub

    ''' <summary>
    ''' Each field is checked and then converted with Val whatever the check found. Val reads
    ''' leading digits only, so "12abc" gives 12 and an empty box gives 0. Percentage fields are
    ''' divided by 100, so "30" is stored as 0.3, while the year counts are kept as entered.
    ''' </summary>
    Public Sub Store_CapCost_Common()
        Dim Frm As frmCapCost = frmCapCost
        If Frm.TxtEqt.Text = "" Or Frm.TxtEqt.Text Is DBNull.Value _
        Or IsNumeric(Frm.TxtEqt.Text) = False Then
            WarnMessageA("equity share")
        End If
        Eqt = Val(Frm.TxtEqt.Text) / 100

        If Frm.TxtDbt.Text = "" Or Frm.TxtDbt.Text Is DBNull.Value _
        Or IsNumeric(Frm.TxtDbt.Text) = False Then
            WarnMessageA("debt share")
        End If
        Dbt = Val(Frm.TxtDbt.Text) / 100

        If Frm.TxtBorrowInt.Text = "" Or Frm.TxtBorrowInt.Text Is DBNull.Value Or IsNumeric(Frm.TxtBorrowInt.Text) = False Then
            WarnMessageA("interest on borrowings")
        End If
        BorrowInt = Val(Frm.TxtBorrowInt.Text) / 100

        If Frm.TxtBorrowretYrs.Text = "" Or Frm.TxtBorrowretYrs.Text Is DBNull.Value Or IsNumeric(Frm.TxtBorrowretYrs.Text) = False Then
            WarnMessageA("borrowings repayment years")
        End If
        BorrowretYrs = Val(Frm.TxtBorrowretYrs.Text)

        If Frm.TxtTaxRate.Text = "" Or Frm.TxtTaxRate.Text Is DBNull.Value Or IsNumeric(Frm.TxtTaxRate.Text) = False Then
            WarnMessageA("tax rate")
        End If
        TaxR = Val(Frm.TxtTaxRate.Text) / 100

        If Frm.TxtDepPeriod.Text = "" Or Frm.TxtDepPeriod.Text Is DBNull.Value Or IsNumeric(Frm.TxtDepPeriod.Text) = False Then
            WarnMessageA("depreciation period")
        End If
        N_Dep = Val(Frm.TxtDepPeriod.Text)

        ' Iplant picks which plant's copy receives the values: 1 NPP, 2 H2GP, 3 H2T, 4 H2S. Any
        ' other value leaves only the unsuffixed variables set.
        If Iplant = 1 Then
            Eqt_NPP = Eqt
            Dbt_NPP = Dbt
            BorrowInt_NPP = BorrowInt
            TaxR_NPP = TaxR
            BorrowretYrs_NPP = BorrowretYrs
            N_Dep_NPP = N_Dep
        ElseIf Iplant = 2 Then
            Eqt_H2GP = Eqt
            Dbt_H2GP = Dbt
            BorrowInt_H2GP = BorrowInt
            TaxR_H2GP = TaxR
            BorrowretYrs_H2GP = BorrowretYrs
            N_Dep_H2GP = N_Dep
        ElseIf Iplant = 3 Then
            Eqt_H2T = Eqt
            Dbt_H2T = Dbt
            BorrowInt_H2T = BorrowInt
            TaxR_H2T = TaxR
            BorrowretYrs_H2T = BorrowretYrs
            N_Dep_H2T = N_Dep
        ElseIf Iplant = 4 Then
            Eqt_H2S = Eqt
            Dbt_H2S = Dbt
            BorrowInt_H2S = BorrowInt
            TaxR_H2S = TaxR
            BorrowretYrs_H2S = BorrowretYrs
            N_Dep_H2S = N_Dep
        End If

        RealRates = Frm.ChkRealRates.CheckState

        ' Clears only the local reference. The form itself stays open and is reused by the
        ' callers.
        Frm = Nothing
    End Sub

    ''' <summary>
    ''' The stored flag is reset and the five component flags are set before the shared financing
    ''' fields are read. The flags are checked again at the end of the routine.
    ''' </summary>
    Public Sub Store_CapCost_H2GP()
        CCStore_H2GP = False

        CC_H2SComp_Cal = True
        CC_H2STank_Cal = True
        CC_H2SDeW_Cal = True
        CC_H2SLiq_Cal = True
        CC_H2SHyd_Cal = True

        Store_CapCost_Common()
        Dim i As Short

        Dim Frm As frmCapCost = frmCapCost

        CapCostVal_H2GP = Frm.chkCapCostCal.CheckState
        If CapCostVal_H2GP = CheckState.Checked Then
            NoOpt = True
            ' Keeps the index of the last checked option. NoOpt is set False on every pass, so it
            ' stays True only when OptCapCost has no entries.
            For i = 0 To Frm.OptCapCost.Count - 1
                If Frm.OptCapCost(i).Checked Then
                    OptCapCost_H2GP = i
                End If
                NoOpt = False
            Next
            If NoOpt = True Then
                WarnMessageB("entering capital cost")
            End If
        ElseIf CapCostVal_H2GP = CheckState.Unchecked _
        Or Frm.chkCapCostCal.CheckState = CheckState.Unchecked Then
            OptCapCost_H2GP = 0
        End If

        If CapCostVal_H2GP = CheckState.Unchecked _
        Or Frm.chkCapCostCal.CheckState = CheckState.Unchecked Then
            If Frm.TxtSpCapCost.Text = "" Or Frm.TxtSpCapCost.Text Is DBNull.Value Or IsNumeric(Frm.TxtSpCapCost.Text) = False Then
                WarnMessageA("capital cost of H2 generation plant")
            End If
            TotalCC_H2GP = Val(Frm.TxtSpCapCost.Text)
        End If

        If CapCostVal_H2GP = CheckState.Checked _
        Or Frm.chkCapCostCal.CheckState = CheckState.Checked Then
            ' Option 0 stores a specific cost per unit. Option 1 validates the major-head count
            ' and each minor-head count, zeroing any missing one, before Store_CCHeads saves the
            ' heads.
            If OptCapCost_H2GP = 0 Then
                If Frm.TxtSpCapCost.Text = "" Or Frm.TxtSpCapCost.Text Is DBNull.Value Or IsNumeric(Frm.TxtSpCapCost.Text) = False Then
                    WarnMessageA("specific cost of H2 generation plant")
                End If
                SpCapCost_H2GP = Val(Frm.TxtSpCapCost.Text)
            ElseIf OptCapCost_H2GP = 1 Then
                If IsNothing(NMHCC_H2GP) Then
                    WarnMessageA("major and minor heads of capital cost")
                    NMHCC_H2GP = 0
                End If
                If NMHCC_H2GP > 0 Then
                    ' Major heads are indexed from 1 to NMHCC_H2GP, matching MHCCD_H2GP and
                    ' NSHCC_H2GP.
                    For i = 1 To NMHCC_H2GP
                        If IsNothing(NSHCC_H2GP(i)) Then
                            WarnMessageA("minor heads for major head " & MHCCD_H2GP(i))
                            NSHCC_H2GP(i) = 0
                        End If
                    Next i
                End If

                Store_CCHeads()
            End If
        End If

        ' Replaces any total set above with the total-cost box after removing thousands
        ' separators, so "1,250,000" becomes 1250000.
        TotalCC_H2GP = Val(Replace(Frm.TxtTCC.Text, ",", ""))

        ' The button caption serves as the grid's open/closed state. When the grid is closed, it
        ' is first formatted and filled so Store_FGBCCFDet reads current rows. Both branches end
        ' with the frame hidden and the caption reset to its closed wording.
        If frmCapCost.cmdBCCF.Text = "Show/Edit Base cost Cash flow" Then
            frmCapCost.FrameCCMH.Visible = False
            frmCapCost.FrameCCSH.Visible = False
            frmCapCost.FrameBCCF.Visible = True

            Format_BCCFDet()
            Fill_BCCFDet()

            frmCapCost.cmdBCCF.Text = "Hide Base cost Cash flow"
            frmCapCost.cmdBCComp.Text = "View/Edit Base Cost Components"

            ' The base cost cash flow is stored only when the grid has exactly (operation start −
            ' construction start) + 1 rows. For example, a 5-year gap needs 6 rows. Any other row
            ' count leaves the earlier stored values untouched.
            If frmCapCost.FGBCCF.RowCount = (Y_OpStart_H2GP - Y_ConsStart_H2GP) + 1 Then
                Store_FGBCCFDet()
            End If

            ' The interest-during-construction option is fixed at 1 here. NoOpt still holds
            ' whatever the option loop, or an earlier call when the box was unchecked, left in it.
            OptIDC_H2GP = 1
            If NoOpt = True Then
                WarnMessageB("interest as part of euity or debt")
            End If

            frmCapCost.FrameBCCF.Visible = False
            frmCapCost.cmdBCCF.Text = "Show/Edit Base cost Cash flow"

        ElseIf frmCapCost.cmdBCCF.Text = "Hide Base cost Cash flow" Then
            If frmCapCost.FGBCCF.RowCount = (Y_OpStart_H2GP - Y_ConsStart_H2GP) + 1 Then
                Store_FGBCCFDet()
            End If

            OptIDC_H2GP = 1
            If NoOpt = True Then
                WarnMessageB("interest as part of euity or debt")
            End If

            frmCapCost.FrameBCCF.Visible = False
            frmCapCost.cmdBCCF.Text = "Show/Edit Base cost Cash flow"

        End If

        Frm = Nothing

        'To check if the capital cost selection is selected, if capital cost calculated, specific capital cost does not need to exist
        If CC_H2SComp_Cal = True And CC_H2STank_Cal = True _
        And CC_H2SDeW_Cal = True And CC_H2SLiq_Cal = True _
        And CC_H2SHyd_Cal = True Then
            CCStore_H2GP = True
        End If

        ' Assigned after the test above, so CCStore_H2GP ends True on every path that reaches this
        ' point.
        CCStore_H2GP = True
    End Sub

    ''' <summary>
    ''' Unlike the H2GP routine, the shared financing fields are read before the stored flag and
    ''' component flags are reset.
    ''' </summary>
    Public Sub Store_CapCost_H2S()
        Store_CapCost_Common()

        CCStore_H2S = False
        CC_H2SComp_Cal = True
        CC_H2STank_Cal = True
        CC_H2SDeW_Cal = True
        CC_H2SLiq_Cal = True
        CC_H2SHyd_Cal = True

        Dim i As Short
        Dim Frm As frmCapCost = frmCapCost

        CapCostVal_H2S = Frm.chkCapCostCal.CheckState
        If CapCostVal_H2S = CheckState.Checked Then
            NoOpt = True
            For i = 0 To Frm.OptCapCost.Count - 1
                If Frm.OptCapCost(i).Checked Then
                    OptCapCost_H2S = i
                End If
                NoOpt = False
            Next
            If NoOpt = True Then
                WarnMessageB("entering capital cost")
            End If
        ElseIf CapCostVal_H2S = CheckState.Unchecked _
        Or Frm.chkCapCostCal.CheckState = CheckState.Unchecked Then
            OptCapCost_H2S = 0
        End If

        If CapCostVal_H2S = CheckState.Unchecked _
        Or Frm.chkCapCostCal.CheckState = CheckState.Unchecked Then
            If Frm.TxtSpCapCost.Text = "" Or Frm.TxtSpCapCost.Text Is DBNull.Value Or IsNumeric(Frm.TxtSpCapCost.Text) = False Then
                WarnMessageA("capital cost of H2 storage facility")
            End If
            TotalCC_H2S = Val(Frm.TxtSpCapCost.Text)
        End If

        If CapCostVal_H2S = CheckState.Checked Or Frm.chkCapCostCal.CheckState = CheckState.Checked Then
            If OptCapCost_H2S = 0 Then
                ' When the component grids are on screen, their contents are stored and the total
                ' is recalculated. When they are hidden, the grids are first rebuilt from stored
                ' data and then stored back, with no recalculation, so the total comes only from
                ' the total-cost box below.
                If Frm.FrameCC.Visible Then
                    Store_FGCCH2SParam()
                    Store_FGCCH2SC()

                    Calculate_TotalCC_H2S()

                ElseIf Not Frm.FrameCC.Visible Then
                    Format_FGCCParam()
                    Fill_FGCCParam()
                    Store_FGCCH2SParam()
                    Format_FGCCC()
                    Fill_FGCCC()
                    Store_FGCCH2SC()
                End If
            ElseIf OptCapCost_H2S = 1 Then
                If IsNothing(NMHCC_H2S) Then
                    WarnMessageA("major and minor heads of capital cost")
                    NMHCC_H2S = 0
                End If
                If NMHCC_H2S > 0 Then
                    For i = 1 To NMHCC_H2S
                        If IsNothing(NSHCC_H2S(i)) Then
                            WarnMessageA("minor heads for major head " & MHCCD_H2S(i))
                            NSHCC_H2S(i) = 0
                        End If
                    Next i
                End If

                Store_CCHeads()
            End If
        End If

        ' Overrides the total taken from the specific-cost box above, with commas removed before
        ' Val.
        TotalCC_H2S = Val(Replace(Frm.TxtTCC.Text, ",", ""))

        If frmCapCost.cmdBCCF.Text = "Show/Edit Base cost Cash flow" Then
            frmCapCost.FrameCCMH.Visible = False
            frmCapCost.FrameCCSH.Visible = False
            frmCapCost.FrameBCCF.Visible = True

            Format_BCCFDet()
            Fill_BCCFDet()

            frmCapCost.cmdBCCF.Text = "Hide Base cost Cash flow"
            frmCapCost.cmdBCComp.Text = "View/Edit Base Cost Components"

            ' Stores the cash flow only when the grid has one row per year from construction start
            ' through operation start inclusive.
            If frmCapCost.FGBCCF.RowCount = (Y_OpStart_H2S - Y_ConsStart_H2S) + 1 Then
                Store_FGBCCFDet()
            End If

            OptIDC_H2S = 1
            If NoOpt = True Then
                WarnMessageB("interest as part of equity or debt")
            End If

            frmCapCost.FrameBCCF.Visible = False
            frmCapCost.cmdBCCF.Text = "Show/Edit Base cost Cash flow"

        ElseIf frmCapCost.cmdBCCF.Text = "Hide Base cost Cash flow" Then
            If frmCapCost.FGBCCF.RowCount = (Y_OpStart_H2S - Y_ConsStart_H2S) + 1 Then
                Store_FGBCCFDet()
            End If

            OptIDC_H2S = 1
            If NoOpt = True Then
                WarnMessageB("interest as part of euity or debt")
            End If

            frmCapCost.FrameBCCF.Visible = False
            frmCapCost.cmdBCCF.Text = "Show/Edit Base cost Cash flow"

        End If

        Frm = Nothing

        If CC_H2SComp_Cal = True And CC_H2STank_Cal = True _
        And CC_H2SDeW_Cal = True And CC_H2SLiq_Cal = True _
        And CC_H2SHyd_Cal = True Then
            CCStore_H2S = True
        End If

        ' As with H2GP, the flag ends True whatever the component flags hold.
        CCStore_H2S = True
    End Sub

    Public Sub Store_CapCost_H2T()
        CCStore_H2T = False
        CC_H2TComp_Cal = True
        CC_H2TPipe_Cal = True
        CC_H2TVeh_Cal = True
        Store_CapCost_Common()

        Dim i As Short
        Dim Frm As frmCapCost = frmCapCost

        ' Besides the general value, the check state is also kept per transport type: H2TTy 0
        ' writes the _P copy and 1 writes the _V copy. Other H2TTy values update neither.
        CapCostVal_H2T = Frm.chkCapCostCal.CheckState
        If H2TTy = 0 Then
            CapCostVal_H2T_P = Frm.chkCapCostCal.CheckState
        End If
        If H2TTy = 1 Then
            CapCostVal_H2T_V = Frm.chkCapCostCal.CheckState
        End If

        If CapCostVal_H2T = CheckState.Checked Then
            NoOpt = True
            For i = 0 To Frm.OptCapCost.Count - 1
                If Frm.OptCapCost(i).Checked Then
                    OptCapCost_H2T = i
                End If
                NoOpt = False
            Next
            If NoOpt = True Then
                WarnMessageB("entering capital cost")
            End If
        ElseIf CapCostVal_H2T = CheckState.Unchecked _
        Or Frm.chkCapCostCal.CheckState = CheckState.Unchecked Then
            OptCapCost_H2T = 0
        End If

        If CapCostVal_H2T = CheckState.Unchecked _
        Or Frm.chkCapCostCal.CheckState = CheckState.Unchecked Then
            If Frm.TxtSpCapCost.Text = "" Or Frm.TxtSpCapCost.Text Is DBNull.Value Or IsNumeric(Frm.TxtSpCapCost.Text) = False Then
                WarnMessageA("capital cost for H2 transportation")
            End If
            TotalCC_H2T = Val(Frm.TxtSpCapCost.Text)
        End If

        If CapCostVal_H2T = CheckState.Checked Or Frm.chkCapCostCal.CheckState = CheckState.Checked Then
            If OptCapCost_H2T = 0 Then
                ' Same grid handling as the storage facility, using the transport parameter and
                ' component grids and Calculate_TotalCC_H2T.
                If Frm.FrameCC.Visible Then
                    Store_FGCCH2TParam()
                    Store_FGCCH2TC()

                    Calculate_TotalCC_H2T()

                ElseIf Not Frm.FrameCC.Visible Then
                    Format_FGCCParam()
                    Fill_FGCCParam()
                    Store_FGCCH2TParam()
                    Format_FGCCC()
                    Fill_FGCCC()
                    Store_FGCCH2TC()
                End If
            ElseIf OptCapCost_H2T = 1 Then
                If IsNothing(NMHCC_H2T) Then
                    WarnMessageA("major and minor heads of capital cost")
                    NMHCC_H2T = 0
                End If
                If NMHCC_H2T > 0 Then
                    For i = 1 To NMHCC_H2T
                        If IsNothing(NSHCC_H2T(i)) Then
                            WarnMessageA("minor heads for major head " & MHCCD_H2T(i))
                            NSHCC_H2T(i) = 0
                        End If
                    Next i
                End If

                Store_CCHeads()
            End If
        End If

        TotalCC_H2T = Val(Replace(Frm.TxtTCC.Text, ",", ""))

        If frmCapCost.cmdBCCF.Text = "Show/Edit Base cost Cash flow" Then
            frmCapCost.FrameCCMH.Visible = False
            frmCapCost.FrameCCSH.Visible = False
            frmCapCost.FrameBCCF.Visible = True

            Format_BCCFDet()
            Fill_BCCFDet()

            frmCapCost.cmdBCCF.Text = "Hide Base cost Cash flow"
            frmCapCost.cmdBCComp.Text = "View/Edit Base Cost Components"

            If frmCapCost.FGBCCF.RowCount = (Y_OpStart_H2T - Y_ConsStart_H2T) + 1 Then
                Store_FGBCCFDet()
            End If

            ' No option warning is shown here, unlike the H2GP and H2S routines; the interest
            ' option is still fixed at 1.
            OptIDC_H2T = 1

            frmCapCost.FrameBCCF.Visible = False
            frmCapCost.cmdBCCF.Text = "Show/Edit Base cost Cash flow"

        ElseIf frmCapCost.cmdBCCF.Text = "Hide Base cost Cash flow" Then
            If frmCapCost.FGBCCF.RowCount = (Y_OpStart_H2T - Y_ConsStart_H2T) + 1 Then
                Store_FGBCCFDet()
            End If

            OptIDC_H2T = 1

            frmCapCost.FrameBCCF.Visible = False
            frmCapCost.cmdBCCF.Text = "Show/Edit Base cost Cash flow"

        End If

        Frm = Nothing

        ' CCStore_H2T is the only stored flag set conditionally. It becomes True only if all three
        ' component flags are still True after the calls above, and otherwise stays False from the
        ' reset at the start.
        If CC_H2TComp_Cal = True And CC_H2TPipe_Cal = True _
        And CC_H2TVeh_Cal = True Then
            CCStore_H2T = True
        End If
    End Sub
End Module
