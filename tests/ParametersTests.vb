Imports FracRisk_windows.My

''' <summary>A new project (unit system, then parameters) and the analysis parameters.</summary>
Public Class ParametersTests

    <TearDown> Public Sub Finish()
        Try
            ' The Finally still restores the sample project's US units when CheckAnswered throws,
            ' so a failed check here cannot leave SI units behind for later tests.
            CheckAnswered()
        Finally
            SampleProject() ' US units again for the other tests
        End Try
    End Sub

    ''' <summary>Types times, inspections (none when empty) and a lognormal POD as a user would.</summary>
    Private Sub Enter(f As frm_Parameters, final As String, mu As String, sigma As String, ParamArray inspections As String())
        ' Calling Enter with no inspection times unchecks HasInspections and leaves ComboBox1
        ' alone. With two times, the combo index becomes 1, which is the count minus one. That is
        ' the index the Excel export later reads back as count - 1.
        f.StartTime.Text = "0"
        f.FinalTime.Text = final
        f.HasInspections.Checked = inspections.Length > 0
        If inspections.Length > 0 Then f.ComboBox1.SelectedIndex = inspections.Length - 1
        For i = 0 To inspections.Length - 1
            ' The loop fills only as many InspectionTimes boxes as times were given. Boxes beyond
            ' that keep whatever they held.
            f.InspectionTimes(i).Text = inspections(i)
        Next
        f.POI.Text = "1"
        f.PODLognormal.Checked = True
        f.MU.Text = mu
        f.SIGMA.Text = sigma
    End Sub

    <Test> Public Sub NewProject_AsksUnitsThenParametersAndDrawsTheLognormalPOD()
        Dim main = MainWindowBehindLicence()
        ' The window is built before SampleProject, so the sample data is what the new project has
        ' to clear, not what the window first showed.
        SampleProject() ' the data of a project before, which the new one clears
        INSP_T = Nothing : Ndata_INSP = 0 ' no inspection times yet, as at the program's start
        ' The answers are registered in the order the dialogs come up, units first, then
        ' parameters, before ToolStripButton8 starts the new project.
        Answer(Of Form5)(Sub(f)
                             f.RadioButtonSI.Checked = True
                             f.OK_Button.PerformClick()
                         End Sub)
        Answer(Of frm_Parameters)(Sub(f)
                                      Enter(f, "60000", "0.9", "0.5", "20000", "40000")
                                      f.KcConstant.Checked = True
                                      f.OK_Button.PerformClick()
                                  End Sub)
        main.ToolStripButton8.PerformClick()
        CheckAnswered()

        Assert.AreEqual({1, "mm", "MPa", "MPa*(m)^1/2"}, {Unit_System, Unit_CrackSize, Unit_Stress, Unit_Kc})
        Assert.AreEqual("Crack size (mm)", main.Chart5.ChartAreas(0).AxisX.Title)
        Assert.AreEqual("Residual Strength (MPa)", main.Chart4.ChartAreas(0).AxisY.Title)
        ' StartTime "0" and FinalTime "60000" become NT_STEP0 and NT_MAX0. The two times entered
        ' give two inspections.
        Assert.AreEqual({0, 60000, 2}, {NT_STEP0, NT_MAX0, Ndata_INSP})
        Assert.AreEqual({20000.0, 40000.0}, INSP_T)
        ' The checked KcConstant gives KC_VARY0 0. Ndata_cgc shows the new project cleared the
        ' sample's crack growth curve.
        Assert.AreEqual({0, 0}, {Ndata_cgc, KC_VARY0})
        ' With a constant Kc and inspections, the residual strength chart, the POD chart and the
        ' findings button are shown, and Chart6 is hidden. The variable Kc test below expects the
        ' reverse.
        Assert.IsTrue(main.Chart5.Visible AndAlso main.ToolStripButton3.Visible AndAlso main.Chart4.Visible)
        Assert.IsFalse(main.Chart6.Visible)
        Assert.IsFalse(main.ToolStripButton2.Enabled, "no tables yet")
        ' The lognormal POD table and its curve: (0, 0) first, 0.5 at exp(mu), Phi(1) at exp(mu + sigma).
        Assert.AreEqual(Ndata_POD, main.Chart5.Series(0).Points.Count)
        Assert.AreEqual({0.0, 0.0}, {POD_x(0), POD_y(0)})
        For Each p In {New With {.x = Math.Exp(0.9), .pod = 0.5}, New With {.x = Math.Exp(1.4), .pod = 0.8413447}}
            ' FindIndex needs the table to hold exp(mu) and exp(mu + sigma) to within 1e-9. If
            ' either is missing, i is -1 and POD_y(-1) throws rather than failing quietly. With mu
            ' 0.9 and sigma 0.5, the points are exp(0.9) and exp(1.4), where the lognormal POD is
            ' 0.5 and Phi(1) ≈ 0.8413447.
            Dim i = Array.FindIndex(POD_x, Function(x) Math.Abs(x - p.x) < 0.000000001)
            Assert.AreEqual(p.pod, POD_y(i), 0.000001)
        Next
        Assert.IsFalse(LognormParamChanged)
        Assert.IsFalse(JustStarted)
        ' Two inspection times leave index 1 selected, and this is the value ExcelTests reads as
        ' count - 1 for the Parameters sheet.
        Assert.AreEqual(1, MyProject.Forms.frm_Parameters.ComboBox1.SelectedIndex, "the Excel export's count")

        ' The next new project first offers to save this one; Cancel keeps it.
        Answer(Of Form3)(Sub(f) f.Button3.PerformClick())
        main.ToolStripButton8.PerformClick()
        ' Cancel on the save prompt stops the new project, so the two inspections are still there.
        Assert.AreEqual(2, Ndata_INSP)

        ' A new project with a tabulated POD starts without the lognormal table of this one.
        Answer(Of Form3)(Sub(f) f.Button2.PerformClick())
        Answer(Of Form5)(Sub(f) f.OK_Button.PerformClick())
        Answer(Of frm_Parameters)(Sub(f)
                                      Enter(f, "60000", "0.9", "0.5", "20000")
                                      f.PODTabulated.Checked = True
                                      f.OK_Button.PerformClick()
                                  End Sub)
        main.ToolStripButton8.PerformClick()
        ' The tabulated POD must start empty: no rows in the POD table and no points on the chart,
        ' rather than the lognormal table left from before.
        Assert.AreEqual({0, 0}, {Ndata_POD, main.Chart5.Series(0).Points.Count})
    End Sub

    <Test> Public Sub Parameters_StoreNumbersRefuseOthersAndCancelKeepsTheValues()
        Dim main = MainWindowBehindLicence()
        SampleProject()
        main.ToolStripButton1.Enabled = True
        Answer(Of frm_Parameters)(Sub(f)
                                      f.HasInspections.Checked = False
                                      f.KcVariable.Checked = True
                                      f.YieldStrength.Text = "70"
                                      ' The first OK with "sixty" is refused and the dialog stays
                                      ' open. The lambda then corrects the fields and presses OK
                                      ' again, so exactly one error message is expected.
                                      f.KcMean.Text = "sixty"
                                      f.OK_Button.PerformClick()
                                      f.KcMean.Text = "60"
                                      f.KcStd.Text = "5"
                                      f.KcStep.Text = "0.5"
                                      f.KcMax.Text = "90"
                                      f.OK_Button.PerformClick()
                                  End Sub)
        main.ToolStripButton1.PerformClick()
        Assert.AreEqual({"An error was found. Input numeric values only."}, Messages)
        ' KcVariable gives KC_VARY0 1, and the unchecked HasInspections gives no inspection times.
        Assert.AreEqual({1, 0}, {KC_VARY0, Ndata_INSP})
        Assert.AreEqual({70, 60, 5, 0.5, 90}, {FY0, KC_AVG0, KC_STD0, DKC0, KCMAX0})
        Assert.IsTrue(main.Chart6.Visible)
        ' With a variable Kc and no inspections, only Chart6 is shown, and the POD chart and
        ' findings button go with the inspections.
        Assert.IsFalse(main.Chart4.Visible OrElse main.Chart5.Visible OrElse main.ToolStripButton3.Visible)
        Assert.AreEqual(-1, MyProject.Forms.frm_Parameters.ComboBox1.SelectedIndex, "no inspections: no selection")
        Assert.IsFalse(main.ToolStripButton2.Enabled, "no beta factors yet")
        ' Beta factors are given here so that, after Cancel, the Run button's state reflects this
        ' data rather than the dialog.
        Ndata_Beta = 2 : Beta_x = {0.01, 1} : Beta_y = {1, 1.2}
        Answer(Of frm_Parameters)(Sub(f)
                                      f.FinalTime.Text = "1000"
                                      f.KcConstant.Checked = True
                                      f.Cancel_Button.PerformClick()
                                  End Sub)
        main.ToolStripButton1.PerformClick()
        ' Cancel discards the typed FinalTime and the KcConstant choice, so the stored 40000 and
        ' the variable Kc (1) remain.
        Assert.AreEqual({40000, 1}, {NT_MAX0, KC_VARY0})
        Assert.IsTrue(main.ToolStripButton2.Enabled, "Cancel leaves Run as the data decide")
    End Sub

    <Test> Public Sub Parameters_RedrawTheLognormalPODOnlyWhenItChanges()
        Dim main = MainWindowBehindLicence()
        SampleProject()
        main.ToolStripButton1.Enabled = True
        Answer(Of frm_Parameters)(Sub(f) f.OK_Button.PerformClick())
        main.ToolStripButton1.PerformClick()
        ' POD_y(5) is overwritten as a marker. If OK recomputed the table without any change, the
        ' marker would be lost.
        POD_y(5) = 0.123
        Answer(Of frm_Parameters)(Sub(f) f.OK_Button.PerformClick())
        main.ToolStripButton1.PerformClick()
        Assert.AreEqual(0.123, POD_y(5), "OK alone changes nothing")
        Answer(Of frm_Parameters)(Sub(f)
                                      f.SIGMA.Text = "0.4"
                                      f.OK_Button.PerformClick()
                                  End Sub)
        main.ToolStripButton1.PerformClick()
        Assert.AreEqual(0.4, SIGMA0)
        ' After sigma becomes 0.4, the redrawn table's second x must equal exp(ln 0.1 - 1.2),
        ' where 1.2 is three times the new sigma.
        Assert.AreEqual(Math.Exp(Math.Log(0.1) - 1.2), POD_x(1), 0.000000001)
    End Sub
End Class
