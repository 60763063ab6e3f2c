Imports DevExpress.XtraReports.UI
Imports System.Drawing.Printing
Public Class xrProgrammeEntretien

    Private Sub Detail_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles Detail.BeforePrint
        ' A null or non-numeric state throws; the label is then reset to white.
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
            Me.lblProchainEntretien.BackColor = Color.White

        End Try
    End Sub

End Class
