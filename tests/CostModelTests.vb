' The cost model (NPP, H2GST, Calculate_ByProd_Cost) through the main page's Quick estimate.
Public Class CostModelTests
    Private Const H2Yr As Double = 50000000.0 * 0.9 ' kg/yr: 5E7 per unit x 90 % capacity x 100 % availability
    Private Const kWh As Double = 1000 * 8760 * 0.9 ' kWh per MW-year at the NPP's 0.9 capacity factor

    ' A new case as the splash's "Build new case" makes it (shipped fiscal and schedule defaults),
    ' with a 3000 MWth plant (1000 MWth to hydrogen, 600 MWe, 3E9, 25 % electric share, 2 % O&M)
    ' and a co-located hydrogen plant (5E7 kg/yr, 900 MWth, 50 MWe, 1E9, 3 % O&M), storage off,
    ' neither with decommissioning.
    Friend Shared Function NewCase() As frmMainPage
        Dim Splash = CType(Ui.StartProgram(), frmSplashHEEP)
        Dim Main As frmMainPage = Nothing
        Ui.Run(Sub()
                   Splash.cmdNewCase.PerformClick()
                   Fill_GCData()
                   Main = FillMainPage(Nothing, {0, 1}, {"3000", "1000", "600", "1", "0", "0", "3E9", "25", "0", "2", "0"}, {"5E7", "900", "50", "1", "1E9", "0", "3", "0"})
               End Sub)
        Return Main
    End Function

    Private Sub Enter(ByVal Grid As DataGridView, ParamArray Values() As String)
        For R As Integer = 0 To Values.Length - 1
            Grid.Item(1, R).Value = Values(R)
        Next
    End Sub

    Private Function Table(ByVal Main As frmMainPage, ByVal Col As Integer, ByVal Row As Integer) As Double
        Return CDbl(Main.FGFacilityCost.Item(Col, Row).Value)
    End Function

    <Fact>
    Public Sub QuickEstimateCostsFollowTheInput()
        Dim Main = NewCase()
        Ui.Run(Sub()
                   Main.CmdQuickEst.PerformClick()
                   ' O&M is the same every year, so any discounting leaves it at yearly cost over
                   ' yearly hydrogen. The NPP's electricity part (2 % of its 25 % share) goes to
                   ' electricity, the rest 1:2 to heat and electricity; the hydrogen plant takes 900
                   ' MWth and 50 MWe.
                   ' (The electric part's rate is set to the plant's when first asked, and kept.)
                   Dim OMEle = 0.02 * 750000000.0 * 0.9, OMIsland = 0.02 * 3000000000.0 * 0.9 - OMEle
                   Dim NPPOM As Func(Of Double, Double) = Function(Island) ((OMEle + Island * 2 / 3) / 600 * 50 + Island / 3 / 1000 * 900) / H2Yr
                   Assert.Equal(0.03 * 1000000000.0 / H2Yr, OM_H2GP, 4)
                   Assert.Equal(NPPOM(OMIsland), OM_NPP, 4)
                   Assert.Equal((OMEle + OMIsland * 2 / 3) / (600 * kWh), LUEC_OM_NPP, 6)
                   Assert.Equal(OMIsland / 3 / (1000 * kWh), LTEC_OM_NPP, 6)
                   Assert.Equal(Math.Round(OM_H2GP, 2), Table(Main, 3, 1))
                   Assert.Equal(Math.Round(OM_NPP, 2), Table(Main, 3, 0))
                   Assert.True(Dt_H2GP > 0 And Eq_H2GP > 0 And Dt_NPP > 0 And Eq_NPP > 0)
                   Assert.Equal(Math.Round(Dt_H2GP + Eq_H2GP + OM_H2GP, 2), Table(Main, 7, 1))

                   ' Doubling the plant's O&M rate moves the NPP's O&M share and nothing else.
                   Dim Before = {Dt_NPP, Eq_NPP, Dt_H2GP, Eq_H2GP, OM_H2GP}
                   Main.FGDetNPP.Item(1, 9).Value = "4"
                   Main.CmdQuickEst.PerformClick()
                   Assert.Equal(NPPOM(0.04 * 3000000000.0 * 0.9 - OMEle), OM_NPP, 4)
                   Assert.Equal(Before, {Dt_NPP, Eq_NPP, Dt_H2GP, Eq_H2GP, OM_H2GP})
               End Sub)
    End Sub

    <Fact>
    Public Sub ZeroRatesGiveTotalCostOverTotalOutputAndEqualRatesRecoverCapitalWithInterest()
        Dim Main = NewCase()
        Ui.Run(Sub()
                   For Each Box In {Main.TxtRealDiscR, Main.TxtInflR, Main.TxtROE, Main.TxtBorrowInt, Main.TxtTaxRate, Main.TxtEqt}
                       Box.Text = "0"
                   Next
                   Main.CmdQuickEst.PerformClick()
                   ' 40 years of output; the NPP's capital goes 25 % + 2/3 of the rest to
                   ' electricity and 1/3 of the rest to heat.
                   Assert.Equal(1000000000.0 / (H2Yr * 40), Dt_H2GP, 4)
                   Assert.Equal(0, Eq_H2GP)
                   Assert.Equal(2250000000.0 / (600 * kWh * 40), LUEC_Dt_NPP, 6)
                   Assert.Equal(750000000.0 / (1000 * kWh * 40), LTEC_Dt_NPP, 6)
                   Assert.Equal((2250000000.0 / 600 * 50 + 750000000.0 / 1000 * 900) / (H2Yr * 40), Dt_NPP, 4)

                   ' Discount, borrowing and equity all at 5 %, no tax: debt and equity together
                   ' recover the capital, spent 20 % a year over 5 years, with 5 % interest.
                   For Each Box In {Main.TxtRealDiscR, Main.TxtROE, Main.TxtBorrowInt}
                       Box.Text = "5"
                   Next
                   Main.TxtEqt.Text = "30"
                   Main.CmdQuickEst.PerformClick()
                   Dim AtStart = 0.0, Annuity = (1 - 1.05 ^ -40) / 0.05
                   For Y As Integer = 1 To 5
                       AtStart += 200000000.0 * 1.05 ^ (5 - Y)
                   Next
                   Assert.Equal(AtStart / Annuity / H2Yr, Dt_H2GP + Eq_H2GP, 4)
                   Assert.Equal(0.3 * AtStart / Annuity / H2Yr, Eq_H2GP, 4)
               End Sub)
    End Sub

    <Fact>
    Public Sub DeselectedStorageContributesNothing()
        Dim Main = NewCase()
        Ui.Run(Sub()
                   Main.CmdQuickEst.PerformClick()
                   Dim Alone = {OM_NPP, Dt_NPP, Eq_NPP}
                   ' Compressed-gas storage for 1E5 kg taking 2 MWe (2000 kWe), costing 1E8 with 2 % O&M.
                   Main.ChkFacilities(2).Checked = True
                   Facility(2) = 1
                   Main.OptH2StoreMethod(0).Checked = True
                   Enter(Main.FGDetH2S, "1E5", "0", "2000", "1E8", "0", "2", "0")
                   Main.CmdQuickEst.PerformClick()
                   ' Its O&M (2 % of capital plus its energy sub-heads) is the same every year.
                   Assert.Equal(OMC_H2S(1) / H2Yr, OM_H2S, 6)
                   Assert.True(OMC_H2S(1) >= 0.02 * 100000000.0)
                   Assert.True(NPP_OM_H2S > 0 And Dt_H2S > 0)
                   Assert.Equal(Math.Round(OM_H2S, 2), Table(Main, 3, 2))
                   ' A click in the middle of the pie's fourth slice (storage) shows its break-up.
                   Dim Mid = (LA1(1) + LA1(2) + LA1(3) + LA1(4) / 2) * Math.PI / 180, P = Main.PieChart
                   Dim Click As New MouseEventArgs(MouseButtons.Left, 1, CInt(P.Width / 2 + P.Width / 4 * Math.Cos(Mid)), CInt(P.Height / 2 + P.Height / 4 * Math.Sin(Mid)), 0)
                   GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(P, {Click})
                   Assert.Equal("Hydrogen storage cost break-up", Main.FrameL2Legend.Text)
                   ' Liquid storage costing twice as much has twice the share of capital in its O&M.
                   Main.OptH2StoreMethod(1).Checked = True
                   Enter(Main.FGDetH2S, "1E5", "0", "2000", "2E8", "0", "2", "0")
                   Main.CmdQuickEst.PerformClick()
                   Assert.Equal(0.02 * 200000000.0, SHOMCost_H2S(1, 2), 0)

                   Main.ChkFacilities(2).Checked = False
                   Facility(2) = 0
                   Main.CmdQuickEst.PerformClick()
                   Assert.Equal(0, OM_H2S + Dt_H2S + Eq_H2S + NPP_OM_H2S + NPP_Dt_H2S)
                   Assert.Equal(Alone, {OM_NPP, Dt_NPP, Eq_NPP})
                   Assert.Equal(0, Table(Main, 7, 2))
               End Sub)
    End Sub

    <Fact>
    Public Sub ByProductCreditIsPerKgOfHydrogen()
        Dim Main = NewCase()
        Ui.Run(Sub()
                   ' Oxygen, 7.993106 kg per kg of hydrogen made, sold at 0.05 a kg, as the
                   ' by-product page stores it.
                   NByProd_H2GP = 1
                   ByProdAF_H2GP(1) = H2Yr * 7.993106
                   ByProdRate_H2GP(1) = 0.05
                   Try
                       Main.CmdQuickEst.PerformClick()
                       Assert.Equal(0.05 * 7.993106, ByProd_H2GP, 4)
                       Assert.Equal(0.4, Table(Main, 8, 1))
                   Finally
                       NByProd_H2GP = 0
                   End Try
               End Sub)
    End Sub

    ' The decommissioning row, the last of the grid, takes a typed value into the estimate; a zero
    ' the page works out itself (the co-located plant's energy cost, after its power is typed)
    ' counts as entered.
    <Fact>
    Public Sub TypedDecommissioningReachesTheEstimate()
        Dim Main = NewCase()
        Ui.Run(Sub()
                   Assert.Equal("Decommissioning cost (% of capital cost)", Main.FGDetNPP(0, 10).Value)
                   Edit(Main.FGDetNPP, 10, "10")
                   Edit(Main.FGDetH2G, 2, "50")
                   Main.CmdQuickEst.PerformClick()
                   Assert.Equal(0.1!, SpDCCost_NPP)
                   Assert.True(Table(Main, 5, 0) > 0)
               End Sub)
    End Sub

    ' The box under "Equity" shows the equity a new case computes with, and a value typed there is
    ' the equity of the estimate.
    <Fact>
    Public Sub BoxUnderEquityHoldsTheEquity()
        Dim Main = NewCase()
        Ui.Run(Sub()
                   Dim UnderEquity = {Main.TxtEqt, Main.TxtDbt}.OrderBy(Function(B) B.Left).First()
                   Assert.Equal("30", UnderEquity.Text)
                   UnderEquity.Text = "60"
                   Main.CmdQuickEst.PerformClick()
                   Assert.Equal(0.6!, Eqt_H2GP)
               End Sub)
    End Sub

    ' A cell cleared in a row the table check also tests for zero, or in a grid's last row (the
    ' decommissioning), gives the check's message.
    <Fact>
    Public Sub BlankCheckedCellGivesTheCheckMessage()
        Dim Main = NewCase()
        Dim Texts = Ui.Run(Sub()
                               For Each Cell In {(Main.FGDetNPP, 3), (Main.FGDetNPP, 10), (Main.FGDetH2G, 7)}
                                   Dim Typed = CStr(Cell.Item1(1, Cell.Item2).Value)
                                   Edit(Cell.Item1, Cell.Item2, "")
                                   Main.CmdQuickEst.PerformClick()
                                   Edit(Cell.Item1, Cell.Item2, Typed)
                               Next
                           End Sub)
        Assert.Equal(Enumerable.Repeat("Please check data entered in the tables", 3), Texts)
    End Sub
End Class

' The H2 plant's O&M energy costs, in a start of their own: they stay in the program's memory.
Public Class OMCostTests
    ' The energy costs of a stand-alone H2 plant entered directly on its O&M page show on the main
    ' page as their sum.
    <Fact>
    Public Sub DirectlyEnteredEnergyCostsShowAsTheirSum()
        Dim Main = CostModelTests.NewCase()
        Ui.Run(Sub()
                   Main.OptH2GPLoc(1).Checked = True : H2GPLoc = 1
                   Global.HEEP.My.MyProject.Forms.MDIMainHEEP.mnuOMCH2GP.PerformClick()
                   Dim F = Global.HEEP.My.MyProject.Forms.frmOMCost
                   ' Once the constant cost is chosen again, the button still hides and shows the energy parameters.
                   F.OptOMC(1).Checked = True : F.OptOMC(0).Checked = True
                   F.cmdOMH2Param.PerformClick() : Assert.False(F.FrameOMH2.Visible)
                   F.cmdOMH2Param.PerformClick() : Assert.True(F.FrameOMH2.Visible)
                   F.chkOMECost.Checked = True
                   F.OptECost(1).Checked = True
                   ' The cost cells open for typing once the option is stored and the grid shown again.
                   F.CmdStore_OMCost.PerformClick()
                   F.cmdOMH2Param.PerformClick()
                   F.cmdOMH2Param.PerformClick()
                   Edit(F.FGOMH2C, 0, "1.2E7")
                   Edit(F.FGOMH2C, 1, "2.5E7")
                   F.CmdStore_OMCost.PerformClick()
                   F.CmdGoNext.PerformClick()
                   Assert.Equal("3.70E+07", Global.HEEP.My.MyProject.Forms.frmMainPage.FGDetH2G(1, 5).Value)
                   ' Transport's energy cost typed as a total, the built-in feature unticked.
                   Global.HEEP.My.MyProject.Forms.MDIMainHEEP.mnuOMCH2T.PerformClick()
                   F = Global.HEEP.My.MyProject.Forms.frmOMCost
                   F.chkOMECost.Checked = False
                   F.TxtOMEcost.Text = "12345678"
                   F.CmdStore_OMCost.PerformClick()
                   Assert.Equal(12345678.0!, OMECost_H2T)
                   F.CmdGoNext.PerformClick()
               End Sub, DialogResult.No)
    End Sub

    ' A stored case whose H2 plant, away from the NPP, buys its energy at the built-in rates reads
    ' back with the same estimate.
    <Fact>
    Public Sub AwayH2PlantReadsBackWithItsEnergyCost()
        Dim Cas = IO.Path.Combine(IO.Path.GetTempPath(), "HEEPCaseAway.cas")
        Dim Stored = CaseFileTests.StoreNewCase(CType(Ui.StartProgram(), frmSplashHEEP), 3000, 0, Cas, True)(1)
        Ui.Run(Sub() H2GOMEleCost = 0)
        Dim Splash = CaseFileTests.Restart()
        CaseFileTests.Click(Splash.cmdReadCase, Splash.CMDCaseOpen, Cas)
        Ui.Run(Sub() Global.HEEP.My.MyProject.Forms.frmMainPage.CmdQuickEst.PerformClick())
        Assert.Equal(Stored, CaseFileTests.Page(True))
    End Sub
End Class
