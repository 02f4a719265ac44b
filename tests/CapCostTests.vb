' The capital cost page's yearly shares of the cost (its cash flow), for a new case of five
' construction years, reached through the main window's "Go to" menu.
Public Class CapCostTests
    ' Enters a total capital cost (in the box's own editor, which a click opens once the built-in
    ' features are off) and Shares on the page Item opens, stores them, and gives what the page
    ' shows again once reopened from the main page.
    Private Shared Function StoreAndReopen(ByVal Item As ToolStripMenuItem, ByVal Shares As String()) As IEnumerable(Of String)
        Item.PerformClick()
        Dim F = Global.HEEP.My.MyProject.Forms.frmCapCost
        F.chkCapCostCal.Checked = False
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(F.TxtSpCapCost, {EventArgs.Empty})
        F.TxtEditCost.Text = "1E8"
        F.CmdTxtEditOK.PerformClick()
        F.cmdBCCF.PerformClick()
        For R = 0 To 4 : Edit(F.FGBCCF, R, Shares(R)) : Next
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
                   Dim NPP = {"10", "20", "30", "20", "20"}, H2S = {"40", "30", "10", "10", "10"}
                   Assert.Equal(NPP, StoreAndReopen(M.mnuCCNPP, NPP))
                   Assert.Equal({10.0!, 20, 30, 20, 20}, TotalCC_Per_NPP.Skip(1).Take(5))
                   Assert.Equal(H2S, StoreAndReopen(M.mnuCCH2S, H2S))
               End Sub, DialogResult.No)
    End Sub
End Class
