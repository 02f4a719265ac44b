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
    End Sub
End Class
