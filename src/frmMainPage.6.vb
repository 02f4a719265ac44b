' Writes the hydrogen generation plant sections of an Excel report from form-level fields.
' Report_H2GP_MainPage writes a fixed block of labels and values, and Report_H2GP_AddData writes
' the optional detail tables that the option flags select. Both take StartRow ByRef as a shared
' row cursor, so each call moves the caller's position down past what it wrote and the next
' section starts below it.
Option Strict Off
Option Explicit On
Partial Public Class frmMainPage
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Each section is written only when its flag is set, and each one moves StartRow onward so
	''' that StartRow ends on or near the last row written.
	''' </summary>
	Private Sub Report_H2GP_AddData(ByVal xlworksheet As Microsoft.Office.Interop.Excel.Worksheet, ByRef StartRow As Short)
		Dim j, k As Short
		If CapCostVal_H2GP = 1 Then
			' Leaves one blank row before the capital cost heading.
			StartRow = StartRow + 2
			xlworksheet.Cells(StartRow, 1) = "Built-in features used to calculate capital cost"
			If OptCapCost_H2GP = 0 Then
				xlworksheet.Cells(StartRow + 1, 1) = "Specific cost i.e. cost for unit capacity provided"
				xlworksheet.Cells(StartRow + 2, 1) = "Specific capital cost of Hudrogen plant" & Cur & "/kg of H2"
				xlworksheet.Cells(StartRow + 2, 2) = SpCapCost_H2GP
				StartRow = StartRow + 2
			ElseIf OptCapCost_H2GP = 1 Then
				xlworksheet.Cells(StartRow + 1, 1) = "Component level details provided in the form of major and sub head"
				' Row StartRow+2 stays blank, and column 2 is skipped so that major head names
				' stand apart from their sub heads.
				xlworksheet.Cells(StartRow + 3, 1) = "Descrition of major head activity"
				xlworksheet.Cells(StartRow + 3, 3) = "Descrition of sub head activity"
				xlworksheet.Cells(StartRow + 3, 4) = "Sub head Cost"
				StartRow = StartRow + 3
				' Arrays are read from index 1, and a count of zero writes only the headings.
				For j = 1 To NMHCC_H2GP
					StartRow = StartRow + 1
					xlworksheet.Cells(StartRow, 1) = MHCCD_H2GP(j)
					' Each major head takes a row and each of its sub heads takes one more, so two
					' major heads with 3 and 1 sub heads use 2+4 = 6 rows.
					For k = 1 To NSHCC_H2GP(j)
						StartRow = StartRow + 1
						xlworksheet.Cells(StartRow, 3) = SHCCD_H2GP(j, k)
						xlworksheet.Cells(StartRow, 4) = SHCCCost_H2GP(j, k)
					Next k
				Next j
			End If
		End If
		' The table is skipped entirely when there are no consumables, so StartRow does not move.
		If NConsum_H2GP > 0 Then
			StartRow = StartRow + 2
			xlworksheet.Cells(StartRow, 1) = "Details of cost of consumables"
			xlworksheet.Cells(StartRow + 1, 1) = "Consumable Description"
			xlworksheet.Cells(StartRow + 1, 2) = "Unit"
			xlworksheet.Cells(StartRow + 1, 3) = "Initial Quantity"
			xlworksheet.Cells(StartRow + 1, 4) = "Annual Feed"
			xlworksheet.Cells(StartRow + 1, 5) = "Cost of Consumable (" & Cur & "/unit)"
			xlworksheet.Cells(StartRow + 1, 6) = "Advance Period* (Yrs)"
			For j = 1 To 6
				xlworksheet.Cells(StartRow + 1, j).Wraptext = True
			Next j
			' StartRow now sits on the column header row, and the loop moves down one row before
			' each consumable.
			StartRow = StartRow + 1
			For j = 1 To NConsum_H2GP
				StartRow = StartRow + 1
				xlworksheet.Cells(StartRow, 1) = ConsumTy_H2GP(j)
				xlworksheet.Cells(StartRow, 2) = ConsumUnit_H2GP(j)
				xlworksheet.Cells(StartRow, 3) = ConsumIQ_H2GP(j)
				xlworksheet.Cells(StartRow, 4) = ConsumAF_H2GP(j)
				xlworksheet.Cells(StartRow, 5) = ConsumRate_H2GP(j)
				xlworksheet.Cells(StartRow, 6) = ConsumAdvP_H2GP(j)
			Next j
		End If
		' The heading goes at StartRow+2, and StartRow jumps to the first row under it.
		If OptOMC_H2GP = 0 Then
			xlworksheet.Cells(StartRow + 2, 1) = "Constant annual O&&M Cost for all years"
			StartRow = StartRow + 3
			If OMECostVal_H2GP = 1 Then
				xlworksheet.Cells(StartRow, 1) = "User provided operating cost of energy consumption is " & OMECost_H2GP & " " & Cur
				StartRow = StartRow + 1
				xlworksheet.Cells(StartRow, 1) = "Cost of thermal energy drawn from grid (" & Cur & "/kWth-h) "
				xlworksheet.Cells(StartRow + 1, 1) = "Cost of electricity drawn from grid (" & Cur & "/kWe-h)"
				xlworksheet.Cells(StartRow, 2) = H2GOMTheCost
				xlworksheet.Cells(StartRow + 1, 2) = H2GOMEleCost
				StartRow = StartRow + 1
			End If
			If OMECostVal_H2GP = 0 Then
				xlworksheet.Cells(StartRow, 1) = "Oerating cost of energy consumption calculated uisng built-in features is " & OMECost_H2GP & " " & Cur
				StartRow = StartRow + 1
				' Because StartRow was already advanced, writing at +1 leaves one blank row after
				' the summary line.
				xlworksheet.Cells(StartRow + 1, 1) = "Unit rate of thermal energy drawn from grid (" & Cur & "/kWth-h) "
				xlworksheet.Cells(StartRow + 2, 1) = "Unit cost of electricity drawn from grid (" & Cur & "/kWe-h)"
				xlworksheet.Cells(StartRow + 1, 2) = H2GOMThER
				xlworksheet.Cells(StartRow + 2, 2) = H2GOMEleR
				xlworksheet.Cells(StartRow + 3, 1) = "Thermal energy to be purchsed from grid (kWth-h) "
				xlworksheet.Cells(StartRow + 4, 1) = "Electricity to be purchased from grid (kWe-h)"
				' Thermal energy from the grid is zero when co-located. Otherwise it is MW times
				' units times 1000 times 8760 hours, so 2 MWth × 3 units gives 52,560,000 kWth-h.
				If H2GPLoc = 0 Then
					xlworksheet.Cells(StartRow + 3, 2) = 0
				ElseIf H2GPLoc = 1 Then
					xlworksheet.Cells(StartRow + 3, 2) = H2GP_TotalEnergy_Th * NU_H2GP * 1000 * 8760
				End If
				If H2GPLoc = 0 Then
					' When co-located, only the shortfall beyond the NPP output is bought. A need
					' of 10 MWe against a supply of 8 MWe gives (10-8)*1000*8760 = 17,520,000
					' kWe-h, and a need at or below the supply gives 0.
					If H2GP_TotalEnergy_E * NU_H2GP > Power_E * NU_NPP Then
						xlworksheet.Cells(StartRow + 4, 2) = (H2GP_TotalEnergy_E * NU_H2GP - Power_E * NU_NPP) * 1000 * 8760
					End If
					If H2GP_TotalEnergy_E * NU_H2GP <= Power_E * NU_NPP Then
						xlworksheet.Cells(StartRow + 4, 2) = 0
					End If
				End If
				If H2GPLoc = 1 Then
					xlworksheet.Cells(StartRow + 4, 2) = H2GP_TotalEnergy_E * NU_H2GP * 1000 * 8760
				End If
				xlworksheet.Cells(StartRow + 5, 1) = "Cost of thermal energy drawn from grid (" & Cur & "/kWth-h) "
				xlworksheet.Cells(StartRow + 6, 1) = "Cost of electricity drawn from grid (" & Cur & "/kWe-h)"
				xlworksheet.Cells(StartRow + 5, 2) = H2GOMTheCost
				xlworksheet.Cells(StartRow + 6, 2) = H2GOMEleCost
				StartRow = StartRow + 6
			End If
			' The percentage table appears only for a nonzero refurbishment fraction, and both
			' stored fractions are scaled to percent.
			If SpRfurCost_H2GP <> 0 Then
				StartRow = StartRow + 1
				xlworksheet.Cells(StartRow, 2) = "Routine O&M cost as % of capital cost"
				xlworksheet.Cells(StartRow, 3) = "Refurbishment cost as % of capital cost"
				xlworksheet.Cells(StartRow + 1, 1) = "Entire Hydrogen Plant"
				xlworksheet.Cells(StartRow + 1, 2) = SpOMCost_H2GP * 100
				xlworksheet.Cells(StartRow + 1, 3) = SpRfurCost_H2GP * 100
			End If
		ElseIf OptOMC_H2GP = 1 Then
			xlworksheet.Cells(StartRow + 2, 1) = "Varying  O&&M Cost for different years"
			StartRow = StartRow + 3
			xlworksheet.Cells(StartRow, 1) = "Year"
			xlworksheet.Cells(StartRow, 2) = "Total O&M cost of one unit of H2GP"
			' Writes one row per operating year, including both end years, so a start of 10 and an
			' end of 39 gives 30 rows, with MHOMCost_H2GP indexed from 1 for the first year.
			For j = 1 To Y_OpEnd_H2GP - Y_OpStart_H2GP + 1
				StartRow = StartRow + 1
				xlworksheet.Cells(StartRow, 1).Value = Y_OpStart_H2GP + j - 1
				xlworksheet.Cells(StartRow, 2).Value = Math.Round(MHOMCost_H2GP(j), 2)
			Next j
		End If
		If OptDCC_H2GP = 1 Then
			StartRow = StartRow + 2
			xlworksheet.Cells(StartRow, 1) = "Year"
			xlworksheet.Cells(StartRow, 2) = "Total Decommissioning cost of one unit of H2GP"
			' The extra +1 makes the count one more than the inclusive span, so a start of 5 and a
			' close of 9 gives 6 rows labelled 5 to 10.
			For j = 1 To Y_SiteClose_H2GP - Y_DecomStart_H2GP + 1 + 1
				StartRow = StartRow + 1
				xlworksheet.Cells(StartRow, 1).Value = Y_DecomStart_H2GP + j - 1
				xlworksheet.Cells(StartRow, 2).Value = Math.Round(MHDCCost_H2GP(j), 2)
			Next j
		End If
    End Sub
	''' <summary>
	''' Labels go in column 1 and values in column 2, in rows StartRow+1 to StartRow+8 below the
	''' location-dependent title.
	''' </summary>
	Private Sub Report_H2GP_MainPage(ByVal xlWorksheet As Microsoft.Office.Interop.Excel.Worksheet, ByRef StartRow As Short)
		If (H2GPLoc = 0) Then xlWorksheet.Cells(StartRow, 1) = "Details of co-located Hydrogen Generation Plant"
		If (H2GPLoc = 1) Then xlWorksheet.Cells(StartRow, 1) = "Details of isolated Hydrogen Generation Plant"
		xlWorksheet.Cells(StartRow + 1, 1) = "H2 generation per unit (kg/yr)"
		xlWorksheet.Cells(StartRow + 2, 1) = "Heat consumption (MWth/unit)"
		xlWorksheet.Cells(StartRow + 3, 1) = "Electricity required (MWe/unit)"
		xlWorksheet.Cells(StartRow + 4, 1) = "Number of units"
		xlWorksheet.Cells(StartRow + 5, 1) = "Overnight Capital cost(" & Cur & "/unit)"
		xlWorksheet.Cells(StartRow + 6, 1) = "Energy usage cost# (" & Cur & ")"
		xlWorksheet.Cells(StartRow + 7, 1) = "Other O&M cost(% of capital cost)"
		xlWorksheet.Cells(StartRow + 8, 1) = "Decommissioning cost (% of capital cost)"
		' Format turns these values into scientific-notation text rather than numbers.
		xlWorksheet.Cells(StartRow + 1, 2) = Format(H2GenCap_Rated, "0.00E+00")
		xlWorksheet.Cells(StartRow + 2, 2) = Math.Round(PowerTh_H2GP, 2)
		xlWorksheet.Cells(StartRow + 3, 2) = Math.Round(PowerEforH2Gen, 2)
		xlWorksheet.Cells(StartRow + 4, 2) = NU_H2GP
		xlWorksheet.Cells(StartRow + 5, 2) = Format(TotalCC_H2GP, "0.00E+00")
		' Either a formatted cost or the text marker goes in this cell, depending on the two
		' flags. When OMECostVal_H2GP is 1 and OptOMC_H2GP is neither 0 nor 1, the cell is left
		' empty.
		If OMECostVal_H2GP = 0 Then xlWorksheet.Cells(StartRow + 6, 2) = Format(OMECost_H2GP, "0.00E+00")
		If OMECostVal_H2GP = 1 Then
			If OptOMC_H2GP = 0 Then xlWorksheet.Cells(StartRow + 6, 2) = Format(OMECost_H2GP, "0.00E+00")
			If OptOMC_H2GP = 1 Then xlWorksheet.Cells(StartRow + 6, 2) = "Add.Inp."
		End If
		' Percent cells show the marker text whenever their option is nonzero.
		If OptOMC_H2GP = 0 Then xlWorksheet.Cells(StartRow + 7, 2) = Math.Round(SpOMCost_H2GP * 100, 2)
		If OptOMC_H2GP <> 0 Then xlWorksheet.Cells(StartRow + 7, 2) = "Add.Inp."
		If OptDCC_H2GP = 0 Then xlWorksheet.Cells(StartRow + 8, 2) = Math.Round(SpDCCost_H2GP * 100, 2)
		If OptDCC_H2GP <> 0 Then xlWorksheet.Cells(StartRow + 8, 2) = "Add.Inp"
		' The block spans StartRow to StartRow+8, so adding 10 leaves one blank row before the
		' next section.
		StartRow = StartRow + 10
    End Sub
End Class
