' Copies the time-schedule inputs from the grids and text boxes of frmTimeSchHEEP into
' module-level period lengths and calendar years, then mirrors each value into _NPP, _H2GP, _H2S
' and _H2T copies. Store_TimeSchedule is the entry point: it runs Store_TimeSchedule_CalYrs, then
' Store_TimePeriod, then stores the refurbishment count and years, and finally sets TSStore. Each
' input follows one pattern: warn through WarnMessageA when the cell is empty or non-numeric,
' store the value when it is numeric, and otherwise fall back to a default. Because the calendar
' years are stored first, their defaults use whatever N_Const, N_Op, N_Cool and N_Decom held
' before this call.
Partial Module Module1Store

    ''' <summary>
    ''' Reads row 1, columns 0 to 6, of FGTP. The routine continues after WarnMessageA returns, so a
    ''' bad cell still ends up holding a default.
    ''' </summary>
    Public Sub Store_TimePeriod()
        With frmTimeSchHEEP
            'Data validation
            If .FGTP(1, 0).Value = Nothing _
                Or Not IsNumeric(.FGTP(1, 0).Value) Then WarnMessageA("construction period")
            'Save data
            If IsNumeric(.FGTP(1, 0).Value) Then N_Const = .FGTP(1, 0).Value
            ' Defaults for non-numeric cells are 5 for construction, 40 for operating, 4 for
            ' cooling, 0 for decommissioning, 1 for refurbishment, 2 for spent fuel cooling and 5
            ' for waste cooling.
            If Not IsNumeric(.FGTP(1, 0).Value) Then N_Const = 5
            ' All four plant copies get the same value. The two cooling periods at the end of this
            ' routine get only an _NPP copy.
            N_Const_NPP = N_Const
            N_Const_H2GP = N_Const
            N_Const_H2S = N_Const
            N_Const_H2T = N_Const
            'Data validation
            If .FGTP(1, 1).Value = Nothing _
                Or Not IsNumeric(.FGTP(1, 1).Value) Then WarnMessageA("operating period")
            'Save data
            If IsNumeric(.FGTP(1, 1).Value) Then N_Op = .FGTP(1, 1).Value
            If Not IsNumeric(.FGTP(1, 1).Value) Then N_Op = 40
            N_OP_NPP = N_Op
            N_Op_H2GP = N_Op
            N_Op_H2S = N_Op
            N_Op_H2T = N_Op
            'Data validation
            If .FGTP(1, 2).Value = Nothing _
                Or Not IsNumeric(.FGTP(1, 2).Value) Then WarnMessageA("cooling period before de-commissioning")
            'Save data
            If IsNumeric(.FGTP(1, 2).Value) Then N_Cool = .FGTP(1, 2).Value
            If Not IsNumeric(.FGTP(1, 2).Value) Then N_Cool = 4
            N_COOL_NPP = N_Cool
            N_Cool_H2GP = N_Cool
            N_Cool_H2S = N_Cool
            N_Cool_H2T = N_Cool
            'Data validation
            If .FGTP(1, 3).Value = Nothing _
                Or Not IsNumeric(.FGTP(1, 3).Value) Then WarnMessageA("de-commissioning period")
            'Save data
            If IsNumeric(.FGTP(1, 3).Value) Then N_Decom = .FGTP(1, 3).Value
            If Not IsNumeric(.FGTP(1, 3).Value) Then N_Decom = 0
            N_Decom_NPP = N_Decom
            N_Decom_H2GP = N_Decom
            N_Decom_H2S = N_Decom
            N_Decom_H2T = N_Decom
            'Data validation
            If .FGTP(1, 4).Value = Nothing _
                Or Not IsNumeric(.FGTP(1, 4).Value) Then WarnMessageA("refurbishment period")
            'Save data
            If IsNumeric(.FGTP(1, 4).Value) Then N_Refur = .FGTP(1, 4).Value
            If Not IsNumeric(.FGTP(1, 4).Value) Then N_Refur = 1
            N_Refur_NPP = N_Refur
            N_Refur_H2GP = N_Refur
            N_Refur_H2S = N_Refur
            N_Refur_H2T = N_Refur
            'Data validation
            If .FGTP(1, 5).Value = Nothing _
                Or Not IsNumeric(.FGTP(1, 5).Value) Then WarnMessageA("cooling period for spent fuel")
            'Save data
            If IsNumeric(.FGTP(1, 5).Value) Then N_SpFuelCool = .FGTP(1, 5).Value
            If Not IsNumeric(.FGTP(1, 5).Value) Then N_SpFuelCool = 2
            N_SpFuelCool_NPP = N_SpFuelCool
            'Data validation
            If .FGTP(1, 6).Value = Nothing _
                Or Not IsNumeric(.FGTP(1, 6).Value) Then WarnMessageA("cooling period for waste")
            'Save data
            If IsNumeric(.FGTP(1, 6).Value) Then N_HLWCool = .FGTP(1, 6).Value
            If Not IsNumeric(.FGTP(1, 6).Value) Then N_HLWCool = 5
            N_HLWCool_NPP = N_HLWCool
        End With
    End Sub

    ''' <summary>
    ''' The call order matters: refurbishment defaults below use Y_OpStart from the calendar years
    ''' and N_Op from the time periods, so both must already be stored.
    ''' </summary>
    Public Sub Store_TimeSchedule()
        'Input variables for time periods not involved - they all start on 'Online' year
        '(store after period start/end years)
        Call Store_TimeSchedule_CalYrs()
        '(store before number of factory refurbishments)
        Call Store_TimePeriod()
        Dim r As Short
        With frmTimeSchHEEP
            'Input variables for number of factory refurbishments:
            If .ChkRefurAllYr.CheckState = Windows.Forms.CheckState.Unchecked Then
                'Input variables for refurbishment years:
                'Validation
                If .TxtNRef.Text = Nothing _
                    Or Not IsNumeric(.TxtNRef.Text) _
                    Then WarnMessageA("number of refurbishments during operating life")
                'Save data
                If IsNumeric(.TxtNRef.Text) Then N_RefurYrs = Val(.TxtNRef.Text)
                ' A non-numeric count gives 0, so the loop below does not run and no refurbishment
                ' years are written.
                If Not IsNumeric(.TxtNRef.Text) Then N_RefurYrs = 0
                ' TxtYRef is indexed from 0, while Y_RefurYrs is filled from index 1.
                For r = 1 To N_RefurYrs
                    'Validation
                    If .TxtYRef(r - 1).Text = Nothing _
                        Or Not IsNumeric(.TxtYRef(r - 1).Text) _
                        Then WarnMessageA("refurbishment years" & vbCr & vbCr _
                        & " Programme will set refurbishment years")
                    'Save data
                    If IsNumeric(.TxtYRef(r - 1).Text) Then Y_RefurYrs(r) = Val(.TxtYRef(r - 1).Text)
                    ' Spreads the defaults evenly across the operating life using N_RefurYrs.
                    ' Example: Y_OpStart 2029, N_Op 40, N_RefurYrs 1 gives 2029 + 1 * 40 / 2 = 2049.
                    If Not IsNumeric(.TxtYRef(r - 1).Text) Then Y_RefurYrs(r) = (Y_OpStart + r * N_Op / (N_RefurYrs + 1))
                Next r
            ' When the box is checked, there is one refurbishment in every operating year after
            ' the first. For example, N_Op 40 and Y_OpStart 2029 give N_RefurYrs 39 and years 2030
            ' to 2068. In any other check state, N_RefurYrs and Y_RefurYrs keep their earlier
            ' values.
            ElseIf .ChkRefurAllYr.CheckState = CheckState.Checked Then
                N_RefurYrs = N_Op - 1
                For r = 1 To N_RefurYrs
                    Y_RefurYrs(r) = Y_OpStart + r
                Next r
            End If 'refurbishment years
            ' Only entries 1 to N_RefurYrs are copied into each plant's year array. Higher entries
            ' in those arrays are left as they were.
            N_RefurYrs_NPP = N_RefurYrs
            N_RefurYrs_H2GP = N_RefurYrs
            N_RefurYrs_H2S = N_RefurYrs
            N_RefurYrs_H2T = N_RefurYrs
            For r = 1 To N_RefurYrs
                Y_RefurYrs_NPP(r) = Y_RefurYrs(r)
                Y_RefurYrs_H2GP(r) = Y_RefurYrs(r)
                Y_RefurYrs_H2S(r) = Y_RefurYrs(r)
                Y_RefurYrs_H2T(r) = Y_RefurYrs(r)
            Next r
        End With
        ' Set only after every stored value is in place.
        TSStore = True
    End Sub

    ''' <summary>
    ''' Reads rows 1 to 5, column 1, of FGTS. Each default is built from the year stored just before
    ''' it, so the order of these blocks must be kept.
    ''' </summary>
    Public Sub Store_TimeSchedule_CalYrs()
        With frmTimeSchHEEP
            'Data validation
            If .FGTS(1, 1).Value = Nothing _
                Or Not IsNumeric(.FGTS(1, 1).Value) _
                Then WarnMessageA("year for start of construction")
            'Save data
            If IsNumeric(.FGTS(1, 1).Value) Then Y_ConsStart = .FGTS(1, 1).Value
            ' With no usable entry, construction starts in the current calendar year.
            If Not IsNumeric(.FGTS(1, 1).Value) Then Y_ConsStart = Today.Year
            Y_ConsStart_NPP = Y_ConsStart
            Y_ConsStart_H2T = Y_ConsStart
            Y_ConsStart_H2S = Y_ConsStart
            Y_ConsStart_H2GP = Y_ConsStart

            'Data validation
            If .FGTS(2, 1).Value = Nothing _
                Or Not IsNumeric(.FGTS(2, 1).Value) _
                Then WarnMessageA("year for start of operation")
            'Save data
            If IsNumeric(.FGTS(2, 1).Value) Then Y_OpStart = .FGTS(2, 1).Value
            ' For example, Y_ConsStart 2025 and N_Const 5 give 2029, so the construction period is
            ' counted inclusive of the start year.
            If Not IsNumeric(.FGTS(2, 1).Value) Then Y_OpStart = Y_ConsStart + N_Const - 1
            Y_OpStart_NPP = Y_OpStart
            Y_OpStart_H2GP = Y_OpStart
            Y_OpStart_H2S = Y_OpStart
            Y_OpStart_H2T = Y_OpStart

            'Data validation
            If .FGTS(3, 1).Value = Nothing _
                Or Not IsNumeric(.FGTS(3, 1).Value) _
                Then WarnMessageA("year for end of operation")
            'Save data
            If IsNumeric(.FGTS(3, 1).Value) Then Y_OpEnd = .FGTS(3, 1).Value
            ' For example, Y_OpStart 2029 and N_Op 40 give 2069.
            If Not IsNumeric(.FGTS(3, 1).Value) Then Y_OpEnd = Y_OpStart + N_Op
            Y_OpEnd_NPP = Y_OpEnd
            Y_OpEnd_H2GP = Y_OpEnd
            Y_OpEnd_H2S = Y_OpEnd
            Y_OpEnd_H2T = Y_OpEnd

            'Data validation
            If .FGTS(4, 1).Value = Nothing _
                Or Not IsNumeric(.FGTS(4, 1).Value) _
                Then WarnMessageA("year for start of de-commissioning")
            'Save data
            If IsNumeric(.FGTS(4, 1).Value) Then Y_DecomStart = .FGTS(4, 1).Value
            ' For example, Y_OpEnd 2069 and N_Cool 4 give 2074, which leaves a gap of N_Cool whole
            ' years between the two.
            If Not IsNumeric(.FGTS(4, 1).Value) Then Y_DecomStart = Y_OpEnd + N_Cool + 1
            Y_DecomStart_H2T = Y_DecomStart
            Y_DecomStart_H2S = Y_DecomStart
            Y_DecomStart_H2GP = Y_DecomStart
            Y_DecomStart_NPP = Y_DecomStart

            'Data validation
            If .FGTS(5, 1).Value = Nothing _
                Or Not IsNumeric(.FGTS(5, 1).Value) _
                Then WarnMessageA("year for site closure")
            'Save data
            If IsNumeric(.FGTS(5, 1).Value) Then Y_SiteClose = .FGTS(5, 1).Value
            ' For example, Y_DecomStart 2074 and N_Decom 0 give 2075.
            If Not IsNumeric(.FGTS(5, 1).Value) Then Y_SiteClose = Y_DecomStart + N_Decom + 1
            Y_SiteClose_NPP = Y_SiteClose
            Y_SiteClose_H2GP = Y_SiteClose
            Y_SiteClose_H2S = Y_SiteClose
            Y_SiteClose_H2T = Y_SiteClose
        End With
    End Sub

End Module
