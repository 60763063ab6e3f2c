''' <summary>
''' Declares the public class xrCKG; this declaration adds no members.
''' </summary>
Public Class xrCKG

End Class
