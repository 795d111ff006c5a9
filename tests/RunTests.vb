Imports FracRisk_windows.My

''' <summary>Running the analysis through the engine, and the risk curve's data.</summary>
Public Class RunTests

    <TearDown> Public Sub Finish()
        CheckAnswered()
    End Sub

    Private Function Run() As Form1
        Dim main = MainWindowBehindLicence()
        ' The helper checks that Run becomes enabled from the data alone before clicking it, so
        ' any test using it fails early if the input is incomplete.
        RunAnalysis_Enable()
        Assert.IsTrue(main.ToolStripButton2.Enabled, "the run is enabled once the data is there")
        main.ToolStripButton2.PerformClick()
        Return main
    End Function

    Private Function RiskAt(time As Double) As Double
        ' IndexOf matches the time exactly and returns the first match. At 20000, where the curve
        ' has two entries, that is the value before the inspection. A time not on the curve gives
        ' -1, and the lookup throws.
        Return SFPoF(Array.IndexOf(Analysis_points, time))
    End Function

    <Test> Public Sub Run_ComputesTheRiskCurveFromTheInput()
        SampleProject()
        Dim main = Run()
        CollectionAssert.Contains(Messages, "Analysis completed")
        ' The curve has Npoints + 1 entries. An inspection time appears twice, once before and
        ' once after the drop.
        Dim at20000 = Enumerable.Range(0, Npoints + 1).Where(Function(i) Analysis_points(i) = 20000).ToArray()
        Assert.AreEqual(2, at20000.Length, "the inspection is a vertical step")
        Assert.Less(SFPoF(at20000(1)), SFPoF(at20000(0)), "the inspection drops the risk")
        Assert.Less(RiskAt(8000), RiskAt(16000))
        Assert.Less(SFPoF(at20000(1)), RiskAt(40000))
        Assert.That(nA, [Is].GreaterThan(0)) : Assert.That(nB, [Is].GreaterThan(0))
        ' The analysis points include RiskLimitA(1), the time at which the curve reaches exactly
        ' 1e-7.
        Assert.AreEqual(1.0E-07, SFPoF(Array.IndexOf(Analysis_points, RiskLimitA(1))))
        Assert.AreEqual(2, main.Chart_RiskCurve.Series(1).Points.Count - 1, "the 1e-7 limit line")
        Assert.AreEqual(nA + nB, main.Chart_RiskCurve.Annotations.Count, "a label per limit crossing")
        Assert.IsTrue(main.ToolStripButton4.Enabled, "the project can be saved")
        Dim before = RiskAt(40000)
        ' Higher stress exceedance values than the sample's, so the same run must give a higher
        ' risk at 40000.
        STR_y = {1, 0.3, 0.003, 0.00003, 0.0000003, 0.000000003}
        Run()
        Assert.Greater(RiskAt(40000), before, "a higher stress exceedance gives a higher risk")
        ' A zero final time makes the run fail, and the test checks that nothing from the failure
        ' is plotted or made savable.
        NT_MAX0 = 0 : Chart_RiskCurveXmax = 0
        main = Run()
        CollectionAssert.Contains(Messages, "Error in running the analysis, check your input data.")
        CollectionAssert.DoesNotContain(Messages, "Analysis completed")
        Assert.IsFalse(main.ToolStripButton4.Enabled Or main.Chart_RiskCurve.Visible, "a failed run is not plotted or saved")
    End Sub

    <Test> Public Sub PreRunChecks_RefuseAShortEifsAndSuggestLongerCurves()
        SampleProject()
        ' The EIFS cumulative distribution now ends short of 1, and the run stops with an
        ' extrapolation error as the last message.
        EIF_CDF(4) = 0.9999
        Run()
        CollectionAssert.DoesNotContain(Messages, "Analysis completed")
        StringAssert.StartsWith("Error message: Extrapolate EIFS", Messages.Last())
        SampleProject()
        ' With fewer residual strength and crack growth points, the two curves end early. The run
        ' then gives two suggestions first but still completes.
        Ndata_RST = 4 : Ndata_cgc = 8
        Run()
        StringAssert.StartsWith("Suggestion: Extrapolate the residual strength curve up to stress = ", Messages(0))
        StringAssert.StartsWith("Suggestion: Extrapolate crack growth curve until size >= 1.00", Messages(1))
        CollectionAssert.Contains(Messages, "Analysis completed")
    End Sub

    <Test> Public Sub RiskCurveData_IsListedAndSavedAsText()
        SampleProject()
        Dim main = Run()
        main.ToolStripButton1.Enabled = True
        Dim rows = 0
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".txt")
        AnswerFile(file)
        Answer(Of Form2)(Sub(f)
                             ' RowCount includes the grid's blank new row, so one is subtracted.
                             ' The rest is one row per analysis point, Npoints + 1 rows.
                             rows = f.DataGridView12.RowCount - 1
                             f.Button3.PerformClick()
                             f.Button1.PerformClick()
                         End Sub)
        MouseDown(main.Chart_RiskCurve)
        Assert.AreEqual(Npoints + 1, rows)
        Dim lines = IO.File.ReadAllLines(file)
        ' The text file begins with three header lines: "0", " PoF curve" and the row count. The
        ' points follow one per line, so lines(4) holds point 1, and the file has rows + 3 lines
        ' in all.
        Assert.AreEqual({"0", " PoF curve", CStr(rows)}, lines.Take(3).ToArray())
        Assert.AreEqual(Analysis_points(1) & "     " & SFPoF(1), lines(4))
        Assert.AreEqual(rows + 3, lines.Length)
    End Sub
End Class
