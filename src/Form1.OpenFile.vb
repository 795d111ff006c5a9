' Loads a saved project file into the form's shared fields and redraws the charts from it.
' OpenFile reads the file strictly line by line, one value per line, so the order of reads is the
' file format itself; Analysis_Type 0 is the only layout handled here. After reading, it fills
' each chart's axis limits and intervals, substituting defaults for zero or -9999 entries. It then
' plots every table, picks which charts and toolbar buttons are shown, and for Version above 1
' calls Update_Plot_Axes and RunAnalysis_Enable. Any failure jumps to a single handler that closes
' the file and sets IsError.
Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Printing


Partial Public Class Form1

    ''' <summary>
    ''' Values are assigned straight from ReadLine strings to the form's fields, so each line is
    ''' converted implicitly to the field's type. A line that cannot be converted, or a file that
    ''' ends early, raises an error. Fields assigned before that point keep their new values.
    ''' </summary>
    Private Sub OpenFile(ByVal sfile As String)

        ' Every runtime error in the method, including a missing file, goes to the ereur label
        ' below instead of propagating to the caller.
        On Error GoTo ereur

        Dim reader_s As IO.StreamReader

        reader_s = New System.IO.StreamReader(sfile)
        ' Project_Name starts as the full path; for Version above 1 it is overwritten near the end
        ' of the read.
        Project_Name = sfile
        Dim s_Project_Name As String
        s_Project_Name = Project_Name
        ' Replace removes ".frin" wherever it occurs, not just at the end. For example,
        ' "C:\p\wing.frin" becomes "C:\p\wing", and the title shows the whole path.
        s_Project_Name = s_Project_Name.Replace(".frin", "")
        Me.Text = " FracRisk -       Project : " + s_Project_Name

        Version = reader_s.ReadLine
        Analysis_Type = reader_s.ReadLine
        ' Only type 0 is parsed. For any other value the method skips straight to the toolbar code
        ' after End If, with the reader still open.
        If Analysis_Type = 0 Then
            ' The second tab page is removed for this analysis type. Because TabPages(1) shifts
            ' down after a removal, opening a second project removes whichever page is then at
            ' index 1.
            If TabControl1.TabCount > 1 Then
                TabControl1.Controls.Remove(TabControl1.TabPages(1))
            End If
            'Read data from frin file in :
            Ndata_cgc = reader_s.ReadLine
            ' Each table is a count line followed by that many x/y line pairs. With a count of 0,
            ' ReDim (-1) gives an empty array and the loop reads nothing.
            ReDim Cgc_time(Ndata_cgc - 1)
            ReDim Cgc_size(Ndata_cgc - 1)
            Dim i As Integer
            For i = 0 To Ndata_cgc - 1
                Cgc_time(i) = reader_s.ReadLine
                Cgc_size(i) = reader_s.ReadLine
            Next i

            Ndata_EIFS = reader_s.ReadLine
            ReDim EIF_size(Ndata_EIFS - 1)
            ReDim EIF_CDF(Ndata_EIFS - 1)
            Dim j As Integer
            For j = 0 To Ndata_EIFS - 1
                EIF_size(j) = reader_s.ReadLine
                EIF_CDF(j) = reader_s.ReadLine
            Next j

            Ndata_STR = reader_s.ReadLine
            ReDim STR_x(Ndata_STR - 1)
            ReDim STR_y(Ndata_STR - 1)
            Dim k As Integer
            For k = 0 To Ndata_STR - 1
                STR_x(k) = reader_s.ReadLine
                STR_y(k) = reader_s.ReadLine
            Next k

            Ndata_RST = reader_s.ReadLine
            ReDim RST_x(Ndata_RST - 1)
            ReDim RST_y(Ndata_RST - 1)
            Dim q As Integer
            For q = 0 To Ndata_RST - 1
                RST_x(q) = reader_s.ReadLine
                RST_y(q) = reader_s.ReadLine
            Next q

            Ndata_POD = reader_s.ReadLine
            ReDim POD_x(Ndata_POD - 1)
            ReDim POD_y(Ndata_POD - 1)
            Dim t As Integer
            For t = 0 To Ndata_POD - 1
                POD_x(t) = reader_s.ReadLine
                POD_y(t) = reader_s.ReadLine
            Next t

            Ndata_Beta = reader_s.ReadLine
            ' The Beta, inspection and NF0 arrays are given one element when their count is 0, not
            ' an empty array. Their loops still read no lines, and later code bounds its loops by
            ' the counts, not by array length.
            If Ndata_Beta = 0 Then
                ReDim Beta_x(0)
                ReDim Beta_y(0)
            Else
                ReDim Beta_x(Ndata_Beta - 1)
                ReDim Beta_y(Ndata_Beta - 1)
            End If

            Dim u As Integer
            For u = 0 To Ndata_Beta - 1
                Beta_x(u) = reader_s.ReadLine
                Beta_y(u) = reader_s.ReadLine
            Next u

            Ndata_INSP = reader_s.ReadLine
            If Ndata_INSP = 0 Then
                ReDim INSP_T(0)
            Else
                ReDim INSP_T(Ndata_INSP - 1)
            End If
            Dim w As Integer
            For w = 0 To Ndata_INSP - 1
                INSP_T(w) = reader_s.ReadLine
            Next w

            NT_STEP0 = reader_s.ReadLine
            NT_MAX0 = reader_s.ReadLine
            POD_TYPE0 = reader_s.ReadLine
            MU0 = reader_s.ReadLine
            SIGMA0 = reader_s.ReadLine
            POI0 = reader_s.ReadLine
            KC_VARY0 = reader_s.ReadLine
            FY0 = reader_s.ReadLine
            KC_AVG0 = reader_s.ReadLine
            KC_STD0 = reader_s.ReadLine
            DKC0 = reader_s.ReadLine
            KCMAX0 = reader_s.ReadLine
            GUMBEL_MAX_STR0 = reader_s.ReadLine
            GUMBEL_A0 = reader_s.ReadLine
            GUMBEL_B0 = reader_s.ReadLine

            NF0 = reader_s.ReadLine
            If NF0 = 0 Then
                ReDim cNFT0(0)
                ReDim cNFS0(0)
            Else
                ReDim cNFT0(NF0 - 1)
                ReDim cNFS0(NF0 - 1)
            End If
            Dim l As Integer
            For l = 0 To NF0 - 1
                cNFT0(l) = reader_s.ReadLine
                cNFS0(l) = reader_s.ReadLine
            Next l

            FTIME0 = reader_s.ReadLine
            COV_C0 = reader_s.ReadLine
            COV_P0 = reader_s.ReadLine
            CL0 = reader_s.ReadLine

            Npoints = reader_s.ReadLine
            Dim NoRisk As Boolean
            NoRisk = True
            ' Npoints is the last index, not a count. For example, Npoints = 3 reads four
            ' point/probability pairs into indices 0 to 3.
            ReDim Analysis_points(Npoints)
            ReDim SFPoF(Npoints)
            Dim m As Integer
            For m = 0 To Npoints
                Analysis_points(m) = reader_s.ReadLine
                SFPoF(m) = reader_s.ReadLine
                ' 1 / 10 ^ 20 is 1e-20. A single probability above it is enough to clear NoRisk,
                ' which later decides whether the risk curve is drawn.
                If SFPoF(m) > (1 / 10 ^ 20) Then
                    NoRisk = False
                End If
            Next m

            ' The file holds the chart limits twice: this block, then the notes sections, then a
            ' second copy. The first copy only advances the reader, because every value here is
            ' overwritten by the second copy before any chart uses it.
            Chart1Xmin = reader_s.ReadLine
            Chart1Xmax = reader_s.ReadLine
            Chart1Ymin = reader_s.ReadLine
            Chart1Ymax = reader_s.ReadLine

            Chart2Xmin = reader_s.ReadLine
            Chart2Xmax = reader_s.ReadLine
            Chart2Ymin = reader_s.ReadLine
            Chart2Ymax = reader_s.ReadLine

            Chart3Xmin = reader_s.ReadLine
            Chart3Xmax = reader_s.ReadLine
            Chart3Ymin = reader_s.ReadLine
            Chart3Ymax = reader_s.ReadLine
            ' The Chart3 limits are replaced when missing: an X maximum under 0.01 becomes 10 when
            ' there is no stress table (else a zero one becomes the largest stress below), a zero
            ' Y minimum becomes 1e-9, and a zero Y maximum becomes 1.
            If Chart3Xmax < 0.01 And Ndata_STR = 0 Then
                Chart3Xmax = 10
            End If
            If Chart3Ymin = 0 Then
                Chart3Ymin = 1.0E-09
            End If
            If Chart3Ymax = 0 Then
                Chart3Ymax = 1
            End If


            Chart4Xmin = reader_s.ReadLine
            Chart4Xmax = reader_s.ReadLine
            Chart4Ymin = reader_s.ReadLine
            Chart4Ymax = reader_s.ReadLine
            ' A beta factor project (KC_VARY0 not 0), or one saved before any table was entered, may
            ' have no residual strength points; its stored Chart4 limits then stay as they are.
            If Chart4Xmax = 0 And Ndata_RST > 0 Then
                Chart4Xmax = RST_x(Ndata_RST - 1)
            End If
            If Chart4Ymax = 0 And Ndata_RST > 0 Then
                Chart4Ymax = RST_y(0)
            End If

            Chart5Xmin = reader_s.ReadLine
            Chart5Xmax = reader_s.ReadLine
            Chart5Ymin = reader_s.ReadLine
            Chart5Ymax = reader_s.ReadLine

            Chart6Xmin = reader_s.ReadLine
            Chart6Xmax = reader_s.ReadLine
            Chart6Ymin = reader_s.ReadLine
            Chart6Ymax = reader_s.ReadLine

            Chart_RiskCurveXmin = reader_s.ReadLine
            Chart_RiskCurveXmax = reader_s.ReadLine
            Chart_RiskCurveYmin = reader_s.ReadLine
            Chart_RiskCurveYmax = reader_s.ReadLine
            Dim a As Integer

            ' Each notes section begins with its last index. For example, 2 reads three lines into
            ' indices 0 to 2, while -1 reads no lines and leaves the existing array untouched.
            ProjectNotesLines = reader_s.ReadLine
            If ProjectNotesLines > -1 Then
                ReDim ProjectNotes(ProjectNotesLines)
                For a = 0 To ProjectNotesLines
                    ProjectNotes(a) = reader_s.ReadLine()
                Next
            End If

            CGC_notesLines = reader_s.ReadLine
            If CGC_notesLines > -1 Then
                ReDim CGC_notes(CGC_notesLines)
                For a = 0 To CGC_notesLines
                    CGC_notes(a) = reader_s.ReadLine()
                Next
            End If

            EIF_notesLines = reader_s.ReadLine
            If EIF_notesLines > -1 Then
                ReDim EIF_notes(EIF_notesLines)
                For a = 0 To EIF_notesLines
                    EIF_notes(a) = reader_s.ReadLine()
                Next
            End If

            STR_notesLines = reader_s.ReadLine
            If STR_notesLines > -1 Then
                ReDim STR_notes(STR_notesLines)
                For a = 0 To STR_notesLines
                    STR_notes(a) = reader_s.ReadLine()
                Next
            End If

            RST_notesLines = reader_s.ReadLine
            If RST_notesLines > -1 Then
                ReDim RST_notes(RST_notesLines)
                For a = 0 To RST_notesLines
                    RST_notes(a) = reader_s.ReadLine()
                Next
            End If

            POD_notesLines = reader_s.ReadLine
            If POD_notesLines > -1 Then
                ReDim POD_notes(POD_notesLines)
                For a = 0 To POD_notesLines
                    POD_notes(a) = reader_s.ReadLine()
                Next
            End If

            Beta_notesLines = reader_s.ReadLine
            If Beta_notesLines > -1 Then
                ReDim Beta_notes(Beta_notesLines)
                For a = 0 To Beta_notesLines
                    Beta_notes(a) = reader_s.ReadLine()
                Next
            End If

            ' This second copy of the limits supplies the values actually applied to the charts.
            ' The same Chart3 and Chart4 replacements as in the first copy run again on these
            ' fresh values.
            Chart1Xmin = reader_s.ReadLine
            Chart1Xmax = reader_s.ReadLine
            Chart1Ymin = reader_s.ReadLine
            Chart1Ymax = reader_s.ReadLine

            Chart2Xmin = reader_s.ReadLine
            Chart2Xmax = reader_s.ReadLine
            Chart2Ymin = reader_s.ReadLine
            Chart2Ymax = reader_s.ReadLine

            Chart3Xmin = reader_s.ReadLine
            Chart3Xmax = reader_s.ReadLine
            If Chart3Xmax < 0.01 And Ndata_STR = 0 Then
                Chart3Xmax = 10
            End If
            Chart3Ymin = reader_s.ReadLine
            If Chart3Ymin = 0 Then
                Chart3Ymin = 1.0E-09
            End If
            Chart3Ymax = reader_s.ReadLine
            If Chart3Ymax = 0 Then
                Chart3Ymax = 1
            End If

            Chart4Xmin = reader_s.ReadLine
            Chart4Xmax = reader_s.ReadLine
            Chart4Ymin = reader_s.ReadLine
            Chart4Ymax = reader_s.ReadLine
            If Chart4Xmax = 0 And Ndata_RST > 0 Then
                Chart4Xmax = RST_x(Ndata_RST - 1)
            End If
            If Chart4Ymax = 0 And Ndata_RST > 0 Then
                Chart4Ymax = RST_y(0)
            End If

            Chart5Xmin = reader_s.ReadLine
            Chart5Xmax = reader_s.ReadLine
            Chart5Ymin = reader_s.ReadLine
            Chart5Ymax = reader_s.ReadLine

            Chart6Xmin = reader_s.ReadLine
            Chart6Xmax = reader_s.ReadLine
            Chart6Ymin = reader_s.ReadLine
            Chart6Ymax = reader_s.ReadLine

            Chart_RiskCurveXmin = reader_s.ReadLine
            Chart_RiskCurveXmax = reader_s.ReadLine
            Chart_RiskCurveYmin = reader_s.ReadLine
            Chart_RiskCurveYmax = reader_s.ReadLine

            Chart1Xinterval = reader_s.ReadLine
            Chart1Yinterval = reader_s.ReadLine
            Chart2Xinterval = reader_s.ReadLine
            Chart2Yinterval = reader_s.ReadLine
            Chart3Xinterval = reader_s.ReadLine
            ' An X interval below 0.01 is treated as absent and set to 2; a zero Y interval
            ' becomes 10.
            If Chart3Xinterval < 0.01 Then
                Chart3Xinterval = 2
            End If
            Chart3Yinterval = reader_s.ReadLine
            If Chart3Yinterval = 0 Then
                Chart3Yinterval = 10
            End If
            Chart4Xinterval = reader_s.ReadLine
            If Chart4Xinterval = 0 Then
                ' A zero Chart4 interval becomes a fifth of the current maximum. For example, a
                ' maximum of 500 gives 100. When there are no residual strength points and the
                ' stored maximum is 0, the interval stays 0.
                Chart4Xinterval = Chart4Xmax / 5
            End If
            Chart4Yinterval = reader_s.ReadLine
            If Chart4Yinterval = 0 Then
                Chart4Yinterval = Chart4Ymax / 5
            End If

            Chart5Xinterval = reader_s.ReadLine
            Chart5Yinterval = reader_s.ReadLine
            Chart6Xinterval = reader_s.ReadLine
            Chart6Yinterval = reader_s.ReadLine
            Chart_RiskCurveXinterval = reader_s.ReadLine
            Chart_RiskCurveYinterval = reader_s.ReadLine
            ' Version 1 files end after the intervals. Later versions append five unit settings
            ' and the project name, and the name replaces the file path stored earlier.
            If Version > 1 Then
                Unit_System = reader_s.ReadLine
                Unit_Time = reader_s.ReadLine()
                Unit_CrackSize = reader_s.ReadLine()
                Unit_Stress = reader_s.ReadLine()
                Unit_Kc = reader_s.ReadLine()
                Project_Name = reader_s.ReadLine()
            End If
            reader_s.Close()
            ' Setting the reader to Nothing makes the close check after End If skip it on this
            ' path.
            reader_s = Nothing

            ' UpdateFileMenu is called with the path as opened, not with any project name read
            ' from the file.
            UpdateFileMenu(sfile)
            ListBox1.Visible = False

            ' Refresh_Plot runs before the series are cleared and refilled, so whatever it draws
            ' is replaced by the points added below.
            Refresh_Plot()
            Chart1.Series("Crack growth curve").Points.Clear()
            Chart2.Series("EIFS data").Points.Clear()
            Chart3.Series("Crack growth curve").Points.Clear()
            Chart4.Series("RS Data").Points.Clear()
            Chart5.Series("POD Data").Points.Clear()
            Chart6.Series("Beta data").Points.Clear()
            Chart_RiskCurve.Series("SFPoF data").Points.Clear()

            Dim n As Integer

            ' The axes of each data chart are only set when its table has points. A zero maximum
            ' falls back to the table's last x or y value. For example, crack growth data ending
            ' at time 20000 and size 2.5 gives those maxima.
            If Not Ndata_cgc = 0 Then
                If Chart1Xmax = 0 Then
                    Chart1Xmax = Cgc_time(Ndata_cgc - 1)
                End If
                If Chart1Ymax = 0 Then
                    Chart1Ymax = Cgc_size(Ndata_cgc - 1)
                End If
                Chart1.ChartAreas(0).AxisX.Minimum = Chart1Xmin
                Chart1.ChartAreas(0).AxisX.Maximum = Chart1Xmax
                Chart1.ChartAreas(0).AxisY.Minimum = Chart1Ymin
                Chart1.ChartAreas(0).AxisY.Maximum = Chart1Ymax
                Chart1.ChartAreas(0).AxisX.Interval = Chart1Xinterval
                Chart1.ChartAreas(0).AxisY.Interval = Chart1Yinterval
            End If

            If Not Ndata_EIFS = 0 Then
                If Chart2Xmax = 0 Then
                    Chart2Xmax = EIF_size(Ndata_EIFS - 1)
                End If
                If Chart2Ymax = 0 Then
                    Chart2Ymax = EIF_CDF(Ndata_EIFS - 1)
                End If
                Chart2.ChartAreas(0).AxisX.Minimum = Chart2Xmin
                Chart2.ChartAreas(0).AxisX.Maximum = Chart2Xmax
                Chart2.ChartAreas(0).AxisY.Minimum = Chart2Ymin
                Chart2.ChartAreas(0).AxisY.Maximum = Chart2Ymax
                Chart2.ChartAreas(0).AxisX.Interval = Chart2Xinterval
                Chart2.ChartAreas(0).AxisY.Interval = Chart2Yinterval
            End If
            If Not Ndata_STR = 0 Then
                If Chart3Xmax = 0 Then
                    Chart3Xmax = STR_x(Ndata_STR - 1)
                End If
                If Chart3Ymax = 0 Then
                    Chart3Ymax = STR_y(Ndata_STR - 1)
                End If
                Chart3.ChartAreas(0).AxisX.Minimum = Chart3Xmin
                Chart3.ChartAreas(0).AxisX.Maximum = Chart3Xmax
                ' Chart3Ymin was replaced with 1e-9 when zero, so this check passes for every read
                ' value. The Y interval is fixed at 1 with exponent-style labels, so
                ' Chart3Yinterval is not applied to the axis here.
                If Chart3Ymin <> 0 Then
                    Chart3.ChartAreas(0).AxisY.Minimum = Chart3Ymin
                End If
                Chart3.ChartAreas(0).AxisY.Maximum = Chart3Ymax
                Chart3.ChartAreas(0).AxisX.Interval = Chart3Xinterval
                Chart3.ChartAreas(0).AxisY.Interval = 1
                Chart3.ChartAreas(0).AxisY.LabelStyle.Format = "{0e00 }"
            End If

            If Not Ndata_RST = 0 Then
                If Chart4Xmax = 0 Then
                    Chart4Xmax = RST_x(Ndata_RST - 1)
                End If
                If Chart4Ymax = 0 Then
                    ' The Y maximum comes from the first residual strength value, not the last as
                    ' for the other tables.
                    Chart4Ymax = RST_y(0)
                End If
                Chart4.ChartAreas(0).AxisX.Minimum = Chart4Xmin
                Chart4.ChartAreas(0).AxisX.Maximum = Chart4Xmax
                Chart4.ChartAreas(0).AxisY.Minimum = Chart4Ymin
                Chart4.ChartAreas(0).AxisY.Maximum = Chart4Ymax
                Chart4.ChartAreas(0).AxisX.Interval = Chart4Xinterval
                Chart4.ChartAreas(0).AxisY.Interval = Chart4Yinterval
            End If

            If Not Ndata_POD = 0 Then
                If Chart5Xmax = 0 Then
                    Chart5Xmax = POD_x(Ndata_POD - 1)
                End If
                If Chart5Ymax = 0 Then
                    Chart5Ymax = POD_y(Ndata_POD - 1)
                End If
                Chart5.ChartAreas(0).AxisX.Minimum = Chart5Xmin
                Chart5.ChartAreas(0).AxisX.Maximum = Chart5Xmax
                Chart5.ChartAreas(0).AxisY.Minimum = Chart5Ymin
                Chart5.ChartAreas(0).AxisY.Maximum = Chart5Ymax
                Chart5.ChartAreas(0).AxisX.Interval = Chart5Xinterval
                Chart5.ChartAreas(0).AxisY.Interval = Chart5Yinterval
            End If
            If Not Ndata_Beta = 0 Then
                If Chart6Xmax = 0 Then
                    Chart6Xmax = Beta_x(Ndata_Beta - 1)
                End If
                If Chart6Ymax = 0 Then
                    Chart6Ymax = Beta_y(Ndata_Beta - 1)
                End If
                Chart6.ChartAreas(0).AxisX.Minimum = Chart6Xmin
                Chart6.ChartAreas(0).AxisX.Maximum = Chart6Xmax
                Chart6.ChartAreas(0).AxisY.Minimum = Chart6Ymin
                Chart6.ChartAreas(0).AxisY.Maximum = Chart6Ymax
                Chart6.ChartAreas(0).AxisX.Interval = Chart6Xinterval
                Chart6.ChartAreas(0).AxisY.Interval = Chart6Yinterval
            End If

            ' The risk curve axes are applied unconditionally, using the stored values with no
            ' zero replacement.
            Chart_RiskCurve.ChartAreas(0).AxisX.Minimum = Chart_RiskCurveXmin
            Chart_RiskCurve.ChartAreas(0).AxisX.Maximum = Chart_RiskCurveXmax
            Chart_RiskCurve.ChartAreas(0).AxisY.Minimum = Chart_RiskCurveYmin
            Chart_RiskCurve.ChartAreas(0).AxisY.Maximum = Chart_RiskCurveYmax
            Chart_RiskCurve.ChartAreas(0).AxisX.Interval = Chart_RiskCurveXinterval
            Chart_RiskCurve.ChartAreas(0).AxisY.Interval = Chart_RiskCurveYinterval
            '-9999 plot auto
            If Chart4Xmin = -9999 Or Chart4Xmin = 0 Then
                Chart4.ChartAreas(0).AxisX.Minimum = 0
            End If
            ' Chart4Xmax can only still be 0 here when there are no residual strength points,
            ' since otherwise the last RST_x replaced it.
            If Chart4Xmax = -9999 Or Chart4Xmax = 0 Then
                Chart4.ChartAreas(0).AxisX.Maximum = 1
            End If
            If Chart4Ymin = -9999 Or Chart4Ymin = 0 Then
                Chart4.ChartAreas(0).AxisY.Minimum = 0
            End If
            If Chart4Ymax = -9999 Or Chart4Ymax = 0 Then
                Chart4.ChartAreas(0).AxisY.Maximum = 1
            End If
            If Chart4Xinterval = -9999 Or Chart4Xinterval = 0 Then
                Chart4.ChartAreas(0).AxisX.Interval = 0.5
            End If
            If Chart4Yinterval = -9999 Or Chart4Yinterval = 0 Then
                Chart4.ChartAreas(0).AxisY.Interval = 0.5
            End If

            If Chart5Xmin = -9999 Or Chart5Xmin = 0 Then
                Chart5.ChartAreas(0).AxisX.Minimum = 0
            End If
            If Chart5Xmax = -9999 Or Chart5Xmax = 0 Then
                Chart5.ChartAreas(0).AxisX.Maximum = 1
            End If
            If Chart5Ymin = -9999 Or Chart5Ymin = 0 Then
                Chart5.ChartAreas(0).AxisY.Minimum = 0
            End If
            If Chart5Ymax = -9999 Or Chart5Ymax = 0 Then
                Chart5.ChartAreas(0).AxisY.Maximum = 1
            End If
            If Chart5Xinterval = -9999 Or Chart5Xinterval = 0 Then
                Chart5.ChartAreas(0).AxisX.Interval = 0.5
            End If
            If Chart5Yinterval = -9999 Or Chart5Yinterval = 0 Then
                Chart5.ChartAreas(0).AxisY.Interval = 0.5
            End If

            If Chart6Xmin = -9999 Or Chart6Xmin = 0 Then
                Chart6.ChartAreas(0).AxisX.Minimum = 0
            End If
            If Chart6Xmax = -9999 Or Chart6Xmax = 0 Then
                Chart6.ChartAreas(0).AxisX.Maximum = 1
            End If
            If Chart6Ymin = -9999 Or Chart6Ymin = 0 Then
                Chart6.ChartAreas(0).AxisY.Minimum = 0
            End If
            If Chart6Ymax = -9999 Or Chart6Ymax = 0 Then
                Chart6.ChartAreas(0).AxisY.Maximum = 1
            End If
            If Chart6Xinterval = -9999 Or Chart6Xinterval = 0 Then
                Chart6.ChartAreas(0).AxisX.Interval = 0.5
            End If
            If Chart6Yinterval = -9999 Or Chart6Yinterval = 0 Then
                Chart6.ChartAreas(0).AxisY.Interval = 0.5
            End If

            ' Points go to series index 0 of each chart, after the axes are fixed. A zero count
            ' adds nothing, including for the placeholder element of the Beta array.
            For n = 0 To (Ndata_Beta - 1)
                Chart6.Series(0).Points.AddXY(Beta_x(n), Beta_y(n))
            Next

            For n = 0 To (Ndata_POD - 1)
                Chart5.Series(0).Points.AddXY(POD_x(n), POD_y(n))
            Next

            For n = 0 To (Ndata_RST - 1)
                Chart4.Series(0).Points.AddXY(RST_x(n), RST_y(n))
            Next

            For n = 0 To (Ndata_STR - 1)
                Chart3.Series(0).Points.AddXY(STR_x(n), STR_y(n))
            Next

            For n = 0 To (Ndata_EIFS - 1)
                Chart2.Series(0).Points.AddXY(EIF_size(n), EIF_CDF(n))
            Next

            For n = 0 To (Ndata_cgc - 1)
                Chart1.Series(0).Points.AddXY(Cgc_time(n), Cgc_size(n))
            Next

            ' Plot_risk_curve runs only when some probability exceeded 1e-20. Otherwise
            ' Chart_RiskCurve's visibility is left as it was before the load.
            If Not NoRisk Then
                Plot_risk_curve()
                Chart_RiskCurve.Visible = True
            End If

            Chart2.Series(0).BorderWidth = 3
            Chart3.Series(0).BorderWidth = 3
            Chart4.Series(0).BorderWidth = 3
            Chart5.Series(0).BorderWidth = 3
            Chart6.Series(0).BorderWidth = 3


            Chart1.Visible = True
            Chart2.Visible = True
            Chart3.Visible = True
            Chart4.Visible = True
            ' The POD chart is shown only when at least one inspection time was read.
            If Ndata_INSP < 1 Then
                Chart5.Visible = False
            Else
                Chart5.Visible = True
            End If
            ' This overrides the Chart4 visibility set just above: a zero KC_VARY0 shows the
            ' residual strength chart, and any other value shows the beta chart instead.
            If KC_VARY0 = 0 Then
                Chart4.Visible = True
                Chart6.Visible = False
            Else
                Chart4.Visible = False
                Chart6.Visible = True
            End If

            ToolStripButton2.Enabled = True
            ToolStripButton4.Enabled = True

        End If
        ' These two buttons are enabled for every analysis type, even when the type 0 block was
        ' skipped.
        ToolStripButton1.Enabled = True
        ToolStripButton4.Enabled = True
        ' For Version 1 files the plot axes, analysis enabling and save flag are left untouched,
        ' and JustStarted keeps its value.
        If Version > 1 Then
            Update_Plot_Axes()
            RunAnalysis_Enable()
            ProjectToSave = True
            ToolStripButton11.Enabled = True
            ToolStripButton12.Enabled = True
            ' Ndata_INSP is only read in the type 0 block, so for other types this uses the count
            ' left over from earlier state.
            If Ndata_INSP = 0 Then
                ToolStripButton3.Visible = False
            Else
                ToolStripButton3.Visible = True
            End If
            JustStarted = False
        End If
        ' For type 0 the reader is already Nothing here, so this close only takes effect when the
        ' type 0 block was skipped.
        If reader_s IsNot Nothing Then reader_s.Close()

        Exit Sub
ereur:
        ' If the StreamReader constructor itself failed, reader_s is still Nothing and there is
        ' nothing to close. IsError is set and a message is shown, but the fields and charts
        ' changed before the error keep their new state.
        If reader_s IsNot Nothing Then reader_s.Close()
        IsError = True
        MessageBox("An Error was found, non-existent Or incomplete project.")
    End Sub


End Class
