' Builds and outputs the cost-per-distance report for one vehicle as a partial piece of the
' reports form. The period radio buttons and combos produce a date filter, and the odometer
' readings inside it give the first and last dates and the distance travelled. Cost totals for
' each category are summed between those two dates and divided by the distance. The results fill
' the labels of an xrCK report. That report is then printed, previewed, or rendered into
' PrintControl2.
Imports System.Data.OleDb
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraCharts
Imports TenTec.Windows.iGridLib
Imports System.Drawing.Printing

Partial Public Class Frm_Rapports
    Inherits System.Windows.Forms.Form

#Region "Constantes"

#End Region

#Region "Cout Km"

    ''' <summary>
    ''' bShowOnly picks preview over the print dialog. bAffPreviewFeuilleSeulement takes precedence
    ''' over it and sends the document to PrintControl2 instead.
    ''' </summary>
    Public Sub LanceImpressionCK(ByVal NoVehicule As Integer, ByVal bShowOnly As Boolean, Optional ByVal bAffPreviewFeuilleSeulement As Boolean = False)
        Dim NomFabricant As String = "", sNomCiePrinc As String = ""
        Dim rs As OleDbDataReader = Nothing
        Dim iTypePeriode, iDiffJours, iNbRelevOdo, iDistParcourue As Integer
        Dim _coutPlein, _coutKm, coutEntKm, coutAfKm, coutPneuAchatKm, coutPanneKm, coutTotalKm As Double
        Dim DateDebutPeriode, DateFinPeriode As Date
        Dim MinOdo, MaxOdo As Integer
        Dim coutTotalPlein, coutTotalEntretien, coutTotalAutreFrais As Double
        Dim coutTotalPneuAchat, coutTotalPanne, _dGrandTotal As Double
        Dim coutTotalEssence, dQteLitres As Double
        Dim dtLequel As New DataTable
        Dim dtTypePneuENT As New DataTable
        Dim oXrRapp As New xrCK
        Dim tmpOrderBy As String = ""
        Dim tmpPeriodeTitre As String = ""
        ' The unit text for this vehicle's odometer is appended to every label that mentions
        ' distance, so units stay consistent across the report.
        Dim sAffUnitesOdoVehic As String = RetStrTypeOdometre(NoVehicule)

        sNomCiePrinc = RetUneValeurDBase("rcCIEName", "ReglesCompil", "", "String", False)
        oXrRapp.lblHeader.Text = sNomCiePrinc

        'Period Selection
        Dim TypeDatePeriode As Integer
        ' If no radio button is checked, TypeDatePeriode stays 0 and is passed on as is.
        If RadBtnPerAnneeCK.Checked Then
            TypeDatePeriode = 1
        ElseIf RadBtnPerMoisCK.Checked Then
            TypeDatePeriode = 2
        ElseIf RadBtnPerPeriodeCK.Checked Then
            TypeDatePeriode = 3
        ElseIf RadBtnPerTousCK.Checked Then
            TypeDatePeriode = 4
        End If
        ' tmpOrderBy and tmpPeriodeTitre are passed in here and then used as the date clause
        ' appended to each ReleveOdometre query and as the period title label.
        TrouverReqPeriode("roDate", tmpOrderBy, tmpPeriodeTitre, _
                            TypeDatePeriode, _
                            dtpPerDebutCK.Value, dtpPerFinCK.Value, CInt(Val(cmbPerAnneeCK.Text)), CInt(Val(cmbPerMoisCK.Text)), CInt(Val(cmbPerMoisAnneeCK.Text)), "")

        'Troouver premier relevé d'odomètre
        DateDebutPeriode = CDate(RetUneValeurDBase("roDate", "ReleveOdometre", "WHERE roOdometre = (SELECT MIN(roOdometre) FROM ReleveOdometre WHERE roNovehicule = " & NoVehicule.ToString & tmpOrderBy & ") AND roNovehicule = " & NoVehicule.ToString & tmpOrderBy, "DATE", False))
        'Troouver dernier relevé d'odomètre
        DateFinPeriode = CDate(RetUneValeurDBase("roDate", "ReleveOdometre", "WHERE roOdometre = (SELECT MAX(roOdometre) FROM ReleveOdometre WHERE roNovehicule = " & NoVehicule.ToString & tmpOrderBy & ") AND roNovehicule = " & NoVehicule.ToString & tmpOrderBy, "DATE", False))
        'trouver premier et dernier Odomètres (PLUS PETITE ET GRANDE VALEURS)
        MinOdo = CInt(RetUneValeurDBase("MIN(roOdometre)", "ReleveOdometre", "WHERE roNovehicule = " & NoVehicule.ToString & tmpOrderBy, "INT", False))
        ' Distance is derived from the smallest and largest readings, not from their dates. With
        ' readings of 10,000 and 12,500, the distance is 2,500.
        MaxOdo = CInt(RetUneValeurDBase("MAX(roOdometre)", "ReleveOdometre", "WHERE roNovehicule = " & NoVehicule.ToString & tmpOrderBy, "INT", False))
        iNbRelevOdo = CInt(RetUneValeurDBase("COUNT(roOdometre)", "ReleveOdometre", "WHERE roNovehicule = " & NoVehicule.ToString & tmpOrderBy, "INT", False))
        ' The start and end dates above come from the readings holding the minimum and maximum
        ' odometer values. All cost sums below are bounded by those dates rather than by the raw
        ' selected period.
        iDistParcourue = MaxOdo - MinOdo

        'trouver nombre de jours dans la période
        iDiffJours = CInt(DateDiff(DateInterval.Day, DateDebutPeriode, DateFinPeriode))

        ' A single reading cannot give a distance. The report is hidden and an empty document goes
        ' to PrintControl2 before leaving.
        If iNbRelevOdo <= 1 Then 'Pas de calcul car il faut AU MOINS 2 relevés d'odomètres pour faire fonctionner ce rapport, tout est égal à 0 ici
            oXrRapp.Visible = False

            PrintControl2.PrintingSystem = oXrRapp.PrintingSystem
            oXrRapp.CreateDocument()

            PrintControl2.ExecCommand(CType(15, PrintingSystemCommand))
            Exit Sub

        End If
        ' This second exit keeps the per-distance divisions below from dividing by zero when all
        ' readings carry the same value.
        If iDistParcourue = 0 Then 'Pas de calcul
            oXrRapp.Visible = False

            PrintControl2.PrintingSystem = oXrRapp.PrintingSystem
            oXrRapp.CreateDocument()

            PrintControl2.ExecCommand(CType(15, PrintingSystemCommand))
            Exit Sub
        End If

        'Trouver les coûts TOTAUX DE CHAQUE TYPE
        coutTotalEssence = CDbl(RetUneValeurDBase("SUM(loMontant)", "Locations", "WHERE loNoVehicule = " & NoVehicule.ToString & " AND loDate BETWEEN " & FormatDateDBase(DateDebutPeriode, "d") & " AND " & FormatDateDBase(DateFinPeriode, "d"), "DOUBLE", False))
        ' Each category is summed over the inclusive BETWEEN range of the first and last reading
        ' dates for this vehicle only.
        coutTotalPlein = CDbl(RetUneValeurDBase("SUM(peCout)", "PleinsEssence", "WHERE peNoVehicule = " & NoVehicule.ToString & " AND peDate BETWEEN " & FormatDateDBase(DateDebutPeriode, "d") & " AND " & FormatDateDBase(DateFinPeriode, "d"), "DOUBLE", False))
        coutTotalPneuAchat = CDbl(RetUneValeurDBase("SUM(paCout)", "PneusAchat", "WHERE paNoVehicule = " & NoVehicule.ToString & " AND paDate BETWEEN " & FormatDateDBase(DateDebutPeriode, "d") & " AND " & FormatDateDBase(DateFinPeriode, "d"), "DOUBLE", False))
        coutTotalAutreFrais = CDbl(RetUneValeurDBase("SUM(afCout)", "AutresFrais", "WHERE afNoVehicule = " & NoVehicule.ToString & " AND afDate BETWEEN " & FormatDateDBase(DateDebutPeriode, "d") & " AND " & FormatDateDBase(DateFinPeriode, "d"), "DOUBLE", False))
        ' Only detail lines tied to neither a work order nor a breakdown count as maintenance.
        ' This keeps breakdown lines out of this total.
        coutTotalEntretien = CDbl(RetUneValeurDBase("SUM(deQte * deCoutUn)", "Entretiens JOIN DetailEntretiens ON DENOENTRETIEN = entNoSeq", "WHERE deLieAUnWorkOrder = 0 AND DELIEAUNEPANNE = 0 AND entNoVehicule = " & NoVehicule.ToString & " AND entDate BETWEEN " & FormatDateDBase(DateDebutPeriode, "d") & " AND " & FormatDateDBase(DateFinPeriode, "d"), "DOUBLE", False))
        ' Breakdown costs use the same detail table but keep only lines flagged as breakdown,
        ' dated by the breakdown start date.
        coutTotalPanne = CDbl(RetUneValeurDBase("SUM(deQte * deCoutUn)", "Pannes JOIN DetailEntretiens ON DENOENTRETIEN = panNoSeq", "WHERE DELIEAUNEPANNE = 1 AND panNoVehicule = " & NoVehicule.ToString & " AND PANDATEDEBUT BETWEEN " & FormatDateDBase(DateDebutPeriode, "d") & " AND " & FormatDateDBase(DateFinPeriode, "d"), "DOUBLE", False))

        ' Categories the user unchecked are zeroed before the grand total, so the total and cost
        ' per distance cover checked categories only.
        If chkTD_PV_CK.Checked = False Then
            coutTotalEssence = 0
        End If
        If chkTD_PA_CK.Checked = False Then
            coutTotalPneuAchat = 0
        End If
        If chkTD_PAN_CK.Checked = False Then
            coutTotalPanne = 0
        End If
        If chkTD_AF_CK.Checked = False Then
            coutTotalAutreFrais = 0
        End If
        If chkTD_ENT_CK.Checked = False Then
            coutTotalEntretien = 0
        End If
        If chkTD_PE_CK.Checked = False Then
            coutTotalPlein = 0
        End If

        ' Litres are summed whatever the fuel checkbox state, so consumption figures appear even
        ' when fuel costs are excluded.
        _dGrandTotal = coutTotalEssence + coutTotalPlein + coutTotalEntretien + coutTotalPneuAchat + coutTotalAutreFrais + coutTotalPanne
        'trouver total QTÉ LITRES
        dQteLitres = CDbl(RetUneValeurDBase("SUM(peQte)", "PleinsEssence", "WHERE peNoVehicule = " & NoVehicule.ToString & " AND peDate BETWEEN " & FormatDateDBase(DateDebutPeriode, "d") & " AND " & FormatDateDBase(DateFinPeriode, "d"), "DOUBLE", False))

        'Calcul des coûts au km
        _coutKm = coutTotalEssence / iDistParcourue
        ' Each per-distance cost is the category total divided by iDistParcourue. For example, 500
        ' over 2,500 gives 0.20 per unit.
        _coutPlein = coutTotalPlein / iDistParcourue
        coutEntKm = coutTotalEntretien / iDistParcourue
        coutAfKm = coutTotalAutreFrais / iDistParcourue
        coutPneuAchatKm = coutTotalPneuAchat / iDistParcourue
        coutPanneKm = coutTotalPanne / iDistParcourue
        coutTotalKm = _dGrandTotal / iDistParcourue
        iDiffJours = CInt(DateDiff(DateInterval.Day, DateDebutPeriode, DateFinPeriode))

        ' Resource text is joined with the unit strings. The distance labels close a parenthesis
        ' that the resource text opens.
        oXrRapp.lblAffCoutKm.Text = My.Resources.Coût & sAffUnitesOdoVehic
        oXrRapp.lblAffDistParcourue1.Text = My.Resources.Distance_parcourue_dans_la_pér & sAffUnitesOdoVehic & ") :"
        oXrRapp.lblAffDistParcourue2.Text = My.Resources.Dist_parcourue & sAffUnitesOdoVehic & ") :"
        oXrRapp.lblAffQteConsomm.Text = My.Resources.Qté & gsUniteVol & ")"
        oXrRapp.lblPeriode.Text = tmpPeriodeTitre
        ' The vehicle line joins make, model, year and registration with '/' using the SQL ||
        ' concatenation operator.
        oXrRapp.lblVehicule.Text = RetUneValeurDBase("(veFabricant || '/' || veModele || '/' || veAnneeFabrication || '/' || veImmatriculation)", "Vehicules", "WHERE veNoSeq = " & NoVehicule.ToString, "STRING", False)
        'Affichage des périodes SEULEMENT de la date min d'odomètre et date max
        oXrRapp.lblDate1.Text = String.Format("{0:d}", DateDebutPeriode)
        oXrRapp.lblDate2.Text = String.Format("{0:d}", DateFinPeriode)
        ' Unchecked categories show N/A rather than the zero they were forced to, so an excluded
        ' cost is not read as a real zero.
        If chkTD_PV_CK.Checked = True Then
            oXrRapp.lblCoutTotalPV.Text = String.Format("{0:c}", coutTotalEssence)
            oXrRapp.lblCoutKmPV.Text = String.Format("{0:c}", _coutKm)
        Else
            oXrRapp.lblCoutTotalPV.Text = "N/A"
            oXrRapp.lblCoutKmPV.Text = "N/A"
        End If
        If chkTD_PE_CK.Checked = True Then
            oXrRapp.lblCoutTotalPE.Text = String.Format("{0:c}", coutTotalPlein)
            oXrRapp.lblCoutKmPE.Text = String.Format("{0:c}", _coutPlein)
        Else
            oXrRapp.lblCoutTotalPE.Text = "N/A"
            oXrRapp.lblCoutKmPE.Text = "N/A"
        End If
        If chkTD_PA_CK.Checked = True Then
            oXrRapp.lblCoutTotalPA.Text = String.Format("{0:c}", coutTotalPneuAchat)
            oXrRapp.lblCoutKmPA.Text = String.Format("{0:c}", coutPneuAchatKm)
        Else
            oXrRapp.lblCoutTotalPA.Text = "N/A"
            oXrRapp.lblCoutKmPA.Text = "N/A"
        End If

        If chkTD_PAN_CK.Checked = True Then
            oXrRapp.lblCoutTotalPAN.Text = String.Format("{0:c}", coutTotalPanne)
            oXrRapp.lblCoutKmPAN.Text = String.Format("{0:c}", coutPanneKm)
        Else
            oXrRapp.lblCoutTotalPAN.Text = "N/A"
            oXrRapp.lblCoutKmPAN.Text = "N/A"
        End If
        If chkTD_AF_CK.Checked = True Then
            oXrRapp.lblCoutTotalAF.Text = String.Format("{0:c}", coutTotalAutreFrais)
            oXrRapp.lblCoutKmAF.Text = String.Format("{0:c}", coutAfKm)
        Else
            oXrRapp.lblCoutTotalAF.Text = "N/A"
            oXrRapp.lblCoutKmAF.Text = "N/A"
        End If
        If chkTD_ENT_CK.Checked = True Then
            oXrRapp.lblCoutTotalENT.Text = String.Format("{0:c}", coutTotalEntretien)
            oXrRapp.lblCoutKmENT.Text = String.Format("{0:c}", coutEntKm)
        Else
            oXrRapp.lblCoutTotalENT.Text = "N/A"
            oXrRapp.lblCoutKmENT.Text = "N/A"
        End If
        ' The total row is always filled, even when every category is unchecked; in that case it
        ' shows zero.
        oXrRapp.lblCoutTotalTOT.Text = String.Format("{0:c}", _dGrandTotal)
        oXrRapp.lblCoutKmTOT.Text = String.Format("{0:c}", coutTotalKm)
        oXrRapp.lblDistanceParcourue.Text = String.Format("{0:n0}", iDistParcourue)
        oXrRapp.lblDistanceParcourue2.Text = String.Format("{0:n0}", iDistParcourue)
        oXrRapp.lblQteConsomm.Text = String.Format("{0:n2}", dQteLitres)
        ' Volume per 100 distance units is litres × 100 / distance, so 200 over 2,500 gives 8.00.
        ' The earlier exit guarantees a nonzero divisor.
        oXrRapp.lblConsomm1.Text = String.Format("{0:n2}", (dQteLitres * 100 / iDistParcourue)) & " " & gsUniteVol & "/100 " & sAffUnitesOdoVehic
        ' The inverse ratio divides by the litres, so it is replaced by N/A when no fill-ups were
        ' recorded. Otherwise 2,500 / 200 gives 12.500 distance units per volume unit.
        If dQteLitres = 0 Then
            oXrRapp.lblConsomm2.Text = "N/A"
        Else
            oXrRapp.lblConsomm2.Text = String.Format("{0:n3}", (iDistParcourue / dQteLitres)) & " " & sAffUnitesOdoVehic & "/" & gsUniteVol
        End If


        ' Three outputs are possible: the print dialog, a standalone preview, or rendering inside
        ' the form's PrintControl2.
        If Not bAffPreviewFeuilleSeulement Then
            'Appel à la méthode DevExpress pour imprimer directement le rapport
            If Not bShowOnly Then
                oXrRapp.PrintDialog()
            Else
                oXrRapp.ShowPreview()
            End If
        Else
            ' The PrintingSystem must be bound to the control before CreateDocument so the
            ' generated pages appear in that control; the same sequence is used by both early
            ' exits.
            PrintControl2.PrintingSystem = oXrRapp.PrintingSystem
            oXrRapp.CreateDocument()

            PrintControl2.ExecCommand(CType(15, PrintingSystemCommand))

            Exit Sub
        End If

    End Sub

#End Region

End Class
