Public Class CrackSizeInspection
End Class
