Public Class Dasha

End Class
