''' <summary>
''' Progress window of long jobs (the daily alerts update, Module1.Alertes.vb): the caller sets
''' lblMessage, shows it, steps ProgressBar1 and closes it.
''' </summary>
Public Class Frm_PrgBar

    'Le message est repeint avec la fenêtre : l'appelant ne rend pas la main à la boucle des messages
    'pendant la mise à jour, et sous Mono Refresh ne repeint que la fenêtre elle-même.
    Public Overrides Sub Refresh()
        MyBase.Refresh()
        lblMessage.Refresh()
    End Sub

End Class
