''' <summary>
''' Declares a public class whose body here defines no members or behaviour.
''' </summary>
Public Class xrEntretiensDetailles

End Class
