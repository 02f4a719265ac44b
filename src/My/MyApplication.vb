' Records the primary screen's pixel size at startup, warns when either side is below 1024 by 768,
' then calls setMDSettings and clears the two page-loaded flags.
Namespace My

    Partial Friend Class MyApplication

        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            ' Bounds gives the full screen resolution, including the area covered by the taskbar.
            ResWidth = Screen.PrimaryScreen.Bounds.Width
            ResHeight = Screen.PrimaryScreen.Bounds.Height
            ' For an 800 by 600 screen this gives "800x600", which both warnings show.
            Dim resolution As Object = ResWidth & "x" & ResHeight
            If ResWidth < 1024 Then
                MsgBox("Screen resolution is " + resolution + ControlChars.Cr + ControlChars.Cr + "To get better display, please change resolution to 1024 x 768 or better.", MsgBoxStyle.OkOnly)
            End If
            ' This test is separate from the width test, so an 800x600 screen gets the warning
            ' twice.
            If ResHeight < 768 Then
                MsgBox("Screen resolution is " + resolution + ControlChars.Cr + ControlChars.Cr + "To get better display, please change resolution to 1024 x 768 or better.", MsgBoxStyle.OkOnly)
            End If
            setMDSettings()
            MainPageLoaded = False
            FormMainPageLoad = False
        End Sub

    End Class

End Namespace
