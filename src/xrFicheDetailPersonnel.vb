''' <summary>
''' Detailed sheet of one employee per detail row (source Conducteurs). Bands and labels are built
''' in the designer partial; Frm_Personnel.LanceImpression binds the labels and the group.
''' </summary>
Public Class xrFicheDetailPersonnel

End Class
