' Writes the nuclear power plant cost inputs into an Excel worksheet as a report, one block after
' another: capital cost, consumables, fuel, O&M cost and decommissioning cost. Everything it
' prints comes from form-level fields and arrays, which are read with 1-based indices. The ByRef
' StartRow is the shared row cursor. Each block writes relative to it and then advances it, so the
' caller can go on below the last row used. Blocks whose option flag or count does not select them
' are skipped and leave StartRow unchanged.
Imports Microsoft.Office.Interop.Excel
Partial Public Class frmMainPage
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' StartRow is taken as the last used row and is returned pointing at the last row this method
    ''' reached. Most blocks start two rows further down, which leaves one blank row between blocks.
    ''' </summary>
    Private Sub Report_NPP_AddData(ByVal xlworksheet As Microsoft.Office.Interop.Excel.Worksheet, ByRef StartRow As Short)
        ' Short loop counters: i indexes items, major heads or years, j indexes sub heads or major
        ' fuel-cost heads, and k indexes sub-head values.
        Dim i, j, k As Short
        ' The capital-cost block is written only when CapCostVal_NPP is 1. If OptCapCost_NPP is
        ' neither 0 nor 1, only the heading is written and StartRow stays on it.
        If CapCostVal_NPP = 1 Then
            StartRow = StartRow + 2
            xlworksheet.Cells(StartRow, 1) = "Built-in features used to calculate capital cost"
            ' Option 0 writes two rows, the method line and then the rate with its value in column
            ' B. The +2 moves the cursor onto the rate row.
            If OptCapCost_NPP = 0 Then
                xlworksheet.Cells(StartRow + 1, 1) = "Specific cost i.e. cost for unit capacity provided"
                xlworksheet.Cells(StartRow + 2, 1) = "Specific capital cost of nuclear power plant" & Cur & "/MWth"
                xlworksheet.Cells(StartRow + 2, 2) = SpCapCost_NPP
                StartRow = StartRow + 2
            ElseIf OptCapCost_NPP = 1 Then
                ' Option 1 leaves row +2 blank and puts column headers on row +3. The cursor then
                ' sits on the header row, so each loop step increments before it writes.
                xlworksheet.Cells(StartRow + 1, 1) = "Component level details provided in the form of major and sub head"
                xlworksheet.Cells(StartRow + 3, 1) = "Descrition of major head activity"
                xlworksheet.Cells(StartRow + 3, 3) = "Descrition of sub head activity"
                xlworksheet.Cells(StartRow + 3, 4) = "Sub head Cost"
                StartRow = StartRow + 3
                ' Each major head takes one row (column A), followed by one row per sub head
                ' (columns C and D). Example: two major heads with 1 and 3 sub heads give 2 + 4 =
                ' 6 rows below the header.
                For i = 1 To NMHCC_NPP
                    StartRow = StartRow + 1
                    xlworksheet.Cells(StartRow, 1) = MHCCD_NPP(i)
                    For j = 1 To NSHCC_NPP(i)
                        StartRow = StartRow + 1
                        xlworksheet.Cells(StartRow, 3) = SHCCD_NPP(i, j)
                        xlworksheet.Cells(StartRow, 4) = SHCCCost_NPP(i, j)
                    Next
                Next
            End If
        End If
        ' Consumables appear only when at least one is defined. The header row is at +1 and its
        ' six columns wrap text so the long titles fit.
        If NConsum_NPP > 0 Then
            StartRow = StartRow + 2
            xlworksheet.Cells(StartRow, 1) = "Details of cost of consumables"

            xlworksheet.Cells(StartRow + 1, 1) = "Consumable Description"
            xlworksheet.Cells(StartRow + 1, 2) = "Unit"
            xlworksheet.Cells(StartRow + 1, 3) = "Initial Quantity"
            xlworksheet.Cells(StartRow + 1, 4) = "Annual Feed"
            xlworksheet.Cells(StartRow + 1, 5) = "Cost of Consumable (" & Cur & "/unit)"
            xlworksheet.Cells(StartRow + 1, 6) = "Advance Period* (Yrs)"
            For i = 1 To 6
                xlworksheet.Cells(StartRow + 1, i).Wraptext = True
            Next
            ' Moves the cursor onto the header row so the loop below can increment before each
            ' data row.
            StartRow = StartRow + 1
            For i = 1 To NConsum_NPP
                StartRow = StartRow + 1
                xlworksheet.Cells(StartRow, 1) = ConsumTy_NPP(i)
                xlworksheet.Cells(StartRow, 2) = ConsumUnit_NPP(i)
                xlworksheet.Cells(StartRow, 3) = ConsumIQ_NPP(i)
                xlworksheet.Cells(StartRow, 4) = ConsumAF_NPP(i)
                xlworksheet.Cells(StartRow, 5) = ConsumRate_NPP(i)
                xlworksheet.Cells(StartRow, 6) = ConsumAdvP_NPP(i)
            Next
        End If

        ' The fuel block is shown when more than one fuel type exists, or when any of the first
        ' three FCProcess entries of fuel type 1 is positive.
        If NFT > 1 Or FCProcess(1, 1) > 0 Or FCProcess(1, 2) > 0 Or FCProcess(1, 3) > 0 Then

            StartRow = StartRow + 2

            xlworksheet.Cells(StartRow, 1) = "Fuel cost details"

            xlworksheet.Cells(StartRow + 1, 1) = "Technical details of fuel types used in NPP"

            ' These group labels sit above the first column of each five-column composition group:
            ' fresh fuel in columns 6 to 10, spent fuel in columns 11 to 15.
            xlworksheet.Cells(StartRow + 2, 6) = "Fresh Fuel composition (%)"
            xlworksheet.Cells(StartRow + 2, 11) = "Spent Fuel composition (%)"

            xlworksheet.Cells(StartRow + 3, 1) = "Fuel Description"
            xlworksheet.Cells(StartRow + 3, 2) = "Usage from Year"
            xlworksheet.Cells(StartRow + 3, 3) = "Usage to Year"
            xlworksheet.Cells(StartRow + 3, 4) = "Initial feed (kg)"
            xlworksheet.Cells(StartRow + 3, 5) = "Annual feed (kg)"
            xlworksheet.Cells(StartRow + 3, 6) = "NU/ LEU"
            xlworksheet.Cells(StartRow + 3, 7) = "U233"
            xlworksheet.Cells(StartRow + 3, 8) = "DepU"
            xlworksheet.Cells(StartRow + 3, 9) = "Pu"
            xlworksheet.Cells(StartRow + 3, 10) = "Th"
            xlworksheet.Cells(StartRow + 3, 11) = "NU/ LEU"
            xlworksheet.Cells(StartRow + 3, 12) = "U233"
            xlworksheet.Cells(StartRow + 3, 13) = "DepU"
            xlworksheet.Cells(StartRow + 3, 14) = "Pu"
            xlworksheet.Cells(StartRow + 3, 15) = "Th"
            StartRow = StartRow + 3
            ' One row per fuel type across 15 columns, matching the header order laid out just
            ' above.
            For i = 1 To NFT
                StartRow = StartRow + 1
                xlworksheet.Cells(StartRow, 1) = FuelTy(i)
                xlworksheet.Cells(StartRow, 2) = Periodfrom(i)
                xlworksheet.Cells(StartRow, 3) = Periodto(i)
                xlworksheet.Cells(StartRow, 4) = FuelWtIni(i)
                xlworksheet.Cells(StartRow, 5) = FuelWtAnn(i)
                xlworksheet.Cells(StartRow, 6) = NatOrLEU_Fresh(i)
                xlworksheet.Cells(StartRow, 7) = U233_Fresh(i)
                xlworksheet.Cells(StartRow, 8) = DepU_Fresh(i)
                xlworksheet.Cells(StartRow, 9) = Pu_Fresh(i)
                xlworksheet.Cells(StartRow, 10) = Th_Fresh(i)
                xlworksheet.Cells(StartRow, 11) = NatOrLEU_Spent(i)
                xlworksheet.Cells(StartRow, 12) = U233_Spent(i)
                xlworksheet.Cells(StartRow, 13) = DepU_Spent(i)
                xlworksheet.Cells(StartRow, 14) = Pu_Spent(i)
                xlworksheet.Cells(StartRow, 15) = Th_Spent(i)
            Next

            ' Only +1 here, so the "Elements" heading directly follows the last fuel row with no
            ' blank row in between.
            StartRow = StartRow + 1
            xlworksheet.Cells(StartRow, 1) = "Elements of Fuel cost"
            For i = 1 To NFT
                StartRow = StartRow + 1
                xlworksheet.Cells(StartRow, 1) = "Elents of cost for " & FuelTy(i)
                ' For each major head j, the rows are: a title row (text chosen by j from 1 to 4),
                ' an advance-period and loss row, then a block of labels. For j above 4, only the
                ' advance-period row is written.
                For j = 1 To NMHFTC(i)
                    StartRow = StartRow + 1
                    If j = 1 Then
                        xlworksheet.Cells(StartRow, 1) = "Elements of total cost of " & MHFTC(i, j) & "for fuel material purchases for " & FuelTy(i)
                    End If
                    If j = 2 Then
                        xlworksheet.Cells(StartRow, 1) = "Elements of total cost of " & MHFTC(i, j) & "for fuel material conversion for " & FuelTy(i)
                    End If
                    If j = 3 Then
                        xlworksheet.Cells(StartRow, 1) = "Eements of total cost of " & MHFTC(i, j) & "for fuel material enrichment for " & FuelTy(i)
                    End If
                    If j = 4 Then
                        xlworksheet.Cells(StartRow, 1) = "Elements of total cost of " & MHFTC(i, j) & "for fabrication of fuel of " & FuelTy(i)
                    End If
                    ' The row is written one below the title, and the next statement moves the
                    ' cursor onto it.
                    xlworksheet.Cells(StartRow + 1, 1) = "Advance period of " & AdvPeriod(i, j) & " years;" & Loss(i, j) & "%" & " losses during process"
                    StartRow = StartRow + 1
                    ' Purchase rates get five labels, one per material. The +4 leaves the cursor
                    ' on the last label.
                    If j = 1 Then
                        StartRow = StartRow + 1
                        xlworksheet.Cells(StartRow, 1) = "Rate of NatOrLEU Purchase (" & Cur & "/kg)"
                        xlworksheet.Cells(StartRow + 1, 1) = "Rate of U233 Purchase (" & Cur & "/kg)"
                        xlworksheet.Cells(StartRow + 2, 1) = "Rate of DepU Purchase (" & Cur & "/kg)"
                        xlworksheet.Cells(StartRow + 3, 1) = "Rate of Pu Purchase (" & Cur & "/kg)"
                        xlworksheet.Cells(StartRow + 4, 1) = "Rate of Th Purchase (" & Cur & "/kg)"
                        StartRow = StartRow + 4
                    ElseIf j = 2 Then
                        StartRow = StartRow + 1
                        xlworksheet.Cells(StartRow, 1) = "Rate of Chemical conversion for NatOrLEU (" & Cur & "/kg)"
                        xlworksheet.Cells(StartRow + 1, 1) = "Rate of Chemical conversion for U233 (" & Cur & "/kg)"
                        xlworksheet.Cells(StartRow + 2, 1) = "Rate of Chemical conversion for DepU (" & Cur & "/kg)"
                        xlworksheet.Cells(StartRow + 3, 1) = "Rate of Chemical conversion for Pu (" & Cur & "/kg)"
                        xlworksheet.Cells(StartRow + 4, 1) = "Rate of Chemical conversion for Th (" & Cur & "/kg)"
                        ' Values go into column B starting at the first label row, so the k-th
                        ' value sits beside the k-th label. Example: NSHFTC of 5 fills rows
                        ' StartRow to StartRow+4.
                        For k = 1 To NSHFTC(i, j)
                            xlworksheet.Cells(StartRow + k - 1, 2) = SHFTC(i, j, k)
                        Next
                        StartRow = StartRow + 4
                    ElseIf j = 3 Then
                        StartRow = StartRow + 1
                        xlworksheet.Cells(StartRow, 1) = "Feed Assay- mass fraction (%)"
                        xlworksheet.Cells(StartRow + 1, 1) = "Tail Assay- mass fraction (%)"
                        xlworksheet.Cells(StartRow + 2, 1) = "Enrichment- mass fraction (%)"
                        ' vbLf splits the label over two lines within the cell.
                        xlworksheet.Cells(StartRow + 3, 1) = "Seperative Works Units" & vbLf & "(SWU/kg of Enriched U)"
                        xlworksheet.Cells(StartRow + 4, 1) = "Rate of SWUs (" & Cur & "/SWU)"
                        For k = 1 To NSHFTC(i, j)
                            xlworksheet.Cells(StartRow + k - 1, 2) = SHFTC(i, j, k)
                        Next
                        StartRow = StartRow + 4
                    ElseIf j = 4 Then
                        StartRow = StartRow + 1
                        xlworksheet.Cells(StartRow, 1) = "Rate of fabrication of fuel (" & Cur & "/kg)"
                        ' Fabrication has a single label. After the +1 here and the +1 below, two
                        ' blank rows follow it, compared with one blank row after the five-label
                        ' blocks.
                        For k = 1 To NSHFTC(i, j)
                            xlworksheet.Cells(StartRow + k - 1, 2) = SHFTC(i, j, k)
                        Next
                        StartRow = StartRow + 1
                    End If
                    ' Leaves one row after each block, so the next title lands below a gap.
                    StartRow = StartRow + 1
                Next
            Next
        End If

        ' O&M option 0 is a constant rate. Its heading goes two rows below the cursor.
        If OptOMC_NPP = 0 Then
            xlworksheet.Cells(StartRow + 2, 1) = "Constant annual O&&M Cost for all years"
            ' When every utility rate equals the plant rate and there is no refurbishment, only
            ' the heading row is written and StartRow moves onto it.
            If SpOMCost_NPP = SpOMCost_NPP_Ele And SpOMCost_NPP = SpOMCost_NPP_Desal And SpOMCost_NPP = SpOMCost_NPP_DH And SpOMCost_NPP = SpOMCost_NPP_IH And SpRfurCost_NPP = 0 Then
                StartRow = StartRow + 2
            Else
                ' The cursor moves to the row below the heading, which holds the two column
                ' titles. The plant row is at +1 and utility rows are at fixed offsets +2 to +5.
                StartRow = StartRow + 3
                xlworksheet.Cells(StartRow, 2) = "Routine O&M cost as % of capital cost"
                xlworksheet.Cells(StartRow, 3) = "Refurbishment cost as % of capital cost"
                xlworksheet.Cells(StartRow + 1, 1) = "Entire Nuclear Power Plant"
                ' A utility gets its label and values only when its NPPOthUtil flag is 1. Its row
                ' is reserved either way, so a disabled utility leaves a blank row.
                If NPPOthUtil(1) = 1 Then
                    xlworksheet.Cells(StartRow + 2, 1) = "Electricity generating utility"
                End If
                If NPPOthUtil(2) = 1 Then
                    xlworksheet.Cells(StartRow + 3, 1) = "Desalination utility"
                End If
                If NPPOthUtil(3) = 1 Then
                    xlworksheet.Cells(StartRow + 4, 1) = "District heating utility"
                End If
                If NPPOthUtil(4) = 1 Then
                    xlworksheet.Cells(StartRow + 5, 1) = "Industrial heating utility"
                End If
                ' The rates are stored as fractions and printed as percentages. Example: 0.025
                ' becomes 2.5.
                xlworksheet.Cells(StartRow + 1, 2) = SpOMCost_NPP * 100
                xlworksheet.Cells(StartRow + 1, 3) = SpRfurCost_NPP * 100
                If NPPOthUtil(1) = 1 Then
                    xlworksheet.Cells(StartRow + 2, 2) = SpOMCost_NPP_Ele * 100
                End If
                If NPPOthUtil(1) = 1 Then
                    xlworksheet.Cells(StartRow + 2, 3) = SpRfurCost_NPP_Ele * 100
                End If
                If NPPOthUtil(2) = 1 Then
                    xlworksheet.Cells(StartRow + 3, 2) = SpOMCost_NPP_Desal * 100
                End If
                If NPPOthUtil(2) = 1 Then
                    xlworksheet.Cells(StartRow + 3, 3) = SpRfurCost_NPP_Desal * 100
                End If
                If NPPOthUtil(3) = 1 Then
                    xlworksheet.Cells(StartRow + 4, 2) = SpOMCost_NPP_DH * 100
                End If
                If NPPOthUtil(3) = 1 Then
                    xlworksheet.Cells(StartRow + 4, 3) = SpRfurCost_NPP_DH * 100
                End If
                If NPPOthUtil(4) = 1 Then
                    xlworksheet.Cells(StartRow + 5, 2) = SpOMCost_NPP_IH * 100
                End If
                If NPPOthUtil(4) = 1 Then
                    xlworksheet.Cells(StartRow + 5, 3) = SpRfurCost_NPP_IH * 100
                End If
                ' The cursor always ends on the industrial heating row (+5), whichever utilities
                ' are enabled.
                StartRow = StartRow + 5
            End If
        ElseIf OptOMC_NPP = 1 Then
            ' Option 1 prints a year-by-year table: the heading is at +2 and column titles at +3,
            ' where the cursor then rests.
            xlworksheet.Cells(StartRow + 2, 1) = "Varying  O&&M Cost for different years"
            StartRow = StartRow + 3
            xlworksheet.Cells(StartRow, 1) = "Year"
            xlworksheet.Cells(StartRow, 2) = "Total O&M cost of one unit of NPP"
            ' Only the utility column titles depend on NPPOthUtil. The loop below fills all six
            ' columns for every year.
            If NPPOthUtil(1) = 1 Then
                xlworksheet.Cells(StartRow, 3) = "O&M cost of electricity generating utility"
            End If
            If NPPOthUtil(2) = 1 Then
                xlworksheet.Cells(StartRow, 4) = "O&M cost of desalination utility"
            End If
            If NPPOthUtil(3) = 1 Then
                xlworksheet.Cells(StartRow, 5) = "O&M cost of district heating utility"
            End If
            If NPPOthUtil(4) = 1 Then
                xlworksheet.Cells(StartRow, 6) = "O&M cost of industrial heating utility"
            End If
            ' There is one row per operating year, inclusive. Example: if operation ends 29 years
            ' after it starts, 30 rows are written, and index i maps to year Y_OpStart_NPP + i −
            ' 1.
            For i = 1 To Y_OpEnd_NPP - Y_OpStart_NPP + 1
                StartRow = StartRow + 1
                xlworksheet.Cells(StartRow, 1).Value = (Y_OpStart_NPP + i - 1)
                ' Costs are rounded to two decimals before being written to the cell.
                xlworksheet.Cells(StartRow, 2).Value = Math.Round(MHOMCost_NPP(i), 2)
                xlworksheet.Cells(StartRow, 3).Value = Math.Round(MHOMCost_NPP_Ele(i), 2)
                xlworksheet.Cells(StartRow, 4).Value = Math.Round(MHOMCost_NPP_Desal(i), 2)
                xlworksheet.Cells(StartRow, 5).Value = Math.Round(MHOMCost_NPP_DH(i), 2)
                xlworksheet.Cells(StartRow, 6).Value = Math.Round(MHOMCost_NPP_IH(i), 2)
            Next
        End If
        ' The decommissioning table is written only for option 1. It has no heading row, so its
        ' column titles start two rows below the cursor.
        If OptDCC_NPP = 1 Then
            StartRow = StartRow + 2
            xlworksheet.Cells(StartRow, 1) = "Year"
            xlworksheet.Cells(StartRow, 2) = "Total Decommissioning cost of one unit of NPP"
            If NPPOthUtil(1) = 1 Then
                xlworksheet.Cells(StartRow, 3) = "Decommissioning cost of electricity generating utility"
            End If
            If NPPOthUtil(2) = 1 Then
                xlworksheet.Cells(StartRow, 4) = "Decommissioning cost of desalination utility"
            End If
            If NPPOthUtil(3) = 1 Then
                xlworksheet.Cells(StartRow, 5) = "Decommissioning cost of district heating utility"
            End If
            If NPPOthUtil(4) = 1 Then
                xlworksheet.Cells(StartRow, 6) = "Decommissioning cost of industrial heating utility"
            End If
            ' The row count is the inclusive span plus one. Example: a site closing 9 years after
            ' decommissioning starts gives 11 rows, the last labelled one year after the closing
            ' year.
            For i = 1 To Y_SiteClose_NPP - Y_DecomStart_NPP + 1 + 1
                StartRow = StartRow + 1
                xlworksheet.Cells(StartRow, 1).Value = (Y_DecomStart_NPP + i - 1)
                ' As in the O&M table, all five cost columns are filled for every year regardless
                ' of the utility flags, each rounded to two decimals.
                xlworksheet.Cells(StartRow, 2).Value = Math.Round(MHDCCost_NPP(i), 2)
                xlworksheet.Cells(StartRow, 3).Value = Math.Round(MHDCCost_NPP_Ele(i), 2)
                xlworksheet.Cells(StartRow, 4).Value = Math.Round(MHDCCost_NPP_Desal(i), 2)
                xlworksheet.Cells(StartRow, 5).Value = Math.Round(MHDCCost_NPP_DH(i), 2)
                xlworksheet.Cells(StartRow, 6).Value = Math.Round(MHDCCost_NPP_IH(i), 2)
            Next
        End If

    End Sub

End Class
