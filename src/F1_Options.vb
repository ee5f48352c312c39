Public Class F1_Options

End Class
