' Copies user entries from two forms into module-level variables. Store_H2SDet reads the hydrogen
' storage detail grid on frmTechDetHEEP, and which variable each grid row fills depends on
' H2StoreMethod. Store_MainPage first runs Calculate_TimePeriod_Details and then
' Store_MainPage_GC. After that it calls the store routine for each facility whose Facility flag
' equals 1. Store_MainPage_GC turns percentage text boxes into fractions and copies the shared
' financial values into four per-facility sets of variables.
Option Strict Off
Option Explicit On
Imports Microsoft.Office.Interop
Partial Module Module1Store
	''' <summary>
	''' Reads column 1 of FGH2StoreDet. Each field is warned about when it is empty or non-numeric,
	''' then set to its number or to 0. A warning does not stop the routine. Capacity, power and
	''' cooling-water fields are always checked, while the other fields are only checked when
	''' OptH2StoreParam(0) is checked. An H2StoreMethod other than 0, 1 or 2 leaves every variable
	''' unchanged.
	''' </summary>
	Public Sub Store_H2SDet()
		With frmTechDetHEEP
			' Method 0 uses grid rows 0 to 4.
			If H2StoreMethod = 0 Then 'all gas above ground
				If .OptH2StoreParam(0).Checked = True Then
					' Only here does a missing value raise WarnMessageB; every other field uses
					' WarnMessageA.
					If .FGH2StoreDet(1, 0).Value = Nothing Or Not IsNumeric(.FGH2StoreDet(1, 0).Value) Then
						WarnMessageB("storage period")
					End If
				End If
				' The two If tests are independent and together cover every case. Any non-numeric
				' cell, including an empty one, ends up as 0.
				If IsNumeric(.FGH2StoreDet(1, 0).Value) Then H2StoreTime = .FGH2StoreDet(1, 0).Value
				If Not IsNumeric(.FGH2StoreDet(1, 0).Value) Then H2StoreTime = 0
				
				If .OptH2StoreParam(0).Checked = True Then
					If .FGH2StoreDet(1, 1).Value = Nothing Or Not IsNumeric(.FGH2StoreDet(1, 1).Value) Then
						WarnMessageB("storage compressor pressure")
					End If
				End If
				' The grid holds MPa and the variable holds pascals, so an entry of 2.5 becomes
				' 2,500,000.
				If IsNumeric(.FGH2StoreDet(1, 1).Value) Then H2ComPr = .FGH2StoreDet(1, 1).Value * 1000000.0 'MPa
				If Not IsNumeric(.FGH2StoreDet(1, 1).Value) Then H2ComPr = 0
				
				If .FGH2StoreDet(1, 2).Value = Nothing Or Not IsNumeric(.FGH2StoreDet(1, 2).Value) Then
					WarnMessageA("storage capacity")
				End If
				If IsNumeric(.FGH2StoreDet(1, 2).Value) Then H2StoreCap = .FGH2StoreDet(1, 2).Value
				If Not IsNumeric(.FGH2StoreDet(1, 2).Value) Then H2StoreCap = 0
				
				If .FGH2StoreDet(1, 3).Value = Nothing Or Not IsNumeric(.FGH2StoreDet(1, 3).Value) Then
					WarnMessageA("storage compressor power")
				End If
				If IsNumeric(.FGH2StoreDet(1, 3).Value) Then H2ComPower = .FGH2StoreDet(1, 3).Value
				If Not IsNumeric(.FGH2StoreDet(1, 3).Value) Then H2ComPower = 0
				
				If .FGH2StoreDet(1, 4).Value = Nothing Or Not IsNumeric(.FGH2StoreDet(1, 4).Value) Then
					WarnMessageA("cooling water requirement")
				End If
				If IsNumeric(.FGH2StoreDet(1, 4).Value) Then H2CoolWater = .FGH2StoreDet(1, 4).Value
				If Not IsNumeric(.FGH2StoreDet(1, 4).Value) Then H2CoolWater = 0
				
			ElseIf H2StoreMethod = 1 Then 'all storage liquefied
				If .OptH2StoreParam(0).Checked = True Then
					If .FGH2StoreDet(1, 0).Value = Nothing Or Not IsNumeric(.FGH2StoreDet(1, 0).Value) Then
						WarnMessageA("storage time")
					End If
				End If
				If IsNumeric(.FGH2StoreDet(1, 0).Value) Then H2StoreTime = .FGH2StoreDet(1, 0).Value
				If Not IsNumeric(.FGH2StoreDet(1, 0).Value) Then H2StoreTime = 0
				
				If .OptH2StoreParam(0).Checked = True Then
					If .FGH2StoreDet(1, 1).Value = Nothing Or Not IsNumeric(.FGH2StoreDet(1, 1).Value) Then
						WarnMessageA("energy required for liquifaction")
					End If
				End If
				If IsNumeric(.FGH2StoreDet(1, 1).Value) Then H2LiqEnergy = .FGH2StoreDet(1, 1).Value
				If Not IsNumeric(.FGH2StoreDet(1, 1).Value) Then H2LiqEnergy = 0
				
				If .OptH2StoreParam(0).Checked = True Then
					If .FGH2StoreDet(1, 2).Value = Nothing Or Not IsNumeric(.FGH2StoreDet(1, 2).Value) Then
						WarnMessageA("rate of cooling water")
					End If
				End If
				If IsNumeric(.FGH2StoreDet(1, 2).Value) Then H2CoolWaterR = .FGH2StoreDet(1, 2).Value
				If Not IsNumeric(.FGH2StoreDet(1, 2).Value) Then H2CoolWaterR = 0
				
				If .OptH2StoreParam(0).Checked = True Then
					If .FGH2StoreDet(1, 3).Value = Nothing Or Not IsNumeric(.FGH2StoreDet(1, 3).Value) Then
						WarnMessageA("boil-off rate")
					End If
				End If
				' The boil-off rate is entered as a percentage and stored as a fraction, so 0.5
				' becomes 0.005.
				If IsNumeric(.FGH2StoreDet(1, 3).Value) Then H2BOR = .FGH2StoreDet(1, 3).Value / 100.0
				If Not IsNumeric(.FGH2StoreDet(1, 3).Value) Then H2BOR = 0
				
				If .FGH2StoreDet(1, 4).Value = Nothing Or Not IsNumeric(.FGH2StoreDet(1, 4).Value) Then
					WarnMessageA("storage capacity")
				End If
				If IsNumeric(.FGH2StoreDet(1, 4).Value) Then H2StoreCap = .FGH2StoreDet(1, 4).Value
				If Not IsNumeric(.FGH2StoreDet(1, 4).Value) Then H2StoreCap = 0
				
				If .FGH2StoreDet(1, 5).Value = Nothing Or Not IsNumeric(.FGH2StoreDet(1, 5).Value) Then
					WarnMessageA("liquifaction power")
				End If
				If IsNumeric(.FGH2StoreDet(1, 5).Value) Then H2LiqPower = .FGH2StoreDet(1, 5).Value
				If Not IsNumeric(.FGH2StoreDet(1, 5).Value) Then H2LiqPower = 0
				
				If .FGH2StoreDet(1, 6).Value = Nothing Or Not IsNumeric(.FGH2StoreDet(1, 6).Value) Then
					WarnMessageA("cooling water required")
				End If
				If IsNumeric(.FGH2StoreDet(1, 6).Value) Then H2CoolWater = .FGH2StoreDet(1, 6).Value
				If Not IsNumeric(.FGH2StoreDet(1, 6).Value) Then H2CoolWater = 0
				
			ElseIf H2StoreMethod = 2 Then 'all or partialy stored as metal hydride
				If .OptH2StoreParam(0).Checked = True Then
					If .FGH2StoreDet(1, 0).Value = Nothing Or Not IsNumeric(.FGH2StoreDet(1, 0).Value) Then
						WarnMessageA("storage period")
					End If
				End If
				If IsNumeric(.FGH2StoreDet(1, 0).Value) Then H2StoreTime = .FGH2StoreDet(1, 0).Value
				If Not IsNumeric(.FGH2StoreDet(1, 0).Value) Then H2StoreTime = 0
				
				If .OptH2StoreParam(0).Checked = True Then
					If .FGH2StoreDet(1, 1).Value = Nothing Or Not IsNumeric(.FGH2StoreDet(1, 1).Value) Then
						WarnMessageA("rate of cooling water")
					End If
				End If
				If IsNumeric(.FGH2StoreDet(1, 1).Value) Then H2CoolWaterR = .FGH2StoreDet(1, 1).Value
				If Not IsNumeric(.FGH2StoreDet(1, 1).Value) Then H2CoolWaterR = 0
				
				If .OptH2StoreParam(0).Checked = True Then
					If .FGH2StoreDet(1, 2).Value = Nothing Or Not IsNumeric(.FGH2StoreDet(1, 2).Value) Then
						WarnMessageA("heating energy required")
					End If
				End If
				If IsNumeric(.FGH2StoreDet(1, 2).Value) Then HydHeatEne = .FGH2StoreDet(1, 2).Value
				If Not IsNumeric(.FGH2StoreDet(1, 2).Value) Then HydHeatEne = 0
				
				If .FGH2StoreDet(1, 3).Value = Nothing Or Not IsNumeric(.FGH2StoreDet(1, 3).Value) Then
					WarnMessageA("sotrage capacity")
				End If
				If IsNumeric(.FGH2StoreDet(1, 3).Value) Then H2StoreCap = .FGH2StoreDet(1, 3).Value
				If Not IsNumeric(.FGH2StoreDet(1, 3).Value) Then H2StoreCap = 0
				
				If .FGH2StoreDet(1, 4).Value = Nothing Or Not IsNumeric(.FGH2StoreDet(1, 4).Value) Then
					WarnMessageA("cooling water required")
				End If
				If IsNumeric(.FGH2StoreDet(1, 4).Value) Then H2CoolWater = .FGH2StoreDet(1, 4).Value
				If Not IsNumeric(.FGH2StoreDet(1, 4).Value) Then H2CoolWater = 0
				
				If .FGH2StoreDet(1, 5).Value = Nothing Or Not IsNumeric(.FGH2StoreDet(1, 5).Value) Then
					WarnMessageA("heating power required")
				End If
				If IsNumeric(.FGH2StoreDet(1, 5).Value) Then HydHeatPower = .FGH2StoreDet(1, 5).Value
				If Not IsNumeric(.FGH2StoreDet(1, 5).Value) Then HydHeatPower = 0
			End If
		End With
	End Sub
	
	''' <summary>
	''' Time-period details and the shared financial inputs are stored first, before any facility
	''' routine is called. Facility indexes 0 to 3 select NPP, H2GP, H2S and H2T, and each routine
	''' runs only when its flag is exactly 1.
	''' </summary>
	Public Sub Store_MainPage()
		Call Calculate_TimePeriod_Details()
		Call Store_MainPage_GC()
		
		If Facility(0) = 1 Then
			Call Store_MainPage_NPP()
		End If
		
		If Facility(1) = 1 Then
			Call Store_MainPage_H2GP()
		End If
		
		If Facility(2) = 1 Then
			Call Store_MainPage_H2S()
		End If
		
		If Facility(3) = 1 Then
			Call Store_MainPage_H2T()
		End If
	End Sub
	
	''' <summary>
	''' Val yields 0 for blank or non-numeric text, so an empty box gives a 0 rate rather than an
	''' error. Each rate is divided by 100, so 8 becomes 0.08; the depreciation period is kept as
	''' entered.
	''' </summary>
	Public Sub Store_MainPage_GC()
		With frmMainPage
			DiscR_R = (Val(.TxtRealDiscR.Text)) / 100
			InflR = (Val(.TxtInflR.Text)) / 100
			Eqt = (Val(.TxtEqt.Text)) / 100
			Dbt = (Val(.TxtDbt.Text)) / 100
			ROE = (Val(.TxtROE.Text)) / 100
			BorrowInt = (Val(.TxtBorrowInt.Text)) / 100
			TaxR = (Val(.TxtTaxRate.Text)) / 100
			N_Dep = Val(.TxtDepPeriod.Text)
			RealRates = .ChkRealRates.CheckState 'real/nominal rates
		End With
		' The comparisons use fractions, and a rate of exactly 0 is exempt. For example, a
		' discount of 0.02 against inflation of 0.03 shows the message, and the button pressed is
		' kept in Reply.
		If DiscR_R < InflR And DiscR_R <> 0 Then
			Reply = MsgBox("Inflation rate should be less than discount rate" & Chr(13) & "Discount Rate will be made '0'", MsgBoxStyle.Information)
		End If
		If BorrowInt < InflR And BorrowInt <> 0 Then
			Reply = MsgBox("Inflation rate should be less than Borrowing interest" & Chr(13) & "Borrowing interest will be made '0'", MsgBoxStyle.Information)
		End If
		If TaxR < InflR And TaxR <> 0 Then
			Reply = MsgBox("Inflation rate should be less than tax rate" & Chr(13) & "Tax Rate will be made '0'", MsgBoxStyle.Information)
		End If
		
		' Each facility receives its own copy of the same six values, whether or not that facility
		' is selected in Facility.
		Eqt_NPP = Eqt
		Dbt_NPP = Dbt
		ROE_NPP = ROE
		BorrowInt_NPP = BorrowInt
		TaxR_NPP = TaxR
		N_Dep_NPP = N_Dep
		
		Eqt_H2GP = Eqt
		Dbt_H2GP = Dbt
		ROE_H2GP = ROE
		BorrowInt_H2GP = BorrowInt
		TaxR_H2GP = TaxR
		N_Dep_H2GP = N_Dep
		
		Eqt_H2S = Eqt
		Dbt_H2S = Dbt
		ROE_H2S = ROE
		BorrowInt_H2S = BorrowInt
		TaxR_H2S = TaxR
		N_Dep_H2S = N_Dep
		
		Eqt_H2T = Eqt
		Dbt_H2T = Dbt
		ROE_H2T = ROE
		BorrowInt_H2T = BorrowInt
		TaxR_H2T = TaxR
		N_Dep_H2T = N_Dep
		
		' All four flags are set True on every call, after every copy has been made.
		GCStore_NPP = True
		GCStore_H2GP = True
		GCStore_H2S = True
		GCStore_H2T = True
	End Sub
End Module
