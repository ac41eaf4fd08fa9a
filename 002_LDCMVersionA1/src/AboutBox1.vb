' The About box shown from MainForm's Help menu.
Public Class AboutBox1
    Inherits AboutBox
End Class
