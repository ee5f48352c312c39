''' <summary>
''' Declares a form with no code of its own; no events are handled here.
''' </summary>
Public Class F3_Menu

End Class
