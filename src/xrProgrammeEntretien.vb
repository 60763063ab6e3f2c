Imports DevExpress.XtraReports.UI
Imports System.Drawing.Printing
Public Class xrProgrammeEntretien

    Private Sub Detail_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles Detail.BeforePrint
        ' A null or non-numeric state throws, leaving the previous row's colour in place.
        Try
            ' Coloration de la date du prochain entretien selon l'état (champ "svEtatEntretien")
            Dim etat As Integer = Me.GetCurrentRow.Row("svEtatEntretien").ToString

            If etat = 1 Then
                Me.lblProchainEntretien.BackColor = Color.Yellow
            ElseIf etat = 2 Then
                Me.lblProchainEntretien.BackColor = Color.Tomato
            Else
                ' The same label prints every row, so without this reset a previous row's shade
                ' would carry over.
                Me.lblProchainEntretien.BackColor = Color.White
            End If
        Catch ex As Exception

        End Try
    End Sub

End Class
