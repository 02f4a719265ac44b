' Lays out the main page at a scaled size, saves the current case to a .cas file, copies the four
' facility database names from their text boxes, and tidies up when the form closes.
' SizingControls_Mainpage turns base pixel sizes into real ones using SFH for widths and
' horizontal positions and SFV for heights and vertical positions. Many controls are placed from
' the size or position of a control set earlier in that method, so the order of its blocks
' matters. StoreCase writes to file number 1 while calling the UpDB_ routines. The DBName_ fields
' that TxtNewDBTextChanged fills are later used by FormClosed to build the database folder paths.
Partial Class frmMainPage
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each size is a base value multiplied by SFH or SFV. For example, with SFH = 1.2 and SFV = 1,
    ''' FrameFinDetails becomes 542 by 78, since 452 × 1.2 = 542.4 and Integer conversion rounds it
    ''' to 542. Fonts scale by the smaller of the two factors, so text never grows faster than the
    ''' tighter direction. A Font's size is fixed once it is built, so each font is rebuilt with the
    ''' old name and style and a new size.
    ''' </summary>
    Public Sub SizingControls_Mainpage()
        'Financial parameters

        With FrameFinDetails
            .Width = 452 * SFH
            .Height = 78 * SFV
            .Font = New Font(.Font.Name, CSng(9.75 * Math.Min(SFH, SFV)), .Font.Style)
        End With

        With lblRealDiscR
            .Width = 134 * SFH
            .Height = 17 * SFV
            .Font = New Font(.Font.Name, CSng(8.25 * Math.Min(SFH, SFV)), .Font.Style)

        End With

        With lblInflR
            ' lblInflR takes its width from lblRealDiscR and sits 9·SFV below it, so lblRealDiscR
            ' must already be sized. With SFV = 1 the gap between the two label tops is 17 + 9 =
            ' 26.
            .Width = lblRealDiscR.Width
            .Height = 17 * SFV
            .Top = lblRealDiscR.Top + lblRealDiscR.Height + 9 * SFV
            .Font = New Font(.Font.Name, CSng(8.25 * Math.Min(SFH, SFV)), .Font.Style)

        End With

        With TxtRealDiscR
            ' The text box sits 96·SFH to the right of its label's left edge and 2·SFV above the
            ' label's top, which lines it up with that label's row.
            .Left = lblRealDiscR.Left + 96 * SFH
            .Width = 25 * SFH
            .Height = 20 * SFV
            .Top = lblRealDiscR.Top - 2 * SFV
            .Font = New Font(.Font.Name, 8 * Math.Min(SFH, SFV), .Font.Style)
        End With

        With TxtInflR
            ' TxtInflR copies the left edge and size of TxtRealDiscR, so the two inputs form one
            ' aligned column.
            .Left = TxtRealDiscR.Left
            .Width = TxtRealDiscR.Width
            .Height = TxtRealDiscR.Height
            .Top = lblInflR.Top - 2 * SFV
            .Font = New Font(.Font.Name, 8 * Math.Min(SFH, SFV), .Font.Style)

        End With

        With ChkRealRates
            .Left = 171 * SFH
            .Font = New Font(.Font.Name, CSng(9.75 * Math.Min(SFH, SFV)), .Font.Style)
            .Width = 140 * SFH
        End With

        With cmdHlpFin
            .Width = 65 * SFH
            ' With SFH = 1, Left = 452 − 65 − 5 = 382. The 5-pixel gap to the frame's width is not
            ' scaled.
            .Left = FrameFinDetails.Width - .Width - 5
        End With

        With FrameDbtEqt
            ' FrameDbtEqt begins 3·SFH to the right of lblRealDiscR's right edge, which is its
            ' Left plus 134·SFH.
            .Left = lblRealDiscR.Left + lblRealDiscR.Width + 3 * SFH
            .Width = 84 * SFH
            .Height = 50 * SFV
            .Text = ""
        End With

        With lblDbtEqt
            ' Once Parent is set, Left and Top count from the frame's corner, not the form's. The
            ' caption uses vbCr to break the text into three lines.
            .Parent = FrameDbtEqt
            .Left = 4 * SFH
            .Top = 0
            .Width = FrameDbtEqt.Width - 8 * SFH
            .Height = FrameDbtEqt.Height - 4 * SFH
            .Text = "Equity :  Debt " & vbCr & " %        %" & vbCr & ":"
            .Font = New Font(.Font.Name, CSng(8.25 * Math.Min(SFH, SFV)), .Font.Style)

        End With

        With TxtDbt
            .Width = 25 * SFH
            .Height = 20 * SFV
            ' With SFV = 1 the box's top is 50 − 20 − 2 = 28, which leaves a 2-pixel gap above the
            ' bottom edge of the 50-pixel frame height.
            .Top = FrameDbtEqt.Height - .Height - 2 * SFV
            ' TxtDbt is centred on the frame's third quarter, under "Debt", and TxtEqt on its first
            ' quarter, under "Equity". With SFH = 1: 0.75 × 84 − 12.5 = 50.5, which Integer
            ' conversion rounds to 50; TxtEqt gets 21 − 12.5 = 8.5, rounded to 8.
            .Left = 0.75 * FrameDbtEqt.Width - .Width * 0.5
            .Font = New Font(.Font.Name, 8 * Math.Min(SFH, SFV), .Font.Style)

        End With

        With TxtEqt
            .Width = TxtDbt.Width
            .Height = TxtDbt.Height
            .Top = TxtDbt.Top
            .Left = 0.25 * FrameDbtEqt.Width - 0.5 * .Width
            .Font = New Font(.Font.Name, 8 * Math.Min(SFH, SFV), .Font.Style)
        End With

        With FrameIntBorro
            ' FrameIntBorro, FrameTaxRate and FrameDepPeriod are chained left to right. Each Left
            ' is the previous frame's Left plus its Width, so each frame starts where the one
            ' before it ends, and they must be sized in this order.
            .Left = FrameDbtEqt.Left + FrameDbtEqt.Width + 84 * (SFH - 1) * 0
            .Width = 78 * SFH
            .Height = 50 * SFV
            .Font = New Font(.Font.Name, CSng(8.25 * Math.Min(SFH, SFV)), .Font.Style)

        End With

        With lblIntBorro
            .Parent = FrameIntBorro
            .Left = 4 * SFH
            .Top = 0
            .Width = FrameIntBorro.Width - 8 * SFH
            .Height = FrameIntBorro.Height - 4 * SFH
            .Text = "Borrowing interest (%)"
            .Font = New Font(.Font.Name, CSng(8.25 * Math.Min(SFH, SFV)), .Font.Style)


        End With

        With TxtBorrowInt
            .Width = 25 * SFH
            .Height = 20 * SFV
            .Top = FrameIntBorro.Height - .Height - 2 * SFV
            ' The box is centred across the frame's width. With SFH = 1, 0.5 × (78 − 25) = 26.5,
            ' and Integer conversion rounds it to 26.
            .Left = 0.5 * (FrameIntBorro.Width - .Width)
            .Font = New Font(.Font.Name, 8 * Math.Min(SFH, SFV), .Font.Style)

        End With

        With FrameTaxRate
            .Left = FrameIntBorro.Left + FrameIntBorro.Width + 78 * (SFH - 1) * 0
            .Width = 65 * SFH
            .Height = 50 * SFV
            .Font = New Font(.Font.Name, CSng(8.25 * Math.Min(SFH, SFV)), .Font.Style)

        End With

        With lblTaxRate
            .Parent = FrameTaxRate
            .Left = 4 * SFH
            .Top = 0
            .Width = FrameTaxRate.Width - 8 * SFH
            .Height = FrameTaxRate.Height - 4 * SFH
            .Text = "Tax Rate (%)"
            .Font = New Font(.Font.Name, CSng(8.25 * Math.Min(SFH, SFV)), .Font.Style)

        End With

        With TxtTaxRate
            .Width = 25 * SFH
            .Height = 20 * SFV
            .Top = FrameTaxRate.Height - .Height - 2 * SFV
            ' With SFH = 1 this gives 0.5 × (65 − 25) = 20.
            .Left = 0.5 * (FrameTaxRate.Width - .Width)
            .Font = New Font(.Font.Name, 8 * Math.Min(SFH, SFV), .Font.Style)

        End With

        With FrameDepPeriod
            .Left = FrameTaxRate.Left + FrameTaxRate.Width + 65 * (SFH - 1) * 0
            .Width = 84 * SFH
            .Height = 50 * SFV
            .Font = New Font(.Font.Name, CSng(8.25 * Math.Min(SFH, SFV)), .Font.Style)

        End With

        With lblDepPeriod
            .Parent = FrameDepPeriod
            .Left = 4 * SFH
            .Top = 0
            .Width = FrameDepPeriod.Width - 8 * SFH
            .Height = FrameDepPeriod.Height - 4 * SFH
            .Text = "Depreciation period (yrs)"
            .Font = New Font(.Font.Name, CSng(8.25 * Math.Min(SFH, SFV)), .Font.Style)

        End With

        With TxtDepPeriod
            .Width = 25 * SFH
            .Height = 20 * SFV
            .Top = FrameDepPeriod.Height - .Height - 2 * SFV
            ' With SFH = 1, 0.5 × (84 − 25) = 29.5, which rounds to the even value 30.
            .Left = 0.5 * (FrameDepPeriod.Width - .Width)
            .Font = New Font(.Font.Name, 8 * Math.Min(SFH, SFV), .Font.Style)

        End With


        With FrameTPs
            ' FrameTPs starts 5·SFH to the right of FrameFinDetails, so that frame's Left and
            ' Width must be final first.
            .Left = FrameFinDetails.Left + FrameFinDetails.Width + 5 * SFH
            .Width = 244 * SFH
            .Height = 78 * SFV
            .Font = New Font(.Font.Name, CSng(9.75 * Math.Min(SFH, SFV)), .Font.Style)
        End With

        With FrameTPConst
            .Left = 11 * SFH
            .Width = 82 * SFH
            .Height = 47 * SFV
            .Text = ""

        End With

        With lblTPConst
            .Parent = FrameTPConst
            .Left = 4 * SFH
            .Top = 0
            .Width = FrameTPConst.Width - 8 * SFH
            .Height = FrameTPConst.Height - 4 * SFH
            .Text = "Construction Period (yrs)"
            .Font = New Font(.Font.Name, CSng(8.25 * Math.Min(SFH, SFV)), .Font.Style)

        End With

        With TxtTPConst
            .Width = 25 * SFH
            .Height = 20 * SFV
            .Top = FrameTPConst.Height - .Height - 2 * SFV
            .Left = 0.5 * (FrameTPConst.Width - .Width)
            .Font = New Font(.Font.Name, 8 * Math.Min(SFH, SFV), .Font.Style)

        End With

        With FrameTPOp

            ' FrameTPOp starts at FrameTPConst's right edge with no gap.
            .Left = FrameTPConst.Left + FrameTPConst.Width
            .Width = 70 * SFH
            .Height = 47 * SFV
            .Text = ""
        End With

        With lblTPOP
            .Parent = FrameTPOp
            .Left = 4 * SFH
            .Top = 0
            .Width = FrameTPOp.Width - 8 * SFH
            .Height = FrameTPOp.Height - 4 * SFH
            .Text = "Operating Period (yrs)"
            .Font = New Font(.Font.Name, CSng(8.25 * Math.Min(SFH, SFV)), .Font.Style)

        End With

        With TxtTPOp
            .Width = 25 * SFH
            .Height = 20 * SFV
            .Top = FrameTPOp.Height - .Height - 2 * SFV
            .Left = 0.5 * (FrameTPOp.Width - .Width)
            .Font = New Font(.Font.Name, 8 * Math.Min(SFH, SFV), .Font.Style)

        End With

        With CmdAdvIP_TP
            ' This button follows FrameTPOp with an 8·SFH gap. It is 52·SFV tall, a little taller
            ' than the 47·SFV frames beside it.
            .Left = FrameTPOp.Left + FrameTPOp.Width + 8 * SFH
            .Width = 74 * SFH
            .Height = 52 * SFV
            .Font = New Font(.Font.Name, CSng(8.75 * Math.Min(SFH, SFV)), .Font.Style)
        End With

        With cmdHlpTP
            .Width = 65 * SFH
            ' With SFH = 1, Left = 244 − 65 − 5 = 174, the same 5-pixel gap used for cmdHlpFin.
            .Left = FrameTPs.Width - .Width - 5
        End With

        With CmdGoPrevious
            ' CmdGoPrevious starts a column to the right of FrameTPs. CmdStoreCase copies its left
            ' edge and width and sits 6·SFV below it.
            .Left = FrameTPs.Left + FrameTPs.Width + 7 * SFH
            .Width = 90 * SFH
            .Font = New Font(.Font.Name, CSng(9.75 * Math.Min(SFH, SFV)), .Font.Style)
            .Height = 27 * SFV
        End With

        With CmdStoreCase
            .Left = CmdGoPrevious.Left
            .Width = CmdGoPrevious.Width
            .Font = New Font(.Font.Name, CSng(9.75 * Math.Min(SFH, SFV)), .Font.Style)
            .Height = 41 * SFV
            .Top = CmdGoPrevious.Top + CmdGoPrevious.Height + 6 * SFV
        End With

        With CmdQuickEst
            ' CmdQuickEst, CmdSensitivity and CmdPicRep share one left edge and width and are
            ' stacked 1·SFV apart. With SFV = 1 and CmdQuickEst at top T, the tops are T, T + 25
            ' and T + 50.
            .Left = CmdGoPrevious.Left + CmdGoPrevious.Width + 2 * SFH
            .Width = 204 * SFH
            .Height = 24 * SFV
            .Font = New Font(.Font.Name, CSng(9.75 * Math.Min(SFH, SFV)), .Font.Style)
        End With

        With CmdSensitivity
            .Left = CmdQuickEst.Left
            .Width = CmdQuickEst.Width
            .Font = New Font(.Font.Name, CSng(9.75 * Math.Min(SFH, SFV)), .Font.Style)
            .Height = 24 * SFV
            .Top = CmdQuickEst.Top + CmdQuickEst.Height + 1 * SFV
        End With

        With CmdPicRep
            .Left = CmdQuickEst.Left
            .Width = CmdQuickEst.Width
            .Font = New Font(.Font.Name, CSng(9.75 * Math.Min(SFH, SFV)), .Font.Style)
            .Height = 24 * SFV
            .Top = CmdSensitivity.Top + CmdSensitivity.Height + 1 * SFV
        End With

        With FrameFacilitySelection
            .Width = 1012 * SFH
            ' The facility selection strip starts 1·SFV below the bottom of FrameFinDetails.
            .Top = FrameFinDetails.Top + FrameFinDetails.Height + 1 * SFV
            .Height = 36 * SFV
        End With

        With PieChart
            .Left = 3 * SFH
            .Top = 35 * SFV
            ' Both sides use the smaller factor, so the chart stays square. With SFH = 1.2 and SFV
            ' = 0.9 it is 144 by 144.
            .Width = 160 * Math.Min(SFH, SFV)
            .Height = .Width

        End With

        With FrameL2Legend
            .Left = PieChart.Left + PieChart.Width + 2 * SFH
            .Top = PieChart.Top + 2 * SFV
            .Width = 220 * SFH
            .Height = 160 * SFV

        End With

        With FrameL1Legend
            .Width = 220 * SFH
            .Height = 160 * SFV
        End With

        With PBL2
            .Width = 20 * SFH
            .Height = 141 * SFV
        End With

        With PBL1
            .Width = 20 * SFH
            .Height = 114 * SFV
        End With

        With lblH2Cost
            .Left = 22 * SFH
            .Height = 17 * SFV
            ' This relies on FrameL1Legend's height having been set above. With SFV = 1 the
            ' label's top is 160 − 17 − 2 = 141.
            .Top = FrameL1Legend.Height - .Height - 2 * SFV
        End With

        With FGFacilityCost
            ' The grid starts 1·SFH to the right of FrameL2Legend, so it follows the legend's
            ' scaled width.
            .Left = FrameL2Legend.Left + FrameL2Legend.Width + 1 * SFH
            .Top = 42 * SFV
        End With

    End Sub

    ''' <summary>
    ''' If the dialog is cancelled, nothing is written. Otherwise the file gets one line per
    ''' facility check box, then N_Dep, while the general, schedule and per-facility UpDB_ routines
    ''' run in between. The order of these steps fixes the line order in the file.
    ''' </summary>
    Public Sub StoreCase()
        Dim i As Short

        ' Any runtime error jumps to Err1, which closes the case file and reports the error, so
        ' the later update steps are skipped.
        On Error GoTo Err1

        With CMDCaseSave
            ' RestoreDirectory puts the process's current directory back after the dialog closes,
            ' so relative paths used elsewhere keep their meaning.
            .InitialDirectory = My.Application.Info.DirectoryPath & "\CaseFile"
            .Filter = "Case files (*.cas)|*.cas|All files (*.*)|*.*"
            .FilterIndex = 1
            .RestoreDirectory = True
        End With


        If CMDCaseSave.ShowDialog() = DialogResult.OK Then
            FileOpen(1, CMDCaseSave.FileName, OpenMode.Output)

            ' Indexes 0 to 3 match the NPP, H2GP, H2S and H2T blocks below.
            For i = 0 To ChkFacilities.Count - 1
                PrintLine(1, ChkFacilities(i).CheckState)
            Next i

            UpDB_CostGen()
            ' N_Dep is written after UpDB_CostGen and before UpDB_TimeSchedule, so it keeps that
            ' place in the sequence.
            PrintLine(1, N_Dep)
            UpDB_TimeSchedule()

            If ChkFacilities(0).CheckState = CheckState.Checked Then
                UpDB_TechDet_NPP()
                UpDB_CapCost_NPP()
                UpDB_FuelCost_FE()
                UpDB_FuelCost_BE()
                UpDB_ConsumCost_NPP()
                UpDB_OM_NPP()
                UpDB_DC_NPP()
            End If

            If ChkFacilities(1).CheckState = CheckState.Checked Then
                UpDB_TechDet_H2GP()
                UpDB_CapCost_H2GP()
                UpDB_ConsumCost_H2GP()
                UpDB_OM_H2GP()
                UpDB_DC_H2GP()
            End If

            If ChkFacilities(2).CheckState = CheckState.Checked Then
                UpDB_TechDet_H2S()
                UpDB_CapCost_H2S()
                UpDB_ConsumCost_H2S()
                UpDB_OM_H2S()
                UpDB_DC_H2S()
            End If

            If ChkFacilities(3).CheckState = CheckState.Checked Then
                UpDB_TechDet_H2T()
                UpDB_CapCost_H2T()
                UpDB_ConsumCost_H2T()
                UpDB_OM_H2T()
                UpDB_DC_H2T()

            End If
            ' The H2GP by-product step runs only after all four facility blocks, so it always
            ' comes last in the sequence.
            If ChkFacilities(1).CheckState = CheckState.Checked Then
                UpDB_ByProdCost_H2GP()
            End If
            FileClose(1)
        End If

        Exit Sub
Err1:
        ' By this point the file has been created, so whatever was written before the error stays
        ' in it. The message tells the user the save is partial.
        FileClose(1)
        MsgBox("The case could not be saved completely: " & Err.Description, MsgBoxStyle.Exclamation)

    End Sub

    ''' <summary>
    ''' Copies text boxes 0 to 3 into DBName_NPP, DBName_H2GP, DBName_H2S and DBName_H2T in that
    ''' order, and passes each to Set_DBName. The loop with its If chain does the same as four
    ''' statements in a row.
    ''' </summary>
    Private Sub TxtNewDBTextChanged()
        Dim i As Short

        For i = 0 To 3
            If i = 0 Then
                DBName_NPP = TxtNewDB(i).Text
                Set_DBName(DBName_NPP)
            ElseIf i = 1 Then
                DBName_H2GP = TxtNewDB(i).Text
                Set_DBName(DBName_H2GP)
            ElseIf i = 2 Then
                DBName_H2S = TxtNewDB(i).Text
                Set_DBName(DBName_H2S)
            ElseIf i = 3 Then
                DBName_H2T = TxtNewDB(i).Text
                Set_DBName(DBName_H2T)
            End If
        Next i
    End Sub

    ''' <summary>
    ''' MainPageLoaded is set only when GoBack is False, but FormMainPageLoad is cleared on every
    ''' close. After that, each facility gets a folder named after its current DBName_ value under
    ''' DataBase, made only if it does not already exist.
    ''' </summary>
    Private Sub frmMainPage_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        If GoBack = False Then
            MainPageLoaded = True
        End If
        FormMainPageLoad = False

        If My.Computer.FileSystem.DirectoryExists(My.Application.Info.DirectoryPath & "\DataBase\H2GP\" & DBName_H2GP) = False Then
            My.Computer.FileSystem.CreateDirectory(My.Application.Info.DirectoryPath & "\DataBase\H2GP\" & DBName_H2GP)
        End If
        If My.Computer.FileSystem.DirectoryExists(My.Application.Info.DirectoryPath & "\DataBase\H2S\" & DBName_H2S) = False Then
            My.Computer.FileSystem.CreateDirectory(My.Application.Info.DirectoryPath & "\DataBase\H2S\" & DBName_H2S)
        End If
        If My.Computer.FileSystem.DirectoryExists(My.Application.Info.DirectoryPath & "\DataBase\H2T\" & DBName_H2T) = False Then
            My.Computer.FileSystem.CreateDirectory(My.Application.Info.DirectoryPath & "\DataBase\H2T\" & DBName_H2T)
        End If
        If My.Computer.FileSystem.DirectoryExists(My.Application.Info.DirectoryPath & "\DataBase\NPP\" & DBName_NPP) = False Then
            My.Computer.FileSystem.CreateDirectory(My.Application.Info.DirectoryPath & "\DataBase\NPP\" & DBName_NPP)
        End If

        ' The workbook is closed before Excel quits. The COM references are then released, and
        ' XlLoaded is reset so this cleanup runs only once per loaded session.
        If XlLoaded = True Then
            xlWorkBook.Close()
            xlApp.Quit()
            releaseObject(xlApp)
            releaseObject(xlWorkBook)
            releaseObject(xlWorksheet)
            XlLoaded = False

        End If

    End Sub


End Class
