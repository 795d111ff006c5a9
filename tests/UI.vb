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
            Function(f) f.GetType().FullName.Contains("FileDialog"),
            Sub(f)
                Dim name = Find(Of ComboBox)(f).First(Function(c) c.Name = "" OrElse c.Name.IndexOf("file", StringComparison.OrdinalIgnoreCase) >= 0)
                name.Text = path
                Find(Of Button)(f).First(Function(b) b.Text.Replace("&", "") = "Open" OrElse b.Text.Replace("&", "") = "Save").PerformClick()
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
        MyProject.Forms.Form1 = Nothing
        MyProject.Forms.Form3 = Nothing
        Return MyProject.Forms.Form1
    End Function
End Module
