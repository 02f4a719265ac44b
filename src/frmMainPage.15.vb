' Builds the main input page when the form loads, creating most of its controls at run time. Four
' facilities (nuclear plant, hydrogen generation, storage, transportation) each get a selection
' checkbox and a hidden details frame, and each frame holds library controls: use-library
' checkbox, read/new radio pair, update button, new-name box and file list. Designer frames,
' option groups and detail grids are then moved into the matching frames, and the results area, an
' off-screen drawing surface and legend labels are laid out. After that the load sets the help
' context and fills the page. When building a new case it also reselects each facility's stored
' library name, which triggers the list handler to read that library and refill its grid.
Option Strict Off
Option Explicit On

Partial Public Class frmMainPage
    Inherits System.Windows.Forms.Form
#Region "Events"

    ''' <summary>
    ''' Controls are created before Fill_MainPage, ShowFolderList and the reselection loops run,
    ''' because those loops index OptReadLib and LstDBList directly and would hit Nothing if the
    ''' arrays were still empty.
    ''' </summary>
    Private Sub frmMainPage_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load

        ' The form opens as a child of MDIMainHEEP and fills that parent's client area.
        MdiParent = MDIMainHEEP
        WindowState = FormWindowState.Maximized


        ' Every coordinate below is a design value multiplied by SFH for lefts and widths, or by
        ' SFV for tops and heights.
        SizingControls_Mainpage()

        'numerous actions are taken at this point

        For I As Short = 0 To 3 'initiate controls in the main input page

            'initiate Facility Selection checkboxex only once
            ChkFacilities(I) = New CheckBox
            ' The control is first added to the form, then reparented, which moves it from
            ' Me.Controls into FrameFacilitySelection; the same add-then-reparent pattern repeats
            ' for each control below.
            Me.Controls.Add(ChkFacilities(I))
            ChkFacilities(I).Parent = FrameFacilitySelection
            If I = 0 Then ChkFacilities(I).Text = "Nuclear Power Generation"
            If I = 1 Then ChkFacilities(I).Text = "Hydrogen Generation"
            If I = 2 Then ChkFacilities(I).Text = "Hydrogen Storage"
            If I = 3 Then ChkFacilities(I).Text = "Hydrogen Transportation"
            ' FormatControl takes left, width, top and height in that order; e.g. I = 2 gives left
            ' (24 + 528) * SFH = 552 * SFH. The font size uses the smaller of the two factors so
            ' text does not outgrow either dimension.
            FormatControl(ChkFacilities(I), CInt((24 + I * 24 * 11) * SFH), CInt(160 * SFH), CInt(16 * SFV), CInt(18 * SFV), "Tahoma", 8.25 * Math.Min(SFH, SFV), 0, 3)
            ChkFacilities(I).ForeColor = System.Drawing.SystemColors.ControlText
            ' All four checkboxes share one handler.
            AddHandler ChkFacilities(I).CheckedChanged, AddressOf ChkFacilitiesClick
            ' Storage and transportation start disabled, so only the nuclear and generation
            ' checkboxes can be ticked at load.
            If I = 2 Or I = 3 Then ChkFacilities(I).Enabled = False

            'initiate FrameDetails only once
            FrameDetails(I) = New GroupBox
            Me.Controls.Add(FrameDetails(I))
            If I = 0 Then FrameDetails(I).Text = "Nuclear Power Plant Details"
            If I = 1 Then FrameDetails(I).Text = "Hydrogen Generation Plant Details"
            If I = 2 Then FrameDetails(I).Text = "Hydrogen Storage Details"
            If I = 3 Then FrameDetails(I).Text = "Hydrogen Transportation Details"
            FormatControl(FrameDetails(I), CInt((4 + 253 * I) * SFH), CInt(252 * SFH), FrameFacilitySelection.Top + FrameFacilitySelection.Height + CInt(1 * SFV), CInt(374 * SFV), "Arial", 8.5 * Math.Min(SFH, SFV), 0, 3)
            FrameDetails(I).ForeColor = System.Drawing.SystemColors.HotTrack
            FrameDetails(I).Font = New System.Drawing.Font(FrameDetails(I).Font, System.Drawing.FontStyle.Bold)
            ' Each details frame starts hidden and nothing in this load makes it visible.
            FrameDetails(I).Visible = False

            CmdHlpFacility(I) = New Button
            Me.Controls.Add(CmdHlpFacility(I))
            CmdHlpFacility(I).Parent = FrameDetails(I)
            CmdHlpFacility(I).Text = "Help(?)"
            ' Right-aligned inside its frame: left is the already-scaled frame width minus the 50
            ' * SFH button width.
            FormatControl(CmdHlpFacility(I), FrameDetails(I).Width - CInt(50 * SFH), CInt(50 * SFH), 0, CInt(20 * SFV), "Arial", 8, 0, 3)
            CmdHlpFacility(I).ForeColor = System.Drawing.SystemColors.ControlText
            AddHandler CmdHlpFacility(I).Click, AddressOf CmdHlpFacilityClick

            ChkDbUtil(I) = New CheckBox
            Me.Controls.Add(ChkDbUtil(I))
            ChkDbUtil(I).Parent = FrameDetails(I)
            ChkDbUtil(I).Text = "Use Library Utility"
            FormatControl(ChkDbUtil(I), CInt(2 * SFH), CInt(60 * SFH), CInt(12 * SFV), CInt(48 * SFV), "Arial", 8, 0, 3)
            ChkDbUtil(I).ForeColor = System.Drawing.SystemColors.ControlText
            AddHandler ChkDbUtil(I).CheckedChanged, AddressOf ChkDbUtilClick

            ' This radio button and OptNewLib share FrameDetails(I) as parent, so they form one
            ' exclusive pair per facility, separate from the other facilities' pairs.
            OptReadLib(I) = New RadioButton
            Me.Controls.Add(OptReadLib(I))
            OptReadLib(I).Parent = FrameDetails(I)
            OptReadLib(I).Text = "Read from Library"
            FormatControl(OptReadLib(I), CInt(56 * SFH), CInt(114 * SFH), CInt(20 * SFV), CInt(18 * SFV), "Arial", 8, 0, 3)
            OptReadLib(I).ForeColor = System.Drawing.SystemColors.ControlText
            OptReadLib(I).BringToFront()
            AddHandler OptReadLib(I).CheckedChanged, AddressOf OptReadLibClick

            OptNewLib(I) = New RadioButton
            Me.Controls.Add(OptNewLib(I))
            OptNewLib(I).Parent = FrameDetails(I)
            OptNewLib(I).Text = "Create new Library"
            FormatControl(OptNewLib(I), CInt(56 * SFH), CInt(120 * SFH), CInt(38 * SFV), CInt(18 * SFV), "Arial", 8, 0, 3)
            OptNewLib(I).ForeColor = System.Drawing.SystemColors.ControlText
            OptNewLib(I).BringToFront()
            AddHandler OptNewLib(I).CheckedChanged, AddressOf OptNewLibClick

            CmdUpDBMain(I) = New Button
            Me.Controls.Add(CmdUpDBMain(I))
            CmdUpDBMain(I).Parent = FrameDetails(I)
            If I = 0 Then CmdUpDBMain(I).Text = "Update NPP Library"
            If I = 1 Then CmdUpDBMain(I).Text = "Update H2GP Library"
            If I = 2 Then CmdUpDBMain(I).Text = "Update H2S Library"
            If I = 3 Then CmdUpDBMain(I).Text = "Update H2T Library"
            FormatControl(CmdUpDBMain(I), CInt(170 * SFH), CInt(80 * SFH), CInt(20 * SFV), CInt(36 * SFV), "Arial", 8, 0, 3)
            CmdUpDBMain(I).BringToFront()
            CmdUpDBMain(I).ForeColor = System.Drawing.SystemColors.ControlText
            AddHandler CmdUpDBMain(I).Click, AddressOf CmdUpDBMainClick

            FrameNewDB(I) = New GroupBox
            Me.Controls.Add(FrameNewDB(I))
            FrameNewDB(I).Parent = FrameDetails(I)
            ' vbCr splits the caption onto two lines.
            FrameNewDB(I).Text = "Descriptive name for new database" & vbCr & "(Prefix of the library files)"
            ' Same rectangle as FrameLstDB (left 6, top 56, 242 by 54), so the two frames overlap
            ' exactly.
            FormatControl(FrameNewDB(I), CInt(6 * SFH), CInt(242 * SFH), CInt(56 * SFV), CInt(54 * SFV), "Arial", 8, 0, 3)
            FrameNewDB(I).ForeColor = System.Drawing.SystemColors.HotTrack
            FrameNewDB(I).Font = New System.Drawing.Font(FrameNewDB(I).Font, System.Drawing.FontStyle.Italic)

            TxtNewDB(I) = New TextBox
            Me.Controls.Add(TxtNewDB(I))
            TxtNewDB(I).Parent = FrameNewDB(I)
            TxtNewDB(I).Text = ""
            FormatControl(TxtNewDB(I), CInt(8 * SFH), CInt(210 * SFH), CInt(29 * SFV), CInt(22 * SFV), "Arial", CDbl(9.75), 0, 3)
            TxtNewDB(I).ForeColor = System.Drawing.SystemColors.ControlText
            AddHandler TxtNewDB(I).TextChanged, AddressOf TxtNewDBTextChanged

            FrameLstDB(I) = New GroupBox
            Me.Controls.Add(FrameLstDB(I))
            FrameLstDB(I).Parent = FrameDetails(I)
            If I = 0 Then FrameLstDB(I).Text = "List of nuclear plant files in the library"
            If I = 1 Then FrameLstDB(I).Text = "List of hydrogen plant files in the library"
            If I = 2 Then FrameLstDB(I).Text = "List of H2 storage files in the library"
            If I = 3 Then FrameLstDB(I).Text = "List of H2 transporttion files in the library"
            FormatControl(FrameLstDB(I), CInt(6 * SFH), CInt(242 * SFH), CInt(56 * SFV), CInt(54 * SFV), "Arial", 8, 0, 3)
            FrameLstDB(I).ForeColor = System.Drawing.SystemColors.HotTrack
            FrameLstDB(I).Font = New System.Drawing.Font(FrameLstDB(I).Font, System.Drawing.FontStyle.Italic)
            ' Brought to the front so the file list covers the new-name frame where they overlap.
            FrameLstDB(I).BringToFront()

            LstDBList(I) = New ListBox
            Me.Controls.Add(LstDBList(I))
            LstDBList(I).Parent = FrameLstDB(I)
            FormatControl(LstDBList(I), CInt(8 * SFH), CInt(210 * SFH), CInt(15 * SFV), CInt(36 * SFV), "Arial", CDbl(9.75), 0, 3)
            LstDBList(I).ForeColor = System.Drawing.SystemColors.ControlText
            ' All four lists share one handler, which finds its facility index with Array.IndexOf.
            AddHandler LstDBList(I).SelectedIndexChanged, AddressOf LstDBList_SelectedIndexChanged

        Next I

        ' FrameH2GPLoc is moved into the generation details frame at top 110, below the library
        ' controls.
        FrameH2GPLoc.Parent = FrameDetails(1)
        FormatControl(FrameH2GPLoc, CInt(6 * SFH), CInt(242 * SFH), CInt(110 * SFV), CInt(32 * SFV), "Arial", 8, 0, 3)

        ' These radio buttons live in FrameH2GPLoc, so they form their own group and do not clear
        ' the read/new library pair.
        For I As Short = 0 To 1
            OptH2GPLoc(I) = New RadioButton
            Me.Controls.Add(OptH2GPLoc(I))
            OptH2GPLoc(I).Parent = FrameH2GPLoc
            OptH2GPLoc(I).ForeColor = System.Drawing.SystemColors.ControlText
            AddHandler OptH2GPLoc(I).CheckedChanged, AddressOf OptH2GPLocCheckedChanged
        Next I
        FormatControl(OptH2GPLoc(0), CInt(6 * SFH), CInt(116 * SFH), CInt(12 * SFV), CInt(18 * SFV), "Arial", 8, 0, 3)
        OptH2GPLoc(0).Text = "Co-located"
        FormatControl(OptH2GPLoc(1), CInt(124 * SFH), CInt(116 * SFH), CInt(12 * SFV), CInt(18 * SFV), "Arial", 8, 0, 3)
        OptH2GPLoc(1).Text = "Away from NPP"

        FrameH2StoreMethod.Parent = FrameDetails(2)
        FormatControl(FrameH2StoreMethod, CInt(6 * SFH), CInt(242 * SFH), CInt(112 * SFV), CInt(52 * SFV), "Arial", 8, 0, 3)

        ' Three store methods in two rows: Compressed Gas and Liquefaction at top 14, Metal
        ' Hydrides below at top 32.
        For I As Short = 0 To 2
            OptH2StoreMethod(I) = New RadioButton
            Me.Controls.Add(OptH2StoreMethod(I))
            OptH2StoreMethod(I).Parent = FrameH2StoreMethod
            OptH2StoreMethod(I).ForeColor = System.Drawing.SystemColors.ControlText
            AddHandler OptH2StoreMethod(I).CheckedChanged, AddressOf OptH2StoreMethodCheckedChanged
        Next I
        FormatControl(OptH2StoreMethod(0), CInt(4 * SFH), CInt(116 * SFH), CInt(14 * SFV), CInt(18 * SFV), "Arial", 8, 0, 3)
        OptH2StoreMethod(0).Text = "Compressed Gas"
        FormatControl(OptH2StoreMethod(1), CInt(120 * SFH), CInt(120 * SFH), CInt(14 * SFV), CInt(18 * SFV), "Arial", 8, 0, 3)
        OptH2StoreMethod(1).Text = "Liquefaction"
        FormatControl(OptH2StoreMethod(2), CInt(4 * SFH), CInt(120 * SFH), CInt(32 * SFV), CInt(18 * SFV), "Arial", 8, 0, 3)
        OptH2StoreMethod(2).Text = "Metal Hydrides"

        FrameH2TransType.Parent = FrameDetails(3)
        FormatControl(FrameH2TransType, CInt(6 * SFH), CInt(242 * SFH), CInt(112 * SFV), CInt(52 * SFV), "Arial", 8, 0, 3)

        ' Pipe and Vehicle form a separate exclusive group inside FrameH2TransType.
        For I As Short = 0 To 1
            OptH2TTy(I) = New RadioButton
            Me.Controls.Add(OptH2TTy(I))
            OptH2TTy(I).Parent = FrameH2TransType
            OptH2TTy(I).ForeColor = System.Drawing.SystemColors.ControlText
            AddHandler OptH2TTy(I).CheckedChanged, AddressOf OptH2TTyCheckedChanged
        Next I
        FormatControl(OptH2TTy(0), CInt(8 * SFH), CInt(112 * SFH), CInt(24 * SFV), CInt(18 * SFV), "Arial", 8, 0, 3)
        OptH2TTy(0).Text = "Pipe"
        FormatControl(OptH2TTy(1), CInt(124 * SFH), CInt(112 * SFH), CInt(24 * SFV), CInt(18 * SFV), "Arial", 8, 0, 3)
        OptH2TTy(1).Text = "Vehicle"

        ' Grid tops clear the option frames above them: the nuclear frame has none, so 111.
        ' Generation's location frame ends at 110 + 32 = 142, so 144. Storage and transport frames
        ' end at 112 + 52 = 164, so 166.
        FGDetNPP.Parent = FrameDetails(0)
        FormatControl(FGDetNPP, CInt(1 * SFH), CInt(242 * SFH), CInt(111 * SFV), CInt(52 * SFV), "Arial", 8, 0, 3)

        FGDetH2G.Parent = FrameDetails(1)
        FormatControl(FGDetH2G, CInt(1 * SFH), CInt(242 * SFH), CInt(144 * SFV), CInt(52 * SFV), "Arial", 8, 0, 3)

        FGDetH2S.Parent = FrameDetails(2)
        FormatControl(FGDetH2S, CInt(1 * SFH), CInt(242 * SFH), CInt(166 * SFV), CInt(52 * SFV), "Arial", 8, 0, 3)
        FGDetH2T.Parent = FrameDetails(3)
        FormatControl(FGDetH2T, CInt(1 * SFH), CInt(242 * SFH), CInt(166 * SFV), CInt(52 * SFV), "Arial", 8, 0, 3)

        ' The results frame spans the selection frame's width and starts directly below the
        ' details frames. With Option Strict Off, the Double products are implicitly converted to
        ' Integer properties.
        With FrameResults
            .Left = 4 * SFH
            .Width = FrameFacilitySelection.Width
            .Top = FrameDetails(0).Top + FrameDetails(0).Height + CInt(0 * SFV)
            .Height = 200 * SFV
        End With

        With cmdReport
            .Width = 60 * SFH
            .Height = 36 * SFV
            ' Report button is right-aligned within FrameResults; the help button below sits to
            ' its left with a 2 * SFH gap.
            .Left = FrameResults.Width - .Width
            .Top = 6 * SFV
        End With

        With cmdHlpRes
            .Width = 65 * SFH
            .Left = cmdReport.Left - .Width - CInt(2 * SFH)
        End With

        ' Created only when PicRep is still Nothing, so a repeated load keeps the existing surface
        ' and bitmap.
        If PicRep Is Nothing Then

            PicRep = New PictureBox 'every thing is drawn on this pic box control to extract pixel info
            Me.Controls.Add(PicRep)
            PicRep.Visible = False
            PicRep.BringToFront()

            ' The bitmap is a fixed 1024 by 768 regardless of SFH and SFV, while PicRep's width is
            ' scaled to 1024 * SFH.
            BMP = New Bitmap(1024, 768)
            PicRepGraph = Graphics.FromImage(BMP)

            PicRep.Left = 0
            PicRep.Top = FrameFacilitySelection.Top + FrameFacilitySelection.Height + 2 'two pixel extra to keep a small clearance
            PicRep.Width = 1024 * SFH
            ' Height is the gap between the bottom of the selection frame and the top of the
            ' results frame.
            PicRep.Height = FrameResults.Top - (FrameFacilitySelection.Top + FrameFacilitySelection.Height)


        End If

        For I As Short = 0 To 2
            OptRes(I) = New RadioButton
            Me.Controls.Add(OptRes(I))
            OptRes(I).Parent = FrameResults
            ' Lefts run 405 + 194 * I, e.g. I = 1 gives 599 * SFH; the lines below then replace
            ' some of these scaled values with fixed pixel values.
            FormatControl(OptRes(I), CInt((405 + 194 * I) * SFH), CInt(194 * SFH), CInt(22 * SFV), CInt(20 * SFV), "Arial", CDbl(9.75), 0, 3)
            OptRes(I).BringToFront()
            AddHandler OptRes(I).CheckedChanged, AddressOf OptResClick
        Next I
        OptRes(0).Text = "Hydrogen Cost Details"
        OptRes(1).Text = "Thermal Energy Cost Details"

        OptRes(2).Text = "Electricity Cost Details"
        ' 160 and 445 are plain pixels, not multiplied by SFH, so they do not scale with the other
        ' controls.
        OptRes(0).Width = 160

        OptRes(0).Left = 445
        OptRes(2).Width = 160

        For I As Short = 0 To 3
            Lbl1(I) = New Label
            Me.Controls.Add(Lbl1(I))
            Lbl1(I).Parent = FrameL1Legend
            Lbl1(I).ForeColor = System.Drawing.SystemColors.ControlText
            ' Legend rows step 32 units apart: 16 * SFV plus 32 * I * SFV, each rounded
            ' separately, e.g. I = 3 puts the row 96 * SFV below the first.
            FormatControl(Lbl1(I), CInt(24 * SFH), CInt(195 * SFH), CInt(16 * SFV) + CInt(32 * I * SFV), CInt(16 * SFV), "Arial", CDbl(9), 0, 3)
        Next I
        Lbl1(0).Text = "Nuclear Power Plant"
        Lbl1(1).Text = "Hydrogen Generation Plant"
        Lbl1(2).Text = "Hydrogen Storage"
        Lbl1(3).Text = "Hydrogn Transportation"


        For I As Short = 0 To 5

            Lbl2(I) = New Label
            Me.Controls.Add(Lbl2(I))
            Lbl2(I).Parent = FrameL2Legend
            Lbl2(I).ForeColor = System.Drawing.SystemColors.ControlText
            ' The cost-component legend steps 24 units per row, e.g. I = 5 gives top (16 + 120) *
            ' SFV = 136 * SFV.
            FormatControl(Lbl2(I), CInt(24 * SFH), CInt(195 * SFH), CInt((16 + 24 * I) * SFV), CInt(16 * SFV), "Arial", CDbl(8), 0, 3)

        Next I

        Lbl2(0).Text = "Debt"
        Lbl2(1).Text = "Equity"
        Lbl2(2).Text = "O&M"
        Lbl2(3).Text = "Consumables"
        Lbl2(4).Text = "Decommissioning"
        Lbl2(5).Text = "Fuel"


        ' ReadCase is tested after BuildNewCase, so if both are True HelpID ends as 4. If neither
        ' is True, HelpID keeps whatever value it already had.
        GoBack = False
        If BuildNewCase = True Then HelpID = 3
        If ReadCase = True Then HelpID = 4
        Set_HelpID(HelpID)


        If BuildNewCase = True Then

            ' Status flags and default values are set only on the first load, so returning to this
            ' page keeps values entered earlier.
            If MainPageLoaded = False Then 'not loaded ever thus far means frist time, initiate variables

                Initiate_NPP_Data_Status()
                Initiate_H2GP_Data_Status()
                Initiate_H2S_Data_Status()
                Initiate_H2T_Data_Status()

                ConsCStore_NPP = True 'necc also in case when the user shifts from Nuc to HydG to HydS etc and return
                ConsCStore_H2GP = True
                ConsCStore_H2S = True
                ConsCStore_H2T = True
                BPCStore_H2GP = True
                Assign_Default_Values_NPP()
                Assign_Default_Values_H2GP()
                Assign_Default_Values_H2S()
                Assign_Default_Values_H2T()

            End If


            ' Fill_MainPage runs before ShowFolderList, and the list selection loops follow both.
            Fill_MainPage()

            ShowFolderList()


            'NPP DB status
            If OptReadLib(0).Checked = True Then
                ' Selecting the item whose text equals DBName_NPP raises SelectedIndexChanged when
                ' the index changes, which reads the library and refills the grid. If names
                ' repeat, the last match wins; with no match the selection is left unchanged, and
                ' an empty list skips the loop.
                For I As Short = 0 To LstDBList(0).Items.Count - 1
                    If LstDBList(0).Items(I).ToString = DBName_NPP Then
                        LstDBList(0).SelectedIndex = I
                    End If
                Next I
            End If

            'HydG DB status
            If OptReadLib(1).Checked = True Then
                ' Same reselection for the generation library using DBName_H2GP.
                For I As Short = 0 To LstDBList(1).Items.Count - 1
                    If LstDBList(1).Items(I).ToString = DBName_H2GP Then
                        LstDBList(1).SelectedIndex = I
                    End If
                Next I
            End If

            'HydS DB status
            If OptReadLib(2).Checked = True Then
                ' Same reselection for the storage library using DBName_H2S.
                For I As Short = 0 To LstDBList(2).Items.Count - 1
                    If LstDBList(2).Items(I).ToString = DBName_H2S Then
                        LstDBList(2).SelectedIndex = I
                    End If
                Next I
            End If

            'HydT DB status
            If OptReadLib(3).Checked = True Then
                ' Same reselection for the transportation library using DBName_H2T.
                For I As Short = 0 To LstDBList(3).Items.Count - 1
                    If LstDBList(3).Items(I).ToString = DBName_H2T Then
                        LstDBList(3).SelectedIndex = I
                    End If
                Next I
            End If


        ElseIf ReadCase = True Then

            ' When reading a case, only Fill_MainPage runs; no folder list or library reselection
            ' happens here.
            Fill_MainPage()

        End If

        ' Reset on every load, after all filling and reselection has finished.
        XlLoaded = False
        FormMainPageLoad = True

    End Sub

    ''' <summary>
    ''' Choosing a library in list box I (0 NPP, 1 H2GP, 2 H2S, 3 H2T) reads it and refills that
    ''' facility's detail grid with what was read, as the load fills it.
    ''' </summary>
    Private Sub LstDBList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' IndexOf compares references, so the index is the sender's position in LstDBList.
        Dim I As Short = Array.IndexOf(LstDBList, sender)
        ' An index below zero means the selection was cleared, so nothing is read.
        If LstDBList(I).SelectedIndex < 0 Then Exit Sub
        ' Each case reads the library first, then formats the grid, then fills it, so the grid has
        ' its layout before values are written.
        Select Case I
            Case 0
                ReadNPP_Data()
                Format_FGDetNPP()
                Fill_FGDetNPP()
            Case 1
                ReadH2G_Data()
                Format_FGDetH2G()
                Fill_FGDetH2G()
            Case 2
                ReadH2S_Data()
                Format_FGDetH2S()
                Fill_FGDetH2S()
            Case 3
                ReadH2T_Data()
                Format_FGDetH2T()
                Fill_FGDetH2T()
        End Select
    End Sub

#End Region

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' Iplant is set to 1 and passed on before frmOMCost is shown, then this page closes.
        Iplant = 1
        Set_Plant_Type(Iplant)
        Call frmOMCost.Show()
        Me.Close()
    End Sub
End Class
