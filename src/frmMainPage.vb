' Declares the shared state of a main page form that opens as an MDI child. The state covers
' control arrays for facility and library choices, layout and font values, an Excel session with
' its workbook and sheet, drawing objects for results, and inputs and arrays for sensitivity
' analysis. The constructor builds the designer controls first and then assigns the MDI parent,
' and Dispose releases the component container before the base form.
Imports Microsoft.Office.Interop


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMainPage
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers bind to these labels through Handles clauses.
    ''' </summary>
    Friend WithEvents lblDbtEqt As System.Windows.Forms.Label
    Friend WithEvents lblIntBorro As System.Windows.Forms.Label
    Friend WithEvents lblTaxRate As System.Windows.Forms.Label
    Friend WithEvents lblDepPeriod As System.Windows.Forms.Label
    Friend WithEvents lblTPOP As System.Windows.Forms.Label
    Friend WithEvents lblTPConst As System.Windows.Forms.Label

    ' ***** DECLARATIONS ******************************************************************************************

    ' ***** FORM LEVEL *********************************************************************************************    

    ' SELECTION OF FACILITIES (CHECKBOXES AND RADIOBUTTONS SELECTING INITIAL SETTINGS AND DATABASE-SELECTION PROCESS)
    Public ChkFacilities(3) As CheckBox
    ''' <summary>
    ''' As with ChkFacilities, a VB array bound is the highest index, so (3) gives four slots, 0 to
    ''' 3, and OptH2GPLoc(1) gives two.
    ''' </summary>
    Public ChkDbUtil(3) As CheckBox
    Public OptReadLib(3) As RadioButton
    Public OptNewLib(3) As RadioButton
    Public OptH2GPLoc(1) As RadioButton
    Public OptH2StoreMethod(2) As RadioButton
    Public OptH2TTy(1) As RadioButton
    Public OptRes(2) As RadioButton
    

    ' SETTINGS FOR AUTOPLACEMENT
    Public FrameDetails(3) As GroupBox
    Public FrameNewDB(3) As GroupBox
    Public FrameLstDB(3) As GroupBox
    Public CmdHlpFacility(3) As Button
    Public CmdUpDBMain(3) As Button
    Public LstDBList(3) As ListBox
    Public TxtNewDB(3) As TextBox
    Public Lbl1(3) As Label
    Public Lbl2(5) As Label
    ''' <summary>
    ''' Short holds -32768 to 32767, so a larger position or size overflows when assigned.
    ''' </summary>
    Public CntrlLeft As Short
    Public CntrlWidth As Short
    Public CntrlTop As Short
    Public CntrlHeight As Short
    Public CntrlFontStyle As Short
    Public CntrlFontUnit As Short
    Public CntrlFontSize As Single
    Public CntrlFont As String
    Public EquityFocus As Boolean
    Public DebtFocus As Boolean

    ' EXCEL
    Public xlApp As Excel.Application = New Excel.ApplicationClass
    ''' <summary>
    ''' The xlApp initializer starts Excel as soon as the form object is constructed, and the
    ''' workbook and worksheet stay Nothing until assigned.
    ''' </summary>
    Public xlWorkBook As Excel.Workbook
    Public xlWorksheet As Excel.Worksheet
    Public XlLoaded As Boolean

    ' RESULTS
    Public PicRep As PictureBox
    Public BMP As Bitmap
    Public PicRepGraph As Graphics
    ''' <summary>
    ''' Pt(10) holds eleven points, 0 to 10, while PolyPts has no size and stays Nothing until an
    ''' array is assigned.
    ''' </summary>
    Public Pt(10) As Point
    Public PolyPts As Point()

    ' SENSITIVITY ANALYSIS
    Public FrameSensitivityParameters As GroupBox
    Public LstParameters As ListBox
    Public LblParameters As Label
    Public LblParameterRange As Label
    Public LblParameterRef As Label
    Public LblParameterMin As Label
    Public LblParameterMax As Label
    Public LblReportSA As Label
    Public LblNStepsMin As Label
    Public LblNStepsMax As Label
    Public TxtParameterRef As TextBox
    Public TxtParameterMin As TextBox
    Public TxtParameterMax As TextBox
    Public TxtNStepsMin As TextBox
    Public TxtNStepsMax As TextBox
    Public CmdExecuteSA As Button
    Public CmdHlpSA As Button
    Public FGSensitivityResults As DataGridView
    Public SensitivityChart As PictureBox
    ''' <summary>
    ''' Parameter(20) and cost(20) each hold 21 values, indexed 0 to 20.
    ''' </summary>
    Public Parameter(20) As Single
    Public RefCost As Single
    Public cost(20) As Single

    ''' <summary>
    ''' InitializeComponent runs first so the designer controls exist before anything else touches
    ''' the form.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' Set before the page's window exists; set later, Mono recreates it and loads the page twice.
        MdiParent = MDIMainHEEP
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base form dispose even if disposing the components throws.
        Try
            ' The components are released only on an explicit Dispose, and only when the container
            ' was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
