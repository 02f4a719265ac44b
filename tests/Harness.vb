Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Threading
Imports Microsoft.VisualBasic.ApplicationServices

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Runs test bodies on the one thread that owns the program's forms (My.Forms is per thread), and
' answers the message boxes the program raises on the way.
Public Module Ui
    Private ReadOnly Work As New BlockingCollection(Of Action)
    Private ReadOnly Worker As Thread = StartWorker()
    Private Started As Boolean

    Private Function StartWorker() As Thread
        Dim T As New Thread(Sub()
                                For Each A In Work.GetConsumingEnumerable()
                                    A()
                                Next
                            End Sub)
        T.IsBackground = True
        T.SetApartmentState(ApartmentState.STA)
        T.Start()
        Return T
    End Function

    ' Runs Body on the forms' thread; each message box it raises is answered with Answer and its
    ' text is returned.
    Public Function Run(ByVal Body As Action, Optional ByVal Answer As DialogResult = DialogResult.OK) As List(Of String)
        Dim Failure As Exception = Nothing
        Dim Texts As New List(Of String)
        Using Done As New ManualResetEventSlim
            Work.Add(Sub()
                         Dim Closer As New System.Windows.Forms.Timer With {.Interval = 50}
                         AddHandler Closer.Tick, Sub()
                                                     For Each F In Application.OpenForms.Cast(Of Form).ToList()
                                                         If F.GetType().Name.Contains("MessageBox") Then
                                                             Texts.Add(MessageText(F))
                                                             F.DialogResult = Answer
                                                             F.Close()
                                                         End If
                                                     Next
                                                 End Sub
                         Closer.Start()
                         Try
                             Body()
                         Catch E As Exception
                             Failure = E
                         Finally
                             Closer.Dispose()
                             Done.Set()
                         End Try
                     End Sub)
            Done.Wait()
        End Using
        If Failure IsNot Nothing Then Throw New TargetInvocationException(Failure)
        Return Texts
    End Function

    ' Mono's message box draws its text itself and keeps it in a private field.
    Private Function MessageText(ByVal F As Form) As String
        Dim Field = F.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
        Return If(Field Is Nothing, "", CStr(Field.GetValue(F)))
    End Function

    ' Types V into cell (1, Row) of Grid and ends the edit, as a user does.
    Public Sub Edit(ByVal Grid As DataGridView, ByVal Row As Integer, ByVal V As String)
        Grid.CurrentCell = Grid(1, Row)
        Grid.BeginEdit(True)
        Grid.EditingControl.Text = V
        Grid.EndEdit()
    End Sub

    ' Clicks Button, answering each input box it raises (on Mono a plain form with one TextBox)
    ' with the next of Replies.
    Public Sub Answer(ByVal Button As Button, ByVal ParamArray Replies() As String)
        Dim Left As New Queue(Of String)(Replies)
        Dim T As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler T.Tick, Sub()
                               For Each Box In Application.OpenForms.Cast(Of Form).Where(Function(B) B.Text.StartsWith("Input box") AndAlso B.Visible AndAlso B.DialogResult = DialogResult.None).ToList()
                                   Box.Controls.OfType(Of TextBox).First().Text = Left.Dequeue()
                                   Box.DialogResult = DialogResult.OK
                               Next
                           End Sub
        T.Start()
        Try
            Button.PerformClick()
        Finally
            T.Dispose()
        End Try
        Assert.Empty(Left)
    End Sub

    ' Clicks the content of cell (Col, Row) of Grid, as a click on its button does.
    Public Sub ClickCell(ByVal Grid As DataGridView, ByVal Col As Integer, ByVal Row As Integer)
        GetType(DataGridView).GetMethod("OnCellContentClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Grid, {New DataGridViewCellEventArgs(Col, Row)})
    End Sub

    ' The splash's "Build new case" (none when Splash is Nothing: the open page), then the main
    ' page's facilities Ticked as ChkFacilitiesClick sets them for the box the user clicks, a
    ' co-located H2 plant, and the NPP and H2 plant grids filled from their first row. Runs on the
    ' forms' thread.
    Public Function FillMainPage(ByVal Splash As frmSplashHEEP, ByVal Ticked As Integer(), ByVal Npp As Array, ByVal H2g As Array) As frmMainPage
        If Splash IsNot Nothing Then Splash.cmdNewCase.PerformClick()
        Dim Main = Global.HEEP.My.MyProject.Forms.frmMainPage
        For I = 0 To 3
            Main.ChkFacilities(I).Checked = Ticked.Contains(I)
            Facility(I) = If(Ticked.Contains(I), 1, 0)
        Next
        Main.OptH2GPLoc(0).Checked = True
        For R = 0 To Npp.Length - 1 : Main.FGDetNPP(1, R).Value = Npp.GetValue(R) : Next
        For R = 0 To H2g.Length - 1 : Main.FGDetH2G(1, R).Value = H2g.GetValue(R) : Next
        Return Main
    End Function

    ' Answers an open or save dialog with the name already in it (for a timer's Tick).
    Public Sub ClickThroughFileDialogs()
        For Each Dlg In Application.OpenForms.Cast(Of Form).Where(Function(W) W.Text = "Save As" Or W.Text = "Open").ToList()
            Dlg.Controls.OfType(Of Button).First(Function(B) B.Text = "Save" Or B.Text = "Open").PerformClick()
        Next
    End Sub

    ' Shows a page as the program does: inside the main window, which is shown before any page.
    Public Function ShowPage(Of T As Form)(ByVal Page As T) As T
        Global.HEEP.My.MyProject.Forms.MDIMainHEEP.Show()
        Page.Show()
        Return Page
    End Function

    ' The program's start, once: MyApplication's Startup handler, then its main form, the splash,
    ' created and loaded as OnCreateMainForm names it.
    Public Function StartProgram() As Form
        Dim Splash As Form = Nothing
        Run(Sub()
                Dim App As New Global.HEEP.My.MyApplication
                If Not Started Then
                    Dim Args As New StartupEventArgs(New ObjectModel.ReadOnlyCollection(Of String)(New String() {}))
                    GetType(WindowsFormsApplicationBase).GetMethod("OnStartup", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(App, New Object() {Args})
                    Started = True
                End If
                GetType(WindowsFormsApplicationBase).GetMethod("OnCreateMainForm", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(App, Nothing)
                Splash = CType(GetType(WindowsFormsApplicationBase).GetProperty("MainForm", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(App), Form)
                Splash.Show()
            End Sub)
        Return Splash
    End Function
End Module
