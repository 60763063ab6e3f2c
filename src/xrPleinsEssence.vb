Public Class xrPleinsEssence

    ''' <summary>
    ''' Running sum of the quantities printed in the current group; the group header resets it so
    ''' each group's total starts from zero.
    ''' </summary>
    Dim TotalPE As Double = 0
    Dim NoSeqVE As Integer

    Private Sub lblQte_AfterPrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblQte.AfterPrint
        ' Val reads only the leading numeric part of the text, so "12.5" adds 12.5 and non-numeric
        ' text adds 0.
        TotalPE += Val(lblQte.Text)
        CalculsTotaux()
    End Sub

    Public Sub CalculsTotaux()
        ' With "n2", a total of 1234.5 shows as 1,234.50 in the culture's number format.
        Me.lblQteTotGroupe.Text = Format(TotalPE, "n2")
    End Sub

    Private Sub GroupHeader1_BeforePrint(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles GroupHeader1.BeforePrint
        TotalPE = 0
        ' The current row's vehicle number picks the odometer type shown in the consumption
        ' heading.
        NoSeqVE = Me.GetCurrentRow().Row("peNoVehicule").ToString()
        lblAffConsumption.Text = ml_string(2308, "Consommation (") & gsUniteVolNom & "/100 " & RetStrTypeOdometre(NoSeqVE) & ")"
    End Sub
End Class
