''' <summary>
''' Declares the splash form class; this part adds no members or behaviour of its own.
''' </summary>
Public Class splash

End Class
