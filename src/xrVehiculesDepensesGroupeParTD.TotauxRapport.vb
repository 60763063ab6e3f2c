' Keeps running cost totals for six expense categories (AF, PV, PA, PE, PAN, ENT) while the report
' prints, then writes them into the report footer. Each category's group footer, after printing,
' reads its group summary into a per-group field and adds it to that category's grand-total field.
' A matching report-footer summary section, after printing, replaces that grand total with its own
' summary result. The report's BeforePrint zeroes all twelve fields so a new print run starts from
' nothing. ReportFooter's BeforePrint formats the six grand totals and their sum as currency.
#Region " Imports "


#End Region 'Imports

#Region " Code "

Partial Public Class xrVehiculesDepensesGroupeParTD
    Inherits DevExpress.XtraReports.UI.XtraReport

#Region " Event Handlers "

    ''' <summary>
    ''' Runs once per printed AF group. CDbl turns a Nothing summary result into 0. The sum carries
    ''' across groups, so groups of 100 and 250 leave the AF grand total at 350.
    ''' </summary>
    Private Sub GroupFooterAF_AfterPrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupFooterAF.AfterPrint
        CoutTotSommaireAF = CDbl(lblCoutTotGroupeAF.Summary.GetResult)
        CoutGrandTotSommaireAF = CoutGrandTotSommaireAF + CoutTotSommaireAF
    End Sub

    ''' <summary>
    ''' Same per-group accumulation as the AF footer, applied to PV groups.
    ''' </summary>
    Private Sub GroupFooterPV_AfterPrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupFooterPV.AfterPrint
        CoutTotSommairePV = CDbl(lblCoutTotGroupePV.Summary.GetResult)
        CoutGrandTotSommairePV = CoutGrandTotSommairePV + CoutTotSommairePV
    End Sub

    Private Sub GroupFooterPA_AfterPrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupFooterPA.AfterPrint
        CoutTotSommairePA = CDbl(lblCoutTotGroupePA.Summary.GetResult)
        CoutGrandTotSommairePA = CoutGrandTotSommairePA + CoutTotSommairePA
    End Sub

    Private Sub GroupFooterPE_AfterPrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupFooterPE.AfterPrint
        CoutTotSommairePE = CDbl(lblCoutTotGroupePE.Summary.GetResult)
        CoutGrandTotSommairePE = CoutGrandTotSommairePE + CoutTotSommairePE
    End Sub

    Private Sub GroupFooterPAN_AfterPrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupFooterPAN.AfterPrint
        CoutTotSommairePAN = CDbl(lblCoutTotGroupePAN.Summary.GetResult)
        CoutGrandTotSommairePAN = CoutGrandTotSommairePAN + CoutTotSommairePAN
    End Sub

    Private Sub GroupFooterENT_AfterPrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupFooterENT.AfterPrint
        CoutTotSommaireENT = CDbl(lblCoutTotGroupeENT.Summary.GetResult)
        CoutGrandTotSommaireENT = CoutGrandTotSommaireENT + CoutTotSommaireENT
    End Sub

    ''' <summary>
    ''' Reads the grand-total fields as they stand when this footer starts printing. Format with "c"
    ''' uses the current culture's currency, so 1234.5 shows as $1,234.50 under en-US.
    ''' </summary>
    Private Sub ReportFooter_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles ReportFooter.BeforePrint
        ' Montrer le Grand Total par catégorie de dépenses

        lblCoutTotRapportPV.Text = Format(CoutGrandTotSommairePV, "c")
        lblCoutTotRapportENT.Text = Format(CoutGrandTotSommaireENT, "c")
        lblCoutTotRapportAF.Text = Format(CoutGrandTotSommaireAF, "c")
        lblCoutTotRapportPAN.Text = Format(CoutGrandTotSommairePAN, "c")
        lblCoutTotRapportPA.Text = Format(CoutGrandTotSommairePA, "c")
        lblCoutTotRapportPE.Text = Format(CoutGrandTotSommairePE, "c")

        ' The overall total is the sum of the six category grand totals. If this line throws, the
        ' empty Catch leaves the label's text unchanged.
        Try
            lblCoutTotRapportGRANDTOTAL.Text = Format(CoutGrandTotSommairePV + CoutGrandTotSommaireENT + CoutGrandTotSommaireAF + CoutGrandTotSommairePA + CoutGrandTotSommairePE + CoutGrandTotSommairePAN, "c")
        Catch exc As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Fires as the report starts producing its document. Clearing the fields here keeps totals
    ''' from an earlier run from adding into the next one.
    ''' </summary>
    Private Sub xrVehiculesDepensesGroupeParTD_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles MyBase.BeforePrint
        CoutTotSommaireAF = 0
        CoutTotSommairePE = 0
        CoutTotSommairePA = 0
        CoutTotSommairePAN = 0
        CoutTotSommaireENT = 0
        CoutTotSommairePV = 0

        CoutGrandTotSommaireAF = 0
        CoutGrandTotSommairePE = 0
        CoutGrandTotSommairePA = 0
        CoutGrandTotSommairePAN = 0
        CoutGrandTotSommaireENT = 0
        CoutGrandTotSommairePV = 0
    End Sub

    ''' <summary>
    ''' Assigns rather than adds, so whatever the ENT group footers accumulated is replaced by this
    ''' section's summary result.
    ''' </summary>
    Private Sub ReportFooterSommaireENT_AfterPrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportFooterSommaireENT.AfterPrint
        CoutGrandTotSommaireENT = CDbl(lblCoutGrandTotSommaireENT.Summary.GetResult)
    End Sub

    ''' <summary>
    ''' Same replace-not-add pattern as ENT, for PE. The PA, PAN, AF and PV handlers below follow it
    ''' too.
    ''' </summary>
    Private Sub ReportFooterSommairePE_AfterPrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportFooterSommairePE.AfterPrint
        CoutGrandTotSommairePE = CDbl(lblCoutGrandTotSommairePE.Summary.GetResult)
    End Sub

    Private Sub ReportFooterSommairePA_AfterPrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportFooterSommairePA.AfterPrint
        CoutGrandTotSommairePA = CDbl(lblCoutGrandTotSommairePA.Summary.GetResult)
    End Sub

    Private Sub ReportFooterSommairePAN_AfterPrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportFooterSommairePAN.AfterPrint
        CoutGrandTotSommairePAN = CDbl(lblCoutGrandTotSommairePAN.Summary.GetResult)
    End Sub


    Private Sub ReportFooterSommaireAF_AfterPrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportFooterSommaireAF.AfterPrint
        CoutGrandTotSommaireAF = CDbl(lblCoutGrandTotSommaireAF.Summary.GetResult)
    End Sub

    Private Sub ReportFooterSommairePV_AfterPrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportFooterSommairePV.AfterPrint
        CoutGrandTotSommairePV = CDbl(lblCoutGrandTotSommairePV.Summary.GetResult)
    End Sub


#End Region 'Event Handlers

End Class

#End Region 'Code
