' Writes the hydrogen storage section of an Excel report onto the given worksheet, starting two
' rows below the row passed in and moving that ByRef row forward so the caller can keep writing
' beneath it. Module-level settings choose which blocks appear: H2StoreParam picks built-in or
' user-specified parameter text, H2StoreMethod picks compressor, liquefaction or hydride wording,
' and further flags add the capital cost, consumables, O&M and decommissioning blocks. Each block
' offsets its cells from StartRow and then advances it, so the blocks must keep this order or
' later ones overwrite earlier rows. Only worksheet cells and StartRow are written; every other
' value is read from shared fields.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Office.Interop
Imports System.Math
Partial Public Class frmMainPage
	Inherits System.Windows.Forms.Form
	
	'*********************************************************************
	'* UI Module Name: frmMainPage                                       *
	'*********************************************************************
	
	'*********************************************************************
	'* MODULE 1: Hydrogen Production                                     *
	'* SUBMODULE 1.2: Hudrogen Storage and Transport                     *
	'*********************************************************************
	
	
	
	
	Private Sub Report_H2S_AddData(ByVal xlworksheet As Excel.Worksheet, ByRef StartRow As Short)
		
		Dim i As Short
		Dim j, k As Short
		
		' The parameter lines go at StartRow, +1 and +2; the later +2 leaves StartRow on the last
		' of them. For example, a caller passing 10 gets rows 12 to 14 and StartRow ends at 14.
		StartRow = StartRow + 2
		
		' A value other than 0 or 1 writes no parameter lines, but StartRow is still advanced as
		' if it had.
		If H2StoreParam = 0 Then
			xlworksheet.Cells(StartRow, 1) = "Built-in formulation used for estimation of technical details of storage facility"
			xlworksheet.Cells(StartRow + 1, 1) = "Total storage capacity is " & H2StoreCap & " kg " & "for storage period of " & H2StoreTime & " hours"
			
			' An H2StoreMethod outside 0 to 2 leaves the third line empty.
			If H2StoreMethod = 0 Then
				xlworksheet.Cells(StartRow + 2, 1) = "Compressor power requirement are " & H2ComPower & " MWe and compressor cooling water requirement are " & H2CoolWater & " Lit /hr for compression pressure of " & H2ComPr & " MPa"
			ElseIf H2StoreMethod = 1 Then 
				xlworksheet.Cells(StartRow + 2, 1) = "Specified Boil-Off rate is " & H2BOR & " %. Lquefaction power requirement are " & H2LiqPower & " MWe at the rate of " & H2LiqEnergy & " kWh/kg of H2 and liquefaction cooling water requirement are " & H2CoolWater & " Lit/ hr at Cooling water flow rate of " & H2CoolWaterR & " L/kg of H2"
			ElseIf H2StoreMethod = 2 Then 
				xlworksheet.Cells(StartRow + 2, 1) = "Power requirement for hydride heating is " & HydHeatPower & " MWe at " & HydHeatEne & " kJ/kg of H" & " and cooling water requirement are " & H2CoolWater & " Lit/hr at " & H2CoolWaterR & " Lit/kg of H2"
			End If
		End If
		
		If H2StoreParam = 1 Then
			xlworksheet.Cells(StartRow, 1) = "User specified storage parameters used"
			xlworksheet.Cells(StartRow + 1, 1) = "Total storage capacity in kg is " & H2StoreCap
			If H2StoreMethod = 0 Then
				xlworksheet.Cells(StartRow + 2, 1) = "Compressor power requirement are " & H2ComPower & " MWe and compressor cooling water requirement are " & H2CoolWater
			ElseIf H2StoreMethod = 1 Then 
				xlworksheet.Cells(StartRow + 2, 1) = "Liquefaction power requirement are " & H2LiqPower & " MWe and liquefaction cooling water requirement are " & H2CoolWater
			ElseIf H2StoreMethod = 2 Then 
				xlworksheet.Cells(StartRow + 2, 1) = "Power requirement for hydride heating is " & HydHeatPower & " MWe and cooling water requirement is " & H2CoolWater & " Lit/hr"
			End If
		End If
		
		StartRow = StartRow + 2
		
		' Capital cost details are written only when CapCostVal_H2S is 1; any other value skips
		' straight to the consumables block.
		If CapCostVal_H2S = 1 Then
			
			StartRow = StartRow + 2
			xlworksheet.Cells(StartRow, 1) = "Built-in features used to calculate capital cost"
			
			' Option 0 lists the reference-equipment parameters, with labels in column 1 and
			' values in column 2 on matching rows. StartRow then moves to the last parameter row,
			' which depends on the method: 10, 6 or 1 rows.
			If OptCapCost_H2S = 0 Then
				StartRow = StartRow + 1
				xlworksheet.Cells(StartRow, 1) = "Following parameters used for calculating capital cost"
				
				If H2StoreMethod = 0 Then
					xlworksheet.Cells(StartRow + 1, 1) = "Capacity of a reference compressor (kWe)"
					xlworksheet.Cells(StartRow + 2, 1) = "Price of a reference compressor (" & Cur & "/kWe)"
					xlworksheet.Cells(StartRow + 3, 1) = "Pressure of reference compressor (MPa)"
					xlworksheet.Cells(StartRow + 4, 1) = "Exponent for compressor size adjustment"
					xlworksheet.Cells(StartRow + 5, 1) = "Exponent for compressor pressure adjustment"
					xlworksheet.Cells(StartRow + 6, 1) = "Capacity of a reference tank (kg)"
					xlworksheet.Cells(StartRow + 7, 1) = "Price of a reference tank (" & Cur & "/kg)"
					xlworksheet.Cells(StartRow + 8, 1) = "Pressure of reference tank (MPa)"
					xlworksheet.Cells(StartRow + 9, 1) = "Exponent for tank size adjustment"
					xlworksheet.Cells(StartRow + 10, 1) = "Exponent for tank pressure adjustment"
					xlworksheet.Cells(StartRow + 1, 2) = H2SRefCompSize
					xlworksheet.Cells(StartRow + 2, 2) = H2SRefCompCost
					xlworksheet.Cells(StartRow + 3, 2) = H2SRefComPr
					xlworksheet.Cells(StartRow + 4, 2) = H2SCompSizeExp
					xlworksheet.Cells(StartRow + 5, 2) = H2SComPrExp
					xlworksheet.Cells(StartRow + 6, 2) = H2SRefTankSize
					xlworksheet.Cells(StartRow + 7, 2) = H2SRefTankCost
					xlworksheet.Cells(StartRow + 8, 2) = H2SRefTankPr
					xlworksheet.Cells(StartRow + 9, 2) = H2STankSizeExp
					xlworksheet.Cells(StartRow + 10, 2) = H2STankPrExp
					StartRow = StartRow + 10
					
				ElseIf H2StoreMethod = 1 Then 
					xlworksheet.Cells(StartRow + 1, 1) = "Capacity of a reference Liquifier (kg/hr)"
					xlworksheet.Cells(StartRow + 2, 1) = "Price of a reference Liquifier (" & Cur & "/kg/hr)"
					xlworksheet.Cells(StartRow + 3, 1) = "Exponent for Liquifier size adjustment"
					xlworksheet.Cells(StartRow + 4, 1) = "Storage capacity of referennce Dewar (kg)"
					xlworksheet.Cells(StartRow + 5, 1) = "Price of reference Dewar (" & Cur & "/kg)"
					xlworksheet.Cells(StartRow + 6, 1) = "Exponent for Dewar size adjustment"
					xlworksheet.Cells(StartRow + 1, 2) = H2SRefLiqSize
					xlworksheet.Cells(StartRow + 2, 2) = H2SRefLiqCost
					xlworksheet.Cells(StartRow + 3, 2) = H2SLiqSizeExp
					xlworksheet.Cells(StartRow + 4, 2) = H2SRefDewSize
					xlworksheet.Cells(StartRow + 5, 2) = H2SRefDewCost
					xlworksheet.Cells(StartRow + 6, 2) = H2SDewSizeExp
					StartRow = StartRow + 6
					
				ElseIf H2StoreMethod = 2 Then 
					xlworksheet.Cells(StartRow + 1, 1) = "Specific capital cost of Hudrogen plant" & Cur & "/kg of H2"
					xlworksheet.Cells(StartRow + 1, 2) = SpCapCost_H2S
					StartRow = StartRow + 1
				End If
				
				' Leaves a gap after the parameter list so the next block starts two rows lower.
				StartRow = StartRow + 2
				
			ElseIf OptCapCost_H2S = 1 Then 
				' Option 1 writes a note at +1 and column headers at +3 in columns 1, 3 and 4.
				' Each major head gets its own row in column 1, and each of its sub heads follows
				' on its own row in columns 3 and 4. With two major heads holding 3 and 1 sub
				' heads, 6 rows follow the header; if NMHCC_H2S is 0, only the header is written.
				xlworksheet.Cells(StartRow + 1, 1) = "Component level details provided in the form of major and sub head"
				xlworksheet.Cells(StartRow + 3, 1) = "Descrition of major head activity"
				xlworksheet.Cells(StartRow + 3, 3) = "Descrition of sub head activity"
				xlworksheet.Cells(StartRow + 3, 4) = "Sub head Cost"
				
				StartRow = StartRow + 3
				
				For i = 1 To NMHCC_H2S
					StartRow = StartRow + 1
					xlworksheet.Cells(StartRow, 1) = MHCCD_H2S(i)
					
					For j = 1 To NSHCC_H2S(i)
						
						StartRow = StartRow + 1
						xlworksheet.Cells(StartRow, 3) = SHCCD_H2S(i, j)
						xlworksheet.Cells(StartRow, 4) = SHCCCost_H2S(i, j)
						
					Next 
				Next 
			End If
		End If
		
		
		' The table appears only when there is at least one consumable. Its wrapped header row
		' spans six columns, and each consumable j fills one row from arrays indexed from 1.
		If NConsum_H2S > 0 Then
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
			Next 
			StartRow = StartRow + 1
			For j = 1 To NConsum_H2S
				StartRow = StartRow + 1
				xlworksheet.Cells(StartRow, 1) = ConsumTy_H2S(j)
				xlworksheet.Cells(StartRow, 2) = ConsumUnit_H2S(j)
				xlworksheet.Cells(StartRow, 3) = ConsumIQ_H2S(j)
				xlworksheet.Cells(StartRow, 4) = ConsumAF_H2S(j)
				xlworksheet.Cells(StartRow, 5) = ConsumRate_H2S(j)
				xlworksheet.Cells(StartRow, 6) = ConsumAdvP_H2S(j)
			Next 
			
		End If
		
		' O&M option 0 describes a constant annual cost, option 1 lists a cost per year, and any
		' other value writes neither.
		If OptOMC_H2S = 0 Then
			xlworksheet.Cells(StartRow + 2, 1) = "Constant annual O&&M Cost for all years"
			StartRow = StartRow + 3
			
			' For user-provided energy cost, the two unit-cost rows sit at StartRow and
			' StartRow+1, and StartRow is left on the second of them. The two If tests read the
			' same unchanged flag, so at most one of these blocks runs.
			If OMECostVal_H2S = 1 Then
				xlworksheet.Cells(StartRow, 1) = "User provided operating cost of energy consumption is " & OMECost_H2S & " " & Cur
				StartRow = StartRow + 1
				xlworksheet.Cells(StartRow, 1) = "Cost of thermal energy drawn from grid (" & Cur & "/kWth-h) "
				xlworksheet.Cells(StartRow + 1, 1) = "Cost of electricity drawn from grid (" & Cur & "/kWe-h)"
				xlworksheet.Cells(StartRow, 2) = H2SOMTheCost
				xlworksheet.Cells(StartRow + 1, 2) = H2SOMEleCost
				StartRow = StartRow + 1
			End If
			
			' For the built-in energy cost, the heading is written and StartRow advanced, then
			' rows +1 to +6 hold the unit rates, the purchased quantities and the unit costs.
			If OMECostVal_H2S = 0 Then
				xlworksheet.Cells(StartRow, 1) = "Operating cost of energy consumption calculated uisng built-in features is " & OMECost_H2S & " " & Cur
				StartRow = StartRow + 1
				xlworksheet.Cells(StartRow + 1, 1) = "Unit rate of thermal energy drawn from grid (" & Cur & "/kWth-h) "
				xlworksheet.Cells(StartRow + 2, 1) = "Unit cost of electricity drawn from grid (" & Cur & "/kWe-h)"
				xlworksheet.Cells(StartRow + 1, 2) = H2SOMThER
				xlworksheet.Cells(StartRow + 2, 2) = H2SOMEleR
				xlworksheet.Cells(StartRow + 3, 1) = "Thermal energy to be purchsed from grid (kWth-h) "
				xlworksheet.Cells(StartRow + 4, 1) = "Electricity to be purchased from grid (kWe-h)"
				
				' Thermal energy bought is zero for H2GPLoc 0 and the full storage thermal demand
				' for 1. The factors 1000 and 8760 scale the value up to an annual kWth-h figure,
				' so 0.5 gives 4,380,000. Other H2GPLoc values leave the cell empty.
				If H2GPLoc = 0 Then
					xlworksheet.Cells(StartRow + 3, 2) = 0
				ElseIf H2GPLoc = 1 Then 
					xlworksheet.Cells(StartRow + 3, 2) = H2S_TotalEnergy_Th * 1000 * 8760
				End If
				
				' For H2GPLoc 0, the combined electricity demand of the H2GP units and storage is
				' compared with Power_E times NU_NPP. If the H2GP units alone exceed it, all
				' storage electricity is bought; otherwise only the shortfall is bought. For
				' example, H2GP 300, storage 50 and available 320 give 350 - 320 = 30, which
				' becomes 262,800,000 after scaling.
				If H2GPLoc = 0 Then
					If H2GP_TotalEnergy_E * NU_H2GP + H2S_TotalEnergy_E > Power_E * NU_NPP Then
						If H2GP_TotalEnergy_E * NU_H2GP > Power_E * NU_NPP Then
							xlworksheet.Cells(StartRow + 4, 2) = H2S_TotalEnergy_E * 1000 * 8760
						End If
						If H2GP_TotalEnergy_E * NU_H2GP <= Power_E * NU_NPP Then
							xlworksheet.Cells(StartRow + 4, 2) = (H2GP_TotalEnergy_E * NU_H2GP + H2S_TotalEnergy_E - Power_E * NU_NPP) * 1000 * 8760
						End If
					End If
					
					' If the combined demand fits within the available power, nothing is bought
					' from the grid.
					If H2GP_TotalEnergy_E * NU_H2GP + H2S_TotalEnergy_E <= Power_E * NU_NPP Then
						xlworksheet.Cells(StartRow + 4, 2) = 0.0#
					End If
					
				End If
				
				' For H2GPLoc 1, all storage electricity is counted as bought from the grid.
				If H2GPLoc = 1 Then
					xlworksheet.Cells(StartRow + 4, 2) = H2S_TotalEnergy_E * 1000 * 8760
				End If
				
				xlworksheet.Cells(StartRow + 5, 1) = "Cost of thermal energy drawn from grid (" & Cur & "/kWth-h) "
				xlworksheet.Cells(StartRow + 6, 1) = "Cost of electricity drawn from grid (" & Cur & "/kWe-h)"
				xlworksheet.Cells(StartRow + 5, 2) = H2SOMTheCost
				xlworksheet.Cells(StartRow + 6, 2) = H2SOMEleCost
				StartRow = StartRow + 6
			End If
			
			' The percentage table is written only when the refurbishment fraction is nonzero.
			' Fractions are shown times 100, so 0.02 appears as 2. Headers go at StartRow in
			' columns 2 and 3, and the data row is at StartRow+1.
			If SpRfurCost_H2S <> 0 Then
				StartRow = StartRow + 1
				xlworksheet.Cells(StartRow, 2) = "Routine O&M cost as % of capital cost"
				xlworksheet.Cells(StartRow, 3) = "Refurbishment cost as % of capital cost"
				xlworksheet.Cells(StartRow + 1, 1) = "Entire Hydrogen Plant"
				xlworksheet.Cells(StartRow + 1, 2) = SpOMCost_H2S * 100
				xlworksheet.Cells(StartRow + 1, 3) = SpRfurCost_H2S * 100
			End If
		ElseIf OptOMC_H2S = 1 Then 
			' The O&M table header sits three rows below the current StartRow. Each following row
			' holds a year in column 1 and that year's cost in column 2.
			xlworksheet.Cells(StartRow + 2, 1) = "Varying  O&&M Cost for different years"
			StartRow = StartRow + 3
			xlworksheet.Cells(StartRow, 1) = "Year"
			xlworksheet.Cells(StartRow, 2) = "Total O&M cost of one unit of h2s"
			' The row count is the inclusive span of operating years. Row j is labelled
			' Y_OpStart_H2S + j - 1, so the labels begin at Y_OpStart_H2S.
			For j = 1 To (Y_OpEnd_H2S - Y_OpStart_H2S + 1)
				StartRow = StartRow + 1
				xlworksheet.Cells(StartRow, 1).Value = Y_OpStart_H2S + j - 1
				' The cost array is indexed by year offset from 1, not by calendar year, and the
				' value is rounded to two decimals for display.
				xlworksheet.Cells(StartRow, 2).Value = Math.Round(MHOMCost_H2S(j), 2)
			Next 
		End If
		
		' The decommissioning table is written only when OptDCC_H2S is 1, two rows below wherever
		' the O&M block left StartRow.
		If OptDCC_H2S = 1 Then
			StartRow = StartRow + 2
			xlworksheet.Cells(StartRow, 1) = "Year"
			xlworksheet.Cells(StartRow, 2) = "Total Decommissioning cost of one unit of H2S"
			' The loop count is the inclusive span plus one, so the labels run one year past
			' Y_SiteClose_H2S. For example, 2060 to 2064 gives six rows labelled 2060 to 2065,
			' reading MHDCCost_H2S(1) to (6).
			For j = 1 To (Y_SiteClose_H2S - Y_DecomStart_H2S + 1 + 1)
				StartRow = StartRow + 1
				xlworksheet.Cells(StartRow, 1).Value = Y_DecomStart_H2S + j - 1
				xlworksheet.Cells(StartRow, 2).Value = Math.Round(MHDCCost_H2S(j), 2)
			Next 
		End If
		
	End Sub
End Class
