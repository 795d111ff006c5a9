Imports System.Reflection

''' <summary>Save and open projects, recent files, inspection findings.</summary>
Public Class ProjectTests
    ''' <summary>
    ''' Messages are compared against this exact text, capitals included.
    ''' </summary>
    Private Const Refused = "An Error was found, non-existent Or incomplete project."

    <TearDown> Public Sub Finish()
        ' The pattern "frin-*" matches both the .frin files Save writes and the ".frin.txt" files
        ' built from them, so both are removed.
        For Each f In IO.Directory.GetFiles(IO.Path.GetTempPath(), "frin-*")
            IO.File.Delete(f)
        Next
        CheckAnswered()
    End Sub

    ''' <summary>SampleProject with findings, notes, units, chart limits and a risk curve.</summary>
    Private Shared Sub Sample()
        SampleProject()
        ' Two findings with times 3 and 4 and sizes 1 and 2. The Findings tests read them back as
        ' "3,1" and "4,2".
        NF0 = 2 : cNFT0 = {3, 4} : cNFS0 = {1, 2} : FTIME0 = 30000 : COV_C0 = 0.1 : COV_P0 = 0.2 : CL0 = 0.95
        ' Analysis_points and SFPoF hold Npoints + 1 entries, here 3 for Npoints 2, the same count
        ' RunTests uses.
        Npoints = 2 : Analysis_points = {0, 20000, 40000} : SFPoF = {0.000000001, 0.000001, 0.0001}
        ProjectNotesLines = 1 : ProjectNotes = {"first", "second"}
        Unit_System = 1 : Unit_Time = "Cycles" : Unit_CrackSize = "mm" : Unit_Stress = "MPa" : Unit_Kc = "MPa*m^1/2"
        Chart1Xmax = 45000 : Chart1Ymax = 3 : Chart2Xmax = 0.01 : Chart2Ymax = 1 : Chart3Xmax = 70 : Chart3Ymin = 0.000000001
        Chart3Ymax = 1 : Chart4Xmax = 2 : Chart4Ymax = 60 : Chart5Xmax = 1 : Chart5Ymax = 1 : Chart6Xmax = 1 : Chart6Ymax = 2
        Chart_RiskCurveXmin = 0 : Chart_RiskCurveXmax = 45000 : Chart_RiskCurveYmin = 0.0000000001 : Chart_RiskCurveYmax = 1
        Chart3Xinterval = 10 : Chart3Yinterval = 1 : Chart4Xinterval = 0.5 : Chart4Yinterval = 10
        Chart_RiskCurveXinterval = 5000 : Chart_RiskCurveYinterval = 1
    End Sub

    ''' <summary>Saves through ToolStripButton4 (enabled, as after a run) to a new .frin file.</summary>
    Private Shared Function Save(main As Form1) As String
        ' The file name has a "frin-" prefix so Finish can find it, and a 32-digit Guid so each
        ' save gets its own new file.
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), "frin-" & Guid.NewGuid().ToString("N") & ".frin")
        ' Save is enabled by hand, as a run would leave it, so PerformClick is not ignored.
        main.ToolStripButton4.Enabled = True
        AnswerFile(path)
        main.ToolStripButton4.PerformClick()
        Return path
    End Function

    Private Shared Sub Open(main As Form1, path As String)
        ' With ProjectToSave False, no save prompt comes up before the file dialog, so the only
        ' answer needed is the file path.
        ProjectToSave = False
        AnswerFile(path)
        main.ToolStripButton5.PerformClick()
    End Sub

    ''' <summary>Shows the recent files and clicks the entry, as the pointer moves over it and clicks.</summary>
    Private Shared Sub ClickRecent(main As Form1, path As String)
        main.ToolStripButton13.PerformClick()
        ' IndexOf returns -1 when the path is not listed, and GetItemRectangle then throws, so a
        ' missing entry fails here.
        Dim r = main.ListBox1.GetItemRectangle(main.ListBox1.Items.IndexOf(path))
        Dim e As New MouseEventArgs(MouseButtons.Left, 1, r.X + 5, r.Y + r.Height \ 2, 0)
        For Each name In {"OnMouseMove", "OnMouseClick"}
            ' OnMouseMove and OnMouseClick are protected members of Control, so they are called
            ' through reflection. Both get the same point, 5 pixels in from the item's left edge
            ' and at its vertical middle, so the move selects the same entry the click then opens.
            GetType(Control).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main.ListBox1, {e})
        Next
    End Sub

    Private Shared Function Recent(main As Form1) As List(Of String)
        ' The list is shown again first so that its items reflect the latest saves and opens.
        main.ToolStripButton13.PerformClick()
        Return main.ListBox1.Items.Cast(Of String)().ToList()
    End Function

    <Test> Public Sub Save_WritesTheProjectInOrderAndListsIt()
        Dim main = MainWindowBehindLicence()
        Sample()
        Dim path = Save(main)
        Dim lines = IO.File.ReadAllLines(path), text = String.Join("|", lines)
        Assert.AreEqual(176, lines.Length)
        ' The start of the file holds the sample's crack growth table: 9 rows, then pairs starting
        ' 0, 0.001 and 5000, 0.002. This matches the nine points Chart1 shows after opening.
        StringAssert.StartsWith("2|0|9|0|0.001|5000|0.002|", text)
        StringAssert.Contains("|2|10|0|0|1|20000|0|40000|0|" & MU0 & "|0.5|1|0|0|0|0|1|0|0|0|0|2|3|1|4|2|30000|0.1|0.2|0.95|2|0|1E-09|20000|1E-06|40000|0.0001|", text)
        StringAssert.Contains("|1|first|second|-1|-1|-1|-1|-1|-1|", text)
        CollectionAssert.AreEqual(lines.Skip(91).Take(28), lines.Skip(128).Take(28), "chart limits, twice")
        ' Double.ToString writes 1E-10, so the risk curve limits appear as "1E-10" in the text,
        ' not as a decimal.
        Assert.AreEqual({"0", "45000", "1E-10", "1"}, lines.Skip(115).Take(4))
        ' The file ends with its own path, which is why the round-trip check below removes each
        ' file's path before comparing.
        StringAssert.EndsWith("|10|1|0.5|10|" & String.Join("|", lines.Skip(164).Take(4)) & "|5000|1|1|Cycles|mm|MPa|MPa*m^1/2|" & path, text)
        StringAssert.EndsWith("Project : " & path.Replace(".frin", ""), main.Text)
        CollectionAssert.Contains(Recent(main), path)
    End Sub

    <Test> Public Sub Open_AsksToSaveFirstAndBringsTheProjectBackWhole()
        Dim main = MainWindowBehindLicence()
        Sample()
        KC_VARY0 = 1 : Ndata_Beta = 2 : Beta_x = {0.01, 1} : Beta_y = {1, 1.2} : Ndata_RST = 1 : RST_x = {0.1} : RST_y = {0.1}
        Dim path = Save(main)
        ' A fresh main window, so the opened project has to rebuild every chart itself.
        main = MainWindowBehindLicence()
        SampleProject()
        ProjectToSave = True
        Answer(Of Form3)(Sub(f) f.Button3.PerformClick())
        main.ToolStripButton5.PerformClick()
        Assert.AreEqual(0, NF0, "Cancel keeps the current project")
        ProjectToSave = True
        Answer(Of Form3)(Sub(f) f.Button2.PerformClick())
        AnswerFile(path)
        main.ToolStripButton5.PerformClick()
        Dim again = Save(main)
        ' Saving the opened project again must give the same text, apart from the path, proving
        ' every field was read back into place.
        Assert.AreEqual(IO.File.ReadAllText(path).Replace(path, ""), IO.File.ReadAllText(again).Replace(again, ""))
        Assert.IsTrue(main.Chart6.Visible And Not main.Chart4.Visible And main.Chart5.Visible And main.ToolStripButton3.Visible)
        Assert.AreEqual(45000, main.Chart1.ChartAreas(0).AxisX.Maximum)
        Assert.AreEqual(9, main.Chart1.Series(0).Points.Count)
        Assert.IsTrue(main.Chart_RiskCurve.Visible)
        Assert.AreEqual(4, main.Chart_RiskCurve.Series(0).Points.Count)
        Sample()
        ' A zero chart maximum makes the Open step derive it from the data. Here that is 60 for
        ' both the stress and the residual strength axes.
        Chart3Xmax = 0 : Chart4Ymax = 0 ' as typed tables leave them
        Open(main, Save(main))
        Assert.AreEqual({60, 60}, {main.Chart3.ChartAreas(0).AxisX.Maximum, main.Chart4.ChartAreas(0).AxisY.Maximum}, "the largest stress and strength")
    End Sub

    <Test> Public Sub Open_RefusesTruncatedOrForeignFilesButOpensABetaProject()
        Sample()
        KC_VARY0 = 1 : Ndata_RST = 1 : RST_x = {0.1} : RST_y = {0.1} : Chart4Xmax = 0 : Chart4Ymax = 0
        Dim main = MainWindowBehindLicence()
        Dim cut = Save(main), foreign = cut & ".txt"
        Open(main, cut)
        Assert.IsTrue(main.Chart6.Visible)
        Ndata_RST = 0 : Chart4Xmax = 0 : Chart4Ymax = 0
        Open(main, Save(main))
        Assert.AreEqual(0, Ndata_RST, "a beta project with no residual strength points")
        CollectionAssert.DoesNotContain(Messages, Refused)
        Dim text = IO.File.ReadAllText(cut)
        ' The file is cut right after the first "E-", so it ends in the middle of an exponent such
        ' as "1E-".
        IO.File.WriteAllText(cut, text.Substring(0, text.IndexOf("E-") + 2)) ' cut inside a number
        IO.File.WriteAllText(foreign, "not a project")
        Open(main, cut)
        Open(main, foreign)
        ' Each bad file is refused exactly once: the truncated one and the foreign one.
        Assert.AreEqual({Refused, Refused}, Messages.Where(Function(m) m = Refused))
    End Sub

    <Test> Public Sub RecentFiles_ListEachProjectOnceNewestFirstAndOpenOnClick()
        Try
            ' DeleteSetting raises an error when the section does not exist, so the error is
            ' ignored. The list then starts empty, and its order depends only on this test's
            ' saves.
            DeleteSetting("FracRisk", Form1.ThisKey)
        Catch ex As Exception
        End Try
        Sample()
        Dim main = MainWindowBehindLicence()
        Dim a = Save(main), b = Save(main), c = Save(main)
        main = MainWindowBehindLicence()
        Open(main, c)
        ' Opening c, already the newest, leaves the order c, b, a.
        Assert.AreEqual({c, b, a}, Recent(main))
        Answer(Of Form3)(Sub(f) f.Button3.PerformClick())
        ClickRecent(main, b)
        Assert.AreEqual(c, Project_Name, "Cancel keeps the current project")
        Answer(Of Form3)(Sub(f) f.Button2.PerformClick())
        ClickRecent(main, b)
        Assert.AreEqual(b, Project_Name)
        ' Opening b moves it to the front while c and a keep their order, and no path is listed
        ' twice.
        Assert.AreEqual({b, c, a}, Recent(main))
        Answer(Of Form3)(Sub(f) f.Button2.PerformClick())
        ClickRecent(main, a)
        Assert.AreEqual(a, Project_Name)
        Assert.AreEqual({a, b, c}, Recent(main))
    End Sub

    <Test> Public Sub Findings_AreKeptSavedAndOpenedAgain()
        Sample()
        Dim main = MainWindowBehindLicence()
        Open(main, Save(main))
        Answer(Of CrackSizeInspection)(Sub(f)
                                           ' One row is added to the two findings the sample
                                           ' holds, so NF0 goes from 2 to 3.
                                           f.DataGridView1.Rows.Add("7", "8")
                                           f.TextBox1.Text = "12000"
                                           f.Button1.PerformClick()
                                       End Sub)
        main.ToolStripButton3.PerformClick()
        Assert.IsTrue(main.Enabled, "the main window is usable again")
        Dim path = Save(main)
        SampleProject()
        Open(main, path)
        Dim shown As New List(Of String)
        Answer(Of CrackSizeInspection)(Sub(f)
                                           ' Only the first three rows are read, one per finding,
                                           ' leaving out any blank new row the grid shows.
                                           shown.AddRange(f.DataGridView1.Rows.Cast(Of DataGridViewRow).Take(3).Select(Function(r) CStr(r.Cells(0).Value & "," & r.Cells(1).Value)))
                                           shown.AddRange({f.TextBox1.Text, f.TextBox4.Text})
                                           f.Button2.PerformClick()
                                       End Sub)
        main.ToolStripButton3.PerformClick()
        Assert.AreEqual({"3,1", "4,2", "7,8", "12000", "0.95"}, shown)
        Assert.AreEqual(3, NF0)
    End Sub

    <Test> Public Sub Findings_RefuseNonNumbersAndCancelChangesNothing()
        Sample()
        Dim main = MainWindowBehindLicence()
        ' A ToolStrip item's PerformClick fires only when the item is enabled and available, so
        ' the findings button is made visible here.
        main.ToolStripButton3.Visible = True
        Answer(Of CrackSizeInspection)(Sub(f)
                                           f.TextBox2.Text = "0.3"
                                           ' Each of "x", "2.5" and the empty string is refused
                                           ' with the row 1 message, giving the three identical
                                           ' messages expected below.
                                           For Each bad In {"x", "2.5", ""}
                                               f.DataGridView1.Rows(0).Cells(0).Value = bad
                                               f.Button1.PerformClick()
                                           Next
                                           f.DataGridView1.Rows(0).Cells(0).Value = "5"
                                           f.TextBox4.Text = "high"
                                           f.Button1.PerformClick()
                                           ' Button2 closes without storing, so the typed "0.3"
                                           ' and "5" are dropped, and the next showing has 3 and
                                           ' 0.1 again.
                                           f.Button2.PerformClick()
                                       End Sub)
        main.ToolStripButton3.PerformClick()
        Dim shown As String = Nothing
        Answer(Of CrackSizeInspection)(Sub(f)
                                           shown = f.DataGridView1.Rows(0).Cells(0).Value & " " & f.TextBox2.Text
                                           f.Button2.PerformClick()
                                       End Sub)
        main.ToolStripButton3.PerformClick()
        Assert.AreEqual("3 0.1", shown, "the next showing has the stored values")
        Assert.AreEqual(Enumerable.Repeat("An error was found in row no. 1, whole numbers are needed.", 3).Concat({"An error was found in CL0, a number is needed."}), Messages)
        Assert.AreEqual({2, 3, 1}, {NF0, cNFT0(0), cNFS0(0)})
        Assert.AreEqual({0.1, 0.95}, {COV_C0, CL0})
    End Sub
End Class
