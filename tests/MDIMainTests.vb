' The main window's "Go to" menu, on a new case as the splash's "Build new case" opens it.
Public Class MDIMainTests
    <Fact>
    Public Sub GoToOpensThePageForTheChosenFacilityAfterClosingTheOpenOne()
        Dim Splash = CType(Ui.StartProgram(), frmSplashHEEP)
        Dim Texts = Ui.Run(Sub()
                               Splash.cmdNewCase.PerformClick()
                               ' The main page loads once: the facility boxes it keeps are all it has.
                               Dim Main = Global.HEEP.My.MyProject.Forms.frmMainPage
                               Assert.Equal(Main.ChkFacilities.OrderBy(Function(C) C.Text), Main.FrameFacilitySelection.Controls.OfType(Of CheckBox).OrderBy(Function(C) C.Text))
                               Dim M = Global.HEEP.My.MyProject.Forms.MDIMainHEEP
                               Assert.True(M.IsMdiContainer)
                               SpOMCost_NPP = 0.02 : SpRfurCost_NPP = 0.01 : SpOMCost_H2S = 0.05 : SpRfurCost_H2S = 0.03
                               M.mnuOMCH2S.PerformClick()
                               Dim F = Global.HEEP.My.MyProject.Forms.frmOMCost
                               Assert.Equal({4, 1}, {Iplant, M.MdiChildren.Length})
                               Assert.Same(F, M.MdiChildren(0))
                               Assert.Equal({"5", "3"}, {F.TxtOMBlockEst.Text, F.TxtRefBlockEst.Text})
                               Assert.False(M.mnuOMCH2S.Available)
                               ' The H2S page closes, with its store prompt, before the NPP page opens.
                               M.mnuOMCNPP.PerformClick()
                               F = Global.HEEP.My.MyProject.Forms.frmOMCost
                               Assert.Equal({1, 1}, {Iplant, M.MdiChildren.Length})
                               Assert.Equal({"2", "1"}, {F.TxtOMBlockEst.Text, F.TxtRefBlockEst.Text})
                               Assert.True(M.mnuOMCH2S.Available)
                               OMCStore_NPP = True
                               M.Close()
                           End Sub, DialogResult.No)
        Assert.Single(Texts)
        Assert.Contains("O&M cost details for H2S are not stored", Texts(0))
    End Sub

    ' "Go Back" on the main page closes the main window with no second store prompt for a page
    ' already closed by its Proceed button (with storage and transport ticked, the main page reads
    ' that page again without showing it).
    <Fact>
    Public Sub GoBackAsksNothingAboutAPageClosedByProceed()
        Dim Splash = CType(Ui.StartProgram(), frmSplashHEEP)
        Dim Texts = Ui.Run(Sub()
                               FillMainPage(Splash, {0, 1, 2, 3}, {3000, 1000, 600, 1, 100000, 20000, 4000000000.0, 25, 100, 2, 10}, {50000000.0, 900, 50, 1, 1000000000.0, 0, 3, 5})
                               Global.HEEP.My.MyProject.Forms.MDIMainHEEP.mnuOMCH2GP.PerformClick()
                               Global.HEEP.My.MyProject.Forms.frmOMCost.CmdGoNext.PerformClick()
                               Global.HEEP.My.MyProject.Forms.frmMainPage.CmdGoPrevious.PerformClick()
                           End Sub, DialogResult.No)
        Assert.Single(Texts.Where(Function(T) T.Contains("O&M cost details for H2GP are not stored")))
    End Sub
End Class
