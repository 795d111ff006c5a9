Public Class PeakStressInputData
End Class
