''' <summary>
''' Loads values held in shared module-level variables into the controls of the cost, main-page and
''' technical-detail forms, so that each form shows the current case. The global Iplant (1 to 4)
''' decides which plant's variables and captions the cost routines use. The Facility flags and the
''' BuildNewCase/ReadCase modes decide which grids get filled. Fill_MainPage is the hub: it sets
''' checkbox and option states, calls Fill_GCData and Fill_TSData for the text boxes, formats all
''' four detail grids and then fills those whose facility flag is 1. Grids are formatted before they
''' are filled, and the capital cost routine refills its component grids before it recomputes a
''' total.
''' </summary>
Module Module1
    ''' <summary>
    ''' Per-facility flags for the main page's read-library options. Fill_MainPage reads only
    ''' indices 1 through 4 into option controls 0 to 3, and only a value of 1 or 0 changes the
    ''' option.
    ''' </summary>
    Public ReadLib(4) As Short
    ''' <summary>
    ''' Same layout as ReadLib, applied to the new-library options in Fill_MainPage.
    ''' </summary>
    Public NewLib(4) As Short

    ' Capital cost module
    Public Sub Fill_CapCost()

        ' Fills frmCapCost for the plant selected by Iplant in three steps: captions, then
        ' financing fields, then the capital cost mode. An Iplant outside 1 to 4 leaves the
        ' captions unchanged and fills no financing fields.
        With frmCapCost
            .OptCapCost(0).Visible = False
            .OptCapCost(1).Visible = False
            .TxtSpCapCost.Visible = True
            .lblSpCapCostCur.Visible = True
            .lblSpCapCost.Visible = True
            .cmdBCCF.Visible = True

            ' Both options are reset and hidden so that, later, only the option named by the
            ' stored index ends up checked. With calculation off, neither option appears.
            .OptCapCost(0).Checked = False
            .OptCapCost(1).Checked = False
            .OptCapCost(0).Visible = False
            .OptCapCost(1).Visible = False

            ' Both labels show the currency text held in Cur.
            .lblNote.Text = Cur
            .lblSpCapCostCur.Text = Cur

            ' Captions depend only on Iplant, and only the NPP branch clears cmdParam's caption.
            If Iplant = 1 Then
                .Text = "Details of Capital Cost of Nuclear Power Plant"
                .lblTotalCapCost.Text = "Total Capital Cost of Nuclear Power Plant" & Chr(13) & "(Sum of cost under following all major heads)"
                .CmdStore_CapCost.Text = "Store Capital Cost details of NPP"
                .CmdUpDB_CapCost.Text = "Update Database of Capital Cost Components of NPP"
                .cmdParam.Text = ""
                .CmdGoNext.Text = "   Proceed to next step       (Go to main page)"
                .lblSpCapCost.Text = "Capital cost of nuclear power plant"
            ElseIf Iplant = 2 Then
                .Text = "Details of Capital Cost of Hydrogen Generation and Storage Plant"
                .lblTotalCapCost.Text = "Total Capital Cost of H2 Generation Plant" & Chr(13) & "(Sum of cost under following all major heads)"
                .CmdStore_CapCost.Text = "Store Capital Cost details of H2GP"
                .CmdUpDB_CapCost.Text = "Update Database of Capital Cost Components of H2GP"
                .CmdGoNext.Text = "     Proceed to next step       (Go to main page)"
                .lblSpCapCost.Text = "Capital cost of hydrogen storage plant"
            ElseIf Iplant = 3 Then
                .Text = "Details of Capital Cost of Hydrogen Transportation and Distribution"
                .lblTotalCapCost.Text = "Total Capital Cost of Hydrogen Transportation" & Chr(13) & "(Sum of cost under following all major heads)"
                .CmdStore_CapCost.Text = "Store Capital Cost details of H2T"
                .CmdUpDB_CapCost.Text = "Update Database of Capital Cost Components of H2T"
                .CmdGoNext.Text = "    Proceed to next step       (Go to main page)"
                .lblSpCapCost.Text = "Capital cost of hydrogen transportation"
            ElseIf Iplant = 4 Then
                .Text = "Details of Capital Cost of Hydrogen Storage Plant"
                .lblTotalCapCost.Text = "Total Capital Cost of H2 Storage Plant" & Chr(13) & "(Sum of cost under following all major heads)"
                .CmdStore_CapCost.Text = "Store Capital Cost details of H2S"
                .CmdUpDB_CapCost.Text = "Update Database of Capital Cost Components of H2S"
                .CmdGoNext.Text = "      Proceed to next step       (Go to main page)"
                .lblSpCapCost.Text = "Capital cost of hydrogen storage facility"
            End If

            ' The electricity-fraction pair is hidden whenever NPPOthUtil(1) is 0, whatever the
            ' plant. The NPP branch below shows it only when that flag is exactly 1.
            If NPPOthUtil(1) = 0 Then
                .lblCCFractionEle.Visible = False
                .TxtCCFractionEle.Visible = False
            End If

            If Iplant = 1 Then  ' NPP
                ' Rates are held as fractions and shown as percentages, so an Eqt_NPP of 0.5
                ' displays as 50. The repayment years and depreciation period are shown unscaled.
                .TxtEqt.Text = Eqt_NPP * 100
                .TxtDbt.Text = Dbt_NPP * 100
                .TxtBorrowInt.Text = BorrowInt_NPP * 100
                .TxtBorrowretYrs.Text = BorrowretYrs_NPP
                .TxtTaxRate.Text = TaxR_NPP * 100
                .TxtDepPeriod.Text = N_Dep_NPP

                If NPPOthUtil(1) = 1 Then
                    .lblCCFractionEle.Text = "Capital cost fraction for electricity generating infrastructure (%)"
                    ' Places the fraction label just right of the currency label, level with the
                    ' specific cost label. The text box goes right after it, on the row of
                    ' TxtSpCapCost.
                    .lblCCFractionEle.Width = 220 * SFH
                    .lblCCFractionEle.Left = .lblSpCapCostCur.Left + .lblSpCapCostCur.Width + 0 * SFH
                    .lblCCFractionEle.Height = .lblSpCapCost.Height
                    .lblCCFractionEle.Top = .lblSpCapCost.Top

                    .TxtCCFractionEle.Left = .lblCCFractionEle.Left + .lblCCFractionEle.Width
                    .TxtCCFractionEle.Top = .TxtSpCapCost.Top
                    .TxtCCFractionEle.Visible = True
                    .lblCCFractionEle.Visible = True
                    .TxtCCFractionEle.Text = TotalCC_Ele_Per
                End If

                ' A missing stored state defaults to 1, which as a CheckState means Checked, so
                ' the calculation options will show.
                If IsNothing(CapCostVal_NPP) Then
                    CapCostVal_NPP = 1
                End If
                ' The stored value is cast to CheckState, where 0 is Unchecked and 1 is Checked.
                ' When checked, both options appear and the one at index OptCapCost_NPP is
                ' selected, so that index must be 0 or 1.
                .chkCapCostCal.CheckState = CapCostVal_NPP
                If .chkCapCostCal.CheckState = CheckState.Checked Then
                    .OptCapCost(0).Visible = True
                    .OptCapCost(1).Visible = True
                    .OptCapCost(OptCapCost_NPP).Checked = True
                End If
                If .chkCapCostCal.CheckState = CheckState.Unchecked Then
                    ' With calculation off, the specific cost box shows the total in scientific
                    ' form and the total box shows it in grouped form. For example, 1234567.5
                    ' gives "1.23E+06" and "1,234,567.5".
                    .TxtSpCapCost.Text = TotalCC_NPP.ToString("0.##E+00")
                    .TxtTCC.Text = TotalCC_NPP.ToString("#,#.####")
                End If

                ' Option 0 shows the stored specific cost and option 1 shows the stored total.
                ' Neither option recalculates anything in this branch.
                If .chkCapCostCal.CheckState = CheckState.Checked Then
                    If .OptCapCost(0).Checked = True Then
                        .TxtSpCapCost.Text = SpCapCost_NPP
                    End If
                End If
                If .OptCapCost(1).Checked = True Then
                    .TxtTCC.Text = TotalCC_NPP.ToString("#,#.####")
                End If

            ElseIf Iplant = 2 Then      ''H2GP

                ' Same percentage display as the NPP branch, using the H2GP financing values. The
                ' electricity fraction never shows for this plant.
                .TxtEqt.Text = Eqt_H2GP * 100
                .TxtDbt.Text = Dbt_H2GP * 100
                .TxtBorrowInt.Text = BorrowInt_H2GP * 100
                .TxtBorrowretYrs.Text = BorrowretYrs_H2GP
                .TxtTaxRate.Text = TaxR_H2GP * 100
                .TxtDepPeriod.Text = N_Dep_H2GP

                .lblCCFractionEle.Visible = False
                .TxtCCFractionEle.Visible = False

                If IsNothing(CapCostVal_H2GP) Then
                    CapCostVal_H2GP = 1
                End If
                ' Same checkbox and option handling as NPP, driven by CapCostVal_H2GP and
                ' OptCapCost_H2GP.
                .chkCapCostCal.CheckState = CapCostVal_H2GP
                If .chkCapCostCal.CheckState = CheckState.Checked Then
                    .OptCapCost(0).Visible = True
                    .OptCapCost(1).Visible = True
                    .OptCapCost(OptCapCost_H2GP).Checked = True
                End If
                If .chkCapCostCal.CheckState = CheckState.Unchecked Then
                    .TxtSpCapCost.Text = TotalCC_H2GP.ToString("0.##E+00")
                    ' The total is formatted directly from TotalCC_H2GP, as the NPP branch does
                    ' with TotalCC_NPP.
                    .TxtTCC.Text = TotalCC_H2GP.ToString("#,#.####")
                End If

                If .chkCapCostCal.CheckState = CheckState.Checked Then
                    If .OptCapCost(0).Checked = True Then
                        .TxtSpCapCost.Text = SpCapCost_H2GP
                    End If
                End If
                If .OptCapCost(1).Checked = True Then
                    .TxtTCC.Text = TotalCC_H2GP.ToString("#,#.####")
                End If

            ElseIf Iplant = 3 Then

                ' Transportation financing fields, shown as percentages like those of the other
                ' plants.
                .TxtEqt.Text = Eqt_H2T * 100
                .TxtDbt.Text = Dbt_H2T * 100
                .TxtBorrowInt.Text = BorrowInt_H2T * 100
                .TxtBorrowretYrs.Text = BorrowretYrs_H2T
                .TxtTaxRate.Text = TaxR_H2T * 100
                .TxtDepPeriod.Text = N_Dep_H2T

                .lblCCFractionEle.Visible = False
                .TxtCCFractionEle.Visible = False

                If IsNothing(CapCostVal_H2T) Then
                    CapCostVal_H2T = 1
                End If

                .chkCapCostCal.CheckState = CapCostVal_H2T
                If .chkCapCostCal.CheckState = CheckState.Checked Then
                    .OptCapCost(0).Visible = True
                    .OptCapCost(1).Visible = True
                    .OptCapCost(OptCapCost_H2T).Checked = True
                End If
                ' Unlike NPP and H2GP, the unchecked case here writes only the specific cost box,
                ' and TxtTCC keeps whatever it held.
                If .chkCapCostCal.CheckState = CheckState.Unchecked Then
                    .TxtSpCapCost.Text = TotalCC_H2T.ToString("0.##E+00")
                End If

                If .chkCapCostCal.CheckState = CheckState.Checked Then
                    ' Option 0 rebuilds the component grids, formatting each one before filling
                    ' it, and then recomputes TotalCC_H2T. The total shown therefore comes from
                    ' the refilled grids rather than from the stored figure.
                    If .OptCapCost(0).Checked = True Then
                        Format_FGCCParam()
                        Fill_FGCCParam()
                        Format_FGCCC()
                        Fill_FGCCC()
                        Calculate_TotalCC_H2T()
                        .TxtTCC.Text = TotalCC_H2T.ToString("#,#.####")
                    Else
                        ' Option 1 shows the stored total without recalculating.
                        If .OptCapCost(1).Checked = True Then
                            .TxtTCC.Text = TotalCC_H2T.ToString("#,#.####")
                        End If
                    End If

                End If

            ElseIf Iplant = 4 Then
                ' Storage facility financing fields, shown as percentages.
                .TxtEqt.Text = Eqt_H2S * 100
                .TxtDbt.Text = Dbt_H2S * 100
                .TxtBorrowInt.Text = BorrowInt_H2S * 100
                .TxtBorrowretYrs.Text = BorrowretYrs_H2S
                .TxtTaxRate.Text = TaxR_H2S * 100
                .TxtDepPeriod.Text = N_Dep_H2S

                .lblCCFractionEle.Visible = False
                .TxtCCFractionEle.Visible = False

                If IsNothing(CapCostVal_H2S) Then
                    CapCostVal_H2S = 1
                End If
                .chkCapCostCal.CheckState = CapCostVal_H2S
                If .chkCapCostCal.CheckState = CheckState.Checked Then
                    .OptCapCost(0).Visible = True
                    .OptCapCost(1).Visible = True
                    .OptCapCost(OptCapCost_H2S).Checked = True
                End If
                If .chkCapCostCal.CheckState = CheckState.Unchecked Then
                    .TxtSpCapCost.Text = TotalCC_H2S.ToString("0.##E+00")
                End If

                ' Follows the transportation sequence. Option 0 reformats and refills the grids
                ' and recomputes TotalCC_H2S before display, while option 1 shows the stored
                ' total.
                If .chkCapCostCal.CheckState = CheckState.Checked Then
                    If .OptCapCost(0).Checked = True Then
                        Format_FGCCParam()
                        Fill_FGCCParam()
                        Format_FGCCC()
                        Fill_FGCCC()
                        Calculate_TotalCC_H2S()
                        .TxtTCC.Text = TotalCC_H2S.ToString("#,#.####")
                    ElseIf .OptCapCost(1).Checked = True Then
                        .TxtTCC.Text = TotalCC_H2S.ToString("#,#.####")
                    End If
                End If

            End If


        End With

    End Sub

    ' Decom cost module
    Public Sub Fill_DCCost()

        ' Sets captions for the plant chosen by Iplant and selects the decommissioning option
        ' stored for it. The stored index must fall within the range of OptDecomC.
        With frmDecomCost
            If Iplant = 1 Then
                .Text = "Details of Decommissioning Cost of Nuclear Power Plant"
                .CmdStore_DCCost.Text = "Store Decommissioning Cost details of NPP"
                .CmdUpDB_DCCost.Text = "Update Database of Decommissioning Cost Components for NPP"
                .CmdGoNext.Text = "   Proceed to next step       (Go to main page)"

                .OptDecomC(OptDCC_NPP).Checked = True
                ' Only option 0 fills the block estimate, showing the stored fraction as a
                ' percentage rounded to two decimals, so 0.05 shows as 5. With the other option
                ' the box is left unchanged.
                If .OptDecomC(0).Checked Then
                    .TxtDecomBlockEst.Text = Math.Round(SpDCCost_NPP * 100, 2)
                End If
            End If


            If Iplant = 2 Then
                .Text = "Details of Decommissioning Cost of Hydrogen Generation and Storage Plant"
                .CmdStore_DCCost.Text = "Store Decommissioning Cost details of H2GP"
                .CmdUpDB_DCCost.Text = "Update Database of Decommissioning Cost Components for H2GP"
                .CmdGoNext.Text = "   Proceed to next step       (Go to main page)"

                .OptDecomC(OptDCC_H2GP).Checked = True
                If .OptDecomC(0).Checked Then
                    .TxtDecomBlockEst.Text = Math.Round(SpDCCost_H2GP * 100, 2)
                End If
            End If

            If Iplant = 3 Then
                .Text = "Details of Decommissioning Cost of Hydrogen Transportation and Distribution"
                .CmdStore_DCCost.Text = "Store Decommissioning Cost details of H2T"
                .CmdUpDB_DCCost.Text = "Update Database of Decommissioning Cost Components for H2T"
                .CmdGoNext.Text = "   Proceed to next step       (Go to main page)"

                .OptDecomC(OptDCC_H2T).Checked = True
                If .OptDecomC(0).Checked Then
                    .TxtDecomBlockEst.Text = Math.Round(SpDCCost_H2T * 100, 2)
                End If
            End If

            If Iplant = 4 Then
                .Text = "Details of Decommissioning Cost of Hydrogen Storage facility"
                .CmdStore_DCCost.Text = "Store Decommissioning Cost details of H2S"
                .CmdUpDB_DCCost.Text = "Update Database of Decommissioning Cost Components for H2S"
                .CmdGoNext.Text = "   Proceed to next step       (Go to main page)"

                .OptDecomC(OptDCC_H2S).Checked = True
                If .OptDecomC(0).Checked Then
                    .TxtDecomBlockEst.Text = Math.Round(SpDCCost_H2S * 100, 2)
                End If
            End If
        End With

    End Sub

    ''' <summary>
    ''' Shows the general financial rates as percentages, each stored fraction times 100 (an InflR
    ''' of 0.5 shows as 50), and the depreciation period as stored.
    ''' </summary>
    Public Sub Fill_GCData()
        ' general data module
        With frmMainPage
            .TxtInflR.Text = InflR * 100
            .TxtRealDiscR.Text = DiscR_R * 100
            .TxtEqt.Text = Eqt * 100
            .TxtDbt.Text = Dbt * 100
            .TxtROE.Text = ROE * 100
            .TxtTaxRate.Text = TaxR * 100
            .TxtBorrowInt.Text = BorrowInt * 100
            .TxtDepPeriod.Text = N_Dep
        End With
    End Sub

    ''' <summary>
    ''' Refreshes the main page in order: facility checkboxes and option states, then text fields,
    ''' then the four detail grids, and finally grid selections are cleared.
    ''' </summary>
    Public Sub Fill_MainPage()

        Dim c As Short

        With frmMainPage
            ' Every facility's library options, database frames and update buttons start hidden,
            ' and each checkbox takes its Facility flag.
            For c = 0 To 3
                .ChkFacilities(c).CheckState = Facility(c) ' 1 or 0 (Unchecked or Checked)
                .OptNewLib(c).Visible = False
                .OptReadLib(c).Visible = False
                .FrameLstDB(c).Visible = False
                .FrameNewDB(c).Visible = False
                .CmdUpDBMain(c).Visible = False
            Next

            'Build new case
            If BuildNewCase Then
                ' In build-new mode the database-use boxes show the stored per-plant flags, with
                ' index 2 for H2S and index 3 for H2T. In read mode they are hidden and their
                ' states are left untouched.
                .ChkDbUtil(0).CheckState = DBUtil_NPP
                .ChkDbUtil(1).CheckState = DBUtil_H2GP
                .ChkDbUtil(2).CheckState = DBUtil_H2S
                .ChkDbUtil(3).CheckState = DBUtil_H2T

                For c = 0 To 3
                    .ChkDbUtil(c).Visible = True
                Next
            ElseIf ReadCase Then
                For c = 0 To 3
                    .ChkDbUtil(c).Visible = False
                Next
            End If

            For c = 0 To 3
                ' NewLib and ReadLib are indexed from 1, so facility c uses element c + 1. Any
                ' value other than 0 or 1 leaves the option as it was.
                If NewLib(c + 1) = 1 Then
                    .OptNewLib(c).Checked = True
                ElseIf NewLib(c + 1) = 0 Then
                    .OptNewLib(c).Checked = False
                End If
            Next

            For c = 0 To 3
                If ReadLib(c + 1) = 1 Then
                    .OptReadLib(c).Checked = True
                ElseIf ReadLib(c + 1) = 0 Then
                    .OptReadLib(c).Checked = False
                End If
            Next
        End With

        ' Fill_GCData and Fill_TSData only write text boxes on frmMainPage, so they run before the
        ' grid work.
        Call Fill_GCData()  ' general data module
        Call Fill_TSData() ' TSData

        'Receipts format
        Format_FGDetNPP()
        ' All four grids are formatted on every call, whether or not their facility is selected,
        ' so each grid has its layout before any Fill routine adds rows.
        Format_FGDetH2G()
        Format_FGDetH2S()
        Format_FGDetH2T()

        ' Disable sort mode for the table header
        For c = 0 To frmMainPage.FGDetH2T.ColumnCount - 1
            ' Only the H2T grid's columns are made non-sortable here.
            frmMainPage.FGDetH2T.Columns(c).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        ' Fill Receipts
        If BuildNewCase Then
            ' When building a new case, grids are filled only once MainPageLoaded is set, and
            ' before that they stay formatted but empty. In read mode each selected facility's
            ' grid is filled straight away.
            If MainPageLoaded Then
                If Facility(0) = 1 Then
                    Call Fill_FGDetNPP()
                End If
                If Facility(1) = 1 Then
                    Call Fill_FGDetH2G()
                End If
                If Facility(2) = 1 Then
                    Call Fill_FGDetH2S()
                End If
                If Facility(3) = 1 Then
                    Call Fill_FGDetH2T()
                End If
            End If
        ElseIf ReadCase Then
            If Facility(0) = 1 Then
                Call Fill_FGDetNPP()
            End If
            If Facility(1) = 1 Then
                Call Fill_FGDetH2G()
            End If
            If Facility(2) = 1 Then
                Call Fill_FGDetH2S()
            End If
            If Facility(3) = 1 Then
                Call Fill_FGDetH2T()
            End If
        End If
        With frmMainPage
            ' Clears the selection the grids hold after filling, so no row appears highlighted.
            .FGDetNPP.ClearSelection()
            .FGDetH2G.ClearSelection()
            .FGDetH2S.ClearSelection()
            .FGDetH2T.ClearSelection()
        End With

    End Sub

    ''' <summary>
    ''' Selects the stored O&amp;M option for the plant chosen by Iplant. Only when option 0 is
    ''' selected does it show the O&amp;M and refurbishment estimates as percentages rounded to two
    ''' decimals. The hydrogen plants also set chkOMECost from their stored state, while the NPP
    ''' branch leaves that box as it is.
    ''' </summary>
    Public Sub Fill_OMCost()

        With frmOMCost
            If Iplant = 1 Then

                .OptOMC(OptOMC_NPP).Checked = True
                If .OptOMC(0).Checked Then
                    .TxtOMBlockEst.Text = Math.Round(SpOMCost_NPP * 100, 2)
                    .TxtRefBlockEst.Text = Math.Round(SpRfurCost_NPP * 100, 2)
                End If
            ElseIf Iplant = 2 Then
                .OptOMC(OptOMC_H2GP).Checked = True
                If .OptOMC(0).Checked Then
                    .TxtOMBlockEst.Text = Math.Round(SpOMCost_H2GP * 100, 2)
                    .TxtRefBlockEst.Text = Math.Round(SpRfurCost_H2GP * 100, 2)
                    .chkOMECost.CheckState = OMECostVal_H2GP
                End If
            ElseIf Iplant = 3 Then
                .OptOMC(OptOMC_H2T).Checked = True
                If .OptOMC(0).Checked Then
                    .TxtOMBlockEst.Text = Math.Round(SpOMCost_H2T * 100, 2)
                    .TxtRefBlockEst.Text = Math.Round(SpRfurCost_H2T * 100, 2)
                    .chkOMECost.CheckState = OMECostVal_H2T
                End If
            ElseIf Iplant = 4 Then
                .OptOMC(OptOMC_H2S).Checked = True
                If .OptOMC(0).Checked Then
                    .TxtOMBlockEst.Text = Math.Round(SpOMCost_H2S * 100, 2)
                    .TxtRefBlockEst.Text = Math.Round(SpRfurCost_H2S * 100, 2)
                    .chkOMECost.CheckState = OMECostVal_H2S
                End If
            End If
        End With

    End Sub

    Public Sub Fill_TechDet()

        Dim c As Short

        With frmTechDetHEEP
            ' Both grids are formatted up front so their layout exists before any facility section
            ' fills them.
            Call Format_FGTDNPP()
            Call Format_H2GDet()

            If Facility(0) = 1 Then
                .TxtReactorType.Text = ReactorType
                .TxtReactorClass.Text = ReactorClass

                Call Fill_FGTDNPP() ' Fill FGTDNPP

                .FGTDNPP.ClearSelection()

                ' Box 4 is always checked. The loop then sets every box except the last from
                ' NPPOthUtil, shifted by one so that box c takes element c + 1.
                .ChkNPPOU(4).CheckState = CheckState.Checked
                For c = 0 To .ChkNPPOU.Count() - 2
                    .ChkNPPOU(c).CheckState = NPPOthUtil(c + 1)
                Next
            End If

            If Facility(1) = 1 Then
                ' The stored location index is used only if it is below the option count.
                ' Otherwise option 0 is selected.
                If H2GPLoc < .OptH2GPLoc.Count And Not IsNothing(H2GPLoc) Then
                    .OptH2GPLoc(H2GPLoc).Checked = True
                Else
                    .OptH2GPLoc(0).Checked = True
                End If
                Call Fill_H2GDet()
                .FGH2GDet.ClearSelection()
            End If

            If Facility(2) = 1 Then

                ' Fill H2S tech
                If H2StoreMethod < .OptH2StoreMethod.Count And (Not IsNothing(H2StoreMethod) Or H2StoreMethod = 0) Then
                    .OptH2StoreMethod(H2StoreMethod).Checked = True
                Else

                    For c = 0 To .OptH2StoreParam.Count - 1
                        .OptH2StoreParam(c).Visible = False
                    Next
                    .FGH2StoreDet.Visible = False
                End If
                ' The parameter option passes its own range check, separate from whether the
                ' method index was usable.
                If H2StoreParam < .OptH2StoreParam.Count And (Not IsNothing(H2StoreParam) Or H2StoreParam = 0) Then
                    .OptH2StoreParam(H2StoreParam).Checked = True
                End If

            End If

            If NU_NPP <> 0 Or NU_NPP <> 0 Then
                ' The unit counts are shown only when nonzero, whatever the facility flags.
                ' Otherwise each box keeps its text.
                .TxtNU_NPP.Text = NU_NPP
            End If
            If NU_H2GP <> 0 Or NU_H2GP <> 0 Then
                .TxtNU_H2GP.Text = NU_H2GP
            End If

            If Facility(3) = 1 Then
                ' The stored transport type is applied only when it is below the option count.
                If H2TTy < .OptH2TTy.Count Then
                    .OptH2TTy(H2TTy).Checked = True
                End If

                ' When the storage method is above 0, transport option 0 is hidden and only option
                ' 1 is re-selected. With method 0, both options show and the stored type is
                ' selected.
                If H2StoreMethod > 0 Then
                    .OptH2TTy(0).Visible = False
                    If H2TTy = 1 Then
                        .OptH2TTy(H2TTy).Checked = True
                    End If
                ElseIf H2StoreMethod = 0 Then
                    .OptH2TTy(0).Visible = True
                    .OptH2TTy(1).Visible = True
                    .OptH2TTy(H2TTy).Checked = True
                End If

                ' The OptPTData choice is restored only when transport option 0 is checked, with
                ' the same range guard.
                If .OptH2TTy(0).Checked = True Then
                    If H2PTData < .OptPTData.Count Then
                        .OptPTData(H2PTData).Checked = True
                    End If
                End If

            End If
        End With

    End Sub

    ''' <summary>
    ''' Copies N_Const and N_Op to the main page's construction and operation period boxes.
    ''' </summary>
    Public Sub Fill_TSData()

        With frmMainPage
            .TxtTPConst.Text = N_Const
            .TxtTPOp.Text = N_Op
        End With

    End Sub


End Module
