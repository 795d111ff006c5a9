''' <summary>
''' Progress of the analysis: Form1.PlotProgress sets ProgressBar1 and the percentage in Label1.
''' </summary>
Public Class frm_ProgressBar
End Class
