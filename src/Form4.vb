Public Class Form4

End Class
