''' <summary>
''' A form class that adds no members of its own.
''' </summary>
Public Class frmOTPQR


End Class
