''' <summary>
''' Public class whose body declares no members, fields or methods.
''' </summary>
Public Class xrFournisseurs

End Class
