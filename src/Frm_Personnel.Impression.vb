Imports System.Data.OleDb
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraCharts
Imports DevExpress.XtraReports.UI
Imports DevExpress.Utils
Imports DevExpress.XtraCharts.Printing

Partial Public Class Frm_Personnel
    Inherits Form

    ''' <summary>
    ''' Produces one of ten personnel reports chosen by ListBox1.SelectedIndex, using four report
    ''' classes: indexes 0–2 use xrListePersonnel, 3–5 xrFicheDetailPersonnel, 6–7
    ''' xrVehiculesConduits and 8–9 xrAccidents. A first Select sets up grouping and captions. A
    ''' second Select binds the detail labels, builds the filters, loads a DataTable through
    ''' FillDataGrid and outputs the report. bShowOnly picks the preview (True) or the print dialog
    ''' (False); a True bAffPreviewFeuilleSeulement overrides both and renders the pages into the
    ''' form's PrintControl1.
    ''' </summary>
    Public Sub LanceImpression(ByVal bShowOnly As Boolean, Optional ByVal bAffPreviewFeuilleSeulement As Boolean = False)
        Dim sSql As String = "", sNomCIE As String, oReader As OleDbDataReader = Nothing
        ' One GroupField serves whichever report is chosen. Its FieldName is set in the first
        ' Select; it is attached to the group header there for indexes 0, 1, 3 and 4, but only in
        ' the second Select for 6 to 9. For indexes 2 and 5 it is never attached and keeps no
        ' field name, so those reports are not grouped.
        Dim xrGpField As DevExpress.XtraReports.UI.GroupField

        xrGpField = New DevExpress.XtraReports.UI.GroupField()

        sNomCIE = "" : oReader = Nothing
        ' All four reports are created on each call, but only the one matching the selected index
        ' is configured and shown, and dt receives only that report's rows.
        Dim dt As New DataTable(), oCR As New xrVehiculesConduits, oCRA As New xrAccidents _
            , oCRL As New xrListePersonnel, orCC As New xrFicheDetailPersonnel
        ' Nothing is produced unless the grid has rows, a report is selected and the reports tab
        ' is active; Or does not short-circuit, so all three conditions are evaluated every time.
        ' The exit comes before the wait cursor is set, so nothing needs restoring.
        If DataGridView1.Rows.Count <= 0 Or ListBox1.SelectedIndex = -1 Or Not TabControl1.SelectedTab.Name = "tpRapports" Then Exit Sub

        Me.Cursor = Cursors.WaitCursor

        'Verifier la reg pour le nom de l'entreprise
        sNomCIE = RetUneValeurDBase("rcCIEName", "ReglesCompil", "", "String", False)

        ' Grouping setup. The group label is bound to the column being grouped on; because Nothing
        ' is given as data source, the binding resolves against the report's DataSource assigned
        ' later. The caption beside it comes from ml_string, which takes a string number and a
        ' French default.
        Select Case ListBox1.SelectedIndex
            Case 0 'Liste des personnels (source Conducteurs)

                oCRL.lblGroupe.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Departement")})
                ' The FieldName is the column the report groups rows on, so it must match a column
                ' returned by the query below, here the Departement alias built from
                ' SF_Departement.
                xrGpField.FieldName = "Departement"

                oCRL.lblAffNomGroupe.Text = ml_string(1405, "Département :")

                'Dans Band.Controls
                oCRL.GroupHeader1.GroupFields.Add(xrGpField)
            Case 1 'Liste des personnels (source Conducteurs)

                oCRL.lblGroupe.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Fonction")})
                ' Fonction is not a table column but the CASE alias computed in the list query, so
                ' grouping here follows the derived label, e.g. all 'Conducteur' rows together.
                xrGpField.FieldName = "Fonction"

                oCRL.lblAffNomGroupe.Text = ml_string(1651, "Fonction :")

                'Dans Band.Controls
                oCRL.GroupHeader1.GroupFields.Add(xrGpField)
            Case 2 'Liste des personnels (source Conducteurs)
                ' Index 2 hides only the two group labels; oCRL's group header band itself stays
                ' visible, unlike index 5, which also hides orCC.GroupHeader1.
                oCRL.lblGroupe.Visible = False
                oCRL.lblAffNomGroupe.Visible = False
            Case 3 'Détail du personnel (source Conducteurs)

                orCC.lblGroupe.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Departement")})
                xrGpField.FieldName = "Departement"

                orCC.lblAffNomGroupe.Text = ml_string(1405, "Département :")

                'Dans Band.Controls
                orCC.GroupHeader1.GroupFields.Add(xrGpField)
            Case 4 'Détail du personnel (source Conducteurs)

                orCC.lblGroupe.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Fonction")})
                xrGpField.FieldName = "Fonction"

                orCC.lblAffNomGroupe.Text = ml_string(1651, "Fonction :")

                'Dans Band.Controls
                orCC.GroupHeader1.GroupFields.Add(xrGpField)
            Case 5 'Détail du personnel (source Conducteurs)
                orCC.lblGroupe.Visible = False
                orCC.lblAffNomGroupe.Visible = False
                ' Hiding GroupHeader1 as well removes the group band from the detail sheet, since
                ' no group field is attached for this index.
                orCC.GroupHeader1.Visible = False
            ' Indexes 6 and 7 mirror each other: grouping by Conducteur puts Vehicule in the
            ' per-row column, and grouping by Vehicule puts Conducteur there, with the column
            ' heading changed to match. Indexes 8 and 9 repeat the same pairing for accidents.
            Case 6 'Véhicules conduits par employés (source VehiculesConduits)

                oCR.lblGroupe.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Conducteur")})
                xrGpField.FieldName = "Conducteur"

                oCR.lblVehiculeOUConducteur.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Vehicule")})

                oCR.lblAffNomGroupe.Text = ml_string(1429, "Conducteur :")
                oCR.lblAffVehiculeOuConducteur.Text = ml_string(1718, "Véhicule")

            Case 7 'Employés conduisant des véhicules (source VehiculesConduits)

                oCR.lblGroupe.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Vehicule")})
                xrGpField.FieldName = "Vehicule"

                oCR.lblVehiculeOUConducteur.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Conducteur")})

                oCR.lblAffNomGroupe.Text = ml_string(1691, "Véhicule :")
                oCR.lblAffVehiculeOuConducteur.Text = ml_string(1399, "Conducteur")

            Case 8 'Accidents par personnel (source Accidents)

                oCRA.lblGroupe.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Conducteur")})
                xrGpField.FieldName = "Conducteur"

                oCRA.lblVehiculeOUConducteur.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Vehicule")})

                oCRA.lblAffNomGroupe.Text = ml_string(1429, "Conducteur :")
                oCRA.lblAffVehiculeOuConducteur.Text = ml_string(1718, "Véhicule")

            Case 9 'Accidents par véhicule (source Accidents)

                oCRA.lblGroupe.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Vehicule")})
                xrGpField.FieldName = "Vehicule"

                oCRA.lblVehiculeOUConducteur.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Conducteur")})

                oCRA.lblAffNomGroupe.Text = ml_string(1691, "Véhicule :")
                oCRA.lblAffVehiculeOuConducteur.Text = ml_string(1399, "Conducteur")

        End Select

        ' Second pass. The branch chosen by the same index binds the detail labels, builds the SQL
        ' filter fragments from the form's selections, runs the query and outputs the report. Each
        ' branch resets the cursor itself just before output.
        Select Case ListBox1.SelectedIndex
            Case 0, 1, 2 'Liste du personnel
                oCRL.lblEmploye.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Employe")})
                oCRL.lblFonction.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Fonction")})
                oCRL.lblDepartement.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Departement")})
                oCRL.lblPermis.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "coNoPermis")})
                oCRL.lblDateExpirePermis.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "CODATEEXPIREPERMIS")})
                ' "{0:d}" renders the expiry date as a short date in the current culture, without
                ' its time part.
                oCRL.lblDateExpirePermis.DataBindings(0).FormatString = "{0:d}"

                'Determiner l'ereur du filtre sur le personnel
                TrouverReqListeItem("coNoSeq", ml_string(2373, "Employé(s)"), DataGridView1, 7, 1, radbtnEmplTous.Checked, sReqEmpl, sTexteReqEmpl)

                'Titre du Rpt
                oCRL.lblHeader.Text = sNomCIE
                oCRL.lblFooter.Text = sNomCIE

                ' The base SELECT passes through ml_string(2374, …), so the string table may
                ' supply the query text, while the WHERE and ORDER BY are appended outside it.
                ' Fonction maps the two flags: 1/1 gives 'Conducteur et technicien', 1/0
                ' 'Conducteur', 0/1 'Technicien' and 0/0 'N/D'; any other flag value yields NULL.
                ' A missing department becomes 'N/D' through the LEFT JOIN. The always-true
                ' coNoSeq = coNoSeq lets sReqEmpl, set by the TrouverReqListeItem call above, be
                ' appended as is, so it must be empty or a fragment that can follow an existing
                ' condition.
                FillDataGrid(dt, ml_string(2374, "SELECT (coNumero || ' - ' || UPPER(coNom) || ', ' || coPrenom) AS Employe, (CASE coIsConducteur WHEN 1 THEN (CASE coIsTechnicien WHEN 1 THEN 'Conducteur et technicien' WHEN 0 THEN 'Conducteur' END) " _
                             & " WHEN 0 THEN (CASE coIsTechnicien WHEN 1 THEN 'Technicien' WHEN 0 THEN 'N/D' END) END) AS Fonction, (CASE WHEN sdeDescription IS NULL THEN 'N/D' ELSE sdeDescription END) AS Departement,coNoPermis,CODATEEXPIREPERMIS" _
                             & " FROM Conducteurs" _
                             & " LEFT JOIN SF_Departement ON sdeNoSeq = coNoSF_Departement " _
                             & " ") _
                             & " WHERE coNoSeq = coNoSeq " & sReqEmpl _
                             & " ORDER BY coNom, coPrenom")

                ' The data source is assigned after all bindings are declared. The bindings above
                ' name only columns, so each name they use must be a column returned by this
                ' query.
                oCRL.DataSource = dt

                Me.Cursor = Cursors.Default
                ' Output mode: the print dialog when bShowOnly is False and the preview window
                ' when it is True, unless bAffPreviewFeuilleSeulement sends the pages to the
                ' embedded PrintControl1.
                If Not bAffPreviewFeuilleSeulement Then
                    If Not bShowOnly Then
                        oCRL.PrintDialog()
                    Else
                        oCRL.ShowPreview()
                    End If
                Else
                    ' The printing system is handed to PrintControl1 before CreateDocument, so the
                    ' generated pages land in that control. The integer 15, cast to
                    ' PrintingSystemCommand, is then executed on it. Every branch ends with these
                    ' same three steps.
                    PrintControl1.PrintingSystem = oCRL.PrintingSystem
                    oCRL.CreateDocument()
                    PrintControl1.ExecCommand(CType(15, PrintingSystemCommand))
                End If
            Case 3, 4, 5 'Info du personnel
                ' The detail sheet binds most labels to raw Conducteurs columns; those names are
                ' available only because the query below selects Conducteurs.*.
                orCC.lblNumero.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "coNumero")})
                orCC.lblFonction.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Fonction")})
                orCC.lblDepartement.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Departement")})
                orCC.lblNoPermis.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "coNoPermis")})
                orCC.lblDateExpirePermis.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "CODATEEXPIREPERMIS")})
                orCC.lblDateExpirePermis.DataBindings(0).FormatString = "{0:d}"
                orCC.lblAdresse.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "coAdresse")})
                orCC.lblCodePostal.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "coCodePostal")})
                orCC.lblCourriel.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "coEmail")})
                orCC.lblDateExpireExamSante.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "CODATEEXPIREEXAMENSANTE")})
                orCC.lblDateExpireExamSante.DataBindings(0).FormatString = "{0:d}"
                orCC.lblDepartement.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Departement")})
                orCC.lblDescrTel1.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "CODESCRTEL1")})
                orCC.lblDescrTel2.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "CODESCRTEL2")})
                orCC.lblEmbaucheLe.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "CODATEEMBAUCHE")})
                orCC.lblEmbaucheLe.DataBindings(0).FormatString = "{0:d}"
                orCC.lblNoExamSante.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "coRefExamenSante")})
                orCC.lblNom.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "coNom")})
                orCC.lblPrenom.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "coPrenom")})
                orCC.lblPays.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "coPays")})
                orCC.lblProvEtat.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "coEtatProvince")})
                orCC.lblTauxHoraireCoutant.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "COSALCOUTANT")})
                ' "{0:c}" shows the hourly cost as currency in the current culture.
                orCC.lblTauxHoraireCoutant.DataBindings(0).FormatString = "{0:c}"
                orCC.lblTel1.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "coTel1")})
                orCC.lblTel2.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "coTel2")})
                orCC.lblUrgences.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "COINFOCONTACTURGENCE")})
                orCC.lblVille.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "coVille")})

                ' The picture box takes its image location from the COPHOTO column through its
                ' ImageUrl property, not from image data stored in the row.
                orCC.XrPictureBox1.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("ImageUrl", Nothing, "COPHOTO")})


                'Determiner l'ereur du filtre sur le personnel
                TrouverReqListeItem("coNoSeq", ml_string(2373, "Employé(s)"), DataGridView1, 7, 1, radbtnEmplTous.Checked, sReqEmpl, sTexteReqEmpl)

                'Titre du Rpt
                orCC.lblHeader.Text = sNomCIE
                orCC.lblFooter.Text = sNomCIE

                ' Same Fonction and Departement derivations as the list query, taken from string
                ' 2375, with Conducteurs.* added so every bound co column exists. The employee
                ' filter is again appended after the always-true condition.
                FillDataGrid(dt, ml_string(2375, "SELECT Conducteurs.*, (coNumero || ' - ' || UPPER(coNom) || ', ' || coPrenom) AS Employe, (CASE coIsConducteur WHEN 1 THEN (CASE coIsTechnicien WHEN 1 THEN 'Conducteur et technicien' WHEN 0 THEN 'Conducteur' END) " _
                             & " WHEN 0 THEN (CASE coIsTechnicien WHEN 1 THEN 'Technicien' WHEN 0 THEN 'N/D' END) END) AS Fonction, (CASE WHEN sdeDescription IS NULL THEN 'N/D' ELSE sdeDescription END) AS Departement" _
                             & " FROM Conducteurs" _
                             & " LEFT JOIN SF_Departement ON sdeNoSeq = coNoSF_Departement " _
                             & " ") _
                             & " WHERE coNoSeq = coNoSeq " & sReqEmpl _
                             & " ORDER BY coNom, coPrenom")

                orCC.DataSource = dt

                Me.Cursor = Cursors.Default
                If Not bAffPreviewFeuilleSeulement Then
                    If Not bShowOnly Then
                        orCC.PrintDialog()
                    Else
                        orCC.ShowPreview()
                    End If
                Else
                    PrintControl1.PrintingSystem = orCC.PrintingSystem
                    orCC.CreateDocument()
                    PrintControl1.ExecCommand(CType(15, PrintingSystemCommand))
                End If

            Case 6, 7 'Véhicules conduits par employés

                ' For indexes 6 and 7, the shared group field named in the first Select is
                ' attached only here, to oCR's group header.
                oCR.GroupHeader1.GroupFields.Add(xrGpField)

                oCR.lblDateDebut.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "vcDateDebut")})
                oCR.lblDateDebut.DataBindings(0).FormatString = "{0:d}"
                oCR.lblDateFin.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "vcDateFin")})
                oCR.lblDateFin.DataBindings(0).FormatString = "{0:d}"

                oCR.lblHreDebut.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "vcHreDebut")})
                ' "{0:t}" keeps only the short time of the start and end hours.
                oCR.lblHreDebut.DataBindings(0).FormatString = "{0:t}"
                oCR.lblHreFin.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "vcHreFin")})
                oCR.lblHreFin.DataBindings(0).FormatString = "{0:t}"
                oCR.lblNote.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "vcNote")})

                'Determiner l'erreur du filtre sur la période
                TrouverReqPeriode("vcDateDebut", sReqPeriode, sTexteReqPeriodeEmpl, iPerSelectionnee _
                                      , dtpPerDebut.Value, dtpPerFin.Value, CInt(Val(cmbPerAnnee.Text)), CInt(Val(cmbPerMois.Text)), CInt(Val(cmbPerMoisAnnee.Text)), "vcDateFin")


                'Determiner l'ereur du filtre sur le personnel
                TrouverReqListeItem("coNoSeq", ml_string(2373, "Employé(s)"), DataGridView1, 7, 1, radbtnEmplTous.Checked, sReqEmpl, sTexteReqEmpl)

                ' sTexteReqEmpl and sTexteReqPeriodeEmpl come from the two calls above and are
                ' printed as the report's criteria. The period call receives iPerSelectionnee,
                ' both date pickers and the three combo boxes, with vcDateDebut as its date column
                ' and vcDateFin as a second column. Val turns non-numeric combo text into 0 before
                ' CInt, so an empty year gives 0 rather than an error.
                oCR.lblCritEmployes.Text = sTexteReqEmpl
                oCR.lblCritPeriode.Text = sTexteReqPeriodeEmpl

                oCR.lblHeader.Text = sNomCIE
                oCR.lblFooter.Text = sNomCIE

                ' sWhere2 holds the ORDER BY, not a WHERE clause. Index 6 sorts by driver name,
                ' then start date. Index 7 sorts by vehicle number: with gbTrierVENumeriquement
                ' set, "9" and "10" come out 9 then 10; otherwise they compare as text, so "10"
                ' precedes "9", and UPPER makes that text order ignore case.
                Dim sWhere2 As String = ""
                If ListBox1.SelectedIndex = 6 Then
                    sWhere2 = " ORDER BY coNom, coPrenom, vcDateDebut"
                ElseIf ListBox1.SelectedIndex = 7 Then
                    If gbTrierVENumeriquement Then
                        sWhere2 = " ORDER BY CAST(veNumero2 AS NUMERIC), vcDateDebut"
                    Else
                        sWhere2 = " ORDER BY UPPER(veNumero2), vcDateDebut"
                    End If
                End If

                ' The inner joins keep only assignments whose driver and vehicle rows exist. The
                ' fragments follow the always-true vcNoSeq = vcNoSeq in a fixed order: employee
                ' filter, period filter, then the sort. Unlike the personnel queries, this text
                ' does not go through ml_string.
                FillDataGrid(dt, "SELECT (veNumero2 || ' - ' || veFabricant || '/' || veModele || '/' || veAnneeFabrication || '/' || veImmatriculation) AS Vehicule, (coNumero || ' - ' || UPPER(coNom) || ', ' || coPrenom) AS Conducteur, vcDateDebut, vcDateFin,vcHreDebut,vcHreFin, vcNote FROM VehiculesConduits" _
                             & " JOIN Conducteurs ON vcNoConducteur = coNoSeq" _
                             & " JOIN Vehicules ON vcNoVehicule = veNoSeq" _
                             & " WHERE vcNoSeq = vcNoSeq " & sReqEmpl & sReqPeriode & sWhere2)

                oCR.DataSource = dt

                Me.Cursor = Cursors.Default
                If Not bAffPreviewFeuilleSeulement Then
                    If Not bShowOnly Then
                        oCR.PrintDialog()
                    Else
                        oCR.ShowPreview()
                    End If
                Else
                    PrintControl1.PrintingSystem = oCR.PrintingSystem
                    oCR.CreateDocument()
                    PrintControl1.ExecCommand(CType(15, PrintingSystemCommand))
                End If
            Case 8, 9 'Accidents
                ' Accidents follow the same pattern as 6 and 7: the group field named in the first
                ' Select is attached here, then date, reference and note are bound.
                oCRA.GroupHeader1.GroupFields.Add(xrGpField)

                oCRA.lblDate.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "acDate")})

                oCRA.lblDate.DataBindings(0).FormatString = "{0:d}"
                oCRA.lblRef.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "acRef1")})

                oCRA.lblNote.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "acNote")})


                'Determiner l'erreur du filtre sur la période
                TrouverReqPeriode("acDate", sReqPeriode, sTexteReqPeriodeEmpl, iPerSelectionnee _
                                      , dtpPerDebut.Value, dtpPerFin.Value, CInt(Val(cmbPerAnnee.Text)), CInt(Val(cmbPerMois.Text)), CInt(Val(cmbPerMoisAnnee.Text)), "")


                'Determiner l'ereur du filtre sur le personnel
                TrouverReqListeItem("coNoSeq", ml_string(2373, "Employé(s)"), DataGridView1, 7, 1, radbtnEmplTous.Checked, sReqEmpl, sTexteReqEmpl)

                ' For accidents the period call gets only acDate, with an empty second column, and
                ' runs before the employee filter. Both readable texts are printed as criteria, as
                ' for vehicle assignments.
                oCRA.lblCritEmployes.Text = sTexteReqEmpl
                oCRA.lblCritPeriode.Text = sTexteReqPeriodeEmpl

                oCRA.lblHeader.Text = sNomCIE
                oCRA.lblFooter.Text = sNomCIE

                ' No ORDER BY is appended here, unlike the assignments query, so any ordering
                ' comes from the report's grouping rather than from the SQL. The joins and the
                ' always-true acNoSeq condition follow the same rules as the query above.
                FillDataGrid(dt, "SELECT (veNumero2 || ' - ' || veFabricant || '/' || veModele || '/' || veAnneeFabrication || '/' || veImmatriculation) AS Vehicule, (coNumero || ' - ' || UPPER(coNom) || ', ' || coPrenom) AS Conducteur, acDate, acRef1,acNote FROM Accidents" _
                             & " JOIN Conducteurs ON acNoConducteur = coNoSeq" _
                             & " JOIN Vehicules ON acNoVehicule = veNoSeq" _
                             & " WHERE acNoSeq = acNoSeq " & sReqEmpl & sReqPeriode)

                oCRA.DataSource = dt

                Me.Cursor = Cursors.Default
                If Not bAffPreviewFeuilleSeulement Then
                    If Not bShowOnly Then
                        oCRA.PrintDialog()
                    Else
                        oCRA.ShowPreview()
                    End If
                Else
                    PrintControl1.PrintingSystem = oCRA.PrintingSystem
                    oCRA.CreateDocument()
                    PrintControl1.ExecCommand(CType(15, PrintingSystemCommand))
                End If
        End Select

    End Sub

End Class
