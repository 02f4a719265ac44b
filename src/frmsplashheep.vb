Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class frmSplashHEEP
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Set true while TxtExRate has focus and false when it loses it, so TxtExRate_TextChanged
    ''' rebuilds the rate list only for edits made in the box.
    ''' </summary>
    Public CurExRTxt_Focus As Boolean
	
	Private Sub frmSplashHEEP_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		Dim DC As IntPtr
		' Graphics over the zero window handle gives a device context for the whole screen, whose
		' pixel width and height are passed to ScaleFactor; the context is released once both are
		' read.
		Dim G As Graphics = Graphics.FromHwnd(IntPtr.Zero)
		
		DC = G.GetHdc
		ScaleFactor(GetDeviceCaps(DC, DeviceCap.HORZRES), GetDeviceCaps(DC, DeviceCap.VERTRES))
		G.ReleaseHdc(DC)
		
		'When you draw on the designer 3-D effects don't show correctly and
		'thus form has to be resized at runtime
		Frame1.Left = (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width - Frame1.Width) * 0.5
		' Buttons and frames are centred on the primary screen width: a 200-wide button on a
		' 1024-wide screen gets Left = (1024 - 200) * 0.5 = 412. Labels and the logo are centred
		' within the width of Frame1 or FrameContact instead.
		cmdCompareCases.Left = (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width - cmdCompareCases.Width) * 0.5
		cmdQuit.Left = (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width - cmdQuit.Width) * 0.5
		cmdHelp.Left = (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width - cmdHelp.Width) * 0.5
		lblProgTitle.Left = (Frame1.Width - lblProgTitle.Width) * 0.5
		lblOwner.Left = (Frame1.Width - lblOwner.Width) * 0.5
		lblDeveloper.Left = (Frame1.Width - lblDeveloper.Width) * 0.5
		FrameContact.Left = (Frame1.Width - FrameContact.Width) * 0.5
		PicTELTERALogo.Left = (Frame1.Width - PicTELTERALogo.Width) * 0.5
		FrameCurency.Left = (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width - FrameCurency.Width) * 0.5
		lblContactTELTERA.Left = (FrameContact.Width - lblContactTELTERA.Width) * 0.5
		lblContactTELTERAName.Left = (FrameContact.Width - lblContactTELTERAName.Width) * 0.5
		lblContactTELTERAEmail.Left = (FrameContact.Width - lblContactTELTERAEmail.Width) * 0.5
		
		' The new-case button lines up with the left edge of the currency frame and the read-case
		' button with its right edge.
		cmdNewCase.Left = FrameCurency.Left
		cmdReadCase.Left = FrameCurency.Left + FrameCurency.Width - cmdReadCase.Width
		
		' Both flags start false and are set by whichever case button is pressed.
		BuildNewCase = False
		ReadCase = False
		
		'Unique part
		Call Read_Currency_Types()
		With LstCur
			Dim I As Short
			
			.Items.Add("SELECT Currency")
            For I = 1 To Ncur
                .Items.Add(CurType(I))
            Next 
			.Items.Add("ADD NEW Currency")
		End With
		
		' Rates go in without a header, so the rate for CurType(I) sits at index I - 1, one below
		' its currency in LstCur.
		With LstCurExR
			Dim I As Short
            For I = 0 To (Ncur - 1)
                .Items.Add(CurType_ExRate(I + 1))
            Next 
		End With
		
		With LstCur
			Dim I As Short
			'If Code is reading first case files created
			'with older versions of the PROGRAM then these
			'Case Files don't have a currency in the beginning
			
			If Cur = "" Or Cur Is DBNull.Value Then Cur = "USD"
            ' Setting SelectedIndex runs LstCur_SelectedIndexChanged, which records the currency;
            ' if no name equals Cur, the selection is left unchanged.
            For I = 1 To Ncur
                If Cur = CurType(I) Then .SelectedIndex = I
            Next 
		End With
		
		' Both case dialogs open in CaseFile, and reading a case writes CaseFile\Test.txt.
		If My.Computer.FileSystem.DirectoryExists(My.Application.Info.DirectoryPath & "\CaseFile") = False Then My.Computer.FileSystem.CreateDirectory(My.Application.Info.DirectoryPath & "\CaseFile")
		Call Default_DBNames()
        Set_Help_File()
	End Sub
	
	Private Sub cmdCompareCases_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCompareCases.Click
		BuildNewCase = False
		ReadCase = True
		
		CMDCaseOpen.InitialDirectory = My.Application.Info.DirectoryPath & "\CaseFile"
		CMDCaseOpen.Filter = "Case files (*.cas)|*.cas|All files (*.*)|*.*"
		CMDCaseOpen.FilterIndex = 1
		CMDCaseOpen.RestoreDirectory = True
		If CMDCaseOpen.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            CaseFileinExcelSheet = CMDCaseOpen.FileName
            Set_CaseFileName(CaseFileinExcelSheet)
			' The Read_ calls take no file argument and are interleaved with Input(1, ...) on this
			' sequential channel, so their order must match the order the sections were written,
			' or every later value is read out of place.
			FileOpen(1, CMDCaseOpen.FileName, OpenMode.Input)
			
			Dim I As Short
			
			' The first four values are the facility flags, indices 0 to 3 for NPP, H2GP, H2S and
			' H2T, each 1 when that facility's sections follow in the file.
			For I = 0 To 3
				Input(1, Facility(I))
			Next I
			Call Read_CostGen()
			Input(1, N_Dep)
			Call Read_TimeSchedule()
			
			' A flag of 1 reads that facility's sections and 0 loads its defaults; any other value
			' runs neither branch and leaves that facility's data as it was.
			If Facility(0) = 1 Then
				Call Read_TechDet_NPP()
				Call Read_CapCost_NPP()
				Call Read_FuelCost()
				Call Read_FuelCost_BE()
				Call Read_ConsumCost_NPP()
				Call Read_OMCost_NPP()
				Call Read_DecomCost_NPP()
			ElseIf Facility(0) = 0 Then 
				Call Default_TechDet_NPP()
				Call Default_CapCost_NPP()
				Call Default_FuelCost()
				Call Default_FuelCost_BE()
				Call Default_ConsumCost_NPP()
				Call Default_OMCost_NPP()
				Call Default_DecomCost_NPP()
			End If
			
			If Facility(1) = 1 Then
				Call Read_TechDet_H2GP()
				Call Read_CapCost_H2GP()
				Call Read_ConsumCost_H2GP()
				Call Read_OMCost_H2GP()
				Call Read_DecomCost_H2GP()
			ElseIf Facility(1) = 0 Then 
				Call Default_TechDet_H2GP()
				Call Default_CapCost_H2GP()
				Call Default_ConsumCost_H2GP()
				Call Default_OMCost_H2GP()
				Call Default_DecomCost_H2GP()
			End If
			
			If Facility(2) = 1 Then
				Call Read_TechDet_H2S()
				Call Read_CapCost_H2S()
				Call Read_ConsumCost_H2S()
				Call Read_OMCost_H2S()
				Call Read_DecomCost_H2S()
			ElseIf Facility(2) = 0 Then 
				Call Assign_Default_Values_H2S()
			End If
			
			If Facility(3) = 1 Then
				Call Read_TechDet_H2T()
				Call Read_CapCost_H2T()
				Call Read_ConsumCost_H2T()
				Call Read_OMCost_H2T()
				Call Read_DecomCost_H2T()
			ElseIf Facility(3) = 0 Then 
				Call Assign_Default_Values_H2T()
			End If
			
			' The H2GP by-product costs are read after every facility section, so they come last
			' in the file.
			If Facility(1) = 1 Then
				Call Read_ByProdCost_H2GP()
			ElseIf Facility(1) = 0 Then 
				Call Default_ByProdCost_H2GP()
			End If
			
			' FileClose is given an array holding only channel 1, so only that channel is closed.
			Dim File(0) As Integer
			File(0) = 1
			FileClose(File)
			
			MDIMainHEEP.Text = "HEEP [Working file:" & CMDCaseOpen.FileName & "]"
			MDIMainHEEP.Show()
			frmMainPage.Show()
			' Results are computed only after every section has been read, from the page the case
			' fills, and shown there, as its Quick estimate does.
			frmMainPage.CmdQuickEst.PerformClick()
			
		End If
		' Runs on cancel too, so the start window closes even when no case is opened.
		Me.Close()
	End Sub
	
	''' <summary>
	''' Shows topic ID 2 from helpfile.
	''' </summary>
	Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHelp.Click
        'Call help topic
        Help.ShowHelp(Me, helpfile, HelpNavigator.TopicId, "2")
	End Sub
	
	Private Sub cmdNewCase_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNewCase.Click
		BuildNewCase = True
		ReadCase = False
        CaseFileinExcelSheet = CMDCaseOpen.FileName
        Set_CaseFileName(CaseFileinExcelSheet)

        If BuildNewCase Then
            ''Cost Generic
            If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\GC_Default.dbf") Then
                ' Generic cost and time schedule start from the default files beside the program;
                ' a missing file only warns, and the case still opens with whatever those sections
                ' already hold.
                FileOpen(1, My.Application.Info.DirectoryPath & "\GC_Default.dbf", OpenMode.Input)
                Call Read_CostGen()
                Dim Arr() As Integer = {1}
                FileClose(Arr)
            Else
                'File Not Found
                Reply = MsgBox("File not found.", MsgBoxStyle.Exclamation, "Information")
            End If
            ''Time Schedule
            If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\TS_Default.dbf") Then
                FileOpen(1, My.Application.Info.DirectoryPath & "\TS_Default.dbf", OpenMode.Input)
                Call Read_TimeSchedule()
                Dim Arr() As Integer = {1}
                FileClose(Arr)
            Else
                'File Not Found
                Reply = MsgBox("File not found.", MsgBoxStyle.Exclamation, "Information")
            End If
            ' The currency check comes after the defaults are read, so an unset currency keeps
            ' this window open and a later click reads the default files again.
            If Cur = "" Or Cur Is DBNull.Value Then
                Reply = MsgBox("You have not selected the currency." & vbNewLine & "Please select the currency", MsgBoxStyle.Critical)
                Exit Sub
            End If
            MDIMainHEEP.Show()
            frmMainPage.Show()
            Me.Close()
        End If
	End Sub
	
	Private Sub cmdQuit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdQuit.Click
        restoreSettings()
        Me.Close()
	End Sub
	
	Private Sub cmdReadCase_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReadCase.Click
		BuildNewCase = False
		ReadCase = True
		
		CMDCaseOpen.InitialDirectory = My.Application.Info.DirectoryPath & "\CaseFile"
		CMDCaseOpen.Filter = "Case files (*.cas)|*.cas|All files (*.*)|*.*"
		CMDCaseOpen.FilterIndex = 1
		CMDCaseOpen.RestoreDirectory = True
		If CMDCaseOpen.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            CaseFileinExcelSheet = CMDCaseOpen.FileName
            Set_CaseFileName(CaseFileinExcelSheet)
			' Channel 1 is read in the same order as in cmdCompareCases, but here every facility
			' first gets defaults, so a flag other than 0 or 1 still leaves defaults in place.
			FileOpen(1, CMDCaseOpen.FileName, OpenMode.Input)
			
			Dim I As Short
			For I = 0 To 3
				Input(1, Facility(I))
			Next I
			Call Read_CostGen()
			Input(1, N_Dep)
			Call Read_TimeSchedule()
			'** NEW: Default data has been input into the DB Directory for all 4 possible facilities
			'**         ... so assign default values (values can later be changed if required)
			Call Assign_Default_Values_NPP()
			' Defaults for all four facilities are set once the general values and time schedule they copy
			' are read, so reads afterwards replace only the facilities present in the file.
			Call Assign_Default_Values_H2GP()
			Call Assign_Default_Values_H2S()
			Call Assign_Default_Values_H2T()
			
			If Facility(0) = 1 Then
				Call Read_TechDet_NPP()
				Call Read_CapCost_NPP()
				Call Read_FuelCost()
				Call Read_FuelCost_BE()
				Call Read_ConsumCost_NPP()
				Call Read_OMCost_NPP()
				Call Read_DecomCost_NPP()
			ElseIf Facility(0) = 0 Then 
				Call Default_TechDet_NPP()
				Call Default_CapCost_NPP()
				Call Default_FuelCost()
				Call Default_FuelCost_BE()
				Call Default_ConsumCost_NPP()
				Call Default_OMCost_NPP()
				Call Default_DecomCost_NPP()
			End If
			
			If Facility(1) = 1 Then
				Call Read_TechDet_H2GP()
				Call Read_CapCost_H2GP()
				Call Read_ConsumCost_H2GP()
				Call Read_OMCost_H2GP()
				Call Read_DecomCost_H2GP()
			ElseIf Facility(1) = 0 Then 
				Call Default_TechDet_H2GP()
				Call Default_CapCost_H2GP()
				Call Default_ConsumCost_H2GP()
				Call Default_OMCost_H2GP()
				Call Default_DecomCost_H2GP()
			End If
			
			If Facility(2) = 1 Then
				Call Read_TechDet_H2S()
				Call Read_CapCost_H2S()
				Call Read_ConsumCost_H2S()
				Call Read_OMCost_H2S()
				Call Read_DecomCost_H2S()
			ElseIf Facility(2) = 0 Then 
				Call Assign_Default_Values_H2S()
			End If
			
			If Facility(3) = 1 Then
				Call Read_TechDet_H2T()
				Call Read_CapCost_H2T()
				Call Read_ConsumCost_H2T()
				Call Read_OMCost_H2T()
				Call Read_DecomCost_H2T()
			ElseIf Facility(3) = 0 Then 
				Call Assign_Default_Values_H2T()
			End If
			
			If Facility(1) = 1 Then
				Call Read_ByProdCost_H2GP()
			ElseIf Facility(1) = 0 Then 
				Call Default_ByProdCost_H2GP()
			End If
			
			Dim File(0) As Integer
			File(0) = 1
			FileClose(File)
			
			MDIMainHEEP.Text = "HEEP [Working file:" & CMDCaseOpen.FileName & "]"
			MDIMainHEEP.Show()
			frmMainPage.Show()
			
			Dim FileNum(0) As Integer
			FileNum(0) = 1
			FileClose(FileNum)
			
			'Experiment to see if there is a file write in N_Deployement failure.
			'Option, file could be read as 3837 items and compared to the theoretical generated file from the .cas file
			'Rather than printing to a test file then use Greplines to isolate the data on a sensitivity line instead
			'create the original file written 10 times instead
			FileOpen(2, My.Application.Info.DirectoryPath & "\CaseFile\Test.txt", OpenMode.Output, OpenAccess.Write)
			
			' Values passed together to PrintLine go on one line in separate print zones, so
			' Test.txt groups values line by line as they are written here.
			For I = 0 To 3
				PrintLine(2, Facility(I))
			Next I
			PrintLine(2, DummyS)
			PrintLine(2, InflR, DiscR_R)
			PrintLine(2, Eqt, Dbt, ROE)
			PrintLine(2, BorrowInt)
			PrintLine(2, TaxR)
			PrintLine(2, N_Dep)
			PrintLine(2, N_Const, N_Op, N_Cool, N_Decom)
			PrintLine(2, N_SpFuelCool, N_HLWCool)
			PrintLine(2, N_Refur, N_RefurYrs)
			' One line per refurbishment year, from 1 to N_RefurYrs; with N_RefurYrs = 0 the loop
			' writes nothing.
			For I = 1 To N_RefurYrs
				PrintLine(2, Y_RefurYrs(I))
			Next I
			PrintLine(2, Y_ConsStart)
			PrintLine(2, ReactorType)
			PrintLine(2, ReactorClass)
			PrintLine(2, NU_NPP)
			PrintLine(2, Power_Th, Efficiency_NPP, CapFactor_NPP, AvailFactor_NPP, PowerThforH2Gen)
			PrintLine(2, EleGrid, DesalWater, DisHeat, IndHeat)
			' Print leaves the line open for the first three utilities and PrintLine ends it after
			' the fourth, so all four share one line.
			For I = 1 To 4
				If I < 4 Then Print(2, NPPOthUtil(I))
				If I = 4 Then PrintLine(2, NPPOthUtil(I))
			Next I

			' Only channel 2 is closed here; channel 1 was closed before the write.
			FileClose(2)
		End If
		Me.Close()
	End Sub
	
	''' <summary>
	''' Writes the currency list to CurList.dbf only when that file already exists and the user
	''' agrees to overwrite; with no such file, nothing is written.
	''' </summary>
	Private Sub CmdUpCurList_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdUpCurList.Click
		
		'If File of File not already there then STOP running the code
		If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\CurList.dbf") Then
            Reply = MsgBox("Data file already exists." & vbNewLine & "Do you want to overwrite?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question)
			If Reply = MsgBoxResult.No Then
				Exit Sub
			End If

            FileOpen(1, My.Application.Info.DirectoryPath & "\CurList.dbf", OpenMode.Output)
			' The count leaves out the header and add entries, so five items give 3, followed by
			' the names at indices 1 to 3. Every entry of LstCurExR follows, so rates typed into
			' TxtExRate are saved as shown rather than taken from CurType_ExRate.
			PrintLine(1, LstCur.Items.Count - 2)
            For I As Short = 1 To (LstCur.Items.Count - 2)
                PrintLine(1, LstCur.Items(I).ToString)
            Next
            For I As Short = 0 To (LstCurExR.Items.Count - 1)
                PrintLine(1, LstCurExR.Items(I).ToString)
            Next
			FileClose(1)
		End If
	End Sub
	
	Private Sub LstCur_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LstCur.Click
		
	End Sub
	
	Private Sub LstCur_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LstCur.SelectedIndexChanged
		Dim Str As String
		Dim F As Single
		
		With LstCur
            ' Only the last entry, the add entry, prompts for a new currency; the index-0 test
            ' keeps a one-item list from treating its header as the add entry.
            If (.SelectedIndex <> 0) AndAlso (.SelectedIndex = (.Items.Count - 1)) Then
                lblCur.Text = ""
                Str = InputBox("Enter New Currency")
                If (Str <> "") And ((Str Is DBNull.Value) = False) Then
                    ' The name takes the next free slot, so CurType(Ncur) and CurType_ExRate(Ncur)
                    ' keep lining up with the list indices.
                    Ncur = Ncur + 1
                    CurType(Ncur) = Str
lblCurExR:
                    ' Val turns blank, cancelled or non-numeric input into 0, so such answers loop
                    ' back through the label until a non-zero rate is given; an answer of 1.1
                    ' stores 1.1 USD per unit.
                    F = Val(InputBox("Enter USD corresponding to 1 " & Str))
                    If F = 0 Then
                        Reply = MsgBox("Currency exchange rate cannot be '0'." & vbNewLine & "Please enter non-zero value", MsgBoxStyle.Critical)
                        GoTo lblCurExR
                    End If
                    CurType_ExRate(Ncur) = F
                    ' Both lists are rebuilt from the arrays, so the new currency appears just
                    ' before the add entry and its rate sits one index lower in LstCurExR.
                    .Items.Clear()

                    For I As Short = LstCurExR.Items.Count - 1 To 0 Step -1
                        LstCurExR.Items.RemoveAt(I)
                    Next
                    .Items.Add("SELECT Currency")
                    For I As Short = 1 To Ncur
                        .Items.Add(CurType(I))
                        LstCurExR.Items.Add(CurType_ExRate(I))
                    Next 
                    .Items.Add("ADD NEW Currency")

                    ' Selecting the new name re-enters this handler for an ordinary index, which
                    ' sets and stores the currency; the outer pass then does the same again. A
                    ' duplicate name ends on its last match.
                    For I As Short = 1 To Ncur
                        If .Items(I).ToString = Str Then .SelectedIndex = I
                    Next
                Else
                    ' With no name given, the header is selected again in place of "ADD NEW
                    ' Currency", whose index has no rate; that pass warns and stores.
                    .SelectedIndex = 0
                    Exit Sub
                End If
            End If
            Set_Currency_Type()
        End With
		
		Call Store_cur()
	End Sub
	
	Private Sub TxtExRate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtExRate.GotFocus
        CurExRTxt_Focus = True
    End Sub
	
	Private Sub TxtExRate_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtExRate.TextChanged
        If CurExRTxt_Focus = True Then
            ' LstCurExR is rebuilt from CurType_ExRate, with the typed text in place of the
            ' selected currency's rate; with the second currency selected (index 2), slot 1 gets
            ' the typed text.
            For I As Short = (LstCurExR.Items.Count - 1) To 0 Step -1
                LstCurExR.Items.RemoveAt(I)
            Next
            ' Count - 3 stops at the last currency, giving one slot per currency between the
            ' header and the add entry.
            For I As Short = 0 To (LstCur.Items.Count - 3)
                If I = (LstCur.SelectedIndex - 1) Then
                    LstCurExR.Items.Add(TxtExRate.Text)
                Else
                    LstCurExR.Items.Add(CurType_ExRate(I + 1))
                End If
            Next
            ' With the header selected (index 0), this sets -1, leaving no rate selected.
            LstCurExR.SelectedIndex = (LstCur.SelectedIndex - 1)
        End If
	End Sub
	
	Private Sub TxtExRate_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtExRate.Enter
		
		
	End Sub
	
	Private Sub TxtExRate_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtExRate.Leave
	End Sub
	
    ''' <summary>
    ''' Clearing the flag makes TxtExRate_TextChanged ignore text set while the box is not focused.
    ''' </summary>
    Private Sub TxtExRate_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtExRate.LostFocus
        CurExRTxt_Focus = False
    End Sub
End Class
