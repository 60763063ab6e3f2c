' Sets label colours on each detail row as it prints: lblDateDu by the value RetEtatAlertes
' returns for the row's alNoSeq, and lblEtat by the row's alLu value.
Imports DevExpress.XtraReports.UI
Imports System.Drawing.Printing

Public Class xrAlertes

    Private Sub Detail_BeforePrint(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles Detail.BeforePrint
        Dim alLu As Integer
        Dim alNoSeq As Integer

        alLu = Me.GetCurrentRow.Row("alLu")
        alNoSeq = RetEtatAlertes(Me.GetCurrentRow.Row("alNoSeq"))

        ' A result of 1 gives yellow, 2 gives tomato, and any other value gives white.
        If alNoSeq = 1 Then
            Me.lblDateDu.BackColor = Color.Yellow
        ElseIf alNoSeq = 2 Then
            Me.lblDateDu.BackColor = Color.Tomato
        Else
            Me.lblDateDu.BackColor = Color.White
        End If


        ' Only exactly 1 gives green, so any other value turns lblEtat tomato.
        If alLu = 1 Then
            Me.lblEtat.BackColor = Color.LawnGreen
        Else
            Me.lblEtat.BackColor = Color.Tomato
        End If
    End Sub

End Class
