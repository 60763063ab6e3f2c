' Declares a public class whose body declares no fields, methods or base type.
Imports MlRuntime

Public Class xrFicheDetailVehicule

End Class
