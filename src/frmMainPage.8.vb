' Writes a two-column summary of the hydrogen storage results into an Excel worksheet, with labels
' in column 1 and values in column 2, starting at a row the caller supplies. H2StoreMethod (0, 1
' or 2) chooses the storage type text and which labels and values fill rows 3, 4 and 6 of the
' block. StartRow is passed by reference so the caller learns where the next block can begin.
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Data.OleDb
Imports Microsoft.Office.Interop


Partial Public Class frmMainPage
    Inherits System.Windows.Forms.Form

#Region "Export Data to Excel"

    ''' <summary>
    ''' The block fills rows StartRow to StartRow+8; for example, a StartRow of 5 fills rows 5 to 13
    ''' and returns 15.
    ''' </summary>
    Private Sub Report_H2S_MainPage(ByVal xlWorksheet As Excel.Worksheet, ByRef StartRow As Short)

With xlWorksheet


    .Cells(StartRow, 1) = "Details of Hydrogen Storage"

    .Cells(StartRow + 1, 1) = "Storage type:"

    .Cells(StartRow + 2, 1) = "Total storage capacity in kg for storage period of " & H2StoreTime & " hours"

    ' A method value outside 0 to 2 leaves the storage type and rows 3, 4 and 6 of column 2 blank,
    ' along with their labels.
    If H2StoreMethod = 2 Then
        .Cells(StartRow + 3, 1) = "Heating requirement (KWth)"
    End If

    If H2StoreMethod = 0 Then
        .Cells(StartRow + 3, 1) = "Compressor cooling water (Lit/hr) "
    End If

    If H2StoreMethod = 1 Then
        .Cells(StartRow + 3, 1) = "Liquefier cooling water (Lit/hr) "
    End If

    If H2StoreMethod = 0 Or H2StoreMethod = 1 Then
        .Cells(StartRow + 4, 1) = "Electricity requirement (KWe)"
    End If

    If H2StoreMethod = 2 Then
        .Cells(StartRow + 4, 1) = "Hydride cooling water (Lit/hr)"
    End If

    .Cells(StartRow + 5, 1) = "Overnight Capital cost " & "(" & Cur & ")"

    If H2StoreMethod = 1 Then
        .Cells(StartRow + 6, 1) = "Liquefier operating cost " & "(" & Cur & ")"
    End If

    If H2StoreMethod = 2 Then
        .Cells(StartRow + 6, 1) = "Energy usage cost " & "(" & Cur & ")"
    End If

    If H2StoreMethod = 0 Then
        .Cells(StartRow + 6, 1) = "Compressor operating cost " & "(" & Cur & ")"
    End If

    .Cells(StartRow + 7, 1) = "Other O&M cost (% of capital cost)"
    .Cells(StartRow + 8, 1) = "Decommissioning cost (% of capital cost)"

    If H2StoreMethod = 0 Then
        .Cells(StartRow + 1, 2) = "Compressed Gas"
    End If

    If H2StoreMethod = 1 Then
        .Cells(StartRow + 1, 2) = "Liquefaction"
    End If
    If H2StoreMethod = 2 Then
        .Cells(StartRow + 1, 2) = "Hydride Storage"
    End If

    ' The "0.00E+00" format turns numbers into scientific-notation text, so 12345 is written as
    ' "1.23E+04".
    .Cells(StartRow + 2, 2) = Format(H2StoreCap, ("0.00E+00"))


    If H2StoreMethod = 2 Then
        .Cells(StartRow + 3, 2) = Format(HydHeatPower, ("0.00E+00"))
    End If

    If H2StoreMethod = 0 Then
        .Cells(StartRow + 3, 2) = Format(H2CoolWater, ("0.00E+00"))
    End If

    If H2StoreMethod = 1 Then
        .Cells(StartRow + 3, 2) = Format(H2CoolWater, ("0.00E+00"))
    End If

    If H2StoreMethod = 0 Then
        .Cells(StartRow + 4, 2) = Format(H2ComPower, ("0.00E+00"))
    End If

    If H2StoreMethod = 1 Then
        .Cells(StartRow + 4, 2) = Format(H2LiqPower, ("0.00E+00"))
    End If

    If H2StoreMethod = 2 Then
        ' For hydride storage, row 4 holds cooling water, which matches its label, rather than a
        ' power figure.
        .Cells(StartRow + 4, 2) = Format(H2CoolWater, ("0.00E+00"))
    End If

    .Cells(StartRow + 5, 2) = Format(TotalCC_H2S, ("0.00E+00"))

    ' The value in row 6 is numeric when OMECostVal_H2S is 0. When it is 1, the value depends on
    ' OptOMC_H2S, and 1 writes the "Add.Inp." marker instead.
    If OMECostVal_H2S = 0 Then
        .Cells(StartRow + 6, 2) = Format(OMECost_H2S, ("0.00E+00"))
    End If

    If OMECostVal_H2S = 1 Then
        If OptOMC_H2S = 0 Then
            .Cells(StartRow + 6, 2) = Format(OMECost_H2S, ("0.00E+00"))
        End If
        If OptOMC_H2S = 1 Then
            .Cells(StartRow + 6, 2) = "Add.Inp."
        End If
    End If

    If OptOMC_H2S = 0 Then
        ' The fraction is written as a percentage rounded to two decimals, so 0.0125 becomes 1.25.
        .Cells(StartRow + 7, 2) = Math.Round(CSng(SpOMCost_H2S * 100), 2)
    End If

    If OptOMC_H2S <> 0 Then
        .Cells(StartRow + 7, 2) = "Add.Inp."
    End If

    If OptDCC_H2S = 0 Then
        .Cells(StartRow + 8, 2) = CStr(Math.Round(CSng(SpDCCost_H2S * 100), 2))
    End If

    If OptDCC_H2S <> 0 Then
        .Cells(StartRow + 8, 2) = "Add.Inp"
    End If

    ' Advancing the row by 10 rather than 9 leaves one empty row after the block.
    StartRow = StartRow + 10
End With

    End Sub

#End Region

End Class
