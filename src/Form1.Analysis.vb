' Runs the risk analysis and draws its result. Run_Analysis gives empty POD, RST and Beta tables a
' single default point, seeds a progress file and calls Calculate. Calculate hands the form's
' shared input arrays to FracRiskNew_DLL and turns the returned time/SFPoF pairs into a curve,
' adding points where it crosses 1e-7 and 1e-5. Plot_risk_curve draws that curve, picks out the
' points whose value is exactly one of those thresholds as risk limits, marks them with lines and
' labels, and shades probability bands. IsError, set only in Calculate's error handler, decides
' whether Run_Analysis plots the curve and enables saving.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Interpolates stress linearly against log10 of exceedance. Exc must be descending, so segment
    ''' i brackets ExcVal when Exc(i) &gt;= ExcVal &gt; Exc(i+1). The first bracketing segment wins.
    ''' </summary>
    Public Sub InterpolateToGetStressGivenExceedance(ByVal Ndat As Integer, _
                                                      ByVal Str() As Double, ByVal Exc() As Double, _
                                                      ByVal ExcVal As Double, _
                                                      ByRef StrVal As Double)

        Dim i As Integer

        ' Default result when no segment brackets ExcVal, for example when ExcVal is above Exc(0)
        ' or at or below the last exceedance, or when Ndat is 1.
        StrVal = Str(0)
        For i = 0 To Ndat - 2
            If Math.Log10(ExcVal) <= Math.Log10(Exc(i)) And Math.Log10(ExcVal) > Math.Log10(Exc(i + 1)) Then
                ' Example: Exc = {1e-2, 1e-4}, Str = {100, 200}, ExcVal = 1e-3 gives
                ' (100-200)*(-3+4)/(-2+4)+200 = 150.
                StrVal = (Str(i) - Str(i + 1)) * (Math.Log10(ExcVal) - Math.Log10(Exc(i + 1))) / (Math.Log10(Exc(i)) - Math.Log10(Exc(i + 1))) + Str(i + 1)
                Exit For
            End If
        Next

    End Sub
    ''' <summary>
    ''' Resets the chart, prepares inputs and the progress file, runs Calculate, and plots and
    ''' enables saving only if Calculate did not set IsError.
    ''' </summary>
    Public Sub Run_Analysis()

        Chart_RiskCurve.Series(0).Points.Clear()


        Refresh_Plot()

        Dim sFilePath As String

        ' Removes any Progress.prg left in the application folder before a new one is written
        ' below.
        Dim fileList As String() = Directory.GetFiles(My.Application.Info.DirectoryPath, "Progress.prg")
        For Each fileName In fileList
            ' Loops through all short filenames one at a time.
            File.Delete(fileName)

        Next
        Application.DoEvents()


        ' Calculate passes element (0) of each table, which fails on an empty array, so each empty
        ' table gets one placeholder point of 0.1.
        If Ndata_POD = 0 Then
            Ndata_POD = 1
            ReDim POD_x(0 To Ndata_POD - 1)
            ReDim POD_y(0 To Ndata_POD - 1)
            POD_x(0) = 0.1
            POD_y(0) = 0.1
        End If

        If Ndata_RST = 0 Then
            Ndata_RST = 1
            ReDim RST_x(0 To Ndata_RST - 1)
            ReDim RST_y(0 To Ndata_RST - 1)
            RST_x(0) = 0.1
            RST_y(0) = 0.1
        End If
        If Ndata_Beta = 0 Then
            Ndata_Beta = 1
            ReDim Beta_x(0 To Ndata_Beta - 1)
            ReDim Beta_y(0 To Ndata_Beta - 1)
            Beta_x(0) = 0.1
            Beta_y(0) = 0.1
        End If

        sFilePath = AppDomain.CurrentDomain.BaseDirectory
        ProgressFile = sFilePath & "\Progress.prg"

        ' StreamWriter overwrites the file, so the seeded -5 is the first count PlotProgress can
        ' read from it.
        Dim fs As New StreamWriter(ProgressFile)
        fs.WriteLine("-5")
        fs.Flush()
        fs.Close()

        MessageBox0("FracRisk is running, have patience ......", 0, False)

        IsError = False
        Calculate()
        MyMessageBox.Dispose()
        If Not IsError Then MessageBox("Analysis completed")

        If Not IsError Then Plot_risk_curve()
        ' Calculate undoes its 12345 sentinel only on success; after an error it jumps to its
        ' handler first, so the sentinel is cleared here instead.
        If Ndata_INSP = 12345 Then
            Ndata_INSP = 0
            ReDim INSP_T(0 To Ndata_INSP)
        End If
        ' A failed run has shown its message in Calculate; nothing is plotted or enabled.
        If IsError Then Exit Sub
        ' Reached only on success: the chart is shown, the project is marked as changed, and the
        ' button whose handler calls SaveMe is enabled.
        Chart_RiskCurve.Visible = True
        ProjectToSave = True
        ToolStripButton4.Enabled = True
        Application.DoEvents()


    End Sub
    ''' <summary>
    ''' Any failure ends at L0 and sets MyCount to 0. This
    ''' covers a missing or locked file, a non-numeric line, a count outside the progress bar range,
    ''' and MaxVal 0, whose percent overflows Integer. For example, a count of 250 with MaxVal 1000
    ''' shows 25%.
    ''' </summary>
    Private Sub PlotProgress(ByRef MyCount As Integer, ByVal MinVal As Integer, ByVal MaxVal As Integer)
        On Error GoTo L0
        Dim percent As Integer
        ' FileShare.ReadWrite lets this open succeed while the file is also held open for writing
        ' elsewhere.
        Dim fs As New FileStream(ProgressFile, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
        Dim s As New StreamReader(fs)
        MyCount = s.ReadLine()
        percent = Int(MyCount / MaxVal * 100)
        ' The reader is closed before the progress bar is touched, so an out-of-range count does
        ' not leave the file open.
        s.Close()
        frm_ProgressBar.ProgressBar1.Value = MyCount
        frm_ProgressBar.Label1.Text = percent & "%"
        Application.DoEvents()
        Exit Sub
L0:
        If fs IsNot Nothing Then fs.Close()
        MyCount = 0
    End Sub

    ''' <summary>
    ''' Calls FracRiskNew_DLL on the shared inputs and builds Analysis_points/SFPoF from its output.
    ''' Npoints ends as the index of the last point, so the curve holds Npoints+1 points.
    ''' </summary>
    Private Sub Calculate()
        On Error GoTo L0
        Dim i As Integer
        Dim tmp As Double

        ' the public declared variables in the dll, you need to dimension & deine for the dll to execute

        ReDim Analysis_points(0 To 1001)
        ' All six result arrays get 1002 slots, indices 0 to 1001, matching the clamp loop below.
        ReDim SFPoF(0 To 1001)
        ReDim Analysis_points_DLL(0 To 1001)
        ReDim SFPoF_DLL(0 To 1001)
        ReDim Analysis_points_R(0 To 1001)
        ReDim SFPoF_R(0 To 1001)

        ' With no inspections, INSP_T still needs an element (0) to pass. 12345 marks this case
        ' and is reset to 0 after the call.
        If Ndata_INSP = 0 Then
            Ndata_INSP = 12345
            ReDim INSP_T(0 To Ndata_INSP)
        End If
        ' The same rule applies to cNFT0/cNFS0: NF0 becomes 1 so that element (0) exists.
        If NF0 = 0 Then
            NF0 = 1
            ReDim cNFT0(0 To NF0 - 1)
            ReDim cNFS0(0 To NF0 - 1)
        End If

        ' Each array is passed by its first element. The code after this call reads Npoints_DLL,
        ' Analysis_points_DLL and SFPoF_DLL as its results.
        FracRiskNew_DLL(Analysis_Type, Ndata_cgc, Cgc_time(0), Cgc_size(0), _
        Ndata_EIFS, EIF_size(0), _
        EIF_CDF(0), Ndata_STR, STR_x(0), STR_y(0), _
        Ndata_RST, RST_x(0), RST_y(0), Ndata_POD, POD_x(0), POD_y(0), Ndata_Beta, Beta_x(0), Beta_y(0), _
        Ndata_INSP, INSP_T(0), NT_STEP0, NT_MAX0, POD_TYPE0, MU0, SIGMA0, POI0, _
        KC_VARY0, FY0, KC_AVG0, KC_STD0, DKC0, KCMAX0, GUMBEL_MAX_STR0, _
        GUMBEL_A0, GUMBEL_B0, NF0, cNFT0(0), cNFS0(0), FTIME0, COV_C0, COV_P0, CL0, _
        Npoints_DLL, Analysis_points_DLL(0), SFPoF_DLL(0), ProgressFile)

        ' Floors every probability at 1e-12 so that Log10 in the interpolation below stays finite.
        ' For example, 0 becomes 1e-12, whose log is -12.
        For i = 0 To 1001
            If SFPoF_DLL(i) < 1.0E-12 Then
                SFPoF_DLL(i) = 1.0E-12
            End If
        Next
        ' to avoid plotting flat line

        Npoints = 0
        ' Each pair (i-1, i) copies point i-1. If the pair crosses 1e-7 and/or 1e-5, the crossing
        ' points are inserted after it, so Plot_risk_curve can find them by exact value.
        For i = 1 To Npoints_DLL - 1
            ' Same time at both ends is a vertical step, so the threshold points are placed at
            ' that same time without interpolating.
            If Analysis_points_DLL(i - 1) = Analysis_points_DLL(i) Then
                If SFPoF_DLL(i - 1) <= 1.0E-07 And SFPoF_DLL(i) >= 1.0E-07 And SFPoF_DLL(i) <= 1.0E-05 Then
                    Analysis_points(Npoints) = Analysis_points_DLL(i - 1)
                    SFPoF(Npoints) = SFPoF_DLL(i - 1)
                    Npoints = Npoints + 1
                    Analysis_points(Npoints) = Analysis_points_DLL(i - 1)
                    SFPoF(Npoints) = 1.0E-07
                ElseIf SFPoF_DLL(i - 1) <= 1.0E-07 And SFPoF_DLL(i) >= 1.0E-05 Then
                    Analysis_points(Npoints) = Analysis_points_DLL(i - 1)
                    SFPoF(Npoints) = SFPoF_DLL(i - 1)
                    Npoints = Npoints + 1
                    Analysis_points(Npoints) = Analysis_points_DLL(i - 1)
                    SFPoF(Npoints) = 1.0E-07
                    Npoints = Npoints + 1
                    Analysis_points(Npoints) = Analysis_points_DLL(i - 1)
                    SFPoF(Npoints) = 1.0E-05
                ElseIf SFPoF_DLL(i - 1) <= 1.0E-05 And SFPoF_DLL(i) >= 1.0E-05 Then
                    Analysis_points(Npoints) = Analysis_points_DLL(i - 1)
                    SFPoF(Npoints) = SFPoF_DLL(i - 1)
                    Npoints = Npoints + 1
                    Analysis_points(Npoints) = Analysis_points_DLL(i - 1)
                    SFPoF(Npoints) = 1.0E-05
                Else
                    Analysis_points(Npoints) = Analysis_points_DLL(i - 1)
                    SFPoF(Npoints) = SFPoF_DLL(i - 1)
                End If
            End If
            ' When time increases, the crossing time is interpolated in log10 probability through
            ' INTERPOLATE_LINEAR.
            If Analysis_points_DLL(i - 1) < Analysis_points_DLL(i) Then
                If SFPoF_DLL(i - 1) <= 1.0E-07 And SFPoF_DLL(i) >= 1.0E-07 And SFPoF_DLL(i) <= 1.0E-05 Then
                    Analysis_points(Npoints) = Analysis_points_DLL(i - 1)
                    SFPoF(Npoints) = SFPoF_DLL(i - 1)
                    ' Example: (100, 1e-8) to (200, 1e-6) gives X1 = -8, X2 = -6, Y1 = 100, Y2 =
                    ' 200 and X = -7, so tmp = 100*1/2+100 = 150, and (150, 1e-7) is added after
                    ' (100, 1e-8).
                    INTERPOLATE_LINEAR(Math.Log10(SFPoF_DLL(i - 1)), Math.Log10(SFPoF_DLL(i)), _
                      Analysis_points_DLL(i - 1), Analysis_points_DLL(i), Math.Log10(1.0E-07), tmp)
                    Npoints = Npoints + 1
                    Analysis_points(Npoints) = tmp
                    SFPoF(Npoints) = 1.0E-07
                ElseIf SFPoF_DLL(i - 1) <= 1.0E-07 And SFPoF_DLL(i) >= 1.0E-05 Then
                    Analysis_points(Npoints) = Analysis_points_DLL(i - 1)
                    SFPoF(Npoints) = SFPoF_DLL(i - 1)
                    INTERPOLATE_LINEAR(Math.Log10(SFPoF_DLL(i - 1)), Math.Log10(SFPoF_DLL(i)), _
                      Analysis_points_DLL(i - 1), Analysis_points_DLL(i), Math.Log10(1.0E-07), tmp)
                    Npoints = Npoints + 1
                    Analysis_points(Npoints) = tmp
                    SFPoF(Npoints) = 1.0E-07
                    INTERPOLATE_LINEAR(Math.Log10(SFPoF_DLL(i - 1)), Math.Log10(SFPoF_DLL(i)), _
                      Analysis_points_DLL(i - 1), Analysis_points_DLL(i), Math.Log10(1.0E-05), tmp)
                    Npoints = Npoints + 1
                    Analysis_points(Npoints) = tmp
                    SFPoF(Npoints) = 1.0E-05
                ElseIf SFPoF_DLL(i - 1) <= 1.0E-05 And SFPoF_DLL(i) >= 1.0E-05 Then
                    Analysis_points(Npoints) = Analysis_points_DLL(i - 1)
                    SFPoF(Npoints) = SFPoF_DLL(i - 1)
                    INTERPOLATE_LINEAR(Math.Log10(SFPoF_DLL(i - 1)), Math.Log10(SFPoF_DLL(i)), _
                      Analysis_points_DLL(i - 1), Analysis_points_DLL(i), Math.Log10(1.0E-05), tmp)
                    Npoints = Npoints + 1
                    Analysis_points(Npoints) = tmp
                    SFPoF(Npoints) = 1.0E-05
                Else
                    Analysis_points(Npoints) = Analysis_points_DLL(i - 1)
                    SFPoF(Npoints) = SFPoF_DLL(i - 1)
                End If
            End If
            ' Moves past the last point written for this pair. The next pair then starts in a
            ' fresh slot.
            Npoints = Npoints + 1
        Next i

        ' Appends the DLL's last point at index Npoints without incrementing it. An Npoints_DLL of
        ' 0 makes the index -1 and ends at L0.
        Analysis_points(Npoints) = Analysis_points_DLL(Npoints_DLL - 1)
        SFPoF(Npoints) = SFPoF_DLL(Npoints_DLL - 1)


        ' give a graph some default if user does not input anything 
        If Chart_RiskCurveXmax = 0 Then Chart_RiskCurveXmax = Analysis_points(Npoints - 1) * 1.2
        If Chart_RiskCurveYmin = 0 Then Chart_RiskCurveYmin = 1.0E-10
        If Chart_RiskCurveYmax = 0 Then Chart_RiskCurveYmax = 1.0

        If Ndata_INSP = 12345 Then
            Ndata_INSP = 0
            ReDim INSP_T(0 To Ndata_INSP)
        End If

        Exit Sub
' On error IsError is set and the progress form is closed, and the call returns normally to
' Run_Analysis, which then stops.
L0:
        IsError = True
        MessageBox("Error in running the analysis, check your input data.")
        frm_ProgressBar.Close()
    End Sub
    ''' <summary>
    ''' Sets the axes from the user's limits, draws the curve, and draws vertical markers and labels
    ''' at every point valued exactly 1e-7 (nA) or 1e-5 (nB). It warns about empty or out-of-range
    ''' results and then adds the shaded bands.
    ''' </summary>
    Public Sub Plot_risk_curve()
        Dim i As Integer
        Dim str As String
        Dim iflg1, iflg2, iflg3, iflg4 As Integer
        Dim MinX, MaxX, MinY, MaxY As Double

        iflg1 = 0
        iflg2 = 0
        iflg3 = 0
        iflg4 = 0
        MinX = 9.99E+99
        MaxX = -9.99E+99
        MinY = 9.99E+99
        MaxY = -9.99E+99

        ' set the chart area
        Chart_RiskCurve.ChartAreas(0).AxisX.Minimum = Chart_RiskCurveXmin
        ' A zero setting means "not set" for every limit and interval here, and the fallbacks
        ' match those in Calculate.
        If Chart_RiskCurveXmax = 0 Then
            Chart_RiskCurve.ChartAreas(0).AxisX.Maximum = Analysis_points(Npoints - 1) * 1.2
        Else
            Chart_RiskCurve.ChartAreas(0).AxisX.Maximum = (Chart_RiskCurveXmax)
        End If

        If Chart_RiskCurveYmin = 0 Then
            Chart_RiskCurve.ChartAreas(0).AxisY.Minimum = 1.0E-10
        Else
            Chart_RiskCurve.ChartAreas(0).AxisY.Minimum = (Chart_RiskCurveYmin)
        End If

        If Chart_RiskCurveYmax = 0 Then
            Chart_RiskCurve.ChartAreas(0).AxisY.Maximum = 1.0
        Else
            Chart_RiskCurve.ChartAreas(0).AxisY.Maximum = (Chart_RiskCurveYmax)
        End If


        If Chart_RiskCurveXinterval = 0 Then
            ' Example: a time of 5000 at Npoints-1 gives Int(6000/10) = 600 per X grid step. The
            ' value is stored, so later calls reuse it.
            Chart_RiskCurveXinterval = Int(Analysis_points(Npoints - 1) * 1.2 / 10)
            Chart_RiskCurve.ChartAreas(0).AxisX.Interval = Chart_RiskCurveXinterval
        Else
            Chart_RiskCurve.ChartAreas(0).AxisX.Interval = Chart_RiskCurveXinterval
        End If

        If Chart_RiskCurveYinterval = 0 Then
            Chart_RiskCurveYinterval = 1.0
            Chart_RiskCurve.ChartAreas(0).AxisY.Interval = Chart_RiskCurveYinterval
        Else
            Chart_RiskCurve.ChartAreas(0).AxisY.Interval = Chart_RiskCurveYinterval
        End If
        nA = 0 : nB = 0

        ' This scan stops at Npoints-1, so the final point never becomes a risk limit. RiskLimitA
        ' and RiskLimitB are filled from index 1.
        For i = 0 To Npoints - 1

            If MinX > Analysis_points(i) Then
                MinX = Analysis_points(i)
            End If
            If MaxX < Analysis_points(i) Then
                MaxX = Analysis_points(i)
            End If
            If MinY > SFPoF(i) Then
                MinY = SFPoF(i)
            End If
            If MaxY < SFPoF(i) Then
                MaxY = SFPoF(i)
            End If
            ' Relies on Calculate writing the literals 1e-7 and 1e-5 exactly. A DLL value that
            ' happens to equal them also counts.
            If SFPoF(i) = 1.0E-07 Then
                nA = nA + 1 : RiskLimitA(nA) = Analysis_points(i)
            End If
            If SFPoF(i) = 1.0E-05 Then
                nB = nB + 1 : RiskLimitB(nB) = Analysis_points(i)
            End If

        Next i

        Chart_RiskCurve.Series(0).Points.Clear()
        Chart_RiskCurve.Series(0).Color = Color.Black
        Chart_RiskCurve.Series(0).BorderWidth = 4
        Chart_RiskCurve.Series(0).BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Solid

        ' Each pass adds the ends of one segment, from point i-1 to point i, so the series runs
        ' through points 0 to Npoints. The flags count values above 1e-10, 1e-7 and 1e-5, and
        ' points strictly inside the window.
        For i = 1 To Npoints
            If SFPoF(i - 1) > 1.0E-10 Then
                iflg4 = iflg4 + 1
            End If
            If SFPoF(i - 1) > 1.0E-07 Then
                iflg1 = iflg1 + 1
            End If
            If SFPoF(i - 1) > 1.0E-05 Then
                iflg2 = iflg2 + 1
            End If
            If (Analysis_points(i - 1) > Chart_RiskCurveXmin And Analysis_points(i - 1) < Chart_RiskCurveXmax) _
                        AndAlso (SFPoF(i - 1) > Chart_RiskCurveYmin And SFPoF(i - 1) < Chart_RiskCurveYmax) Then
                iflg3 = iflg3 + 1
            End If
            Chart_RiskCurve.Series(0).Points.AddXY(Analysis_points(i - 1), SFPoF(i - 1))
            Chart_RiskCurve.Series(0).Points.AddXY(Analysis_points(i), SFPoF(i))
            ' do this to paint the lines in the charts
            Chart_RiskCurve.ChartAreas.Invalidate()
        Next


        ' plot the rist limits
        For i = 1 To nA
            ' Series 1 to nA+nB must already exist on the chart. Each draws a dashed vertical line
            ' from 1e-12 up to its threshold, with a circle marker at the top.
            Chart_RiskCurve.Series(i).Points.Clear()
            Chart_RiskCurve.Series(i).BorderWidth = 2
            Chart_RiskCurve.Series(i).Color = Color.Green
            Chart_RiskCurve.Series(i).BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Dash
            Chart_RiskCurve.Series(i).Points.AddXY(RiskLimitA(i), 1.0E-12)
            Chart_RiskCurve.Series(i).Points.AddXY(RiskLimitA(i), 1.0E-07)
            Chart_RiskCurve.Series(i).MarkerColor = Color.Blue
            Chart_RiskCurve.Series(i).MarkerSize = 10
            Chart_RiskCurve.Series(i).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
            Chart_RiskCurve.Series(i).Points.AddXY(RiskLimitA(i), 1.0E-07)
            ' put this here so can chang text box.
            Chart_RiskCurve.ChartAreas.Invalidate()
        Next
        For i = nA + 1 To nA + nB
            Chart_RiskCurve.Series(i).Points.Clear()
            Chart_RiskCurve.Series(i).BorderWidth = 2
            Chart_RiskCurve.Series(i).Color = Color.Red
            Chart_RiskCurve.Series(i).BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Dash
            Chart_RiskCurve.Series(i).Points.AddXY(RiskLimitB(i - nA), 1.0E-12)
            Chart_RiskCurve.Series(i).Points.AddXY(RiskLimitB(i - nA), 1.0E-05)
            Chart_RiskCurve.Series(i).MarkerColor = Color.Magenta
            Chart_RiskCurve.Series(i).MarkerSize = 10
            Chart_RiskCurve.Series(i).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
            Chart_RiskCurve.Series(i).Points.AddXY(RiskLimitB(i - nA), 1.0E-05)
            ' put this here so can chang text box.
            Chart_RiskCurve.ChartAreas.Invalidate()
        Next
        ' clear risk limits dates.
        For i = 1 To nA
            ' DeleteAnnotation is called once for each limit found in this call, nA+nB times in
            ' all, before the new labels are added.
            Call DeleteAnnotation(Chart_RiskCurve)
        Next
        For i = 1 To nB
            Call DeleteAnnotation(Chart_RiskCurve)
        Next

        ' then update new values
        ' text to be annotated within the curves
        For i = 1 To nA
            ' Int truncates the time. For example, 1234.7 is labelled " 1234". Limits at or left
            ' of the X minimum get no label.
            str = " " & Int(RiskLimitA(i))
            If Chart_RiskCurveXmin < RiskLimitA(i) Then
                Text_Annotate_Given_Chart_Coordinate_and_Text(Me.Chart_RiskCurve, Me.Chart_RiskCurve.ChartAreas(0), RiskLimitA(i), 1.0E-07, _
                       "Calibri", 14, Color.Blue, Analysis_points(Npoints), str)
            End If
            Chart_RiskCurve.ChartAreas.Invalidate()
        Next
        For i = 1 To nB
            str = " " & Int(RiskLimitB(i))
            If Chart_RiskCurveXmin < RiskLimitB(i) Then
                Text_Annotate_Given_Chart_Coordinate_and_Text(Me.Chart_RiskCurve, Me.Chart_RiskCurve.ChartAreas(0), RiskLimitB(i), 1.0E-05, _
           "Calibri", 14, Color.Red, Analysis_points(Npoints), str)
            End If
            Chart_RiskCurve.ChartAreas.Invalidate()
        Next

        ' This is only a warning: drawing continues.
        If iflg3 = 0 Then
            MessageBox0("All SFPoF values are outside the plotting window, revise graph limits.", 0, True)
        End If

        ' These cases exit before the bands are added, but the curve and limit lines are already
        ' drawn.
        If iflg4 = 0 Then
            MessageBox0("All SFPoF values are less then 1e-10, so you can't plot any graph.", 0, True)
            Exit Sub
        ElseIf iflg1 = 0 Then
            MessageBox0("All SFPoF values are less then 1e-7.", 0, True)
            Exit Sub
        ElseIf iflg2 = Npoints Then
            MessageBox0("All SFPoF values are above 1e-5.", 0, True)
            Exit Sub
        End If

        Dim myStripLine1, myStripLine2, myStripLine3 As StripLine

        'colorize
        myStripLine1 = New StripLine()
        ' If the Y axis is logarithmic, offsets and widths are powers of ten. The bands are then
        ' 1e-7 to 1e-5 here, 1e-20 to 1e-7 in green, and 1e-5 to 1 in orange.
        myStripLine1.IntervalOffset = -7.0
        myStripLine1.StripWidth = 2.0
        myStripLine1.Interval = 0
        myStripLine1.BackColor = Drawing.Color.FromArgb(247, 242, 123)
        Chart_RiskCurve.ChartAreas(0).AxisY.StripLines.Add(myStripLine1)

        myStripLine2 = New StripLine()
        myStripLine2.IntervalOffset = -20.0
        myStripLine2.StripWidth = 13.0
        myStripLine2.Interval = 0
        myStripLine2.BackColor = Drawing.Color.FromArgb(192, 255, 192)
        Chart_RiskCurve.ChartAreas(0).AxisY.StripLines.Add(myStripLine2)

        myStripLine3 = New StripLine()
        myStripLine3.IntervalOffset = -5.0
        myStripLine3.StripWidth = 5.0
        myStripLine3.Interval = 0
        myStripLine3.BackColor = Drawing.Color.FromArgb(247, 177, 123)
        Chart_RiskCurve.ChartAreas(0).AxisY.StripLines.Add(myStripLine3)

    End Sub
    ''' <summary>
    ''' Returns in Y the value at X on the line through (X1, Y1) and (X2, Y2). If X1 equals X2, the
    ''' Double division yields NaN or infinity rather than an error.
    ''' </summary>
    Private Sub INTERPOLATE_LINEAR(ByVal X1 As Double, ByVal X2 As Double, ByVal Y1 As Double, ByVal Y2 As Double, _
                                   ByVal X As Double, ByRef Y As Double)
        Y = (Y2 - Y1) * (X - X1) / (X2 - X1) + Y1
    End Sub
    ''' <summary>
    ''' Adds a movable, non-editable rectangle label to the risk chart, placed in axis units of its
    ''' first chart area.
    ''' </summary>
    Private Sub AssignNewDownTime()
        Dim text As String


        text = "Cylelia Test"

        ' Create an object variable for the annotation.
        Dim ann As New RectangleAnnotation()
        ' Clipping is tied to the chart area named "CGcurve".
        ann.ClipToChartArea = "CGcurve"   ' Associate to the original ChartArea
        ann.BackColor = Drawing.Color.DarkRed
        ann.ForeColor = Drawing.Color.White
        ann.AllowMoving = True
        ann.AllowAnchorMoving = False
        ann.AllowSelecting = False
        ann.IsMultiline = False
        ann.AllowTextEditing = False
        ann.IsSizeAlwaysRelative = False
        ann.AxisX = Chart_RiskCurve.ChartAreas(0).AxisX
        ann.AxisY = Chart_RiskCurve.ChartAreas(0).AxisY
        ' Because IsSizeAlwaysRelative is False, X, Y and Width are read in axis values of
        ' AxisX/AxisY, not as percentages of the chart.
        ann.X = 20000
        ann.Y = 0.00001
        ann.Width = 50000
        ann.Text = text

        Chart_RiskCurve.Annotations.Add(ann)
    End Sub
    ''' <summary>
    ''' Enabled by Run_Analysis only after a successful run.
    ''' </summary>
    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click

        ' Analysis_Type, which Calculate passes first to FracRiskNew_DLL, is set to 0 before
        ' SaveMe runs.
        Analysis_Type = 0

        SaveMe()


    End Sub

End Class
