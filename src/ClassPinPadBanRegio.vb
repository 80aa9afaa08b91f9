''' <summary>
''' Empty class that declares no fields, methods or behavior of its own.
''' </summary>
Public Class ClassPinPadBanRegio

End Class
