Option Strict Off
Option Explicit On

Partial Public Class frmMainPage
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the case into the workbook in xlWorkBook: a "Results" sheet with the cost tables and
    ''' the pie chart of the facility totals, an "Input Data" sheet with the time schedule, the
    ''' fiscal details and each selected facility's main page data, and an "Additional Data" sheet
    ''' with each selected facility's additional data. During a sensitivity run (SAKey) the results
    ''' are already on the "Details" sheets, so only the input sheets are added. xlWorksheet is left
    ''' on the last sheet for the caller's SaveAs.
    ''' </summary>
    Private Sub Generate_Excel_Report()
        Dim StartRow As Short
        If SAKey = False Then
            Check_Sheet_Exists_CreateIfNot("Results")
            xlWorksheet = xlWorkBook.Sheets("Results")
            With xlWorksheet
                .Columns(1, System.Reflection.Missing.Value).Columnwidth = 26
                .Cells(1, 1) = "Results for Case File:" & CaseFileinExcelSheet
            End With
            Call Report_Results(xlWorksheet)
            ' Report_Results leaves rows 11 to 31 free; the 300 point chart fills rows 11 to 30.
            Call Draw_Excel_PieChart(xlWorksheet, xlWorksheet.Columns(1, System.Reflection.Missing.Value).left + 10, xlWorksheet.Rows(11, System.Reflection.Missing.Value).top, 300, 300, "H5:H8", "A5:A8", "Hydrogen Cost (" & Cur & "/kg) of facilities")
        End If

        Check_Sheet_Exists_CreateIfNot("Input Data")
        xlWorksheet = xlWorkBook.Sheets("Input Data")
        With xlWorksheet
            .Columns(1, System.Reflection.Missing.Value).Columnwidth = 26
            .Cells(1, 1) = "Input data for Case File:" & CaseFileinExcelSheet
        End With
        ' The time schedule takes rows 3 to 5 and the fiscal details rows 7 to 13.
        Call Report_TimeSchedule_Details(xlWorksheet, 3)
        Call Report_Fiscal_Details(xlWorksheet, 7)
        ' The main page routines move StartRow to the first row of the next section.
        StartRow = 15
        If Facility(0) = 1 Then Call Report_NPP_MainPage(xlWorksheet, StartRow)
        If Facility(1) = 1 Then Call Report_H2GP_MainPage(xlWorksheet, StartRow)
        If Facility(2) = 1 Then Call Report_H2S_MainPage(xlWorksheet, StartRow)
        If Facility(3) = 1 Then Call Report_H2T_MainPage(xlWorksheet, StartRow)

        Check_Sheet_Exists_CreateIfNot("Additional Data")
        xlWorksheet = xlWorkBook.Sheets("Additional Data")
        With xlWorksheet
            .Columns(1, System.Reflection.Missing.Value).Columnwidth = 26
            .Cells(1, 1) = "Additional input data for Case File:" & CaseFileinExcelSheet
        End With
        ' The additional data routines take StartRow as the last used row (here the heading) and
        ' leave it on the last row they wrote, so two rows more start the next heading.
        StartRow = 3
        If Facility(0) = 1 Then
            xlWorksheet.Cells(StartRow, 1) = "Additional inputs of Nuclear Power Plant"
            Call Report_NPP_AddData(xlWorksheet, StartRow)
            StartRow = StartRow + 2
        End If
        If Facility(1) = 1 Then
            xlWorksheet.Cells(StartRow, 1) = "Additional inputs of Hydrogen Generation Plant"
            Call Report_H2GP_AddData(xlWorksheet, StartRow)
            StartRow = StartRow + 2
        End If
        If Facility(2) = 1 Then
            xlWorksheet.Cells(StartRow, 1) = "Additional inputs of Hydrogen Storage"
            Call Report_H2S_AddData(xlWorksheet, StartRow)
            StartRow = StartRow + 2
        End If
        If Facility(3) = 1 Then
            xlWorksheet.Cells(StartRow, 1) = "Additional inputs of Hydrogen Transportation"
            Call Report_H2T_AddData(xlWorksheet, StartRow)
        End If
        ' The empty sheet of the new workbook goes once the report sheets exist.
        Call Check_Sheet_Exists_DeleteIfYes("Sheet1")
    End Sub

End Class
