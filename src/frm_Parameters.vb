Public Class frm_Parameters
End Class
