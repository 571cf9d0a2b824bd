Public Class Frm_Stoccaggio

End Class
