''' <summary>
''' Peak stress per flight (Chart3, Curr_Data 3): a tabulated exceedance curve, edited in Form2
''' (GUMBEL_MAX_STR0 = 0), or a Gumbel distribution with location A and scale B
''' (GUMBEL_MAX_STR0 = 1), whose exceedance curve fills the stress table and Chart3.
''' </summary>
Public Class PeakStressInputData

    Private Sub PeakStressInputData_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RadioButton1.Checked = GUMBEL_MAX_STR0 <> 1
        RadioButton2.Checked = GUMBEL_MAX_STR0 = 1
        TextBox1.Text = GUMBEL_A0
        TextBox2.Text = GUMBEL_B0
        RadioButton2_CheckedChanged(Nothing, Nothing)
    End Sub

    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        TextBox1.Enabled = RadioButton2.Checked
        TextBox2.Enabled = RadioButton2.Checked
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim i As Integer
        If RadioButton1.Checked Then
            GUMBEL_MAX_STR0 = 0
            Me.Close()
            Form2.ShowDialog()
            Exit Sub
        End If
        If Not IsNumeric(TextBox1.Text) OrElse Not IsNumeric(TextBox2.Text) OrElse CDbl(TextBox2.Text) <= 0 Then
            IsError = True
            MessageBox("An error was found. A and B must be numeric values, and B must be greater than 0.")
            Exit Sub
        End If
        Dim a As Double = TextBox1.Text, b As Double = TextBox2.Text
        ' New values make the risk curve out of date, as an edited table does in Form2.
        If GUMBEL_MAX_STR0 <> 1 Or a <> GUMBEL_A0 Or b <> GUMBEL_B0 Then Clear_Risk_Curve()
        GUMBEL_MAX_STR0 = 1
        GUMBEL_A0 = a
        GUMBEL_B0 = b

        ' Stress from A - 2B (exceedance 0.9994; not below 0) to A + 27.6B (exceedance 1e-12).
        Ndata_STR = 41
        ReDim STR_x(Ndata_STR - 1)
        ReDim STR_y(Ndata_STR - 1)
        Dim s0 As Double = Math.Max(0, a - 2 * b)
        Dim ds As Double = (a + 27.6 * b - s0) / (Ndata_STR - 1)
        For i = 0 To Ndata_STR - 1
            STR_x(i) = Math.Round(s0 + i * ds, 10)
            STR_y(i) = 1 - Math.Exp(-Math.Exp(-(STR_x(i) - a) / b))
        Next

        ' Plotted as Form2 plots a tabulated curve.
        Form1.Chart3.Series(0).Points.Clear()
        Form1.Chart3.ChartAreas(0).AxisY.LabelStyle.Format = "{0e00 }"
        For i = 0 To Ndata_STR - 1
            Form1.Chart3.Series(0).Points.AddXY(STR_x(i), STR_y(i))
        Next
        Update_Plot_Axes()
        RunAnalysis_Enable()
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
