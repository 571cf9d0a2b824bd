Public Class Frm_Taglie

End Class
