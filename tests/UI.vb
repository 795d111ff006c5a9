Imports System.Reflection
Imports System.Threading
Imports FracRisk_windows.My

<Assembly: Apartment(ApartmentState.STA)>

''' <summary>
''' Answers the program's modal windows the way a user would, from a timer that ticks inside
''' their message loops. Queued answers go to the first open window they fit; the program's
''' own messages (MyMessageBox, MsgBox) are read, kept in Messages and closed with OK.
''' </summary>
Public Module UI
    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly answers As New List(Of KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form)))
    Private ReadOnly seen As New Dictionary(Of Form, DateTime)
    Private WithEvents poll As New System.Windows.Forms.Timer With {.Interval = 40}
    Private failure As Exception

    ''' <summary>Queues an answer for the next modal window of type T.</summary>
    Public Sub Answer(Of T As Form)(act As Action(Of T))
        answers.Add(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(
            Function(f) TypeOf f Is T, Sub(f) act(DirectCast(f, T))))
        poll.Start()
    End Sub

    ''' <summary>Queues an answer for the next file dialog: types the path and presses Open or Save.</summary>
    Public Sub AnswerFile(path As String)
        answers.Add(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(
            Function(f) f.GetType().FullName.EndsWith("CommonDialog+DialogForm"),
            Sub(f)
                Const all = BindingFlags.NonPublic Or BindingFlags.Instance
                Dim dialog = f.GetType().GetField("owner", all).GetValue(f)
                CType(GetType(FileDialog).GetField("fileNameComboBox", all).GetValue(dialog), ComboBox).Text = path
                CType(GetType(FileDialog).GetField("openSaveButton", all).GetValue(dialog), Button).PerformClick()
            End Sub))
        poll.Start()
    End Sub

    Public Function Find(Of T As Control)(parent As Control) As IEnumerable(Of T)
        Dim all As New List(Of T)
        For Each c As Control In parent.Controls
            If TypeOf c Is T Then all.Add(DirectCast(c, T))
            all.AddRange(Find(Of T)(c))
        Next
        Return all
    End Function

    ''' <summary>Presses a mouse button on a control or tool strip item, as the user's click does.</summary>
    Public Sub MouseDown(target As Object, Optional button As MouseButtons = MouseButtons.Left)
        Dim args As New MouseEventArgs(button, 1, 5, 5, 0)
        target.GetType().GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {GetType(MouseEventArgs)}, Nothing).Invoke(target, {args})
    End Sub

    ''' <summary>
    ''' A small consistent project in Module1's globals (US units): crack growth past the residual
    ''' strength table's last size, EIFS to CDF 0.999999999, falling stress exceedance and residual
    ''' strength, lognormal POD, one inspection at 20000 flight hours.
    ''' </summary>
    Public Sub SampleProject()
        Unit_System = 0 : Unit_Time = "Flight hours" : Unit_CrackSize = "inches" : Unit_Stress = "ksi" : Unit_Kc = "ksi*(in)^1/2"
        Ndata_cgc = 9 : Cgc_time = {0, 5000, 10000, 15000, 20000, 25000, 30000, 35000, 40000} : Cgc_size = {0.001, 0.002, 0.004, 0.008, 0.016, 0.05, 0.15, 0.5, 2.5}
        Ndata_EIFS = 5 : EIF_size = {0.0005, 0.001, 0.002, 0.004, 0.008} : EIF_CDF = {0.1, 0.5, 0.9, 0.999, 0.999999999}
        Ndata_STR = 6 : STR_x = {10, 20, 30, 40, 50, 60} : STR_y = {1, 0.1, 0.001, 0.00001, 0.0000001, 0.000000001}
        Ndata_RST = 5 : RST_x = {0.01, 0.1, 0.5, 1, 2} : RST_y = {60, 50, 35, 20, 10}
        Ndata_POD = 0 : POD_x = {0.0} : POD_y = {0.0}
        Ndata_Beta = 0 : Beta_x = {0.0} : Beta_y = {0.0}
        Ndata_INSP = 1 : INSP_T = {20000}
        NT_STEP0 = 0 : NT_MAX0 = 40000 : POD_TYPE0 = 0 : MU0 = Math.Log(0.1) : SIGMA0 = 0.5 : POI0 = 1
        KC_VARY0 = 0 : FY0 = 0 : KC_AVG0 = 0 : KC_STD0 = 0 : DKC0 = 1 : KCMAX0 = 0
        GUMBEL_MAX_STR0 = 0 : GUMBEL_A0 = 0 : GUMBEL_B0 = 0
        NF0 = 0 : cNFT0 = {0} : cNFS0 = {0} : FTIME0 = 0 : COV_C0 = 0 : COV_P0 = 0 : CL0 = 0
        Npoints = 0 : Analysis_points = {0.0} : SFPoF = {0.0}
        ProjectNotesLines = -1 : CGC_notesLines = -1 : EIF_notesLines = -1 : STR_notesLines = -1
        RST_notesLines = -1 : POD_notesLines = -1 : Beta_notesLines = -1
        ProjectNotes = {""} : CGC_notes = {""} : EIF_notes = {""} : STR_notes = {""} : RST_notes = {""} : POD_notes = {""} : Beta_notes = {""}
    End Sub

    ''' <summary>Lets queued answers and messages be handled while no modal loop runs.</summary>
    Public Sub Pump(Optional ms As Integer = 300)
        Dim until = DateTime.Now.AddMilliseconds(ms)
        While DateTime.Now < until
            Application.DoEvents()
            Thread.Sleep(10)
        End While
    End Sub

    Private Sub Poll_Tick(sender As Object, e As EventArgs) Handles poll.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.IsDisposed OrElse Not f.Visible Then Continue For
            Dim i = answers.FindIndex(Function(a) a.Key(f))
            If i >= 0 AndAlso f.Modal Then
                Dim act = answers(i).Value, target = f
                answers.RemoveAt(i)
                ' Run outside the tick, so that windows the answer opens are answered too.
                f.BeginInvoke(New MethodInvoker(Sub()
                                                    Try
                                                        act(target)
                                                    Catch ex As Exception
                                                        If failure Is Nothing Then failure = ex
                                                        target.Close()
                                                    End Try
                                                End Sub))
            ElseIf TypeOf f Is MyMessageBox Then
                Dim box = DirectCast(f, MyMessageBox)
                If Messages.LastOrDefault() <> box.Label1.Text OrElse f.Modal Then Messages.Add(box.Label1.Text)
                If f.Modal Then box.Button1.PerformClick()
            ElseIf f.GetType().Name = "MessageBoxForm" Then
                Dim text = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Messages.Add(If(text Is Nothing, f.Text, CStr(text.GetValue(f))))
                f.Close()
            ElseIf f.Modal Then
                If Not seen.ContainsKey(f) Then seen(f) = DateTime.Now
                If DateTime.Now - seen(f) > TimeSpan.FromSeconds(20) Then
                    If failure Is Nothing Then failure = New Exception("Unanswered window: " & f.Text)
                    f.Close()
                End If
            End If
        Next
    End Sub

    ''' <summary>Fails the test when an answer failed, a window stayed unanswered, or a queued answer found no window.</summary>
    Public Sub CheckAnswered()
        Pump(100)
        Dim ex = failure, left = answers.Count
        failure = Nothing
        answers.Clear()
        If ex IsNot Nothing Then Throw ex
        Assert.AreEqual(0, left, "a window the test expected did not open")
    End Sub

    ''' <summary>
    ''' A fresh main window, shown behind the licence check: Form1_Load (layout and licence) is
    ''' not run; the routines it calls to set up the charts are.
    ''' </summary>
    Public Function MainWindowBehindLicence() As Form1
        Dim main = NewMainWindow()
        GetType(Form).GetEvent("Load").RemoveEventHandler(main, [Delegate].CreateDelegate(GetType(EventHandler), main, "Form1_Load"))
        Initialise()
        IntialiseFontSettings()
        main.Show()
        Return main
    End Function

    ''' <summary>A new default instance of the main window, as the start creates it.</summary>
    Public Function NewMainWindow() As Form1
        Messages.Clear()
        poll.Start()
        MyProject.Forms.Form1 = Nothing
        MyProject.Forms.Form3 = Nothing
        Return MyProject.Forms.Form1
    End Function
End Module
