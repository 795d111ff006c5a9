''' <summary>
''' The analysis parameters, shown modally by ToolStripButton1, by a new project
''' (SingleSitePBP_Analysis) and by a click on Chart5 while the POD is lognormal. The boxes show
''' Module1's globals. OK checks every entry in turn: the first wrong one gives its message and keeps
''' the dialog open; when all are right they are stored and the dialog closes. ComboBox1 holds the
''' number of inspections (item k is k + 1; no selection is none) and that many time boxes are shown.
''' However it closes, the main window is set up from the stored values (SetUpMainWindow) and the
''' form is disposed, so the next use of the default instance starts again from the globals.
''' </summary>
Public Class frm_Parameters
    Public Const MaxInspections As Integer = 50
    Friend ReadOnly InspectionTimes(MaxInspections - 1) As TextBox
    Private ReadOnly InspectionLabels(MaxInspections - 1) As Label

    Public Sub New()
        InitializeComponent()
        For i = 0 To MaxInspections - 1
            ComboBox1.Items.Add(CStr(i + 1))
            Dim x = (i Mod 3) * 104, y = (i \ 3) * 25
            InspectionLabels(i) = New Label With {.Text = (i + 1) & ".", .Location = New Point(x, y + 3), .Size = New Size(26, 20), .TextAlign = ContentAlignment.TopRight}
            InspectionTimes(i) = New TextBox With {.Name = "InspectionTime" & (i + 1), .Location = New Point(x + 30, y), .Size = New Size(70, 20)}
            InspectionPanel.Controls.Add(InspectionLabels(i))
            InspectionPanel.Controls.Add(InspectionTimes(i))
        Next
        ' Filled here as well as on Load: the Excel export reads ComboBox1 without showing the form.
        ShowGlobals()
    End Sub

    Private Sub frm_Parameters_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ShowGlobals()
    End Sub

    Private Shared Function Exact(v As Double) As String
        Return v.ToString("R") ' reads back as the same Double, so OK alone changes nothing
    End Function

    Private Sub ShowGlobals()
        LabelStart.Text = "Start time (" & Unit_Time & "):"
        LabelFinal.Text = "Final time (" & Unit_Time & "):"
        LabelTimes.Text = "Inspection times (" & Unit_Time & "):"
        LabelYield.Text = "Yield strength (" & Unit_Stress & "), 0 for none:"
        LabelKcMean.Text = "Mean Kc (" & Unit_Kc & "):"
        LabelMu.Text = "mu, mean of ln(crack size in " & Unit_CrackSize & "):"
        StartTime.Text = CStr(NT_STEP0)
        FinalTime.Text = CStr(NT_MAX0)
        Dim count = Math.Min(Ndata_INSP, MaxInspections)
        For i = 0 To MaxInspections - 1
            InspectionTimes(i).Text = If(i < count, Exact(INSP_T(i)), "")
        Next
        ComboBox1.SelectedIndex = count - 1
        HasInspections.Checked = count > 0
        POI.Text = Exact(POI0)
        PODLognormal.Checked = (POD_TYPE0 = 0)
        PODTabulated.Checked = (POD_TYPE0 <> 0)
        MU.Text = Exact(MU0)
        SIGMA.Text = Exact(SIGMA0)
        KcConstant.Checked = (KC_VARY0 = 0)
        KcVariable.Checked = (KC_VARY0 <> 0)
        YieldStrength.Text = Exact(FY0)
        KcMean.Text = Exact(KC_AVG0)
        KcStd.Text = Exact(KC_STD0)
        KcStep.Text = Exact(DKC0)
        KcMax.Text = Exact(KCMAX0)
        ShowEnabled()
    End Sub

    Private Sub HasInspections_CheckedChanged(sender As Object, e As EventArgs) Handles HasInspections.CheckedChanged
        If Not HasInspections.Checked Then
            ComboBox1.SelectedIndex = -1
        ElseIf ComboBox1.SelectedIndex < 0 Then
            ComboBox1.SelectedIndex = 0
        End If
        ShowEnabled()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        HasInspections.Checked = (ComboBox1.SelectedIndex >= 0)
        ShowEnabled()
    End Sub

    ''' <summary>Shows the time boxes for the chosen number of inspections; POI and POD only with inspections, mu and sigma only for a lognormal POD, the Kc distribution only for a variable Kc.</summary>
    Private Sub ShowEnabled() Handles PODLognormal.CheckedChanged, KcVariable.CheckedChanged
        Dim count = ComboBox1.SelectedIndex + 1
        ComboBox1.Enabled = HasInspections.Checked
        For i = 0 To MaxInspections - 1
            InspectionTimes(i).Visible = i < count
            InspectionLabels(i).Visible = i < count
        Next
        For Each c As Control In {LabelTimes, LabelPOI, POI, LabelPOD, PODLognormal, PODTabulated}
            c.Enabled = count > 0
        Next
        For Each c As Control In {LabelMu, MU, LabelSigma, SIGMA}
            c.Enabled = count > 0 AndAlso PODLognormal.Checked
        Next
        For Each c As Control In {LabelKcMean, KcMean, LabelKcStd, KcStd, LabelKcStep, KcStep, LabelKcMax, KcMax}
            c.Enabled = KcVariable.Checked
        Next
    End Sub

    ''' <summary>Reads box as a number that passes check; otherwise gives the message, puts the cursor there and returns False.</summary>
    Private Shared Function Read(box As TextBox, ByRef value As Double, check As Func(Of Double, Boolean), message As String) As Boolean
        If Double.TryParse(box.Text, value) AndAlso Not Double.IsNaN(value) AndAlso Not Double.IsInfinity(value) AndAlso check(value) Then Return True
        IsError = True
        MessageBox(message)
        box.Focus()
        box.SelectAll()
        Return False
    End Function

    Private Shared Function WholeHours(v As Double) As Boolean
        Return v >= 0 AndAlso v <= Integer.MaxValue AndAlso v = Math.Floor(v)
    End Function

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Dim hours = LCase(Unit_Time)
        Dim start, final, fy, poiValue, mu0Value, sigmaValue, kcAvg, kcStdValue, kcStepValue, kcMaxValue As Double
        If Not Read(StartTime, start, AddressOf WholeHours, "Enter the start time as a whole number of " & hours & ", 0 or more.") Then Exit Sub
        If Not Read(FinalTime, final, Function(v) WholeHours(v) AndAlso v > start, "Enter the final time as a whole number of " & hours & ", larger than the start time.") Then Exit Sub

        Dim count = ComboBox1.SelectedIndex + 1
        Dim times(Math.Max(count - 1, 0)) As Double
        For i = 0 To count - 1
            Dim after = If(i = 0, start, times(i - 1))
            If Not Read(InspectionTimes(i), times(i), Function(v) v > after AndAlso v < final,
                        "Inspection " & (i + 1) & ": enter a time after " & after & " and before " & final & " " & hours & ".") Then Exit Sub
        Next
        If count > 0 Then
            If Not Read(POI, poiValue, Function(v) v > 0 AndAlso v <= 1, "Enter the probability of inspection (POI), larger than 0 and at most 1.") Then Exit Sub
            If PODLognormal.Checked Then
                If Not Read(MU, mu0Value, Function(v) True, "Enter mu, the mean of ln(crack size), as a number.") Then Exit Sub
                If Not Read(SIGMA, sigmaValue, Function(v) v > 0, "Enter sigma, the standard deviation of ln(crack size), larger than 0.") Then Exit Sub
            End If
        End If
        If Not Read(YieldStrength, fy, Function(v) v >= 0, "Enter the yield strength, 0 or more (0 for none).") Then Exit Sub
        If KcVariable.Checked Then
            If Not Read(KcMean, kcAvg, Function(v) v > 0, "Enter the mean Kc, larger than 0.") Then Exit Sub
            If Not Read(KcStd, kcStdValue, Function(v) v >= 0, "Enter the standard deviation of Kc, 0 or more.") Then Exit Sub
            If Not Read(KcStep, kcStepValue, Function(v) v > 0, "Enter the Kc step, larger than 0.") Then Exit Sub
            If Not Read(KcMax, kcMaxValue, Function(v) v > kcAvg OrElse kcStdValue = 0, "Enter the largest Kc, larger than the mean Kc.") Then Exit Sub
        End If

        Dim before = Stored()
        NT_STEP0 = CInt(start)
        NT_MAX0 = CInt(final)
        Ndata_INSP = count
        INSP_T = times
        If count > 0 Then
            POI0 = poiValue
            POD_TYPE0 = If(PODLognormal.Checked, 0, 1)
            If POD_TYPE0 = 0 Then
                If mu0Value <> MU0 OrElse sigmaValue <> SIGMA0 Then LognormParamChanged = True
                MU0 = mu0Value
                SIGMA0 = sigmaValue
            End If
        End If
        FY0 = fy
        KC_VARY0 = If(KcVariable.Checked, 1, 0)
        If KC_VARY0 = 1 Then
            KC_AVG0 = kcAvg : KC_STD0 = kcStdValue : DKC0 = kcStepValue : KCMAX0 = kcMaxValue
        End If
        ' A risk curve computed with other parameters no longer holds.
        If Stored() <> before Then Clear_Risk_Curve()
        Close()
    End Sub

    ''' <summary>The stored parameters as one line, to tell whether OK changed any.</summary>
    Private Shared Function Stored() As String
        Return String.Join(" ", New Object() {NT_STEP0, NT_MAX0, POI0, POD_TYPE0, Exact(MU0), Exact(SIGMA0), Exact(FY0), KC_VARY0,
                                             Exact(KC_AVG0), Exact(KC_STD0), Exact(DKC0), Exact(KCMAX0), Ndata_INSP}) &
               String.Concat(If(INSP_T, {}).Take(Ndata_INSP).Select(Function(t) " " & Exact(t)))
    End Function

    Private Sub frm_Parameters_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        SetUpMainWindow()
        Dispose()
    End Sub

    ''' <summary>
    ''' Shows the residual strength chart (constant Kc) or the beta chart (variable Kc), and the POD
    ''' chart and the inspection findings button when there are inspections; draws the lognormal
    ''' POD when LognormParamChanged says it is new or its mu or sigma changed; enables the notes
    ''' and the Excel export; then lets the run start if the data is there (RunAnalysis_Enable).
    ''' </summary>
    Private Shared Sub SetUpMainWindow()
        Form1.Chart4.Visible = (KC_VARY0 = 0)
        Form1.Chart6.Visible = (KC_VARY0 <> 0)
        Form1.Chart5.Visible = (Ndata_INSP > 0)
        Form1.ToolStripButton3.Visible = (Ndata_INSP > 0)
        If POD_TYPE0 <> 0 Then
            LognormParamChanged = True ' a return to lognormal redraws it over the table
        ElseIf LognormParamChanged AndAlso Ndata_INSP > 0 AndAlso SIGMA0 > 0 Then
            Lognormal_POD_table()
            Form2.Plot_POD_curve()
            LognormParamChanged = False
        End If
        Form1.ToolStripButton11.Enabled = True
        Form1.ToolStripButton12.Enabled = True
        RunAnalysis_Enable()
    End Sub
End Class
