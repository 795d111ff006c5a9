' Lets the user view, check, edit, import, save and export one two-column table at a time, chosen
' by the global Curr_Data (1 to 6 are input curves, 7 is the risk-curve result). On load,
' FillOutForm copies the matching global count and arrays into DataGridView12. OK validates the
' grid and only then copies it back into those globals and redraws the matching chart on Form1.
' Import dispatches to a Get_* reader that parses a text file into the same globals and refills
' the grid, and Button3 writes the grid in that same file layout. Paste and Delete row edit the
' grid, and the NeedToUPdate_Results flag tells OK whether the edits should clear the risk curve.
Option Compare Text

Public Class Form2
    ''' <summary>
    ''' Checks every data row for the current Curr_Data. The global count and arrays are replaced
    ''' only after the whole check loop passes, so a failed check leaves them as they were. Every
    ''' failure sets IsError, shows a message and returns without closing the form, so the user can
    ''' correct the grid.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' A runtime error anywhere below, such as a cell whose text cannot convert to Double,
        ' jumps to L1 and reports row t, the row being read at the time. An error before the first
        ' row is read reports row 0.
        On Error GoTo L1
        Dim Ndata As Integer, Ndata1 As Integer, i As Integer
        Dim t As Integer, s1, s2 As Double
        ' The last grid row is not counted. With 6 rows in the grid, rows 1 to 5 are checked and
        ' stored.
        Ndata1 = DataGridView12.RowCount - 1
        Select Case Curr_Data
            Case 1
                ' Loop row i is grid index i - 1, so grid index i - 2 is the row above it.
                For i = 1 To Ndata1
                    t = i
                    Ndata = DataGridView12.Rows(i - 1).Cells(0).Value
                    s1 = DataGridView12.Rows(i - 1).Cells(1).Value
                    s2 = DataGridView12.Rows(i - 1).Cells(2).Value
                    ' The first row may hold zeros. From the second row on, both values must be
                    ' positive. Both tests send the user to the generic row message at L1.
                    If s1 < 0 Or s2 < 0 Then
                        GoTo L1
                    End If
                    If i > 1 Then
                        If s1 <= 0 Or s2 <= 0 Then
                            GoTo L1 : End If
                        ' A value lower than the one in the row above fails. Example: if row 3
                        ' holds time 50 under row 2's 100, t = 3 and the message names rows 2, 3
                        ' or 4.
                        If CDbl(DataGridView12.Rows(i - 1).Cells(1).Value) < CDbl(DataGridView12.Rows(i - 2).Cells(1).Value) Then
                            IsError = True
                            MessageBox("An error was found in row " & t - 1 & "," & t & " or " & t + 1 & ", TIME must be strictly increasing.")
                            Exit Sub
                        End If
                        If CDbl(DataGridView12.Rows(i - 1).Cells(2).Value) < CDbl(DataGridView12.Rows(i - 2).Cells(2).Value) Then
                            IsError = True
                            MessageBox("An error was found in row " & t - 1 & "," & t & " or " & t + 1 & ", CRACK SIZE must be strictly increasing, please revise.")
                            Exit Sub
                        End If
                    End If

                Next
                ' Reached only when every row has passed. ReDim makes arrays of Ndata1 entries,
                ' indexed 0 to Ndata1 - 1, so grid row i lands at index i - 1.
                Ndata_cgc = Ndata1
                ReDim Cgc_time(Ndata1 - 1)
                ReDim Cgc_size(Ndata1 - 1)

                For i = 1 To Ndata1
                    Cgc_time(i - 1) = DataGridView12.Rows(i - 1).Cells(1).Value
                    Cgc_size(i - 1) = DataGridView12.Rows(i - 1).Cells(2).Value
                Next


                ' Replots Chart1 from the new arrays. This path leaves the axis limits and
                ' intervals as they were.
                Form1.Chart1.Series(0).Points.Clear()
                For i = 0 To Ndata_cgc - 1
                    Form1.Chart1.Series(0).Points.AddXY(Cgc_time(i), Cgc_size(i))
                Next
            ' Uses the same rules as case 1, applied to the crack-size and CDF columns, and stores
            ' the result in the EIFS globals.
            Case 2
                For i = 1 To Ndata1
                    t = i
                    Ndata = DataGridView12.Rows(i - 1).Cells(0).Value
                    s1 = DataGridView12.Rows(i - 1).Cells(1).Value
                    s2 = DataGridView12.Rows(i - 1).Cells(2).Value
                    If s1 < 0 Or s2 < 0 Then
                        GoTo L1
                    End If
                    If i > 1 Then
                        If s1 <= 0 Or s2 <= 0 Then
                            GoTo L1 : End If
                        If CDbl(DataGridView12.Rows(i - 1).Cells(1).Value) < CDbl(DataGridView12.Rows(i - 2).Cells(1).Value) Then
                            IsError = True
                            MessageBox("An error was found in row " & t - 1 & "," & t & " or " & t + 1 & ", EIFS must be strictly increasing.")
                            Exit Sub
                        End If
                        If CDbl(DataGridView12.Rows(i - 1).Cells(2).Value) < CDbl(DataGridView12.Rows(i - 2).Cells(2).Value) Then
                            IsError = True
                            MessageBox("An error was found in row " & t - 1 & "," & t & " or " & t + 1 & ", CDF must be strictly increasing.")
                            Exit Sub
                        End If
                    End If

                Next
                Ndata_EIFS = Ndata1
                ReDim EIF_size(Ndata1 - 1)
                ReDim EIF_CDF(Ndata1 - 1)

                For i = 1 To Ndata1
                    EIF_size(i - 1) = DataGridView12.Rows(i - 1).Cells(1).Value
                    EIF_CDF(i - 1) = DataGridView12.Rows(i - 1).Cells(2).Value
                Next

                Form1.Chart2.Series(0).Points.Clear()
                For i = 0 To Ndata_EIFS - 1
                    Form1.Chart2.Series(0).Points.AddXY(EIF_size(i), EIF_CDF(i))
                Next
            ' Stress rows: the probability must be at most 1, stress must not fall, and
            ' probability must not rise from row to row.
            Case 3
                For i = 1 To Ndata1
                    t = i
                    Ndata = DataGridView12.Rows(i - 1).Cells(0).Value
                    s1 = DataGridView12.Rows(i - 1).Cells(1).Value
                    s2 = DataGridView12.Rows(i - 1).Cells(2).Value
                    ' This test runs before the sign tests, so a value such as 1.2 gets the
                    ' probability message rather than the generic row message.
                    If s2 > 1 Then
                        IsError = True
                        MessageBox("An error was found in row " & t & ". Probability cannot be greater than 1.0.")
                        Exit Sub
                    End If

                    If s1 < 0 Or s2 < 0 Then
                        GoTo L1
                    End If
                    If i > 1 Then
                        If s1 <= 0 Or s2 <= 0 Then
                            GoTo L1 : End If
                        If CDbl(DataGridView12.Rows(i - 1).Cells(1).Value) < CDbl(DataGridView12.Rows(i - 2).Cells(1).Value) Then
                            IsError = True
                            MessageBox("An error was found in row " & t - 1 & "," & t & " or " & t + 1 & ", STRESS must be strictly increasing.")
                            Exit Sub
                        End If
                        ' The direction is reversed here: a row whose probability is higher than
                        ' the row above fails. For example, 0.01 under 0.001 fails.
                        If CDbl(DataGridView12.Rows(i - 1).Cells(2).Value) > CDbl(DataGridView12.Rows(i - 2).Cells(2).Value) Then
                            IsError = True
                            MessageBox("An error was found in row " & t - 1 & "," & t & " or " & t + 1 & ", EXCEEDANCE PROBABILITY must be strictly decreasing.")
                            Exit Sub
                        End If
                    End If

                Next
                Ndata_STR = Ndata1
                ReDim STR_x(Ndata1 - 1)
                ReDim STR_y(Ndata1 - 1)

                For i = 1 To Ndata1
                    STR_x(i - 1) = DataGridView12.Rows(i - 1).Cells(1).Value
                    STR_y(i - 1) = DataGridView12.Rows(i - 1).Cells(2).Value
                Next

                Form1.Chart3.Series(0).Points.Clear()
                ' The Y axis labels of Chart3 get an exponent-style format string each time this
                ' case passes.
                Form1.Chart3.ChartAreas(0).AxisY.LabelStyle.Format = "{0e00 }"
                For i = 0 To Ndata_STR - 1
                    Form1.Chart3.Series(0).Points.AddXY(STR_x(i), STR_y(i))
                Next
            ' Residual-strength rows: crack size must not fall and residual strength must not
            ' rise. From the second row on, both must be positive.
            Case 4
                For i = 1 To Ndata1
                    t = i
                    Ndata = DataGridView12.Rows(i - 1).Cells(0).Value
                    s1 = DataGridView12.Rows(i - 1).Cells(1).Value
                    s2 = DataGridView12.Rows(i - 1).Cells(2).Value

                    If s1 < 0 Or s2 < 0 Then
                        GoTo L1
                    End If
                    If i > 1 Then
                        If s1 <= 0 Or s2 <= 0 Then
                            GoTo L1 : End If
                        If CDbl(DataGridView12.Rows(i - 1).Cells(1).Value) < CDbl(DataGridView12.Rows(i - 2).Cells(1).Value) Then
                            IsError = True
                            MessageBox("An error was found in row " & t - 1 & "," & t & " or " & t + 1 & ", CRACK SIZE must be strictly increasing.")
                            Exit Sub
                        End If
                        If CDbl(DataGridView12.Rows(i - 1).Cells(2).Value) > CDbl(DataGridView12.Rows(i - 2).Cells(2).Value) Then
                            IsError = True
                            MessageBox("An error was found in row " & t - 1 & "," & t & " or " & t + 1 & ", RESIDUAL STRENGTH must be strictly decreasing.")
                            Exit Sub
                        End If
                    End If

                Next
                Ndata_RST = Ndata1
                ReDim RST_x(Ndata1 - 1)
                ReDim RST_y(Ndata1 - 1)

                For i = 1 To Ndata1
                    RST_x(i - 1) = DataGridView12.Rows(i - 1).Cells(1).Value
                    RST_y(i - 1) = DataGridView12.Rows(i - 1).Cells(2).Value
                Next

                Form1.Chart4.Series(0).Points.Clear()
                For i = 0 To Ndata_RST - 1
                    Form1.Chart4.Series(0).Points.AddXY(RST_x(i), RST_y(i))
                Next
            ' POD rows have their own rules: the first row must be exactly (0, 0), no value may be
            ' negative, no probability may exceed 1, and neither column may fall. Each failure
            ' gets its own message instead of the generic one at L1.
            Case 5
                For i = 1 To Ndata1
                    t = i
                    Ndata = DataGridView12.Rows(i - 1).Cells(0).Value
                    s1 = DataGridView12.Rows(i - 1).Cells(1).Value
                    s2 = DataGridView12.Rows(i - 1).Cells(2).Value

                    ' Example: a first row of (0, 0.1) fails here, even though both values are in
                    ' range.
                    If i = 1 Then
                        If s1 <> 0.0 Or s2 <> 0.0 Then
                            IsError = True
                            MessageBox("An error was found in row 1, Tabulated POD data must start with (0.0 , 0.0).")
                            Exit Sub
                        End If
                    End If

                    If s1 < 0 Or s2 < 0 Then
                        IsError = True
                        MessageBox("An error was found in row " & i & ", data cannot be negative.")
                        Exit Sub
                    End If

                    If s2 > 1 Then
                        IsError = True
                        MessageBox("An error was found. Probability exceeds 1.0 in row " & i)
                        Exit Sub
                    End If
                    If s1 < 0 Or s2 < 0 Then
                        GoTo L1
                    End If

                    If i > 1 Then
                        If CDbl(DataGridView12.Rows(i - 1).Cells(1).Value) < CDbl(DataGridView12.Rows(i - 2).Cells(1).Value) Then
                            IsError = True
                            MessageBox("An error was found in row " & t - 1 & "," & t & " or " & t + 1 & ", CRACK SIZE must be strictly increasing.")
                            Exit Sub
                        End If
                        If CDbl(DataGridView12.Rows(i - 1).Cells(2).Value) < CDbl(DataGridView12.Rows(i - 2).Cells(2).Value) Then
                            IsError = True
                            MessageBox("An error was found in row " & t - 1 & "," & t & " or " & t + 1 & ", POD must be strictly increasing.")
                            Exit Sub
                        End If
                    End If

                Next
                ' The POD chart is drawn by Plot_POD_curve, the same routine Get_POD_data uses
                ' after a file import.
                Ndata_POD = Ndata1
                ReDim POD_x(Ndata1 - 1)
                ReDim POD_y(Ndata1 - 1)

                For i = 1 To Ndata1
                    POD_x(i - 1) = DataGridView12.Rows(i - 1).Cells(1).Value
                    POD_y(i - 1) = DataGridView12.Rows(i - 1).Cells(2).Value
                Next
                Plot_POD_curve()

            ' The beta column must be positive on every row, the first one included. Only the
            ' crack-size order is checked, so beta may rise or fall.
            Case 6
                For i = 1 To Ndata1
                    t = i
                    Ndata = DataGridView12.Rows(i - 1).Cells(0).Value
                    s1 = DataGridView12.Rows(i - 1).Cells(1).Value
                    s2 = DataGridView12.Rows(i - 1).Cells(2).Value

                    If s1 < 0 Or s2 <= 0 Then
                        GoTo L1
                    End If
                    If i > 1 Then
                        If s1 <= 0 Or s2 <= 0 Then
                            GoTo L1 : End If
                        If CDbl(DataGridView12.Rows(i - 1).Cells(1).Value) < CDbl(DataGridView12.Rows(i - 2).Cells(1).Value) Then
                            IsError = True
                            MessageBox("An error was found in row " & t - 1 & "," & t & " or " & t + 1 & ", CRACK SIZE must be strictly increasing.")
                            Exit Sub
                        End If

                    End If

                Next
                Ndata_Beta = Ndata1
                ReDim Beta_x(Ndata1 - 1)
                ReDim Beta_y(Ndata1 - 1)

                For i = 1 To Ndata1
                    Beta_x(i - 1) = DataGridView12.Rows(i - 1).Cells(1).Value
                    Beta_y(i - 1) = DataGridView12.Rows(i - 1).Cells(2).Value
                Next

                Form1.Chart6.Series(0).Points.Clear()
                For i = 0 To Ndata_Beta - 1
                    Form1.Chart6.Series(0).Points.AddXY(Beta_x(i), Beta_y(i))
                Next
            ' Case 7, and any other Curr_Data value, skips all checking and copying and goes
            ' straight to the common steps below.
            Case 7
        End Select

        ' Runs after every case that passed its checks, case 7 included.
        Update_Plot_Axes()
        ' NeedToUPdate_Results is set by editing a cell in the grid or by a paste. Delete row
        ' calls Clear_Risk_Curve on its own.
        If NeedToUPdate_Results = True Then
            Clear_Risk_Curve()
        End If
        ' Closing ends the dialog and disposes the form (Form2_FormClosed), which raises
        ' Form2_Disposed, which calls RunAnalysis_Enable. Any step that must finish before that
        ' belongs above this line.
        Me.Close()

        Exit Sub
' Reached both by an explicit GoTo and by any runtime error in this handler. In both cases the
' form stays open with the grid unchanged.
L1:
        IsError = True

        MessageBox("An error was found in row no. " & t)

    End Sub

    ''' <summary>
    ''' Clears Chart5's first series and replots Ndata_POD points from POD_x and POD_y with a
    ''' 3-pixel line. It is called by OK for case 5 and by Get_POD_data, and it never touches the
    ''' axis limits.
    ''' </summary>
    Public Sub Plot_POD_curve()

        Form1.Chart5.Series(0).Points.Clear()
        Form1.Chart5.Series(0).BorderWidth = 3

        For i As Integer = 0 To Ndata_POD - 1
            Form1.Chart5.Series(0).Points.AddXY(POD_x(i), POD_y(i))
        Next

    End Sub

    ''' <summary>
    ''' Reads a crack growth file in this layout, line by line: unit-system integer, a title line,
    ''' point count N, N lines of "x y", the last note index, then the notes. res becomes 0 once a
    ''' file is chosen and 1 on a unit mismatch, and it is left alone if the dialog is cancelled. On
    ''' success the count, the arrays, the notes, the chart limits and Chart1 are replaced, and the
    ''' grid is refilled.
    ''' </summary>
    Public Sub Get_CGC_curve(ByRef res As Integer)

        On Error GoTo L0
        Dim s As String
        Dim i, FileUnitSystem, k As Integer
        ' These hold references to the current arrays. ReDim below creates new arrays rather than
        ' changing these, so L0 can put the old data back intact.
        Dim OldNdata As Integer = Ndata_cgc, OldX() As Double = Cgc_time, OldY() As Double = Cgc_size
        Dim tmp As String
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "cgc|*.cgc"

        ' Cancelling leaves both res and all global state unchanged.
        If OpenFileDialog1.ShowDialog <> DialogResult.OK Then
            Exit Sub
        End If

        s = OpenFileDialog1.FileName

        res = 0
        Dim ss As IO.StreamReader = New IO.StreamReader(s)
        ' The first line must convert to an integer and equal Unit_System. Otherwise nothing is
        ' loaded and the caller sees res = 1.
        FileUnitSystem = CType(ss.ReadLine, Integer)
        If FileUnitSystem <> Unit_System Then
            MessageBox0("The unit system in this data is not consistent with the unit system of the current project.", 0, True)
            res = 1
            ss.Close()
            Exit Sub
        End If
        ' The title line is read and discarded. Button3 writes a title line here.
        ss.ReadLine()
        ' From this point the global count and arrays are replaced. A read error further down
        ' puts the previous ones back at L0.
        Ndata_cgc = CType(ss.ReadLine, Integer)
        ReDim Cgc_time(Ndata_cgc - 1)
        ReDim Cgc_size(Ndata_cgc - 1)

        For i = 0 To Ndata_cgc - 1
            ' Repeated separators produce empty strings, which are skipped. In "100     0.05", the
            ' first non-empty token becomes x and the second becomes y, and any further tokens are
            ' ignored. A line with only one token leaves y at 0.
            Dim parts() As String = ss.ReadLine.Split(New Char() {" "c, vbTab, vbCrLf})
            k = 0
            For Each tmp In parts
                If tmp <> "" Then
                    k = k + 1
                    If k = 1 Then
                        Cgc_time(i) = CType(tmp, Double)
                    End If
                    If k = 2 Then
                        Cgc_size(i) = CType(tmp, Double)
                    End If
                End If
            Next
        Next
        ' This line holds the index of the last note, not a count. For example, 2 reads three note
        ' lines, and -1 reads none and keeps the previous CGC_notes array.
        CGC_notesLines = ss.ReadLine
        If CGC_notesLines > -1 Then
            ReDim CGC_notes(CGC_notesLines)
            For i = 0 To CGC_notesLines
                CGC_notes(i) = ss.ReadLine
            Next
        End If

        ' The bounds start at extreme opposite values, so the first point replaces all four of
        ' them.
        Chart1Xmin = 9.99E+99
        Chart1Xmax = -9.99E+99
        Chart1Ymin = 9.99E+99
        Chart1Ymax = -9.99E+99

        For i = 0 To Ndata_cgc - 1
            If Chart1Xmin > Cgc_time(i) Then Chart1Xmin = Cgc_time(i)
            If Chart1Xmax < Cgc_time(i) Then Chart1Xmax = Cgc_time(i)
            If Chart1Ymin > Cgc_size(i) Then Chart1Ymin = Cgc_size(i)
            If Chart1Ymax < Cgc_size(i) Then Chart1Ymax = Cgc_size(i)
        Next

        Form1.Chart1.Series(0).Points.Clear()
        Form1.Chart1.Series(0).BorderWidth = 3
        ' The X tick step is half the time range, so 0 to 20000 gives ticks every 10000. The Y
        ' step is fixed at 2 whatever the size range is.
        Chart1Xinterval = (Chart1Xmax - Chart1Xmin) / 2
        Chart1Yinterval = 2

        Form1.Chart1.ChartAreas(0).AxisX.Minimum = Chart1Xmin
        ' Multiplying the maximum by 1.01 leaves 1% headroom for positive values; for example,
        ' 20000 becomes 20200.
        Form1.Chart1.ChartAreas(0).AxisX.Maximum = Chart1Xmax * 1.01
        Form1.Chart1.ChartAreas(0).AxisY.Minimum = Chart1Ymin
        Form1.Chart1.ChartAreas(0).AxisY.Maximum = Chart1Ymax
        Form1.Chart1.ChartAreas(0).AxisX.Interval = Chart1Xinterval
        Form1.Chart1.ChartAreas(0).AxisY.Interval = Chart1Yinterval
        Form1.Chart1.ChartAreas(0).AxisX.Title = "Flight hours"

        Form1.Chart1.ChartAreas(0).AxisY.Title = "Crack size"

        For i = 0 To Ndata_cgc - 1
            Form1.Chart1.Series(0).Points.AddXY(Cgc_time(i), Cgc_size(i))
        Next
        ' Flag_CGC is set only after the file has been read completely.
        Flag_CGC = True
        Clear_Risk_Curve()

        ' The grid is cut back to one row, so that FillOutForm, which only appends rows, shows
        ' just the new data.
        DataGridView12.RowCount = 1
        FillOutForm()
        ss.Close()
        Exit Sub
' Restores the previous count and arrays. Notes and chart bounds read before the error are not
' restored. res is already 0 by now, so the caller still runs Update_Plot_Axes.
L0:
        If ss IsNot Nothing Then ss.Close()
        Ndata_cgc = OldNdata : Cgc_time = OldX : Cgc_size = OldY
        IsError = True
        MessageBox("An error was found in reading the crack growth curve data, please check data file.")

    End Sub

    ''' <summary>
    ''' Reads an EIFS file in the same layout as Get_CGC_curve and puts the result in EIF_size,
    ''' EIF_CDF and Chart2. It differs in how the Y axis is set up.
    ''' </summary>
    Public Sub Get_EIFS_data(ByRef res As Integer)

        On Error GoTo L0
        Dim s As String
        Dim i, FileUnitSystem, k As Integer
        Dim OldNdata As Integer = Ndata_EIFS, OldX() As Double = EIF_size, OldY() As Double = EIF_CDF
        Dim tmp As String, parts() As String
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "EIF|*.EIF"

        If OpenFileDialog1.ShowDialog <> DialogResult.OK Then
            Exit Sub
        End If

        s = OpenFileDialog1.FileName
        Dim ss As IO.StreamReader = New IO.StreamReader(s)
        FileUnitSystem = CType(ss.ReadLine, Integer)
        ' res is set only after the unit line converts. If opening the file or converting that
        ' line fails, res keeps the caller's value.
        res = 0
        If FileUnitSystem <> Unit_System Then
            MessageBox0("The unit system in this data is not consistent with the unit system of the current project.", 0, True)
            res = 1
            ss.Close()
            Exit Sub
        End If
        ss.ReadLine()
        Ndata_EIFS = CType(ss.ReadLine, Integer)
        ReDim EIF_size(Ndata_EIFS - 1)
        ReDim EIF_CDF(Ndata_EIFS - 1)

        For i = 0 To Ndata_EIFS - 1
            parts = ss.ReadLine.Split(New Char() {" "c, vbTab, vbCrLf})
            k = 0
            For Each tmp In parts
                If tmp <> "" Then
                    k = k + 1
                    If k = 1 Then
                        EIF_size(i) = CType(tmp, Double)
                    End If
                    If k = 2 Then
                        EIF_CDF(i) = CType(tmp, Double)
                    End If
                End If
            Next
        Next
        EIF_notesLines = ss.ReadLine
        If EIF_notesLines > -1 Then
            ReDim EIF_notes(EIF_notesLines)
            For i = 0 To EIF_notesLines
                EIF_notes(i) = ss.ReadLine
            Next
        End If

        Chart2Xmin = 9.99E+99
        Chart2Xmax = -9.99E+99
        Chart2Ymin = 9.99E+99
        Chart2Ymax = -9.99E+99

        For i = 0 To Ndata_EIFS - 1
            If Chart2Xmin > EIF_size(i) Then Chart2Xmin = EIF_size(i)
            If Chart2Xmax < EIF_size(i) Then Chart2Xmax = EIF_size(i)
            If Chart2Ymin > EIF_CDF(i) Then Chart2Ymin = EIF_CDF(i)
            If Chart2Ymax < EIF_CDF(i) Then Chart2Ymax = EIF_CDF(i)
        Next

        Form1.Chart2.Series(0).Points.Clear()
        Form1.Chart2.Series(0).BorderWidth = 3
        ' Chart2Ymax is forced to 1.0 after the scan whatever the data holds, so the Y axis ends
        ' at 1.01. The X step is one third of the range, so 0.002 to 0.032 gives 0.01, and the Y
        ' step is 0.2.
        Chart2Ymax = 1.0#
        Chart2Xinterval = (Chart2Xmax - Chart2Xmin) / 3
        Chart2Yinterval = 0.2

        Form1.Chart2.ChartAreas(0).AxisX.Minimum = Chart2Xmin
        Form1.Chart2.ChartAreas(0).AxisX.Maximum = Chart2Xmax * 1.01
        Form1.Chart2.ChartAreas(0).AxisY.Minimum = Chart2Ymin
        Form1.Chart2.ChartAreas(0).AxisY.Maximum = Chart2Ymax * 1.01
        Form1.Chart2.ChartAreas(0).AxisX.Interval = Chart2Xinterval
        Form1.Chart2.ChartAreas(0).AxisY.Interval = Chart2Yinterval
        Form1.Chart2.ChartAreas(0).AxisX.Title = "Crack size"
        Form1.Chart2.ChartAreas(0).AxisY.Title = "CDF"

        For i = 0 To Ndata_EIFS - 1
            Form1.Chart2.Series(0).Points.AddXY(EIF_size(i), EIF_CDF(i))
        Next
        Flag_EIF = True
        Clear_Risk_Curve()
        DataGridView12.RowCount = 1
        FillOutForm()
        ss.Close()
        Exit Sub
L0:
        If ss IsNot Nothing Then ss.Close()
        Ndata_EIFS = OldNdata : EIF_size = OldX : EIF_CDF = OldY
        IsError = True

        MessageBox("An error ws foudn in reading EIFS curve data, please check data file.")
    End Sub

    ''' <summary>
    ''' Reads a stress exceedance file in the shared layout into STR_x, STR_y and Chart3. The axes
    ''' are set as in Get_EIFS_data, except that the Y step is 1.
    ''' </summary>
    Public Sub Get_STR_data(ByRef res As Integer)

        On Error GoTo L0
        Dim s As String
        Dim i, FileUnitSystem, k As Integer
        Dim OldNdata As Integer = Ndata_STR, OldX() As Double = STR_x, OldY() As Double = STR_y
        Dim tmp As String, parts() As String
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "STR|*.STR"

        If OpenFileDialog1.ShowDialog <> DialogResult.OK Then
            Exit Sub
        End If

        s = OpenFileDialog1.FileName
        Dim ss As IO.StreamReader = New IO.StreamReader(s)
        FileUnitSystem = CType(ss.ReadLine, Integer)
        res = 0
        If FileUnitSystem <> Unit_System Then
            MessageBox0("The unit system in this data is not consistent with the unit system of the current project.", 0, True)
            res = 1
            ss.Close()
            Exit Sub
        End If

        ss.ReadLine()
        Ndata_STR = CType(ss.ReadLine, Integer)
        ReDim STR_x(Ndata_STR - 1)
        ReDim STR_y(Ndata_STR - 1)

        For i = 0 To Ndata_STR - 1
            parts = ss.ReadLine.Split(New Char() {" "c, vbTab, vbCrLf})
            k = 0
            For Each tmp In parts
                If tmp <> "" Then
                    k = k + 1
                    If k = 1 Then
                        STR_x(i) = CType(tmp, Double)
                    End If
                    If k = 2 Then
                        STR_y(i) = CType(tmp, Double)
                    End If
                End If
            Next
        Next
        STR_notesLines = ss.ReadLine
        If STR_notesLines > -1 Then
            ReDim STR_notes(STR_notesLines)
            For i = 0 To STR_notesLines
                STR_notes(i) = ss.ReadLine
            Next
        End If

        Chart3Xmin = 9.99E+99
        Chart3Xmax = -9.99E+99
        Chart3Ymin = 9.99E+99
        Chart3Ymax = -9.99E+99

        For i = 0 To Ndata_STR - 1
            If Chart3Xmin > STR_x(i) Then Chart3Xmin = STR_x(i)
            If Chart3Xmax < STR_x(i) Then Chart3Xmax = STR_x(i)
            If Chart3Ymin > STR_y(i) Then Chart3Ymin = STR_y(i)
            If Chart3Ymax < STR_y(i) Then Chart3Ymax = STR_y(i)
        Next

        Form1.Chart3.Series(0).Points.Clear()
        Form1.Chart3.Series(0).BorderWidth = 3
        ' The Y maximum is forced to 1.0, so the Y axis runs from the smallest probability in the
        ' file up to 1.01, with a step of 1.
        Chart3Ymax = 1.0#
        Chart3Xinterval = (Chart3Xmax - Chart3Xmin) / 3
        Chart3Yinterval = 1

        Form1.Chart3.ChartAreas(0).AxisX.Minimum = Chart3Xmin
        Form1.Chart3.ChartAreas(0).AxisX.Maximum = Chart3Xmax * 1.01
        Form1.Chart3.ChartAreas(0).AxisY.Minimum = Chart3Ymin
        Form1.Chart3.ChartAreas(0).AxisY.Maximum = Chart3Ymax * 1.01
        Form1.Chart3.ChartAreas(0).AxisX.Interval = Chart3Xinterval
        Form1.Chart3.ChartAreas(0).AxisY.Interval = Chart3Yinterval
        Form1.Chart3.ChartAreas(0).AxisX.Title = "Stress"
        Form1.Chart3.ChartAreas(0).AxisY.Title = "Exceedance probability"

        For i = 0 To Ndata_STR - 1
            Form1.Chart3.Series(0).Points.AddXY(STR_x(i), STR_y(i))
        Next
        Flag_STR = True
        Clear_Risk_Curve()
        DataGridView12.RowCount = 1
        FillOutForm()

        ss.Close()
        Exit Sub
L0:
        If ss IsNot Nothing Then ss.Close()
        Ndata_STR = OldNdata : STR_x = OldX : STR_y = OldY
        IsError = True

        MessageBox("An error was found in reading the peak stress distribution data, please check data file.")
    End Sub

    ''' <summary>
    ''' Reads a residual strength file in the shared layout into RST_x, RST_y and Chart4. Both axis
    ''' steps are derived from the data.
    ''' </summary>
    Public Sub Get_RST_data(ByRef res As Integer)

        On Error GoTo L0
        Dim s As String
        Dim i, FileUnitSystem, k As Integer
        Dim OldNdata As Integer = Ndata_RST, OldX() As Double = RST_x, OldY() As Double = RST_y
        Dim tmp As String, parts() As String
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "rst|*.rst"

        If OpenFileDialog1.ShowDialog <> DialogResult.OK Then
            Exit Sub
        End If

        s = OpenFileDialog1.FileName
        Dim ss As IO.StreamReader = New IO.StreamReader(s)
        FileUnitSystem = CType(ss.ReadLine, Integer)
        res = 0
        If FileUnitSystem <> Unit_System Then
            MessageBox0("The unit system in this data is not consistent with the unit system of the current project.", 0, True)
            res = 1
            ss.Close()
            Exit Sub
        End If
        ss.ReadLine()
        Ndata_RST = CType(ss.ReadLine, Integer)
        ReDim RST_x(Ndata_RST - 1)
        ReDim RST_y(Ndata_RST - 1)

        For i = 0 To Ndata_RST - 1
            parts = ss.ReadLine.Split(New Char() {" "c, vbTab, vbCrLf})
            k = 0
            For Each tmp In parts
                If tmp <> "" Then
                    k = k + 1
                    If k = 1 Then
                        RST_x(i) = CType(tmp, Double)
                    End If
                    If k = 2 Then
                        RST_y(i) = CType(tmp, Double)
                    End If
                End If
            Next
        Next
        RST_notesLines = ss.ReadLine
        If RST_notesLines > -1 Then
            ReDim RST_notes(RST_notesLines)
            For i = 0 To RST_notesLines
                RST_notes(i) = ss.ReadLine
            Next
        End If
        Chart4Xmin = 9.99E+99
        Chart4Xmax = -9.99E+99
        Chart4Ymin = 9.99E+99
        Chart4Ymax = -9.99E+99

        For i = 0 To Ndata_RST - 1
            If Chart4Xmin > RST_x(i) Then Chart4Xmin = RST_x(i)
            If Chart4Xmax < RST_x(i) Then Chart4Xmax = RST_x(i)
            If Chart4Ymin > RST_y(i) Then Chart4Ymin = RST_y(i)
            If Chart4Ymax < RST_y(i) Then Chart4Ymax = RST_y(i)
        Next
        Form1.Chart4.Series(0).Points.Clear()
        Form1.Chart4.Series(0).BorderWidth = 3
        Chart4Xinterval = (Chart4Xmax - Chart4Xmin) / 3
        ' Both steps are one third of their range. For example, strengths from 30 to 60 give a Y
        ' step of 10.
        Chart4Yinterval = (Chart4Ymax - Chart4Ymin) / 3

        Form1.Chart4.ChartAreas(0).AxisX.Minimum = Chart4Xmin
        Form1.Chart4.ChartAreas(0).AxisX.Maximum = Chart4Xmax * 1.01
        Form1.Chart4.ChartAreas(0).AxisY.Minimum = Chart4Ymin
        Form1.Chart4.ChartAreas(0).AxisY.Maximum = Chart4Ymax * 1.01
        Form1.Chart4.ChartAreas(0).AxisX.Interval = Chart4Xinterval
        Form1.Chart4.ChartAreas(0).AxisY.Interval = Chart4Yinterval
        Form1.Chart4.ChartAreas(0).AxisX.Title = "Crack size"
        Form1.Chart4.ChartAreas(0).AxisY.Title = "Residual strength"
        For i = 0 To Ndata_RST - 1
            Form1.Chart4.Series(0).Points.AddXY(RST_x(i), RST_y(i))
        Next
        Flag_RST = True
        Clear_Risk_Curve()
        DataGridView12.RowCount = 1
        FillOutForm()

        ss.Close()
        Exit Sub
L0:
        If ss IsNot Nothing Then ss.Close()
        Ndata_RST = OldNdata : RST_x = OldX : RST_y = OldY
        IsError = True
        MessageBox("An error was found in reading the residual strength curve data, please check data file.")
    End Sub

    ''' <summary>
    ''' Reads a POD file in the shared layout into POD_x and POD_y. It does not scan for bounds, so
    ''' the Chart5 limits stay as they were, and the plot is drawn by Plot_POD_curve.
    ''' </summary>
    Public Sub Get_POD_data(ByRef res As Integer)

        On Error GoTo L0
        Dim s As String
        Dim i, FileUnitSystem, k As Integer
        Dim OldNdata As Integer = Ndata_POD, OldX() As Double = POD_x, OldY() As Double = POD_y
        Dim tmp As String, parts() As String
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "POD|*.POD"

        If OpenFileDialog1.ShowDialog <> DialogResult.OK Then
            Exit Sub
        End If

        s = OpenFileDialog1.FileName
        Dim ss As IO.StreamReader = New IO.StreamReader(s)
        FileUnitSystem = CType(ss.ReadLine, Integer)
        res = 0
        If FileUnitSystem <> Unit_System Then
            MessageBox0("The unit system in this data is not consistent with the unit system of the current project.", 0, True)
            res = 1
            ss.Close()
            Exit Sub
        End If

        ss.ReadLine()
        Ndata_POD = CType(ss.ReadLine, Integer)
        ReDim POD_x(Ndata_POD - 1)
        ReDim POD_y(Ndata_POD - 1)


        For i = 0 To Ndata_POD - 1
            parts = ss.ReadLine.Split(New Char() {" "c, vbTab, vbCrLf})
            k = 0
            For Each tmp In parts
                If tmp <> "" Then
                    k = k + 1
                    If k = 1 Then
                        POD_x(i) = CType(tmp, Double)
                    End If
                    If k = 2 Then
                        POD_y(i) = CType(tmp, Double)
                    End If
                End If
            Next
        Next

        POD_notesLines = ss.ReadLine
        If POD_notesLines > -1 Then
            ReDim POD_notes(POD_notesLines)
            For i = 0 To POD_notesLines
                POD_notes(i) = ss.ReadLine
            Next
        End If

        Plot_POD_curve()

        Flag_POD = True
        Clear_Risk_Curve()
        DataGridView12.RowCount = 1
        FillOutForm()
        ss.Close()
        Exit Sub
L0:
        If ss IsNot Nothing Then ss.Close()
        Ndata_POD = OldNdata : POD_x = OldX : POD_y = OldY
        IsError = True

        MessageBox("An error was found in reading the POD curve data, please check data file.")
    End Sub

    ''' <summary>
    ''' Reads a beta-factor file in the shared layout into Beta_x, Beta_y and Chart6. Both axis
    ''' steps are one third of the data range, as in Get_RST_data.
    ''' </summary>
    Public Sub Get_Beta_data(ByRef res As Integer)

        On Error GoTo L0
        Dim s As String
        Dim i, FileUnitSystem, k As Integer
        Dim OldNdata As Integer = Ndata_Beta, OldX() As Double = Beta_x, OldY() As Double = Beta_y
        Dim tmp As String, parts() As String
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "BET|*.BET"

        If OpenFileDialog1.ShowDialog <> DialogResult.OK Then
            Exit Sub
        End If

        s = OpenFileDialog1.FileName
        Dim ss As IO.StreamReader = New IO.StreamReader(s)
        FileUnitSystem = CType(ss.ReadLine, Integer)
        res = 0
        If FileUnitSystem <> Unit_System Then
            MessageBox0("The unit system in this data is not consistent with the unit system of the current project.", 0, True)
            res = 1
            ss.Close()
            Exit Sub
        End If

        ss.ReadLine()
        Ndata_Beta = CType(ss.ReadLine, Integer)
        ReDim Beta_x(Ndata_Beta - 1)
        ReDim Beta_y(Ndata_Beta - 1)


        For i = 0 To Ndata_Beta - 1
            parts = ss.ReadLine.Split(New Char() {" "c, vbTab, vbCrLf})
            k = 0
            For Each tmp In parts
                If tmp <> "" Then
                    k = k + 1
                    If k = 1 Then
                        Beta_x(i) = CType(tmp, Double)
                    End If
                    If k = 2 Then
                        Beta_y(i) = CType(tmp, Double)
                    End If
                End If
            Next
        Next
        Beta_notesLines = ss.ReadLine
        If Beta_notesLines > -1 Then
            ReDim Beta_notes(Beta_notesLines)
            For i = 0 To Beta_notesLines
                Beta_notes(i) = ss.ReadLine
            Next
        End If

        Chart6Xmin = 9.99E+99
        Chart6Xmax = -9.99E+99
        Chart6Ymin = 9.99E+99
        Chart6Ymax = -9.99E+99

        For i = 0 To Ndata_Beta - 1
            If Chart6Xmin > Beta_x(i) Then Chart6Xmin = Beta_x(i)
            If Chart6Xmax < Beta_x(i) Then Chart6Xmax = Beta_x(i)
            If Chart6Ymin > Beta_y(i) Then Chart6Ymin = Beta_y(i)
            If Chart6Ymax < Beta_y(i) Then Chart6Ymax = Beta_y(i)
        Next
        Form1.Chart6.Series(0).Points.Clear()
        Form1.Chart6.Series(0).BorderWidth = 3
        Chart6Xinterval = (Chart6Xmax - Chart6Xmin) / 3
        Chart6Yinterval = (Chart6Ymax - Chart6Ymin) / 3

        Form1.Chart6.ChartAreas(0).AxisX.Minimum = Chart6Xmin
        Form1.Chart6.ChartAreas(0).AxisX.Maximum = Chart6Xmax * 1.01
        Form1.Chart6.ChartAreas(0).AxisY.Minimum = Chart6Ymin
        Form1.Chart6.ChartAreas(0).AxisY.Maximum = Chart6Ymax * 1.01
        Form1.Chart6.ChartAreas(0).AxisX.Interval = Chart6Xinterval
        Form1.Chart6.ChartAreas(0).AxisY.Interval = Chart6Yinterval
        Form1.Chart6.ChartAreas(0).AxisX.Title = "Crack size"
        Form1.Chart6.ChartAreas(0).AxisY.Title = "Beta factor"
        For i = 0 To Ndata_Beta - 1
            Form1.Chart6.Series(0).Points.AddXY(Beta_x(i), Beta_y(i))
        Next
        Flag_Beta = True
        Clear_Risk_Curve()
        DataGridView12.RowCount = 1

        FillOutForm()
        ss.Close()
        Exit Sub
L0:
        If ss IsNot Nothing Then ss.Close()
        Ndata_Beta = OldNdata : Beta_x = OldX : Beta_y = OldY
        IsError = True

        MessageBox("An error was found in reading the Beta curve data, please check the file.")
    End Sub


    ''' <summary>
    ''' Runs the reader that matches Curr_Data. Because res starts at 0, Update_Plot_Axes is skipped
    ''' only when a reader sets res to 1 after a unit mismatch. A cancelled dialog, a successful
    ''' read and a read error all still reach it, and so does Curr_Data 7, which has no reader.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim res As Integer
        Select Case Curr_Data
            Case 1
                Get_CGC_curve(res)

            Case 2
                Get_EIFS_data(res)

            Case 3
                Get_STR_data(res)

            Case 4
                Get_RST_data(res)

            Case 5
                Get_POD_data(res)

            Case 6
                Get_Beta_data(res)

        End Select
        If res = 0 Then
            Update_Plot_Axes()
        End If
    End Sub

    ''' <summary>
    ''' Runs RunAnalysis_Enable whenever the form is disposed, however that happens, including after
    ''' OK closes it.
    ''' </summary>
    Private Sub Form2_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        RunAnalysis_Enable()
    End Sub

    ''' <summary>
    ''' Any close disposes the form, so the next use of the default instance starts with an empty
    ''' grid.
    ''' </summary>
    Private Sub Form2_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Dispose()
    End Sub


    Private Sub Form2_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer

        ' Each opening starts with the table counted as unedited. CellBeginEdit and a paste set the
        ' flag again.
        NeedToUPdate_Results = False
        FillOutForm()

        ' Clearing the selection stops Delete row from acting on a row that the grid selected by
        ' default when it was filled.
        For i = 0 To DataGridView12.RowCount - 1
            DataGridView12.Rows(i).Selected = False
        Next
    End Sub

    ''' <summary>
    ''' Sizes and places the form, then appends rows from the global arrays for Curr_Data. The grid
    ''' must already be empty: the importers clear it, and each load is of a new form (closing
    ''' disposes it).
    ''' </summary>
    Public Sub FillOutForm()

        Dim i As Integer
        ' Places the form at the top left and makes it as tall as Form1. The buttons sit 1.6
        ' button heights above the bottom edge, and the grid leaves 2 button heights free.
        ' Example: a height of 800 and a button height of 30 give a button Top of 752 and a grid
        ' height of 740.
        Me.Top = 0
        Me.Left = 0

        Me.Height = Form1.Height
        ' The grid takes 95% of the form's width.
        DataGridView12.Width = Me.Width * 0.95
        DataGridView12.Height = Me.Height - Button1.Height * 2.0
        Button1.Top = Me.Height - Button1.Height * 1.6
        Button2.Top = Me.Height - Button2.Height * 1.6
        Button3.Top = Me.Height - Button2.Height * 1.6
        Button4.Top = Me.Height - Button2.Height * 1.6
        Button5.Top = Me.Height - Button2.Height * 1.6
        If Curr_Data = 1 Then
            ' The horizontal position depends on the data kind: a quarter of Form1's width for 1,
            ' half for 2, 5 and 6, three quarters for 3 and 4, and 0 for 7.
            Me.Left = Form1.Width / 4
            Me.Text = "Crack growth curve data"
            With DataGridView12
                .RowHeadersVisible = False
                .Columns(0).HeaderText = "no."
                .Columns(1).HeaderText = "Flight hours"
                .Columns(2).HeaderText = "Crack size"

                ' Column 0 gets a running number starting at 1. Columns 1 and 2 get the x and y
                ' values of each point.
                For i = 0 To Ndata_cgc - 1
                    .Rows.Add(i + 1, Cgc_time(i), Cgc_size(i))
                Next
            End With

        End If
        If Curr_Data = 2 Then
            Me.Left = 2 * Form1.Width / 4
            Me.Text = "EIFS Distribution"
            With DataGridView12
                .RowHeadersVisible = False
                .Columns(0).HeaderText = "no."
                .Columns(1).HeaderText = "Crack size"
                .Columns(2).HeaderText = "CDF"

                For i = 0 To Ndata_EIFS - 1
                    .Rows.Add(i + 1, EIF_size(i), EIF_CDF(i))
                Next
            End With
        End If
        If Curr_Data = 3 Then
            Me.Left = 3 * Form1.Width / 4
            Me.Text = "Stress exceedance curve"
            With DataGridView12
                .RowHeadersVisible = False
                .Columns(0).HeaderText = "no."
                .Columns(1).HeaderText = "Stress"
                .Columns(2).HeaderText = "Exceedance probability"

                For i = 0 To Ndata_STR - 1
                    .Rows.Add(i + 1, STR_x(i), STR_y(i))
                Next
            End With
        End If
        If Curr_Data = 4 Then
            Me.Left = 3 * Form1.Width / 4
            Me.Top = 0
            Me.Text = "Residual strength curve"
            With DataGridView12
                .RowHeadersVisible = False
                .Columns(0).HeaderText = "no."
                .Columns(1).HeaderText = "Crack size"
                .Columns(2).HeaderText = "Residual strength"

                ' For kinds 4, 5 and 6, a count of exactly 1 leaves the grid with headers but no
                ' data rows, and returns at once.
                If Ndata_RST = 1 Then Exit Sub
                For i = 0 To Ndata_RST - 1
                    .Rows.Add(i + 1, RST_x(i), RST_y(i))
                Next
            End With
        End If
        If Curr_Data = 5 Then
            ' When POD_TYPE0 is 0, the import button is disabled. This method never enables it
            ' again, but each opening uses a new form.
            If POD_TYPE0 = 0 Then
                Button2.Enabled = False
            End If
            Me.Left = 2 * Form1.Width / 4
            Me.Top = 0
            Me.Text = "Probability of detection"
            With DataGridView12
                .RowHeadersVisible = False
                .Columns(0).HeaderText = "no."
                .Columns(1).HeaderText = "Crack size"
                .Columns(2).HeaderText = "Probability of detection"

                If Ndata_POD = 1 Then Exit Sub
                For i = 0 To Ndata_POD - 1
                    .Rows.Add(i + 1, POD_x(i), POD_y(i))
                Next
            End With

        End If
        If Curr_Data = 6 Then
            Me.Left = 2 * Form1.Width / 4
            Me.Top = 0
            Me.Text = "Beta factors"
            With DataGridView12
                .RowHeadersVisible = False
                .Columns(0).HeaderText = "no."
                .Columns(1).HeaderText = "Crack size"
                .Columns(2).HeaderText = "Beta factor"

                If Ndata_Beta = 1 Then Exit Sub
                For i = 0 To Ndata_Beta - 1
                    .Rows.Add(i + 1, Beta_x(i), Beta_y(i))
                Next
            End With
        End If

        ' The risk-curve view hides the import and notes buttons. Its loop runs from 0 to Npoints
        ' inclusive, so it adds Npoints + 1 rows.
        If Curr_Data = 7 Then
            Button2.Visible = False
            Button4.Visible = False
            Me.Left = 0
            Me.Top = 0
            Me.Text = "Risk curve data (SFPoF truncated to minimum of 1e-12)"
            With DataGridView12
                .RowHeadersVisible = False
                .Columns(0).HeaderText = "no."
                .Columns(1).HeaderText = "time"
                .Columns(2).HeaderText = "SFPoF"

                For i = 0 To Npoints
                    .Rows.Add(i + 1, Analysis_points(i), SFPoF(i))
                Next
            End With
        End If
    End Sub


    ''' <summary>
    ''' Writes the grid to a file in the layout the Get_* readers parse: unit system, a title line,
    ''' the count, one "x     y" line per row, then the last note index and the notes. Rows are
    ''' written as the cell text stands, without the checks OK applies.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        On Error GoTo L0

        Dim s As String
        Dim i, Ndata As Integer
        Dim DataName As String
        ' The last grid row is left out, as in OK.
        Ndata = DataGridView12.RowCount - 1
        Select Case Curr_Data
            Case 1
                DataName = " Crack growth cruve data"
                SaveFileDialog1.Filter = "CGC|*.CGC"
                If SaveFileDialog1.ShowDialog <> DialogResult.OK Then
                    Exit Sub
                End If
                s = SaveFileDialog1.FileName

                Dim ss As IO.TextWriter = New IO.StreamWriter(s)
                ' The readers split on spaces and tabs, so the five-space gap between x and y is
                ' not significant to them.
                ss.WriteLine(Unit_System)
                ss.WriteLine(" Crack growth curve data")
                ss.WriteLine(Ndata)
                For i = 1 To Ndata
                    ss.WriteLine(DataGridView12.Rows(i - 1).Cells(1).Value & "     " & DataGridView12.Rows(i - 1).Cells(2).Value)
                Next
                ' The note index is written even when it is -1. In that case the loop below writes
                ' nothing and the reader reads no notes.
                ss.WriteLine(CGC_notesLines)
                For i = 0 To CGC_notesLines
                    ss.WriteLine(CGC_notes(i))
                Next
                ss.Flush()
                ss.Close()
                ss = Nothing
            Case 2
                DataName = " EIFS distribution data"
                SaveFileDialog1.Filter = "EIF|*.EIF"
                If SaveFileDialog1.ShowDialog <> DialogResult.OK Then
                    Exit Sub
                End If
                s = SaveFileDialog1.FileName

                Dim ss As IO.TextWriter = New IO.StreamWriter(s)
                ss.WriteLine(Unit_System)
                ss.WriteLine(" EIFS data")

                ss.WriteLine(Ndata)
                For i = 1 To Ndata
                    ss.WriteLine(DataGridView12.Rows(i - 1).Cells(1).Value & "     " & DataGridView12.Rows(i - 1).Cells(2).Value)
                    Dim x1 As Double = DataGridView12.Rows(i - 1).Cells(1).Value
                    Dim x2 As Double = DataGridView12.Rows(i - 1).Cells(2).Value

                Next
                ss.WriteLine(EIF_notesLines)
                For i = 0 To EIF_notesLines
                    ss.WriteLine(EIF_notes(i))
                Next
                ss.Flush()
                ss.Close()
                ss = Nothing

            Case 3
                DataName = " Peak Stress Distribution data"
                SaveFileDialog1.Filter = "STR|*.STR"
                If SaveFileDialog1.ShowDialog <> DialogResult.OK Then
                    Exit Sub
                End If
                s = SaveFileDialog1.FileName

                Dim ss As IO.TextWriter = New IO.StreamWriter(s)
                ss.WriteLine(Unit_System)
                ss.WriteLine(" Stress exceedance data")
                ss.WriteLine(Ndata)
                For i = 1 To Ndata
                    ss.WriteLine(DataGridView12.Rows(i - 1).Cells(1).Value & "     " & DataGridView12.Rows(i - 1).Cells(2).Value)
                Next
                ss.WriteLine(STR_notesLines)
                For i = 0 To STR_notesLines
                    ss.WriteLine(STR_notes(i))
                Next
                ss.Flush()
                ss.Close()
                ss = Nothing

            Case 4
                DataName = " Residual strength curve data"
                SaveFileDialog1.Filter = "RST|*.RST"
                If SaveFileDialog1.ShowDialog <> DialogResult.OK Then
                    Exit Sub
                End If
                s = SaveFileDialog1.FileName

                Dim ss As IO.TextWriter = New IO.StreamWriter(s)
                ss.WriteLine(Unit_System)
                ss.WriteLine(" Residual Strength data")
                ss.WriteLine(Ndata)
                For i = 1 To Ndata
                    ss.WriteLine(DataGridView12.Rows(i - 1).Cells(1).Value & "     " & DataGridView12.Rows(i - 1).Cells(2).Value)
                Next
                ss.WriteLine(RST_notesLines)
                For i = 0 To RST_notesLines
                    ss.WriteLine(RST_notes(i))
                Next
                ss.Flush()
                ss.Close()
                ss = Nothing

            Case 5
                DataName = " POD curve data"
                SaveFileDialog1.Filter = "POD|*.POD"
                If SaveFileDialog1.ShowDialog <> DialogResult.OK Then
                    Exit Sub
                End If
                s = SaveFileDialog1.FileName

                Dim ss As IO.TextWriter = New IO.StreamWriter(s)
                ss.WriteLine(Unit_System)
                ss.WriteLine(" POD curve data")
                ss.WriteLine(Ndata)
                For i = 1 To Ndata
                    ss.WriteLine(DataGridView12.Rows(i - 1).Cells(1).Value & "     " & DataGridView12.Rows(i - 1).Cells(2).Value)
                Next
                ss.WriteLine(POD_notesLines)
                For i = 0 To POD_notesLines
                    ss.WriteLine(POD_notes(i))
                Next
                ss.Flush()
                ss.Close()
                ss = Nothing

            Case 6
                DataName = " Beta curve data"
                SaveFileDialog1.Filter = "BET|*.BET"
                If SaveFileDialog1.ShowDialog <> DialogResult.OK Then
                    Exit Sub
                End If
                s = SaveFileDialog1.FileName

                Dim ss As IO.TextWriter = New IO.StreamWriter(s)
                ss.WriteLine(Unit_System)
                ss.WriteLine(" Beta curve data")
                ss.WriteLine(Ndata)
                For i = 1 To Ndata
                    ss.WriteLine(DataGridView12.Rows(i - 1).Cells(1).Value & "     " & DataGridView12.Rows(i - 1).Cells(2).Value)
                Next
                ss.WriteLine(Beta_notesLines)
                For i = 0 To Beta_notesLines
                    ss.WriteLine(Beta_notes(i))
                Next
                ss.Flush()
                ss.Close()
                ss = Nothing

            ' The risk-curve export goes to a .txt file with the same header lines but no notes
            ' section.
            Case 7
                DataName = " Probability of Failure (POF) result curve"
                SaveFileDialog1.Filter = "txt|*.txt"
                If SaveFileDialog1.ShowDialog <> DialogResult.OK Then
                    Exit Sub
                End If
                s = SaveFileDialog1.FileName

                Dim ss As IO.TextWriter = New IO.StreamWriter(s)
                ss.WriteLine(Unit_System)
                ss.WriteLine(" PoF curve")
                ss.WriteLine(Ndata)
                For i = 1 To Ndata
                    ss.WriteLine(DataGridView12.Rows(i - 1).Cells(1).Value & "     " & DataGridView12.Rows(i - 1).Cells(2).Value)
                Next

                ss.Flush()
                ss.Close()
                ss = Nothing

        End Select

        Exit Sub
' Any runtime error in a case, such as an unwritable path, ends here. DataName is set before the
' dialog opens, so the message names the data kind.
L0:
        IsError = True
        MessageBox("An error was found reading the " & DataName & ".")

    End Sub

    ''' <summary>
    ''' Writes every global input, setting and result to one .frin file, one value per line. The
    ''' order of the lines is the file format, and each list is preceded by its count.
    ''' </summary>
    Public Sub SaveData()

        Try
            SaveFileDialog1.Filter = "frin|*.frin"
            If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then
                Exit Sub
            End If

            Dim ss As IO.TextWriter = New IO.StreamWriter(SaveFileDialog1.FileName)
            Dim i As Integer
            ss.WriteLine(Analysis_Type)
            ss.WriteLine(Ndata_cgc)
            ' Each point is written as two lines, x then y, unlike the per-kind files, which put
            ' both values on one line.
            For i = 0 To Ndata_cgc - 1
                ss.WriteLine(Cgc_time(i))
                ss.WriteLine(Cgc_size(i))
            Next
            ss.WriteLine(Ndata_EIFS)
            For i = 0 To Ndata_EIFS - 1
                ss.WriteLine(EIF_size(i))
                ss.WriteLine(EIF_CDF(i))
            Next

            ss.WriteLine(Ndata_STR)
            For i = 0 To Ndata_STR - 1
                ss.WriteLine(STR_x(i))
                ss.WriteLine(STR_y(i))
            Next

            ss.WriteLine(Ndata_RST)
            For i = 0 To Ndata_RST - 1
                ss.WriteLine(RST_x(i))
                ss.WriteLine(RST_y(i))
            Next

            ss.WriteLine(Ndata_POD)
            For i = 0 To Ndata_POD - 1
                ss.WriteLine(POD_x(i))
                ss.WriteLine(POD_y(i))
            Next

            ss.WriteLine(Ndata_Beta)
            For i = 0 To Ndata_Beta - 1
                ss.WriteLine(Beta_x(i))
                ss.WriteLine(Beta_y(i))
            Next

            ' Inspection times are single values, one per line.
            ss.WriteLine(Ndata_INSP)
            For i = 0 To Ndata_INSP - 1
                ss.WriteLine(INSP_T(i))
            Next

            ss.WriteLine(NT_STEP0)
            ss.WriteLine(NT_MAX0)
            ss.WriteLine(POD_TYPE0)
            ss.WriteLine(MU0)
            ss.WriteLine(SIGMA0)
            ss.WriteLine(POI0)
            ss.WriteLine(KC_VARY0)
            ss.WriteLine(FY0)
            ss.WriteLine(KC_AVG0)
            ss.WriteLine(KC_STD0)
            ss.WriteLine(DKC0)
            ss.WriteLine(KCMAX0)
            ss.WriteLine(GUMBEL_MAX_STR0)
            ss.WriteLine(GUMBEL_A0)
            ss.WriteLine(GUMBEL_B0)
            ss.WriteLine(NF0)
            ' Writes NF0 pairs, each as two lines, cNFT0 then cNFS0.
            For i = 0 To NF0 - 1
                ss.WriteLine(cNFT0(i))
                ss.WriteLine(cNFS0(i))
            Next
            ss.WriteLine(FTIME0)
            ss.WriteLine(COV_C0)
            ss.WriteLine(COV_P0)
            ss.WriteLine(CL0)
            ss.WriteLine(Npoints)
            ' Writes the risk-curve points from 0 to Npoints - 1, each as time then SFPoF.
            For i = 0 To Npoints - 1
                ss.WriteLine(Analysis_points(i))
                ss.WriteLine(SFPoF(i))
            Next
            ' Writes four lines per chart, Xmin, Xmax, Ymin, Ymax, for charts 1 to 6 and then for
            ' the risk curve.
            ss.WriteLine(Chart1Xmin)
            ss.WriteLine(Chart1Xmax)
            ss.WriteLine(Chart1Ymin)
            ss.WriteLine(Chart1Ymax)

            ss.WriteLine(Chart2Xmin)
            ss.WriteLine(Chart2Xmax)
            ss.WriteLine(Chart2Ymin)
            ss.WriteLine(Chart2Ymax)

            ss.WriteLine(Chart3Xmin)
            ss.WriteLine(Chart3Xmax)
            ss.WriteLine(Chart3Ymin)
            ss.WriteLine(Chart3Ymax)

            ss.WriteLine(Chart4Xmin)
            ss.WriteLine(Chart4Xmax)
            ss.WriteLine(Chart4Ymin)
            ss.WriteLine(Chart4Ymax)

            ss.WriteLine(Chart5Xmin)
            ss.WriteLine(Chart5Xmax)
            ss.WriteLine(Chart5Ymin)
            ss.WriteLine(Chart5Ymax)

            ss.WriteLine(Chart6Xmin)
            ss.WriteLine(Chart6Xmax)
            ss.WriteLine(Chart6Ymin)
            ss.WriteLine(Chart6Ymax)

            ss.WriteLine(Chart_RiskCurveXmin)
            ss.WriteLine(Chart_RiskCurveXmax)
            ss.WriteLine(Chart_RiskCurveYmin)
            ss.WriteLine(Chart_RiskCurveYmax)

            ss.Flush()
            ss.Close()
            ss = Nothing

        Catch ex As IO.IOException
            ' Only IOException is caught, and its full text is shown. A cancelled dialog writes
            ' nothing.
            MsgBox(ex.ToString())
        End Try


    End Sub


    ''' <summary>
    ''' Setting a cell's Value in code does not raise this event, so the paste sets the flag itself.
    ''' </summary>
    Private Sub DataGridView12_CellBeginEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles DataGridView12.CellBeginEdit
        ' A cell only has to enter edit mode for this to count as an edit, even if its value ends
        ' up unchanged.
        NeedToUPdate_Results = True
    End Sub

    Private Sub DataGridView12_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView12.CellContentClick

    End Sub

    Private Sub Button2_Disposed(sender As Object, e As EventArgs) Handles Button2.Disposed
    End Sub

    Private Sub DataGridView12_CellMouseDown(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView12.CellMouseDown
        ' All rows are taken to have the height of the first row.
        Dim RowHeight As Single = DataGridView12.Rows(0).Height
        Dim Col1_w As Single = DataGridView12.Columns(0).Width
        Dim Col2_w As Single = DataGridView12.Columns(1).Width
        Dim Col3_w As Single = DataGridView12.Columns(2).Width


        Dim sX, sY As Single
        ' On a right click, the context menu opens at the right edge of the current cell's column
        ' and at the top of its row. Example: column widths 40, 100 and 100, with current cell
        ' column 1 and row 3 at a height of 22, give (140, 66). The position comes from
        ' CurrentCellAddress, not from the row and column in the event.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Select Case DataGridView12.CurrentCellAddress.X
                Case 0
                    sX = Col1_w
                Case 1
                    sX = Col1_w + Col2_w
                Case 2
                    sX = Col1_w + Col2_w + Col3_w
            End Select
            sY = RowHeight * DataGridView12.CurrentCellAddress.Y
            ContextMenuStrip1.Show(DataGridView12, sX, sY)

        End If
    End Sub

    Private Sub DataGridView12_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles DataGridView12.KeyDown
    End Sub


    ''' <summary>
    ''' The paste starts on mouse-down on the menu item. The Click handler below has no body.
    ''' </summary>
    Private Sub PasteToolStripMenuItem_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PasteToolStripMenuItem.MouseDown
        PasteUnboundRecords()
    End Sub


    ''' <summary>
    ''' Replaces the grid with tab-separated clipboard text. Each CRLF-separated line becomes one
    ''' row, and its fields fill columns from 1 rightward. Column 0 gets new running numbers for the
    ''' added rows.
    ''' </summary>
    Private Sub PasteUnboundRecords()
        ' The whole table is cleared first, so a paste replaces the data rather than merging with
        ' it. As with an edited cell, OK then clears the risk curve.
        DataGridView12.RowCount = 1
        NeedToUPdate_Results = True
        Try
            ' Lines are split only on CRLF, so text with bare line feeds arrives as a single line.
            Dim sA() As String = Clipboard.GetText(TextDataFormat.Text).Split(New String() {vbCrLf}, StringSplitOptions.None)
            Dim rowinx As Integer = If(DataGridView12.CurrentRow IsNot Nothing, DataGridView12.CurrentRow.Index, 0)
            Dim collinx As Integer = If(DataGridView12.CurrentCell IsNot Nothing, DataGridView12.CurrentCell.ColumnIndex, 0) 'Allow for the user to start anywhere
            Dim colHdrCnt As Integer = DataGridView12.Columns.Count
            ' Works out how many rows to add. Example: after the reset the grid has one row, with
            ' rowinx 0, and the clipboard "1\t2\r\n3\t4\r\n" splits into 3 items. That gives
            ' rowadd = 0 + 3 - 1 - 1 = 1, so the loop adds two rows, numbered 1 and 2.
            Dim rowadd As Integer = (rowinx + sA.Length - 1) - DataGridView12.Rows.Count
            Dim i, j As Integer
            'Add any needed rows to the unbound grid
            DataGridView12.AllowUserToAddRows = True
            For i = rowinx To rowinx + rowadd
                'Add a row of strings compatible with each column to handle auto numbering columns
                DataGridView12.Rows.Add({i + 1, "", ""})

            Next
            ' Forces pasted data to start in column 1, whatever cell is current, so column 0 keeps
            ' the running numbers.
            collinx = 1
            For j = 0 To sA.Length - 1
                If j = sA.Length - 1 AndAlso String.IsNullOrEmpty(sA(j)) Then Exit For 'Avoid blank last Item
                Dim sA2() As String = sA(j).Split(New String() {vbTab}, StringSplitOptions.None)
                If collinx + sA2.Length > DataGridView12.Columns.Count Then
                    For i = 0 To collinx + sA2.Length - colHdrCnt - 1
                        If i = sA.Length - 1 Then Exit For 'Avoid blank last Item
                    Next
                End If
                ' A line is written only if its target row exists. Fields past the last column are
                ' dropped; for example, a third field would go to column 3, which does not exist.
                If DataGridView12.Rows.Count > rowinx + j Then
                    For i = 0 To sA2.Length - 1
                        If collinx + i <= DataGridView12.Columns.Count - 1 Then
                            DataGridView12.Rows(rowinx + j).Cells(collinx + i).Value = sA2(i)
                        End If
                    Next
                End If
            Next
        Catch ex As Exception
        End Try
        ' "Done" is shown even when an exception above was swallowed partway through.
        MsgBox("Done")

    End Sub

    Private Sub DataGridView12_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles DataGridView12.MouseDown


    End Sub


    Private Sub ContextMenuStrip1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening

    End Sub

    ''' <summary>
    ''' Has no body; the paste runs from the MouseDown handler.
    ''' </summary>
    Private Sub PasteToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles PasteToolStripMenuItem.Click

    End Sub


    ''' <summary>
    ''' Removes the selected rows, clears the selection and calls Clear_Risk_Curve. Column 0 is not
    ''' renumbered, and OK never stores that column.
    ''' </summary>
    Private Sub DeleteRowToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles DeleteRowToolStripMenuItem.Click
        On Error GoTo L0
        Dim index As Integer


        ' Works backwards through SelectedRows so that removing an item does not shift the indexes
        ' still to be visited.
        For index = DataGridView12.SelectedRows.Count - 1 To 0 Step -1
            DataGridView12.Rows.Remove(DataGridView12.SelectedRows(index))
        Next

        For index = 0 To DataGridView12.RowCount - 1
            DataGridView12.Rows(index).Selected = False
        Next

        ' Called even when no row was selected and nothing was removed.
        Clear_Risk_Curve()

        Exit Sub
L0:
        IsError = True

        MessageBox("Row cannot be deleted.")
    End Sub

    ''' <summary>
    ''' Has no body; the notes dialog opens from Button4_MouseDown.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click

    End Sub

    ''' <summary>
    ''' Shows frm_Notes modally on mouse-down.
    ''' </summary>
    Private Sub Button4_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Button4.MouseDown
        frm_Notes.ShowDialog()

    End Sub

    ''' <summary>
    ''' Copies the grid and the matching notes into a new visible Excel workbook, then releases the
    ''' COM references. The workbook is left open for the user.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim xlApp As Microsoft.Office.Interop.Excel.Application
        Dim workbk As Microsoft.Office.Interop.Excel.Workbook
        Dim Sheet1 As Microsoft.Office.Interop.Excel.Worksheet



        xlApp = New Microsoft.Office.Interop.Excel.Application

        'Makes excel visible
        xlApp.Visible = True
        xlApp.ScreenUpdating = True
        Dim sheetname, s1, s2 As String
        ' Chooses the sheet name and the two column headers by data kind. Case Else covers
        ' Curr_Data 0 and any other value.
        Select Case Curr_Data
            Case 1
                sheetname = "Crack growth curve"
                s1 = "Flight hours"
                s2 = "Crack size"
            Case 2
                sheetname = "EIFS Distribution"
                s1 = "Crack size"
                s2 = "CDF"
            Case 3
                sheetname = "Stress exceedance"
                s1 = "Stress"
                s2 = "Exceedance probability"
            Case 4
                sheetname = "Residual strength"
                s1 = "Crack size"
                s2 = "Residual Strength"

            Case 5
                sheetname = "POD curve"
                s1 = "Crack size"
                s2 = "Probability of Detection"
            Case 6
                sheetname = "Beta factors"
                s1 = "Crack size"
                s2 = "Beta factor"
            Case 7
                sheetname = "PoF curve"
                s1 = "Flight hours"
                s2 = "PoF"

            Case Else
                sheetname = "Sheet1"
                s1 = "Time"
                s2 = "Crack size"
        End Select
        workbk = xlApp.Workbooks.Add()
        ' Looks up the new workbook's default sheet by the name "sheet1".
        Sheet1 = workbk.Sheets("sheet1")

        Sheet1.Range("A1").Formula = s1
        Sheet1.Range("B1").Formula = s2


        Dim i, ir, im As Integer
        ' Unlike OK and Button3, this loop includes index ir, so every grid row goes out, the last
        ' one included. With 4 grid rows, data fills Excel rows 2 to 5.
        ir = DataGridView12.RowCount - 1
        For i = 0 To ir

            ' Cells go to the sheet as their grid values, whether number or text.
            Sheet1.Range("A" & i + 2).Formula = DataGridView12(1, i).Value
            Sheet1.Range("B" & i + 2).Formula = DataGridView12(2, i).Value
        Next

        ' Notes go into column A from row ir + 2 on. Curr_Data 0 uses ProjectNotes, and the
        ' risk-curve view (7) exports no notes.
        If Curr_Data = 0 Then

            For im = 0 To ProjectNotesLines


                Sheet1.Range("A" & ir + 2 + im).Formula = ProjectNotes(im)
            Next
        End If

        If Curr_Data = 1 Then

            For im = 0 To CGC_notesLines
                Sheet1.Range("A" & ir + 2 + im).Formula = CGC_notes(im)
            Next
        End If

        If Curr_Data = 2 Then

            For im = 0 To EIF_notesLines


                Sheet1.Range("A" & ir + 2 + im).Formula = EIF_notes(im)
            Next
        End If

        If Curr_Data = 3 Then

            For im = 0 To STR_notesLines


                Sheet1.Range("A" & ir + 2 + im).Formula = STR_notes(im)
            Next
        End If

        If Curr_Data = 4 Then

            For im = 0 To RST_notesLines


                Sheet1.Range("A" & ir + 2 + im).Formula = RST_notes(im)
            Next
        End If

        If Curr_Data = 5 Then


            For im = 0 To POD_notesLines

                Sheet1.Range("A" & ir + 2 + im).Formula = POD_notes(im)
            Next
        End If

        If Curr_Data = 6 Then

            For im = 0 To Beta_notesLines


                Sheet1.Range("A" & ir + 2 + im).Formula = Beta_notes(im)
            Next
        End If


        ' The sheet is renamed only after all cells have been written.
        CType(workbk.Worksheets("Sheet1"), Microsoft.Office.Interop.Excel.Worksheet).Name = sheetname
        AppActivate(xlApp.Caption)     'Set Focus on Excel
        System.Windows.Forms.Application.DoEvents()

        ' Frees the COM references to the application and the workbook. Excel was not told to
        ' quit, so it stays open with the workbook. The forced collection finalizes any remaining
        ' runtime wrappers.
        If System.Runtime.InteropServices.Marshal.IsComObject(xlApp) Then System.Runtime.InteropServices.Marshal.FinalReleaseComObject(xlApp)
        If System.Runtime.InteropServices.Marshal.IsComObject(workbk) Then System.Runtime.InteropServices.Marshal.FinalReleaseComObject(workbk)
        xlApp = Nothing
        workbk = Nothing
        GC.Collect()
        GC.WaitForPendingFinalizers()
        MessageBox("Exporting to Excel worksheet is successful")

    End Sub
    Private Sub OpenFileDialog1_FileOk(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk

    End Sub

    Private Sub ToolTip1_Popup(sender As Object, e As PopupEventArgs) Handles ToolTip1.Popup


    End Sub

    Private Sub Form2_MouseHover(sender As Object, e As EventArgs) Handles Me.MouseHover

    End Sub

    Private Sub DataGridView12_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles DataGridView12.MouseMove
    End Sub
End Class
