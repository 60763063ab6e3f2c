''' <summary>
''' Progress window of long jobs (the daily alerts update, Module1.8.vb): the caller sets
''' lblMessage, shows it, steps ProgressBar1 and closes it.
''' </summary>
Public Class Frm_PrgBar

End Class
