''' <summary>
''' Declares the public class xrWOARemplir; this declaration adds no members of its own.
''' </summary>
Public Class xrWOARemplir


End Class
