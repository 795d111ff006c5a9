Imports System.Windows.Forms.DataVisualization.Charting
Imports Microsoft.Office.Interop
Imports System.IO


Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    Public Sub ReadAnalysisType1()
        'Reads data if the analysis is for single location.....
    End Sub

    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        'Input data for uncertainty analysis....
        Form3.ShowDialog()
        ' If the dialog was cancelled, this form is kept; otherwise it is disposed.
        If CancelCommand Then Exit Sub
        Me.Dispose()

    End Sub


    Private Sub Chart_RiskCurve_Click(sender As Object, e As EventArgs) Handles Chart_RiskCurve.Click

    End Sub


    Private Sub Chart_RiskCurve_MouseDown(sender As Object, e As MouseEventArgs) Handles Chart_RiskCurve.MouseDown

        ' ToolStripButton1 is enabled only by SingleSitePBP_Analysis, so a disabled button means
        ' no project has been started.
        If Not ToolStripButton1.Enabled Then
            IsError = True
            MessageBox("Start a project by completing the parameters, click 'New Project' or 'Open Project' button then complete the parameters")
            Exit Sub
        End If
        ' Set before either dialog opens, because the dialogs are shown afterwards.
        Curr_Data = 7

        ' A left click opens the data dialog and a right click opens the graph options; any other
        ' button does nothing.
        If e.Button = MouseButtons.Left Then
            Form2.ShowDialog()
        End If

        If e.Button = MouseButtons.Right Then
            frm_GraphOptions.ShowDialog()
        End If

    End Sub

    Private Sub ToolStripButton8_Click(sender As Object, e As EventArgs) Handles ToolStripButton8.Click
        '--F.A.S.T
        If Not JustStarted Then
            'sets uncertainty analysis to be not ready...
            Form3.ShowDialog()
            ListBox1.Visible = False
            ' The list box is hidden even when the dialog is cancelled, because that happens
            ' before the cancel check.
            If CancelCommand Then Exit Sub
        End If

        Form5.ShowDialog()

        Flag_CGC = False
        Flag_EIF = False
        Flag_STR = False
        Flag_RST = False
        Flag_Beta = False
        Flag_POD = False

        Chart1.Visible = False
        Chart2.Visible = False
        Chart3.Visible = False
        Chart4.Visible = False
        Chart5.Visible = False
        Chart6.Visible = False
        Chart_RiskCurve.Visible = False

        ToolStripButton2.Enabled = False
        ToolStripButton4.Enabled = False
        ToolStripButton11.Enabled = False

        'Clear notes.....

        ProjectNotesLines = -1
        ' A line count of -1 marks empty notes. ReDim without Preserve discards the old lines and
        ' leaves a single slot at index 0.
        ReDim ProjectNotes(0)

        CGC_notesLines = -1
        ReDim CGC_notes(0)

        EIF_notesLines = -1
        ReDim EIF_notes(0)

        STR_notesLines = -1
        ReDim STR_notes(0)

        RST_notesLines = -1
        ReDim RST_notes(0)

        POD_notesLines = -1
        ReDim POD_notes(0)


        Beta_notesLines = -1
        ReDim Beta_notes(0)


        ' The plots are refreshed after the flags and notes are cleared. The single-location setup
        ' then resets the data counts and opens the parameter dialog.
        Refresh_Plot()

        SingleSitePBP_Analysis()
    End Sub

    Private Sub FracRiskToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FracRiskToolStripMenuItem.Click
        SingleSitePBP_Analysis()
    End Sub

    ''' <summary>
    ''' Resets every data count and flag, clears the chart points, and then asks for the
    ''' single-location parameters. ToolStripButton1 is enabled first, which unlocks the risk-curve
    ''' chart.
    ''' </summary>
    Private Sub SingleSitePBP_Analysis()
        '--Single-location PBP analysis....
        ToolStripButton1.Enabled = True
        ' This test must come before Ndata_cgc is reset below, so it sees the count from the
        ' previous project.
        If Ndata_cgc <= 0 Then TabControl1.TabPages(0).Visible = True
        Chart_RiskCurve.Visible = True
        Chart1.Visible = True
        Chart2.Visible = True
        Chart3.Visible = True
        ' POI0 starts at 1 for each new analysis and is exported as POI.
        POI0 = 1
        Ndata_cgc = 0
        Ndata_EIFS = 0
        Ndata_STR = 0
        Ndata_RST = 0
        Ndata_Beta = 0
        Ndata_POD = 0
        ' Chart5 is cleared below, so the parameters dialog draws a lognormal POD again.
        LognormParamChanged = True

        Flag_CGC = False
        Flag_EIF = False
        Flag_STR = False
        Flag_RST = False
        Flag_Beta = False
        Flag_POD = False

        ToolStripButton2.Enabled = False
        ToolStripButton11.Enabled = False

        ' Only the first series of each chart is cleared. Each chart needs at least one series, or
        ' Series(0) throws.
        Chart1.Series(0).Points.Clear()
        Chart2.Series(0).Points.Clear()
        Chart3.Series(0).Points.Clear()
        Chart4.Series(0).Points.Clear()
        Chart5.Series(0).Points.Clear()
        Chart6.Series(0).Points.Clear()
        ' The risk curve ends up hidden even though it was shown above; it stays hidden until
        ' results are plotted again.
        Chart_RiskCurve.Visible = False

        '---Read the parameters in single-location analysis....
        frm_Parameters.ShowDialog()
    End Sub


    Private Sub MSDToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MSDToolStripMenuItem.Click
        MsgBox("MSD is not yet working!")
    End Sub

    Private Sub ToolStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked

    End Sub

    Private Sub ToolStrip2_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs)

    End Sub


    Private Sub ToolStripButton13_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ContextMenuStrip1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening

    End Sub

    Private Sub ThreadForCalculation()
        'THIS SUB WORKS (no need for it now)....
        Calculate()
    End Sub

    Private Sub ToolStripButton9_Click(sender As Object, e As EventArgs) Handles ToolStripButton9.Click
        'Displays the About box...
        AboutBox1.ShowDialog()
    End Sub

    ''' <summary>
    ''' The file is looked for in the program folder, whatever the working directory. The shell
    ''' then opens it with the viewer associated with PDF files.
    ''' </summary>
    Private Sub ToolStripButton10_Click(sender As Object, e As EventArgs) Handles ToolStripButton10.Click
        'This sub works, it opens the FracRisk User Manual with helps on the program
        Process.Start(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "FracRisk User Manual.pdf"))
    End Sub

    Private Sub ToolStripButton11_Click(sender As Object, e As EventArgs) Handles ToolStripButton11.Click

    End Sub

    Private Sub ToolStripButton11_MouseDown(sender As Object, e As MouseEventArgs) Handles ToolStripButton11.MouseDown
        '--Adding Notes button.....
        Curr_Data = 0
        frm_Notes.ShowDialog()
    End Sub


    Private Sub ToolStripButton2_GiveFeedback(sender As Object, e As GiveFeedbackEventArgs) Handles ToolStripButton2.GiveFeedback

    End Sub

    Private Sub ToolStripButton2_MouseDown(sender As Object, e As MouseEventArgs) Handles ToolStripButton2.MouseDown

    End Sub

    Private Sub ToolStripButton2_MouseHover(sender As Object, e As EventArgs) Handles ToolStripButton2.MouseHover

    End Sub


    Private Sub Form1_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown

    End Sub

    Private Sub Form1_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove

    End Sub

    Private Sub Form1_MouseUp(sender As Object, e As MouseEventArgs) Handles Me.MouseUp

    End Sub


    Private Sub ToolStripButton12_Click(sender As Object, e As EventArgs) Handles ToolStripButton12.Click
        '--Export parameters, and outputs to Excel... 
        Dim ExcelApp As Excel.Application

        'Opens Excel and writes the parameters and curves into new sheets... 
        ExcelApp = New Excel.Application
        ExcelApp.Visible = True
        ' With screen updating on, the user can watch the cells fill while the export runs.
        ExcelApp.ScreenUpdating = True

        MessageBox0("FracRisk is exporting summary to Excel, have patience ......")

        Dim ExWrkBk As Excel.Workbook = ExcelApp.Workbooks.Add 'Creates a workbook file ...
        Dim NewSheet As Excel.Worksheet 'sets up a worksheet type (variable) NewSheet.
        NewSheet = ExWrkBk.Worksheets.Add 'Adds a worksheet to the workbook file, and the variable.... 

        NewSheet.Name = "Parameters"

        NewSheet.Range("A1").Formula = "Analysis parameters"

        NewSheet.Range("A2").Formula = "Starting time:"
        NewSheet.Range("B2").Formula = NT_STEP0

        NewSheet.Range("A3").Formula = "Final time:"
        NewSheet.Range("B3").Formula = NT_MAX0

        NewSheet.Range("A4").Formula = "Yield strength (" & Unit_Stress & ") = "
        NewSheet.Range("B4").Formula = FY0

        NewSheet.Range("A5").Formula = "fracture toughness, Kc ="
        NewSheet.Range("B5").Formula = KC_AVG0

        NewSheet.Range("A6").Formula = "fracture toughness, std. dev. ="
        NewSheet.Range("B6").Formula = KC_STD0

        NewSheet.Range("A7").Formula = "Gumbel parameter, A="
        NewSheet.Range("B7").Formula = GUMBEL_A0

        NewSheet.Range("A8").Formula = "Gumbel parameter, B="
        NewSheet.Range("B8").Formula = GUMBEL_B0

        NewSheet.Range("A9").Formula = "number of inspections="
        ' SelectedIndex is zero-based, so index 0 exports 1 inspection. With nothing selected the
        ' index is -1 and 0 is written.
        NewSheet.Range("B9").Formula = frm_Parameters.ComboBox1.SelectedIndex() + 1

        NewSheet.Range("A10").Formula = "POI = "
        NewSheet.Range("B10").Formula = POI0

        NewSheet.Range("A11").Formula = "Lognormal, mu= "
        NewSheet.Range("B11").Formula = MU0

        NewSheet.Range("A12").Formula = "Lognormal, sigma= "
        NewSheet.Range("B12").Formula = SIGMA0


        '---Exports cgc data....

        Dim i As Int32
        ' Worksheets.Add with no position inserts before the active sheet and makes the new sheet
        ' active. The tabs therefore end up in reverse order, with SFPoF curve first and
        ' Parameters last.
        NewSheet = ExWrkBk.Worksheets.Add 'Adds a worksheet to the workbook file, and the variable....
        NewSheet.Name = "CG curve"
        NewSheet.Range("A1").Formula = Unit_Time
        NewSheet.Range("B1").Formula = "Crack size (" & Unit_CrackSize & ")"
        ' Row 1 holds the headers, so point i goes to row i + 2, e.g. i = 0 goes to A2/B2. When
        ' the count is 0 the loop does not run and only the headers are written.
        For i = 0 To Ndata_cgc - 1
            NewSheet.Range("A" & CStr(i + 2)).Formula = Cgc_time(i)
            NewSheet.Range("B" & CStr(i + 2)).Formula = Cgc_size(i)
        Next i

        '---Exports EIFs....
        NewSheet = ExWrkBk.Worksheets.Add 'Adds a worksheet to the workbook file, and the variable....
        NewSheet.Name = "EIFS"
        NewSheet.Range("A1").Formula = "Crack size (" & Unit_CrackSize & ")"
        NewSheet.Range("B1").Formula = "CDF"
        For i = 0 To Ndata_EIFS - 1
            NewSheet.Range("A" & CStr(i + 2)).Formula = EIF_size(i)
            NewSheet.Range("B" & CStr(i + 2)).Formula = EIF_CDF(i)
        Next i

        '---Exports stress iexceedance curve....
        NewSheet = ExWrkBk.Worksheets.Add 'Adds a worksheet to the workbook file, and the variable....
        NewSheet.Name = "Stress exceedance"
        NewSheet.Range("A1").Formula = "Stress (" & Unit_Stress & ")"
        NewSheet.Range("B1").Formula = "Exceedance Probability"
        For i = 0 To Ndata_STR - 1
            NewSheet.Range("A" & CStr(i + 2)).Formula = STR_x(i)
            NewSheet.Range("B" & CStr(i + 2)).Formula = STR_y(i)
        Next i


        '---Exports residual strength....
        NewSheet = ExWrkBk.Worksheets.Add 'Adds a worksheet to the workbook file, and the variable....
        NewSheet.Name = "Residual strength"
        NewSheet.Range("A1").Formula = "Crack size (" & Unit_CrackSize & ")"
        NewSheet.Range("B1").Formula = "Residual strength (" & Unit_Stress & ")"
        For i = 0 To Ndata_RST - 1
            NewSheet.Range("A" & CStr(i + 2)).Formula = RST_x(i)
            NewSheet.Range("B" & CStr(i + 2)).Formula = RST_y(i)
        Next i

        '---Exports POD curve....
        NewSheet = ExWrkBk.Worksheets.Add 'Adds a worksheet to the workbook file, and the variable....
        NewSheet.Name = "POD curve"
        NewSheet.Range("A1").Formula = "Crack size (" & Unit_CrackSize & ")"
        NewSheet.Range("B1").Formula = "POD"
        For i = 0 To Ndata_POD - 1
            NewSheet.Range("A" & CStr(i + 2)).Formula = POD_x(i)
            NewSheet.Range("B" & CStr(i + 2)).Formula = POD_y(i)
        Next i

        '---Exports Beta curve....
        NewSheet = ExWrkBk.Worksheets.Add 'Adds a worksheet to the workbook file, and the variable....
        NewSheet.Name = "Beta factors"
        NewSheet.Range("A1").Formula = "Crack size (" & Unit_CrackSize & ")"
        NewSheet.Range("B1").Formula = "Beta"
        For i = 0 To Ndata_Beta - 1
            NewSheet.Range("A" & CStr(i + 2)).Formula = Beta_x(i)
            NewSheet.Range("B" & CStr(i + 2)).Formula = Beta_y(i)
        Next i

        '---Exports SFPoF curve....
        NewSheet = ExWrkBk.Worksheets.Add 'Adds a worksheet to the workbook file, and the variable....
        NewSheet.Name = "SFPoF curve"
        NewSheet.Range("A1").Formula = Unit_Time
        NewSheet.Range("B1").Formula = "SFPoF"
        ' This bound is inclusive, unlike the loops above. Analysis_points and SFPoF are read at
        ' indices 0 through Npoints, which gives Npoints + 1 rows.
        For i = 0 To Npoints
            NewSheet.Range("A" & CStr(i + 2)).Formula = Analysis_points(i)
            NewSheet.Range("B" & CStr(i + 2)).Formula = SFPoF(i)
        Next i


        ' Runs only after the data sheets exist. Excel refuses to delete the last sheet of a
        ' workbook, so the default sheets from Workbooks.Add must go after the new ones are added.
        ' A new workbook may hold fewer than the three default sheets; a name it lacks is skipped.
        On Error Resume Next
        ExWrkBk.Sheets("Sheet1").delete()
        ExWrkBk.Sheets("Sheet2").delete()
        ExWrkBk.Sheets("Sheet3").delete()
        On Error GoTo 0

        ' Brings Excel to the front and leaves it open for the user. The release calls below only
        ' drop this program's references to the Excel objects.
        AppActivate(ExcelApp.Caption)
        Application.DoEvents()
        If System.Runtime.InteropServices.Marshal.IsComObject(ExcelApp) Then System.Runtime.InteropServices.Marshal.FinalReleaseComObject(ExcelApp)
        If System.Runtime.InteropServices.Marshal.IsComObject(ExWrkBk) Then System.Runtime.InteropServices.Marshal.FinalReleaseComObject(ExWrkBk)

        ExcelApp = Nothing
        ExWrkBk = Nothing
        ' Collecting and then waiting for finalizers lets the released wrappers be finalized now
        ' rather than at some later collection.
        GC.Collect()
        GC.WaitForPendingFinalizers()

        MyMessageBox.Dispose()

    End Sub


    Private Sub OpenFileDialog1_FileOk(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk

    End Sub

    Private Sub OpenFileDialog1_Disposed(sender As Object, e As EventArgs) Handles OpenFileDialog1.Disposed

    End Sub

    Private Sub Form1_RightToLeftLayoutChanged(sender As Object, e As EventArgs) Handles Me.RightToLeftLayoutChanged

    End Sub

    Private Sub PROF_Layout(sender As Object, e As LayoutEventArgs) Handles PROF.Layout

    End Sub


    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        '---This sub loads form8 (crack measuremets) and let's the user add/manipulate the crack measurements.....
        CrackSizeInspection.ShowDialog()
    End Sub

    Private Sub ToolStripButton7_Disposed(sender As Object, e As EventArgs) Handles ToolStripButton7.Disposed

    End Sub
End Class
