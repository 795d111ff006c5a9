Imports FracRisk_windows.My

''' <summary>A table and the project summary exported to Excel (the stand-in's window).</summary>
Public Class ExcelTests

    ''' <summary>
    ''' Each Application sets its window text to "BookN - " plus the suffix matched here, so this
    ''' closes every workbook window any test opened. ToList copies the matches first, because
    ''' closing a form removes it from OpenForms while the loop runs. Closing also fires FormClosed,
    ''' which stops that window's refresh timer.
    ''' </summary>
    <TearDown> Public Sub Finish()
        For Each window In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Text.EndsWith("Excel stand-in")).ToList()
            window.Close()
        Next
        CheckAnswered()
    End Sub

    ''' <summary>The sheets of the newest workbook window, by tab name in tab order.</summary>
    Private Function Sheets() As Dictionary(Of String, DataGridView)
        ' The Application class rebuilds its tabs only in ShowSheets, which runs when Visible is
        ' set to True and on each 100 ms timer tick after the workbook is marked Changed. The tabs
        ' are read after Pump so that they match the newest cells.
        Pump()
        ' Last picks the most recently added workbook window, so an earlier export still open
        ' cannot be read by mistake.
        Dim window = Application.OpenForms.Cast(Of Form)().Last(Function(f) f.Text.EndsWith("Excel stand-in"))
        ' ShowSheets puts exactly one DataGridView on each TabPage, which Single relies on.
        ' ToDictionary would throw if two tabs had the same name.
        Return Find(Of TabPage)(window).ToDictionary(Function(p) p.Text, Function(p) Find(Of DataGridView)(p).Single())
    End Function

    Private Function Cell(sheet As DataGridView, address As String) As String
        ' The address is one column letter and a row number, matching the single-letter columns
        ' ShowSheets creates. For example, "B12" gives row index 11 and column index AscW("B") -
        ' 65 = 1, so both are 0-based.
        Return CStr(sheet.Rows(CInt(address.Substring(1)) - 1).Cells(AscW(address(0)) - 65).Value)
    End Function

    <Test> Public Sub Table_IsExportedWithHeadersRowsAndNotes()
        SampleProject()
        ' Two notes are set so the check below can find them one per row, in A11 and A12, right
        ' after the data's last row, A10.
        CGC_notes = {"first note", "second note"} : CGC_notesLines = 1
        Dim main = MainWindowBehindLicence()
        main.ToolStripButton1.Enabled = True
        ' The Form2 answer is registered before MouseDown so that it is ready when the chart's
        ' click brings the dialog up.
        Answer(Of Form2)(Sub(f)
                             f.Button5.PerformClick()
                             f.Button1.PerformClick()
                         End Sub)
        MouseDown(main.Chart1)
        Dim sheet = Sheets()("Crack growth curve")
        Assert.AreEqual({"Flight hours", "Crack size"}, {Cell(sheet, "A1"), Cell(sheet, "B1")})
        Assert.AreEqual({"5000", "0.002"}, {Cell(sheet, "A3"), Cell(sheet, "B3")})
        Assert.AreEqual({"40000", "2.5"}, {Cell(sheet, "A10"), Cell(sheet, "B10")})
        Assert.AreEqual({"first note", "second note"}, {Cell(sheet, "A11"), Cell(sheet, "A12")})
        CollectionAssert.Contains(Messages, "Exporting to Excel worksheet is successful")
    End Sub

    ''' <summary>
    ''' Sheets.Add inserts at index active, which the Sheets class never changes from 0. The tab
    ''' order is therefore the reverse of the order in which the export adds sheets, and Parameters,
    ''' listed last, was added first. The three default sheets are absent from the expected list.
    ''' </summary>
    <Test> Public Sub Summary_HasASheetPerTableAndTheParameters()
        SampleProject()
        Analysis_points = Nothing : SFPoF = Nothing ' no risk curve yet, as at the program's start
        Dim main = MainWindowBehindLicence()
        main.ToolStripButton12.Enabled = True
        main.ToolStripButton12.PerformClick()
        Dim book = Sheets()
        Assert.AreEqual({"SFPoF curve", "Beta factors", "POD curve", "Residual strength", "Stress exceedance", "EIFS", "CG curve", "Parameters"}, book.Keys.ToArray())
        Dim parameters = book("Parameters")
        Assert.AreEqual({"Starting time:", "0", "Final time:", "40000"}, {Cell(parameters, "A2"), Cell(parameters, "B2"), Cell(parameters, "A3"), Cell(parameters, "B3")})
        Assert.AreEqual({"POI = ", "1"}, {Cell(parameters, "A10"), Cell(parameters, "B10")})
        Assert.AreEqual(CStr(MyProject.Forms.frm_Parameters.ComboBox1.SelectedIndex + 1), Cell(parameters, "B9"))
        Assert.AreEqual({"Stress (ksi)", "60"}, {Cell(book("Stress exceedance"), "A1"), Cell(book("Stress exceedance"), "A7")})
        Assert.AreEqual({"0", "0"}, {Cell(book("SFPoF curve"), "A2"), Cell(book("SFPoF curve"), "B2")}, "the empty curve")
        Assert.IsFalse(Application.OpenForms.OfType(Of MyMessageBox)().Any(Function(f) f.Visible), "the waiting message is closed")
        Dim first = Application.OpenForms.Cast(Of Form)().Last(Function(f) f.Text.EndsWith("Excel stand-in")).Text
        main.ToolStripButton12.PerformClick()
        Pump()
        Dim second = Application.OpenForms.Cast(Of Form)().Last(Function(f) f.Text.EndsWith("Excel stand-in")).Text
        ' The caption number comes from a Shared counter that each new Application increments. For
        ' example, "Book7 - ..".Split(" ")(0).Substring(4) is "7", so a second export must show 8.
        ' That means exactly one Application is created per click.
        Assert.AreEqual(CInt(first.Split(" "c)(0).Substring(4)) + 1, CInt(second.Split(" "c)(0).Substring(4)), "one Excel per export")
    End Sub
End Class
