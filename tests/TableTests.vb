Imports System.IO
Imports FracRisk_windows.My

''' <summary>Data tables, peak stress, import, save, paste, notes, plotting options.</summary>
Public Class TableTests
    ''' <summary>
    ''' Rebuilt for every test in Start; the tests click its charts and tool strip buttons.
    ''' </summary>
    Private main As Form1
    ''' <summary>
    ''' One temporary folder per fixture instance, holding every table and project file the tests
    ''' write.
    ''' </summary>
    Private ReadOnly dir As String = Path.Combine(Path.GetTempPath(), "tables-" & Guid.NewGuid().ToString("N"))

    <SetUp> Public Sub Start()
        main = MainWindowBehindLicence()
        SampleProject()
        main.ToolStripButton1.Enabled = True
        ' CreateDirectory does nothing when the folder exists, so each test reuses the same
        ' folder.
        Directory.CreateDirectory(dir)
    End Sub

    <TearDown> Public Sub Finish()
        CheckAnswered()
    End Sub

    ''' <summary>Types rows "x y" into the grid and presses OK, as a user does.</summary>
    Private Shared Sub Fill(f As Form2, ParamArray rows() As String)
        ' Old rows are cleared so that only the given rows are submitted. Each row gets its
        ' 1-based number first, then x and y split on one space. For example, "1000 " splits into
        ' "1000" and an empty y, which the table check refuses as row 2.
        f.DataGridView12.Rows.Clear()
        For i = 0 To rows.Length - 1
            Dim c = rows(i).Split(" "c)
            f.DataGridView12.Rows.Add(i + 1, c(0), c(1))
        Next
        f.Button1.PerformClick()
    End Sub

    ''' <summary>Opens the table of a chart (the stress table through PeakStressInputData) and runs act in it.</summary>
    Private Sub Edit(chart As Control, act As Action(Of Form2))
        ' Chart3's table is reached only through PeakStressInputData. So a Tabulated choice
        ' (RadioButton1 with Button1) is queued ahead of the Form2 answer, and queue order makes
        ' it answered first.
        If chart Is main.Chart3 Then Answer(Of PeakStressInputData)(Sub(p)
                                                                       p.RadioButton1.Checked = True
                                                                       p.Button1.PerformClick()
                                                                   End Sub)
        Answer(Of Form2)(Sub(f)
                             act(f)
                             ' A refused table leaves Form2 open. Closing and disposing it here
                             ' lets the modal loop end, so MouseDown returns.
                             If Not f.IsDisposed Then f.Close() : f.Dispose()
                         End Sub)
        ' MouseDown opens the table modally. The queued answers run inside that loop, and the call
        ' returns only after the window is gone.
        MouseDown(chart)
    End Sub

    Private Function Tables() As Object()
        ' Returns the current array references rather than copies, so AreSame can show that a
        ' refused edit replaced no array.
        Return {Cgc_time, Cgc_size, EIF_size, EIF_CDF, STR_x, STR_y, RST_x, RST_y, POD_x, POD_y, Beta_x, Beta_y}
    End Function

    Private Function Charts() As Control()
        Return {main.Chart1, main.Chart2, main.Chart3, main.Chart4, main.Chart5, main.Chart6}
    End Function

    Private Function Points(chart As Object) As Integer
        ' Late binding on Object lets any chart type pass. Only the first series is counted.
        Return chart.Series(0).Points.Count
    End Function

    <Test> Public Sub EditTable_StoresAndPlotsEachKind()
        ' POD_TYPE0 = 1 selects tabulated POD, so clicking Chart5 opens its table instead of
        ' frm_Parameters.
        POD_TYPE0 = 1
        ' Form2 is closed without OK, which must store nothing and raise no message.
        Answer(Of Form2)(Sub(f) f.Close()) ' the window's close button
        MouseDown(main.Chart1)
        Dim shown As String = Nothing
        ' RowCount - 1 leaves out the grid's new-row line. The 5 rows come from SampleProject's
        ' Ndata_EIFS.
        Edit(main.Chart2, Sub(f) shown = f.Text & " " & (f.DataGridView12.RowCount - 1))
        Assert.AreEqual("EIFS Distribution 5", shown, "just the stored rows of the table clicked")
        Dim rising = {"0 0", "0.5 0.5", "1 0.9"}
        Edit(main.Chart1, Sub(f) Fill(f, rising))
        Edit(main.Chart2, Sub(f) Fill(f, rising))
        Edit(main.Chart4, Sub(f) Fill(f, "0.1 50", "0.5 40", "1 20"))
        Edit(main.Chart5, Sub(f) Fill(f, rising))
        Edit(main.Chart6, Sub(f) Fill(f, "0.1 1", "0.5 1.2", "1 1.5"))
        Assert.AreEqual({3, 3, 3, 3, 3}, {Ndata_cgc, Ndata_EIFS, Ndata_RST, Ndata_POD, Ndata_Beta})
        ' Index 2 is the third row's y. For the residual strength table that is 20, from "1 20".
        Assert.AreEqual({0.9, 0.9, 20, 0.9, 1.5}, {Cgc_size(2), EIF_CDF(2), RST_y(2), POD_y(2), Beta_y(2)})
        For Each c In {main.Chart1, main.Chart2, main.Chart4, main.Chart5, main.Chart6}
            Assert.AreEqual(3, Points(c), c.Name)
        Next
        Assert.IsEmpty(Messages)
    End Sub

    <Test> Public Sub EditTable_EachRowRuleRefusesAndStoresNothing()
        POD_TYPE0 = 1
        ' The snapshot holds references, so the later AreSame checks prove each refusal kept the
        ' original arrays.
        Dim before = Tables()
        ' Each case gives a chart, its rows and the text its refusal must contain. Chart1 alone
        ' covers the empty value, negative size, time order and size order rules.
        Dim cases = {
            (main.Chart1, {"0 0.01", "1000 "}, "An error was found in row no. 2"),
            (main.Chart1, {"0 -0.01"}, "An error was found in row no. 1"),
            (main.Chart1, {"1000 0.01", "500 0.02"}, "TIME must be strictly increasing"),
            (main.Chart2, {"0.002 0.5", "0.001 0.9"}, "EIFS must be strictly increasing"),
            (main.Chart1, {"0 0.02", "1000 0.01"}, "CRACK SIZE must be strictly increasing"),
            (main.Chart3, {"10 1.5"}, "Probability cannot be greater than 1.0"),
            (main.Chart3, {"10 0.1", "20 0.5"}, "EXCEEDANCE PROBABILITY must be strictly decreasing"),
            (main.Chart4, {"0.1 20", "0.5 40"}, "RESIDUAL STRENGTH must be strictly decreasing"),
            (main.Chart5, {"0.1 0.1"}, "Tabulated POD data must start with (0.0 , 0.0)"),
            (main.Chart6, {"0.1 0"}, "An error was found in row no. 1")}
        For Each c In cases
            Edit(c.Item1, Sub(f) Fill(f, c.Item2))
            StringAssert.Contains(c.Item3, Messages.Last())
        Next
        ' Exactly one message per case means no refused table also reported success.
        Assert.AreEqual(cases.Length, Messages.Count)
        Dim after = Tables()
        For i = 0 To before.Length - 1
            Assert.AreSame(before(i), after(i), "table " & i)
        Next
        ' With POD_TYPE0 back at 0, clicking Chart5 opens frm_Parameters, which is closed at once,
        ' and then the program asks for Tabulated POD.
        POD_TYPE0 = 0
        Answer(Of frm_Parameters)(Sub(f) f.Close())
        MouseDown(main.Chart5)
        Assert.AreEqual("Change the POD data to 'Tabulated' before changing the values.", Messages.Last())
    End Sub

    <Test> Public Sub PeakStress_TabulatedOrGumbelFillsChart3()
        ' A tabulated peak stress table leaves GUMBEL_MAX_STR0 at 0 and stores the three stresses
        ' as given.
        Edit(main.Chart3, Sub(f) Fill(f, "10 1", "20 0.01", "30 0.000001"))
        Assert.AreEqual(0, GUMBEL_MAX_STR0)
        Assert.AreEqual({10, 20, 30}, STR_x)
        Assert.AreEqual(3, Points(main.Chart3))

        main.Chart5.Visible = False
        ' RadioButton2 with A = 20 and B = 4 makes the program generate the stress table itself.
        Answer(Of PeakStressInputData)(Sub(p)
                                           p.RadioButton2.Checked = True
                                           p.TextBox1.Text = "20"
                                           p.TextBox2.Text = "4"
                                           p.Button1.PerformClick()
                                       End Sub)
        MouseDown(main.Chart3)
        Assert.AreEqual({1, 20, 4}, {GUMBEL_MAX_STR0, GUMBEL_A0, GUMBEL_B0})
        ' The generated table has more than 20 points. Stress rises, and probability falls from
        ' above 0.99 down to about 1e-12.
        Assert.That(Ndata_STR, [Is].GreaterThan(20))
        Assert.AreEqual(Ndata_STR, Points(main.Chart3))
        Assert.That(STR_x, [Is].Ordered.Ascending)
        Assert.That(STR_y, [Is].Ordered.Descending)
        Assert.That(STR_y(0), [Is].GreaterThan(0.99))
        Assert.That(STR_y(Ndata_STR - 1), [Is].InRange(0.5E-12, 2.0E-12))
        ' The y axis switches to an exponent label format for the generated probabilities.
        Assert.AreEqual("{0e00 }", main.Chart3.ChartAreas(0).AxisY.LabelStyle.Format)
        Assert.IsTrue(main.ToolStripButton2.Enabled, "the run button")

        Dim shown As Object() = Nothing
        ' Reopening must show the stored Gumbel choice and values. Button2 then leaves without
        ' changes.
        Answer(Of PeakStressInputData)(Sub(p)
                                           shown = {p.RadioButton2.Checked, p.TextBox1.Text, p.TextBox2.Text}
                                           p.Button2.PerformClick()
                                       End Sub)
        MouseDown(main.Chart3)
        Assert.AreEqual({True, "20", "4"}, shown)
    End Sub

    <Test> Public Sub PeakStress_RefusesABadScale()
        Dim before = STR_x
        Answer(Of PeakStressInputData)(Sub(p)
                                           p.RadioButton2.Checked = True
                                           p.TextBox1.Text = "20"
                                           ' Both bad scales are tried in one window: "x" is not
                                           ' numeric and "0" breaks the B > 0 rule. Each gives one
                                           ' message, and the window stays open.
                                           For Each b In {"x", "0"}
                                               p.TextBox2.Text = b
                                               p.Button1.PerformClick()
                                           Next
                                           p.Button2.PerformClick()
                                       End Sub)
        MouseDown(main.Chart3)
        Assert.AreEqual(2, Messages.Count)
        StringAssert.Contains("B must be greater than 0", Messages(1))
        ' After both refusals and Button2, neither the Gumbel flag nor the stress array has
        ' changed.
        Assert.AreEqual(0, GUMBEL_MAX_STR0)
        Assert.AreSame(before, STR_x)
    End Sub

    ''' <summary>
    ''' Writes the layout the importers read: the unit system on the first line, a title line, then
    ''' the given lines. In these tests the given lines are the row count, rows with five spaces
    ''' between x and y, the last index of the notes, and the notes. So "0" is followed by one note
    ''' line.
    ''' </summary>
    Private Function TableFile(name As String, unit As Integer, ParamArray lines() As String) As String
        Dim fn = Path.Combine(dir, name)
        File.WriteAllLines(fn, {CStr(unit), " title"}.Concat(lines))
        Return fn
    End Function

    <Test> Public Sub Import_ReadsAndPlotsEachKind()
        POD_TYPE0 = 1
        Dim names = {"t.cgc", "t.EIF", "t.STR", "t.rst", "t.POD", "t.BET"}
        For k = 0 To 5
            Dim fn = TableFile(names(k), 0, "3", "0     0", "0.5     0.5", "1     0.9", "0", "note " & k)
            ' The stress, residual strength and Beta files replace the rising rows. Their tables
            ' need falling values, or values that do not start at zero.
            If k = 2 Then fn = TableFile(names(k), 0, "3", "10     1", "20     0.5", "30     0.01", "0", "note 2")
            If k = 3 Then fn = TableFile(names(k), 0, "3", "0.1     50", "0.5     40", "1     20", "0", "note 3")
            If k = 5 Then fn = TableFile(names(k), 0, "3", "0.1     1", "0.5     1.2", "1     1.5", "0", "note 5")
            Dim rows As Integer
            Edit(Charts()(k), Sub(f)
                                  ' The file answer is queued inside Form2's answer, just before
                                  ' Button2 opens the open dialog from that window.
                                  AnswerFile(fn)
                                  f.Button2.PerformClick()
                                  rows = f.DataGridView12.RowCount - 1
                                  f.Button1.PerformClick()
                              End Sub)
            Assert.AreEqual(3, rows, names(k))
            Assert.AreEqual(3, Points(Charts()(k)), names(k))
            ' AppendAllText would throw if the importer still held the file open.
            File.AppendAllText(fn, "") ' the importer has let the file go
        Next
        Assert.AreEqual({3, 3, 3, 3, 3, 3}, {Ndata_cgc, Ndata_EIFS, Ndata_STR, Ndata_RST, Ndata_POD, Ndata_Beta})
        Assert.AreEqual({0.9, 0.9, 0.01, 20, 0.9, 1.5}, {Cgc_size(2), EIF_CDF(2), STR_y(2), RST_y(2), POD_y(2), Beta_y(2)})
        Assert.AreEqual({"note 0", "note 1", "note 2", "note 3", "note 4", "note 5"},
                        {CGC_notes(0), EIF_notes(0), STR_notes(0), RST_notes(0), POD_notes(0), Beta_notes(0)})
        Assert.IsEmpty(Messages)
    End Sub

    <Test> Public Sub Import_RefusesAnotherUnitSystemAndABadFile()
        ' "si.cgc" declares unit system 1 against the project's Unit_System 0. "bad.cgc" has the
        ' non-numeric time "ten".
        Dim before = Cgc_time, si = TableFile("si.cgc", 1, "2", "0     0.1", "10     0.2", "-1"), bad = TableFile("bad.cgc", 0, "2", "0     0.1", "ten     0.2", "-1")
        Edit(main.Chart1, Sub(f)
                              AnswerFile(si)
                              f.Button2.PerformClick()
                          End Sub)
        Assert.AreEqual({"The unit system in this data is not consistent with the unit system of the current project."}, Messages)
        Assert.AreSame(before, Cgc_time)
        Edit(main.Chart1, Sub(f)
                              AnswerFile(bad)
                              f.Button2.PerformClick()
                          End Sub)
        Assert.AreEqual("An error was found in reading the crack growth curve data, please check data file.", Messages.Last())
        File.AppendAllText(si, "") : File.AppendAllText(bad, "") ' both files let go
    End Sub

    <Test> Public Sub Save_WritesEachKindInTheLayoutItsImporterReads()
        POD_TYPE0 = 1
        ' SampleProject leaves POD and Beta empty, so both get three rows to save. The two stress
        ' notes have last index 1.
        Ndata_POD = 3 : POD_x = {0, 0.1, 0.2} : POD_y = {0, 0.5, 0.9}
        Ndata_Beta = 3 : Beta_x = {0.1, 0.5, 1} : Beta_y = {1, 1.2, 1.5}
        STR_notesLines = 1 : STR_notes = {"first", "second"}
        ' ToArray copies each table, so the later comparison is by value and not by reference.
        Dim saved = Tables().Select(Function(t) DirectCast(t, Double()).ToArray()).ToArray()
        Dim names = {"s.CGC", "s.EIF", "s.STR", "s.RST", "s.POD", "s.BET"}
        For k = 0 To 5
            Dim fn = Path.Combine(dir, names(k))
            Edit(Charts()(k), Sub(f)
                                  AnswerFile(fn)
                                  ' Button3 saves to the file and Button2 imports it again. The
                                  ' round trip must give back every table unchanged.
                                  f.Button3.PerformClick()
                                  AnswerFile(fn)
                                  f.Button2.PerformClick()
                              End Sub)
            Assert.IsTrue(File.Exists(fn), names(k))
        Next
        Assert.AreEqual(saved, Tables())
        Assert.AreEqual({"first", "second"}, STR_notes)
        ' The saved stress file starts with the unit system, its title, the row count 6, and then
        ' the first row.
        Assert.AreEqual({"0", " Stress exceedance data", "6", "10     1"}, File.ReadLines(Path.Combine(dir, "s.STR")).Take(4))
        Assert.IsEmpty(Messages)
    End Sub

    <Test> Public Sub PasteRowsAndDeleteRows()
        Edit(main.Chart1, Sub(f)
                              ' Three tab-separated rows are put on the clipboard. After the
                              ' paste, the grid has them plus its new-row line, hence 4.
                              Clipboard.SetText("0" & vbTab & "0.01" & vbCrLf & "100" & vbTab & "0.02" & vbCrLf & "200" & vbTab & "0.03" & vbCrLf)
                              MouseDown(f.PasteToolStripMenuItem)
                              Assert.AreEqual(4, f.DataGridView12.RowCount)
                              ' Row 1 is (100, 0.02); deleting it leaves times 0 and 200.
                              f.DataGridView12.Rows(1).Selected = True
                              f.DeleteRowToolStripMenuItem.PerformClick()
                              f.Button1.PerformClick()
                          End Sub)
        Assert.AreEqual({"Done"}, Messages)
        Assert.AreEqual({0, 200}, Cgc_time)
        Assert.AreEqual({0.01, 0.03}, Cgc_size)
        ' A stored two-point risk curve is set up. Pasting the same clipboard again and pressing
        ' OK must zero SFPoF while keeping its length of 2.
        Npoints = 1 : Analysis_points = {0, 20000} : SFPoF = {0.000001, 0.0001}
        Edit(main.Chart1, Sub(f)
                              MouseDown(f.PasteToolStripMenuItem)
                              f.Button1.PerformClick()
                          End Sub)
        Assert.AreEqual({0, 0}, SFPoF, "a pasted table clears the risk curve")
    End Sub

    <Test> Public Sub Notes_WrittenKeptShownAgainAndSaved()
        Dim shown As String() = Nothing
        Edit(main.Chart1, Sub(f)
                              ' The frm_Notes answers are queued inside Form2's answer, and each
                              ' one is opened by MouseDown on Button4. Button1 keeps the typed
                              ' notes; Button2 drops "lost".
                              Answer(Of frm_Notes)(Sub(n)
                                                       n.TextBox1.Lines = {"cracks from the hole", "measured 2025"}
                                                       n.Button1.PerformClick()
                                                   End Sub)
                              MouseDown(f.Button4)
                              Answer(Of frm_Notes)(Sub(n)
                                                       shown = n.TextBox1.Lines
                                                       n.TextBox1.Text = "lost"
                                                       n.Button2.PerformClick()
                                                   End Sub)
                              MouseDown(f.Button4)
                          End Sub)
        Assert.AreEqual({"cracks from the hole", "measured 2025"}, shown)
        ' The notes count holds the last index, so two lines give 1.
        Assert.AreEqual(1, CGC_notesLines)
        Assert.AreEqual({"cracks from the hole", "measured 2025"}, CGC_notes)

        ' Project notes go through ToolStripButton11. That button is enabled by hand, as is
        ' ToolStripButton4 for the save.
        Answer(Of frm_Notes)(Sub(n)
                                 n.TextBox1.Text = "wing panel"
                                 n.Button1.PerformClick()
                             End Sub)
        main.ToolStripButton11.Enabled = True
        MouseDown(main.ToolStripButton11)
        Assert.AreEqual({"wing panel"}, ProjectNotes)
        Dim project = Path.Combine(dir, "p.frin")
        AnswerFile(project)
        main.ToolStripButton4.Enabled = True
        main.ToolStripButton4.PerformClick()
        Dim lines = File.ReadAllLines(project)
        Dim at = Array.IndexOf(lines, "wing panel")
        ' In the saved project, the project notes' last index and text are followed directly by
        ' the crack growth notes' last index and lines.
        Assert.AreEqual({"0", "wing panel", "1", "cracks from the hole", "measured 2025"}, lines.Skip(at - 1).Take(5))

        Answer(Of frm_Notes)(Sub(n)
                                 n.TextBox1.Text = ""
                                 n.Button1.PerformClick()
                             End Sub)
        MouseDown(main.ToolStripButton11)
        ' Saving empty text sets the count to -1, the same value SampleProject uses for no notes.
        Assert.AreEqual(-1, ProjectNotesLines)
    End Sub

    ''' <summary>Opens the plotting options of a chart, types the six boxes and presses OK.</summary>
    Private Sub Options(chart As Control, ParamArray entries As String()())
        ' The boxes are in the order x minimum, x maximum, x interval, y minimum, y maximum, y
        ' interval. A refused entry keeps the window open for the next one, and the window is
        ' closed only if it is still visible afterwards.
        Answer(Of frm_GraphOptions)(Sub(f)
                                        Dim boxes = {f.TextBox1, f.TextBox2, f.TextBox31, f.TextBox3, f.TextBox4, f.TextBox6}
                                        For Each entry In entries
                                            For i = 0 To 5
                                                boxes(i).Text = entry(i)
                                            Next
                                            f.Button1.PerformClick()
                                        Next
                                        If f.Visible Then f.Close()
                                    End Sub)
        ' The right button opens the plotting options; the left button opens the table.
        MouseDown(chart, MouseButtons.Right)
    End Sub

    <Test> Public Sub PlottingOptions_ShowTheChartsValuesAndSetTheAxes()
        Chart1Xmin = 0 : Chart1Xmax = 40000 : Chart1Ymin = 0 : Chart1Ymax = 2.5 : Chart1Xinterval = 20000 : Chart1Yinterval = 1
        Dim shown As String() = Nothing
        Answer(Of frm_GraphOptions)(Sub(f)
                                        shown = {f.TextBox1.Text, f.TextBox2.Text, f.TextBox31.Text, f.TextBox3.Text, f.TextBox4.Text, f.TextBox6.Text}
                                        f.TextBox2.Text = "30000"
                                        f.TextBox31.Text = "10000"
                                        f.Button1.PerformClick()
                                    End Sub)
        MouseDown(main.Chart1, MouseButtons.Right)
        ' The six boxes echo Chart1's stored limits in box order.
        Assert.AreEqual({"0", "40000", "20000", "0", "2.5", "1"}, shown)
        Dim x = main.Chart1.ChartAreas(0).AxisX
        ' The axis reads back a maximum of 33000 for the 30000 typed, while the interval keeps the
        ' 10000 typed.
        Assert.AreEqual({0, 33000, 10000}, {x.Minimum, x.Maximum, x.Interval})
        Assert.IsEmpty(Messages)
    End Sub

    <Test> Public Sub PlottingOptions_EachRuleRefusesItsEntry()
        ' Chart1 tries a non-numeric value, a minimum above its maximum, an interval above the
        ' maximum, and negative y limits. Chart3 then tries y minimums of 0 and 0.1 and y
        ' intervals of 11 and 0.5 before a good entry. The risk curve chart tries a minimum of
        ' 1e-13 and an interval of 11, for ten refusals in all.
        Options(main.Chart1, {"a", "1", "1", "0", "1", "1"}, {"10", "5", "1", "0", "1", "1"},
                {"0", "100", "150", "0", "1", "1"}, {"0", "100", "1", "-5", "-1", "1"})
        Options(main.Chart3, {"0", "100", "10", "0", "1", "1"}, {"0", "100", "10", "0.1", "1", "1"},
                {"0", "100", "10", "1e-9", "1", "11"}, {"0", "100", "10", "1e-9", "1", "0.5"},
                {"0", "100", "10", "1e-9", "1", "1"})
        Options(main.Chart_RiskCurve, {"0", "100", "10", "1e-13", "1", "1"}, {"0", "100", "10", "1e-9", "1", "11"})
        Assert.AreEqual({"An error was found. Input numeric values only.",
                         "An error was found. Maximum value must be greater than minimum value.",
                         "An error was found. X axis interval cannnot be greater than maximum x value.",
                         "An error was found. Maximum and Minimum values cannot be less than 0.",
                         "An error was found. Minimum y value cannot be 0.",
                         "An error was found. Minimum y value cannot be greater than 1e-6.",
                         "An error was found. An error was found. Y axis interval cannnot be greater than 10.0.",
                         "An error was found. Y axis interval is an integer from 1 to 10.",
                         "An error was found. Minimum cannot be less than 1e-12.",
                         "An error was found. Y axis is in log-scale, interval must be an integer between 1 and 10."}, Messages)
        ' The last Chart3 entry is good although chart 1 kept a negative maximum from its refused entry.
        Assert.AreEqual(1.0E-9, main.Chart3.ChartAreas(0).AxisY.Minimum)
    End Sub
End Class
