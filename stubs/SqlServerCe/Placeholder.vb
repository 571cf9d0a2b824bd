Namespace System.Data.SqlServerCe
Public Class SqlCeDummy
End Class
End Namespace
