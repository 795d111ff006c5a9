''' <summary>
''' The save-changes prompt. Yes saves through Form1.SaveMe, No goes on without saving, and
''' Cancel (Button3) sets CancelCommand so the caller stops.
''' </summary>
Public Class Form3

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        CancelCommand = False
        Me.Close()
        Form1.SaveMe()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        CancelCommand = False
        Me.Close()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        CancelCommand = True
        Me.Close()
    End Sub
End Class
