Partial Public Class FormTaskComplete

End Class
