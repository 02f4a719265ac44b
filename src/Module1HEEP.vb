Imports System.Runtime.InteropServices

Module Module1HEEP
    ' Main module-check all forms are executed and initilaisation takes place

    Public SFH As Single
    Public SFV As Single
    Public Declare Function GetUserDefaultLCID Lib "kernel32" () As Integer
    Private Const LOCALE_SDECIMAL As Integer = &HE
    Private Const LOCALE_STHOUSAND As Integer = &HF
    Public Declare Function GetLocaleInfo Lib "kernel32" Alias "GetLocaleInfoA" (ByVal Locale As Integer, ByVal LCType As Integer, ByVal lpLCData As String, ByVal cchData As Integer) As Integer
    Public Declare Function SetLocaleInfo Lib "kernel32" Alias "SetLocaleInfoA" (ByVal Locale As Integer, ByVal LCType As Integer, ByVal lpLCData As String) As Integer
    Public old_LOCALE_SDECIMAL As String
    Public old_LOCALE_STHOUSAND As String
    Public LCID As Integer
    Public iRet As Integer
    Public lpLCDataVar As String = ""
    Public Symbol As String
    Public iRet2 As Integer
    Public pos As Short
    Public DecimalSeperatorChanged As Boolean
    Public ThousandsSeperatorChanged As Boolean
    Public helpfile As String
    Public SAKey As Boolean
    ''' <summary>
    ''' Arrays marked In/Out are passed to the native routine, and its changes are copied back into
    ''' them. Their lengths travel as separate by-reference integers.
    ''' </summary>
    Private Declare Sub Sub_NPP_Tax Lib "New_Sub_NPP_Tax.dll" Alias "sub_npp_tax" (ByRef A1 As Single, ByRef A2 As Single, ByRef A3 As Single, ByRef A4 As Single, <[In](), Out()> ByVal Barray() As Integer, ByRef BarrayLength As Integer, <[In](), Out()> ByVal A5() As Single, ByRef A5Length As Integer, ByRef B7 As Integer, ByRef A9 As Single, <[In](), Out()> ByVal A10() As Single, <[In](), Out()> ByVal A11() As Single, ByRef B8 As Integer, ByRef B9 As Integer, <[In](), Out()> ByVal A12() As Single, <[In](), Out()> ByVal A13() As Single, <[In](), Out()> ByVal A14() As Single, <[In](), Out()> ByVal A15() As Single, <[In](), Out()> ByVal A16() As Single, <[In](), Out()> ByVal A17() As Single, <[In](), Out()> ByVal A18() As Single, <[In](), Out()> ByVal A19() As Single, <[In](), Out()> ByVal A20() As Single, <[In](), Out()> ByVal A21() As Single, ByRef B10 As Integer, <[In](), Out()> ByVal B11() As Integer, <[In](), Out()> ByVal B12() As Integer, <[In](), Out()> ByVal A22() As Single, <[In](), Out()> ByVal A23() As Single, <[In](), Out()> ByVal A24() As Single, <[In](), Out()> ByVal A25() As Single, <[In](), Out()> ByVal A26() As Single, <[In](), Out()> ByVal A27() As Single, <[In](), Out()> ByVal A28() As Single, <[In](), Out()> ByVal A29() As Single, <[In](), Out()> ByVal A30() As Single, <[In](), Out()> ByVal A31() As Single, ByRef B13 As Integer, ByRef A32 As Single, ByRef A33 As Single, ByRef A34 As Single, ByRef A35 As Single, ByRef A36 As Single, ByRef A37 As Single, <[In](), Out()> ByVal A38() As Single, <[In](), Out()> ByVal A39() As Single, <[In](), Out()> ByVal A40() As Single, <[In](), Out()> ByVal A41() As Single, <[In](), Out()> ByVal A42() As Single, <[In](), Out()> ByVal A43() As Single, <[In](), Out()> ByVal outarray() As Single, ByRef outarrayLength As Integer)
    Private Declare Sub Sub_H2GP_tax Lib "New_Sub_H2GP_tax.dll" Alias "sub_h2gp_tax" (<[In](), Out()> ByVal A1() As Single, ByRef A1Len As Integer, ByRef A2 As Single, ByRef A3 As Single, <[In](), Out()> ByVal B1() As Integer, ByRef B1Len As Integer, <[In](), Out()> ByVal A4() As Single, ByRef A4Len As Integer, ByRef B2 As Integer, ByRef A8 As Single, <[In](), Out()> ByVal A9() As Single, ByRef B3 As Integer, ByRef A10 As Single, ByRef A11 As Single, ByRef B4 As Integer, <[In](), Out()> ByVal A12() As Single, <[In](), Out()> ByVal A13() As Single, <[In](), Out()> ByVal A14() As Single, <[In](), Out()> ByVal A15() As Single, <[In](), Out()> ByVal A16() As Single, <[In](), Out()> ByVal A17() As Single, <[In](), Out()> ByVal A18() As Single, <[In](), Out()> ByVal OutHGP() As Single, ByRef OutHGPLen As Integer)
    Private Declare Sub Sub_H2S_tax Lib "New_Sub_H2S_tax.dll" Alias "sub_h2s_tax" (<[In](), Out()> ByVal A1() As Single, ByRef A1Len As Integer, ByRef A2 As Single, ByRef A3 As Single, <[In](), Out()> ByVal B1() As Integer, ByRef B1Len As Integer, <[In](), Out()> ByVal A4() As Single, ByRef A4Len As Integer, ByRef B2 As Integer, ByRef A8 As Single, <[In](), Out()> ByVal A9() As Single, ByRef B3 As Integer, ByRef A10 As Single, ByRef A11 As Single, ByRef B4 As Integer, <[In](), Out()> ByVal A12() As Single, <[In](), Out()> ByVal A13() As Single, <[In](), Out()> ByVal A14() As Single, <[In](), Out()> ByVal A15() As Single, <[In](), Out()> ByVal A16() As Single, <[In](), Out()> ByVal A17() As Single, <[In](), Out()> ByVal A18() As Single, <[In](), Out()> ByVal OutHGP() As Single, ByRef OutHGPLen As Integer)
    Private Declare Sub Sub_H2T_tax Lib "New_Sub_H2T_tax.dll" Alias "sub_h2t_tax" (<[In](), Out()> ByVal A1() As Single, ByRef A1Len As Integer, ByRef A2 As Single, ByRef A3 As Single, <[In](), Out()> ByVal B1() As Integer, ByRef B1Len As Integer, <[In](), Out()> ByVal A4() As Single, ByRef A4Len As Integer, ByRef B2 As Integer, ByRef A8 As Single, <[In](), Out()> ByVal A9() As Single, ByRef B3 As Integer, ByRef A10 As Single, ByRef A11 As Single, ByRef B4 As Integer, <[In](), Out()> ByVal A12() As Single, <[In](), Out()> ByVal A13() As Single, <[In](), Out()> ByVal A14() As Single, <[In](), Out()> ByVal A15() As Single, <[In](), Out()> ByVal A16() As Single, <[In](), Out()> ByVal A17() As Single, <[In](), Out()> ByVal A18() As Single, <[In](), Out()> ByVal OutHGP() As Single, ByRef OutHGPLen As Integer)


    ''' <summary>
    ''' Scales layouts designed for 1024 x 768. Vertical space is cut by a further 5%. Example: 1280
    ''' x 1024 gives SFH = 1.25 and SFV = 0.95 * 1024 / 768 = 1.2667.
    ''' </summary>
    Sub ScaleFactor(ByVal vH As Short, ByVal vV As Short)
        SFH = (vH / 1024)
        SFV = 0.95 * vV / 768
    End Sub

    ''' <summary>
    ''' Reports every H2GP category that has not been stored, not just the first one. Each report
    ''' also sets NoDataStored through MessageC.
    ''' </summary>
    Sub Check_Data_Storage_H2GP()

        If TDStore_H2GP = False Then

            Dim A As Object, B As String
            A = "H2GP"
            B = "Technical"

            MessageC(A, B)
        End If
        If CCStore_H2GP = False Then

            Dim A As Object, B As String

            A = "H2GP"
            B = "Capital cost"

            MessageC(A, B)
        End If

        If OMCStore_H2GP = False Then

            Dim A As Object, B As String

            A = "H2GP"
            B = "O&M cost"

            MessageC(A, B)
        End If

        If DCStore_H2GP = False Then

            Dim A As Object, B As String

            A = "H2GP"
            B = "Decommissioning cost"

            MessageC(A, B)
        End If

    End Sub
    Sub Check_Data_Storage_H2S()

        If TDStore_H2S = False Then

            Dim A As Object, B As String

            A = "H2S"
            B = "Technical"

            MessageC(A, B)
        End If

        If CCStore_H2S = False Then

            Dim A As Object, B As String

            A = "H2S"
            B = "Capital cost"

            MessageC(A, B)
        End If

        If OMCStore_H2S = False Then

            Dim A As Object, B As String

            A = "H2S"
            B = "O&M cost"

            MessageC(A, B)
        End If

        If DCStore_H2S = False Then

            Dim A As Object, B As String

            A = "H2S"
            B = "Decommissioning cost"

            MessageC(A, B)
        End If

    End Sub

    Sub Check_Data_Storage_H2T()

        If TDStore_H2T = False Then

            Dim A As Object, B As String

            A = "H2T"
            B = "Technical"

            MessageC(A, B)
        End If

        If CCStore_H2T = False Then

            Dim A As Object, B As String

            A = "H2T"
            B = "Capital cost"

            MessageC(A, B)
        End If

        If OMCStore_H2T = False Then

            Dim A As Object, B As String

            A = "H2T"
            B = "O&M cost"

            MessageC(A, B)
        End If

        If DCStore_H2T = False Then

            Dim A As Object, B As String

            A = "H2T"
            B = "Decommissioning cost"

            MessageC(A, B)
        End If

    End Sub

    ''' <summary>
    ''' Also requires the shared currency, discount rate and inflation data (GCStore). That data is
    ''' reported under NPP.
    ''' </summary>
    Sub Check_Data_Storage_NPP()

        If TDStore_NPP = False Then

            Dim A As Object, B As String

            A = "NPP"
            B = "Technical"

            MessageC(A, B)
        End If

        If CCStore_NPP = False Then

            Dim A As Object, B As String

            A = "NPP"
            B = "Capital cost"

            MessageC(A, B)
        End If
        If GCStore = False Then

            Dim A As Object, B As String

            A = "NPP"
            B = "Currency, discount rate and inflation rate"

            MessageC(A, B)
        End If
        If FEFCStore_NPP = False Then

            Dim A As Object, B As String

            A = "NPP"
            B = "Front end fuel cost"

            MessageC(A, B)
        End If
        If OMCStore_NPP = False Then

            Dim A As Object, B As String

            A = "NPP"
            B = "O&M cost"

            MessageC(A, B)
        End If
        If DCStore_NPP = False Then

            Dim A As Object, B As String

            A = "NPP"
            B = "Decommissioning cost"

            MessageC(A, B)
        End If

    End Sub

    ''' <summary>
    ''' Checks that every selected facility has stored data and warns when the plants cannot meet
    ''' the energy demand. It then clears old output and runs the cost calculations. When SAKey is
    ''' True, both checks are skipped.
    ''' </summary>
    Sub Execute_LCHG_A1()

        If SAKey = False Then
            ' Reset here because each MessageC call sets it. Any missing category for any facility
            ' stops execution below.
            NoDataStored = False

            If Facility(0) = 1 Then Check_Data_Storage_NPP()
            If Facility(1) = 1 Then Check_Data_Storage_H2GP()
            If Facility(2) = 1 Then Check_Data_Storage_H2S()
            If Facility(3) = 1 Then Check_Data_Storage_H2T()
            If NoDataStored = True Then Exit Sub
            If Facility(0) = 1 Then

                ' Uses installed totals with no capacity or availability factors. This is the only
                ' energy check that stops execution.
                If H2GP_TotalEnergy_Th * NU_H2GP > PowerThforH2Gen * NU_NPP Then
                    Reply = MsgBox("Total thermal energy required for hydrogen generation, storage and " & _
                            "transportation is (" & Str(Math.Round(H2GP_TotalEnergy_Th * NU_H2GP, 2)) & _
                             " MWth)." & vbCr & "This exceeds thermal energy generated by nuclear power plants (" & Str(Math.Round(PowerThforH2Gen * NU_NPP, 2)) & " MWth)." & vbCr & vbCr & "Please check the Technical Details of nuclear power plant and  hydrogen generation, storage and transportation facility.", MsgBoxStyle.OkOnly, "Warning message .....")
                    Exit Sub
                ElseIf Facility(1) = 1 And H2GP_TotalEnergy_E * NU_H2GP * CapFactor_H2GP * AvailFactor_H2GP * 0.01 * 0.01 > Power_E * NU_NPP * CapFactor_NPP * AvailFactor_NPP Then
                    Dim H2String As String = ""
                    If Facility(2) = 1 Then H2String = H2String & "Storage facility may also require electricity" & vbCr
                    If Facility(3) = 1 Then H2String = H2String & "Transportation facility may also require electricity" & vbCr
                    Reply = MsgBox("Total electricity required for hydrogen generation (" & Str(Math.Round(H2GP_TotalEnergy_E * NU_H2GP * CapFactor_H2GP * AvailFactor_H2GP * 0.01 * 0.01, 2)) & " MWe)" & vbCr & "exceeds electricity generated by nuclear power plants (" & Str(Math.Round(Power_E * NU_NPP * CapFactor_NPP * AvailFactor_NPP, 2)) & " MWe)" & vbCr & vbCr & H2String & vbCr & "Ensure that details to calculate energy usage cost are entered.", MsgBoxStyle.OkOnly, "Warning message .....")

                ElseIf Facility(2) = 1 And Facility(1) = 1 And H2GP_TotalEnergy_E * NU_H2GP * CapFactor_H2GP * AvailFactor_H2GP * 0.01 * 0.01 + H2S_TotalEnergy_E > Power_E * NU_NPP * CapFactor_NPP * AvailFactor_NPP Then
                    Dim H2STFString As String = ""
                    If Facility(3) = 1 Then H2STFString = H2STFString & "Transportation facility may also require electricity" & vbCr
                    Reply = MsgBox("Total electricity required for hydrogen generation and storage (" & Str(Math.Round(H2GP_TotalEnergy_E * NU_H2GP * CapFactor_H2GP * AvailFactor_H2GP * 0.01 * 0.01 + H2S_TotalEnergy_E, 2)) & " MWe)" & vbCr & "exceeds electricity generated by nuclear power plants (" & Str(Math.Round(Power_E * NU_NPP * CapFactor_NPP * AvailFactor_NPP, 2)) & " MWe)" & vbCr & vbCr & H2STFString & vbCr & "Ensure that details to calculate energy usage cost for storage are entered.", MsgBoxStyle.OkOnly, "Warning message .....")

                ElseIf Facility(3) = 1 And Facility(1) = 1 And H2GP_TotalEnergy_E * NU_H2GP * CapFactor_H2GP * AvailFactor_H2GP * 0.01 * 0.01 + H2S_TotalEnergy_E + H2T_TotalEnergy_E > Power_E * NU_NPP * CapFactor_NPP * AvailFactor_NPP Then
                    Reply = MsgBox("Total electricity required for hydrogen generation and transportation  (" & Str(Math.Round(H2GP_TotalEnergy_E * NU_H2GP * CapFactor_H2GP * AvailFactor_H2GP * 0.01 * 0.01 + H2S_TotalEnergy_E + H2T_TotalEnergy_E, 2)) & " MWe)" & vbCr & "exceeds electricity generated by nuclear power plants (" & Str(Math.Round(Power_E * NU_NPP * CapFactor_NPP * AvailFactor_NPP, 2)) & " MWe)" & vbCr & vbCr & "Ensure that details to calculate energy usage cost for transportation are entered.", MsgBoxStyle.OkOnly, "Warning message .....")
                End If
                ' Runs independently of the electricity chain, so it can warn in addition to one
                ' electricity message.
                If H2GP_TotalEnergy_Th * NU_H2GP * CapFactor_H2GP * AvailFactor_H2GP * 0.01 * 0.01 + H2S_TotalEnergy_Th > PowerThforH2Gen * NU_NPP * CapFactor_NPP * AvailFactor_NPP Then
                    Reply = MsgBox("Total thermal energy required for hydrogen generation and storage (" & Str(Math.Round(H2GP_TotalEnergy_Th * NU_H2GP * CapFactor_H2GP * AvailFactor_H2GP * 0.01 * 0.01 + H2S_TotalEnergy_Th, 2)) & " MWe)" & vbCr & "exceeds thermal energy generated by nuclear power plants (" & Str(Math.Round(PowerThforH2Gen * NU_NPP * CapFactor_NPP * AvailFactor_NPP, 2)) & " MWe)" & vbCr & vbCr & "Ensure that details to calculate energy usage cost are entered.", MsgBoxStyle.OkOnly, "Warning message .....")
                End If
            End If
        End If


        ' Output is cleared before any facility is calculated. Results from an earlier run
        ' therefore cannot mix into this one.
        Initialise_Output_NPP()
        Initialise_Output_H2GP()
        Initialise_Output_H2S()
        Initialise_Output_H2T()

        ' Hidden so that stale results are not on screen while new values are computed.
        If frmMainPage.FrameResults.Visible Then

            frmMainPage.FrameResults.Visible = False
        End If
        ' When H2GPLoc is 0, the NPP must be calculated first. Without NPP details, nothing
        ' further is computed.
        If H2GPLoc = 0 Then

            If Facility(0) = 1 Then

                Store_Values_LUEC()

                NPP()

                ' Opening in Output mode and closing at once leaves out_NPP.txt created and empty.
                ' File number 1 must not already be open.
                FileOpen(1, My.Application.Info.DirectoryPath + "\out_NPP.txt", OpenMode.Output, OpenAccess.Write)

                FileClose(1)

            ElseIf Facility(0) = 0 Then

                Reply = MsgBox("For co-located Hydrogen Generation plant," & vbCr & "details of Nuclear Power Plant are required." & vbCr & vbCr & "Please enter Nuclear Power Plant details.", MsgBoxStyle.Information)

                Exit Sub

            End If

        End If


        ' Missing generation details only produce a notice. Storage and transport are still
        ' calculated if selected.
        If Facility(1) = 0 Then

            Reply = MsgBox("Details of Hydrogen generation plant are not provided." & _
             vbCr & vbCr & "Only energy Cost fom Nuclear power plant will be calculated." & _
             vbCr & vbCr & "To calculate cost of hydrogen generation,Please enter at least Hydrogen generation plant details.", MsgBoxStyle.Information)

        ElseIf Facility(1) = 1 Then

            Store_Values_LCHG_H2G()

            H2GST(DiscR_R, BorrowInt_H2GP, TaxR_H2GP, Eqt_H2GP, InflR, ROE_H2GP, BorrowretYrs_H2GP, ThEFromNPP_H2GP, EEFromNPP_H2GP, CapFactor_H2GP, AvailFactor_H2GP, N_Const_H2GP, N_Op_H2GP, N_Decom_H2GP, TotalCC_H2GP, NU_H2GP, TotalCC_Per_H2GP_LCHG, NConsum_H2GP, ConsumIQ_H2GP, ConsumAF_H2GP, ConsumRate_H2GP, ConsumAdvP_H2GP, OMC_H2GP, RefurC_H2GP, DCC_H2GP, NPP_Fuel_H2GP, NPP_OM_H2GP, NPP_DC_H2GP, NPP_Eq_H2GP, NPP_Dt_H2GP, NPP_Refur_H2GP, NPP_Con_H2GP, OM_H2GP, DC_H2GP, Eq_H2GP, Dt_H2GP, Ref_H2GP, Con_H2GP)

            Calculate_ByProd_Cost(NByProd_H2GP, ByProdAF_H2GP, NU_H2GP, ByProdRate_H2GP, N_Op_H2GP, DiscR_R_H2GP, InflR_H2GP, ByProd_H2GP)

            FileOpen(1, My.Application.Info.DirectoryPath + "\out_H2GP.txt", OpenMode.Output)

            FileClose(1)

            Calculate_ByProd_Cost(NByProd_H2GP, ByProdAF_H2GP, NU_H2GP, ByProdRate_H2GP, N_Op_H2GP, DiscR_R, InflR, ByProd_H2GP)

            frmMainPage.CmdSensitivity.Visible = True

        End If

        If Facility(2) = 1 Then


            Store_Values_LCHG_H2S()

            ' Storage is costed with the generation plant's capacity factor, availability factor
            ' and unit count, not its own.
            H2GST(DiscR_R, BorrowInt_H2S, TaxR_H2S, Eqt_H2S, InflR, ROE_H2S, BorrowretYrs_H2S, ThEFromNPP_H2S, EEFromNPP_H2S, CapFactor_H2GP, AvailFactor_H2GP, N_Const_H2S, N_Op_H2S, N_Decom_H2S, TotalCC_H2S, NU_H2GP, TotalCC_Per_H2S_LCHG, NConsum_H2S, ConsumIQ_H2S, ConsumAF_H2S, ConsumRate_H2S, ConsumAdvP_H2S, OMC_H2S, RefurC_H2S, DCC_H2S, NPP_Fuel_H2S, NPP_OM_H2S, NPP_DC_H2S, NPP_Eq_H2S, NPP_Dt_H2S, NPP_Refur_H2S, NPP_Con_H2S, OM_H2S, DC_H2S, Eq_H2S, Dt_H2S, Ref_H2S, Con_H2S)

        End If

        If Facility(3) = 1 Then

            Store_Values_LCHG_H2T()

            ' Transport likewise uses the generation plant's capacity factor, availability factor
            ' and unit count.
            H2GST(DiscR_R, BorrowInt_H2T, TaxR_H2T, Eqt_H2T, InflR, ROE_H2T, BorrowretYrs_H2T, ThEFromNPP_H2T, EEFromNPP_H2T, CapFactor_H2GP, AvailFactor_H2GP, N_Const_H2T, N_Op_H2T, N_Decom_H2T, TotalCC_H2T, NU_H2GP, TotalCC_Per_H2T_LCHG, NConsum_H2T, ConsumIQ_H2T, ConsumAF_H2T, ConsumRate_H2T, ConsumAdvP_H2T, OMC_H2T, RefurC_H2T, DCC_H2T, NPP_Fuel_H2T, NPP_OM_H2T, NPP_DC_H2T, NPP_Eq_H2T, NPP_Dt_H2T, NPP_Refur_H2T, NPP_Con_H2T, OM_H2T, DC_H2T, Eq_H2T, Dt_H2T, Ref_H2T, Con_H2T)

        End If

        ' Each NPP cost component is the sum of the shares charged through generation, storage and
        ' transport.
        Dt_NPP = NPP_Dt_H2GP + NPP_Dt_H2S + NPP_Dt_H2T

        Eq_NPP = NPP_Eq_H2GP + NPP_Eq_H2S + NPP_Eq_H2T

        OM_NPP = NPP_OM_H2GP + NPP_OM_H2S + NPP_OM_H2T

        DC_NPP = NPP_DC_H2GP + NPP_DC_H2S + NPP_DC_H2T

        Ref_NPP = NPP_Refur_H2GP + NPP_Refur_H2S + NPP_Refur_H2T

        Fuel_NPP = NPP_Fuel_H2GP + NPP_Fuel_H2S + NPP_Fuel_H2T

        Con_NPP = NPP_Con_H2GP + NPP_Con_H2S + NPP_Con_H2T

    End Sub

    ''' <summary>
    ''' Sets the nuclear plant's levelized unit electricity cost LUEC_* (currency per kWh(e)) and
    ''' levelized thermal energy cost LTEC_* (currency per kWh(th)) by component, and their sums.
    ''' Method: a discounted cash flow over the construction, operation, cooling and
    ''' decommissioning years (Barray(1) to Barray(4); the fuel back end also runs over the
    ''' spent-fuel and HLW cooling years, Barray(5) and Barray(6)) at the real discount rate
    ''' RateArray(1). Capital is spent by the yearly fractions and financed by the equity share
    ''' RateArray(4), earning the return on equity RateArray(5), and by debt at the borrowing
    ''' interest RateArray(2), repaid over BorrowretYrs_NPP years; tax is at RateArray(3) with
    ''' straight-line depreciation over Barray(7) years (see Finance). The levelized cost of a
    ''' component is the present value of its costs over the present value of the output, so with
    ''' every rate zero and no financing it is its total cost over the total output. The costs of
    ''' the electricity-generating infrastructure (CC_Ele_Per_LUEC, OMC_Ele, RefurC_Ele, DCC_Ele)
    ''' go to electricity. The rest of the plant's costs, with fuel and consumables, are split in
    ''' proportion to the heat each output takes: PowerThforH2Gen goes to heat and the rest of
    ''' Power_Th drives the turbines.
    ''' </summary>
    Sub NPP()
        Dim nC As Integer = Barray(1), nOp As Integer = Barray(2), nDC As Integer = Barray(3) + Barray(4)
        Dim NY As Integer = nC + nOp + nDC + Barray(5) + Barray(6)
        Dim CC(NY), CCe(NY), Dt(NY), Dte(NY), Eq(NY), Eqe(NY), OM(NY), OMe(NY), Rf(NY), Rfe(NY), DC(NY), DCe(NY), Fu(NY), Cn(NY), Z(NY), EOut(NY), HOut(NY) As Double
        Dim w, f, t0, n As Integer
        Dim Front, Back As Double
        Dim r As Double = RateArray(1), fH As Double = PowerThforH2Gen / Power_Th

        For w = 1 To nC
            CC(w) = TotalCC_NPP * NU_NPP * TotalCC_Per_NPP_LUEC(w)
            CCe(w) = TotalCC_NPP * NU_NPP * CC_Ele_Per_LUEC(w)
        Next w
        Finance(CC, nC, nOp, RateArray(2), RateArray(4), RateArray(5), RateArray(3), BorrowretYrs_NPP, Barray(7), Dt, Eq)
        Finance(CCe, nC, nOp, RateArray(2), RateArray(4), RateArray(5), RateArray(3), BorrowretYrs_NPP, Barray(7), Dte, Eqe)
        For w = 1 To nOp
            OM(nC + w) = OMC_NPP(w)
            OMe(nC + w) = OMC_Ele(w)
            Rf(nC + w) = RefurC_NPP(w)
            Rfe(nC + w) = RefurC_Ele(w)
            EOut(nC + w) = Power_E * 1000 * 8760 * NU_NPP * CapFactor_NPP * AvailFactor_NPP
            HOut(nC + w) = PowerThforH2Gen * 1000 * 8760 * NU_NPP * CapFactor_NPP * AvailFactor_NPP
        Next w
        For w = 1 To nOp + nDC
            DC(nC + w) = DCC_NPP(w)
            DCe(nC + w) = DCC_Ele(w)
        Next w

        ' Each fuel type is bought for its years of use, the initial core in the first, for the
        ' front-end processes ticked on the fuel page. Its back end is paid when it leaves
        ' spent-fuel cooling and its waste disposal after HLW cooling.
        ' Reprocessing (BEFC_UEC 1) adds its charge less the value of the recovered U, Pu and Th.
        For f = 1 To NFT
            Front = PurCost(f) * FCProcess(f, 0) + ConvCost(f) * FCProcess(f, 1) + EnrichmentCost(f) * FCProcess(f, 2) + FuelFabCost(f) * FCProcess(f, 3)
            Back = SpFuelTransport
            If BEFC_UEC = 1 Then Back = Back + SpFuelRepro - NatOrLEU_Spent(f) * ReU_Rate - Pu_Spent(f) * RePu_Rate - Th_Spent(f) * ReTh_Rate
            t0 = nC + Math.Max(Periodfrom(f), 1)
            n = nC + Math.Min(Periodto(f), nOp) - t0 + 1
            Add_Charges(Fu, t0, n, FuelWtIni_NU(f), FuelWtAnn_NU(f), Front)
            Add_Charges(Fu, t0 + Barray(5), n, FuelWtIni_NU(f), FuelWtAnn_NU(f), Back)
            Add_Charges(Fu, t0 + Barray(5) + Barray(6), n, FuelWtIni_NU(f), FuelWtAnn_NU(f), HLWDispose)
        Next f
        Add_Consumables(Cn, nC, nOp, NConsum_NPP, ConsumIQ_NPP_NU, ConsumAF_NPP_NU, ConsumRate_NPP, ConsumAdvP_NPP_single, 1)

        Share(Dt, Dte, fH, EOut, HOut, r, LUEC_Dt_NPP, LTEC_Dt_NPP)
        Share(Eq, Eqe, fH, EOut, HOut, r, LUEC_Eq_NPP, LTEC_Eq_NPP)
        Share(OM, OMe, fH, EOut, HOut, r, LUEC_OM_NPP, LTEC_OM_NPP)
        Share(Rf, Rfe, fH, EOut, HOut, r, LUEC_Refur_NPP, LTEC_Refur_NPP)
        Share(DC, DCe, fH, EOut, HOut, r, LUEC_DC_NPP, LTEC_DC_NPP)
        Share(Fu, Z, fH, EOut, HOut, r, LUEC_Fuel_NPP, LTEC_Fuel_NPP)
        Share(Cn, Z, fH, EOut, HOut, r, LUEC_Con_NPP, LTEC_Con_NPP)
        LUEC_NPP = LUEC_Dt_NPP + LUEC_Eq_NPP + LUEC_OM_NPP + LUEC_Refur_NPP + LUEC_Fuel_NPP + LUEC_Con_NPP + LUEC_DC_NPP
        LTEC_NPP = LTEC_Dt_NPP + LTEC_Eq_NPP + LTEC_OM_NPP + LTEC_Refur_NPP + LTEC_Fuel_NPP + LTEC_Con_NPP + LTEC_DC_NPP
    End Sub

    ''' <summary>
    ''' Costs per kg of hydrogen of one facility (generation, storage or transport). The NPP_*
    ''' outputs are the NPP's cost of the energy the facility takes: LUEC_* times the electricity
    ''' EE plus LTEC_* times the heat ThE (kWh per year), over the hydrogen made per year,
    ''' H2GenCap_Rated x NU x CapF % x AvailF %. OM, DC, Eq, Dt, Ref and Con are the facility's
    ''' own levelized costs. Method: a discounted cash flow over the construction, operation,
    ''' cooling (N_Cool) and decommissioning years at the real discount rate. Capital (TotalCC per
    ''' unit, for NU units) is spent by the yearly fractions CCPer and financed by the equity share
    ''' EqtS, earning the return on equity ROEq, and by debt at the borrowing interest BorrowI,
    ''' repaid over RetYrs years; tax is at TaxRate with straight-line depreciation over N_Dep
    ''' years (see Finance). The levelized cost of a component is the present value of its costs
    ''' over the present value of the hydrogen, so with every rate zero and no financing it is its
    ''' total cost over the total hydrogen. With RealRates 0 the rates are nominal and are made
    ''' real with the inflation Infl, as the Store_Values_LCHG routines do.
    ''' </summary>
    Sub H2GST(ByVal DiscR As Single, ByVal BorrowI As Single, ByVal TaxRate As Single, ByVal EqtS As Single, ByVal Infl As Single, ByVal ROEq As Single, ByVal RetYrs As Integer, ByVal ThE As Single, ByVal EE As Single, ByVal CapF As Single, ByVal AvailF As Single, ByVal nC As Integer, ByVal nOp As Integer, ByVal nD As Integer, ByVal TotalCC As Single, ByVal NU As Integer, ByVal CCPer() As Single, ByVal NCon As Integer, ByVal ConIQ() As Single, ByVal ConAF() As Single, ByVal ConRate() As Single, ByVal ConAdvP() As Single, ByVal OMC() As Single, ByVal RefurC() As Single, ByVal DCC() As Single, _
                     ByRef NPP_Fuel As Single, ByRef NPP_OM As Single, ByRef NPP_DC As Single, ByRef NPP_Eq As Single, ByRef NPP_Dt As Single, ByRef NPP_Refur As Single, ByRef NPP_Con As Single, _
                     ByRef OM As Single, ByRef DC As Single, ByRef Eq As Single, ByRef Dt As Single, ByRef Ref As Single, ByRef Con As Single)
        Dim NY As Integer = nC + nOp + N_Cool + nD
        Dim CC(NY), DtY(NY), EqY(NY), OMY(NY), RfY(NY), DCY(NY), CnY(NY), H2(NY) As Double
        Dim r As Double = Real(DiscR, Infl), w As Integer
        Dim H2Yr As Double = H2GenCap_Rated * NU * CapF * AvailF * 0.01 * 0.01

        NPP_Fuel = (LUEC_Fuel_NPP * EE + LTEC_Fuel_NPP * ThE) / H2Yr
        NPP_OM = (LUEC_OM_NPP * EE + LTEC_OM_NPP * ThE) / H2Yr
        NPP_DC = (LUEC_DC_NPP * EE + LTEC_DC_NPP * ThE) / H2Yr
        NPP_Eq = (LUEC_Eq_NPP * EE + LTEC_Eq_NPP * ThE) / H2Yr
        NPP_Dt = (LUEC_Dt_NPP * EE + LTEC_Dt_NPP * ThE) / H2Yr
        NPP_Refur = (LUEC_Refur_NPP * EE + LTEC_Refur_NPP * ThE) / H2Yr
        NPP_Con = (LUEC_Con_NPP * EE + LTEC_Con_NPP * ThE) / H2Yr

        For w = 1 To nC
            CC(w) = TotalCC * NU * CCPer(w)
        Next w
        Finance(CC, nC, nOp, Real(BorrowI, Infl), EqtS, Real(ROEq, Infl), Real(TaxRate, Infl), RetYrs, N_Dep, DtY, EqY)
        For w = 1 To nOp
            OMY(nC + w) = OMC(w)
            RfY(nC + w) = RefurC(w)
            H2(nC + w) = H2Yr
        Next w
        For w = 1 To nOp + N_Cool + nD
            DCY(nC + w) = DCC(w)
        Next w
        Add_Consumables(CnY, nC, nOp, NCon, ConIQ, ConAF, ConRate, ConAdvP, NU)

        OM = Levelized(PV(OMY, r), H2, r)
        DC = Levelized(PV(DCY, r), H2, r)
        Eq = Levelized(PV(EqY, r), H2, r)
        Dt = Levelized(PV(DtY, r), H2, r)
        Ref = Levelized(PV(RfY, r), H2, r)
        Con = Levelized(PV(CnY, r), H2, r)
    End Sub

    ''' <summary>
    ''' The levelized by-product credit per kg of hydrogen: each year of the NOp operating years
    ''' earns the annual quantities BPAF (for the whole plant) times their prices BPRate, set
    ''' against the hydrogen made, H2GenCap_Rated x NU x CapFactor_H2GP % x AvailFactor_H2GP %.
    ''' Method: the present value of the credits over the present value of the hydrogen, at the
    ''' real discount rate (made real with Infl when RealRates is 0).
    ''' </summary>
    Sub Calculate_ByProd_Cost(ByVal NBP As Integer, ByVal BPAF() As Single, ByVal NU As Integer, ByVal BPRate() As Single, ByVal NOp As Integer, ByVal DiscR As Single, ByVal Infl As Single, ByRef ByProd As Single)
        Dim Credit(NOp), H2(NOp) As Double
        Dim w, b As Integer
        For w = 1 To NOp
            For b = 1 To NBP
                Credit(w) = Credit(w) + BPAF(b) * BPRate(b)
            Next b
            H2(w) = H2GenCap_Rated * NU * CapFactor_H2GP * AvailFactor_H2GP * 0.01 * 0.01
        Next w
        ByProd = Levelized(PV(Credit, Real(DiscR, Infl)), H2, Real(DiscR, Infl))
    End Sub

    ''' <summary>
    ''' Present value at the start of construction of the amounts A(1), A(2), ..., each paid at the
    ''' end of its year, at the rate r.
    ''' </summary>
    Private Function PV(ByVal A() As Double, ByVal r As Double) As Double
        For t As Integer = 1 To UBound(A)
            PV = PV + A(t) / (1 + r) ^ t
        Next t
    End Function

    ''' <summary>
    ''' A present value of costs over the present value of the output Out; 0 when there is no
    ''' output.
    ''' </summary>
    Private Function Levelized(ByVal PVCost As Double, ByVal Out() As Double, ByVal r As Double) As Single
        If PV(Out, r) = 0 Then Return 0
        Return PVCost / PV(Out, r)
    End Function

    ''' <summary>
    ''' Levelizes one NPP component: electricity takes the costs Ele of its own infrastructure and
    ''' the share 1 - fH of the rest of Tot; heat takes the share fH of the rest.
    ''' </summary>
    Private Sub Share(ByVal Tot() As Double, ByVal Ele() As Double, ByVal fH As Double, ByVal EOut() As Double, ByVal HOut() As Double, ByVal r As Double, ByRef LUEC As Single, ByRef LTEC As Single)
        Dim Rest As Double = PV(Tot, r) - PV(Ele, r)
        LUEC = Levelized(PV(Ele, r) + (1 - fH) * Rest, EOut, r)
        LTEC = Levelized(fH * Rest, HOut, r)
    End Sub

    ''' <summary>
    ''' Yearly capital charges, from the first operating year, of the capital CC(1..nC) spent in the
    ''' construction years. The equity share EqS earns the return on equity RoE through
    ''' construction and is then recovered with that return in level sums over the nOp operating
    ''' years (Eq). The rest is debt: it earns the borrowing interest Bi through construction and is
    ''' repaid with interest in level instalments over nRet years, or over the operating years
    ''' when nRet is 0 or longer (Dt). Each part also carries the income tax at Tx on its charges
    ''' less interest and less its share of straight-line depreciation over nDep years.
    ''' </summary>
    Private Sub Finance(ByVal CC() As Double, ByVal nC As Integer, ByVal nOp As Integer, ByVal Bi As Double, ByVal EqS As Double, ByVal RoE As Double, ByVal Tx As Double, ByVal nRet As Integer, ByVal nDep As Integer, ByVal Dt() As Double, ByVal Eq() As Double)
        Dim Debt, Equity, Bal, AD, AE, Intr As Double
        Dim y, w As Integer
        For y = 1 To nC
            Debt = Debt + (1 - EqS) * CC(y) * (1 + Bi) ^ (nC - y)
            Equity = Equity + EqS * CC(y) * (1 + RoE) ^ (nC - y)
        Next y
        If nRet < 1 Or nRet > nOp Then nRet = nOp
        AD = Annuity(Debt, Bi, nRet)
        AE = Annuity(Equity, RoE, nOp)
        Bal = Debt
        For w = 1 To nOp
            If w > nRet Then AD = 0
            Intr = Bal * Bi
            Bal = Bal - (AD - Intr)
            Dt(nC + w) = AD + Tx / (1 - Tx) * (AD - Intr - If(w <= nDep, Debt / nDep, 0))
            Eq(nC + w) = AE + Tx / (1 - Tx) * (AE - If(w <= nDep, Equity / nDep, 0))
        Next w
    End Sub

    ''' <summary>
    ''' The level yearly sum over n years that repays P with interest at r.
    ''' </summary>
    Private Function Annuity(ByVal P As Double, ByVal r As Double, ByVal n As Integer) As Double
        If r = 0 Then Return P / n
        Return P * r / (1 - (1 + r) ^ -n)
    End Function

    ''' <summary>
    ''' Adds Unit times Ini in year t0 and Unit times Ann in each of the n - 1 years after it.
    ''' </summary>
    Private Sub Add_Charges(ByVal C() As Double, ByVal t0 As Integer, ByVal n As Integer, ByVal Ini As Double, ByVal Ann As Double, ByVal Unit As Double)
        For t As Integer = t0 To t0 + n - 1
            C(t) = C(t) + Unit * If(t = t0, Ini, Ann)
        Next t
    End Sub

    ''' <summary>
    ''' Consumables 1 to N over the nOp operating years: the initial quantity IQ and then the annual
    ''' feed AF, times Scale units and the rate, each bought AdvP years ahead.
    ''' </summary>
    Private Sub Add_Consumables(ByVal C() As Double, ByVal nC As Integer, ByVal nOp As Integer, ByVal N As Integer, ByVal IQ() As Single, ByVal AF() As Single, ByVal Rate() As Single, ByVal AdvP() As Single, ByVal Scale As Double)
        For ic As Integer = 1 To N
            Add_Charges(C, Math.Max(nC + 1 - CInt(AdvP(ic)), 1), nOp, IQ(ic) * Scale, AF(ic) * Scale, Rate(ic))
        Next ic
    End Sub

    ''' <summary>
    ''' The real rate of Rate: Rate itself when RealRates is 1, otherwise (Rate - Infl) / (1 + Infl),
    ''' floored at 0, as in the Store_Values routines.
    ''' </summary>
    Private Function Real(ByVal Rate As Single, ByVal Infl As Single) As Double
        If RealRates = 1 Then Return Rate
        If Rate > Infl Then Return (Rate - Infl) / (1 + Infl)
        Return 0
    End Function
    ''' <summary>
    ''' Marks every H2GP data category as not stored. The Check_Data_Storage routines then report
    ''' each category until it is stored again.
    ''' </summary>
    Sub Initiate_H2GP_Data_Status()

        TDStore_H2GP = False
        TSStore_H2GP = False
        CCStore_H2GP = False
        ConsCStore_H2GP = False
        BPCStore_H2GP = False
        OMCStore_H2GP = False
        DCStore_H2GP = False

    End Sub
    Sub Initiate_H2S_Data_Status()
        TDStore_H2S = False
        TSStore_H2S = False
        CCStore_H2S = False
        ConsCStore_H2S = False
        OMCStore_H2S = False
        DCStore_H2S = False
    End Sub
    Sub Initiate_H2T_Data_Status()
        TDStore_H2T = False
        TSStore_H2T = False
        CCStore_H2T = False
        ConsCStore_H2T = False
        OMCStore_H2T = False
        DCStore_H2T = False
    End Sub
    Sub Initiate_NPP_Data_Status()
        TDStore_NPP = False

        TSStore_NPP = False
        CCStore_NPP = False
        FEFCStore_NPP = False
        BEFCStore_NPP = False
        ConsCStore_NPP = False
        OMCStore_NPP = False
        DCStore_NPP = False
    End Sub

    ' Get Locale Info
    ' Substitute decimal symbol and thousand seperator symbols

    Sub setMDSettings()
        Dim result As Boolean = False
        DecimalSeperatorChanged = False
        ThousandsSeperatorChanged = False

        LCID = GetUserDefaultLCID()
        ' With a buffer size of 0, GetLocaleInfo writes nothing and returns the buffer length
        ' needed, including the terminating null.
        iRet = GetLocaleInfo(LCID, LOCALE_SDECIMAL, lpLCDataVar, 0)
        ' The buffer is filled with nulls so that the first null after the call marks where the
        ' symbol ends.
        Symbol = New String(Chr(0), iRet)
        iRet2 = GetLocaleInfo(LCID, LOCALE_SDECIMAL, Symbol, iRet)
        pos = InStr(Symbol, vbNullChar)
        ' Strips the terminator and any unused buffer, leaving only the symbol text.
        If pos > 0 Then Symbol = Left$(Symbol, pos - 1)
        ' The saved value is set only when a change is made, so restoreSettings touches only what
        ' this routine altered.
        If Symbol <> "." Then
            result = True
            old_LOCALE_SDECIMAL = Symbol
            LCID = GetUserDefaultLCID()
            Reply = MsgBox("Programme is going to make following changes:" & vbCr & vbCr & "Decimal symbol will be set to '.'" & vbCr & vbCr & "Programme will reset back after you exit.", MsgBoxStyle.Information, "Information on changes made by the programme")

            SetLocaleInfo(LCID, LOCALE_SDECIMAL, ".")
            DecimalSeperatorChanged = True
        End If

        LCID = GetUserDefaultLCID()

        iRet = GetLocaleInfo(LCID, LOCALE_STHOUSAND, lpLCDataVar, 0)

        Symbol = New String(Chr(0), iRet)
        iRet2 = GetLocaleInfo(LCID, LOCALE_STHOUSAND, Symbol, iRet)
        pos = InStr(Symbol, vbNullChar)
        If pos > 0 Then Symbol = Left$(Symbol, pos - 1)
        ' The thousands check is independent of the decimal one: either, both or neither separator
        ' may be changed.
        If Symbol <> "," Then
            result = True
            old_LOCALE_STHOUSAND = Symbol
            LCID = GetUserDefaultLCID()
            Reply = MsgBox("Programme is going to make following changes:" & vbCr & vbCr & "Digit grouping symbol to ','" & vbCr & vbCr & "Programme will reset back after you exit.", MsgBoxStyle.Information, "Information on changes made by the programme")

            SetLocaleInfo(LCID, LOCALE_STHOUSAND, ",")
            ThousandsSeperatorChanged = True
        End If
    End Sub
    ''' <summary>
    ''' Side effect: sets NoDataStored, which makes Execute_LCHG_A1 stop before calculating.
    ''' </summary>
    Sub MessageC(ByRef pt As Object, ByRef variable As String)

        Reply = MsgBox("You have not stored " & variable & " details for " + pt + " after modifying." + Chr(13) + Chr(13) + _
            "Please store the data." + Chr(13) + Chr(13) + _
            "To verify modifications and store these details user can quickely go to respective page by" + Chr(13) + _
            "clicking 'Go to' from pull down menu followed by relevant catagory of detail.", MsgBoxStyle.Information, "Warning message")
        NoDataStored = True
    End Sub
    ''' <summary>
    ''' StoreData is cleared first and set to True only on a Yes answer. Closing the box any other
    ''' way leaves it False.
    ''' </summary>
    Sub MessageD(ByRef pt As Object, ByRef variable As String)

        StoreData = False

        Reply = MsgBox(variable & " details for " + pt + " are not stored" + Chr(13) + Chr(13) + _
                        "If you have changed any data then please store the data." + Chr(13) + Chr(13) + _
                        "If you don't store data, it may result in an error" + Chr(13) + Chr(13) + _
                        "Do you want to store the data?", MsgBoxStyle.Information Or MsgBoxStyle.YesNo, "Warning message")
        If Reply = MsgBoxResult.Yes Then
            StoreData = True

        End If


    End Sub
    ''' <summary>
    ''' Information only; it sets no flags.
    ''' </summary>
    Sub MessageE(ByRef pt As Object, ByRef variable As String)

        Reply = MsgBox("If you have changed any " & variable & " details of " + pt + Chr(13) + "it is essential to update and store" + Chr(13) + "cost components of " + pt + " before clicking 'Execute'.", MsgBoxStyle.Information, "Information message")

    End Sub


    ' Restore Locale info
    Sub restoreSettings()

        ' In Visual Basic, a String compared with = Nothing is also equal when it is empty, so
        ' only a non-empty saved symbol is written back.
        If Not old_LOCALE_SDECIMAL = Nothing Then
            Reply = MsgBox("Programme is restoring Decimal Symbol.", MsgBoxStyle.Information, "Information on changes made by the programme")

            LCID = GetUserDefaultLCID()

            SetLocaleInfo(LCID, LOCALE_SDECIMAL, old_LOCALE_SDECIMAL)
        End If

        If Not old_LOCALE_STHOUSAND = Nothing Then
            Reply = MsgBox("Programme is restoring Digit grouping symbol.", MsgBoxStyle.Information, "Information on changes made by the programme")

            LCID = GetUserDefaultLCID()
            SetLocaleInfo(LCID, LOCALE_STHOUSAND, old_LOCALE_STHOUSAND)
        End If

    End Sub


    Sub Set_Help_File()

        ' The help file is expected in the HEEP_HELP folder under the application directory.
        helpfile = My.Application.Info.DirectoryPath & "\HEEP_HELP\HEEP_Help.chm"

    End Sub

    Sub Set_HelpID(ByRef HelpID As Short)

        HelpID = HelpID

        Exit Sub

    End Sub
    ''' <summary>
    ''' The codes map 1 to NPP, 2 to H2GP, 3 to H2T and 4 to H2S. This differs from the Facility
    ''' index order, where 2 is H2S and 3 is H2T. Any other value leaves pt unchanged.
    ''' </summary>
    Sub Set_Plant_Type(ByRef Iplant As Integer)

        Iplant = Iplant

        If Iplant = 1 Then

            pt = "NPP"

        End If

        If Iplant = 2 Then

            pt = "H2GP"

        End If
        If Iplant = 3 Then

            pt = "H2T"

        End If

        If Iplant = 4 Then

            pt = "H2S"

        End If

    End Sub

    ''' <summary>
    ''' Index values for the GDI GetDeviceCaps call declared below. For example, LOGPIXELSX (88)
    ''' returns the horizontal pixels per logical inch.
    ''' </summary>
    Public Enum DeviceCap
        DRIVERVERSION = 0
        TECHNOLOGY = 2
        HORZSIZE = 4
        VERTSIZE = 6
        HORZRES = 8
        VERTRES = 10
        BITSPIXEL = 12
        PLANES = 14
        NUMBRUSHES = 16
        NUMPENS = 18
        NUMMARKERS = 20
        NUMFONTS = 22
        NUMCOLORS = 24
        PDEVICESIZE = 26
        CURVECAPS = 28
        LINECAPS = 30
        POLYGONALCAPS = 32
        TEXTCAPS = 34
        CLIPCAPS = 36
        RASTERCAPS = 38
        ASPECTX = 40
        ASPECTY = 42
        ASPECTXY = 44
        SHADEBLENDCAPS = 45
        LOGPIXELSX = 88
        LOGPIXELSY = 90
        SIZEPALETTE = 104
        NUMRESERVED = 106
        COLORRES = 108
        PHYSICALWIDTH = 110
        PHYSICALHEIGHT = 111
        PHYSICALOFFSETX = 112
        PHYSICALOFFSETY = 113
        SCALINGFACTORX = 114
        SCALINGFACTORY = 115
        VREFRESH = 116
        DESKTOPVERTRES = 117
        DESKTOPHORZRES = 118
        BLTALIGNMENT = 119
    End Enum

    <DllImport("gdi32.dll")>
    Public Function GetDeviceCaps(ByVal hdc As IntPtr, ByVal nIndex As Integer) As Integer
    End Function

End Module
