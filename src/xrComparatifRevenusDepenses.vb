' Declares a public class with no members of its own, importing DevExpress XtraReports UI types.
Imports DevExpress.XtraReports.UI

Public Class xrComparatifRevenusDepenses

End Class
