' The capital cost page's yearly shares of the cost (its cash flow), for a new case of five
' construction years, reached through the main window's "Go to" menu.
Public Class CapCostTests
    Private Shared Sub Click(ByVal C As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(C, {EventArgs.Empty})
    End Sub

    ' Enters a total capital cost (in the box's own editor, which a click opens once the built-in
    ' features are off) and Shares on the page Item opens, stores them (after hiding them, with
    ' Hide), and gives what the page shows again once reopened from the main page.
    Private Shared Function StoreAndReopen(ByVal Item As ToolStripMenuItem, ByVal Shares As String(), Optional ByVal Hide As Boolean = False) As IEnumerable(Of String)
        Item.PerformClick()
        Dim F = Global.HEEP.My.MyProject.Forms.frmCapCost
        F.chkCapCostCal.Checked = False
        Click(F.TxtSpCapCost)
        F.TxtEditCost.Text = "1E8"
        F.CmdTxtEditOK.PerformClick()
        F.cmdBCCF.PerformClick()
        For R = 0 To 4 : Edit(F.FGBCCF, R, Shares(R)) : Next
        If Hide Then F.cmdBCCF.PerformClick()
        F.CmdStore_CapCost.PerformClick()
        F.CmdGoNext.PerformClick()
        Item.PerformClick()
        F = Global.HEEP.My.MyProject.Forms.frmCapCost
        F.cmdBCCF.PerformClick()
        Dim Shown = Enumerable.Range(0, 5).Select(Function(R) CStr(F.FGBCCF(1, R).Value)).ToList()
        F.CmdGoNext.PerformClick()
        Return Shown
    End Function

    <Fact>
    Public Sub StoredYearlySharesComeBackOnReopening()
        Dim Splash = CType(Ui.StartProgram(), frmSplashHEEP)
        Ui.Run(Sub()
                   Splash.cmdNewCase.PerformClick()
                   Dim M = Global.HEEP.My.MyProject.Forms.MDIMainHEEP
                   Dim NPP = {"10", "20", "30", "20", "20"}, H2G = {"15", "25", "30", "20", "10"}, H2S = {"40", "30", "10", "10", "10"}
                   Assert.Equal(NPP, StoreAndReopen(M.mnuCCNPP, NPP))
                   Assert.Equal({10.0!, 20, 30, 20, 20}, TotalCC_Per_NPP.Skip(1).Take(5))
                   Assert.Equal(H2G, StoreAndReopen(M.mnuCCH2GP, H2G))
                   Assert.Equal(H2S, StoreAndReopen(M.mnuCCH2S, H2S, True))
               End Sub, DialogResult.No)
    End Sub

    ' Opens the page Item names with its heads shown (built-in features, component level details).
    Friend Shared Function OpenHeads(ByVal Item As ToolStripMenuItem) As frmCapCost
        Item.PerformClick()
        Dim F = Global.HEEP.My.MyProject.Forms.frmCapCost
        F.chkCapCostCal.Checked = True
        F.OptCapCost(1).Checked = True
        F.cmdBCComp.PerformClick()
        Return F
    End Function

    ' On the page Item names, with its heads shown, adds the major head Head with the minor heads
    ' Subs (description, cost, ...), stores the page and goes back to the main page.
    Friend Shared Sub StoreHead(ByVal Item As ToolStripMenuItem, ByVal Head As String, ByVal ParamArray Subs() As String)
        Dim F = OpenHeads(Item)
        Answer(F.CmdAddMainHead, Head)
        ClickCell(F.FGCCMH, 2, 0)
        For I = 0 To Subs.Length - 1 Step 2 : Answer(F.CmdAddSubHead, Subs(I), Subs(I + 1)) : Next
        F.CmdStore_CapCost.PerformClick()
        F.CmdGoNext.PerformClick()
    End Sub

    ' Heads and minor heads entered with the heads option come back on reopening; the storage
    ' page then shows none of them, and a head added there starts with no minor heads.
    <Fact>
    Public Sub HeadsComeBackOnReopeningAndStayWithTheirFacility()
        Dim Splash = CType(Ui.StartProgram(), frmSplashHEEP)
        Ui.Run(Sub()
                   Splash.cmdNewCase.PerformClick()
                   Dim M = Global.HEEP.My.MyProject.Forms.MDIMainHEEP
                   StoreHead(M.mnuCCNPP, "Reactor island", "Reactor vessel", "1.5E9", "Steam generators", "5E8")
                   Dim F = OpenHeads(M.mnuCCNPP)
                   Assert.Equal({"Reactor island", "2000000000"}, {CStr(F.FGCCMH(0, 0).Value), CDbl(F.FGCCMH(1, 0).Value).ToString()})
                   ClickCell(F.FGCCMH, 2, 0)
                   Assert.Equal({"Reactor vessel", "Steam generators"}, {CStr(F.FGCCSH(0, 0).Value), CStr(F.FGCCSH(0, 1).Value)})
                   Assert.Equal(2000000000.0!, TotalCC_NPP)
                   F.CmdGoNext.PerformClick()

                   F = OpenHeads(M.mnuCCH2S)
                   Assert.Equal(0, F.FGCCMH.RowCount)
                   Answer(F.CmdAddMainHead, "Tanks")
                   ClickCell(F.FGCCMH, 2, 0)
                   Assert.Equal(0, F.FGCCSH.RowCount)
                   F.CmdGoNext.PerformClick()
               End Sub, DialogResult.No)
    End Sub

    ' A total the page shows with thousands separators reaches the estimate whole: the NPP's from
    ' its specific cost under the built-in features, the transport's from its own formulation.
    <Fact>
    Public Sub TotalsShownWithSeparatorsReachTheEstimate()
        Dim Splash = CType(Ui.StartProgram(), frmSplashHEEP)
        Ui.Run(Sub()
                   Dim Main = FillMainPage(Splash, {0, 1, 3}, {3000, 1000, 600, 1, 100000, 20000, 4000000000.0, 25, 100, 2, 0}, {50000000.0, 900, 50, 1, 1000000000.0, 0, 3, 0})
                   Dim H2t = {200, 1, 0, 2, 0}
                   For R = 0 To 4 : Main.FGDetH2T(1, R).Value = H2t(R) : Next
                   Main.CmdQuickEst.PerformClick()
                   Dim M = Global.HEEP.My.MyProject.Forms.MDIMainHEEP
                   M.mnuCCNPP.PerformClick()
                   Dim F = Global.HEEP.My.MyProject.Forms.frmCapCost
                   Click(F.chkCapCostCal)
                   Assert.Equal(1333333.3333, Val(F.TxtSpCapCost.Text), 3)
                   F.CmdStore_CapCost.PerformClick()
                   F.CmdGoNext.PerformClick()
                   M.mnuCCH2T.PerformClick()
                   F = Global.HEEP.My.MyProject.Forms.frmCapCost
                   Dim Shown = F.TxtTCC.Text
                   Assert.Contains(",", Shown)
                   F.CmdStore_CapCost.PerformClick()
                   F.CmdGoNext.PerformClick()
                   Main = Global.HEEP.My.MyProject.Forms.frmMainPage
                   Main.CmdQuickEst.PerformClick()
                   Assert.Equal(4000000000.0!, TotalCC_NPP)
                   Assert.Equal(1.0, TotalCC_H2T / Double.Parse(Shown, Globalization.CultureInfo.InvariantCulture), 6)
                   Assert.Equal(TotalCC_H2T.ToString("0.00E+00"), Main.FGDetH2T(1, 1).Value)
                   ' Transport's yearly shares that do not add up to 100 are shown as an even split.
                   Assert.Equal({"20", "20", "20", "20", "20"}, StoreAndReopen(M.mnuCCH2T, {"10", "10", "10", "10", "10"}))
               End Sub, DialogResult.No)
    End Sub
End Class

' Capital cost heads of two facilities' pages, in a start of their own: the heads stay in the
' program's memory for the rest of its run.
Public Class CapCostHeadsTests
    ' A page stored without showing its heads keeps its own heads and takes none of the page shown
    ' before it; a major head added after another page's heads starts with no cost, and is stored
    ' under its own name before it has minor heads.
    <Fact>
    Public Sub PageStoredWithoutItsHeadsKeepsEachFacilitysHeads()
        Dim Splash = CType(Ui.StartProgram(), frmSplashHEEP)
        Ui.Run(Sub()
                   Splash.cmdNewCase.PerformClick()
                   Dim M = Global.HEEP.My.MyProject.Forms.MDIMainHEEP
                   CapCostTests.StoreHead(M.mnuCCH2GP, "Utilities", "Cooling", "4E8")
                   Dim F = CapCostTests.OpenHeads(M.mnuCCH2S)
                   Answer(F.CmdAddMainHead, "Tanks")
                   F.CmdStore_CapCost.PerformClick()
                   Assert.Equal("Tanks", MHCCD_H2S(1))
                   F.CmdGoNext.PerformClick()
                   For Each Item In {M.mnuCCH2S, M.mnuCCH2GP}
                       Item.PerformClick()
                       F = Global.HEEP.My.MyProject.Forms.frmCapCost
                       F.CmdStore_CapCost.PerformClick()
                       F.CmdGoNext.PerformClick()
                   Next
                   Assert.Equal({"Tanks", "0"}, {MHCCD_H2S(1), CDbl(MHCCCost_H2S(1)).ToString()})
                   Assert.Equal({"Utilities", "400000000"}, {MHCCD_H2GP(1), CDbl(MHCCCost_H2GP(1)).ToString()})
                   Assert.Equal({1, 1}, {NMHCC_H2S, NMHCC_H2GP})
               End Sub, DialogResult.No)
    End Sub
End Class
