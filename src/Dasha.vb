' The program holds nothing of the Dasha window's content yet: a plain form titled "Dasha".
Public Class Dasha

End Class
