''' <summary>
''' This module controls the input/output of chart parameter options
''' </summary>
Public Class frm_GraphOptions

    ''' <summary>
    ''' Handles OK for the chart chosen by Curr_Data. It checks the boxes in a fixed order, and the
    ''' first failed rule shows a message and exits so the dialog stays open for correction. Only
    ''' when every rule passes are the axes of the matching chart set.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        ' From here on, any runtime error jumps to error_block, including a failed text-to-number
        ' conversion or a failure while setting chart properties.
        On Error GoTo error_block

        'check that all data enter are numbers
        If Not IsNumeric(TextBox1.Text) Or Not IsNumeric(TextBox2.Text) Or Not IsNumeric(TextBox3.Text) Or Not IsNumeric(TextBox4.Text) Then
            ' The IsNumeric test covers only the minimum and maximum boxes. The two interval
            ' boxes, TextBox31 and TextBox6, are not part of it.
            MsgBox("An error was found. Input numeric values only.")
            Exit Sub
        End If

        ' Curr_Data picks one of seven branches. A value outside 1 to 7 matches none of them, so
        ' the form just closes without changing anything.
        If Curr_Data = 1 Then
            '////////////////////////////////////////////This is data for chart 1/////////////////////////////////////////////////////////////////
            'set the chart limits specified by the user.
            Chart1Xmin = TextBox1.Text
            ' The stored limits are assigned before they are validated. A rejected entry still
            ' stays in these variables, and the next Load shows it.
            Chart1Xmax = TextBox2.Text
            Chart1Ymin = TextBox3.Text
            Chart1Ymax = TextBox4.Text

            'check that maximum value is bigger than minimum {Error checking}
            If Chart1Xmin >= Chart1Xmax Or Chart1Ymin >= Chart1Ymax Then
                IsError = True
                MessageBox("An error was found. Maximum value must be greater than minimum value.")
                Exit Sub
            End If

            'check that values less than zero are not registered; if correct, try to set chart. {Refer error message}
            If Chart1Xmin < 0 Or Chart1Ymin < 0 Or Chart1Xmax < 0 Or Chart1Ymax < 0 Then
                IsError = True
                MessageBox("An error was found. Maximum and Minimum values cannot be less than 0.")
                Exit Sub
            Else 'if all correct, set values
                Chart1Xinterval = TextBox31.Text
                Chart1Yinterval = TextBox6.Text

                'check for intervals greater than zero {Error checking}
                If Chart1Xinterval <= 0 Or Chart1Yinterval <= 0 Then
                    IsError = True
                    MessageBox("An error was found. Interval cannot be less than zero.")
                    Exit Sub
                Else

                    ' For chart 1 only the X interval is compared with its maximum. For example, a
                    ' maximum of 100 with an interval of 150 is rejected.
                    If Chart1Xinterval > Chart1Xmax Then
                        IsError = True
                        MessageBox("An error was found. X axis interval cannnot be greater than maximum x value.")
                        Exit Sub
                    Else
                        Form1.Chart1.ChartAreas("CGcurve").AxisX.Minimum = Chart1Xmin
                        ' The axis maximum is the entered maximum times 1.1, which leaves room
                        ' above the data. An entered maximum of 50 gives an axis maximum of 55.
                        Form1.Chart1.ChartAreas("CGcurve").AxisX.Maximum = Chart1Xmax * 1.1
                        Form1.Chart1.ChartAreas("CGcurve").AxisY.Minimum = Chart1Ymin
                        Form1.Chart1.ChartAreas("CGcurve").AxisY.Maximum = Chart1Ymax * 1.1
                        Form1.Chart1.ChartAreas("CGcurve").AxisX.Interval = Chart1Xinterval
                        Form1.Chart1.ChartAreas("CGcurve").AxisY.Interval = Chart1Yinterval
                    End If
                End If
            End If

        End If

        If Curr_Data = 2 Then
            '//////////////////////////////////////This is for chart 2//////////////////////////////////////////////////////////////////////////////
            'initialize choosen values for minimum and maximum axes for chart 2
            Chart2Xmin = TextBox1.Text
            Chart2Xmax = TextBox2.Text
            Chart2Ymin = TextBox3.Text
            Chart2Ymax = TextBox4.Text
            ' Unlike chart 1, the intervals are stored together with the limits, before any check
            ' runs.
            Chart2Xinterval = TextBox31.Text
            Chart2Yinterval = TextBox6.Text

            'check that values greater than zero have been inserted {Error checking}
            If Chart2Xinterval <= 0 Or Chart2Yinterval <= 0 Then
                IsError = True
                MessageBox("An error was found. Interval cannot be less than zero.")
                Exit Sub
            End If

            'check that maximum value is bigger than minimum {Error checking}
            If Chart2Xmin >= Chart2Xmax Or Chart2Ymin >= Chart2Ymax Then
                IsError = True
                MessageBox("An error was found. Maximum value must be greater than minimum value.")
                Exit Sub
            End If

            'prevents y axis value to be greater than 1
            If Chart2Yinterval > 1 Then
                IsError = True
                MessageBox("An error was found. Y axis interval cannnot be greater than maximum 1.0.")
                Exit Sub
            End If

            'check that values less than zero are not registered; if correct, try to set chart {Refer error meassage}
            If Chart2Xmin < 0 Or Chart2Ymin < 0 Or Chart2Xmax < 0 Or Chart2Ymax < 0 Then
                IsError = True
                MessageBox("An error was found. Maximum and Minimum values cannot be less than 0.")
                Exit Sub
            Else 'if correct, set data
                Form1.Chart2.ChartAreas("EIFS").AxisX.Minimum = Chart2Xmin
                Form1.Chart2.ChartAreas("EIFS").AxisX.Maximum = Chart2Xmax * 1.1
                Form1.Chart2.ChartAreas("EIFS").AxisY.Minimum = Chart2Ymin
                Form1.Chart2.ChartAreas("EIFS").AxisY.Maximum = Chart2Ymax * 1.1
                Form1.Chart2.ChartAreas("EIFS").AxisX.Interval = Chart2Xinterval
                Form1.Chart2.ChartAreas("EIFS").AxisY.Interval = Chart2Yinterval
            End If
        End If

        If Curr_Data = 3 Then
            '//////////////////////////////////////////////chart3//////////////////////////////////////////////////////////////////////////////////
            'initialize choosen data
            Chart3Xmin = TextBox1.Text
            Chart3Xmax = TextBox2.Text
            Chart3Ymin = TextBox3.Text
            Chart3Ymax = TextBox4.Text
            Chart3Xinterval = TextBox31.Text
            Chart3Yinterval = TextBox6.Text


            'because y axis is in log scale
            If Chart3Ymin = 0 Then
                IsError = True
                MessageBox("An error was found. Minimum y value cannot be 0.")
                Exit Sub
            End If

            'because y axis is in log-scale, prevents user to input values greater the 1e-6
            If Chart3Ymin > 1 * 10 ^ -6 Then
                IsError = True
                MessageBox("An error was found. Minimum y value cannot be greater than 1e-6.")
                Exit Sub
            End If


            'chech for intervals greater than zero; if correct, try to set chart {Error checking}
            If Chart3Xinterval <= 0 Or Chart3Yinterval <= 0 Then
                IsError = True
                MessageBox("An error was found. Interval cannot be less than zero.")
                Exit Sub
            End If

            'check that maximum value is bigger than minimum value {Error checking}
            If Chart3Xmin >= Chart3Xmax Or Chart3Ymin >= Chart3Ymax Then
                IsError = True
                MessageBox("An error was found. Maximum value must be greater than minimum value.")
                Exit Sub
            End If

            'prevents x axis value to be greater thangraph;  x scale is arithmetic scale
            If Chart3Xinterval > Chart3Xmax Then
                IsError = True
                MessageBox("An error was found. X axis interval cannnot be greater than maximum x value.")
                Exit Sub
            End If

            'this is to prevent more than necessary intervals being displayed on the Y axis                
            If Chart3Yinterval > 10 Then
                IsError = True
                MessageBox("An error was found. An error was found. Y axis interval cannnot be greater than 10.0.")
                Exit Sub
            End If


            'because Y axis is in log-scale
            If Chart3Yinterval < 1 Then
                IsError = True
                MessageBox("An error was found. Y axis interval is an integer from 1 to 10.")
                Exit Sub
            End If

            'check that values less than zero are not registered; if correct, try to set chart; {Refer error messages}
            If Chart3Xmin < 0 Or Chart3Ymin < 0 Or Chart3Xmax < 0 Or Chart3Ymax < 0 Then
                IsError = True
                MessageBox("An error was found. Maximum and Minimum values cannot be less than 0.")
                Exit Sub
            Else 'if correct set varibles
                Form1.Chart3.ChartAreas("CGcurve").AxisX.Minimum = Chart3Xmin
                Form1.Chart3.ChartAreas("CGcurve").AxisX.Maximum = Chart3Xmax * 1.1
                Form1.Chart3.ChartAreas("CGcurve").AxisY.Minimum = Chart3Ymin
                Form1.Chart3.ChartAreas("CGcurve").AxisY.Maximum = Chart3Ymax * 1.1
                Form1.Chart3.ChartAreas("CGcurve").AxisX.Interval = Chart3Xinterval
                Form1.Chart3.ChartAreas("CGcurve").AxisY.Interval = Chart3Yinterval
            End If

        End If

        If Curr_Data = 4 Then
            '/////////////////////////////////////////////////////////Chart 4////////////////////////////////////////////////////////////////////
            'initialize the chosen data by the user
            Chart4Xmin = TextBox1.Text
            Chart4Xmax = TextBox2.Text
            Chart4Ymin = TextBox3.Text
            Chart4Ymax = TextBox4.Text
            Chart4Xinterval = TextBox31.Text
            Chart4Yinterval = TextBox6.Text

            'chech for intervals greater than zero {Error checking}
            If Chart4Xinterval <= 0 Or Chart4Yinterval <= 0 Then
                IsError = True
                MessageBox("An error was found. Interval cannot be less than zero.")
                Exit Sub
            End If

            'check that maximum value is bigger than minimum value {Error checking}
            If Chart4Xmin >= Chart4Xmax Or Chart4Ymin >= Chart4Ymax Then
                IsError = True
                MessageBox("An error was found. Maximum value must be greater than minimum value.")
                Exit Sub
            End If

            'prevents the x axis value to be gerater than the actual graph
            If Chart4Xinterval > Chart4Xmax Then
                IsError = True
                MessageBox("An error was found. X axis interval cannnot be greater than maximum x value.")
                Exit Sub
            End If

            'preventes the y axis value to be greater than the actual graph
            If Chart4Yinterval > Chart4Ymax Then
                IsError = True
                MessageBox("An error was found. Y axis interval cannnot be greater than maximum y value.")
                Exit Sub
            End If

            'check that values less than zero are not registered; if correct, try to set chart; {Refer error messages}
            If Chart4Xmin < 0 Or Chart4Ymin < 0 Or Chart4Xmax < 0 Or Chart4Ymax < 0 Then
                IsError = True
                MessageBox("An error was found. Maximum and Minimum values cannot be less than 0.")
                Exit Sub
            Else 'if correct, set variables
                Form1.Chart4.ChartAreas("CGcurve").AxisX.Minimum = Chart4Xmin
                Form1.Chart4.ChartAreas("CGcurve").AxisX.Maximum = Chart4Xmax * 1.1
                Form1.Chart4.ChartAreas("CGcurve").AxisY.Minimum = Chart4Ymin
                Form1.Chart4.ChartAreas("CGcurve").AxisY.Maximum = Chart4Ymax * 1.1
                Form1.Chart4.ChartAreas("CGcurve").AxisX.Interval = Chart4Xinterval
                Form1.Chart4.ChartAreas("CGcurve").AxisY.Interval = Chart4Yinterval
            End If

        End If

        If Curr_Data = 5 Then
            '///////////////////////////////////////////////////////chart 5//////////////////////////////////////////////////////////////////////
            'initialize the chosen data by the user
            Chart5Xmin = TextBox1.Text
            Chart5Xmax = TextBox2.Text
            Chart5Ymin = TextBox3.Text
            Chart5Ymax = TextBox4.Text
            Chart5Xinterval = TextBox31.Text
            Chart5Yinterval = TextBox6.Text

            'chech for intervals greater than zero {Error checking}
            If Chart5Xinterval <= 0 Or Chart5Yinterval <= 0 Then
                ' The chart 5 and chart 6 branches report with MsgBox and leave IsError as it was.
                MsgBox("An error was found. Interval cannot be less than zero.")
                Exit Sub
            End If

            'check that maximum value is bigger than minimum value {Error checking}
            If Chart5Xmin >= Chart5Xmax Or Chart5Ymin >= Chart5Ymax Then
                MsgBox("An error was found. Maximum value must be greater than minimum value.")
                Exit Sub
            End If

            'prevents the x axis value to be gerater than the actual value
            If Chart5Xinterval > Chart5Xmax Then
                MsgBox("An error was found. X axis interval cannnot be greater than maximum x value.")
                Exit Sub
            End If

            'prevent the y value to be greater than 1
            If Chart5Yinterval > 1 Then
                MsgBox("An error was found. Y axis interval cannnot be greater than 1.0.")
                Exit Sub
            End If

            'check that values less than zero are not registered; if correct, try to set chart. {Refer error messages}
            If Chart5Xmin < 0 Or Chart5Ymin < 0 Or Chart5Xmax < 0 Or Chart5Ymax < 0 Then
                MsgBox("An error was found. Maximum and Minimum values cannot be less than 0.")
                Exit Sub
            Else 'else set chart 
                Form1.Chart5.ChartAreas("CGcurve").AxisX.Minimum = Chart5Xmin
                Form1.Chart5.ChartAreas("CGcurve").AxisX.Maximum = Chart5Xmax * 1.1
                Form1.Chart5.ChartAreas("CGcurve").AxisY.Minimum = Chart5Ymin
                Form1.Chart5.ChartAreas("CGcurve").AxisY.Maximum = Chart5Ymax * 1.1
                Form1.Chart5.ChartAreas("CGcurve").AxisX.Interval = Chart5Xinterval
                Form1.Chart5.ChartAreas("CGcurve").AxisY.Interval = Chart5Yinterval
            End If
        End If

        If Curr_Data = 6 Then
            '//////////////////////////////////////////////////////chart 6/////////////////////////////////////////////////////////////////////////
            'initialize the chosen data by the user
            Chart6Xmin = TextBox1.Text
            Chart6Xmax = TextBox2.Text
            Chart6Ymin = TextBox3.Text
            Chart6Ymax = TextBox4.Text
            Chart6Xinterval = TextBox31.Text
            Chart6Yinterval = TextBox6.Text

            'chech for intervals greater than zero. [ FOR CHART 6 ONLY] {Error Checking}
            If Chart6Xinterval <= 0 Or Chart6Yinterval <= 0 Then
                MsgBox("An error was found. Interval cannot be less than zero.")
                Exit Sub
            End If

            'check that maximum value is bigger than minimum value {Error checking}
            If Chart6Xmin >= Chart6Xmax Or Chart6Ymin >= Chart6Ymax Then
                MsgBox("An error was found. Maximum value must be greater than minimum value.")
                Exit Sub
            End If

            'prevents the x axis value to be greater than the actual values
            If Chart6Xinterval > Chart6Xmax Then
                MsgBox("An error was found. X axis interval cannnot be greater than maximum x value.")
                Exit Sub
            End If

            'prevents the figures in y axis to be gretater than the actual values
            If Chart6Yinterval > Chart6Ymax Then
                MsgBox("An error was found. Y axis interval cannnot be greater than maximum y value.")
                Exit Sub
            End If

            'check that values less than zero are not registered; if correct, try to set chart; {Refer errors}
            If Chart6Xmin < 0 Or Chart6Ymin < 0 Or Chart6Xmax < 0 Or Chart6Ymax < 0 Then
                MsgBox("An error was found. Maximum and Minimum values cannot be less than 0.")
                Exit Sub
            Else 'else set chart
                Form1.Chart6.ChartAreas("CGcurve").AxisX.Minimum = Chart6Xmin
                Form1.Chart6.ChartAreas("CGcurve").AxisX.Maximum = Chart6Xmax * 1.1
                Form1.Chart6.ChartAreas("CGcurve").AxisY.Minimum = Chart6Ymin
                Form1.Chart6.ChartAreas("CGcurve").AxisY.Maximum = Chart6Ymax * 1.1
                Form1.Chart6.ChartAreas("CGcurve").AxisX.Interval = Chart6Xinterval
                Form1.Chart6.ChartAreas("CGcurve").AxisY.Interval = Chart6Yinterval
            End If

        End If

        ' Risk curve chart. Its Y axis is logarithmic, with a lower floor than chart 3 and a
        ' smaller headroom factor.
        If Curr_Data = 7 Then
            '/////////////////////////////////////////chart riskcurve///////////////////////////////////////////////////////////////////
            Chart_RiskCurveXmin = TextBox1.Text
            Chart_RiskCurveXmax = TextBox2.Text
            Chart_RiskCurveYmin = TextBox3.Text
            Chart_RiskCurveYmax = TextBox4.Text
            Chart_RiskCurveXinterval = TextBox31.Text
            ' Int truncates the Y interval to a whole number before any test runs. For example,
            ' "2.7" becomes 2, and "0.5" becomes 0 and then fails the interval test.
            Chart_RiskCurveYinterval = Int(TextBox6.Text)

            'check that maximum value is bigger than minimum {Error checking}
            If Chart_RiskCurveXmin >= Chart_RiskCurveXmax Or Chart_RiskCurveYmin >= Chart_RiskCurveYmax Then
                IsError = True
                MessageBox("An error was found. Maximum chart axis value must be greater than minimum chart axis value.")
                Exit Sub
            End If

            'chech for intervals greater than zero {Error checking}
            If Chart_RiskCurveXinterval <= 0 Or Chart_RiskCurveYinterval <= 0 Then
                IsError = True
                MessageBox("An error was found. Interval cannot be less than zero.")
                Exit Sub
            End If

            'check that maximum value is bigger than minimum {Error checking }
            If Chart_RiskCurveXmin >= Chart_RiskCurveXmax Or Chart_RiskCurveYmin >= Chart_RiskCurveYmax Then
                IsError = True
                MessageBox("An error was found. Maximum value must be greater than minimum value.")
                Exit Sub
            End If

            'do not allow value less than 1e-12, because the y axis is in logscale
            If Chart_RiskCurveYmin < 0.000000000001 Then
                IsError = True
                MessageBox("An error was found. Minimum cannot be less than 1e-12.")
                ' The stored minimum is reset to 1e-12 before leaving, so the next Load shows
                ' 1e-12 rather than the rejected entry.
                Chart_RiskCurveYmin = 1 * 10.0 ^ (-12)
                Exit Sub
            End If

            'prevents y axis to have values less than 1, because log scale
            If Chart_RiskCurveYinterval < 1 Or Chart_RiskCurveYinterval > 10 Then
                IsError = True
                MessageBox("An error was found. Y axis is in log-scale, interval must be an integer between 1 and 10.")
                Exit Sub
            End If

            'prevents the x axis to have values greater than actual (data has to fit on graph)
            If Chart_RiskCurveXinterval > Chart_RiskCurveXmax Then
                IsError = True
                MessageBox("An error was found. X axis interval cannnot be greater than maximum x value.")
                Exit Sub
            End If

            'check that values less than zero are not registered; if correct, try to set chart; {Refer error messages}
            If Chart_RiskCurveXmin < 0 Or Chart_RiskCurveXmax < 0 Or Chart_RiskCurveYmin < 0 Or Chart_RiskCurveYmax < 0 Then
                IsError = True
                MessageBox("An error was found. Maximum and Minimum values cannot be less than 0.")
                Exit Sub
            Else 'else set chart
                Form1.Chart_RiskCurve.ChartAreas("CGcurve").AxisX.Minimum = Chart_RiskCurveXmin
                ' The headroom here is 1 percent instead of 10. For example, an X maximum of 200
                ' gives 202, and a Y maximum of 1e-3 gives 1.01e-3.
                Form1.Chart_RiskCurve.ChartAreas("CGcurve").AxisX.Maximum = Chart_RiskCurveXmax * 1.01
                Form1.Chart_RiskCurve.ChartAreas("CGcurve").AxisY.Minimum = Chart_RiskCurveYmin
                Form1.Chart_RiskCurve.ChartAreas("CGcurve").AxisY.Maximum = Chart_RiskCurveYmax * 1.01
                Form1.Chart_RiskCurve.ChartAreas("CGcurve").AxisX.Interval = Chart_RiskCurveXinterval
                Form1.Chart_RiskCurve.ChartAreas("CGcurve").AxisY.Interval = Chart_RiskCurveYinterval
                ' Only the risk curve is replotted, and only after all six axis values have been
                ' set.
                Form1.Plot_risk_curve()
            End If

        End If

        ' Reached only when the selected branch passed every check or no branch matched. Every
        ' rejection exits earlier.
        Me.Close()
        Exit Sub

' The same numeric-input message is shown whatever the runtime error was, and IsError is set.
error_block:
        IsError = True
        MessageBox("An error was found. Input only numeric values.")


    End Sub

    ''' <summary>
    ''' Fills the six boxes from the stored values of the chart chosen by Curr_Data. The four labels
    ''' are reset to Minimum/Maximum each time.
    ''' </summary>
    Private Sub frm_GraphOptions_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' If filling the boxes fails, a message is shown and the form still opens. In that case
        ' IsError is not set.
        On Error GoTo error_block
        'initialize the values depending on choice by the user
        If Curr_Data = 1 Then
            TextBox1.Text = Chart1Xmin
            TextBox2.Text = Chart1Xmax
            TextBox3.Text = Chart1Ymin
            TextBox4.Text = Chart1Ymax
            TextBox31.Text = Chart1Xinterval
            TextBox6.Text = Chart1Yinterval
            Label1.Text = "Minimum"
            Label2.Text = "Maximum"
            Label8.Text = "Minimum"
            Label7.Text = "Maximum"

        End If

        If Curr_Data = 2 Then
            TextBox1.Text = Chart2Xmin
            TextBox2.Text = Chart2Xmax
            TextBox3.Text = Chart2Ymin
            TextBox4.Text = Chart2Ymax
            TextBox31.Text = Chart2Xinterval
            TextBox6.Text = Chart2Yinterval
            Label1.Text = "Minimum"
            Label2.Text = "Maximum"
            Label8.Text = "Minimum"
            Label7.Text = "Maximum"
        End If

        If Curr_Data = 3 Then
            TextBox1.Text = Chart3Xmin
            TextBox2.Text = Chart3Xmax
            TextBox3.Text = Chart3Ymin
            TextBox4.Text = Chart3Ymax
            TextBox31.Text = Chart3Xinterval
            TextBox6.Text = Chart3Yinterval
            Label1.Text = "Minimum"
            Label2.Text = "Maximum"
            Label8.Text = "Minimum"
            Label7.Text = "Maximum"
        End If

        If Curr_Data = 4 Then
            TextBox1.Text = Chart4Xmin
            TextBox2.Text = Chart4Xmax
            TextBox3.Text = Chart4Ymin
            TextBox4.Text = Chart4Ymax
            TextBox31.Text = Chart4Xinterval
            TextBox6.Text = Chart4Yinterval
            Label1.Text = "Minimum"
            Label2.Text = "Maximum"
            Label8.Text = "Minimum"
            Label7.Text = "Maximum"
        End If

        If Curr_Data = 5 Then
            TextBox1.Text = Chart5Xmin
            TextBox2.Text = Chart5Xmax
            TextBox3.Text = Chart5Ymin
            TextBox4.Text = Chart5Ymax
            TextBox31.Text = Chart5Xinterval
            TextBox6.Text = Chart5Yinterval
            Label1.Text = "Minimum"
            Label2.Text = "Maximum"
            Label8.Text = "Minimum"
            Label7.Text = "Maximum"
        End If

        If Curr_Data = 6 Then
            TextBox1.Text = Chart6Xmin
            TextBox2.Text = Chart6Xmax
            TextBox3.Text = Chart6Ymin
            TextBox4.Text = Chart6Ymax
            TextBox31.Text = Chart6Xinterval
            TextBox6.Text = Chart6Yinterval
            Label1.Text = "Minimum"
            Label2.Text = "Maximum"
            Label8.Text = "Minimum"
            Label7.Text = "Maximum"
        End If

        If Curr_Data = 7 Then
            TextBox1.Text = Chart_RiskCurveXmin
            TextBox2.Text = Chart_RiskCurveXmax
            TextBox3.Text = Chart_RiskCurveYmin
            TextBox4.Text = Chart_RiskCurveYmax
            TextBox31.Text = Chart_RiskCurveXinterval
            TextBox6.Text = Chart_RiskCurveYinterval
            Label1.Text = "Minimum"
            Label2.Text = "Maximum"
            Label8.Text = "Minimum"
            Label7.Text = "Maximum"
        End If

        Exit Sub
error_block:
        MsgBox("An error was found. Input only numeric values.")
    End Sub

    Private Sub GroupBox1_Enter(sender As Object, e As EventArgs) Handles GroupBox1.Enter

    End Sub

    Private Sub TextBox4_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub TextBox31_TextChanged(sender As Object, e As EventArgs) Handles TextBox31.TextChanged

    End Sub

    Private Sub Label4_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Label3_Click(sender As Object, e As EventArgs) Handles Label3.Click

    End Sub
End Class
