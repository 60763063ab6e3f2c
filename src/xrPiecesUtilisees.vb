' Declares an empty class, with the DevExpress XtraReports UI namespace imported.
Imports DevExpress.XtraReports.UI
Public Class xrPiecesUtilisees

End Class
