''' <summary>
''' Declares the class chart with no members, fields or behavior.
''' </summary>
Public Class chart

End Class
