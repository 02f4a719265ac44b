Imports System.Globalization
Imports System.Xml.Linq

''' <summary>
''' Runs a quick estimate, saves the report through the save dialog, and reads it back as
''' SpreadsheetML XML.
''' </summary>
Public Class ReportTests
    ''' <summary>
    ''' Elements and attributes of the saved sheet are both in this namespace, so attribute names
    ''' take it too.
    ''' </summary>
    Private Shared ReadOnly Ss As XNamespace = "urn:schemas-microsoft-com:office:spreadsheet"

    ' The text of a cell of the saved SpreadsheetML, "" when the sheet holds none there.
    Private Shared Function Cell(ByVal Book As XDocument, ByVal Sheet As String, ByVal Row As Integer, ByVal Col As Integer) As String
        ' Worksheets are matched by name, while rows and cells are matched by their ss:Index
        ' attributes rather than by position.
        Dim Found = From S In Book.Descendants(Ss + "Worksheet") Where S.Attribute(Ss + "Name").Value = Sheet
                    From R In S.Elements(Ss + "Table").Elements(Ss + "Row") Where CInt(R.Attribute(Ss + "Index")) = Row
                    From C In R.Elements(Ss + "Cell") Where CInt(C.Attribute(Ss + "Index")) = Col Select C.Value
        ' FirstOrDefault gives Nothing when no cell matches, which becomes "".
        Return If(Found.FirstOrDefault(), "")
    End Function

    <Fact>
    Public Sub ReportAfterQuickEstimateHoldsInputsAndCosts()
        Dim Splash = CType(Ui.StartProgram(), frmSplashHEEP)
        Dim Xls = IO.Path.Combine(IO.Path.GetTempPath(), "HEEPReportTest.xlsx")
        ' Deleting the file first keeps a report from an earlier run from passing the checks.
        IO.File.Delete(Xls)
        Dim F As frmMainPage = Nothing
        Ui.Run(Sub()
                   F = FillMainPage(Splash, {0, 1}, {3000, 1000, 600, 2, 100000, 20000, 4000000000.0, 50, 100, 2.5, 0}, {100000000.0, 500, 50, 2, 1000000000.0, 1000000.0, 3, 0})
                   F.TxtTPConst.Text = "6"
                   F.CmdQuickEst.PerformClick()
               End Sub)
        ' "No" to storing the case first; the report's name is then taken from the save dialog.
        Ui.Run(Sub()
                   ' The timer ticks on the forms' thread while cmdReport waits in the modal
                   ' dialog, and presses Save with the FileName set below.
                   Dim Saver As New Timer With {.Interval = 50}
                   AddHandler Saver.Tick, AddressOf Ui.ClickThroughFileDialogs
                   Saver.Start()
                   F.CMDCaseSave.FileName = Xls
                   F.cmdReport.PerformClick()
                   Saver.Dispose()
               End Sub, DialogResult.No)
        Dim Book = XDocument.Load(Xls)
        Assert.Equal({"Results", "Input Data", "Additional Data"}, Book.Descendants(Ss + "Worksheet").Select(Function(S) S.Attribute(Ss + "Name").Value).ToArray())
        Assert.Equal("6", Cell(Book, "Input Data", 4, 2))
        Assert.Equal("3000", Cell(Book, "Input Data", 16, 2))
        ' 4000000000.0 is written in scientific form with two decimals.
        Assert.Equal("4.00E+09", Cell(Book, "Input Data", 22, 2))
        Assert.Equal("Details of co-located Hydrogen Generation Plant", Cell(Book, "Input Data", 28, 1))
        Assert.Equal("1.00E+09", Cell(Book, "Input Data", 33, 2))
        Assert.Equal("Additional inputs of Nuclear Power Plant", Cell(Book, "Additional Data", 3, 1))
        Dim Texts = Book.Descendants(Ss + "Data").Select(Function(D) D.Value).ToList()
        Assert.Contains("Additional inputs of Hydrogen Generation Plant", Texts)
        Assert.Contains("Electricity generating utility", Texts)
        ' The H2 plant's energy costs as the user gave them (a new case's option).
        Assert.Contains(Texts, Function(T) T.StartsWith("User provided operating cost of energy consumption"))
        ' Results row 5, column 8 holds L1(1) rounded to two places, and row 9 holds the sum of
        ' L1(1) to L1(4).
        Assert.Equal(Math.Round(L1(1), 2), Double.Parse(Cell(Book, "Results", 5, 8), CultureInfo.InvariantCulture))
        Assert.Equal(Math.Round(L1(1) + L1(2) + L1(3) + L1(4), 2), Double.Parse(Cell(Book, "Results", 9, 8), CultureInfo.InvariantCulture))

        ' Vehicle transport's additional data gives its own energy cost and yearly O&M costs.
        Dim Write = Function() As Microsoft.Office.Interop.Excel.Worksheet
                        Dim Sheet = New Microsoft.Office.Interop.Excel.Application().Workbooks.Add().Worksheets(1)
                        ' The private writer is called on a fresh Excel sheet with 0 passed as a
                        ' Short.
                        GetType(frmMainPage).GetMethod("Report_H2T_AddData", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(F, {Sheet, CShort(0)})
                        Return Sheet
                    End Function
        ' H2TTy 1 is vehicle transport. OMECost_H2S gets a different value, so the line must carry
        ' H2T's own 12345 followed by the currency.
        H2TTy = 1 : OMECostVal_H2T = 1 : OMECost_H2T = 12345 : OMECost_H2S = 999 : OptOMC_H2T = 0 : OptOMC_H2S = 0
        Dim Sh = Write()
        Assert.Contains("User provided operating cost of energy consumption is 12345 " & Cur, Enumerable.Range(1, 99).Select(Function(R) CStr(Sh.Cells(R, 1).Value)))
        ' The yearly option lists years 2030 and 2031. Index 2 is the second year, so 77 belongs
        ' to 2031.
        OptOMC_H2T = 1 : Y_OpStart_H2T = 2030 : Y_OpEnd_H2T = 2031 : MHOMCost_H2T(2) = 77
        Sh = Write()
        ' The heading is searched in column 2 of rows 1 to 99. The years follow it in column 1,
        ' with costs in column 2.
        Dim At = Enumerable.Range(1, 99).First(Function(R) Equals(Sh.Cells(R, 2).Value, "Total O&M cost of one unit of H2T"))
        Assert.Equal({2030, 2031, 77}, {CInt(Sh.Cells(At + 1, 1).Value), CInt(Sh.Cells(At + 2, 1).Value), CInt(Sh.Cells(At + 2, 2).Value)})
    End Sub
End Class
