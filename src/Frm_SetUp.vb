Public Class Frm_SetUp

End Class
