''' <summary>
''' The program's message window. Module1.MessageBox shows it modally with the OK button;
''' MessageBox0 can show it without waiting, with the button hidden, and moves it.
''' </summary>
Public Class MyMessageBox

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
