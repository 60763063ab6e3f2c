' Builds a vehicle expense report that is grouped by vehicle, by department or by vehicle group.
' As each group header prints, it builds a filter for the current group and runs one query for
' each checked expense section (PleinsEssence, Entretiens, AutresFrais, Pannes, PneusAchat,
' Locations). Each result is bound to that section's detail report, and the bands are switched
' between a detailed layout and a summary layout. In summary layout, each section's summary footer
' copies its computed total into shared per-group fields after it prints. The vehicle summary
' footer then adds those fields, shows the sum and resets them, while the report's BeforePrint
' zeroes every field so each run starts from nothing.
#Region " Imports "
Imports DevExpress.XtraReports.UI
#End Region
Partial Public Class xrVehiculesDepenses
    Inherits DevExpress.XtraReports.UI.XtraReport

    ''' <summary>
    ''' Runs before each GroupHeaderVE band prints, so the queries and band visibility below are
    ''' rebuilt for every group row.
    ''' </summary>
    Private Sub GroupHeader1_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles GroupHeaderVE.BeforePrint

        ' Stays True until a checked section returns at least one row; at the end it decides
        ' whether the group's name and summary line are shown.
        Dim bNADEtail As Boolean = True
        Dim dt As New DataTable
        Dim sSQL_PE, sSQL_ENT, sSQL_AF, sSQL_PA, sSQL_PAN, sSQL_PV As String
        Dim dt_PE As New DataTable
        sSQL_PE = ""
        Dim dt_PV As New DataTable
        sSQL_PV = ""
        Dim dt_AF As New DataTable
        sSQL_AF = ""
        Dim dt_ENT As New DataTable
        sSQL_ENT = ""
        Dim dt_PA As New DataTable
        sSQL_PA = ""
        Dim dt_PAN As New DataTable
        sSQL_PAN = ""

        ' sGRP is inserted between the joins and the WHERE of every query, and each branch below
        ' sets it to blank text only.
        Dim sGRP As String = ""
        Dim sREQ As String = ""

        'Selection du champ GROUPE;REQUETE
        If Frm_Rapports.ListBox1.SelectedIndex = 3 Then

            sGRP = "  " 'Dans les "Tableaux ayant un champ veNoSeq, "time Table"

            ' Index 3 filters on the vehicle group key of the current row. A DBNull key gives
            ' empty text, which leaves the clause ending right after "=", so the check below
            ' replaces it with "= 0" to keep the SQL complete.
            sREQ = " VENOGROUPEVEHICULES = " & GetCurrentRow().Row("gvNoSeq").ToString
            If sREQ = " VENOGROUPEVEHICULES = " Then
                sREQ = " VENOGROUPEVEHICULES = 0 "
            End If

            ' The item filter from the form is appended only in the group and department modes,
            ' not in the per-vehicle branch.
            sREQ &= Frm_Rapports.sReqItem

        ElseIf Frm_Rapports.ListBox1.SelectedIndex = 2 Then

            sGRP = " " 'Dans les "Tableaux ayant un champ veNoSeq, "time Table"

            ' Index 2 does the same with the department key taken from sdeNoSeq, with the same
            ' fallback to 0.
            sREQ = " VENOSF_DEPARTEMENT = " & GetCurrentRow().Row("sdeNoSeq").ToString
            If sREQ = " VENOSF_DEPARTEMENT = " Then
                sREQ = " VENOSF_DEPARTEMENT = 0 "
            End If

            sREQ &= Frm_Rapports.sReqItem

        Else
            sGRP = "  " 'Dans les "Tableaux ayant un champ veNoSeq, "time Table"

            ' Any other selection filters on the current vehicle, and this branch has no
            ' empty-value fallback, so the row must carry a veNoSeq.
            sREQ = " veNoSeq = " & GetCurrentRow().Row("veNoSeq").ToString

        End If

        'Creation de la requete du ds du DETAIL_PE
        If Frm_Rapports.chkTD_PE.Checked = True Then
            ' Distance is end odometer minus start odometer: 10500 − 10200 gives 300. The LEFT
            ' JOINs keep a row that has no driver or supplier and leave those columns null. The
            ' period filter is appended after the group filter, and rows come newest first.
            sSQL_PE = "SELECT veNoSeq, peDate,peQte,peNoFacture, peCoutSelonQte,peCout, (peOdometreFin - peOdometre) AS Distance, (coNumero || ' - ' || UPPER(coNom) || ', ' || coPrenom) AS Conducteur, foNom FROM PleinsEssence JOIN Vehicules ON veNoSeq = peNoVehicule LEFT JOIN Conducteurs ON coNoSeq = peNoConducteurs LEFT JOIN Fournisseurs ON foNoSeq = peNoFournisseur " & sGRP & " WHERE " & sREQ & Frm_Rapports.sReqPeriodePE & " ORDER BY peDate DESC"
            FillDataGrid(dt_PE, sSQL_PE)

            'Affectation des données avec le rapport (DetailReport_PE)
            DetailReport_PE.DataSource = dt_PE

            ' Any row in this section marks the group as having detail.
            If DetailReport_PE.RowCount > 0 Then
                bNADEtail = False
            End If

        Else
            ' Unchecked sections are hidden, and this handler never sets them visible again.
            DetailReport_PE.Visible = False
        End If

        'Creation de la requete du ds du DETAIL_ENT
        If Frm_Rapports.chkTD_ENT.Checked = True Then
            ' CoutEnt sums unit cost times quantity over the DetailEntretiens lines of this entry
            ' that have deLieAUnWorkOrder and deLieAUnePanne both at 0. Lines of 2 × 15 and 1 × 40
            ' give 70, and with no matching line SUM returns NULL.
            sSQL_ENT = "SELECT veNoSeq, entDate,entOdometre,entNoFacture,entDescription,(SELECT SUM(deCoutUn * deQte) FROM DetailEntretiens WHERE deLieAUnWorkOrder = 0 AND deLieAUnePanne = 0 AND deNoEntretien = entNoSeq) AS CoutEnt, (coNumero || ' - ' || UPPER(coNom) || ', ' || coPrenom) AS Technicien, foNom FROM Entretiens JOIN Vehicules ON veNoSeq = entNoVehicule LEFT JOIN Conducteurs ON coNoSeq = entNoTechnicien LEFT JOIN Fournisseurs ON foNoSeq = entNoFournisseur " & sGRP & " WHERE " & sREQ & Frm_Rapports.sReqPeriodeENT & " ORDER BY entDate DESC"
            FillDataGrid(dt_ENT, sSQL_ENT)

            'Affectation des données avec le rapport (DetailReport_ENT)
            DetailReport_ENT.DataSource = dt_ENT

            If DetailReport_ENT.RowCount > 0 Then
                bNADEtail = False
            End If

        Else
            DetailReport_ENT.Visible = False
        End If

        'Creation de la requete du ds du DETAIL_AF
        If Frm_Rapports.chkTD_AF.Checked = True Then
            ' Follows the same pattern for AutresFrais, with the driver joined through
            ' AFNOCONDUCTEURS.
            sSQL_AF = "SELECT veNoSeq, afDate,afOdometre,afNoFacture,afCout, afDescription, (coNumero || ' - ' || UPPER(coNom) || ', ' || coPrenom) AS Conducteur, foNom FROM AutresFrais JOIN Vehicules ON veNoSeq = afNoVehicule LEFT JOIN Conducteurs ON coNoSeq = AFNOCONDUCTEURS LEFT JOIN Fournisseurs ON foNoSeq = afNoFournisseur " & sGRP & " WHERE " & sREQ & Frm_Rapports.sReqPeriodeAF & " ORDER BY afDate DESC"
            FillDataGrid(dt_AF, sSQL_AF)

            'Affectation des données avec le rapport (DetailReport_AF)
            DetailReport_AF.DataSource = dt_AF

            If DetailReport_AF.RowCount > 0 Then
                bNADEtail = False
            End If

        Else
            DetailReport_AF.Visible = False
        End If

        'Creation de la requete du ds du DETAIL_PAN
        If Frm_Rapports.chkTD_PAN.Checked = True Then
            ' CoutPan sums the DetailEntretiens lines flagged deLieAUnePanne = 1 whose
            ' deNoEntretien holds panNoSeq. The same detail table therefore feeds both the
            ' Entretiens and Pannes costs, and that flag tells them apart.
            sSQL_PAN = "SELECT veNoSeq, panDateDebut, panDescription, panDateFin, panHreDebut, panHreFin,PANNBREHEUREARRET,panOdometre,panNoFacture,(SELECT SUM(deCoutUn * deQte) FROM DetailEntretiens WHERE deLieAUnePanne = 1 AND deNoEntretien = panNoSeq) AS CoutPan FROM Pannes JOIN Vehicules ON veNoSeq = panNoVehicule " & sGRP & " WHERE " & sREQ & Frm_Rapports.sReqPeriodePAN & " ORDER BY panDateDebut DESC"
            FillDataGrid(dt_PAN, sSQL_PAN)

            'Affectation des données avec le rapport (DetailReport_PAN)
            DetailReport_PAN.DataSource = dt_PAN

            If DetailReport_PAN.RowCount > 0 Then
                bNADEtail = False
            End If

        Else
            DetailReport_PAN.Visible = False
        End If

        'Creation de la requete du ds du DETAIL_PA
        If Frm_Rapports.chkTD_PA.Checked = True Then
            ' PneusAchat has no driver column, so only the supplier is left-joined.
            sSQL_PA = "SELECT veNoSeq, PADATE,paOdometre,PACOUT,paNoFacture,paQte,paModele,paMarque,paEntreposage,foNom FROM PneusAchat JOIN Vehicules ON veNoSeq = paNoVehicule LEFT JOIN Fournisseurs ON foNoSeq = paNoFournisseur " & sGRP & " WHERE " & sREQ & Frm_Rapports.sReqPeriodePA & " ORDER BY paDate DESC"
            FillDataGrid(dt_PA, sSQL_PA)

            'Affectation des données avec le rapport (DetailReport_PA)
            DetailReport_PA.DataSource = dt_PA

            If DetailReport_PA.RowCount > 0 Then
                bNADEtail = False
            End If

        Else
            DetailReport_PA.Visible = False
        End If

        'Creation de la requete du ds du DETAIL_PV
        If Frm_Rapports.chkTD_PV.Checked = True Then
            ' The column list comes from MLString.ml_string, which is given the literal text as a
            ' default. In that text, the CASE turns loModeCreationTransaction 1 or 2 into a label
            ' and leaves any other value null.
            sSQL_PV = "SELECT veNoSeq, " & MLString.ml_string(2401, "loDate, (CASE loModeCreationTransaction WHEN 1 THEN 'Manuellement' WHEN 2 THEN 'Automatiquement' END) AS TypeTransaction,LOMONTANT,LONOREF") & " FROM Locations JOIN Vehicules ON veNoSeq = loNoVehicule " & sGRP & " WHERE " & sREQ & Frm_Rapports.sReqPeriodePV & " ORDER BY loDate DESC"
            FillDataGrid(dt_PV, sSQL_PV)

            'Affectation des données avec le rapport (DetailReport_PV)
            DetailReport_PV.DataSource = dt_PV

            If DetailReport_PV.RowCount > 0 Then
                bNADEtail = False
            End If

        Else
            DetailReport_PV.Visible = False
        End If

        ' An unchecked box means summary layout: detail rows, section headers and per-section
        ' footers are hidden, and only the summary footers print totals.
        If Frm_Rapports.ChkAffDetailTD.Checked = False Then
            'Assigne la visibilite des "Detail items" selon le choix de tri de date (Executé tel que la SQL)
            DetailAF.Visible = False
            DetailPA.Visible = False
            DetailPAN.Visible = False
            DetailENT.Visible = False
            DetailPV.Visible = False
            DetailPE.Visible = False

            'Assigne la visibilite du "Header des sections" selon le choix de tri de date (Executé tel que la SQL)
            ReportHeaderAF.Visible = False
            ReportHeaderPV.Visible = False
            ReportHeaderENT.Visible = False
            ReportHeaderPA.Visible = False
            ReportHeaderPAN.Visible = False
            ReportHeaderPE.Visible = False

            'Assigne la visibilite des total de bas de groupe selon le choix de tri de date (Executé tel que la SQL)
            GroupFooterAF.Visible = False
            GroupFooterPV.Visible = False
            GroupFooterENT.Visible = False
            GroupFooterPA.Visible = False
            GroupFooterPAN.Visible = False
            GroupFooterPE.Visible = False

            LineHeaderSommaireVE.Visible = True

            GroupFooterSommaireENT.Visible = True
            GroupFooterSommairePV.Visible = True
            GroupFooterSommaireAF.Visible = True
            GroupFooterSommairePA.Visible = True
            GroupFooterSommairePAN.Visible = True
            GroupFooterSommairePE.Visible = True
            ' GroupFooterVE and GroupFooterSommaireVE swap visibility between the two layouts, so
            ' only one of the two vehicle footers prints per group.
            GroupFooterVE.Visible = False
            GroupFooterSommaireVE.Visible = True

        Else
            'Label separateur du description
            LineHeaderSommaireVE.Visible = False
            ' In detail layout, the header's summary line and total label are hidden as well.
            XrLine21.Visible = False
            XrLabel66.Visible = False
            lblCoutTotSommaireVE.Visible = False

            'Assigne la visibilite des total de bas de groupe selon le choix de tri de date (Executé tel que la SQL)
            GroupFooterSommaireENT.Visible = False
            GroupFooterSommairePV.Visible = False
            GroupFooterSommaireAF.Visible = False
            GroupFooterSommairePA.Visible = False
            GroupFooterSommairePAN.Visible = False
            GroupFooterSommairePE.Visible = False
            GroupFooterVE.Visible = True
            GroupFooterSommaireVE.Visible = False

        End If

        'Si aucun detail n'est trouve, assigne l'InVisibilite du nom du groupe
        If bNADEtail = True Then
            ' When no checked section returned a row, the group's name and summary line are
            ' hidden, so an empty group prints no header text.
            lblAffNomGroupe.Visible = False
            lblGroupe.Visible = False
            LineHeaderSommaireVE.Visible = False
            XrLabel66.Visible = False
            lblCoutTotSommaireVE.Visible = False
            XrLine21.Visible = False
        Else
            'S'il y a presence de detail, reste Visible le nom du groupe sauf si le rapport est en mode "AffDetail"
            lblAffNomGroupe.Visible = True
            lblGroupe.Visible = True

            ' The single-line If covers all four colon-separated statements, so they reappear only
            ' in summary layout and stay hidden in detail layout.
            If Frm_Rapports.ChkAffDetailTD.Checked = False Then LineHeaderSommaireVE.Visible = True : XrLabel66.Visible = True : lblCoutTotSommaireVE.Visible = True : XrLine21.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Runs before the report prints and zeroes the per-group and grand totals, so a second preview
    ''' or export does not carry sums over from an earlier run.
    ''' </summary>
    Private Sub xrVehiculesDepenses_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles Me.BeforePrint

        CoutTotSommairePE = 0
        CoutTotSommairePA = 0
        CoutTotSommairePAN = 0
        CoutTotSommaireENT = 0
        CoutTotSommairePV = 0
        CoutTotSommaireAF = 0

        CoutGrandTotSommairePE = 0
        CoutGrandTotSommairePA = 0
        CoutGrandTotSommairePAN = 0
        CoutGrandTotSommaireENT = 0
        CoutGrandTotSommairePV = 0
        CoutGrandTotSommaireAF = 0

    End Sub



    'AfterPrint

    Private Sub GroupSommaireAF_AfterPrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupFooterSommaireAF.AfterPrint
        ' After the AF summary footer prints, its summary result becomes this group's AF total and
        ' is added to the grand total, and the five handlers below do the same for their sections.
        ' The VE summary footer reads these fields, so it must print after the section footers of
        ' its group.
        CoutTotSommaireAF = CDbl(Me.lblCoutTotSommaireAF.Summary.GetResult)
        CoutGrandTotSommaireAF = CoutGrandTotSommaireAF + CoutTotSommaireAF
    End Sub
    Private Sub GroupSommairePV_AfterPrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupFooterSommairePV.AfterPrint
        CoutTotSommairePV = CDbl(lblCoutTotSommairePV.Summary.GetResult)
        CoutGrandTotSommairePV = CoutGrandTotSommairePV + CoutTotSommairePV
    End Sub
    Private Sub GroupSommairePA_AfterPrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupFooterSommairePA.AfterPrint
        CoutTotSommairePA = CDbl(lblCoutTotSommairePA.Summary.GetResult)
        CoutGrandTotSommairePA = CoutGrandTotSommairePA + CoutTotSommairePA
    End Sub

    Private Sub GroupSommairePE_AfterPrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupFooterSommairePE.AfterPrint
        CoutTotSommairePE = CDbl(lblCoutTotSommairePE.Summary.GetResult)
        CoutGrandTotSommairePE = CoutGrandTotSommairePE + CoutTotSommairePE
    End Sub

    Private Sub GroupSommairePAN_AfterPrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupFooterSommairePAN.AfterPrint
        CoutTotSommairePAN = CDbl(lblCoutTotSommairePAN.Summary.GetResult)
        CoutGrandTotSommairePAN = CoutGrandTotSommairePAN + CoutTotSommairePAN
    End Sub

    Private Sub GroupSommaireENT_AfterPrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupFooterSommaireENT.AfterPrint
        CoutTotSommaireENT = CDbl(lblCoutTotSommaireENT.Summary.GetResult)
        CoutGrandTotSommaireENT = CoutGrandTotSommaireENT + CoutTotSommaireENT
    End Sub

    'BeforePrint
    Private Sub GroupFooterSommaireVE_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles GroupFooterSommaireVE.BeforePrint


        Try
            ' Adds the six per-group totals: 120.50 + 300 plus four zeros gives 420.5, which "c"
            ' formats as currency in the current culture. Any exception is swallowed, and the
            ' label keeps its previous text.
            Me.lblCoutTotSommaireVE.Text = Format(CoutTotSommairePV + CoutTotSommairePAN + CoutTotSommairePA + CoutTotSommaireAF + CoutTotSommaireENT + CoutTotSommairePE, "c")
        Catch ex As Exception
        End Try

        ' After this reset, a section whose footer does not print in the next group contributes 0
        ' rather than the previous group's value. Grand totals are not reset here.
        CoutTotSommairePE = 0
        CoutTotSommairePA = 0
        CoutTotSommairePAN = 0
        CoutTotSommaireENT = 0
        CoutTotSommairePV = 0
        CoutTotSommaireAF = 0

    End Sub

End Class
