' Writes a hydrogen-transportation block of labels in column 1 and values in column 2 into an
' Excel worksheet, beginning at StartRow. The values come from form-level fields such as H2TTy,
' TotalCC_H2T and the option flags. StartRow is then advanced so the caller can write the next
' block below this one.
#Region "Imports"

Imports Excel = Microsoft.Office.Interop.Excel

#End Region
Partial Public Class frmMainPage
    Inherits System.Windows.Forms.Form


#Region "Private Methods"

#Region "Report_H2T_MainPage"

    ''' <summary>
    ''' Fill the datas of Hydrogen transporation
    ''' </summary>
    ''' <param name="xlWorksheet">format Used to generate the selected power plant</param>
    ''' <param name="StartRow">sets the cell values ,from the particulac row value</param>
    ''' <remarks></remarks>
    Private Sub Report_H2T_MainPage(ByVal xlWorksheet As Excel.Worksheet, ByRef StartRow As Short)
        xlWorksheet.Cells(StartRow, 1) = "Details of Hydrogen Transportation"
        xlWorksheet.Cells(StartRow + 1, 1) = "Transportation Type"
        xlWorksheet.Cells(StartRow + 2, 1) = "Distance for transport (km)"
        xlWorksheet.Cells(StartRow + 2, 1) = "Overnight Capital cost (" & Cur & ")"
        xlWorksheet.Cells(StartRow + 3, 1) = "Electricity charges  (" & Cur & "/MWe)"
        xlWorksheet.Cells(StartRow + 4, 1) = "Other O&M cost (% of capital cost)"
        xlWorksheet.Cells(StartRow + 5, 1) = "Decommissioning cost (% of capital cost)"

        ' An H2TTy of 0 writes "Pipe line" and 1 writes "Vehicle"; any other value leaves the type
        ' cell empty.
        If H2TTy = 0 Then
            xlWorksheet.Cells(StartRow + 1, 2) = "Pipe line"
        End If
        If H2TTy = 1 Then
            xlWorksheet.Cells(StartRow + 1, 2) = "Vehicle"
        End If

        xlWorksheet.Cells(StartRow + 2, 2) = Math.Round(H2TransDist / 1000, 2)
        xlWorksheet.Cells(StartRow + 2, 2) = Format(TotalCC_H2T, "0.00E+00")

        If H2TTy = 1 Then xlWorksheet.Cells(StartRow + 3, 2) = "Not Applicable"
        ' With OMECostVal_H2T at 0, or at 1 with OptOMC_H2T at 0, the electricity cost is written
        ' in scientific notation. If both are 1, "Add.Inp." is written instead.
        If (H2TTy = 0) Then
            If (OMECostVal_H2T = 0) Then
                xlWorksheet.Cells(StartRow + 3, 2) = Format(OMECost_H2T, "0.00E+00")
            End If
            If (OMECostVal_H2T = 1) Then
                If (OptOMC_H2T = 0) Then
                    xlWorksheet.Cells(StartRow + 3, 2) = Format(OMECost_H2T, "0.00E+00")
                End If
                If (OptOMC_H2T = 1) Then
                    xlWorksheet.Cells(StartRow + 3, 2) = "Add.Inp."
                End If
            End If
        End If

        If (OptOMC_H2T = 0) Then
            ' The stored fraction is shown as a percentage to two decimals; for example, 0.0345
            ' becomes 3.45.
            xlWorksheet.Cells(StartRow + 4, 2) = Math.Round(SpOMCost_H2T * 100, 2)
        End If
        If (OptOMC_H2T <> 0) Then
            xlWorksheet.Cells(StartRow + 4, 2) = "Add.Inp."
        End If
        If (OptDCC_H2T = 0) Then
            xlWorksheet.Cells(StartRow + 5, 2) = Math.Round(SpDCCost_H2T * 100, 2)
        End If
        If (OptDCC_H2T <> 0) Then
            xlWorksheet.Cells(StartRow + 5, 2) = "Add.Inp."
        End If
        ' The block spans rows StartRow through StartRow+5, so ByRef advances StartRow by six; for
        ' example, 10 becomes 16.
        StartRow = StartRow + 6

    End Sub
#End Region

#End Region

#Region "Variable Declaration"

#End Region

End Class
