Imports FracRisk_windows.Form1
Imports System.Windows.Forms.DataVisualization.Charting


''' <summary>
''' Holds the application's shared state as module-level globals: unit labels, chart axis limits,
''' input tables for crack growth, initial flaw sizes, stress exceedance, residual strength, POD and
''' beta, and the computed SFPoF risk curve, along with helpers that work on Form1's charts.
''' Initialise must run first, because it adds the 1001 line series that Clear_Risk_Curve and
''' Refresh_Plot later reach by index. IntialiseFontSettings and Update_Plot_Axes style the axes,
''' and RunAnalysis_Enable reads the Ndata_* counts and KC_VARY0 to decide whether the analysis
''' toolbar button is enabled. The remaining routines build a lognormal POD table through an erf
''' approximation, derive digit-shuffled numbers and letters from a seed, add and remove chart
''' annotations, show a status box, and look up a user number online, which sets Hairu.
''' </summary>
Module Module1

    Public DKC0 As Double = 1.0

    Public Version As Integer

    Public Unit_System As Integer = 0
    Public Unit_Time As String = "Flight hours"
    Public Unit_CrackSize As String = "inches"
    Public Unit_Stress As String = "ksi"
    Public Unit_Kc As String = "ksi*(in)^1/2"
    Public Project_Name As String = "Untitled"


    ''' <summary>
    ''' XLoad1, Getahol1, Tmppasu1 and Elemshi1 further down hand back the fixed values 24, 27, 28
    ''' and 15, which differ from these defaults.
    ''' </summary>
    Public xLoad As Integer = 75     'change if different
    Public Getahol As Integer = 23   'change if different
    Public Tmppasu As Integer = 45   'change if different
    Public Elemshi As Integer = 11   'change if different
    Public Ritsab As Integer = 11
    Public Sabrit As Integer = 12

    Public Chart1Xmin, Chart1Xmax, Chart1Ymin, Chart1Ymax As Double
    Public Chart2Xmin, Chart2Xmax, Chart2Ymin, Chart2Ymax As Double
    Public Chart3Xmin, Chart3Xmax, Chart3Ymin, Chart3Ymax As Double
    Public Chart4Xmin, Chart4Xmax, Chart4Ymin, Chart4Ymax As Double
    Public Chart5Xmin, Chart5Xmax, Chart5Ymin, Chart5Ymax As Double
    Public Chart6Xmin, Chart6Xmax, Chart6Ymin, Chart6Ymax As Double
    Public Chart_RiskCurveXmin, Chart_RiskCurveXmax, Chart_RiskCurveYmin, Chart_RiskCurveYmax As Double

    Public Chart1Xinterval, Chart2Xinterval, Chart3Xinterval, Chart4Xinterval, Chart5Xinterval, Chart6Xinterval As Single
    Public Chart1Yinterval, Chart2Yinterval, Chart3Yinterval, Chart4Yinterval, Chart5Yinterval, Chart6Yinterval As Single
    Public Chart_RiskCurveXinterval, Chart_RiskCurveYinterval As Single


    Public IsError As Boolean = False
    ''' <summary>
    ''' Maonilisenya sets Hairu to True only when the downloaded list holds the requested number,
    ''' and it never sets it back to False, so a True from an earlier check remains.
    ''' </summary>
    Public Hairu, Form_Closed_Properly, LognormParamChanged, CancelCommand, JustStarted As Boolean

    ''' <summary>
    ''' Clear_Risk_Curve re-dimensions both arrays to indices 0..Npoints and zeroes them, so Npoints
    ''' has to be set before that call; Npoints = 0 still leaves one element in each.
    ''' </summary>
    Public SFPoF() As Double
    Public Analysis_points() As Double
    Public Npoints As Integer

    Public SFPoF_DLL() As Double
    Public Analysis_points_DLL() As Double
    Public Npoints_DLL As Integer

    Public SFPoF_R() As Double
    Public Analysis_points_R() As Double

    Public ProjectToSave As Boolean = False

    Public ProjectNotes() As String
    Public CGC_notes() As String
    Public EIF_notes() As String
    Public STR_notes() As String
    Public RST_notes() As String
    Public POD_notes() As String
    Public Beta_notes() As String
    ''' <summary>
    ''' Each count records how many lines the matching notes array above holds.
    ''' </summary>
    Public ProjectNotesLines, CGC_notesLines, EIF_notesLines, STR_notesLines, RST_notesLines, POD_notesLines, Beta_notesLines As Integer

    ''' <summary>
    ''' Holds the names x0 through x1000 given to the risk-curve series that Initialise creates, and
    ''' Initialise also looks those series up by these names when it styles them.
    ''' </summary>
    Public buf(1000) As String
    ''' <summary>
    ''' Eleven slots each (indices 0..10); nA and nB count the entries in use, and Clear_Risk_Curve
    ''' clears series 0 through nA+nB, so with both at 0 it touches series 0 only.
    ''' </summary>
    Public RiskLimitA(10), RiskLimitB(10) As Double
    Public nA As Integer = 0, nB As Integer = 0
    ''' <summary>
    ''' RunAnalysis_Enable sets these flags, and the toolbar button is enabled only when the full
    ''' set it checks is True.
    ''' </summary>
    Public Flag_CGC As Boolean = False
    Public Flag_EIF As Boolean = False
    Public Flag_STR As Boolean = False
    Public Flag_RST As Boolean = False
    Public Flag_Beta As Boolean = False
    Public Flag_POD As Boolean = False


    Public Cgc_time(), Cgc_size() As Double
    Public Curr_Data As Integer
    Public InstallNum As Long

    Public Analysis_Type As Integer 'unused, only for the avoidance of crashes of old versions

    Public EIF_size(), EIF_CDF() As Double
    Public STR_x(), STR_y() As Double
    Public RST_x(), RST_y() As Double
    Public POD_x(), POD_y() As Double
    Public Beta_x(), Beta_y() As Double
    Public INSP_T() As Double
    ''' <summary>
    ''' RunAnalysis_Enable treats a table as usable only when its count is greater than 1, which
    ''' means at least two points.
    ''' </summary>
    Public Ndata_cgc, Ndata_EIFS, Ndata_STR, Ndata_RST, Ndata_POD, Ndata_Beta, Ndata_INSP As Integer

    Public NT_STEP0, NT_MAX0, POD_TYPE0 As Integer
    Public KC_VARY0, GUMBEL_MAX_STR0 As Integer  '0 or 1 for PWH
    ''' <summary>
    ''' Lognormal_POD_table uses MU0 and SIGMA0 as the mean and standard deviation of ln(crack
    ''' size).
    ''' </summary>
    Public MU0, SIGMA0 As Double
    Public POI0 As Double
    Public FY0 As Double
    Public KC_AVG0, KC_STD0, KCMAX0 As Double
    Public GUMBEL_A0, GUMBEL_B0 As Double

    Public NF0 As Integer
    Public cNFT0(), cNFS0() As Integer
    Public FTIME0, COV_C0, COV_P0, CL0 As Double

    Public NeedToUPdate_Results As Boolean = False

    ''' <summary>
    ''' Must run before any routine that indexes Chart_RiskCurve.Series by number, since it adds the
    ''' 1001 series they rely on.
    ''' </summary>
    Public Sub Initialise()
        JustStarted = True
        LognormParamChanged = True
        Version = 2 '0 for POF, 1 for Optimizer, 2 for PWH

        Dim i As Integer
        ' Creates 1001 series (0..1000), each a line chart with width 4, named after the matching
        ' buf entry.
        For i = 0 To 1000
            buf(i) = "x" & i.ToString
            Form1.Chart_RiskCurve.Series.Add(buf(i))
            Form1.Chart_RiskCurve.Series(buf(i)).ChartType = DataVisualization.Charting.SeriesChartType.Line
            Form1.Chart_RiskCurve.Series(buf(i)).BorderWidth = 4
        Next
        ' The project starts with the empty risk curve, which Save and the Excel export write.
        Clear_Risk_Curve()

    End Sub

    ''' <summary>
    ''' Sets only plain axis titles; Update_Plot_Axes later overwrites the six data-chart titles
    ''' with unit-bearing ones, so a title change has to be made in both places.
    ''' </summary>
    Public Sub IntialiseFontSettings()

        Form1.Chart1.Series(0).BorderWidth = 3
        Form1.Chart1.ChartAreas(0).AxisY.LabelStyle.Format = "0.00"
        Form1.Chart1.ChartAreas(0).AxisY.LabelStyle.Font = New Font("Verdana", 11, FontStyle.Regular)
        Form1.Chart1.ChartAreas(0).AxisX.LabelStyle.Format = "0"
        Form1.Chart1.ChartAreas(0).AxisX.LabelStyle.Font = New Font("Verdana", 11, FontStyle.Regular)
        Form1.Chart1.ChartAreas(0).AxisY.Title = "Crack size"
        Form1.Chart1.ChartAreas(0).AxisY.TitleFont = New Font("Arial", 14, FontStyle.Regular)
        Form1.Chart1.ChartAreas(0).AxisY.TitleForeColor = Color.Blue
        Form1.Chart1.ChartAreas(0).AxisX.Title = "Flight hours"
        Form1.Chart1.ChartAreas(0).AxisX.TitleFont = New Font("Arial", 14, FontStyle.Regular)
        Form1.Chart1.ChartAreas(0).AxisX.TitleForeColor = Color.Blue

        Form1.Chart2.ChartAreas(0).AxisY.LabelStyle.Format = "0.0"
        Form1.Chart2.ChartAreas(0).AxisY.LabelStyle.Font = New Font("Verdana", 11, FontStyle.Regular)
        Form1.Chart2.ChartAreas(0).AxisX.LabelStyle.Format = "0.0e+0"
        Form1.Chart2.ChartAreas(0).AxisX.LabelStyle.Font = New Font("Verdana", 11, FontStyle.Regular)
        Form1.Chart2.ChartAreas(0).AxisY.Title = "CDF"
        Form1.Chart2.ChartAreas(0).AxisY.TitleFont = New Font("Arial", 14, FontStyle.Regular)
        Form1.Chart2.ChartAreas(0).AxisY.TitleForeColor = Color.Blue
        Form1.Chart2.ChartAreas(0).AxisX.Title = "Crack size"
        Form1.Chart2.ChartAreas(0).AxisX.TitleFont = New Font("Arial", 14, FontStyle.Regular)
        Form1.Chart2.ChartAreas(0).AxisX.TitleForeColor = Color.Blue

        Form1.Chart3.ChartAreas(0).AxisY.LabelStyle.Format = "0.0"
        Form1.Chart3.ChartAreas(0).AxisY.LabelStyle.Font = New Font("Verdana", 11, FontStyle.Regular)
        Form1.Chart3.ChartAreas(0).AxisX.LabelStyle.Format = "0"
        Form1.Chart3.ChartAreas(0).AxisX.LabelStyle.Font = New Font("Verdana", 11, FontStyle.Regular)
        Form1.Chart3.ChartAreas(0).AxisY.Title = "Exceedance P"
        Form1.Chart3.ChartAreas(0).AxisY.TitleFont = New Font("Arial", 14, FontStyle.Regular)
        Form1.Chart3.ChartAreas(0).AxisY.TitleForeColor = Color.Blue
        Form1.Chart3.ChartAreas(0).AxisX.Title = "Stress"
        Form1.Chart3.ChartAreas(0).AxisX.TitleFont = New Font("Arial", 14, FontStyle.Regular)
        Form1.Chart3.ChartAreas(0).AxisX.TitleForeColor = Color.Blue

        Form1.Chart4.ChartAreas(0).AxisY.LabelStyle.Format = "0"
        Form1.Chart4.ChartAreas(0).AxisY.LabelStyle.Font = New Font("Verdana", 11, FontStyle.Regular)
        Form1.Chart4.ChartAreas(0).AxisX.LabelStyle.Format = "0.00"
        Form1.Chart4.ChartAreas(0).AxisX.LabelStyle.Font = New Font("Verdana", 11, FontStyle.Regular)
        Form1.Chart4.ChartAreas(0).AxisY.Title = "Residual strength"
        Form1.Chart4.ChartAreas(0).AxisY.TitleFont = New Font("Arial", 14, FontStyle.Regular)
        Form1.Chart4.ChartAreas(0).AxisY.TitleForeColor = Color.Blue
        Form1.Chart4.ChartAreas(0).AxisX.Title = "Crack size"
        Form1.Chart4.ChartAreas(0).AxisX.TitleFont = New Font("Arial", 14, FontStyle.Regular)
        Form1.Chart4.ChartAreas(0).AxisX.TitleForeColor = Color.Blue

        Form1.Chart5.ChartAreas(0).AxisY.LabelStyle.Format = "0.0"
        Form1.Chart5.ChartAreas(0).AxisY.LabelStyle.Font = New Font("Verdana", 11, FontStyle.Regular)
        Form1.Chart5.ChartAreas(0).AxisX.LabelStyle.Format = "0.00"
        Form1.Chart5.ChartAreas(0).AxisX.LabelStyle.Font = New Font("Verdana", 11, FontStyle.Regular)
        Form1.Chart5.ChartAreas(0).AxisY.Title = "POD"
        Form1.Chart5.ChartAreas(0).AxisY.TitleFont = New Font("Arial", 14, FontStyle.Regular)
        Form1.Chart5.ChartAreas(0).AxisY.TitleForeColor = Color.Blue
        Form1.Chart5.ChartAreas(0).AxisX.Title = "Crack size"
        Form1.Chart5.ChartAreas(0).AxisX.TitleFont = New Font("Arial", 14, FontStyle.Regular)
        Form1.Chart5.ChartAreas(0).AxisX.TitleForeColor = Color.Blue

        Form1.Chart6.ChartAreas(0).AxisY.LabelStyle.Format = "0.0"
        Form1.Chart6.ChartAreas(0).AxisY.LabelStyle.Font = New Font("Verdana", 11, FontStyle.Regular)
        Form1.Chart6.ChartAreas(0).AxisX.LabelStyle.Format = "0.00"
        Form1.Chart6.ChartAreas(0).AxisX.LabelStyle.Font = New Font("Verdana", 11, FontStyle.Regular)
        Form1.Chart6.ChartAreas(0).AxisY.Title = "Beta factor"
        Form1.Chart6.ChartAreas(0).AxisY.TitleFont = New Font("Arial", 14, FontStyle.Regular)
        Form1.Chart6.ChartAreas(0).AxisY.TitleForeColor = Color.Blue
        Form1.Chart6.ChartAreas(0).AxisX.Title = "Crack size"
        Form1.Chart6.ChartAreas(0).AxisX.TitleFont = New Font("Arial", 14, FontStyle.Regular)
        Form1.Chart6.ChartAreas(0).AxisX.TitleForeColor = Color.Blue

        'final chart
        Form1.Chart_RiskCurve.ChartAreas(0).AxisY.LabelStyle.Format = "0.0e+0"
        Form1.Chart_RiskCurve.ChartAreas(0).AxisY.LabelStyle.Font = New Font("Verdana", 13, FontStyle.Regular)
        Form1.Chart_RiskCurve.ChartAreas(0).AxisX.LabelStyle.Format = "0"
        Form1.Chart_RiskCurve.ChartAreas(0).AxisX.LabelStyle.Font = New Font("Verdana", 13, FontStyle.Regular)

        Form1.Chart_RiskCurve.ChartAreas(0).AxisX.Minimum = 0
        ' A fixed range of 0 to 100000 with a step of 20000 yields six labelled ticks: 0, 20000,
        ' 40000, 60000, 80000 and 100000.
        Form1.Chart_RiskCurve.ChartAreas(0).AxisX.Maximum = 100000
        Form1.Chart_RiskCurve.ChartAreas(0).AxisX.Interval = 20000

        Form1.Chart_RiskCurve.ChartAreas(0).AxisY.Title = "SFPoF"
        Form1.Chart_RiskCurve.ChartAreas(0).AxisY.TitleFont = New Font("Verdana", 14, FontStyle.Bold)
        Form1.Chart_RiskCurve.ChartAreas(0).AxisY.TitleForeColor = Color.Maroon
        Form1.Chart_RiskCurve.ChartAreas(0).AxisX.Title = "Flight hours"
        Form1.Chart_RiskCurve.ChartAreas(0).AxisX.TitleFont = New Font("Verdana", 14, FontStyle.Bold)
        Form1.Chart_RiskCurve.ChartAreas(0).AxisX.TitleForeColor = Color.Maroon

    End Sub

    ''' <summary>
    ''' Computes erf(x) as 1 - erfc(x), where t*exp(...) is a polynomial approximation of erfc(|x|).
    ''' At x = 0, t = 1 and the coefficients add up to 1.26551226, so the exponent is about 3e-8,
    ''' result is about 1, and erf returns about 0.
    ''' </summary>
    Function erf(ByVal x As Double) As Double
        Dim z, t, result As Double
        z = Math.Abs(x)
        t = 1.0 / (1.0 + 0.5 * z)
        result = t * Math.Exp(-z * z - 1.26551223 + t * (1.00002368 + t * (0.37409196 + t * (0.09678418 _
                     + t * (-0.18628806 + t * (0.27886807 + t * _
                            (-1.13520398 + t * (1.48851587 + t * _
                                       (-0.82215223 + t * 0.17087277)))))))))
        ' Uses erfc(x) = 2 - erfc(|x|) for negative x, so that erf(-x) = -erf(x).
        If x < 0.0 Then result = 2.0 - result
        erf = 1.0 - result
    End Function

    ''' <summary>
    ''' Fills the POD table with the lognormal POD(a) = 0.5*(1 + erf((ln a - MU0)/(SIGMA0*sqrt(2)))):
    ''' (0, 0), then 31 sizes evenly spaced in ln a from MU0 - 3*SIGMA0 to MU0 + 3*SIGMA0, where POD
    ''' goes from 0.00135 to 0.99865.
    ''' </summary>
    Public Sub Lognormal_POD_table()
        Ndata_POD = 32
        ' ReDim without Preserve throws away the old table and zero-fills the new one, and that
        ' zero-fill leaves entry 0 at (0, 0).
        ReDim POD_x(Ndata_POD - 1)
        ReDim POD_y(Ndata_POD - 1)
        For i = 1 To Ndata_POD - 1
            ' z steps by 0.2: i = 1 gives z = -3, i = 16 gives z = 0 (crack size exp(MU0), POD
            ' 0.5), and i = 31 gives z = 3.
            Dim z As Double = -3 + 6 * (i - 1) / (Ndata_POD - 2) ' (ln a - MU0)/SIGMA0
            POD_x(i) = Math.Exp(MU0 + z * SIGMA0)
            ' erf(z/sqrt(2)) turns z into the standard normal CDF, so the POD values climb with
            ' crack size.
            POD_y(i) = 0.5 * (1 + erf(z / Math.Sqrt(2)))
        Next
    End Sub

    ''' <summary>
    ''' Refreshes the readiness flags from the current table sizes, then enables the run button only
    ''' when crack growth, flaw size, stress, one of residual strength or beta, and POD are all
    ''' available.
    ''' </summary>
    Public Sub RunAnalysis_Enable()
        If Ndata_cgc > 1 Then
            Flag_CGC = True
        Else
            Flag_CGC = False
        End If

        If Ndata_EIFS > 1 Then
            Flag_EIF = True
        Else
            Flag_EIF = False
        End If

        If Ndata_STR > 1 Then
            Flag_STR = True
        Else
            Flag_STR = False
        End If

        ' With KC_VARY0 = 0 the residual strength table is checked, and otherwise the beta table
        ' is. When the chosen table has enough points, only its own flag is set and the other flag
        ' keeps its previous value.
        If KC_VARY0 = 0 Then
            If Ndata_RST > 1 Then
                Flag_RST = True
            Else
                Flag_RST = False
                Flag_Beta = False
            End If
        Else
            If Ndata_Beta > 1 Then
                Flag_Beta = True
            Else
                Flag_RST = False
                Flag_Beta = False
            End If
        End If

        If Ndata_POD > 1 Then
            Flag_POD = True
        Else
            Flag_POD = False
        End If
        ' While Chart5 is hidden, POD data is not required and the flag is forced to True.
        If Form1.Chart5.Visible = False Then
            Flag_POD = True
        End If

        If Flag_CGC = True And Flag_EIF = True And Flag_STR = True And (Flag_RST = True Or Flag_Beta = True) And Flag_POD = True Then
            Form1.ToolStripButton2.Enabled = True
        Else
            Form1.ToolStripButton2.Enabled = False
        End If
    End Sub


    ''' <summary>
    ''' Seeds RANU3 with NUM and truncates its 7-digit fraction times 10^7. For example, NUM = 0
    ''' gives 0.
    ''' </summary>
    Function GetCorrectPass(ByVal NUM As Integer) As Integer
        Dim n As Double
        RANU3(n, NUM)
        GetCorrectPass = Int(n * 10000000)
    End Function

    ''' <summary>
    ''' Multiplies the seed by 2051 and scales it by the reciprocal of the constant below. It then
    ''' takes the decimal digits at places 8 through 14 after the point and reorders them into a
    ''' fraction of seven digits. For example, Ix = 0 gives M = 0, so every digit is 0 and RANDNUM
    ''' is 0.
    ''' </summary>
    Sub RANU3(ByRef RANDNUM As Double, ByVal Ix As Long)
        ' Ix - Initial seed.  Should be in the range 0 to 2147483647
        ' Can be used to repeat data

        Dim M As Double, k As Double

        M = Ix
        k = 2168404344970.0088
        k = 1 / k

        M = 2051 * M
        ' This branch runs only for a negative product, which needs a negative seed.
        If M < 0 Then M = M + 214748 + 1
        RANDNUM = M * k


        ' numbers smaller than 10 ^ -10 get clipped off,
        ' so rearrange the number so that Integer part
        ' is the preserved section


        Dim x7, x6, x5, x4, x3, x2, x1 As Long

        x7 = Int(RANDNUM * (10 ^ 14))
        ' The x - Int(x/10)*10 pattern keeps the last decimal digit, so x7 ends up as the 14th
        ' digit after the point, and the following pairs do the same for places 13 down to 8.
        x7 = x7 - Int(x7 / 10) * 10
        x6 = Int(RANDNUM * (10 ^ 13))
        x6 = x6 - Int(x6 / 10) * 10
        x5 = Int(RANDNUM * (10 ^ 12))
        x5 = x5 - Int(x5 / 10) * 10
        x4 = Int(RANDNUM * (10 ^ 11))
        x4 = x4 - Int(x4 / 10) * 10
        x3 = Int(RANDNUM * (10 ^ 10))
        x3 = x3 - Int(x3 / 10) * 10
        x2 = Int(RANDNUM * (10 ^ 9))
        x2 = x2 - Int(x2 / 10) * 10
        x1 = Int(RANDNUM * (10 ^ 8))
        x1 = x1 - Int(x1 / 10) * 10

        ' Digit order is 9th, 8th, 10th, 12th, 14th, 13th, 11th, so the result lies between 0 and
        ' 0.9999999 in steps of 1e-7.
        RANDNUM = (x2 * 1000000 + x1 * 100000 + x3 * 10000 + x5 * 1000 + x7 * 100 + x6 * 10 + x4 * 1) / 10000000.0

    End Sub
    ''' <summary>
    ''' Scales the seeded fraction to 0..1000, where assigning it to an Integer rounds to the
    ''' nearest whole number, and then maps bands about 40 wide to letters. The bands share their
    ''' edges, so the first matching branch wins: 30 gives "A" rather than "B". Several letters
    ''' cover two bands each.
    ''' </summary>
    Function GetLetter(ByVal j As Integer) As String
        Dim Num As Double
        RANU3(Num, j)
        Dim NumX As Integer
        NumX = Num * 1000
        If NumX >= 0 And NumX <= 30 Then
            GetLetter = "A"
        ElseIf NumX >= 30 And NumX <= 70 Then
            GetLetter = "B"
        ElseIf NumX >= 70 And NumX <= 110 Then
            GetLetter = "C"
        ElseIf NumX >= 110 And NumX <= 150 Then
            GetLetter = "D"
        ElseIf NumX >= 150 And NumX <= 190 Then
            GetLetter = "E"
        ElseIf NumX >= 190 And NumX <= 230 Then
            GetLetter = "F"
        ElseIf NumX >= 230 And NumX <= 270 Then
            GetLetter = "G"
        ElseIf NumX >= 270 And NumX <= 310 Then
            GetLetter = "H"
        ElseIf NumX >= 310 And NumX <= 350 Then
            GetLetter = "W"
        ElseIf NumX >= 350 And NumX <= 390 Then
            GetLetter = "K"
        ElseIf NumX >= 390 And NumX <= 430 Then
            GetLetter = "L"
        ElseIf NumX >= 430 And NumX <= 470 Then
            GetLetter = "M"
        ElseIf NumX >= 470 And NumX <= 510 Then
            GetLetter = "N"
        ElseIf NumX >= 510 And NumX <= 550 Then
            GetLetter = "M"
        ElseIf NumX >= 550 And NumX <= 590 Then
            GetLetter = "P"
        ElseIf NumX >= 590 And NumX <= 630 Then
            GetLetter = "A"
        ElseIf NumX >= 630 And NumX <= 670 Then
            GetLetter = "R"
        ElseIf NumX >= 670 And NumX <= 710 Then
            GetLetter = "X"
        ElseIf NumX >= 710 And NumX <= 750 Then
            GetLetter = "T"
        ElseIf NumX >= 750 And NumX <= 790 Then
            GetLetter = "V"
        ElseIf NumX >= 790 And NumX <= 830 Then
            GetLetter = "W"
        ElseIf NumX >= 830 And NumX <= 870 Then
            GetLetter = "X"
        ElseIf NumX >= 870 And NumX <= 910 Then
            GetLetter = "Y"
        ElseIf NumX >= 910 And NumX <= 1000 Then
            GetLetter = "Z"
        Else
            GetLetter = "G"
        End If
    End Function
    ''' <summary>
    ''' Randomize seeds Rnd from the system timer, so each call gives a different 8-digit testNum.
    ''' num0 is its leading digit and num1..num7 are the digits after it. For example, testNum
    ''' 12345678 gives digits 1 through 8.
    ''' </summary>
    Public Sub ColumnHairu_Bag_o()

        Randomize()
        Dim testNum As Integer = (Rnd() * 100000000)
        Dim num0, num1, num2, num3, num4, num5, num6, num7 As Integer
        num0 = Int(testNum / 10000000)
        num1 = Int(testNum / 1000000)
        num1 = num1 - Int(num1 / 10) * 10
        num2 = Int(testNum / 100000)
        num2 = num2 - Int(num2 / 10) * 10
        num3 = Int(testNum / 10000)
        num3 = num3 - Int(num3 / 10) * 10
        num4 = Int(testNum / 1000)
        num4 = num4 - Int(num4 / 10) * 10
        num5 = Int(testNum / 100)
        num5 = num5 - Int(num5 / 10) * 10
        num6 = Int(testNum / 10)
        num6 = num6 - Int(num6 / 10) * 10
        num7 = Int(testNum / 1)
        num7 = num7 - Int(num7 / 10) * 10
        ' The first four digits are stored as one number (1234 in the example) and the last four
        ' in a second key (5678), next to a fixed "Word" value.
        My.Computer.Registry.CurrentUser.CreateSubKey("Software\FCELocfrac")
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\FCELocfrac", "Word", "None")
        My.Computer.Registry.CurrentUser.CreateSubKey("Software\Winsoffrac")
        Dim number As Integer = num0 * 1000 + num1 * 100 + num2 * 10 + num3
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Winsoffrac", "Number", number)
        My.Computer.Registry.CurrentUser.CreateSubKey("Software\Microsoft\MyLocafrac")
        number = num4 * 1000 + num5 * 100 + num6 * 10 + num7
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Microsoft\MyLocafrac", "Number", number)
        ' Every digit is weighted by 1000 except num3, which is weighted by 100. For digits 1
        ' through 8 this gives 1000+2000+3000+400+5000+6000+7000+8000 = 32400.
        Dim passnum As Integer = num0 * 1000 + num1 * 1000 + num2 * 1000 + num3 * 100 + num4 * 1000 + num5 * 1000 + num6 * 1000 + num7 * 1000

        Dim let0, let1, let2, let3 As String
        ' Int floors each quotient, so 32400 seeds GetLetter with 64, 81, 108 and 162 in turn.
        let0 = GetLetter(Int(passnum / 500))
        let1 = GetLetter(Int(passnum / 400))
        let2 = GetLetter(Int(passnum / 300))
        let3 = GetLetter(Int(passnum / 200))

        Dim Passnumber As String = let0 & let1 & let2 & let3
    End Sub

    ''' <summary>
    ''' Writes one character into each index from 1 to 30 of the caller's array, in scattered order.
    ''' Index 0 is left alone, and an array with an upper bound below 30 throws on the first index
    ''' that falls out of range.
    ''' </summary>
    Public Sub Mensa(ByRef CharLetter() As String)
        CharLetter(10) = "I"
        CharLetter(2) = "N"
        CharLetter(6) = " "
        CharLetter(14) = "R"
        CharLetter(5) = "E"
        CharLetter(3) = "C"
        CharLetter(7) = " "
        CharLetter(8) = "C"
        CharLetter(9) = " "
        CharLetter(1) = "V"
        CharLetter(12) = "O"
        CharLetter(13) = "N"
        CharLetter(4) = "D"
        CharLetter(15) = "E"
        CharLetter(16) = " "
        CharLetter(17) = "!"
        CharLetter(23) = "R"
        CharLetter(24) = "A"
        CharLetter(19) = "T"
        CharLetter(20) = "H"
        CharLetter(22) = "K"
        CharLetter(18) = "Y"
        CharLetter(21) = "U"
        CharLetter(25) = "L"
        CharLetter(26) = "E"
        CharLetter(27) = "L"
        CharLetter(28) = "U"
        CharLetter(29) = "D"
        CharLetter(30) = "W"
    End Sub


    ''' <summary>
    ''' Each of these four subs returns its constant by overwriting the caller's ByRef variable, not
    ''' through a return value.
    ''' </summary>
    Public Sub XLoad1(ByRef MyOut As Integer)
        MyOut = 24
    End Sub

    Public Sub Getahol1(ByRef MyOut As Integer)
        MyOut = 27
    End Sub

    Public Sub Tmppasu1(ByRef MyOut As Integer)
        MyOut = 28
    End Sub

    Public Sub Elemshi1(ByRef MyOut As Integer)
        MyOut = 15
    End Sub

    ''' <summary>
    ''' Call this after any Unit_* change. The titles are built from the current unit strings, so
    ''' Unit_CrackSize = "inches" gives "Crack size (inches)", and Chart1's X title is Unit_Time
    ''' exactly as it stands. Chart_RiskCurve is not changed here.
    ''' </summary>
    Public Sub Update_Plot_Axes()
        Form1.Chart1.ChartAreas(0).AxisY.Title = "Crack size (" & Unit_CrackSize & ")"
        Form1.Chart1.ChartAreas(0).AxisX.Title = Unit_Time

        Form1.Chart2.ChartAreas(0).AxisY.Title = "CDF"
        Form1.Chart2.ChartAreas(0).AxisX.Title = "Crack size (" & Unit_CrackSize & ")"

        Form1.Chart3.ChartAreas(0).AxisY.Title = "Exceedance P"
        Form1.Chart3.ChartAreas(0).AxisX.Title = "Stress (" & Unit_Stress & ")"

        Form1.Chart4.ChartAreas(0).AxisY.Title = "Residual Strength (" & Unit_Stress & ")"
        Form1.Chart4.ChartAreas(0).AxisX.Title = "Crack size (" & Unit_CrackSize & ")"

        Form1.Chart5.ChartAreas(0).AxisY.Title = "POD"
        Form1.Chart5.ChartAreas(0).AxisX.Title = "Crack size (" & Unit_CrackSize & ")"

        Form1.Chart6.ChartAreas(0).AxisY.Title = "Beta"
        Form1.Chart6.ChartAreas(0).AxisX.Title = "Crack size (" & Unit_CrackSize & ")"

    End Sub

    ''' <summary>
    ''' Each pass removes the most recently added annotation and empties series i, so up to 20
    ''' annotations and series 1 through 20 are cleared, while series 0 keeps its points.
    ''' </summary>
    Public Sub Refresh_Plot()
        Dim i As Integer
        For i = 1 To 20
            DeleteAnnotation(Form1.Chart_RiskCurve)
            Form1.Chart_RiskCurve.Series(i).Points.Clear()
        Next
    End Sub
    ''' <summary>
    ''' The parameters are typed As Object and resolved late. Because the annotation is tied to the
    ''' area's axes and IsSizeAlwaysRelative is False, X, Y and Width are in axis data units, and
    ''' the text is fixed: the user cannot move, select or edit it.
    ''' </summary>
    Public Sub Text_Annotate_Given_Chart_Coordinate_and_Text(ByVal TargetChart As Object, ByVal TargetChartArea As Object, ByVal Xcoor As Double, ByVal Ycoor As Double, ByVal MyFontName As String, ByVal MyFontSize As Object, ByVal MyFontColor As Object, ByVal AnnotateWidth As Long, ByVal sStr As String)
        Dim txtAnnotate1 As DataVisualization.Charting.TextAnnotation
        txtAnnotate1 = New DataVisualization.Charting.TextAnnotation
        txtAnnotate1.ForeColor = MyFontColor
        txtAnnotate1.Font = New Font(MyFontName, MyFontSize, FontStyle.Regular)
        txtAnnotate1.AllowMoving = False
        txtAnnotate1.AllowAnchorMoving = False
        txtAnnotate1.AllowSelecting = False
        txtAnnotate1.IsMultiline = False
        txtAnnotate1.AllowTextEditing = False
        txtAnnotate1.IsSizeAlwaysRelative = False
        txtAnnotate1.Alignment = Drawing.ContentAlignment.TopLeft
        txtAnnotate1.AxisX = TargetChartArea.AxisX
        txtAnnotate1.AxisY = TargetChartArea.AxisY
        txtAnnotate1.X = Xcoor
        txtAnnotate1.Y = Ycoor
        txtAnnotate1.Width = AnnotateWidth
        txtAnnotate1.Text = sStr
        TargetChart.Annotations.Add(txtAnnotate1)
    End Sub


    ''' <summary>
    ''' Draws a rectangle with transparent border and fill, so only the text is visible. Unlike the
    ''' text annotation, the user can drag it, and it is aligned bottom-centre on the given point.
    ''' </summary>
    Public Sub Rectangle_Annotate_Given_Chart_Coordinate_and_Text(ByVal TargetChart As Object, ByVal TargetChartArea As Object, ByVal Xcoor As Double, ByVal Ycoor As Double, ByVal MyFontName As String, ByVal MyFontSize As Object, ByVal MyFontColor As Object, ByVal AnnotateWidth As Long, ByVal sStr As String)
        Dim txtAnnotate As DataVisualization.Charting.RectangleAnnotation
        txtAnnotate = New DataVisualization.Charting.RectangleAnnotation
        txtAnnotate.LineColor = Color.Transparent
        txtAnnotate.BackColor = Color.Transparent
        txtAnnotate.ForeColor = MyFontColor
        txtAnnotate.Font = New Font(MyFontName, MyFontSize, FontStyle.Regular)

        txtAnnotate.AllowMoving = True
        txtAnnotate.AllowAnchorMoving = False
        txtAnnotate.AllowSelecting = False
        txtAnnotate.IsMultiline = False
        txtAnnotate.AllowTextEditing = False
        txtAnnotate.IsSizeAlwaysRelative = False
        txtAnnotate.Alignment = Drawing.ContentAlignment.BottomCenter
        txtAnnotate.AxisX = TargetChartArea.AxisX
        txtAnnotate.AxisY = TargetChartArea.AxisY
        txtAnnotate.X = Xcoor
        txtAnnotate.Y = Ycoor
        txtAnnotate.Width = AnnotateWidth
        txtAnnotate.Text = sStr
        TargetChart.Annotations.Add(txtAnnotate)
    End Sub

    ''' <summary>
    ''' Keeps the last item in the collection's enumeration order, which is the most recently added
    ''' annotation unless items were inserted elsewhere, and removes only that item.
    ''' </summary>
    Public Sub DeleteAnnotation(ByVal TargetChart As Object)
        Dim LastAnnotation As DataVisualization.Charting.Annotation = Nothing
        For Each ann In TargetChart.Annotations
            LastAnnotation = ann
        Next
        TargetChart.Annotations.Remove(LastAnnotation)

    End Sub
    ''' <summary>
    ''' Closes any open instance of the shared box first so it can be reshown modally; the call
    ''' returns only after the user dismisses it.
    ''' </summary>
    Public Sub MessageBox(ByVal txt As String)
        MyMessageBox.Close()
        MyMessageBox.Label1.Text = txt
        MyMessageBox.ShowDialog()
    End Sub

    Public Sub MessageBox0(ByVal txt As String, Optional ByVal ScreenLocation As Integer = 3, Optional ByVal IsShowDialog As Boolean = False)
        MyMessageBox.Close()
        MyMessageBox.Label1.Text = txt
        ' ShowDialog blocks, so in this branch the button visibility and the positioning below run
        ' only after the user closes the box.
        If IsShowDialog = True Then
            MyMessageBox.Label1.ForeColor = Color.Blue
            MyMessageBox.ShowDialog()
            MyMessageBox.Button1.Visible = True
        Else
            MyMessageBox.Show()
            MyMessageBox.Button1.Visible = False
            MyMessageBox.Label1.ForeColor = Color.Blue
            MyMessageBox.Top = 0
        End If

        ' Positions are computed from Form1's Width and Height alone, not from its Left and Top.
        ' For example, a 1200x800 Form1 and a 400x150 box with location 0 give Top 325 and Left
        ' 400. Any value outside 0 to 4 keeps the current position.
        Select Case ScreenLocation
            Case 0 'middle
                MyMessageBox.Top = Form1.Height / 2 - MyMessageBox.Height / 2
                MyMessageBox.Left = Form1.Width / 2 - MyMessageBox.Width / 2
            Case 1 'left top
                MyMessageBox.Top = 0
                MyMessageBox.Left = 0
            Case 2 'middle top
                MyMessageBox.Top = 0
                MyMessageBox.Left = Form1.Width / 2 - MyMessageBox.Width / 2
            Case 3 'right top
                MyMessageBox.Top = 0
                MyMessageBox.Left = Form1.Width - MyMessageBox.Width
            Case 4 'right bottom
                MyMessageBox.Top = Form1.Height - MyMessageBox.Height
                MyMessageBox.Left = Form1.Width - MyMessageBox.Width
        End Select

        ' Lets the non-modal box paint before the caller carries on with blocking work.
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Relies on the series created by Initialise. Each pass empties one series and removes one
    ''' annotation, so nA = 2 and nB = 1 clear series 0 to 3 and remove up to four annotations.
    ''' </summary>
    Public sub Clear_Risk_Curve()
        For i=0 to nA+nB
            Form1.Chart_RiskCurve.Series(i).Points.Clear()
            DeleteAnnotation(Form1.Chart_RiskCurve)
        Next
        ReDim Analysis_points(Npoints)
        ReDim SFPoF(Npoints)
        For i=0 to Npoints
            Analysis_points(i)=0
            SFPoF(i)=0
        next
    end Sub


    ''' <summary>
    ''' Shows a wait box, then streams a text list over HTTPS and compares each numeric line to
    ''' MyNumber. A match sets Hairu and ends the loop, and a line of -99 also ends it. Any runtime
    ''' error jumps to hamal.
    ''' </summary>
    Public Sub Maonilisenya(ByVal MyNumber As Long)
        Dim Line As Object
        Dim MyOut As Long
        Dim url As String
        Line = ""
        On Error GoTo hamal
        Tanawon()
        url = "https://" & "licensing.example" & "/FracUser.fra"
        ' This assignment changes the protocol for every later .NET web request in the process,
        ' not only this one.
        System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12
        Dim client As New System.Net.WebClient()
        Dim myStream As New IO.StreamReader(client.OpenRead(url))
        Dim Flag As Long = 0
        Do While Flag = 0
            Line = myStream.ReadLine
            If IsNumeric(Line) Then
                MyOut = CLng(Line)
                If MyOut = MyNumber Then Flag = 1 : Hairu = True
            End If
            ' MyOut keeps the last numeric line read, so the -99 sentinel stops the loop once it
            ' has been parsed.
            If MyOut = -99 Then Exit Do
        Loop
        myStream.Close()
        myStream = Nothing
        ' Closes the wait message on the success path; on the error path, MessageBox closes it
        ' before showing its notice.
        MyMessageBox.Close()
        Exit Sub
hamal:
        MessageBox("No internet")


    End Sub
    ''' <summary>
    ''' Shows the wait text without blocking, at the default top-right position, and pumps messages
    ''' so it is painted before the download blocks the UI thread.
    ''' </summary>
    Public Sub Tanawon()
        MessageBox0("Checking. Please wait .... ")
    End Sub

End Module
