' The technical-details page, opened for the facility Iplant names as the main page opens it.
Public Class TechDetTests
    ''' <summary>
    ''' Sets the shared values the page reads when shown (scale, all four facility defaults, and
    ''' reference powers and capacities), marks every facility present and fixes the plant type.
    ''' Each test therefore starts from known numbers; the tests pass 1 for the NPP frame, 2 for
    ''' hydrogen generation, 3 for transport and 4 for storage.
    ''' </summary>
    Private Shared Function Open(ByVal Plant As Integer) As frmTechDetHEEP
        ScaleFactor(1024, 768)
        Default_TechDet_NPP() : Default_TechDet_H2GP() : Default_TechDet_H2S() : Default_TechDet_H2T()
        Power_Th = 1000 : Power_E = 300 : Efficiency_NPP = 0.3333 : PowerThforH2Gen = 100
        H2GenCap_Rated = 8760000 : PowerTh_H2GP = 50 : PowerEforH2Gen = 10 : H2CoolWaterR = 209
        For K = 0 To 3 : Facility(K) = 1 : Next
        Iplant = Plant : Set_Plant_Type(Iplant)
        Return Ui.ShowPage(Global.HEEP.My.MyProject.Forms.frmTechDetHEEP)
    End Function

    <Fact>
    Public Sub StoringNPPSetsUnitsPowerAndFlag()
        Dim Msgs = Ui.Run(Sub()
                              Dim F = Open(1)
                              Assert.True(F.FrameNPP.Visible)
                              F.TxtNU_NPP.Text = "2"
                              Edit(F.FGTDNPP, 0, "1200")
                              ' Clearing the flag just before the click means the True checked
                              ' afterwards can only come from the store.
                              TDStore_NPP = False
                              F.CmdStore_TechDet.PerformClick()
                              Assert.Equal(2, NU_NPP)
                              ' The expected values are Single literals so they match the Single
                              ' variables exactly.
                              Assert.Equal(1200.0!, Power_Th)
                              Assert.True(TDStore_NPP)
                              F.Close()
                          End Sub)
        ' Valid entries are stored without any message box.
        Assert.Empty(Msgs)
    End Sub

    <Fact>
    Public Sub StoringH2GPSetsRatedCapacityAndFlag()
        Dim Msgs = Ui.Run(Sub()
                              Dim F = Open(2)
                              Assert.True(F.FrameH2GP.Visible)
                              Edit(F.FGH2GDet, 0, "5000000")
                              TDStore_H2GP = False
                              F.CmdStore_TechDet.PerformClick()
                              Assert.Equal(5000000.0!, H2GenCap_Rated)
                              ' Capacity 90 % and availability 100 %.
                              Assert.Equal(4500000.0!, H2GenCap)
                              Assert.True(TDStore_H2GP)
                              F.Close()
                          End Sub)
        Assert.Empty(Msgs)
    End Sub

    <Fact>
    Public Sub ChoosingHydrideStorageShowsItsGridCalculatedAndStoresIt()
        Dim Msgs = Ui.Run(Sub()
                              Dim F = Open(4)
                              ' Checking the option sets H2StoreMethod at once, before any store,
                              ' and relabels grid row 2.
                              F.OptH2StoreMethod(2).Checked = True
                              Assert.Equal(2, H2StoreMethod)
                              Assert.Equal("Hydride heating (kJ/kg of H2)", F.FGH2StoreDet(0, 2).Value)
                              ' 8,760,000 kg a year is 1000 kg an hour, kept for 168 h.
                              Assert.Equal(168000.0, CDbl(F.FGH2StoreDet(1, 3).Value))
                              F.CmdStore_TechDet.PerformClick()
                              Assert.Equal(168000.0!, H2StoreCap)
                              Assert.Equal(168.0!, H2StoreTime)
                              ' The stored hydride heating power is the Single form of the value
                              ' calculated in grid row 5.
                              Assert.Equal(CSng(F.FGH2StoreDet(1, 5).Value), HydHeatPower)
                              Assert.True(TDStore_H2S)
                              ' Liquid storage with 0.1 %/day boil-off: a case read and the
                              ' liquefier's cost size it as the page does.
                              F.OptH2StoreMethod(1).Checked = True
                              ' Storing again under liquid storage gives the capacity that Cap
                              ' keeps, so the read-time recalculation can be compared with it.
                              F.CmdStore_TechDet.PerformClick()
                              Dim Cap = H2StoreCap
                              ' Recalculating as after reading a case must give the same capacity,
                              ' compared to 0 decimal places.
                              Calculate_H2Store_Parameter_AfterRead(1)
                              Assert.Equal(Cap, H2StoreCap, 0)
                              H2SRefLiqSize = 454 : H2SRefLiqCost = 44100 : H2SLiqSizeExp = 0.65
                              Calculate_CapCost_H2StoreLiq()
                              ' The expected cost is reference size × reference cost × (Cap / 168
                              ' / reference size)^0.65, within 10; for a Cap of 168,000 that is
                              ' 454 × 44,100 × (1000 / 454)^0.65 ≈ 33.5 million.
                              Assert.Equal(454 * 44100 * (Cap / 168 / 454) ^ 0.65, H2LiquifierCost, 10.0)
                              F.Close()
                          End Sub)
        Assert.Empty(Msgs)
    End Sub

    <Fact>
    Public Sub StoringPipelineSetsDistanceAndCalculatedPower()
        Dim Msgs = Ui.Run(Sub()
                              Dim F = Open(3)
                              Assert.True(F.FramePLDet.Visible)
                              ' The 400 typed in row 0 is stored as 400,000, and the vehicle test
                              ' shows the same factor of 1000 with 50 → 50,000.
                              Edit(F.FGPLDet, 0, "400")
                              F.CmdStore_TechDet.PerformClick()
                              Assert.Equal(0, H2TTy)
                              Assert.Equal(400000.0!, H2TransDist)
                              ' The delivery pressure is not edited, so this value comes from the
                              ' transport defaults.
                              Assert.Equal(5000000.0!, H2TransPrDel)
                              ' Only the sign is checked, since the calculated power depends on
                              ' the default pipeline values.
                              Assert.True(H2TranPower > 0)
                              Assert.True(TDStore_H2T)
                              F.Close()
                          End Sub)
        Assert.Empty(Msgs)
    End Sub

    <Fact>
    Public Sub ChoosingVehicleShowsItsGridAndStoresItsDistance()
        Dim Msgs = Ui.Run(Sub()
                              Dim F = Open(3)
                              ' Choosing option 1 switches from the pipeline grid to the vehicle
                              ' grid and sets H2TTy to 1 on store.
                              F.OptH2TTy(1).Checked = True
                              Assert.True(F.FrameVTDet.Visible)
                              Assert.False(F.FramePLDet.Visible)
                              Edit(F.FGVTDet, 0, "50")
                              F.CmdStore_TechDet.PerformClick()
                              Assert.Equal(1, H2TTy)
                              Assert.Equal(50000.0!, H2TransDist)
                              Assert.Equal(181.0!, TransVehCap)
                              ' 48,398 loads of 181 kg, each 100 km at 40 km/h and 2 h loading,
                              ' take 24.9 vehicle-years: 25 vehicles are bought.
                              TransVehPrice = 100000
                              Calculate_CapCost_H2TVeh()
                              ' 25 vehicles × 100,000 = 2,500,000, so the fractional 24.9
                              ' vehicle-years is rounded up to whole vehicles.
                              Assert.Equal(2500000.0!, TransVehCost)
                              F.Close()
                          End Sub)
        Assert.Empty(Msgs)
    End Sub

    <Fact>
    Public Sub BlankUnitsAndCapacityWarnAndTakeTheStoreDefaults()
        Dim Msgs = Ui.Run(Sub()
                              Dim F = Open(2)
                              ' Blanking the unit count and the rated-capacity cell makes the
                              ' store warn about each in turn and fall back to 1 unit and a
                              ' capacity of 0.
                              F.TxtNU_H2GP.Text = ""
                              F.FGH2GDet(1, 0).Value = Nothing
                              F.CmdStore_TechDet.PerformClick()
                              Assert.Equal(1, NU_H2GP)
                              Assert.Equal(0.0!, H2GenCap_Rated)
                              F.Close()
                          End Sub)
        ' The two texts come in the order the fields are checked: units first, then capacity.
        Assert.Equal(2, Msgs.Count)
        Assert.Contains("number of H2 generating units", Msgs(0))
        Assert.Contains("rated annual H2 generation capacity", Msgs(1))
    End Sub

    <Fact>
    Public Sub EditingNPPGridRecomputesEfficiency()
        Ui.Run(Sub()
                   Dim F = Open(1)
                   ' 300 MWe from the 1000 - 400 MWth left after hydrogen is 50 %.
                   Edit(F.FGTDNPP, 5, "400")
                   Assert.Equal(50.0, CDbl(F.FGTDNPP(1, 1).Value), 3)
                   ' Setting the flag before closing keeps the unstored edit from raising the
                   ' store prompt.
                   TDStore_NPP = True
                   F.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub EditingPipelineGridRecalculatesPowerUnderBuiltInOption()
        Ui.Run(Sub()
                   Dim F = Open(3)
                   ' Back from vehicle, the delivery pressure is an input again, not a result.
                   F.OptH2TTy(1).Checked = True : F.OptH2TTy(0).Checked = True
                   ' Row 4's back colour returns to HighlightText, the colour this test takes as
                   ' an input cell.
                   Assert.Equal(Drawing.SystemColors.HighlightText, F.FGPLDet(1, 4).Style.BackColor)
                   Dim Before = CDbl(F.FGPLDet(1, 6).Value)
                   Edit(F.FGPLDet, 1, "0.1")
                   ' Under the built-in option, changing row 1 recalculates the power in row 6.
                   Assert.NotEqual(Before, CDbl(F.FGPLDet(1, 6).Value))
                   ' Under direct entry a typed power stays.
                   F.OptPTData(1).Checked = True
                   Edit(F.FGPLDet, 6, "123")
                   Assert.Equal(123.0, CDbl(F.FGPLDet(1, 6).Value))
                   ' As with the NPP flag, this stops the close prompt.
                   TDStore_H2T = True
                   F.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub ClosingWithUnstoredEditOffersToStoreIt()
        Dim Msgs = Ui.Run(Sub()
                              Dim F = Open(1)
                              Edit(F.FGTDNPP, 0, "1500")
                              ' Closing with an unstored edit raises the store prompt; Ui.Run
                              ' answers Yes, so the store runs during closing.
                              F.Close()
                              Assert.True(TDStore_NPP)
                              Assert.Equal(1500.0!, Power_Th)
                          End Sub, DialogResult.Yes)
        Assert.Contains("Technical details for NPP are not stored", Msgs.Single())
    End Sub
End Class
