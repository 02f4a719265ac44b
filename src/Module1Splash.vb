' Copies the currency picked on the splash form and its matching exchange rate into shared state,
' then shows them on the form.
Option Strict Off
Option Explicit On

Module Module1Splash
    Public Facility(5) As Short
    Public CurExRTxt_Focus As Boolean
    Public Sub Set_Currency_Type()

        With frmSplashHEEP

            If .LstCur.SelectedIndex <> 0 Then

                Cur = .LstCur.Text
                ' Rate entries sit one index below their currency, so currency index 3 selects
                ' rate index 2.
                .LstCurExR.SelectedIndex = .LstCur.SelectedIndex - 1
                .TextBox1.Text = .LstCur.SelectedIndex
                .TextBox2.Text = .LstCurExR.SelectedIndex

                .TxtExRate.Text = .LstCurExR.Text
                CurExR = Val(.TxtExRate.Text)
                .lblCur.Text = Cur
            Else
                .lblCur.Text = ""
                ' Cur is cleared here, but CurExR keeps its previous value.
                Cur = .lblCur.Text
                .TxtExRate.Text = ""

            End If

        End With

    End Sub

End Module
