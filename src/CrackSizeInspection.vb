''' <summary>
''' The inspection findings the project carries for the analysis engine: NF0 rows of two whole
''' numbers (cNFT0, cNFS0), then FTIME0, COV_C0, COV_P0 and CL0. OK stores them, Cancel leaves
''' them as they were. The form is closed, not disposed (on Mono, disposing a modal form leaves its
''' owner disabled), so each showing refills it from the stored values.
''' </summary>
Public Class CrackSizeInspection

    Private Sub CrackSizeInspection_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Not Visible Then Exit Sub
        DataGridView1.Rows.Clear()
        For i As Integer = 0 To NF0 - 1
            DataGridView1.Rows.Add(cNFT0(i), cNFS0(i))
        Next
        TextBox1.Text = FTIME0
        TextBox2.Text = COV_C0
        TextBox3.Text = COV_P0
        TextBox4.Text = CL0
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' A blank, non-numeric or (in the grid) fractional entry jumps to L1 with "where" naming
        ' it; nothing is stored then and the form stays open.
        On Error GoTo L1
        Dim where As String = ""
        ' The last grid row is the new-row placeholder, so it is not counted.
        Dim n As Integer = DataGridView1.RowCount - 1
        Dim nft(Math.Max(n - 1, 0)), nfs(Math.Max(n - 1, 0)) As Integer
        For i As Integer = 0 To n - 1
            where = "row no. " & i + 1 & ", whole numbers are needed"
            nft(i) = Integer.Parse(CStr(DataGridView1.Rows(i).Cells(0).Value))
            nfs(i) = Integer.Parse(CStr(DataGridView1.Rows(i).Cells(1).Value))
        Next
        Dim values(3) As Double, boxes() As TextBox = {TextBox1, TextBox2, TextBox3, TextBox4}
        Dim names() As Label = {Label2, Label3, Label4, Label5}
        For i As Integer = 0 To 3
            where = names(i).Text & ", a number is needed"
            values(i) = CDbl(boxes(i).Text)
        Next

        NF0 = n
        cNFT0 = nft
        cNFS0 = nfs
        FTIME0 = values(0)
        COV_C0 = values(1)
        COV_P0 = values(2)
        CL0 = values(3)
        Me.Close()
        Exit Sub
L1:
        IsError = True
        MessageBox("An error was found in " & where & ".")
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
