Public Class frm_Notes
End Class
