''' <summary>Start, registration, About box, manual and exit.</summary>
Public Class StartTests

    ''' <summary>
    ''' Runs after every test. It fails the test if an answer threw, if a modal window stayed
    ''' unanswered, or if a queued answer never found its window. It also empties the queue for the
    ''' next test.
    ''' </summary>
    <TearDown> Public Sub Finish()
        CheckAnswered()
    End Sub

    <Test> Public Sub Start_AsksTheLicenceServerThenTheRegistration()
        Dim shown As String = Nothing, title As String = Nothing
        ' Answers are queued before the window is shown. The About box and then frmGetLog open
        ' modally during the start, and the poll timer answers each one from inside its own
        ' message loop.
        Answer(Of AboutBox1)(Sub(f) f.OKButton.PerformClick())
        Answer(Of frmGetLog)(Sub(f)
                                 shown = f.Label1.Text
                                 ' The main window's title is read while the registration window
                                 ' is still open, because the main window is disposed once that
                                 ' window closes.
                                 title = FracRisk_windows.My.MyProject.Forms.Form1.Text
                                 f.Close()
                             End Sub)
        ' NewMainWindow keeps Form1_Load attached, so Show runs the real start sequence, licence
        ' check included.
        Dim main = NewMainWindow()
        main.Show()
        ' Pump lets the remaining timer ticks and messages run after Show returns.
        Pump()
        CollectionAssert.Contains(Messages, "No internet")
        Assert.AreEqual("FracRisk - (Unlicensed)", title.Trim())
        ' CStr turns InstallNum into the exact text the registration label must show.
        Assert.AreEqual(CStr(InstallNum), shown)
        Assert.IsFalse(Hairu)
        Assert.IsTrue(main.IsDisposed, "the program closes")
    End Sub

    <Test> Public Sub Registration_RefusesAWrongCodeAndCloses()
        Answer(Of AboutBox1)(Sub(f) f.OKButton.PerformClick())
        Answer(Of frmGetLog)(Sub(f)
                                 ' Seven boxes get "1" and four get "A". This is a code of the
                                 ' right shape but a wrong value, and Command5 submits it.
                                 For Each box In {f.Text1, f.Text2, f.Text3, f.Text4, f.Text5, f.Text6, f.Text7}
                                     box.Text = "1"
                                 Next
                                 For Each box In {f.Text8, f.Text9, f.Text10, f.Text11}
                                     box.Text = "A"
                                 Next
                                 f.Command5.PerformClick()
                             End Sub)
        Dim main = NewMainWindow()
        main.Show()
        Pump()
        Assert.IsFalse(Hairu)
        Assert.IsTrue(main.IsDisposed, "the program closes")
        ' The refusal must be the last message, non-empty, and different from the "No internet"
        ' notice that the start shows earlier.
        Assert.That(Messages.Last(), [Is].Not.Empty.And.Not.EqualTo("No internet"), "the program's own refusal")
    End Sub

    <Test> Public Sub AboutBox_ShowsTheProgramInfo()
        Dim product As String = Nothing, version As String = Nothing
        Answer(Of AboutBox1)(Sub(f)
                                 product = f.LabelProductName.Text
                                 version = f.LabelVersion.Text
                                 f.OKButton.PerformClick()
                             End Sub)
        ' MainWindowBehindLicence skips Form1_Load, so here the About box opens only through
        ' ToolStripButton9.
        MainWindowBehindLicence().ToolStripButton9.PerformClick()
        Assert.AreEqual("FracRisk", product)
        ' Contains is used rather than equality, since the version label may carry more text than
        ' the number.
        StringAssert.Contains("2.0.0", version)
    End Sub

    <Test> Public Sub Manual_OpensThePlaceholderWithTheSystemViewer()
        Dim viewer = IO.Path.Combine(IO.Path.GetTempPath(), "viewer" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(viewer)
        Dim opened = IO.Path.Combine(viewer, "opened")
        ' A shell script named xdg-open in a fresh folder writes its first argument into "opened".
        ' The test can then read which file the program handed to the system viewer.
        IO.File.WriteAllText(IO.Path.Combine(viewer, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" > '" & opened & "'" & vbLf)
        ' The script must be executable before PATH points at it, so chmod is awaited.
        Process.Start("chmod", "+x " & IO.Path.Combine(viewer, "xdg-open")).WaitForExit()
        Dim path = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", viewer & ":" & path)
        Environment.CurrentDirectory = TestContext.CurrentContext.TestDirectory
        Try
            MainWindowBehindLicence().ToolStripButton10.PerformClick()
            ' The viewer runs as a separate process. The loop waits up to 100 × 50 ms, about 5
            ' seconds, while pumping messages.
            For i = 1 To 100
                If IO.File.Exists(opened) Then Exit For
                Pump(50)
            Next
        Finally
            ' PATH is restored in Finally so that a failing click cannot leave the fake viewer in
            ' place for later tests.
            Environment.SetEnvironmentVariable("PATH", path)
        End Try
        Dim manual = IO.File.ReadAllText(opened).Trim()
        StringAssert.EndsWith("FracRisk User Manual.pdf", manual)
        Assert.IsTrue(IO.File.Exists(manual), "the placeholder lies next to the program")
    End Sub

    <Test> Public Sub Exit_AsksToSaveAndCancelKeepsTheWindow()
        Dim main = MainWindowBehindLicence()
        ' In Form3, Button3 keeps the window open and Button2 lets it close without saving.
        Answer(Of Form3)(Sub(f) f.Button3.PerformClick())
        main.ToolStripButton7.PerformClick()
        Assert.IsFalse(main.IsDisposed)
        Answer(Of Form3)(Sub(f) f.Button2.PerformClick())
        main.ToolStripButton7.PerformClick()
        Assert.IsTrue(main.IsDisposed)
        ' Yes before any risk curve exists saves the empty curve, which opens again.
        SampleProject() ' then no tables, chart limits or risk curve, as at the program's start
        Ndata_cgc = 0 : Ndata_EIFS = 0 : Ndata_STR = 0 : Ndata_RST = 0 : Chart4Xmax = 0 : Chart4Ymax = 0
        Analysis_points = Nothing : SFPoF = Nothing
        main = MainWindowBehindLicence()
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), "frin-" & Guid.NewGuid().ToString("N") & ".frin")
        ' Button1 asks to save. The file dialog it opens takes the queued AnswerFile path, since
        ' answers are matched in queue order.
        Answer(Of Form3)(Sub(f) f.Button1.PerformClick())
        AnswerFile(path)
        main.ToolStripButton7.PerformClick()
        Assert.IsTrue(main.IsDisposed)
        main = MainWindowBehindLicence()
        ' With ProjectToSave False, no Form3 answer is queued for the open through
        ' ToolStripButton5.
        ProjectToSave = False
        AnswerFile(path)
        main.ToolStripButton5.PerformClick()
        IO.File.Delete(path)
        Assert.IsEmpty(Messages, "opened without a message")
        ' The reopened project carries the single zero point that was saved as the empty curve.
        Assert.AreEqual({0.0}, Analysis_points)
    End Sub

    <Test> Public Sub ClosingTheWindow_AsksToSaveWithoutCancel()
        ' cancelShown starts True, so the assertion can only pass if Form3 actually ran the answer
        ' and found Button3 hidden.
        Dim cancelShown As Boolean = True
        Dim main = MainWindowBehindLicence()
        Answer(Of Form3)(Sub(f)
                             cancelShown = f.Button3.Visible
                             f.Button2.PerformClick()
                         End Sub)
        ' Close on the window itself, unlike ToolStripButton7, shows Form3 without Button3.
        main.Close()
        Assert.IsFalse(cancelShown)
        Assert.IsTrue(main.IsDisposed)
    End Sub
End Class
