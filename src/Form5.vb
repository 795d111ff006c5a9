''' <summary>
''' The unit system of a new project (ToolStripButton8). OK sets Unit_System (0 US, 1 SI) and the
''' Unit_* strings that the axes, exports and files show, and renames the axes.
''' </summary>
Public Class Form5

    Private Sub Form5_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RadioButtonSI.Checked = (Unit_System = 1)
        RadioButtonUS.Checked = (Unit_System <> 1)
    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Unit_Time = "Flight hours"
        If RadioButtonSI.Checked Then
            Unit_System = 1 : Unit_CrackSize = "mm" : Unit_Stress = "MPa" : Unit_Kc = "MPa*(m)^1/2"
        Else
            Unit_System = 0 : Unit_CrackSize = "inches" : Unit_Stress = "ksi" : Unit_Kc = "ksi*(in)^1/2"
        End If
        Update_Plot_Axes()
        Me.Close()
    End Sub
End Class
