' Event handlers for the main page form. They draw a sample pie chart, move between the program's
' forms, open help topics, toggle an overlay picture, run the quick estimate, export an Excel
' report, build the sensitivity-study panel at run time, store the case, and react to edits and
' clicks in the hydrogen generation and storage detail grids. Many handlers work through shared
' state kept outside this file (TableOK, Reply, XlLoaded, SAKey and the per-plant Store flags) and
' through helpers such as Check_Table_Data, Store_MainPage and Set_Plant_Type. A common order is
' to validate the tables, copy form values with Store_MainPage, and then either compute or open
' another form and close this one. Controls created at run time are kept in form fields so that a
' later click can find, remove and dispose them.
Option Strict Off
Option Explicit On

Partial Public Class frmMainPage
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Draws a fixed four-slice pie of 20, 15, 20 and 45 percent, which sum to 100, straight onto
    ''' GroupBox1 through CreateGraphics. It is not a Paint handler, so the drawing lasts only until
    ''' the group box next repaints.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim PercArray(3) As Integer
        Dim ColorArray(3) As System.Drawing.Color
        Dim MyGraph As System.Drawing.Graphics
        Dim TempStart As Single
        Dim PieLoc As System.Drawing.Point
        Dim PieSize As System.Drawing.Size
        Dim i As Short

        PercArray(0) = 20
        PercArray(1) = 15
        PercArray(2) = 20
        PercArray(3) = 45

        ColorArray(0) = System.Drawing.Color.Blue
        ColorArray(1) = System.Drawing.Color.Green
        ColorArray(2) = System.Drawing.Color.Red
        ColorArray(3) = System.Drawing.Color.Magenta
        MyGraph = GroupBox1.CreateGraphics
        ' The pie's bounding rectangle is inset 5% from the top-left and takes 90% of the box,
        ' leaving a 5% margin on every side. For example, a 200 x 100 group box gives location
        ' (10, 5) and size (180, 90). Because Option Strict is Off, the Double products are
        ' converted to Integer implicitly.
        PieLoc = New System.Drawing.Point(GroupBox1.Width * 0.05, GroupBox1.Height * 0.05)
        PieSize = New System.Drawing.Size(GroupBox1.Width * 0.9, GroupBox1.Height * 0.9)
        GroupBox1.Visible = True
        ' TempStart holds the running total of percentages drawn so far, and each slice starts
        ' where the previous one ended.
        TempStart = 0
        For i = 0 To 3
            Using PieBrush As New System.Drawing.SolidBrush(ColorArray(i))
                ' Percentages are turned into degrees by multiplying by 360/100. Traced: slice 0
                ' starts at 0 and sweeps 72, slice 1 starts at 72 and sweeps 54, slice 2 starts at
                ' 126 and sweeps 72, and slice 3 starts at 198 and sweeps 162, ending at exactly
                ' 360.
                MyGraph.FillPie(PieBrush, New Rectangle(PieLoc, PieSize), CSng(TempStart * 360 / 100), CSng(PercArray(i) * 360 / 100))
            End Using
            TempStart = TempStart + PercArray(i)
        Next i
        ' The Graphics object from CreateGraphics belongs to this method, so it is disposed once
        ' all slices are drawn.
        MyGraph.Dispose()
    End Sub
    Private Sub CmdAdvIP_TP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAdvIP_TP.Click
        ' The form's values are stored before the next form is shown and this one is closed, so
        ' the entries are not lost with the form.
        Store_MainPage()
        frmTimeSchHEEP.Show()
        Me.Close()
    End Sub

    Private Sub CmdGoPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdGoPrevious.Click
        ' GoBack is set before the MDI parent is closed, so any code that runs during that close
        ' already sees it True.
        frmSplashHEEP.Show()
        Initialise_MainPage()
        GoBack = True
        MDIMainHEEP.Close()
    End Sub

    Private Sub cmdGoUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGoUp.Click
        ' Only the first results option leads to a redraw; with any other option checked, the
        ' click does nothing.
        If OptRes(0).Checked Then
            PlotLevel1()
        End If
    End Sub
    Private Sub cmdHlpFin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHlpFin.Click
        ' The three help buttons open the same help file at a fixed topic id and differ only in
        ' that id.
        Help.ShowHelp(Me, helpfile, HelpNavigator.TopicId, "3116")
    End Sub
    Private Sub cmdHlpRes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHlpRes.Click
        Help.ShowHelp(Me, helpfile, HelpNavigator.TopicId, "8")
    End Sub
    Private Sub cmdHlpTP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHlpTP.Click
        Help.ShowHelp(Me, helpfile, HelpNavigator.TopicId, "3115")
    End Sub
    Private Sub CmdPicRep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdPicRep.Click
        ' The button has three states. With no picture box yet, one is created; with a visible
        ' one, it is torn down; with one that exists but is hidden, it is only redrawn by
        ' Show_PicRep.
        If PicRep IsNot Nothing Then
            If PicRep.Visible = True Then
                'Remove Picture box from screen and declare its memory free
                PicRep.Image = Nothing
                Me.Controls.Remove(PicRep)
                PicRep.Dispose()
                ' The image reference is cleared before BMP is disposed, and the Graphics drawing
                ' on BMP is disposed before BMP itself. Setting PicRep to Nothing makes the next
                ' click take the creation branch.
                PicRepGraph.Dispose()
                BMP.Dispose()
                PicRep = Nothing
                CmdPicRep.Text = "View Pictorial Representation"
            Else
                Show_PicRep()
            End If
        ElseIf PicRep Is Nothing Then
            'Here pictire box has not yet been created
            PicRep = New PictureBox
            Me.Controls.Add(PicRep)
            PicRep.Visible = True
            PicRep.BringToFront()
            CmdPicRep.Text = "Close Pictorial Representation"
            ' The button is brought to the front after the picture box, so it stays clickable on
            ' top of the overlay.
            CmdPicRep.BringToFront()

            ' The bitmap is 1024 x 768 scaled by SFH and SFV. For example, scale factors of 1.25
            ' give a 1280 x 960 bitmap.
            BMP = New Drawing.Bitmap(CInt(1024 * SFH), CInt(768 * SFV))

            'Bitmap has been created
            PicRepGraph = Drawing.Graphics.FromImage(BMP)

            'Picture box has been defined on primary Window
            PicRep.Left = 0
            ' The overlay sits 2 pixels below FrameFacilitySelection and is as tall as the form
            ' less 50 scaled pixels.
            PicRep.Top = FrameFacilitySelection.Top + FrameFacilitySelection.Height + 2
            PicRep.Width = CInt(1024 * SFH)
            PicRep.Height = Me.Height - CInt(50 * SFV)
            ' Show_PicRep is called last, once the bitmap, its Graphics and the box's bounds all
            ' exist.
            Show_PicRep()
        End If
    End Sub
    Private Sub CmdQuickEst_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdQuickEst.Click
        ' SAKey is cleared on every click, including when the table check then fails.
        SAKey = False
        'Check for entries in table at while leveling (Data Entry)
        Check_Table_Data()

        If TableOK Then ' a table variable
            With Me
                ' The construction period is capped at 10. For example, an entry of 12 shows the
                ' warning and the text becomes "10".
                If CDbl(.TxtTPConst.Text) > 10 Then
                    Reply = MsgBox("You have entered construction period more than 10." + Chr(13) + _
                                "Construction period should be less than or equal to 10." + Chr(13) + _
                                "Programme will reset construction period to 10 years only.", , "Warning message .....")
                    .TxtTPConst.Text = "10"
                End If
                ' The operating period is capped at 100 - N_Cool - N_Decom. For example, with
                ' N_Cool = 5 and N_Decom = 10 the cap is 85, and an entry of 90 is reset. Str puts
                ' a leading space before positive numbers, so the box then reads " 85".
                If CDbl(.TxtTPOp.Text) > 100 - N_Cool - N_Decom Then
                    Reply = MsgBox("You have entered operating period more than " + Str(100 - N_Cool - N_Decom) + _
                              Chr(13) + "Operating period should be less than or equal to " + _
                              Str(100 - N_Cool - N_Decom) + Chr(13) + "Programme will reset operating period to " + Str(100 - N_Cool - N_Decom) + " years only.", , "Warning message .....")
                    .TxtTPOp.Text = Str(100 - N_Cool - N_Decom)
                End If
            End With

            'Check for entries in table at while leveling (Data Entry)
            Store_MainPage()
            Execute_LCHG_A1()
        ElseIf Not TableOK Then

            Reply = MsgBox("Please check data entered in the tables", MsgBoxStyle.Critical)
            ' Leaving here keeps RunPostProcessing from running when the tables fail the check.
            Exit Sub
        End If
        RunPostProcessing()

    End Sub
    Private Sub cmdReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReport.Click
        Dim misValue As Object = System.Reflection.Missing.Value
        Dim ResFileExcelName As String = ""

        ' The ResFile folder under the application directory is created on demand, because both
        ' branches below use it as the report location.
        If Not My.Computer.FileSystem.DirectoryExists((My.Application.Info.DirectoryPath & "\ResFile\")) Then
            My.Computer.FileSystem.CreateDirectory((My.Application.Info.DirectoryPath & "\ResFile\"))
        End If
        Reply = MsgBox("It is recommended to store the case before you generate report" + Chr(13) + _
                        Chr(13) + "Do you want to store the case?", MsgBoxStyle.YesNo Or MsgBoxStyle.Information, "Warning message")

        ' On Yes, the case is stored first and the report takes its name from the stored case
        ' file, which is also kept in CaseFileInExcelSheet.
        If Reply = MsgBoxResult.Yes Then
            'Store the case into cas file
            Call StoreCase()

            'Here the case has been stored and Filename and 
            'Path has been seen in CMDCaseSave.

            'Following line will allow user to get the name of the Res file 
            'with the same name as that of CAse file name

            Dim CaseFileNameWithExt As String = System.IO.Path.GetFileName(CMDCaseSave.FileName)
            ' The report name is the case file name without its folder and its ".cas" ending.
            ' For example,
            ' "<app>\CaseFile\Run1.cas" gives "Run1", so the report is "<app>\ResFile\Run1.xlsx".
            ' The same holds for a case stored in any other folder.
            Dim CaseFileNameWOExt As String = System.IO.Path.GetFileNameWithoutExtension(CaseFileNameWithExt)
            ResFileExcelName = My.Application.Info.DirectoryPath & "\ResFile\" & CaseFileNameWOExt & ".xlsx"

            CaseFileInExcelSheet = CMDCaseSave.FileName
        ElseIf Reply = MsgBoxResult.No Then
            ' On No, the same CMDCaseSave dialog is set up again for .xlsx files, so the user can
            ' pick the report name and folder.
            MsgBox("You have to provide file name and its location for report" + Chr(13) + _
                   Chr(13) + "Default location is: " + Chr(13) + _
                    My.Application.Info.DirectoryPath & "\ResFile\", MsgBoxStyle.Information, "Information")
            ' The error handler is set only on this branch. From here on, any run-time error in
            ' the rest of the procedure jumps to Error1.
            On Error GoTo Error1

            CMDCaseSave.InitialDirectory = (My.Application.Info.DirectoryPath & "\ResFile")
            CMDCaseSave.Filter = "Result files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
            CMDCaseSave.FilterIndex = 1
            CMDCaseSave.RestoreDirectory = True
            ' The overwrite prompt is off while choosing a report file and is set back to True
            ' right after the dialog closes.
            CMDCaseSave.OverwritePrompt = False
            If CMDCaseSave.ShowDialog = Windows.Forms.DialogResult.OK Then
                ResFileExcelName = CMDCaseSave.FileName
            End If
            CMDCaseSave.OverwritePrompt = True
        End If
        xlWorkBook = xlApp.Workbooks.Add(misValue)
        ' XlLoaded is True only while the workbook is open around Generate_Excel_Report, and is
        ' cleared again after Quit.
        XlLoaded = True
        Generate_Excel_Report()
        xlWorksheet.SaveAs(ResFileExcelName)

        xlWorkBook.Close()
        xlApp.Quit()
        XlLoaded = False
' Normal flow also falls through to this label. Err.Number is then 0, so no message appears, but
' xlApp.Quit runs a second time and XlLoaded is cleared again.
Error1:
        If Err.Number <> 0 Then MsgBox("Report could not be generated." + Chr(13) + Err.Description, MsgBoxStyle.Critical, "Error message")
        xlApp.Quit()

        XlLoaded = False
    End Sub

    Private Sub CmdSensitivity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSensitivity.Click
        ' The button's text is the toggle state. Any text other than these two exact strings
        ' matches neither branch, and the click does nothing.
        If CmdSensitivity.Text = "Show Reference Case" Then
            CmdSensitivity.Text = "Study parameter sensitivity"
            ' The panel is removed and disposed here. The next toggle builds a fresh panel with new
            ' controls.
            Me.Controls.Remove(FrameSensitivityParameters)
            ' The child controls below are reparented to this panel, so disposing the panel
            ' disposes them with it.
            FrameSensitivityParameters.Dispose()
        ElseIf CmdSensitivity.Text = "Study parameter sensitivity" Then
            FrameSensitivityParameters = New System.Windows.Forms.GroupBox
            Me.Controls.Add(FrameSensitivityParameters)

            ' The panel is laid over FrameFacilitySelection, with the same left, top and width,
            ' and is tall enough to also cover FrameDetails(1). The 0 * SFH term adds nothing to
            ' the width.
            FormatControl(FrameSensitivityParameters, FrameFacilitySelection.Left, CShort(FrameFacilitySelection.Width + 0 * SFH), FrameFacilitySelection.Top, FrameFacilitySelection.Height + FrameDetails(1).Height, "Tahoma", 11.75, 1, 3)
            FrameSensitivityParameters.Visible = True
            FrameSensitivityParameters.BringToFront()

            FrameSensitivityParameters.Text = "Sensitivity of parameters"

            'Label 1
            LblParameters = New System.Windows.Forms.Label
            Me.Controls.Add(LblParameters)
            ' Each child is first added to the form and then reparented. Setting Parent moves the
            ' control out of the form's collection and into the panel's.
            LblParameters.Parent = Me.FrameSensitivityParameters
            FormatControl(LblParameters, 8, 268, 36, 36, "Arial", 10.25, 1, 3)
            LblParameters.Text = "Select Parameter for Senstivity Study"
            LblParameters.ForeColor = System.Drawing.SystemColors.HotTrack
            LblParameters.Visible = True
            '-----------------------------------------------------------------
            'List of parameters
            LstParameters = New System.Windows.Forms.ListBox
            Me.Controls.Add(LstParameters)
            LstParameters.Parent = Me.FrameSensitivityParameters
            ' The parameter list sits 6 pixels below its label.
            FormatControl(LstParameters, 8, 324, LblParameters.Top + LblParameters.Height + 6, 72, "Arial", 10.25, 0, 3)
            LstParameters.ForeColor = System.Drawing.SystemColors.ControlText
            LstParameters.Items.Clear()
            ' Four parameters are always listed; the rest depend on the Facility flags and energy
            ' values. As a result, the number and order of items vary between cases, and an item's
            ' index does not identify the same parameter in every case.
            LstParameters.Items.Add("Discount Rate")
            LstParameters.Items.Add("Borrowing Interest Rate")
            LstParameters.Items.Add("Equity")
            LstParameters.Items.Add("Construction Period")
            If Facility(1) = 1 And PowerTh_H2GP > 0 Then LstParameters.Items.Add("Heat required for H2 Generation")
            If Facility(1) = 1 And PowerEforH2Gen > 0 Then LstParameters.Items.Add("Electricity required for H2 Generation")
            If Facility(0) = 1 Then LstParameters.Items.Add("Overnight Capital Cost of NPP")
            If Facility(1) = 1 Then LstParameters.Items.Add("Overnight Capital Cost of H2GP")
            If Facility(2) = 1 Then LstParameters.Items.Add("Overnight Capital Cost of H2S")
            If Facility(3) = 1 Then LstParameters.Items.Add("Overnight Capital Cost of H2T")

            If NFT = 1 Then LstParameters.Items.Add("Annual fuel feed of NPP")
            ' The NPP fuel cost is offered only when NFT is 1 and all three FCProcess(1, k)
            ' entries are zero.
            If NFT = 1 And FCProcess(1, 1) = 0 And FCProcess(1, 2) = 0 And FCProcess(1, 3) = 0 Then LstParameters.Items.Add("Fuel cost of NPP")
            'Calculate cost of Power for H2GP, H2S and H2T
            Dim POEPOption As Boolean = False
            ' Bought-in electricity is assumed when H2GPLoc is 1. When H2GPLoc is 0, it is assumed
            ' when the growing demand exceeds NPP output. For example, with Power_E = 100 and
            ' NU_NPP = 0.9 the supply is 90. A generation demand of (70 + 10) x 1.0 = 80 does not
            ' exceed it, but adding H2S_TotalEnergy_E = 15 gives 95, which does.
            If H2GPLoc = 1 Then POEPOption = True
            If H2GPLoc = 0 Then
                If (PowerEforH2Gen + PowerE_NonProcess) * NU_H2GP > Power_E * NU_NPP Then POEPOption = True
                If (PowerEforH2Gen + PowerE_NonProcess) * NU_H2GP + H2S_TotalEnergy_E > Power_E * NU_NPP Then POEPOption = True
                If (PowerEforH2Gen + PowerE_NonProcess) * NU_H2GP + H2S_TotalEnergy_E + H2T_TotalEnergy_E > Power_E * NU_NPP Then POEPOption = True
            End If

            If POEPOption = True Then
                ' When the three facilities buy electricity at the same rate, one combined
                ' parameter is listed; otherwise there is one item per present facility.
                If H2GOMEleR = H2SOMEleR And H2GOMEleR = H2TOMEleR Then
                    LstParameters.Items.Add("Rate of purchase of electricity")
                Else
                    If Facility(1) = 1 Then LstParameters.Items.Add("Rate of purchase of electricity for H2 generation")
                    If Facility(2) = 1 Then LstParameters.Items.Add("Rate of purchase of electricity for H2 storage")
                    If Facility(3) = 1 Then LstParameters.Items.Add("Rate of purchase of electricity for H2 transport")
                End If
            End If

            LstParameters.Visible = True
            ' The list is new on every build, so attaching the handler here never stacks duplicate
            ' handlers.
            AddHandler LstParameters.SelectedIndexChanged, AddressOf Me.LstParametersClick

            ''Label 2
            LblParameterRange = New System.Windows.Forms.Label
            Me.Controls.Add(LblParameterRange)
            LblParameterRange.Parent = Me.FrameSensitivityParameters
            FormatControl(LblParameterRange, 8, 268, CShort(LstParameters.Top + LstParameters.Height + 18), 36, "Arial", 10.25, 1, 3)
            LblParameterRange.Text = "Range of selected parameter for Sensitivity Study"
            LblParameterRange.ForeColor = System.Drawing.SystemColors.HotTrack
            ' From here on, every control starts hidden except the help button. When the panel
            ' opens, only the parameter list, its label and the help button are shown.
            LblParameterRange.Visible = False


            ''Label 3
            LblParameterMin = New System.Windows.Forms.Label
            Me.Controls.Add(LblParameterMin)
            LblParameterMin.Parent = Me.FrameSensitivityParameters
            FormatControl(LblParameterMin, 8, 75, CShort(LblParameterRange.Top + LblParameterRange.Height + 4), 36, "Arial", 9.75, 0, 3)
            LblParameterMin.Text = "Minimum Value"
            LblParameterMin.ForeColor = System.Drawing.SystemColors.HotTrack
            LblParameterMin.Visible = False

            ''Label 4
            LblParameterRef = New System.Windows.Forms.Label
            Me.Controls.Add(LblParameterRef)
            LblParameterRef.Parent = Me.FrameSensitivityParameters
            ' The minimum, reference and maximum columns are each 75 wide and laid out left to
            ' right with 7-pixel gaps. The text boxes below follow the same layout.
            FormatControl(LblParameterRef, CShort(LblParameterMin.Left + LblParameterMin.Width + 7), 75, CShort(LblParameterRange.Top + LblParameterRange.Height + 4), 36, "Arial", 9.75, 0, 3)
            LblParameterRef.Text = "Reference Value"
            LblParameterRef.ForeColor = System.Drawing.SystemColors.HotTrack
            LblParameterRef.Visible = False

            ''Label 5
            LblParameterMax = New System.Windows.Forms.Label
            Me.Controls.Add(LblParameterMax)
            LblParameterMax.Parent = Me.FrameSensitivityParameters
            FormatControl(LblParameterMax, CShort(LblParameterRef.Left + LblParameterRef.Width + 7), 75, CShort(LblParameterRange.Top + LblParameterRange.Height + 4), 36, "Arial", 9.75, 0, 3)
            LblParameterMax.Text = "Maximum Value"
            LblParameterMax.ForeColor = System.Drawing.SystemColors.HotTrack
            LblParameterMax.Visible = False

            ''Text Box
            TxtParameterMin = New System.Windows.Forms.TextBox
            Me.Controls.Add(TxtParameterMin)
            TxtParameterMin.Parent = Me.FrameSensitivityParameters
            FormatControl(TxtParameterMin, 8, 75, CShort(LblParameterMin.Top + LblParameterMin.Height + 4), 36, "Arial", 9.75, 0, 3)

            TxtParameterMin.ForeColor = System.Drawing.SystemColors.HotTrack
            TxtParameterMin.Visible = False

            TxtParameterRef = New System.Windows.Forms.TextBox
            Me.Controls.Add(TxtParameterRef)
            TxtParameterRef.Parent = Me.FrameSensitivityParameters
            FormatControl(TxtParameterRef, CShort(TxtParameterMin.Left + TxtParameterMin.Width + 7), 75, CShort(LblParameterMin.Top + LblParameterMin.Height + 4), 36, "Arial", 9.75, 0, 3)

            TxtParameterRef.ForeColor = System.Drawing.SystemColors.HotTrack
            TxtParameterRef.Visible = False
            ' The reference value box is shown but disabled, so the user can read it but not edit
            ' it.
            TxtParameterRef.Enabled = False

            TxtParameterMax = New System.Windows.Forms.TextBox
            Me.Controls.Add(TxtParameterMax)
            TxtParameterMax.Parent = Me.FrameSensitivityParameters
            FormatControl(TxtParameterMax, CShort(TxtParameterRef.Left + TxtParameterRef.Width + 7), 75, CShort(LblParameterMin.Top + LblParameterMin.Height + 4), 36, "Arial", 9.75, 0, 3)

            TxtParameterMax.ForeColor = System.Drawing.SystemColors.HotTrack
            TxtParameterMax.Visible = False

            LblNStepsMin = New System.Windows.Forms.Label
            Me.Controls.Add(LblNStepsMin)
            LblNStepsMin.Parent = Me.FrameSensitivityParameters
            FormatControl(LblNStepsMin, 8, 180, CShort(TxtParameterMin.Top + TxtParameterMin.Height + 4), 36, "Arial", 9.75, 0, 3)
            LblNStepsMin.Text = "Number of steps from Minimum Value to Reference"
            LblNStepsMin.ForeColor = System.Drawing.SystemColors.HotTrack
            LblNStepsMin.Visible = False

            LblNStepsMax = New System.Windows.Forms.Label
            Me.Controls.Add(LblNStepsMax)
            LblNStepsMax.Parent = Me.FrameSensitivityParameters
            FormatControl(LblNStepsMax, 8, 180, CShort(LblNStepsMin.Top + LblNStepsMin.Height + 4), 36, "Arial", 9.75, 0, 3)
            LblNStepsMax.Text = "Number of steps from Reference to Maximum Value"
            LblNStepsMax.ForeColor = System.Drawing.SystemColors.HotTrack
            LblNStepsMax.Visible = False

            TxtNStepsMin = New System.Windows.Forms.TextBox
            Me.Controls.Add(TxtNStepsMin)
            TxtNStepsMin.Parent = Me.FrameSensitivityParameters
            ' The step-count boxes start at 190, just right of their 180-wide labels that begin at
            ' 8, and sit 6 pixels below each label's top.
            FormatControl(TxtNStepsMin, 190, 24, CShort(LblNStepsMin.Top + 6), 36, "Arial", 9.75, 0, 3)
            TxtNStepsMin.ForeColor = System.Drawing.SystemColors.HotTrack
            TxtNStepsMin.Visible = False

            TxtNStepsMax = New System.Windows.Forms.TextBox
            Me.Controls.Add(TxtNStepsMax)
            TxtNStepsMax.Parent = Me.FrameSensitivityParameters
            FormatControl(TxtNStepsMax, 190, 24, CShort(LblNStepsMax.Top + 6), 36, "Arial", 9.75, 0, 3)
            TxtNStepsMax.ForeColor = System.Drawing.SystemColors.HotTrack
            TxtNStepsMax.Visible = False

            CmdExecuteSA = New System.Windows.Forms.Button
            Me.Controls.Add(CmdExecuteSA)
            CmdExecuteSA.Parent = Me.FrameSensitivityParameters
            CmdExecuteSA.Text = "Show Sensitivity of ......"
            FormatControl(CmdExecuteSA, 8, 268, CShort(LblNStepsMax.Top + LblNStepsMax.Height + 4), 48, "Century Gothic", 9.75, 1, 3)
            CmdExecuteSA.ForeColor = System.Drawing.SystemColors.ControlText
            CmdExecuteSA.Visible = False
            AddHandler CmdExecuteSA.Click, AddressOf Me.CmdExecuteSAClick

            FGSensitivityResults = New System.Windows.Forms.DataGridView
            Me.Controls.Add(FGSensitivityResults)
            FGSensitivityResults.Parent = Me.FrameSensitivityParameters
            ' The results grid sits to the right of the parameter list, aligned with the top of
            ' the first label. Left and Top are set again right after FormatControl.
            FormatControl(FGSensitivityResults, LstParameters.Left + LstParameters.Width + 8, 3, LblParameters.Top, 84, "Arial", 10, 0, 3)
            FGSensitivityResults.Left = LstParameters.Left + LstParameters.Width + 8
            FGSensitivityResults.Top = LblParameters.Top
            FGSensitivityResults.Visible = False

            SensitivityChart = New System.Windows.Forms.PictureBox
            Me.Controls.Add(SensitivityChart)
            SensitivityChart.Parent = Me.FrameSensitivityParameters
            SensitivityChart.ForeColor = System.Drawing.SystemColors.HighlightText
            SensitivityChart.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            SensitivityChart.Visible = False
            ' The chart is drawn in its Paint handler, so it is redrawn whenever the picture box
            ' repaints.
            AddHandler SensitivityChart.Paint, AddressOf Me.SensitivityChartPaint

            '----------------------------------------------------------------------------------------------------

            LblReportSA = New System.Windows.Forms.Label
            Me.Controls.Add(LblReportSA)
            LblReportSA.Parent = Me.FrameSensitivityParameters
            LblReportSA.Text = "Generate Report on Sensitivity of ....."
            ' The report label is right-aligned with an 8-pixel margin. This depends on the
            ' panel's width already being set by FormatControl above.
            FormatControl(LblReportSA, CShort(FrameSensitivityParameters.Width - 208 - 8), 208, LblParameters.Top, 80, "Century Gothic", 9.75, 1, 3)
            LblReportSA.ForeColor = System.Drawing.SystemColors.ControlText
            LblReportSA.Visible = False

            CmdHlpSA = New System.Windows.Forms.Button
            Me.Controls.Add(CmdHlpSA)
            CmdHlpSA.Parent = Me.FrameSensitivityParameters
            CmdHlpSA.Text = "Help(?)"
            ' The help button sits in the panel's top-right corner and is 50 scaled pixels wide.
            FormatControl(CmdHlpSA, CShort(FrameSensitivityParameters.Width - CInt(50 * SFH)), 50 * SFH, 0, 20 * SFV, "Arial", 8.0, 0, 3)
            CmdHlpSA.ForeColor = System.Drawing.SystemColors.ControlText
            AddHandler CmdHlpSA.Click, AddressOf Me.CmdHlpSAClick


            ' The text is changed last, so the next click takes the removal branch.
            CmdSensitivity.Text = "Show Reference Case"
        End If
    End Sub

    Private Sub CmdStoreCase_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdStoreCase.Click
        'Check for entries in table at while leveling (Data Entry)
        Check_Table_Data()
        If TableOK Then ' a table variable

            'Check for entries in table at while leveling (Data Entry)
            Store_MainPage()
        ElseIf Not TableOK Then
            Reply = MsgBox("Please check the data", MsgBoxStyle.Critical)

        End If
        ' StoreCase runs on both outcomes. When the check fails, Store_MainPage is skipped, so the
        ' current form values are not copied before storing.
        StoreCase()
    End Sub
    Private Sub FGDetH2G_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGDetH2G.CellContentClick
        'FGDetH2S_CellEndEdit may be executed after form frmTechDet or and other form unload initializes
        'Before loading of other form store data to transfer to that form
        If e.ColumnIndex <> 2 Then Return
        Iplant = 2
        Set_Plant_Type(Iplant)

        Store_MainPage()
        ' Row -1 is the header and is ignored. Rows 0 to 3 open technical details, row 4 capital
        ' cost, rows 5 and 6 O&M cost, and row 7 decommissioning cost. The form closes for any row
        ' from 0 upward, even one that opens no other form.
        If (e.RowIndex > -1) Then
            If (e.RowIndex < 4) Then '0,1,2,3

                frmTechDetHEEP.Show()
            End If

            If (e.RowIndex = 4) Then frmCapCost.Show()

            If (e.RowIndex = 5 Or e.RowIndex = 6) Then frmOMCost.Show()

            If (e.RowIndex = 7) Then frmDecomCost.Show()
            Me.Close()

        End If
    End Sub

    Private Sub FGDetH2G_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGDetH2G.CellEndEdit
        If e.ColumnIndex <> 1 Then Return

        'Only Values in Column Index "1" can be editable

        If (e.RowIndex = 0 Or e.RowIndex = 4 Or e.RowIndex = 5) Then FGDetH2G.Item(e.ColumnIndex, e.RowIndex).Value = Val(FGDetH2G.Item(e.ColumnIndex, e.RowIndex).Value)

        ' Editing a row marks the matching detail group (technical, capital, O&M or
        ' decommissioning) as not stored. Store_MainPage_H2GP runs after these flags are cleared
        ' and before the derived cells below are written.
        If (e.RowIndex < 4) Then TDStore_H2GP = False
        If (e.RowIndex = 4) Then CCStore_H2GP = False
        If (e.RowIndex = 5 Or e.RowIndex = 6) Then OMCStore_H2GP = False
        If (e.RowIndex = 7) Then DCStore_H2GP = False
        'Check for entries in table at While leveling (Data Entry)
        Store_MainPage_H2GP()

        'If table entries are correct change the data as entered by the user
        If (((e.RowIndex = 3) Or (e.RowIndex = 2)) And (OptECostCal_H2GP = 0) And (OptOMC_H2GP = 0) And OMECostVal_H2GP = 1) Then
            Calculate_OM_H2GCost()
            FGDetH2G.Item(1, 5).Value = OMECost_H2GP
        End If

        ' Editing the specific capital cost in row 0 rewrites the total in row 4. For example, 500
        ' x a rated capacity of 20 gives 10000.
        If (e.RowIndex = 0 And CapCostVal_H2GP = 1 And OptCapCost_H2GP = 0) Then
            'Here user makes manual entry of Specific Capital cost
            'Specific capital cost multiplied by Plant capacity for H2 generation should give total capital cost
            TotalCC_H2GP = SpCapCost_H2GP * H2GenCap_Rated
            FGDetH2G.Item(1, 4).Value = TotalCC_H2GP
        End If
    End Sub
    Private Sub FGDetH2G_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles FGDetH2G.LostFocus
        ' Clearing the selection when focus leaves means no cell stays highlighted.
        FGDetH2G.ClearSelection()
    End Sub

    ''' <summary>
    ''' This follows the same pattern as the generation grid, but with plant type 4 and every row
    ''' shifted up by one. Rows 0 to 2 open technical details, row 3 capital cost, rows 4 and 5
    ''' O&amp;M cost, and row 6 decommissioning cost.
    ''' </summary>
    Private Sub FGDetH2S_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGDetH2S.CellContentClick
        If e.ColumnIndex = 2 Then
            Iplant = 4
            Set_Plant_Type(Iplant)
            Store_MainPage()
            If e.RowIndex > -1 Then
                If e.RowIndex < 3 Then '0,1,2
                    frmTechDetHEEP.Show()
                End If

                If e.RowIndex = 3 Then frmCapCost.Show()

                If e.RowIndex = 4 Or e.RowIndex = 5 Then frmOMCost.Show()

                If e.RowIndex = 6 Then frmDecomCost.Show()
                Me.Close()
            End If
        End If
    End Sub
End Class
