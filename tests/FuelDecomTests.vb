' The fuel page's store button and the H2 plant's decommissioning entered year by year with heads,
' each reaching the main page's estimate.
Public Class FuelDecomTests
    ' A new case with a 3000 MWth plant and a co-located hydrogen plant, estimated once.
    Private Function NewCase() As frmMainPage
        Dim Splash = CType(Ui.StartProgram(), frmSplashHEEP)
        Dim Main As frmMainPage = Nothing
        Ui.Run(Sub()
                   Main = FillMainPage(Splash, {0, 1}, {3000, 1000, 600, 1, 100000, 20000, 4000000000.0, 25, 100, 2, 10}, {50000000.0, 900, 50, 1, 1000000000.0, 0, 3, 5})
                   Main.CmdQuickEst.PerformClick()
               End Sub)
        Return Main
    End Function

    Private Function Table(ByVal Col As Integer, ByVal Row As Integer) As Double
        Return CDbl(Global.HEEP.My.MyProject.Forms.frmMainPage.FGFacilityCost.Item(Col, Row).Value)
    End Function

    ' Opens the fuel page from the main window, adds a fuel type and shows its cost heads.
    Private Function AddFuelType() As frmFuelCost
        Global.HEEP.My.MyProject.Forms.MDIMainHEEP.mnuFEFC.PerformClick()
        Dim F = Global.HEEP.My.MyProject.Forms.frmFuelCost
        F.cmdAdd.PerformClick()
        Dim Row = {1, 40, 100000, 20000, 100, 0, 0, 0, 0, 90, 0, 0, 1, 0}
        For C = 0 To 13 : F.FGFT(C + 2, 0).Value = Row(C) : Next
        ClickCell(F.FGFT, 16, 0)
        Return F
    End Function

    ' A fuel type entered on the page, with a purchase rate, reaches the estimate once "Store Front
    ' End" is pressed: the page then closes without asking to store.
    <Fact>
    Public Sub StoredFrontEndReachesTheEstimate()
        NewCase()
        Dim Texts = Ui.Run(Sub()
                               Dim F = AddFuelType()
                               ClickCell(F.FGFMH, 4, 0)
                               Edit(F.FGFSH, 0, "100")
                               F.FGFT(5, 0).Value = 40000
                               F.CmdStore_FuelCost_FE.PerformClick()
                               F.CmdGoNext_0.PerformClick()
                               Global.HEEP.My.MyProject.Forms.frmMainPage.CmdQuickEst.PerformClick()
                               Assert.True(Table(6, 0) > 0)
                           End Sub, DialogResult.No)
        Assert.DoesNotContain(Texts, Function(T) T.Contains("are not stored"))
        Assert.Equal(40000.0!, FuelWtAnn(1))
    End Sub

    ' On the fuel page a fuel type with purchase 100 and fabrication (ticked) 1000 USD/kg,
    ' stored; gives the NPP's fuel part of the estimate, unrounded.
    Private Function StoreFuel() As Single
        Dim Part As Single
        Ui.Run(Sub()
                   Dim F = AddFuelType()
                   F.ChkFCProcess(3).Checked = True
                   ClickCell(F.FGFMH, 4, 0)
                   Edit(F.FGFSH, 0, "100")
                   ClickCell(F.FGFMH, 4, 3)
                   Edit(F.FGFSH, 0, "1000")
                   F.CmdStore_FuelCost_FE.PerformClick()
                   F.CmdGoNext_0.PerformClick()
                   Global.HEEP.My.MyProject.Forms.frmMainPage.CmdQuickEst.PerformClick()
                   Part = L2(1, 6)
               End Sub, DialogResult.No)
        Return Part
    End Function

    ' The fabrication rate is kept in the stored case: read back in a new start, the case gives
    ' the same fuel part.
    <Fact>
    Public Sub FabricationRateSurvivesTheStoredCase()
        Dim Main = NewCase()
        Dim Part = StoreFuel()
        Dim Cas = IO.Path.Combine(IO.Path.GetTempPath(), "HEEPFuelCase.cas")
        IO.File.Delete(Cas)
        CaseFileTests.Click(Main.CmdStoreCase, Main.CMDCaseSave, Cas)
        Dim Splash = CaseFileTests.Restart()
        CaseFileTests.Click(Splash.cmdReadCase, Splash.CMDCaseOpen, Cas)
        Ui.Run(Sub()
                   Global.HEEP.My.MyProject.Forms.frmMainPage.CmdQuickEst.PerformClick()
                   Assert.Equal(Part, L2(1, 6))
               End Sub)
        Assert.Equal(1000.0!, FuelFabCost(1))
    End Sub

    ' Unticking fabrication on the fuel page takes its cost out of the estimate.
    <Fact>
    Public Sub UntickedProcessLeavesTheEstimate()
        NewCase()
        Dim Part = StoreFuel()
        Ui.Run(Sub()
                   Global.HEEP.My.MyProject.Forms.MDIMainHEEP.mnuFEFC.PerformClick()
                   Dim F = Global.HEEP.My.MyProject.Forms.frmFuelCost
                   ClickCell(F.FGFT, 16, 0)
                   F.ChkFCProcess(3).Checked = False
                   F.CmdStore_FuelCost_FE.PerformClick()
                   F.CmdGoNext_0.PerformClick()
                   Global.HEEP.My.MyProject.Forms.frmMainPage.CmdQuickEst.PerformClick()
                   Assert.True(L2(1, 6) < Part)
               End Sub, DialogResult.No)
    End Sub

    ' With Conversion ticked and every purchase rate filled, a second "Store Front End" warns of
    ' no purchase rate; once a rate is cleared, it does.
    <Fact>
    Public Sub RepeatedStoreWarnsOnlyOfAClearedRate()
        NewCase()
        Dim F As frmFuelCost = Nothing
        Dim Texts = Ui.Run(Sub()
                               F = AddFuelType()
                               F.ChkFCProcess(1).Checked = True
                               ClickCell(F.FGFMH, 4, 0)
                               For R = 0 To 4 : Edit(F.FGFSH, R, CStr(100 + R)) : Next
                               F.CmdStore_FuelCost_FE.PerformClick()
                               F.CmdStore_FuelCost_FE.PerformClick()
                           End Sub)
        Assert.DoesNotContain(Texts, Function(T) T.Contains("purchace"))
        Texts = Ui.Run(Sub()
                           ClickCell(F.FGFT, 16, 0)
                           ClickCell(F.FGFMH, 4, 0)
                           Edit(F.FGFSH, 1, "")
                           F.CmdStore_FuelCost_FE.PerformClick()
                       End Sub)
        Assert.Contains(Texts, Function(T) T.Contains("purchace rate of U233"))
    End Sub

    ' Decommissioning entered year by year with a head added to the first year reaches the
    ' estimate, and the main page shows the cell as entered elsewhere.
    <Fact>
    Public Sub H2PlantDecommissioningByHeadsReachesTheEstimate()
        NewCase()
        Ui.Run(Sub()
                   Dim Block = Table(5, 1)
                   Global.HEEP.My.MyProject.Forms.MDIMainHEEP.mnuDCH2GP.PerformClick()
                   Dim F = Global.HEEP.My.MyProject.Forms.frmDecomCost
                   F.OptDecomC(1).Checked = True
                   F.cmdAnnualDecom.PerformClick()
                   ClickCell(F.FGDecomYW, F.FGDecomYW.ColumnCount - 1, 0)
                   Answer(F.CmdAddDecomHead, "Dismantling", "2E8")
                   ' A cost left empty in the next year, as Cancel leaves it, is 0.
                   ClickCell(F.FGDecomYW, F.FGDecomYW.ColumnCount - 1, 1)
                   Answer(F.CmdAddDecomHead, "Survey", "")
                   Dim Last = F.FGDecomSH.RowCount - 1
                   Assert.Equal({"Survey", "0"}, {F.FGDecomSH(0, Last).Value, CStr(F.FGDecomSH(1, Last).Value)})
                   F.CmdStore_DCCost.PerformClick()
                   F.CmdGoNext.PerformClick()
                   Dim Main = Global.HEEP.My.MyProject.Forms.frmMainPage
                   Assert.Equal("Add.Inp", Main.FGDetH2G(1, 7).Value)
                   ' With no fuel type stored, the fuel cells come back blank and are typed again.
                   Main.FGDetNPP(1, 4).Value = 100000 : Main.FGDetNPP(1, 5).Value = 20000 : Main.FGDetNPP(1, 8).Value = 100
                   Main.CmdQuickEst.PerformClick()
                   Assert.True(Table(5, 1) > Block)
               End Sub, DialogResult.OK)
        Assert.Equal(1, OptDCC_H2GP)
    End Sub
End Class
