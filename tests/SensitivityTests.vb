Imports System.Globalization
Imports System.Xml.Linq

' The main page's sensitivity analysis, from the splash's "Build new case" through Quick estimate.
Public Class SensitivityTests
    Private Shared ReadOnly Ss As XNamespace = "urn:schemas-microsoft-com:office:spreadsheet"

    <Fact>
    Public Sub BorrowingInterestSweepWritesTheCostOfEachStep()
        Dim Splash = CType(Ui.StartProgram(), frmSplashHEEP)
        Dim Xls = IO.Path.Combine(IO.Path.GetTempPath(), "HEEPSensitivityTest.xlsx")
        IO.File.Delete(Xls)
        Dim F As frmMainPage = Nothing
        Dim Ref As Double
        Ui.Run(Sub()
                   F = FillMainPage(Splash, {0, 1}, {"3000", "1000", "600", "1", "0", "0", "3E9", "25", "0", "2", "0"}, {"5E7", "900", "50", "1", "1E9", "0", "3", "0"})
                   F.CmdQuickEst.PerformClick()
                   Ref = L1(1) + L1(2) + L1(3) + L1(4)
                   F.CmdSensitivity.PerformClick()
                   ' 5 to 7 %, two steps on each side of the reference 6 %.
                   F.LstParameters.SelectedItem = "Borrowing Interest Rate"
               End Sub)
        ' "No" to storing the case first; the report's name is then taken from the save dialog.
        Ui.Run(Sub()
                   Dim Saver As New Timer With {.Interval = 50}
                   AddHandler Saver.Tick, AddressOf Ui.ClickThroughFileDialogs
                   Saver.Start()
                   F.CMDCaseSave.FileName = Xls
                   F.CmdExecuteSA.PerformClick()
                   Saver.Dispose()
               End Sub, DialogResult.No)
        Dim Summary = XDocument.Load(Xls).Descendants(Ss + "Worksheet").First(Function(S) S.Attribute(Ss + "Name").Value = "Summary")
        Dim Rows = Summary.Descendants(Ss + "Row").Where(Function(R) CInt(R.Attribute(Ss + "Index")) >= 4).ToList()
        Dim Rate = Rows.Select(Function(R) Double.Parse(R.Elements(Ss + "Cell")(0).Value, CultureInfo.InvariantCulture)).ToArray()
        Dim Cost = Rows.Select(Function(R) Double.Parse(R.Elements(Ss + "Cell")(1).Value, CultureInfo.InvariantCulture)).ToArray()
        Assert.Equal({5, 5.5, 6, 6.5, 7}, Rate)
        Assert.Equal(Math.Round(Ref, 2), Cost(2))
        For I = 1 To 4
            Assert.True(Cost(I) > Cost(I - 1), "cost rises with the borrowing interest: " & String.Join(", ", Cost))
        Next
        ' The reference case is restored and computed again, and the grid shows every step.
        Assert.Equal(Ref, L1(1) + L1(2) + L1(3) + L1(4), 4)
        Assert.Equal(Math.Round(Cost(4), 2), CDbl(F.FGSensitivityResults(1, 4).Value))
    End Sub
End Class
