' Builds report-wide cost totals for six expense categories (AF, PV, PA, PE, PAN, ENT). After each
' group footer prints, its handler copies that group's summary result into a per-group field and
' adds it to the category's running grand total. Before the report footer prints, the six running
' totals are formatted into footer labels, summed into an overall total, and then reset to zero.
' The report footer must print after every group footer, or its totals miss groups.
Partial Public Class xrVehiculesDepenses
    Inherits DevExpress.XtraReports.UI.XtraReport

#Region "Membres..."

#End Region

#Region "Events"

    ''' <summary>
    ''' Runs once per AF group, after the group's summary is final. For example, two groups with
    ''' summaries 100 and 250 leave the AF grand total at 350.
    ''' </summary>
    Private Sub GroupFooterAF_AfterPrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupFooterAF.AfterPrint
        Me.CoutTotSommaireAF = Me.lblCoutTotGroupeAF.Summary.GetResult()
        Me.CoutGrandTotSommaireAF += Me.CoutTotSommaireAF
    End Sub

    Private Sub GroupFooterPV_AfterPrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupFooterPV.AfterPrint
        Me.CoutTotSommairePV = Me.lblCoutTotGroupePV.Summary.GetResult()
        Me.CoutGrandTotSommairePV += Me.CoutTotSommairePV
    End Sub

    Private Sub GroupFooterPA_AfterPrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupFooterPA.AfterPrint
        Me.CoutTotSommairePA = Me.lblCoutTotGroupePA.Summary.GetResult()
        Me.CoutGrandTotSommairePA += Me.CoutTotSommairePA
    End Sub

    Private Sub GroupFooterPE_AfterPrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupFooterPE.AfterPrint
        Me.CoutTotSommairePE = Me.lblCoutTotGroupePE.Summary.GetResult()
        Me.CoutGrandTotSommairePE += Me.CoutTotSommairePE
    End Sub

    Private Sub GroupFooterPAN_AfterPrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupFooterPAN.AfterPrint
        Me.CoutTotSommairePAN = Me.lblCoutTotGroupePAN.Summary.GetResult()
        Me.CoutGrandTotSommairePAN += Me.CoutTotSommairePAN
    End Sub

    Private Sub GroupFooterENT_AfterPrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupFooterENT.AfterPrint
        Me.CoutTotSommaireENT = Me.lblCoutTotGroupeENT.Summary.GetResult()
        Me.CoutGrandTotSommaireENT += Me.CoutTotSommaireENT
    End Sub

    ''' <summary>
    ''' Reads the totals built by the group-footer handlers, so it relies on every group footer
    ''' having printed first.
    ''' </summary>
    Private Sub ReportFooter_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles ReportFooter.BeforePrint
        Me.lblCoutTotRapportPV.Text = Format(Me.CoutGrandTotSommairePV, "c")
        Me.lblCoutTotRapportENT.Text = Format(Me.CoutGrandTotSommaireENT, "c")
        Me.lblCoutTotRapportAF.Text = Format(Me.CoutGrandTotSommaireAF, "c")
        Me.lblCoutTotRapportPAN.Text = Format(Me.CoutGrandTotSommairePAN, "c")
        Me.lblCoutTotRapportPA.Text = Format(Me.CoutGrandTotSommairePA, "c")
        Me.lblCoutTotRapportPE.Text = Format(Me.CoutGrandTotSommairePE, "c")
        ' If the sum or its formatting throws, the exception is swallowed and the grand-total
        ' label keeps its earlier text.
        Try
            Me.lblCoutTotRapportGRANDTOTAL.Text = Format(Me.CoutGrandTotSommairePV + Me.CoutGrandTotSommaireENT +
                                                          Me.CoutGrandTotSommaireAF + Me.CoutGrandTotSommairePA +
                                                          Me.CoutGrandTotSommairePE + Me.CoutGrandTotSommairePAN, "c")
        Catch ex As Exception

        End Try

        ' The totals live on the report instance; without this reset, generating the document
        ' again would add the same groups on top of the old sums.
        Me.CoutGrandTotSommairePE = 0
        Me.CoutGrandTotSommairePA = 0
        Me.CoutGrandTotSommairePAN = 0
        Me.CoutGrandTotSommaireENT = 0
        Me.CoutGrandTotSommairePV = 0
        Me.CoutGrandTotSommaireAF = 0
    End Sub

#End Region

End Class
