Option Strict Off
Option Explicit On

''' <summary>
''' Screen for the time schedule shared by all facilities: the periods (FGTP), the calendar years
''' of the events worked out from them (FGTS) and the refurbishment years.
''' </summary>
Public Class frmTimeSchHEEP
    ''' <summary>
    ''' Created as TxtNRef changes, one box per refurbishment: box 0 holds Y_RefurYrs(1).
    ''' </summary>
    Public TxtYRef(-1) As System.Windows.Forms.TextBox

    Public Sub New()
        InitializeComponent()
        ' Set before the page's window exists; set later, Mono recreates it and loads the page twice.
        MdiParent = MDIMainHEEP
    End Sub

    Private Sub FormatControl(ByVal Cntrl As System.Windows.Forms.Control, ByVal CntrlLeft As Short, ByVal CntrlWidth As Short, ByVal CntrlTop As Short, ByVal CntrlHeight As Short, ByVal CntrlFont As String, ByVal CntrlFontSize As Single, ByVal CntrlFontStyle As Short, ByVal CntrlFontUnit As Short)
        Cntrl.Top = CntrlTop
        Cntrl.Height = CntrlHeight
        Cntrl.Width = CntrlWidth
        Cntrl.Left = CntrlLeft
        Cntrl.Font = New System.Drawing.Font(CntrlFont, CntrlFontSize, CType(CntrlFontStyle, System.Drawing.FontStyle), CType(CntrlFontUnit, System.Drawing.GraphicsUnit))
    End Sub

    Public Sub Sizing_Control_TimeSch()
        With lblTip
            .Font = New System.Drawing.Font(.Font.Name, 12.0! * Math.Min(SFH, SFV), .Font.Style)
            .Width = CInt(350 * SFH)
            .Height = CInt(25 * SFV)
            .Left = CInt(0.5 * (Me.Width - .Width))
        End With
        With CmdStore_TS
            .Font = New System.Drawing.Font(.Font.Name, CSng(9.75 * Math.Min(SFH, SFV)), .Font.Style)
            .Width = CInt(154 * SFH)
            .Height = CInt(50 * SFV)
            .Top = CInt(0.95 * Me.Height - .Height - CInt(2 * SFV))
        End With
        With FrameProceed
            .Width = CInt(490 * SFH)
            .Left = CmdStore_TS.Left + CmdStore_TS.Width + CInt(6 * SFH)
            .Height = CInt(50 * SFV)
            .Top = CmdStore_TS.Top
        End With
        With CmdGoNext
            .Font = New System.Drawing.Font(.Font.Name, 12.0! * Math.Min(SFH, SFV), .Font.Style)
            .Width = CInt(450 * SFH)
            .Height = CInt(40 * SFV)
            .Top = CInt((FrameProceed.Height - .Height) * 0.5)
        End With
        With CmdGoNextSymbol
            .Width = CInt(25 * SFH)
            .Height = CmdGoNext.Height
            .Top = CmdGoNext.Top
            .Left = CmdGoNext.Left + CmdGoNext.Width
        End With
        With cmdHlpTS
            .Font = New System.Drawing.Font(.Font.Name, 8.0! * Math.Min(SFH, SFV), .Font.Style)
            .Width = CInt(60 * SFH)
            .Height = CInt(22 * SFV)
        End With
        FrameTS.Font = New System.Drawing.Font(FrameTS.Font.Name, CSng(9.75 * Math.Min(SFH, SFV)), FrameTS.Font.Style)
        FrameTP.Font = FrameTS.Font
        FrameRef.Font = FrameTS.Font
        FormatControl(FGTS, FGTS.Left, FGTS.Width, FGTS.Top, FGTS.Height, "Arial", 8.5 * Math.Min(SFH, SFV), 0, 3)
        FormatControl(FGTP, FGTP.Left, FGTP.Width, FGTP.Top, FGTP.Height, "Arial", 8.5 * Math.Min(SFH, SFV), 0, 3)
        FormatControl(ChkRefurAllYr, CInt(8 * SFH), CInt(500 * SFH), CInt(24 * SFV), CInt(20 * SFV), "Arial", 9.75 * Math.Min(SFH, SFV), 0, 3)
        FormatControl(FrameNRef, CInt(8 * SFH), CInt(504 * SFH), CInt(48 * SFV), CInt(140 * SFV), "Arial", 9.75 * Math.Min(SFH, SFV), 0, 3)
        FormatControl(lblNRef, 0, CInt(320 * SFH), CInt(4 * SFV), CInt(20 * SFV), "Arial", 9.75 * Math.Min(SFH, SFV), 0, 3)
        FormatControl(TxtNRef, CInt(324 * SFH), CInt(40 * SFH), CInt(2 * SFV), CInt(22 * SFV), "Arial", 9.75 * Math.Min(SFH, SFV), 0, 3)
        FormatControl(lblYRef, 0, CInt(320 * SFH), CInt(30 * SFV), CInt(20 * SFV), "Arial", 9.75 * Math.Min(SFH, SFV), 0, 3)
    End Sub

    Private Sub frmTimeSchHEEP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim I As Short
        ' Filling TxtNRef and TxtYRef below raises their TextChanged, which clears TSStore; what was
        ' stored is unchanged, so the flag is put back at the end.
        Dim Stored As Boolean = TSStore
        MdiParent = MDIMainHEEP
        WindowState = System.Windows.Forms.FormWindowState.Maximized
        Sizing_Control_TimeSch()
        ' Format_TimePeriod places FrameTP beside FrameTS, so the calendar years are formatted
        ' first, and they are filled from the periods, so the periods are filled first.
        Format_TimeSchedule_CalYrs()
        Format_TimePeriod()
        Fill_TimePeriod()
        Fill_TimeSchedule_CalYrs()
        FGTS.ClearSelection()
        FGTP.ClearSelection()
        cmdHlpTS.Left = FrameTP.Width - cmdHlpTS.Width - CInt(2 * SFH)
        FrameRef.Top = FrameTS.Top + FrameTS.Height + CInt(16 * SFV)
        FrameRef.Width = FrameTS.Width
        TxtNRef.Text = N_RefurYrs
        For I = 1 To N_RefurYrs
            TxtYRef(I - 1).Text = Y_RefurYrs(I)
        Next I
        TSStore = Stored
    End Sub

    Private Sub frmTimeSchHEEP_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If TSStore = False Then
            MessageD(pt, "Time schedule")
            If StoreData Then Store_TimeSchedule()
        End If
    End Sub

    Private Sub FGTP_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGTP.CellEndEdit
        ' The calendar years follow the construction, operation, cooling and decommissioning periods.
        Fill_TimeSchedule_CalYrs()
        TSStore = False
    End Sub

    Private Sub ChkRefurAllYr_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkRefurAllYr.CheckStateChanged
        ' With the box checked Store_TimeSchedule sets a refurbishment in every operating year, so
        ' the number and years of refurbishment are not asked for.
        FrameNRef.Visible = (ChkRefurAllYr.CheckState = System.Windows.Forms.CheckState.Unchecked)
        TSStore = False
    End Sub

    Private Sub TxtNRef_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtNRef.TextChanged
        Dim I, N As Short
        N = Val(TxtNRef.Text)
        ' Boxes past the new number are removed; the boxes kept hold what was entered in them.
        For I = N To UBound(TxtYRef)
            FrameNRef.Controls.Remove(TxtYRef(I))
        Next I
        I = UBound(TxtYRef) + 1
        ReDim Preserve TxtYRef(N - 1)
        ' Ten boxes to a row below lblYRef.
        For I = I To N - 1
            TxtYRef(I) = New System.Windows.Forms.TextBox
            FrameNRef.Controls.Add(TxtYRef(I))
            FormatControl(TxtYRef(I), CInt((I Mod 10) * 50 * SFH), CInt(46 * SFH), lblYRef.Top + lblYRef.Height + CInt((I \ 10) * 26 * SFV), CInt(22 * SFV), "Arial", 9.75 * Math.Min(SFH, SFV), 0, 3)
            AddHandler TxtYRef(I).TextChanged, AddressOf TxtYRefChanged
        Next I
        FrameNRef.Height = lblYRef.Top + lblYRef.Height + CInt((Math.Floor((N + 9) / 10) * 26 + 4) * SFV)
        FrameRef.Height = FrameNRef.Top + FrameNRef.Height + CInt(8 * SFV)
        TSStore = False
    End Sub

    Private Sub TxtYRefChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        TSStore = False
    End Sub

    Private Sub CmdStore_TS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdStore_TS.Click
        Store_TimeSchedule()
    End Sub

    Private Sub cmdHlpTS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHlpTS.Click
        Help.ShowHelp(Me, helpfile, HelpNavigator.TopicId, "3115")
    End Sub

    Private Sub CmdGoNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdGoNext.Click
        ' Close raises FormClosed first, so the store prompt is answered before the main page
        ' shows the stored periods.
        Close()
        frmMainPage.Show()
    End Sub

    Private Sub CmdGoNextSymbol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdGoNextSymbol.Click
        Close()
        frmMainPage.Show()
    End Sub
End Class
