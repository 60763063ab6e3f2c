''' <summary>
''' Public class that declares no fields, methods or behavior of its own.
''' </summary>
Public Class xrWODetailles

End Class
