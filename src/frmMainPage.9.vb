' Writes the hydrogen transport section of an Excel report. It covers the technical parameters for
' the chosen transport type, then capital cost, consumables, operating cost and decommissioning
' tables. Every value is read from form-level fields of frmMainPage; the only calculations here
' are unit scaling and the grid-electricity figure. StartRow is passed ByRef and moved past each
' block, so the caller keeps writing below this section. The caller must pass the row where the
' previous content ended.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Office.Interop
Partial Public Class frmMainPage
    Inherits System.Windows.Forms.Form
#Region "Function for add transportation"
    '************************************************************************
    'This is used to write the report
    '************************************************************************
    Private Sub Report_H2T_AddData(ByVal xlworksheet As Excel.Worksheet, ByRef StartRow As Short)
        ' i and j are Short, so the counts they loop over (heads, sub heads, consumables, years)
        ' must stay within Short range.
        Dim i, j As Short
        ' Leaves one blank row between earlier content and this section's heading.
        StartRow = StartRow + 2
        ' H2TTy picks the layout, pipeline for 0 and vehicle for 1. Any other value writes no
        ' technical block, and StartRow only gains the fixed gap rows.
        If H2TTy = 0 Then
            xlworksheet.Cells(StartRow, 1) = "Technical details of Pipeline transportation"
            ' H2PTData 0 writes the full seven-row pipeline list and 1 writes a three-row list.
            ' Other values leave only the heading.
            If H2PTData = 0 Then
                xlworksheet.Cells(StartRow + 1, 1).Value = ("Transport distance (km)")
                xlworksheet.Cells(StartRow + 2, 1).Value = ("Equivalent diameter of Pipe (m)")
                xlworksheet.Cells(StartRow + 3, 1).Value = ("Friction factor")
                xlworksheet.Cells(StartRow + 4, 1).Value = ("Temperature of H2 (K)")
                xlworksheet.Cells(StartRow + 5, 1).Value = ("Delivery Pressure (MPa)")
                xlworksheet.Cells(StartRow + 6, 1).Value = ("Inlet pressure (MPa)")
                xlworksheet.Cells(StartRow + 7, 1).Value = ("Compressor Power (kWe)")

                ' Distance is divided by 1000 to match the km label, so 250000 is written as 250.
                xlworksheet.Cells(StartRow + 1, 2).Value = (H2TransDist / 1000)
                xlworksheet.Cells(StartRow + 2, 2).Value = (H2PipeDia)
                xlworksheet.Cells(StartRow + 3, 2).Value = (H2FricFact)
                xlworksheet.Cells(StartRow + 4, 2).Value = (H2TransTemp)
                ' Pressures are divided by 1000000 to match the MPa label, so 7000000 is written
                ' as 7.
                xlworksheet.Cells(StartRow + 5, 2).Value = (H2TransPrDel / 1000000.0)
                xlworksheet.Cells(StartRow + 6, 2).Value = (H2TransPres / 1000000.0)
                xlworksheet.Cells(StartRow + 7, 2).Value = (H2TranPower)
                ' StartRow ends on the last filled row; every later block offsets from it.
                StartRow = StartRow + 7
            ElseIf H2PTData = 1 Then
                xlworksheet.Cells(StartRow + 1, 1).Value = ("Transport distance (km)")
                xlworksheet.Cells(StartRow + 2, 1).Value = ("Inlet pressure (MPa)")
                xlworksheet.Cells(StartRow + 3, 1).Value = ("Compressor Power (kWe)")
                xlworksheet.Cells(StartRow + 1, 2).Value = (H2TransDist / 1000)
                xlworksheet.Cells(StartRow + 2, 2).Value = (H2TransPres / 1000000.0)
                xlworksheet.Cells(StartRow + 3, 2).Value = (H2TranPower)
                StartRow = StartRow + 3
            End If
        ElseIf H2TTy = 1 Then
            xlworksheet.Cells(StartRow, 1) = "Technical details of Vehcular transportation"
            xlworksheet.Cells(StartRow + 1, 1).Value = ("Transport distance (km)")
            xlworksheet.Cells(StartRow + 2, 1).Value = ("Capacity of vehicle (kg of H2)")
            xlworksheet.Cells(StartRow + 3, 1).Value = ("Average Speed of vehicle (km/hr)")
            xlworksheet.Cells(StartRow + 4, 1).Value = ("Milage of vehicle (km/Lit)")
            xlworksheet.Cells(StartRow + 5, 1).Value = ("Loading Time per vehicle trip (hrs)")

            xlworksheet.Cells(StartRow + 1, 2).Value = (H2TransDist / 1000)
            xlworksheet.Cells(StartRow + 2, 2).Value = (TransVehCap)
            xlworksheet.Cells(StartRow + 3, 2).Value = (TransVehSpeed)
            xlworksheet.Cells(StartRow + 4, 2).Value = (TransVehMilage)
            xlworksheet.Cells(StartRow + 5, 2).Value = (TransVehLoadTime)

            StartRow = StartRow + 5
        End If

        ' Gap between the technical block and the cost blocks.
        StartRow = StartRow + 2
        '//////////////////////Capital Cost///
        If CapCostVal_H2T = 1 Then
            StartRow = StartRow + 2
            xlworksheet.Cells(StartRow, 1) = "Built-in features used to calculate capital cost"
            ' OptCapCost_H2T 0 lists the built-in cost parameters for the transport type. A value
            ' of 1 lists the major and sub head breakdown instead.
            If OptCapCost_H2T = 0 Then
                StartRow = StartRow + 1
                xlworksheet.Cells(StartRow, 1) = "Following parameters used for calculating capital cost"
                If H2TTy = 0 Then
                    xlworksheet.Cells(StartRow + 1, 1) = "Capacity of a reference compressor (kWe)"
                    ' Cur is joined into each money label so the currency shows beside the value.
                    xlworksheet.Cells(StartRow + 2, 1) = ("Price of a reference compressor (" + Cur + "/kWe)")
                    xlworksheet.Cells(StartRow + 3, 1) = "Pressure of reference compressor (MPa)"
                    xlworksheet.Cells(StartRow + 4, 1) = "Exponent for compressor size adjustment"
                    xlworksheet.Cells(StartRow + 5, 1) = "Exponent for compressor pressure adjustment"
                    xlworksheet.Cells(StartRow + 6, 1) = "Cost of compressor for H2 transport(" + Cur + ")"
                    xlworksheet.Cells(StartRow + 7, 1) = ("Cost of pipe line for H2 transport (" + Cur + ")")
                    xlworksheet.Cells(StartRow + 8, 1) = ("Specific cost of pipe line (" + Cur + "/m)")

                    xlworksheet.Cells(StartRow + 1, 2) = (H2TRefCompSize)
                    xlworksheet.Cells(StartRow + 2, 2) = (H2TRefCompCost)
                    xlworksheet.Cells(StartRow + 3, 2) = (H2TRefComPr)
                    xlworksheet.Cells(StartRow + 4, 2) = (H2TCompSizeExp)
                    xlworksheet.Cells(StartRow + 5, 2) = (H2TComPrExp)
                    xlworksheet.Cells(StartRow + 6, 2) = (H2TCompCost)
                    xlworksheet.Cells(StartRow + 7, 2) = (H2TPLCost)
                    xlworksheet.Cells(StartRow + 8, 2) = (H2TPLPrice)
                    StartRow = StartRow + 8

                ElseIf H2TTy = 1 Then
                    xlworksheet.Cells(StartRow + 1, 1) = "Cost of one vehicle (" & Cur & ")"
                    xlworksheet.Cells(StartRow + 1, 2) = (TransVehPrice)
                    xlworksheet.Cells(StartRow + 2, 1).Value = ("Capital cost of total vehicles")
                    xlworksheet.Cells(StartRow + 2, 2).Value = (TransVehCost)
                    StartRow = StartRow + 2
                End If
                ' Two spare rows follow the built-in parameter list, whichever transport type
                ' wrote it.
                StartRow = StartRow + 2
            ElseIf OptCapCost_H2T = 1 Then
                ' The heading goes at +1 and column titles at +3, with +2 left blank. Major heads
                ' use column 1, while sub head descriptions and costs use columns 3 and 4.
                xlworksheet.Cells(StartRow + 1, 1) = ("Component level details provided in the form of major and sub head")
                xlworksheet.Cells(StartRow + 3, 1) = ("Descrition of major head activity")
                xlworksheet.Cells(StartRow + 3, 3) = ("Descrition of sub head activity")
                xlworksheet.Cells(StartRow + 3, 4) = ("Sub head Cost")
                StartRow = StartRow + 3
                ' Each major head takes one row, then one row per sub head. With NMHCC_H2T = 2,
                ' NSHCC_H2T(1) = 3 and NSHCC_H2T(2) = 1, six rows follow the column titles. All
                ' arrays are read from index 1.
                For i = 1 To NMHCC_H2T
                    StartRow = StartRow + 1
                    xlworksheet.Cells(StartRow, 1) = MHCCD_H2T(i)
                    For j = 1 To NSHCC_H2T(i)
                        StartRow = StartRow + 1
                        xlworksheet.Cells(StartRow, 3) = SHCCD_H2T(i, j)
                        xlworksheet.Cells(StartRow, 4) = SHCCCost_H2T(i, j)
                    Next
                Next
            End If
        End If

        ' The consumables table is skipped when the count is zero or negative.
        If NConsum_H2T > 0 Then
            StartRow = StartRow + 2
            xlworksheet.Cells(StartRow, 1) = ("Details of cost of consumables")

            xlworksheet.Cells(StartRow + 1, 1) = ("Consumable Description")
            xlworksheet.Cells(StartRow + 1, 2) = ("Unit")
            xlworksheet.Cells(StartRow + 1, 3) = ("Initial Quantity")
            xlworksheet.Cells(StartRow + 1, 4) = ("Annual Feed")
            xlworksheet.Cells(StartRow + 1, 5) = ("Cost of Consumable (" + Cur + "/unit)")
            xlworksheet.Cells(StartRow + 1, 6) = ("Advance Period* (Yrs)")

            ' Wraps the six header cells so their long labels fit the column widths.
            For i = 1 To 6
                xlworksheet.Cells(StartRow + 1, i).Wraptext = True
            Next i

            StartRow = StartRow + 1
            ' One row per consumable, with columns 1 to 6 in the same order as the header.
            For i = 1 To NConsum_H2T
                StartRow = StartRow + 1
                xlworksheet.Cells(StartRow, 1) = ConsumTy_H2T(i)
                xlworksheet.Cells(StartRow, 2) = ConsumUnit_H2T(i)
                xlworksheet.Cells(StartRow, 3) = ConsumIQ_H2T(i)
                xlworksheet.Cells(StartRow, 4) = ConsumAF_H2T(i)
                xlworksheet.Cells(StartRow, 5) = ConsumRate_H2T(i)
                xlworksheet.Cells(StartRow, 6) = ConsumAdvP_H2T(i)
            Next i
        End If

        '//////////////////Operating Cost///

        If OptOMC_H2T = 0 Then  ' Constant annual operating cost for all years
            ' The heading sits two rows below the current row, and content starts on the row after
            ' it.
            xlworksheet.Cells(StartRow + 2, 1) = ("Constant annual O&&M Cost for all years")
            StartRow = StartRow + 3
            ' Energy-cost lines are written only for vehicle transport.
            If H2TTy = 1 Then
                ' OMECostVal_H2T 1 reports the energy cost as a given total. A value of 0 reports
                ' it as built from rates, with the grid purchase shown.
                If OMECostVal_H2T = 1 Then
                    xlworksheet.Cells(StartRow, 1) = "User provided operating cost of energy consumption is " & OMECost_H2T & " " & Cur
                    StartRow = StartRow + 1
                    xlworksheet.Cells(StartRow, 1) = ("Cost of electricity drawn from grid (" + Cur + "/kWe-h)")
                    xlworksheet.Cells(StartRow, 2) = (H2TOMEleCost)
                End If

                If OMECostVal_H2T = 0 Then
                    xlworksheet.Cells(StartRow, 1) = "Operating cost of energy consumption calculated uisng built-in features is " & OMECost_H2T & " " & Cur
                    StartRow = StartRow + 1
                    xlworksheet.Cells(StartRow + 1, 1) = ("Unit cost of electricity drawn from grid (" + Cur + "/kWe-h)")
                    xlworksheet.Cells(StartRow + 1, 2) = (H2TOMEleR)
                    xlworksheet.Cells(StartRow + 2, 1) = ("Electricity to be purchased from grid (kWe-h)")
                    ' With H2GPLoc 0, the total demand (H2GP_TotalEnergy_E * NU_H2GP +
                    ' H2S_TotalEnergy_E + H2T_TotalEnergy_E) is compared with Power_E * NU_NPP.
                    ' Take a supply of 100, a first-two sum of 90 and H2T of 20. The total of 110
                    ' exceeds 100 while 90 does not, so (110 - 100) * 1000 * 8760 = 87600000 is
                    ' written. If the first two alone exceed the supply, all of H2T is scaled
                    ' instead. A total at or below the supply writes 0.
                    If H2GPLoc = 0 Then
                        If (H2GP_TotalEnergy_E * NU_H2GP + H2S_TotalEnergy_E + H2T_TotalEnergy_E) > (Power_E * NU_NPP) Then
                            If (H2GP_TotalEnergy_E * NU_H2GP + H2S_TotalEnergy_E) > (Power_E * NU_NPP) Then
                                xlworksheet.Cells(StartRow + 2, 2) = (H2T_TotalEnergy_E * 1000 * 8760)
                            End If
                            If (H2GP_TotalEnergy_E * NU_H2GP + H2S_TotalEnergy_E) <= (Power_E * NU_NPP) Then
                                xlworksheet.Cells(StartRow + 2, 2) = ((H2GP_TotalEnergy_E * NU_H2GP + H2S_TotalEnergy_E + H2T_TotalEnergy_E - Power_E * NU_NPP) * 1000 * 8760)
                            End If
                        End If
                        If (H2GP_TotalEnergy_E * NU_H2GP + H2S_TotalEnergy_E + H2T_TotalEnergy_E) <= (Power_E * NU_NPP) Then
                            xlworksheet.Cells(StartRow + 2, 2) = (0.0)
                        End If
                    End If
                    ' With H2GPLoc 1, the whole H2T energy is scaled and written with no
                    ' comparison against Power_E.
                    If H2GPLoc = 1 Then
                        xlworksheet.Cells(StartRow + 2, 2) = (H2T_TotalEnergy_E * 1000 * 8760)
                    End If
                    xlworksheet.Cells(StartRow + 3, 1) = ("Cost of electricity drawn from grid (" + Cur + "/kWe-h)")
                    xlworksheet.Cells(StartRow + 3, 2) = (H2TOMEleCost)
                    ' StartRow moves to the electricity cost row just written.
                    StartRow = StartRow + 3
                End If
            End If

            ' Driver and fuel lines take two rows, in the wording that matches OMECostVal_H2T.
            If H2TTy = 1 Then
                StartRow = StartRow + 1
                If OMECostVal_H2T = 1 Then
                    xlworksheet.Cells(StartRow, 1) = "Driver's wages are " & TransVehDriverCost & " " & Cur
                    xlworksheet.Cells(StartRow + 1, 1) = "Fuel cost is " & TransVehFuelCost & " " & Cur
                End If
                If OMECostVal_H2T = 0 Then
                    xlworksheet.Cells(StartRow, 1) = "Annual wages per driver of " & Cur & TransVehDriverR & " considered to calculate total Driver's wages of " & TransVehDriverCost & " " & Cur
                    xlworksheet.Cells(StartRow + 1, 1) = "Total fuel cost of " & Cur & TransVehFuelCost & " " & Cur & "calculated using rate of fuel as " & TransVehFuelR & "" & Cur & "/Lit"
                End If
                StartRow = StartRow + 2
            End If

            ' The percentage table appears only when the refurbishment fraction is nonzero. Both
            ' fractions are multiplied by 100, so 0.02 is written as 2.
            If SpRfurCost_H2T <> 0.0 Then
                StartRow = StartRow + 1
                xlworksheet.Cells(StartRow, 2) = ("Routine O&M cost as % of capital cost")
                xlworksheet.Cells(StartRow, 3) = ("Refurbishment cost as % of capital cost")
                xlworksheet.Cells(StartRow + 1, 1) = ("Entire Hydrogen Plant")
                xlworksheet.Cells(StartRow + 1, 2) = (SpOMCost_H2T * 100)
                xlworksheet.Cells(StartRow + 1, 3) = (SpRfurCost_H2T * 100)
            End If
        ElseIf OptOMC_H2T = 1 Then   'Year wise
            ' Year-wise costs give one row per operating year under a Year / cost header.
            xlworksheet.Cells(StartRow + 2, 1) = ("Varying  O&&M Cost for different years")
            StartRow = StartRow + 3
            xlworksheet.Cells(StartRow, 1) = ("Year")
            xlworksheet.Cells(StartRow, 2) = ("Total O&M cost of one unit of H2T")
            ' The range is inclusive, so a start of 2030 and an end of 2059 give 30 rows.
            For i = 1 To (Y_OpEnd_H2T - Y_OpStart_H2T + 1)
                StartRow = StartRow + 1
                ' The year is rebuilt from the loop index, so entry 1 of MHOMCost_H2T is the start
                ' year.
                xlworksheet.Cells(StartRow, 1).Value = (Y_OpStart_H2T + i - 1)
                ' Each cost is rounded to two decimals before it is written.
                xlworksheet.Cells(StartRow, 2).Value = System.Math.Round(MHOMCost_H2T(i), 2)
            Next
        End If

        ' The decommissioning table is written only when OptDCC_H2T is 1. It starts two rows below
        ' the current row.
        If OptDCC_H2T = 1 Then
            StartRow = StartRow + 2
            xlworksheet.Cells(StartRow, 1) = ("Year")
            xlworksheet.Cells(StartRow, 2) = ("Total Decommissioning cost of one unit of H2T")
            ' The loop runs (Y_SiteClose_H2T - Y_DecomStart_H2T + 1) + 1 times. A start of 2080
            ' and a close of 2089 give 11 rows, years 2080 to 2090, reading MHDCCost_H2T(1)
            ' through MHDCCost_H2T(11).
            For i = 1 To ((Y_SiteClose_H2T - Y_DecomStart_H2T + 1) + 1)
                StartRow = StartRow + 1
                xlworksheet.Cells(StartRow, 1).Value = (Y_DecomStart_H2T + i - 1)
                xlworksheet.Cells(StartRow, 2).Value = System.Math.Round(MHDCCost_H2T(i), 2)
            Next
        End If
    End Sub
#End Region

End Class
