''' <summary>
''' The analysis parameters, shown modally by ToolStripButton1, by a new project
''' (SingleSitePBP_Analysis) and by a click on Chart5 while the POD is lognormal. The boxes show
''' Module1's globals. OK checks that every entry is a number (otherwise a message, and the dialog
''' stays open), stores them and sets up the main window; Cancel changes nothing. ComboBox1 holds
''' the number of inspections (item k is k + 1; no selection is none) and that many time boxes are
''' shown. Closing disposes the form, so the next use of the default instance starts from the globals.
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

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Dim count = ComboBox1.SelectedIndex + 1
        Dim boxes As New List(Of TextBox) From {StartTime, FinalTime, POI, MU, SIGMA, YieldStrength, KcMean, KcStd, KcStep, KcMax}
        boxes.AddRange(InspectionTimes.Take(count))
        For Each box In boxes
            If Not IsNumeric(box.Text) Then
                IsError = True
                MessageBox("An error was found. Input numeric values only.")
                box.Focus()
                Exit Sub
            End If
        Next
        If CDbl(MU.Text) <> MU0 OrElse CDbl(SIGMA.Text) <> SIGMA0 Then LognormParamChanged = True
        NT_STEP0 = CInt(StartTime.Text)
        NT_MAX0 = CInt(FinalTime.Text)
        Ndata_INSP = count
        ReDim INSP_T(Math.Max(count - 1, 0))
        For i = 0 To count - 1
            INSP_T(i) = CDbl(InspectionTimes(i).Text)
        Next
        POI0 = CDbl(POI.Text)
        POD_TYPE0 = If(PODLognormal.Checked, 0, 1)
        MU0 = CDbl(MU.Text)
        SIGMA0 = CDbl(SIGMA.Text)
        FY0 = CDbl(YieldStrength.Text)
        KC_VARY0 = If(KcVariable.Checked, 1, 0)
        KC_AVG0 = CDbl(KcMean.Text)
        KC_STD0 = CDbl(KcStd.Text)
        DKC0 = CDbl(KcStep.Text)
        KCMAX0 = CDbl(KcMax.Text)
        SetUpMainWindow()
        Close()
    End Sub

    Private Sub frm_Parameters_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Dispose()
    End Sub

    ''' <summary>
    ''' What opening a project does after loading: the residual strength chart (constant Kc) or the
    ''' beta chart (variable Kc), the POD chart and the inspection findings button when there are
    ''' inspections, the notes and the Excel export enabled, the axes titled, and the run enabled
    ''' once the data is there. A lognormal POD is drawn when LognormParamChanged says it is new.
    ''' </summary>
    Private Shared Sub SetUpMainWindow()
        Form1.Chart4.Visible = (KC_VARY0 = 0)
        Form1.Chart6.Visible = (KC_VARY0 <> 0)
        Form1.Chart5.Visible = (Ndata_INSP > 0)
        Form1.ToolStripButton3.Visible = (Ndata_INSP > 0)
        If POD_TYPE0 <> 0 Then
            LognormParamChanged = True ' a return to lognormal redraws it over the table
        ElseIf LognormParamChanged AndAlso Ndata_INSP > 0 Then
            Lognormal_POD_table()
            Form2.Plot_POD_curve()
            LognormParamChanged = False
        End If
        Form1.ToolStripButton11.Enabled = True
        Form1.ToolStripButton12.Enabled = True
        Update_Plot_Axes()
        RunAnalysis_Enable()
        JustStarted = False
    End Sub
End Class
