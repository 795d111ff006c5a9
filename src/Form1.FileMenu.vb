' Saves the whole project state to a plain-text .frin file and lets the user open one. SaveMe asks
' for a path, then writes one value per line with no labels: version, analysis type, each curve as
' a count followed by its values, scalar parameters, analysis points, chart limits, note blocks, a
' second copy of the chart limits plus axis intervals, units and the project name. After writing,
' it updates the window title and the file menu. The toolbar open handler may first show Form3
' when ProjectToSave is set, and then hands the chosen path to OpenFile, which must read values
' back in exactly this order.
Imports System.IO
Imports System.Math
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms.DataVisualization.Charting


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Menu File "

    Sub SaveMe()     'This file saves the Input and Output Curves

        Try

            ' The dialog starts at the current project name and offers only the frin extension.
            SaveFileDialog1.Filter = "frin|*.frin"
            SaveFileDialog1.FileName = Project_Name

            Dim fname As String

            If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                fname = SaveFileDialog1.FileName
            Else
                ' Cancelling leaves any existing file and Project_Name untouched.
                MyMessageBox.Dispose()
                Exit Sub
            End If

            ' Project_Name is updated before writing so that the last line of the file records the
            ' new path.
            Project_Name = fname

            ' StreamWriter replaces the contents of an existing file at this path rather than
            ' appending.
            Dim fileWriter As System.IO.TextWriter = New StreamWriter(fname)

            Dim i As Integer

            ' The file has no field names, so the order of every WriteLine below is the format
            ' itself.
            fileWriter.WriteLine(Version)

            fileWriter.WriteLine(Analysis_Type)

            ' Each curve is written as its point count followed by that many value pairs, so a
            ' reader knows how many lines belong to it. For example, Ndata_cgc = 2 gives the line
            ' "2" and then four lines.
            fileWriter.WriteLine(Ndata_cgc)

            For i = 0 To Ndata_cgc - 1

                fileWriter.WriteLine(Cgc_time(i))
                fileWriter.WriteLine(Cgc_size(i))

            Next i


            fileWriter.WriteLine(Ndata_EIFS)

            For i = 0 To Ndata_EIFS - 1

                fileWriter.WriteLine(EIF_size(i))
                fileWriter.WriteLine(EIF_CDF(i))

            Next i


            fileWriter.WriteLine(Ndata_STR)

            For i = 0 To Ndata_STR - 1

                fileWriter.WriteLine(STR_x(i))
                fileWriter.WriteLine(STR_y(i))

            Next i


            fileWriter.WriteLine(Ndata_RST)

            For i = 0 To Ndata_RST - 1

                fileWriter.WriteLine(RST_x(i))
                fileWriter.WriteLine(RST_y(i))

            Next i

            fileWriter.WriteLine(Ndata_POD)

            For i = 0 To Ndata_POD - 1

                fileWriter.WriteLine(POD_x(i))
                fileWriter.WriteLine(POD_y(i))

            Next i


            fileWriter.WriteLine(Ndata_Beta)

            For i = 0 To Ndata_Beta - 1

                fileWriter.WriteLine(Beta_x(i))
                fileWriter.WriteLine(Beta_y(i))

            Next i


            fileWriter.WriteLine(Ndata_INSP)

            ' Inspection times are single values per line, not pairs.
            For i = 0 To Ndata_INSP - 1

                fileWriter.WriteLine(INSP_T(i))

            Next i


            ' Sixteen scalar settings follow in fixed order, ending with NF0, the count for the
            ' pair list below.
            fileWriter.WriteLine(NT_STEP0)
            fileWriter.WriteLine(NT_MAX0)
            fileWriter.WriteLine(POD_TYPE0)
            fileWriter.WriteLine(MU0)
            fileWriter.WriteLine(SIGMA0)
            fileWriter.WriteLine(POI0)
            fileWriter.WriteLine(KC_VARY0)
            fileWriter.WriteLine(FY0)
            fileWriter.WriteLine(KC_AVG0)
            fileWriter.WriteLine(KC_STD0)
            fileWriter.WriteLine(DKC0)
            fileWriter.WriteLine(KCMAX0)
            fileWriter.WriteLine(GUMBEL_MAX_STR0)
            fileWriter.WriteLine(GUMBEL_A0)
            fileWriter.WriteLine(GUMBEL_B0)
            fileWriter.WriteLine(NF0)

            For i = 0 To NF0 - 1
                fileWriter.WriteLine(cNFT0(i))
                fileWriter.WriteLine(cNFS0(i))
            Next i

            fileWriter.WriteLine(FTIME0)
            fileWriter.WriteLine(COV_C0)
            fileWriter.WriteLine(COV_P0)
            fileWriter.WriteLine(CL0)
            fileWriter.WriteLine(Npoints)

            ' The loop runs from 0 to Npoints inclusive, so Npoints+1 pairs follow the count. For
            ' example, Npoints = 3 writes "3" and then eight lines.
            For i = 0 To Npoints
                fileWriter.WriteLine(Analysis_points(i))
                fileWriter.WriteLine(SFPoF(i))
            Next i

            ' The 28 axis limits, four for each of the seven charts, are written here and again
            ' after the note blocks, and a loader has to consume both copies.
            fileWriter.WriteLine(Chart1Xmin)
            fileWriter.WriteLine(Chart1Xmax)
            fileWriter.WriteLine(Chart1Ymin)
            fileWriter.WriteLine(Chart1Ymax)
            fileWriter.WriteLine(Chart2Xmin)
            fileWriter.WriteLine(Chart2Xmax)
            fileWriter.WriteLine(Chart2Ymin)
            fileWriter.WriteLine(Chart2Ymax)
            fileWriter.WriteLine(Chart3Xmin)
            fileWriter.WriteLine(Chart3Xmax)
            fileWriter.WriteLine(Chart3Ymin)
            fileWriter.WriteLine(Chart3Ymax)
            fileWriter.WriteLine(Chart4Xmin)
            fileWriter.WriteLine(Chart4Xmax)
            fileWriter.WriteLine(Chart4Ymin)
            fileWriter.WriteLine(Chart4Ymax)
            fileWriter.WriteLine(Chart5Xmin)
            fileWriter.WriteLine(Chart5Xmax)
            fileWriter.WriteLine(Chart5Ymin)
            fileWriter.WriteLine(Chart5Ymax)
            fileWriter.WriteLine(Chart6Xmin)
            fileWriter.WriteLine(Chart6Xmax)
            fileWriter.WriteLine(Chart6Ymin)
            fileWriter.WriteLine(Chart6Ymax)
            fileWriter.WriteLine(Chart_RiskCurveXmin)
            fileWriter.WriteLine(Chart_RiskCurveXmax)
            fileWriter.WriteLine(Chart_RiskCurveYmin)
            fileWriter.WriteLine(Chart_RiskCurveYmax)

            fileWriter.WriteLine(ProjectNotesLines)
            ' Each notes array is resized, keeping its existing entries, so the index equal to the
            ' line count exists before the loop reads it. If the array was shorter, the new slots
            ' are Nothing.
            ReDim Preserve ProjectNotes(ProjectNotesLines)

            ' A note block holds its count and then count+1 lines. For example, ProjectNotesLines
            ' = 2 writes "2" followed by entries 0, 1 and 2.
            For i = 0 To ProjectNotesLines
                fileWriter.WriteLine(ProjectNotes(i))
            Next i

            fileWriter.WriteLine(CGC_notesLines)
            ReDim Preserve CGC_notes(CGC_notesLines)

            For i = 0 To CGC_notesLines
                fileWriter.WriteLine(CGC_notes(i))
            Next i

            fileWriter.WriteLine(EIF_notesLines)
            ReDim Preserve EIF_notes(EIF_notesLines)

            For i = 0 To EIF_notesLines
                fileWriter.WriteLine(EIF_notes(i))
            Next i

            fileWriter.WriteLine(STR_notesLines)
            ReDim Preserve STR_notes(STR_notesLines)

            For i = 0 To STR_notesLines
                fileWriter.WriteLine(STR_notes(i))
            Next i

            fileWriter.WriteLine(RST_notesLines)
            ReDim Preserve RST_notes(RST_notesLines)

            For i = 0 To RST_notesLines
                fileWriter.WriteLine(RST_notes(i))
            Next i

            fileWriter.WriteLine(POD_notesLines)
            ReDim Preserve POD_notes(POD_notesLines)

            For i = 0 To POD_notesLines
                fileWriter.WriteLine(POD_notes(i))
            Next i

            fileWriter.WriteLine(Beta_notesLines)
            ReDim Preserve Beta_notes(Beta_notesLines)

            For i = 0 To Beta_notesLines
                fileWriter.WriteLine(Beta_notes(i))
            Next i


            ' This second copy of the limits is followed directly by the fourteen axis intervals,
            ' one X and one Y for each chart.
            fileWriter.WriteLine(Chart1Xmin)
            fileWriter.WriteLine(Chart1Xmax)
            fileWriter.WriteLine(Chart1Ymin)
            fileWriter.WriteLine(Chart1Ymax)
            fileWriter.WriteLine(Chart2Xmin)
            fileWriter.WriteLine(Chart2Xmax)
            fileWriter.WriteLine(Chart2Ymin)
            fileWriter.WriteLine(Chart2Ymax)
            fileWriter.WriteLine(Chart3Xmin)
            fileWriter.WriteLine(Chart3Xmax)
            fileWriter.WriteLine(Chart3Ymin)
            fileWriter.WriteLine(Chart3Ymax)
            fileWriter.WriteLine(Chart4Xmin)
            fileWriter.WriteLine(Chart4Xmax)
            fileWriter.WriteLine(Chart4Ymin)
            fileWriter.WriteLine(Chart4Ymax)
            fileWriter.WriteLine(Chart5Xmin)
            fileWriter.WriteLine(Chart5Xmax)
            fileWriter.WriteLine(Chart5Ymin)
            fileWriter.WriteLine(Chart5Ymax)
            fileWriter.WriteLine(Chart6Xmin)
            fileWriter.WriteLine(Chart6Xmax)
            fileWriter.WriteLine(Chart6Ymin)
            fileWriter.WriteLine(Chart6Ymax)
            fileWriter.WriteLine(Chart_RiskCurveXmin)
            fileWriter.WriteLine(Chart_RiskCurveXmax)
            fileWriter.WriteLine(Chart_RiskCurveYmin)
            fileWriter.WriteLine(Chart_RiskCurveYmax)

            fileWriter.WriteLine(Chart1Xinterval)
            fileWriter.WriteLine(Chart1Yinterval)
            fileWriter.WriteLine(Chart2Xinterval)
            fileWriter.WriteLine(Chart2Yinterval)
            fileWriter.WriteLine(Chart3Xinterval)
            fileWriter.WriteLine(Chart3Yinterval)
            fileWriter.WriteLine(Chart4Xinterval)
            fileWriter.WriteLine(Chart4Yinterval)
            fileWriter.WriteLine(Chart5Xinterval)
            fileWriter.WriteLine(Chart5Yinterval)
            fileWriter.WriteLine(Chart6Xinterval)
            fileWriter.WriteLine(Chart6Yinterval)
            fileWriter.WriteLine(Chart_RiskCurveXinterval)
            fileWriter.WriteLine(Chart_RiskCurveYinterval)

            ' Five unit settings come last before the project name.
            fileWriter.WriteLine(Unit_System)
            fileWriter.WriteLine(Unit_Time)
            fileWriter.WriteLine(Unit_CrackSize)
            fileWriter.WriteLine(Unit_Stress)
            fileWriter.WriteLine(Unit_Kc)

            fileWriter.WriteLine(Project_Name)

            ' Flushing and closing push buffered text to disk. Before this the file may be
            ' incomplete.
            fileWriter.Flush()
            fileWriter.Close()

            fileWriter = Nothing

            Dim SS As String

            SS = Project_Name
            ' Replace removes ".frin" wherever it occurs in the full path the dialog returned, so
            ' "C:\work\a.frin" becomes "C:\work\a" in the title.
            SS = SS.Replace(".frin", "")

            Me.Text = " FracRisk -       Project : " & SS

            ' The saved path is passed to the file menu only after the write has succeeded.
            UpdateFileMenu(fname)

        Catch ex As IOException

            ' Only IOException is caught here, and the full exception text is shown. Other
            ' exception types pass to the caller.
            MsgBox(ex.ToString)

        End Try
    End Sub

    Private Sub ToolStripButton5_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton5.Click

        Dim fname As String

        ' CancelCommand is reset first, so a value left over from an earlier command cannot block
        ' this open. Only a True set while Form3 is showing stops it.
        CancelCommand = False
        If ProjectToSave Then
            Form3.ShowDialog()
        End If

        ' When the save prompt is not needed, CancelCommand stays False and the open dialog
        ' appears directly.
        If Not CancelCommand Then
            OpenFileDialog1.Filter = "frin|*.frin"

            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                fname = OpenFileDialog1.FileName
                ' OpenFile receives the full path, and all parsing of the file happens there.
                OpenFile(fname)
            Else
                Exit Sub
            End If

        End If
    End Sub


#End Region

End Class
