' Copies consumable and decommissioning cost inputs from the working arrays and the frmDecomCost
' and frmSplashHEEP forms into one of four per-plant sets of globals, chosen by a code ip: 1 for
' _NPP, 2 for _H2GP, 3 for _H2T and 4 for _H2S. The working arrays are zero-based, and their
' entries go to per-plant slots starting at index 1. Each routine checks its inputs first through
' WarnMessageA or WarnMessageB, and no branch here returns early after a warning. Storing then
' goes ahead, and the routine sets that plant's stored flag (ConsCStore_* or DCStore_*). The
' Store_Decom_* routines read the option chosen on frmDecomCost and then either compute a block
' estimate or hand the cost heads to Store_DCHeads.
Option Strict Off
Option Explicit On
Partial Module Module1Store

    ''' <summary>
    ''' Moves the consumable list into the set named by ip. For example, with ip = 3 and nconsum =
    ''' 2, consumty(0) and consumty(1) go to ConsumTy_H2T(1) and ConsumTy_H2T(2). An ip outside 1 to
    ''' 4 copies nothing and sets no flag.
    ''' </summary>
    Public Sub Store_ConsumCost(ByVal ip As Short)

        Dim i As Short
        Dim warn As String

        ' Runs before any check, so every count and working array read below is read after it.
        Memorise_ConsumDet()
        ' A zero count only warns. The loop then does nothing, and the zero is still stored as
        ' that plant's count and the flag is still set.
        If (nconsum = 0) Then
            warn = "number of consumables"
            WarnMessageA(warn)
        End If

        If (ip = 1) Then NConsum_NPP = nconsum
        If (ip = 2) Then NConsum_H2GP = nconsum
        If (ip = 3) Then NConsum_H2T = nconsum
        If (ip = 4) Then NConsum_H2S = nconsum

        For i = 1 To nconsum
            If (consumty(i - 1) = "") Then
                warn = "description of consumable"
                WarnMessageA(warn)
                ' Blank entries get a default that is written back into the working array. Str
                ' puts a leading space before a positive number, so i = 3 gives "Consumable Type-
                ' 3".
                consumty(i - 1) = "Consumable Type-" & Str(i)
            End If
            If (consumunit(i - 1) = "") Then
                warn = "measuring unit of consumable"
                WarnMessageA(warn)
                consumunit(i - 1) = "unit"
            End If
            ' A zero quantity, feed, rate or advance period counts as missing and raises a
            ' warning, but the zero is still copied below.
            If (consumiq(i - 1) = 0) Then
                warn = "initial consumable quantity for " & ConsumTy_H2GP(i)
                WarnMessageA(warn)
            End If
            If (consumAF(i - 1) = 0) Then
                warn = "annual feed for " & ConsumTy_H2GP(i)
                WarnMessageA(warn)
            End If
            If (consumRate(i - 1) = 0) Then
                warn = "rate for consuable " & ConsumTy_H2GP(i)
                WarnMessageA(warn)
            End If
            If (consumAdvP(i - 1) = 0) Then
                warn = "advance period for consuable " & ConsumTy_H2GP(i)
                WarnMessageA(warn)
            End If

            If (ip = 1) Then
                ConsumTy_NPP(i) = consumty(i - 1)
                ConsumUnit_NPP(i) = consumunit(i - 1)
                ConsumIQ_NPP(i) = consumiq(i - 1)
                ConsumAF_NPP(i) = consumAF(i - 1)
                ConsumRate_NPP(i) = consumRate(i - 1)
                ConsumAdvP_NPP(i) = consumAdvP(i - 1)
            ElseIf (ip = 2) Then
                ConsumTy_H2GP(i) = consumty(i - 1)
                ConsumUnit_H2GP(i) = consumunit(i - 1)
                ConsumIQ_H2GP(i) = consumiq(i - 1)
                ConsumAF_H2GP(i) = consumAF(i - 1)
                ConsumRate_H2GP(i) = consumRate(i - 1)
                ConsumAdvP_H2GP(i) = consumAdvP(i - 1)
            ElseIf (ip = 3) Then
                ConsumTy_H2T(i) = consumty(i - 1)
                ConsumUnit_H2T(i) = consumunit(i - 1)
                ConsumIQ_H2T(i) = consumiq(i - 1)
                ConsumAF_H2T(i) = consumAF(i - 1)
                ConsumRate_H2T(i) = consumRate(i - 1)
                ConsumAdvP_H2T(i) = consumAdvP(i - 1)
            ElseIf (ip = 4) Then
                ConsumTy_H2S(i) = consumty(i - 1)
                ConsumUnit_H2S(i) = consumunit(i - 1)
                ConsumIQ_H2S(i) = consumiq(i - 1)
                ConsumAF_H2S(i) = consumAF(i - 1)
                ConsumRate_H2S(i) = consumRate(i - 1)
                ConsumAdvP_H2S(i) = consumAdvP(i - 1)
            End If

        Next i

        ' The flag is set even when warnings were raised above.
        If ip = 1 Then ConsCStore_NPP = True
        If ip = 2 Then ConsCStore_H2GP = True
        If ip = 3 Then ConsCStore_H2T = True
        If ip = 4 Then ConsCStore_H2S = True

    End Sub


    ''' <summary>
    ''' Reads the currency choice from the splash form. The first and last list entries don't count
    ''' as a currency: they raise a warning, clear CurSelect, and leave Cur and CurExR as they were.
    ''' </summary>
    Sub Store_cur()

        With frmSplashHEEP
            If (.LstCur.SelectedIndex = 0) Or (.LstCur.SelectedIndex = .LstCur.Items.Count - 1) Then
                WarnMessageB("currency")
                CurSelect = False
            Else
                Cur = .LstCur.Text
                ' Val reads the leading number and yields 0 for text that doesn't start with one,
                ' so an unreadable rate is stored as zero.
                CurExR = Val(.TxtExRate.Text)
                CurSelect = True
            End If
        End With
    End Sub

    ''' <summary>
    ''' Copies the decommissioning major heads (mhdccost, nshdc) and their minor heads (shdcd,
    ''' shdccost) into the plant set named by ip. For example, with nmhdc = 2 and nshdc(0) = 3,
    ''' MHDCCost_*(1) and SHDCD_*(1, 1..3) are filled.
    ''' </summary>
    Public Sub Store_DCHeads(ByVal ip As Short)

        Dim j1, j2 As Short

        ' While the year grid is shown, the minor heads of the current year (DCYWIndex) are
        ' memorised first, and only if their grid is visible. The major heads come after that, so
        ' the working arrays hold what is on screen before the copy.
        If (frmDecomCost.FGDecomYW.Visible = True) Then
            If (frmDecomCost.FGDecomSH.Visible = True) Then
                Memorise_DCSHeads(DCYWIndex)
            End If
            Memorise_DCMHeads()
        End If

        If ip = 1 Then
            NMHDC_NPP = nmhdc
            For j1 = 0 To nmhdc - 1
                MHDCCost_NPP(j1 + 1) = mhdccost(j1)
                NSHDC_NPP(j1 + 1) = nshdc(j1)
                For j2 = 0 To nshdc(j1) - 1
                    SHDCD_NPP(j1 + 1, j2 + 1) = shdcd(j1, j2)
                    SHDCCost_NPP(j1 + 1, j2 + 1) = shdccost(j1, j2)
                    ' Per-utility minor-head costs are copied only for the utilities whose
                    ' NPPOthUtil flag equals 1. The arrays of other utilities keep their earlier
                    ' contents.
                    If NPPOthUtil(1) = 1 Then SHDCCost_NPP_Ele(j1 + 1, j2 + 1) = shdccost_ele(j1, j2)
                    If NPPOthUtil(2) = 1 Then SHDCCost_NPP_Desal(j1 + 1, j2 + 1) = shdccost_desal(j1, j2)
                    If NPPOthUtil(3) = 1 Then SHDCCost_NPP_DH(j1 + 1, j2 + 1) = shdccost_dh(j1, j2)
                    If NPPOthUtil(4) = 1 Then SHDCCost_NPP_IH(j1 + 1, j2 + 1) = shdccost_ih(j1, j2)
                Next j2
            Next j1
        End If

        If ip = 2 Then
            NMHDC_H2GP = nmhdc
            For j1 = 0 To nmhdc - 1
                MHDCCost_H2GP(j1 + 1) = mhdccost(j1)
                NSHDC_H2GP(j1 + 1) = nshdc(j1)
                For j2 = 0 To nshdc(j1) - 1
                    SHDCD_H2GP(j1 + 1, j2 + 1) = shdcd(j1, j2)
                    SHDCCost_H2GP(j1 + 1, j2 + 1) = shdccost(j1, j2)
                Next j2
            Next j1
        End If

        If ip = 3 Then
            NMHDC_H2T = nmhdc
            For j1 = 0 To nmhdc - 1
                MHDCCost_H2T(j1 + 1) = mhdccost(j1)
                NSHDC_H2T(j1 + 1) = nshdc(j1)
                For j2 = 0 To nshdc(j1) - 1
                    SHDCD_H2T(j1 + 1, j2 + 1) = shdcd(j1, j2)
                    SHDCCost_H2T(j1 + 1, j2 + 1) = shdccost(j1, j2)
                Next j2
            Next j1
        End If

        If ip = 4 Then
            NMHDC_H2S = nmhdc
            For j1 = 0 To nmhdc - 1
                MHDCCost_H2S(j1 + 1) = mhdccost(j1)
                NSHDC_H2S(j1 + 1) = nshdc(j1)
                For j2 = 0 To nshdc(j1) - 1
                    SHDCD_H2S(j1 + 1, j2 + 1) = shdcd(j1, j2)
                    SHDCCost_H2S(j1 + 1, j2 + 1) = shdccost(j1, j2)
                Next j2
            Next j1
        End If

    End Sub
    ''' <summary>
    ''' Stores the decommissioning choice for the _H2GP plant. Option 0 takes a block-estimate
    ''' percentage and option 1 takes the detailed heads.
    ''' </summary>
    Public Sub Store_Decom_H2GP()

        Dim i As Short

        With frmDecomCost
            NoOpt = True
            ' If more than one option is checked, the last one wins. If none is checked, NoOpt
            ' stays True and OptDCC_H2GP keeps whatever value it had before.
            For i = 0 To .OptDecomC.Count - 1
                If .OptDecomC(i).Checked = True Then OptDCC_H2GP = i : NoOpt = False
            Next i
            If NoOpt = True Then
                WarnMessageB("providing Decommissioning data")
            End If

            'block estimate
            If OptDCC_H2GP = 0 Then
                ' Empty or non-numeric text only warns. The Val below then turns it into 0.
                If .TxtDecomBlockEst.Text = "" Or IsNothing(.TxtDecomBlockEst.Text) Or IsDBNull(.TxtDecomBlockEst.Text) Or Not IsNumeric(.TxtDecomBlockEst.Text) Then
                    WarnMessageA("specifica O&M cost")
                End If
                ' The entry is a percentage, so an input of 2.5 is stored as 0.025 before the
                ' block-estimate calculation.
                SpDCCost_H2GP = Val(.TxtDecomBlockEst.Text) / 100
                Calculate_DCCost_BlockEst()
            End If

            'in depth
            If OptDCC_H2GP = 1 Then   'option other than 0
                If nmhdc < 1 Then WarnMessageA("annual Decommissioning cost")
                For i = 0 To nmhdc - 1
                    ' The year in the warning is counted from Y_OpStart_NPP plus the zero-based
                    ' index i.
                    If nshdc(i) < 1 Then WarnMessageA("minor heads for year " & Str(i + Y_OpStart_NPP))
                Next i
                ' Passes Iplant rather than a fixed code, so the heads land in whichever plant set
                ' Iplant names.
                Store_DCHeads(Iplant)
            End If

        End With
        ' Set even when no option was chosen or warnings were raised.
        DCStore_H2GP = True
    End Sub

    ''' <summary>
    ''' Follows the same steps as Store_Decom_H2GP, but reads and writes the _H2S option, cost and
    ''' flag.
    ''' </summary>
    Public Sub Store_Decom_H2S()

        Dim i As Short

        With frmDecomCost
            NoOpt = True
            For i = 0 To .OptDecomC.Count - 1
                If .OptDecomC(i).Checked = True Then OptDCC_H2S = i : NoOpt = False
            Next i
            If NoOpt = True Then
                WarnMessageB("providing Decommissioning data")
            End If

            'block estimate
            If OptDCC_H2S = 0 Then
                If .TxtDecomBlockEst.Text = "" Or IsNothing(.TxtDecomBlockEst.Text) Or IsDBNull(.TxtDecomBlockEst.Text) Or Not IsNumeric(.TxtDecomBlockEst.Text) Then
                    WarnMessageA("specifica O&M cost")
                End If
                SpDCCost_H2S = Val(.TxtDecomBlockEst.Text) / 100
                Calculate_DCCost_BlockEst()
            End If

            'in depth
            If OptDCC_H2S = 1 Then
                If nmhdc < 1 Then WarnMessageA("annual Decommissioning cost")
                For i = 0 To nmhdc - 1
                    If nshdc(i) < 1 Then WarnMessageA("minor heads for year " & Str(i + Y_OpStart_NPP))
                Next i
                Store_DCHeads(Iplant)
            End If

        End With
        DCStore_H2S = True
    End Sub
    ''' <summary>
    ''' Follows the same steps as Store_Decom_H2GP, but reads and writes the _H2T option, cost and
    ''' flag.
    ''' </summary>
    Public Sub Store_Decom_H2T()

        Dim i As Short

        With frmDecomCost
            NoOpt = True
            For i = 0 To .OptDecomC.Count - 1
                If .OptDecomC(i).Checked = True Then OptDCC_H2T = i : NoOpt = False
            Next i
            If NoOpt = True Then
                WarnMessageB("providing Decommissioning data")
            End If

            'block estimate
            If OptDCC_H2T = 0 Then
                If .TxtDecomBlockEst.Text = "" Or IsNothing(.TxtDecomBlockEst.Text) Or IsDBNull(.TxtDecomBlockEst.Text) Or Not IsNumeric(.TxtDecomBlockEst.Text) Then
                    WarnMessageA("specifica O&M cost")
                End If
                SpDCCost_H2T = Val(.TxtDecomBlockEst.Text) / 100
                Calculate_DCCost_BlockEst()
            End If

            'in depth
            If OptDCC_H2T = 1 Then
                If nmhdc < 1 Then WarnMessageA("annual Decommissioning cost")
                For i = 0 To nmhdc - 1
                    If nshdc(i) < 1 Then WarnMessageA("minor heads for year " & Str(i + Y_OpStart_NPP))
                Next i
                Store_DCHeads(Iplant)
            End If

        End With
        DCStore_H2T = True
    End Sub
    ''' <summary>
    ''' Follows the same steps for the _NPP plant. The block-estimate branch adds a step for the
    ''' per-utility grid.
    ''' </summary>
    Public Sub Store_Decom_NPP()

        Dim i As Short

        With frmDecomCost
            NoOpt = True
            For i = 0 To .OptDecomC.Count - 1
                If .OptDecomC(i).Checked = True Then OptDCC_NPP = i : NoOpt = False
            Next i
            If NoOpt = True Then
                WarnMessageB("providing Decommissioning data")
            End If

            'block estimate
            If OptDCC_NPP = 0 Then
                If .TxtDecomBlockEst.Text = "" Or IsNothing(.TxtDecomBlockEst.Text) Or IsDBNull(.TxtDecomBlockEst.Text) Or Not IsNumeric(.TxtDecomBlockEst.Text) Then
                    WarnMessageA("specifica O&M cost")
                End If
                SpDCCost_NPP = Val(.TxtDecomBlockEst.Text) / 100
                ' When the per-utility frame is hidden, its grid is formatted, filled and stored
                ' in that order. All three steps finish before Calculate_DCCost_BlockEst runs.
                If Not .FrameBlockEst_OU.Visible Then
                    Format_FGDCOU()
                    Fill_FGDCOU()
                    Store_FGDCOU()
                End If
                Calculate_DCCost_BlockEst()
            End If

            'in depth
            If OptDCC_NPP = 1 Then
                If nmhdc < 1 Then WarnMessageA("annual Decommissioning cost")
                For i = 0 To nmhdc - 1
                    If nshdc(i) < 1 Then WarnMessageA("minor heads for year " & Str(i + Y_OpStart_NPP))
                Next i
                Store_DCHeads(Iplant)
            End If

        End With
        ' Marks the NPP decommissioning data as stored, whichever branch ran.
        DCStore_NPP = True
    End Sub

End Module
