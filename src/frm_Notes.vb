''' <summary>
''' Notes of the table chosen by Curr_Data: 0 project, 1 crack growth, 2 EIFS, 3 stress,
''' 4 residual strength, 5 POD, 6 beta factors. A notes count is the last index of its array,
''' -1 for none. OK stores the box's lines back; Cancel keeps the notes as they were.
''' </summary>
Public Class frm_Notes

    Private Sub frm_Notes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim notes() As String = Nothing, last As Integer = -1
        Select Case Curr_Data
            Case 0 : notes = ProjectNotes : last = ProjectNotesLines
            Case 1 : notes = CGC_notes : last = CGC_notesLines
            Case 2 : notes = EIF_notes : last = EIF_notesLines
            Case 3 : notes = STR_notes : last = STR_notesLines
            Case 4 : notes = RST_notes : last = RST_notesLines
            Case 5 : notes = POD_notes : last = POD_notesLines
            Case 6 : notes = Beta_notes : last = Beta_notesLines
        End Select
        TextBox1.Lines = If(last < 0, New String() {}, notes.Take(last + 1).ToArray())
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim notes() As String = TextBox1.Lines
        Dim last As Integer = notes.Length - 1
        ' No notes keep one empty slot, as a new project leaves them.
        If last < 0 Then ReDim notes(0)
        Select Case Curr_Data
            Case 0 : ProjectNotes = notes : ProjectNotesLines = last
            Case 1 : CGC_notes = notes : CGC_notesLines = last
            Case 2 : EIF_notes = notes : EIF_notesLines = last
            Case 3 : STR_notes = notes : STR_notesLines = last
            Case 4 : RST_notes = notes : RST_notesLines = last
            Case 5 : POD_notes = notes : POD_notesLines = last
            Case 6 : Beta_notes = notes : Beta_notesLines = last
        End Select
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
