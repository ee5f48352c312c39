Public Class Selection

End Class
