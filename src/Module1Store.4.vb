' Copies the capital-cost inputs typed into the grids of frmCapCost into module-level variables,
' substituting 0 and showing a warning through WarnMessageA wherever a cell is empty or not
' numeric. Store_FGBCCFDet handles the per-year grid FGBCCF for the plant chosen by Iplant, where
' 1 to 4 select NPP, H2GP, H2T or H2S. For the NPP it also sums each utility's yearly percentages
' and turns each sum into an amount taken from TotalCC_NPP. Store_FGCCH2SC takes the single-value
' H2S costs from FGCCC, and H2StoreMethod decides which variables receive them.
Partial Module Module1Store
    Public Sub Store_FGBCCFDet()
        With frmCapCost
            '*********************************
            'STORE NPP AGING CAPITAL COST DATA
            '*********************************
            If (Iplant = 1) Then
                ' Grid row i is construction year i + 1, stored at index i + 1 as Fill_ shows it.
                ' With Y_ConsStart_NPP = 2020 and Y_OpStart_NPP = 2025, i runs 0 to 4. If
                ' operation does not start after construction, the loop does not run and the
                ' shares keep their earlier values.
                For i As Int16 = 0 To Y_OpStart_NPP - Y_ConsStart_NPP - 1
                    ' A numeric cell is converted with CSng. Any other content, including Nothing
                    ' or DBNull, falls to the next branch, which warns and stores 0, so one bad
                    ' cell never stops the rest from being read.
                    If IsNumeric(.FGBCCF(1, i).Value) Then
                        TotalCC_Per_NPP(i + 1) = CSng(.FGBCCF(1, i).Value)
                    ElseIf IsNothing(.FGBCCF(1, i).Value) _
                        Or IsDBNull(.FGBCCF(1, i).Value) _
                        Or Not IsNumeric(.FGBCCF(1, i).Value) Then
                        ' Str puts a leading space before a positive number, so the year joins the
                        ' message as, for example, " 2020" when i = 0 and construction starts in
                        ' 2020.
                        WarnMessageA("fraction of total cost of NPP required in " & Str(i + Y_ConsStart_NPP) & " year")
                        TotalCC_Per_NPP(i + 1) = 0
                    End If
                Next
                ' The total is reset before summing, so a second call does not add to the
                ' percentages kept from the last one.
                TotalCC_Ele_Per = 0
                For i As Int16 = 0 To Y_OpStart_NPP - Y_ConsStart_NPP - 1 'ele capital cost
                    ' Grid row 2 is read only when NPPOthUtil(1) is 1, and a value of 0 clears the
                    ' year. For any other value the stored share is left as it was but is still
                    ' added to the total below.
                    If NPPOthUtil(1) = 1 Then
                        If IsNumeric(.FGBCCF(2, i).Value) Then
                            CC_Ele_Per(i + 1) = CSng(.FGBCCF(2, i).Value)
                        ElseIf IsNothing(.FGBCCF(2, i).Value) _
                           Or IsDBNull(.FGBCCF(2, i).Value) _
                           Or Not IsNumeric(.FGBCCF(2, i).Value) Then
                            WarnMessageA("fraction of total cost of electricity generating unit required in " & Str(i + Y_ConsStart_NPP) & " year")
                            CC_Ele_Per(i + 1) = 0
                        End If
                    ElseIf NPPOthUtil(1) = 0 Then
                        CC_Ele_Per(i + 1) = 0
                    End If
                    ' The sum runs over every construction year in the range. With shares of 10,
                    ' 20 and 30 the total becomes 60.
                    TotalCC_Ele_Per = TotalCC_Ele_Per + CC_Ele_Per(i + 1)
                Next
                ' The summed percentage is applied to TotalCC_NPP as it stands when this runs.
                ' With TotalCC_NPP = 1000 and a total of 60, TotalCC_Ele becomes 600.
                TotalCC_Ele = TotalCC_NPP * TotalCC_Ele_Per / 100#

                ' Desalination follows the electricity pattern, using grid row 3, the flag
                ' NPPOthUtil(2) and its own running total.
                TotalCC_Desal_Per = 0
                For i As Int16 = 0 To Y_OpStart_NPP - Y_ConsStart_NPP - 1 'desal 
                    If NPPOthUtil(2) = 1 Then
                        If IsNumeric(.FGBCCF(3, i).Value) Then
                            CC_Desal_Per(i + 1) = CSng(.FGBCCF(3, i).Value)
                        ElseIf IsNothing(.FGBCCF(3, i).Value) _
                           Or IsDBNull(.FGBCCF(3, i).Value) _
                           Or Not IsNumeric(.FGBCCF(3, i).Value) Then
                            WarnMessageA("fraction of total cost of desalination unit required in " & Str(i + Y_ConsStart_NPP) & " year")
                            CC_Desal_Per(i + 1) = 0
                        End If
                    ElseIf NPPOthUtil(2) = 0 Then
                        CC_Desal_Per(i + 1) = 0
                    End If
                    TotalCC_Desal_Per = TotalCC_Desal_Per + CC_Desal_Per(i + 1)
                Next
                ' When desalination is switched off with a flag of 0, every year is cleared, so
                ' TotalCC_Desal ends as 0.
                TotalCC_Desal = TotalCC_NPP * TotalCC_Desal_Per / 100#

                TotalCC_DH_Per = 0
                ' District heating uses grid row 4, gated by NPPOthUtil(3).
                For i As Int16 = 0 To Y_OpStart_NPP - Y_ConsStart_NPP - 1 'district heating
                    If NPPOthUtil(3) = 1 Then
                        If IsNumeric(.FGBCCF(4, i).Value) Then
                            CC_DH_Per(i + 1) = CSng(.FGBCCF(4, i).Value)
                        ElseIf IsNothing(.FGBCCF(4, i).Value) _
                           Or IsDBNull(.FGBCCF(4, i).Value) _
                           Or Not IsNumeric(.FGBCCF(4, i).Value) Then
                            WarnMessageA("fraction of total cost of district heating unit required in " & Str(i + Y_ConsStart_NPP) & " year")
                            CC_DH_Per(i + 1) = 0
                        End If
                    ElseIf NPPOthUtil(3) = 0 Then
                        CC_DH_Per(i + 1) = 0
                    End If
                    TotalCC_DH_Per = TotalCC_DH_Per + CC_DH_Per(i + 1)
                Next
                TotalCC_DH = TotalCC_NPP * TotalCC_DH_Per / 100#

                TotalCC_IH_Per = 0
                ' Industrial heating uses grid row 5, gated by NPPOthUtil(4).
                For i As Int16 = 0 To Y_OpStart_NPP - Y_ConsStart_NPP - 1 'ind heating
                    If NPPOthUtil(4) = 1 Then
                        If IsNumeric(.FGBCCF(5, i).Value) Then
                            CC_IH_Per(i + 1) = CSng(.FGBCCF(5, i).Value)
                        ElseIf IsNothing(.FGBCCF(5, i).Value) _
                           Or IsDBNull(.FGBCCF(5, i).Value) _
                           Or Not IsNumeric(.FGBCCF(5, i).Value) Then
                            WarnMessageA("fraction of total cost of ind. heating unit required in " & Str(i + Y_ConsStart_NPP) & " year")
                            CC_IH_Per(i + 1) = 0
                        End If
                    ElseIf NPPOthUtil(4) = 0 Then
                        CC_IH_Per(i + 1) = 0
                    End If
                    TotalCC_IH_Per = TotalCC_IH_Per + CC_IH_Per(i + 1)
                Next
                ' Each of the four utility amounts is derived from the same TotalCC_NPP, so
                ' together they take a share of the plant total equal to their combined
                ' percentages.
                TotalCC_IH = TotalCC_NPP * TotalCC_IH_Per / 100#
            End If

            '**********************************
            'STORE H2GP AGING CAPITAL COST DATA
            '**********************************
            If (Iplant = 2) Then
                ' The H2GP years come from grid row 1 only, using its own construction and
                ' operation start years. No utility split or amount is computed for this plant.
                For i As Int16 = 0 To Y_OpStart_H2GP - Y_ConsStart_H2GP - 1
                    If IsNumeric(.FGBCCF(1, i).Value) Then
                        TotalCC_Per_H2GP(i + 1) = CSng(.FGBCCF(1, i).Value)
                    ElseIf IsNothing(.FGBCCF(1, i).Value) _
                        Or IsDBNull(.FGBCCF(1, i).Value) _
                        Or Not IsNumeric(.FGBCCF(1, i).Value) Then
                        WarnMessageA("fraction of total cost of H2GP required in " & Str(i + Y_ConsStart_H2GP) & " year")
                        TotalCC_Per_H2GP(i + 1) = 0
                    End If
                Next
            End If

            '*********************************
            'STORE H2T AGING CAPITAL COST DATA
            '*********************************
            If (Iplant = 3) Then
                ' H2 transportation reads row 1 over its own construction span. When the operation
                ' start is not later than the construction start, the loop is skipped and the
                ' stored shares keep their earlier values.
                For i As Int16 = 0 To Y_OpStart_H2T - Y_ConsStart_H2T - 1
                    If IsNumeric(.FGBCCF(1, i).Value) Then
                        TotalCC_Per_H2T(i + 1) = CSng(.FGBCCF(1, i).Value)
                    ElseIf IsNothing(.FGBCCF(1, i).Value) _
                        Or IsDBNull(.FGBCCF(1, i).Value) _
                        Or Not IsNumeric(.FGBCCF(1, i).Value) Then
                        WarnMessageA("fraction of total cost of H2 transportation required in " & Str(i + Y_ConsStart_H2T) & " year")
                        TotalCC_Per_H2T(i + 1) = 0
                    End If
                Next
            End If

            '********************************
            'STORE H2S AGING CAPITAL COST DATA
            '********************************
            If (Iplant = 4) Then
                ' H2 storage is handled the same way as the other single-row plants, storing
                ' percentages only.
                For i As Int16 = 0 To Y_OpStart_H2S - Y_ConsStart_H2S - 1
                    If IsNumeric(.FGBCCF(1, i).Value) Then
                        TotalCC_Per_H2S(i + 1) = CSng(.FGBCCF(1, i).Value)
                    ElseIf IsNothing(.FGBCCF(1, i).Value) _
                        Or IsDBNull(.FGBCCF(1, i).Value) _
                        Or Not IsNumeric(.FGBCCF(1, i).Value) Then
                        WarnMessageA("fraction of total cost of H2 storage required in " & Str(i + Y_ConsStart_H2S) & " year")
                        TotalCC_Per_H2S(i + 1) = 0
                    End If
                Next
            End If
        End With
    End Sub

    ''' <summary>
    ''' Reads one or two cells from FGCCC according to H2StoreMethod and stores each in a variable
    ''' for that storage method. A method value other than 0, 1 or 2 stores nothing.
    ''' </summary>
    Public Sub Store_FGCCH2SC()
        ' ColN holds only the text passed to WarnMessageA.
        Dim ColN As String
        With frmCapCost
            '***********************
            'STORE H2S CONSTANT DATA
            '***********************
            If H2StoreMethod = 0 Then 'centrifugal compressor
                ' Cell (1, 0) holds a different cost for each method: compressor for 0, liquefier
                ' for 1 and hydride storage for 2.
                If IsNumeric(.FGCCC(1, 0).Value) Then
                    H2SCompCost = CSng(.FGCCC(1, 0).Value)
                ElseIf IsNothing(.FGCCC(1, 0).Value) _
                    Or IsDBNull(.FGCCC(1, 0).Value) _
                    Or Not IsNumeric(.FGCCC(1, 0).Value) Then
                    ColN = "compressor cost"
                    WarnMessageA(ColN)
                    H2SCompCost = 0
                End If
            ElseIf H2StoreMethod = 1 Then 'liquifier
                If IsNumeric(.FGCCC(1, 0).Value) Then
                    H2LiquifierCost = CSng(.FGCCC(1, 0).Value)
                ElseIf IsNothing(.FGCCC(1, 0).Value) _
                    Or IsDBNull(.FGCCC(1, 0).Value) _
                    Or Not IsNumeric(.FGCCC(1, 0).Value) Then
                    ColN = "liquifier cost"
                    WarnMessageA(ColN)
                    H2LiquifierCost = 0
                End If
            ElseIf H2StoreMethod = 2 Then 'hydride storage
                If IsNumeric(.FGCCC(1, 0).Value) Then
                    H2HydStoreCost = CSng(.FGCCC(1, 0).Value)
                ElseIf IsNothing(.FGCCC(1, 0).Value) _
                    Or IsDBNull(.FGCCC(1, 0).Value) _
                    Or Not IsNumeric(.FGCCC(1, 0).Value) Then
                    ColN = "hydride storage cost"
                    WarnMessageA(ColN)
                    H2HydStoreCost = 0
                End If
            End If

            'STORE H2S STORAGE COST
            If H2StoreMethod <> 2 Then 'for hydride method it is included in the hydride storage cost
                ' Cell (1, 1) is read only for methods 0 and 1, going to the tank cost or the
                ' dewar cost. For method 2 it is not read, and neither variable is changed.
                If H2StoreMethod = 0 Then 'centrifugal compressor
                    If IsNumeric(.FGCCC(1, 1).Value) Then
                        H2STankCost = CSng(.FGCCC(1, 1).Value)
                    ElseIf IsNothing(.FGCCC(1, 1).Value) _
                        Or IsDBNull(.FGCCC(1, 1).Value) _
                        Or Not IsNumeric(.FGCCC(1, 1).Value) Then
                        ColN = "storage tank cost"
                        WarnMessageA(ColN)
                        H2STankCost = 0
                    End If
                ElseIf H2StoreMethod = 1 Then 'liquefier
                    ' Under the liquefier method, H2STankCost is not touched, and the compressor
                    ' method likewise leaves H2DewarCost alone. Each keeps whatever value it held
                    ' before.
                    If IsNumeric(.FGCCC(1, 1).Value) Then
                        H2DewarCost = CSng(.FGCCC(1, 1).Value)
                    ElseIf IsNothing(.FGCCC(1, 1).Value) _
                        Or IsDBNull(.FGCCC(1, 1).Value) _
                        Or Not IsNumeric(.FGCCC(1, 1).Value) Then
                        ColN = "dewar cost"
                        WarnMessageA(ColN)
                        H2DewarCost = 0
                    End If
                End If
            End If
        End With
    End Sub

End Module
