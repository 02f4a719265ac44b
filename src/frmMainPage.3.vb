' Runs a one-parameter sensitivity sweep of the hydrogen cost model behind the main form. It
' builds a list of values from the minimum, reference and maximum text boxes. For each value it
' writes the global input chosen in LstParameters, recalculates the costs that depend on it,
' reruns Execute_LCHG_A1 and RunPostProcessing, and records the summed cost in the grid, in the
' cost array and in an Excel workbook with a details sheet per point. The reference point is not
' recomputed: it takes the result already held in L1, so the model must have been evaluated at the
' reference case first. Afterwards the chosen input is set back to the reference value and the
' model is run again, so the shared results describe the reference case once more.
Imports System.Math
Imports System.Reflection

Partial Public Class frmMainPage
    Inherits Form

    ''' <summary>
    ''' Handles the sensitivity command. The sweep has TxtNStepsMin + TxtNStepsMax + 1 points, and
    ''' Parameter, cost and the grid rows are all indexed by that point number.
    ''' </summary>
    Private Sub CmdExecuteSAClick()
        Dim MC As MsgBoxResult, i As Boolean
        Dim S As String, RptFile As String, Xls As String, CaseFilei As Object, CaseFileTemp As String, CaseName As String
        Dim StepCountMin As Short, n As Short, l_combo As Short, first As Short, last As Short
        Dim NC As Short
        ' SAKey stays True from here until the last line, covering the whole run.
        SAKey = True
        i = False
        ' Results, chart and report label from any earlier run are hidden until this run has new
        ' ones.
        If FGSensitivityResults.Visible = True Then
            FGSensitivityResults.Visible = False
        End If
        If SensitivityChart.Visible = True Then
            SensitivityChart.Visible = False
        End If
        If LblReportSA.Visible = True Then
            LblReportSA.Visible = False
        End If
        ' Fills Parameter in equal steps from min up to ref and then from ref up to max. With min
        ' 4, ref 8, max 12 and two steps on each side, Parameter(1..5) is 4, 6, 8, 10, 12.
        Parameter(1) = Val(TxtParameterMin.Text)
        l_combo = 2
        StepCountMin = Val(TxtNStepsMin.Text)
        ' Each lower step adds (ref - min) / NStepsMin to the previous value, so
        ' Parameter(NStepsMin) reaches one step below ref.
        For n = l_combo To StepCountMin
            Parameter(n) = Parameter(n - 1) + (Val(TxtParameterRef.Text) - Val(TxtParameterMin.Text)) / Val(TxtNStepsMin.Text)
        Next n
        ' The reference value sits at index NStepsMin + 1. When NStepsMin is 0 the loop above is
        ' empty, and this line overwrites Parameter(1) with the reference value.
        Parameter(1 + Val(TxtNStepsMin.Text)) = Val(TxtParameterRef.Text)
        ' The upper steps fill indices NStepsMin + 2 to NStepsMin + NStepsMax + 1, each adding
        ' (max - ref) / NStepsMax.
        first = 2 + Val(TxtNStepsMin.Text)
        last = 1 + Val(TxtNStepsMin.Text) + Val(TxtNStepsMax.Text)
        For n = first To last
            Parameter(n) = Parameter(n - 1) + (Val(TxtParameterMax.Text) - Val(TxtParameterRef.Text)) / Val(TxtNStepsMax.Text)
        Next n
        Format_FGSensitivityResults()
        ' Grid rows are zero-based and point n goes to row n - 1, so the reference point lands in
        ' row NStepsMin.
        NC = Val(TxtNStepsMin.Text)
        FGSensitivityResults(0, NC).Value = Round(Parameter(1 + Val(TxtNStepsMin.Text)), 3)
        ' Capital cost values are large, so they are shown in scientific notation instead of
        ' rounded to three places.
        If (LstParameters.Text = "Overnight Capital Cost of NPP" Or LstParameters.Text = "Overnight Capital Cost of H2GP" Or _
        LstParameters.Text = "Overnight Capital Cost of H2S" Or LstParameters.Text = "Overnight Capital Cost of H2T") Then
            FGSensitivityResults(0, NC).Value = Format(Parameter(1 + Val(TxtNStepsMin.Text)), "0.00E+00")
        End If
        ' The reference cost is the sum of L1(1) to L1(4) as it stands before any input is
        ' changed. Every later point is compared against it.
        RefCost = L1(1) + L1(2) + L1(3) + L1(4)
        cost(1 + Val(TxtNStepsMin.Text)) = RefCost
        FGSensitivityResults(1, NC).Value = Round(RefCost, 2)
        ' The reference row is the baseline, so its variation is 0 by definition.
        FGSensitivityResults(2, NC).Value = 0
        FGSensitivityResults(0, NC).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        FGSensitivityResults(1, NC).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        FGSensitivityResults(2, NC).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        FGSensitivityResults(0, NC).Style.Font = New Font("Arial", 10, FontStyle.Bold)
        FGSensitivityResults(1, NC).Style.Font = New Font("Arial", 10, FontStyle.Bold)
        FGSensitivityResults(2, NC).Style.Font = New Font("Arial", 10, FontStyle.Bold)
        ' The prompt appears only when no purchase rate is set yet and, at the maximum electricity
        ' requirement plus non-process power (scaled by NU_H2GP), demand would exceed Power_E
        ' scaled by NU_NPP.
        If LstParameters.Text = "Electricity required for H2 Generation" Then
            If H2GOMEleR = 0 And (Val(TxtParameterMax.Text) + PowerE_NonProcess) * NU_H2GP > Power_E * NU_NPP Then
                Reply = MsgBox("Rate of purchase of electricity needs to be provided." & _
                vbCr & vbCr & "Do you want to continue with EITHER" & vbCr & "default value @0.06 USD/kwh OR?" & vbCr & "Levelised cost of unit electircity from NPP @" & Round(Val(LUEC_Dt_NPP + LUEC_Eq_NPP + LUEC_OM_NPP + LUEC_Refur_NPP + _
                LUEC_Con_NPP + LUEC_DC_NPP + LUEC_Fuel_NPP), 3) & vbCr & vbCr & _
                "Click 'No' to provide rate of electricity purchase from grid", MsgBoxStyle.YesNo, "information")
                If Reply = MsgBoxResult.No Then
                    ' The typed value is converted with CSng and becomes the purchase rate used
                    ' for hydrogen generation.
                    H2GOMEleR = CSng(InputBox("Rate of Electricity Purchase"))
                ElseIf Reply = MsgBoxResult.Yes Then
                    MC = (MsgBox("Levelised cost of unit electircity from NPP is " & Round(Val(LUEC_Dt_NPP + LUEC_Eq_NPP + LUEC_OM_NPP + LUEC_Refur_NPP + _
                    LUEC_Con_NPP + LUEC_DC_NPP + LUEC_Fuel_NPP), 3) & Cur & "/kwh" & vbCr & vbCr & "Do you want to use levelised cost of unit electricyt?" & vbCr & vbCr & "Click 'No' to use default value of rate of electricity purchase as 0.06USD/kWh", MsgBoxStyle.YesNo, "Information"))
                    If MC = MsgBoxResult.Yes Then
                        ' Uses the levelised unit electricity cost of the plant, formed from the
                        ' sum of its seven LUEC parts and rounded to three places.
                        H2GOMEleR = Round(Val(LUEC_Dt_NPP + LUEC_Eq_NPP + LUEC_OM_NPP + LUEC_Refur_NPP + _
                                   LUEC_Con_NPP + LUEC_DC_NPP + LUEC_Fuel_NPP), 3)
                    End If
                    If MC = MsgBoxResult.No Then
                        ' The default of 0.06 is divided by CurExR before it is stored. The rate
                        ' chosen in these prompts is not put back at the end of the run.
                        H2GOMEleR = 0.06 / CurExR
                    End If
                End If
            End If
        End If
        ' Applies only when the swept parameter is a capital cost whose O&M option is 0. The
        ' answer sets i: True keeps the reference O&M unchanged in the loop, False recomputes O&M
        ' at each point.
        If ((LstParameters.Text = "Overnight Capital Cost of NPP" And OptOMC_NPP = 0) Or _
            (LstParameters.Text = "Overnight Capital Cost of H2GP" And OptOMC_H2GP = 0) Or _
            (LstParameters.Text = "Overnight Capital Cost of H2S" And OptOMC_H2S = 0) Or _
            (LstParameters.Text = "Overnight Capital Cost of H2T" And OptOMC_H2T = 0)) Then
            Reply = MsgBox("For reference case, O&M cost is provided as a fixed percentage of Overnight Capital Cost." & vbCr & vbCr & _
                           "Hence absolute value of annual O&M cost will increase or decrease as per increase or decrease in Overnight Capital Cost." & vbCr & vbCr & _
                           "Do you want to retain absolute value of annual O&M cost of reference case?" & vbCr & vbCr & _
                           "If you click 'No', percentage of O&M cost used in reference case will be used.", MsgBoxStyle.YesNo, "Information")
            If Reply = MsgBoxResult.Yes Then
                i = True
            ElseIf Reply = MsgBoxResult.No Then
                i = False
            End If
        End If
        ' Xls stays empty unless a report path is chosen below.
        Xls = ""
        ' Missing.Value makes Workbooks.Add create a default blank workbook.
        CaseFilei = Missing.Value
        ' The ResFile folder under the application directory is created on first use, because both
        ' the default report path and the dialog's start folder point there.
        If My.Computer.FileSystem.DirectoryExists(My.Application.Info.DirectoryPath & "\ResFile\") = False Then
            My.Computer.FileSystem.CreateDirectory(My.Application.Info.DirectoryPath & "\ResFile\")
        End If
        Reply = MsgBox("It is recommended to store the reference case details before performing Sensitivity Analysis" & vbCr & vbCr & "Do you want to store the case?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "Warning message")
        If Reply = MsgBoxResult.Yes Then
            StoreCase()
            ' Strips the application directory plus "\CaseFile\" from the saved path, then drops
            ' ".cas". For example "<app>\CaseFile\Base.cas" gives "Base" and the report
            ' "<app>\ResFile\Base_SA.xlsx". This relies on the case being saved directly in that
            ' folder.
            CaseFileTemp = Strings.Right(CMDCaseSave.FileName, Len(CMDCaseSave.FileName) - Len(My.Application.Info.DirectoryPath) - Len("\CaseFile\"))
            CaseName = Strings.Left(CaseFileTemp, Len(CaseFileTemp) - Len(".cas"))
            Xls = My.Application.Info.DirectoryPath & "\ResFile\" & CaseName & "_SA.xlsx"
            CaseFileinExcelSheet = CMDCaseSave.FileName
        ElseIf Reply = MsgBoxResult.No Then
            MsgBox("You have to provide file name and its location for report on Sensitivity Analysis" & vbCr & vbCr & _
                   "Default location is: " & vbCr & My.Application.Info.DirectoryPath & "\ResFile\", MsgBoxStyle.Information, "Information")
            ' The handler is armed only on this branch. From here on, any run-time error jumps to
            ' Err1, which closes Excel and restores the reference state.
            On Error GoTo Err1
            CMDCaseSave.InitialDirectory = My.Application.Info.DirectoryPath & "\ResFile"
            CMDCaseSave.Filter = "Result files (*.xlsx)|*.xlsx|All files (*.*)|*.*" 'display only xlsx extension files
            ' Following sets the first filter (*.xlsx) as default
            CMDCaseSave.FilterIndex = 1
            ' Restore current directory
            CMDCaseSave.RestoreDirectory = True
            ' Don't prompt to overwrite
            CMDCaseSave.OverwritePrompt = False
            ' If the dialog is cancelled, Xls remains empty.
            If CMDCaseSave.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Xls = CMDCaseSave.FileName
            End If
            CMDCaseSave.OverwritePrompt = True
        End If
        xlWorkBook = xlApp.Workbooks.Add(CaseFilei) 'Add a workbook
        ' XlLoaded is True while the workbook is open and is cleared after Excel quits.
        XlLoaded = True
        ' The summary sheet has a title in row 1, headings in row 3 and one row per point from row
        ' 4, so point n goes to row 3 + n.
        Check_Sheet_Exists_CreateIfNot("Summary")
        xlWorksheet = xlWorkBook.Sheets("Summary")
        With xlWorksheet
            .Cells(1, 1) = "Results for Sensitivity of " & LstParameters.Text & " for Case File:" & CaseFileinExcelSheet
            .Cells(3, 1) = LstParameters.Text
            .Cells(3, 2) = "Hydrogen Cost " & vbCr & "(" & Cur & "/kg)"
            .Cells(3, 3) = "% variation w.r.t. reference case"
            ' The reference point is written here because the loop skips it. Its row is 3 +
            ' NStepsMin + 1.
            .Cells(3 + Val(TxtNStepsMin.Text) + 1, 1) = Round(Parameter(1 + Val(TxtNStepsMin.Text)), 3)
            .Cells(3 + Val(TxtNStepsMin.Text) + 1, 2) = Round(RefCost, 2)
            .Cells(3 + Val(TxtNStepsMin.Text) + 1, 3) = 0
            For l_combo = 1 To 3
                .Cells(3, l_combo).WrapText = True
            Next l_combo
        End With
        ' DetailsRef receives the detailed report of the current model state, which is still the
        ' reference case at this point.
        Check_Sheet_Exists_CreateIfNot("DetailsRef")
        xlWorksheet = xlWorkBook.Sheets("DetailsRef")
        With xlWorksheet
            .Columns(1, Missing.Value).Columnwidth = 26
            .Cells(1, 1) = "Detailed results for Sensitivity of " & LstParameters.Text & " for Case File:" & CaseFileinExcelSheet
            .Cells(2, 1) = LstParameters.Text & " (" & TxtParameterRef.Text & ")"
        End With
        Call Report_Results(xlWorksheet)
        ' Every point, including the reference, passes through the input assignments below. Only
        ' non-reference points then rerun the model.
        For n = 1 To Val(TxtNStepsMin.Text) + Val(TxtNStepsMax.Text) + 1
            ' Rates and equity are typed as percentages and stored as fractions, so 8 becomes
            ' 0.08.
            If LstParameters.Text = "Discount Rate" Then DiscR_R = Parameter(n) / 100
            If LstParameters.Text = "Borrowing Interest Rate" Then BorrowInt = Parameter(n) / 100
            If LstParameters.Text = "Equity" Then Eqt = Parameter(n) / 100
            If LstParameters.Text = "Construction Period" Then N_Const = Parameter(n)
            If LstParameters.Text = "Heat required for H2 Generation" Then PowerTh_H2GP = Parameter(n)
            If LstParameters.Text = "Electricity required for H2 Generation" Then PowerEforH2Gen = Parameter(n)
            ' A change in either energy requirement changes the total energy of the generation
            ' plant. The O&M of each block whose option is 0 is then rebuilt from it.
            If LstParameters.Text = "Heat required for H2 Generation" Or LstParameters.Text = "Electricity required for H2 Generation" Then
                Call Calculate_H2GP_TotalEnergy()
                If OptOMC_H2GP = 0 Then
                    Call Calculate_OM_H2GCost()
                    Call Calculate_OMCost_BlockEst_H2GP(SpOMCost_H2GP, SpRfurCost_H2GP, OMECost_H2GP)
                End If
                If OptOMC_H2S = 0 Then
                    Call Calculate_OM_H2SCost()
                    Call Calculate_OMCost_BlockEst_H2S(SpOMCost_H2S, SpRfurCost_H2S, OMECost_H2S)
                End If
                If OptOMC_H2T = 0 Then
                    Call Calculate_OM_H2TCost()
                    Call Calculate_OMCost_BlockEst_H2T(SpOMCost_H2T, SpRfurCost_H2T, OMECost_H2T)
                End If
            End If
            If LstParameters.Text = "Overnight Capital Cost of NPP" Then
                TotalCC_NPP = Parameter(n)
                ' When the user chose to keep the reference O&M (i True), the O&M estimate is left
                ' as it was at the reference capital cost.
                If i = False Then
                    Call Calculate_OMCost_BlockEst_NPP(SpOMCost_NPP, SpRfurCost_NPP, SpOMCost_NPP_Ele, SpOMCost_NPP_Desal, SpOMCost_NPP_DH, SpOMCost_NPP_IH, SpRfurCost_NPP_Ele, SpRfurCost_NPP_Desal, SpRfurCost_NPP_DH, SpRfurCost_NPP_IH)
                End If
            End If
            If LstParameters.Text = "Overnight Capital Cost of H2GP" Then
                TotalCC_H2GP = Parameter(n)
                If i = False Then
                    Call Calculate_OM_H2GCost()
                    Call Calculate_OMCost_BlockEst_H2GP(SpOMCost_H2GP, SpRfurCost_H2GP, OMECost_H2GP)
                End If
            End If
            If LstParameters.Text = "Overnight Capital Cost of H2S" Then
                TotalCC_H2S = Parameter(n)
                If i = False Then
                    Call Calculate_OM_H2SCost()
                    Call Calculate_OMCost_BlockEst_H2S(SpOMCost_H2S, SpRfurCost_H2S, OMECost_H2S)
                End If
            End If
            If LstParameters.Text = "Overnight Capital Cost of H2T" Then
                TotalCC_H2T = Parameter(n)
                If i = False Then
                    Call Calculate_OM_H2TCost()
                    Call Calculate_OMCost_BlockEst_H2T(SpOMCost_H2T, SpRfurCost_H2T, OMECost_H2T)
                End If
            End If
            ' Only FuelWtAnn(1) is swept, but FuelWtAnn_NU is rebuilt for every fuel type from
            ' FuelWtAnn times NU_NPP, CapFactor_NPP and AvailFactor_NPP. The loop reuses first as
            ' its counter.
            If LstParameters.Text = "Annual fuel feed of NPP" Then
                FuelWtAnn(1) = Parameter(n)
                For first = 1 To NFT
                    FuelWtAnn_NU(first) = FuelWtAnn(first) * NU_NPP * CapFactor_NPP * AvailFactor_NPP
                Next first
            End If
            ' The swept value goes into SHFTC(1,1,1) and PurRate_NatOrLEU(1) before the fuel cost
            ' is recomputed.
            If LstParameters.Text = "Fuel cost of NPP" Then
                SHFTC(1, 1, 1) = Parameter(n) 'purchase rate of fuel
                PurRate_NatOrLEU(1) = SHFTC(1, 1, 1) 'purchase rate of natural uranium
                Call Calculate_FuelCost_MH(0)
            End If
            ' The common rate is copied to generation, storage and transport, and the O&M of all
            ' three blocks is recomputed.
            If LstParameters.Text = "Rate of purchase of electricity" Then
                H2GOMEleR = Parameter(n)
                H2SOMEleR = H2GOMEleR
                H2TOMEleR = H2GOMEleR
                Call Calculate_OM_H2GCost()
                Call Calculate_OMCost_BlockEst_H2GP(SpOMCost_H2GP, SpRfurCost_H2GP, OMECost_H2GP)
                Call Calculate_OM_H2SCost()
                Call Calculate_OMCost_BlockEst_H2S(SpOMCost_H2S, SpRfurCost_H2S, OMECost_H2S)
                Call Calculate_OM_H2TCost()
                Call Calculate_OMCost_BlockEst_H2T(SpOMCost_H2T, SpRfurCost_H2T, OMECost_H2T)
            End If
            If LstParameters.Text = "Rate of purchase of electricity for H2 generation" Then
                H2GOMEleR = Parameter(n)
                Call Calculate_OM_H2GCost()
                Call Calculate_OMCost_BlockEst_H2GP(SpOMCost_H2GP, SpRfurCost_H2GP, OMECost_H2GP)
            End If
            If LstParameters.Text = "Rate of purchase of electricity for H2 storage" Then
                H2SOMEleR = Parameter(n)
                Call Calculate_OM_H2SCost()
                Call Calculate_OMCost_BlockEst_H2S(SpOMCost_H2S, SpRfurCost_H2S, OMECost_H2S)
            End If
            If LstParameters.Text = "Rate of purchase of electricity for H2 transport" Then
                H2TOMEleR = Parameter(n)
                Call Calculate_OM_H2TCost()
                Call Calculate_OMCost_BlockEst_H2T(SpOMCost_H2T, SpRfurCost_H2T, OMECost_H2T)
            End If
            ' The reference point is skipped because its cost is already RefCost and its details
            ' are on DetailsRef.
            If n <> 1 + Val(TxtNStepsMin.Text) Then
                Call Execute_LCHG_A1()
                Call RunPostProcessing()
                ' After the model reruns, the point's cost is the same four-term sum of L1 used
                ' for RefCost.
                cost(n) = L1(1) + L1(2) + L1(3) + L1(4)
                FGSensitivityResults(0, n - 1).Value = Round(Parameter(n), 3)
                If (LstParameters.Text = "Overnight Capital Cost of NPP" Or LstParameters.Text = "Overnight Capital Cost of H2GP" Or _
                    LstParameters.Text = "Overnight Capital Cost of H2S" Or LstParameters.Text = "Overnight Capital Cost of H2T") Then
                    FGSensitivityResults(0, n - 1).Value = Format(Parameter(n), "0.00E+00")
                End If
                FGSensitivityResults(1, n - 1).Value = Round(cost(n), 2)
                ' The variation is rounded as a fraction to four places before scaling to a
                ' percentage. A cost of 5.5 against a reference of 5.0 gives 0.1, shown as 10.
                FGSensitivityResults(2, n - 1).Value = Round((cost(n) - RefCost) / RefCost, 4) * 100
                FGSensitivityResults(0, n - 1).Style.Alignment = DataGridViewContentAlignment.MiddleCenter 'aligns text in the center
                FGSensitivityResults(1, n - 1).Style.Alignment = DataGridViewContentAlignment.MiddleCenter 'aligns text in the center
                FGSensitivityResults(2, n - 1).Style.Alignment = DataGridViewContentAlignment.MiddleCenter 'aligns text in the center
                FGSensitivityResults(0, n - 1).Style.Font = New Font("Arial", 10, FontStyle.Bold)
                FGSensitivityResults(1, n - 1).Style.Font = New Font("Arial", 10, FontStyle.Bold)
                FGSensitivityResults(2, n - 1).Style.Font = New Font("Arial", 10, FontStyle.Bold)
                ' The summary sheet is reselected because the previous iteration left xlWorksheet
                ' on a details sheet.
                xlWorksheet = xlWorkBook.Sheets("Summary")
                With xlWorksheet
                    ' Row 3 + n follows the row layout set before the loop, so the summary matches
                    ' the grid order.
                    .Cells(3 + n - 1 + 1, 1) = Round(Parameter(n), 3)
                    If (LstParameters.Text = "Overnight Capital Cost of NPP" Or LstParameters.Text = "Overnight Capital Cost of H2GP" Or _
                        LstParameters.Text = "Overnight Capital Cost of H2S" Or LstParameters.Text = "Overnight Capital Cost of H2T") Then
                        .Cells(3 + n - 1 + 1, 1) = Format(Parameter(n), "0.00E+00")
                    End If
                    .Cells(3 + n - 1 + 1, 2) = Round(cost(n), 2)
                    .Cells(3 + n - 1 + 1, 3) = Round((cost(n) - RefCost) / RefCost, 4) * 100
                End With
                ' Str puts a leading space before positive numbers, so point 2 gets a sheet named
                ' "Details 2".
                Check_Sheet_Exists_CreateIfNot("Details" & Str(n))
                xlWorksheet = xlWorkBook.Sheets("Details" & Str(n))
                With xlWorksheet
                    .Columns(1, Missing.Value).Columnwidth = 26
                    .Cells(1, 1) = "Detailed results for Sensitivity of " & LstParameters.Text & " for Case File:" & CaseFileinExcelSheet
                    .Cells(2, 1) = LstParameters.Text & " (" & Str(Parameter(n)) & ")"
                End With
                Call Report_Results(xlWorksheet)
            End If
        Next n
        ' After the loop xlWorksheet refers to the last details sheet, so the summary sheet is
        ' selected again before the charts are drawn.
        xlWorksheet = xlWorkBook.Sheets("Summary")
        ' Column A holds the parameter values used as chart categories. Column C holds the
        ' percentage variation and column B the cost.
        S = "A4:A" & Trim(Str(Val(TxtNStepsMin.Text) + 1 + 4 + Val(TxtNStepsMax.Text)))
        RptFile = "C4:C" & Trim(Str(Val(TxtNStepsMin.Text) + 1 + 4 + Val(TxtNStepsMax.Text)))
        ' Both charts are 300 by 300 and start at row 11. One is placed beside column 1 and the
        ' other beside column 8 so they do not overlap.
        Call Draw_Excel_BarChart(xlWorksheet, xlWorksheet.Columns(1, Missing.Value).left + 10, xlWorksheet.Rows(11, Missing.Value).top, 300, 300, RptFile, S, "% Variation in Hydrogen Cost with " & LstParameters.Text)
        RptFile = "B4:B" & Trim(Str(Val(TxtNStepsMin.Text) + 1 + 4 + Val(TxtNStepsMax.Text)))
        Call Draw_Excel_BarChart(xlWorksheet, xlWorksheet.Columns(8, Missing.Value).left + 10, xlWorksheet.Rows(11, Missing.Value).top, 300, 300, RptFile, S, "Variation in Hydrogen Cost with " & LstParameters.Text)
        FGSensitivityResults.Visible = True
        FGSensitivityResults.ClearSelection()
        Call Draw_Sensitivity_Chart() 'charting
        ' Removes the default blank sheet once the named sheets exist.
        Call Check_Sheet_Exists_DeleteIfYes("Sheet1")
        Call Generate_Excel_Report()
        ' SaveAs is called through the summary sheet, which saves the whole workbook to Xls.
        xlWorksheet.SaveAs(Xls)
        xlWorkBook.Close()
' The normal path also falls through this label, so the cleanup below runs after both success and
' error.
Err1:
        xlApp.Quit()
        XlLoaded = False
        ' Each swept input is set back to its reference value, with the same percentage scaling
        ' used in the loop.
        If LstParameters.Text = "Discount Rate" Then DiscR_R = Val(TxtParameterRef.Text) / 100
        If LstParameters.Text = "Borrowing Interest Rate" Then BorrowInt = Val(TxtParameterRef.Text) / 100
        If LstParameters.Text = "Equity" Then Eqt = Val(TxtParameterRef.Text) / 100
        If LstParameters.Text = "Construction Period" Then N_Const = Val(TxtParameterRef.Text)
        If LstParameters.Text = "Heat required for H2 Generation" Then PowerTh_H2GP = Val(TxtParameterRef.Text)
        If LstParameters.Text = "Electricity required for H2 Generation" Then PowerEforH2Gen = Val(TxtParameterRef.Text)
        ' Dependent energy and O&M values are rebuilt from the restored energy requirement, as in
        ' the loop.
        If LstParameters.Text = "Heat required for H2 Generation" Or LstParameters.Text = "Electricity required for H2 Generation" Then
            Call Calculate_H2GP_TotalEnergy()
            If OptOMC_H2GP = 0 Then
                Call Calculate_OM_H2GCost()
                Call Calculate_OMCost_BlockEst_H2GP(SpOMCost_H2GP, SpRfurCost_H2GP, OMECost_H2GP)
            End If
            If OptOMC_H2S = 0 Then
                Call Calculate_OM_H2SCost()
                Call Calculate_OMCost_BlockEst_H2S(SpOMCost_H2S, SpRfurCost_H2S, OMECost_H2S)
            End If
            If OptOMC_H2T = 0 Then
                Call Calculate_OM_H2TCost()
                Call Calculate_OMCost_BlockEst_H2T(SpOMCost_H2T, SpRfurCost_H2T, OMECost_H2T)
            End If
        End If
        ' Capital cost restores always recompute O&M, whatever was chosen for i, so O&M matches
        ' the reference capital cost again.
        If LstParameters.Text = "Overnight Capital Cost of NPP" Then
            TotalCC_NPP = Val(TxtParameterRef.Text)
            Call Calculate_OMCost_BlockEst_NPP(SpOMCost_NPP, SpRfurCost_NPP, SpOMCost_NPP_Ele, SpOMCost_NPP_Desal, SpOMCost_NPP_DH, SpOMCost_NPP_IH, SpRfurCost_NPP_Ele, SpRfurCost_NPP_Desal, SpRfurCost_NPP_DH, SpRfurCost_NPP_IH)
        End If
        If LstParameters.Text = "Overnight Capital Cost of H2GP" Then
            TotalCC_H2GP = Val(TxtParameterRef.Text)
            Call Calculate_OM_H2GCost()
            Call Calculate_OMCost_BlockEst_H2GP(SpOMCost_H2GP, SpRfurCost_H2GP, OMECost_H2GP)
        End If
        If LstParameters.Text = "Overnight Capital Cost of H2S" Then
            TotalCC_H2S = Val(TxtParameterRef.Text)
            Call Calculate_OM_H2SCost()
            Call Calculate_OMCost_BlockEst_H2S(SpOMCost_H2S, SpRfurCost_H2S, OMECost_H2S)
        End If
        If LstParameters.Text = "Overnight Capital Cost of H2T" Then
            TotalCC_H2T = Val(TxtParameterRef.Text)
            Call Calculate_OM_H2TCost()
            Call Calculate_OMCost_BlockEst_H2T(SpOMCost_H2T, SpRfurCost_H2T, OMECost_H2T)
        End If
        ' Rebuilds the adjusted fuel feed for every fuel type from the restored FuelWtAnn(1).
        If LstParameters.Text = "Annual fuel feed of NPP" Then
            FuelWtAnn(1) = Val(TxtParameterRef.Text)
            For first = 1 To NFT
                FuelWtAnn_NU(first) = FuelWtAnn(first) * NU_NPP * CapFactor_NPP * AvailFactor_NPP
            Next first
        End If
        ' Restores the reference fuel purchase rate and recomputes the fuel cost from it.
        If LstParameters.Text = "Fuel cost of NPP" Then
            SHFTC(1, 1, 1) = Val(TxtParameterRef.Text) 'purchase rate of fuel
            PurRate_NatOrLEU(1) = SHFTC(1, 1, 1) 'purchase rate of natural uranium
            Call Calculate_FuelCost_MH(0)
        End If
        ' Restores the common electricity rate for all three blocks and recomputes their O&M.
        If LstParameters.Text = "Rate of purchase of electricity" Then
            H2GOMEleR = Val(TxtParameterRef.Text)
            H2SOMEleR = H2GOMEleR
            H2TOMEleR = H2GOMEleR
            Call Calculate_OM_H2GCost()
            Call Calculate_OMCost_BlockEst_H2GP(SpOMCost_H2GP, SpRfurCost_H2GP, OMECost_H2GP)
            Call Calculate_OM_H2SCost()
            Call Calculate_OMCost_BlockEst_H2S(SpOMCost_H2S, SpRfurCost_H2S, OMECost_H2S)
            Call Calculate_OM_H2TCost()
            Call Calculate_OMCost_BlockEst_H2T(SpOMCost_H2T, SpRfurCost_H2T, OMECost_H2T)
        End If
        ' The three block-specific electricity rates are restored one at a time, each followed by
        ' its own O&M recalculation.
        If LstParameters.Text = "Rate of purchase of electricity for H2 generation" Then
            H2GOMEleR = Val(TxtParameterRef.Text)
            Call Calculate_OM_H2GCost()
            Call Calculate_OMCost_BlockEst_H2GP(SpOMCost_H2GP, SpRfurCost_H2GP, OMECost_H2GP)
        End If
        If LstParameters.Text = "Rate of purchase of electricity for H2 storage" Then
            H2SOMEleR = Val(TxtParameterRef.Text)
            Call Calculate_OM_H2SCost()
            Call Calculate_OMCost_BlockEst_H2S(SpOMCost_H2S, SpRfurCost_H2S, OMECost_H2S)
        End If
        If LstParameters.Text = "Rate of purchase of electricity for H2 transport" Then
            H2TOMEleR = Val(TxtParameterRef.Text)
            Call Calculate_OM_H2TCost()
            Call Calculate_OMCost_BlockEst_H2T(SpOMCost_H2T, SpRfurCost_H2T, OMECost_H2T)
        End If
        ' Reruns the model at the restored inputs so the results held in shared state again
        ' describe the reference case.
        Call Execute_LCHG_A1()
        Call RunPostProcessing()
        ' The report label takes the chart's horizontal position and width so it sits aligned with
        ' it.
        LblReportSA.Text = "Report on Sensitivity of " & LstParameters.Text & " is stored in file:" & vbCr & vbCr & Xls
        LblReportSA.Left = SensitivityChart.Left
        LblReportSA.Width = SensitivityChart.Width
        LblReportSA.Visible = True
        ' SAKey is cleared only when the method reaches its end.
        SAKey = False
    End Sub

End Class
