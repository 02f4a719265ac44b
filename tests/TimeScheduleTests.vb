''' <summary>
''' Each test opens the time-schedule page on one fixed stored schedule, drives its period grid,
''' refurbishment fields and store button, then checks the shared periods, calendar years and
''' per-facility copies that the store fills in. Any grid edit clears TSStore until a store sets it
''' again. Closing with unstored changes raises a prompt that Ui.Run answers.
''' </summary>
Public Class TimeScheduleTests
    ' Opens the page on a stored schedule: 5 years construction, 40 operation, 4 cooling, 10
    ' decommissioning, construction starting 2025.
    Private Function OpenPage() As frmTimeSchHEEP
        ' A page left open by a failed test is dropped, so each test loads a new one.
        Global.HEEP.My.MyProject.Forms.frmTimeSchHEEP = Nothing
        ' pt is "NPP", which is why the unstored-change prompt names NPP.
        SFH = 1 : SFV = 1 : pt = "NPP"
        N_Const = 5 : N_Op = 40 : N_Cool = 4 : N_Decom = 10 : N_Refur = 1 : N_SpFuelCool = 2 : N_HLWCool = 5
        N_RefurYrs = 0 : Y_ConsStart = 2025 : TSStore = True
        Return Ui.ShowPage(Global.HEEP.My.MyProject.Forms.frmTimeSchHEEP)
    End Function

    <Fact>
    Public Sub StoringEditedScheduleSetsPeriodsCalendarYearsAndFacilityCopies()
        Dim Texts = Ui.Run(Sub()
                               Dim F = OpenPage()
                               ' Site closure from the stored periods: 2025 + 5 + 40 - 1 + 4 + 1 + 10 - 1.
                               Assert.Equal(2083, CInt(F.FGTS(5, 1).Value))
                               Edit(F.FGTP, 0, "6")
                               Edit(F.FGTP, 1, "30")
                               Edit(F.FGTP, 2, "3")
                               Edit(F.FGTP, 3, "8")
                               ' A grid edit alone clears the stored flag, before any click on
                               ' store.
                               Assert.False(TSStore)
                               F.TxtNRef.Text = "2"
                               F.TxtYRef(0).Text = "2040"
                               F.TxtYRef(1).Text = "2050"
                               F.CmdStore_TS.PerformClick()
                               Assert.Equal({6, 30, 3, 8}, {N_Const, N_Op, N_Cool, N_Decom})
                               ' Every facility is given the same construction period.
                               Assert.Equal({6, 6, 6, 6}, {N_Const_NPP, N_Const_H2GP, N_Const_H2S, N_Const_H2T})
                               Assert.Equal({30, 3, 8}, {N_Op_H2T, N_Cool_H2S, N_Decom_H2GP})
                               ' 2025 + 6 = 2031; 2031 + 30 − 1 = 2060; 2060 + 3 + 1 = 2064; 2064
                               ' + 8 − 1 = 2071.
                               Assert.Equal({2025, 2031, 2060, 2064, 2071}, {Y_ConsStart, Y_OpStart, Y_OpEnd, Y_DecomStart, Y_SiteClose})
                               Assert.Equal({2025, 2031, 2060, 2064, 2071}, {Y_ConsStart_H2T, Y_OpStart_NPP, Y_OpEnd_H2GP, Y_DecomStart_H2S, Y_SiteClose_H2T})
                               Assert.Equal({2, 2040, 2050}, {N_RefurYrs_H2S, Y_RefurYrs_NPP(1), Y_RefurYrs_H2T(2)})
                               Assert.True(TSStore)
                               F.Close()
                           End Sub)
        Assert.Empty(Texts)
    End Sub

    <Fact>
    Public Sub BlankPeriodWarnsAndTakesDefault()
        Dim Texts = Ui.Run(Sub()
                               Dim F = OpenPage()
                               ' N_Const is set to 7 to show that a blank cell takes the default
                               ' 5, not the variable's previous value.
                               N_Const = 7
                               F.FGTP(1, 0).Value = Nothing
                               F.CmdStore_TS.PerformClick()
                               Assert.Equal({5, 5}, {N_Const, N_Const_H2T})
                               F.Close()
                           End Sub)
        Assert.Single(Texts)
        Assert.Contains("construction period", Texts(0))
    End Sub

    <Fact>
    Public Sub RefurbishmentEveryYearSetsOneAfterEachOperatingYear()
        Ui.Run(Sub()
                   Dim F = OpenPage()
                   ' Three refurbishments with no years given are spread over the 40 years.
                   F.TxtNRef.Text = "3"
                   F.CmdStore_TS.PerformClick()
                   ' Operation starts 2030 (2025 + 5), and the three refurbishments fall at equal
                   ' 10-year steps after it.
                   Assert.Equal({2040, 2050, 2060}, Y_RefurYrs_NPP.Skip(1).Take(3))
                   F.TxtNRef.Text = "1"
                   ' The count typed stays 1, yet the store gives 39, so the every-year box
                   ' decides the count.
                   F.ChkRefurAllYr.CheckState = CheckState.Checked
                   F.CmdStore_TS.PerformClick()
                   ' Operation starts 2030 and lasts 40 years: refurbishments 2031 to 2069.
                   Assert.Equal({39, 2031, 2069}, {N_RefurYrs_H2GP, Y_RefurYrs_H2GP(1), Y_RefurYrs_H2GP(39)})
                   F.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub ClosingWithUnstoredChangeOffersToStoreIt()
        Dim Texts = Ui.Run(Sub()
                               Dim F = OpenPage()
                               Edit(F.FGTP, 1, "25")
                               F.Close()
                               ' The Yes answer stored the edited 25 years while the page closed.
                               Assert.Equal(25, N_Op)
                               Assert.True(TSStore)
                           End Sub, DialogResult.Yes)
        Assert.Single(Texts)
        Assert.Contains("Time schedule details for NPP are not stored", Texts(0))
    End Sub
End Class
