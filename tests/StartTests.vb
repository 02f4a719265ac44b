''' <summary>
''' Starts the program and checks the splash's currency list as it is filled at start: a header,
''' five currencies, an add entry, a rate list whose item 1 is 0.92, and positive screen scale
''' factors. It then selects the add entry while a timer cancels the name prompt. It checks that the
''' selection falls back to the header and that exactly one message mentioning currency was raised.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub StartFillsCurrencyListFromShippedFile()
        Dim Splash = CType(Ui.StartProgram(), frmSplashHEEP)
        Ui.Run(Sub()
                   Assert.Equal("SELECT Currency", Splash.LstCur.Items(0))
                   Assert.Equal({"USD", "EUR", "GBP", "JPY", "INR"}, Splash.LstCur.Items.Cast(Of Object).Skip(1).Take(5).Select(Function(I) CStr(I)).ToArray())
                   Assert.Equal("ADD NEW Currency", Splash.LstCur.Items(6))
                   Assert.Equal(CSng(0.92), CSng(Splash.LstCurExR.Items(1)))
                   Assert.True(SFH > 0 AndAlso SFV > 0)
               End Sub)
        ' "ADD NEW Currency" with its name prompt cancelled selects the header again.
        Dim Msgs = Ui.Run(Sub()
                              ' The timer must be started before the selection, because selecting
                              ' index 6 opens a modal prompt that blocks until closed; the tick
                              ' still runs inside that prompt's message loop and cancels it.
                              Dim Cancel As New Timer With {.Interval = 50}
                              AddHandler Cancel.Tick, Sub()
                                                          ' ToList copies the matching boxes first, so a box
                                                          ' closing when its DialogResult is set cannot change
                                                          ' OpenForms while it is being enumerated.
                                                          For Each Box In Application.OpenForms.Cast(Of Form).Where(Function(B) B.Visible AndAlso B.Controls.OfType(Of Label).Any(Function(L) L.Text = "Enter New Currency")).ToList()
                                                              Box.DialogResult = DialogResult.Cancel
                                                          Next
                                                      End Sub
                              Cancel.Start()
                              Splash.LstCur.SelectedIndex = 6
                              ' Disposing the timer right after the selection returns stops it
                              ' cancelling boxes in later steps.
                              Cancel.Dispose()
                              Assert.Equal(0, Splash.LstCur.SelectedIndex)
                          End Sub)
        Assert.Contains("currency", Msgs.Single())
    End Sub
End Class
