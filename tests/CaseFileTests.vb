' A case stored by the main page's "Update and store case", read back or compared through the
' splash in a new start of the program.
Public Class CaseFileTests
    ' Clicks Button, giving its dialog File and answering message boxes "No".
    Friend Shared Sub Click(ByVal Button As Button, ByVal Dialog As FileDialog, ByVal File As String)
        Ui.Run(Sub()
                   Dim T As New Timer With {.Interval = 50}
                   AddHandler T.Tick, AddressOf Ui.ClickThroughFileDialogs
                   T.Start()
                   Dialog.FileName = File
                   Button.PerformClick()
                   T.Dispose()
               End Sub, DialogResult.No)
    End Sub

    ' Closes the main window and starts the program again.
    Friend Shared Function Restart() As frmSplashHEEP
        Ui.Run(Sub() Global.HEEP.My.MyProject.Forms.MDIMainHEEP.Close(), DialogResult.No)
        Return CType(Ui.StartProgram(), frmSplashHEEP)
    End Function

    ' The main page's facilities, construction years and both detail grids; then its results.
    Friend Shared Function Page(ByVal Results As Boolean) As String
        Dim Text As New List(Of String)
        Ui.Run(Sub()
                   Dim F = Global.HEEP.My.MyProject.Forms.frmMainPage
                   Dim Grids = If(Results, {F.FGFacilityCost}, {F.FGDetNPP, F.FGDetH2G})
                   Text.Add(If(Results, F.lblH2Cost.Text, String.Join(",", F.ChkFacilities.Select(Function(C) C.Checked)) & F.TxtTPConst.Text))
                   For Each G In Grids
                       For Each R As DataGridViewRow In G.Rows
                           Text.AddRange(From C As DataGridViewCell In R.Cells Select V = C.Value Select If(IsNumeric(V), CDbl(V).ToString(), CStr(V)))
                       Next
                   Next
               End Sub)
        Return String.Join(";", Text)
    End Function

    ' A new case from Splash (or the open page): an NPP of Th MWth with one fuel type (as the fuel
    ' page adds it), a co-located H2 plant (or one Away from the NPP, its electricity typed) selling
    ' ByProd kg/yr of oxygen at 0.1; estimated and stored as File. Gives its inputs and results.
    Friend Shared Function StoreNewCase(ByVal Splash As frmSplashHEEP, ByVal Th As Double, ByVal ByProd As Single, ByVal File As String, Optional ByVal Away As Boolean = False) As String()
        Dim F As frmMainPage = Nothing
        Ui.Run(Sub()
                   F = FillMainPage(Splash, {0, 1}, {Th, 1000, 600, 2, 100000, 20000, 4000000000.0, 50, 100, 2.5, 0}, {100000000.0, 500, 50, 2, 1000000000.0, 1000000.0, 3, 0})
                   If Away Then
                       F.OptH2GPLoc(1).Checked = True : H2GPLoc = 1
                       Edit(F.FGDetH2G, 2, "50")
                   End If
                   NFT = 1
                   NByProd_H2GP = 1 : ByProdAF_H2GP(1) = ByProd : ByProdRate_H2GP(1) = 0.1
                   F.TxtTPConst.Text = "6"
                   F.CmdQuickEst.PerformClick()
               End Sub)
        Dim Shown = {Page(False), Page(True)}
        IO.File.Delete(File)
        Click(F.CmdStoreCase, F.CMDCaseSave, File)
        Return Shown
    End Function

    <Fact>
    Public Sub StoredCaseReadsBackWithTheSameInputsAndCost()
        Dim Cas = IO.Path.Combine(IO.Path.GetTempPath(), "HEEPCaseRead.cas")
        Dim Stored = StoreNewCase(CType(Ui.StartProgram(), frmSplashHEEP), 3000, 800000000.0, Cas)
        Assert.Contains("Total H2 Cost=  1.83", Stored(1))
        ' As on a fresh start, no equity or H2 plant tax rate is held before the read.
        Ui.Run(Sub()
                   Eqt = 0
                   TaxR_H2GP = 0
               End Sub)
        Dim Splash = Restart()
        Click(Splash.cmdReadCase, Splash.CMDCaseOpen, Cas)
        Assert.Equal(Stored(0), Page(False))
        Ui.Run(Sub()
                   Global.HEEP.My.MyProject.Forms.MDIMainHEEP.mnuCCH2GP.PerformClick()
                   Dim F = Global.HEEP.My.MyProject.Forms.frmCapCost
                   Assert.Equal({"30", "30"}, {F.TxtEqt.Text, F.TxtTaxRate.Text})
                   F.CmdGoNext.PerformClick()
               End Sub, DialogResult.No)
        Ui.Run(Sub() Global.HEEP.My.MyProject.Forms.frmMainPage.CmdQuickEst.PerformClick())
        Assert.Equal(Stored(1), Page(True))
    End Sub

    <Fact>
    Public Sub CompareCasesShowsEachCasesResults()
        Dim Cas = {"HEEPCaseA.cas", "HEEPCaseB.cas"}.Select(Function(N) IO.Path.Combine(IO.Path.GetTempPath(), N)).ToArray()
        Dim A = StoreNewCase(CType(Ui.StartProgram(), frmSplashHEEP), 3000, 800000000.0, Cas(0))(1)
        Dim B = StoreNewCase(Nothing, 4000, 0, Cas(1))(1)
        Assert.NotEqual(A, B)
        For Each Pair In {(Cas(0), A), (Cas(1), B)}
            Dim Splash = Restart()
            ' The splash's designer keeps this button hidden.
            Ui.Run(Sub() Splash.cmdCompareCases.Visible = True)
            Click(Splash.cmdCompareCases, Splash.CMDCaseOpen, Pair.Item1)
            Assert.Equal(Pair.Item2, Page(True))
        Next
    End Sub
End Class
