' The About box shown from Form1's About menu.
Public Class AboutBoxReprogrammer
    Inherits AboutBox
End Class
