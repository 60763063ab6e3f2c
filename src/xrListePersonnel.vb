' Constructs the class, running InitializeComponent to build its components on creation.
Imports DevExpress.XtraReports.UI

Public Class xrListePersonnel

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
