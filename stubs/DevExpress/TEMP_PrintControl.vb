Namespace Global.DevExpress.XtraPrinting.Control
    Public Class PrintControl
        Inherits System.Windows.Forms.Control
    End Class
End Namespace
