' Builds a cost-per-kilogram report for one vehicle and connects the report tab's buttons,
' checkboxes and period radio buttons to it and to the other report routines. TrouverReqPeriode
' turns the chosen period into filter text. The first and last delivery dates and the delivered
' weight are then read from Livraisons, and each cost table is summed between those two dates.
' Unchecked cost categories are set to zero before the total and the per-kilogram values are
' computed and written into the xrCKG labels. The checkbox, radio button and list selection
' handlers return early until bFormLoadFini is set, and the vehicle-based reports use
' NoSeqEnCours.
#Region " Imports "
Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports DevExpress.XtraPrinting
#End Region

Partial Public Class Frm_Rapports
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' NoVehicule selects the vehicle. bShowOnly chooses a preview over the print dialog. When
    ''' bAffPreviewFeuilleSeulement is True, it overrides both and renders the report into the
    ''' embedded PrintControlCoutKg, which the checkbox and radio button handlers below use to
    ''' refresh the tab live.
    ''' </summary>
    Public Sub LanceImpressionCKG(ByVal NoVehicule As Integer, ByVal bShowOnly As Boolean, Optional ByVal bAffPreviewFeuilleSeulement As Boolean = False)
        Dim liPeriode, liWhere, strTypeOdom As String
        Dim dPoidsTotalLivre As Double
        Dim dQteConsomm As Double
        Dim dCoutTotPV As Double
        Dim dCoutTotPE As Double
        Dim dCoutTotENT As Double
        Dim dCoutTotAF As Double
        Dim dCoutTotPA As Double
        Dim dCoutTotPAN As Double
        Dim dCoutTOT As Double

        Dim dCoutKgPV As Double
        Dim dCoutKgPE As Double
        Dim dCoutKgENT2 As Double
        Dim dCoutKgAF As Double
        Dim dCoutKgPA As Double
        Dim dCoutKgPAN As Double
        Dim dCoutKgTOT As Double


        Dim dtDateDebut, dtDateFin As DateTime
        Dim odrl As OleDbDataReader = Nothing
        Dim iNbJours, iTypePeriode As Integer
        Dim iNbEntretiens As Integer
        Dim iQteLivreTotKg As Integer

        Dim xtraRpt As xrCKG
        Dim sNomCie As String = ""
        Dim sPeriodeDates As String = ""

        Dim lsSelect, lsFrom As String
        Dim MyTable As DataTable = New DataTable()
        Dim dt As DataTable = New DataTable()

        xtraRpt = New xrCKG
        liPeriode = ""
        liWhere = ""
        strTypeOdom = RetStrTypeOdometre(NoVehicule)

        'Récup nom compagnie
        sNomCie = RetUneValeurDBase("rcCIEName", "ReglesCompil", "", "String", False)
        xtraRpt.lblHeader.Text = sNomCie

        ' Maps the checked period radio button to the type code 1 to 4 that is passed to
        ' TrouverReqPeriode; if no button is checked, the Integer stays at 0.
        If RadBtnPerAnneeCKG.Checked Then
            iTypePeriode = 1
        ElseIf RadBtnPerMoisCKG.Checked Then
            iTypePeriode = 2
        ElseIf RadBtnPerPeriodeCKG.Checked Then
            iTypePeriode = 3
        ElseIf RadBtnPerTousCKG.Checked Then
            iTypePeriode = 4
        End If

        ' RefreshGroupBoxPeriodeCKG enables only the inputs that match the chosen period, but all
        ' five values are passed every time. Val turns empty or non-numeric combo text into 0. The
        ' resulting liPeriode is appended to the delivery WHERE clauses below, and liWhere becomes
        ' the period label on the report.
        Call TrouverReqPeriode("liDate", liPeriode, liWhere, iTypePeriode, dtpPerDebutCKG.Value, _
          dtpPerFinCKG.Value, Val(cmbPerAnneeCKG.Text), Val(cmbPerMoisCKG.Text), Val(cmbPerMoisAnneeCKG.Text), "")

        ' The report's date range runs from the first to the last delivery inside the period, not
        ' to the period bounds, and every cost sum below uses this narrower range. Example: a
        ' yearly period with deliveries on 3 March and 20 November leaves out fuel bought in
        ' January.
        dtDateDebut = RetUneValeurDBase("MIN(liDate)", "Livraisons", _
            "WHERE liNovehicule = " & NoVehicule.ToString & liPeriode, "DATE", False)

        dtDateFin = RetUneValeurDBase("MAX(liDate)", "Livraisons", _
            "WHERE liNovehicule = " & NoVehicule.ToString & liPeriode, "DATE", False)

        ' Counts the vehicle's delivery rows in the period; this count is used only in the
        ' single-delivery check below.
        iNbEntretiens = RetUneValeurDBase("COUNT(liDate)", "Livraisons", _
            "WHERE liNovehicule = " & NoVehicule.ToString & liPeriode, "INT", False)

        ' Total delivered weight in kg, the divisor for every per-kilogram figure and for both
        ' consumption ratios.
        iQteLivreTotKg = RetUneValeurDBase("SUM(LICARGAISONKG)", "Livraisons", _
            "WHERE liNovehicule = " & NoVehicule.ToString & liPeriode, "INT", False)

        iNbJours = DateDiff(DateInterval.Day, dtDateDebut, dtDateFin) 'Diff total entre premier et dernier

        ' With one delivery or none, or with no delivered weight, no cost is computed. A hidden
        ' report with only its header set is rendered into PrintControlCoutKg and the method
        ' returns, whatever bShowOnly asks for. This also means that iQteLivreTotKg is non-zero in
        ' every division further down.
        If iNbEntretiens <= 1 Then
            xtraRpt.Visible = False
            PrintControlCoutKg.PrintingSystem = xtraRpt.PrintingSystem
            xtraRpt.CreateDocument()
            PrintControlCoutKg.ExecCommand(CType(15, PrintingSystemCommand))
            Exit Sub
        ElseIf iQteLivreTotKg = 0 Then
            xtraRpt.Visible = False
            PrintControlCoutKg.PrintingSystem = xtraRpt.PrintingSystem
            xtraRpt.CreateDocument()
            PrintControlCoutKg.ExecCommand(CType(15, PrintingSystemCommand))
            Exit Sub
        End If

        ''Sinon, aller chercher coûts

        dCoutTotPV = RetUneValeurDBase("SUM(loMontant)", "Locations", _
            "WHERE loNoVehicule = " & NoVehicule.ToString & _
            " AND loDate BETWEEN " & FormatDateDBase(dtDateDebut, "d") & " AND " & FormatDateDBase(dtDateFin, "d"), "DOUBLE", False)

        ''Pleins d'essence

        dCoutTotPE = RetUneValeurDBase("SUM(peCout)", "PleinsEssence", _
            "WHERE peNoVehicule = " & NoVehicule.ToString & _
            " AND peDate BETWEEN " & FormatDateDBase(dtDateDebut, "d") & " AND " & FormatDateDBase(dtDateFin, "d"), "DOUBLE", False)

        ''Pneus Achat
        dCoutTotPA = RetUneValeurDBase("SUM(paCout)", "PneusAchat", _
            "WHERE paNoVehicule = " & NoVehicule.ToString & _
            " AND paDate BETWEEN " & FormatDateDBase(dtDateDebut, "d") & " AND " & FormatDateDBase(dtDateFin, "d"), "DOUBLE", False)

        ''Autres coûts
        dCoutTotAF = RetUneValeurDBase("SUM(afCout)", "AutresFrais", _
            "WHERE afNoVehicule = " & NoVehicule.ToString & _
            " AND afDate BETWEEN " & FormatDateDBase(dtDateDebut, "d") & " AND " & FormatDateDBase(dtDateFin, "d"), "DOUBLE", False)

        ''Entretiens
        dCoutTotENT = RetUneValeurDBase("SUM(deQte * deCoutUn)", "Entretiens JOIN DetailEntretiens ON DENOENTRETIEN = entNoSeq", _
            "WHERE deLieAUnWorkOrder = 0 AND DELIEAUNEPANNE = 0 AND entNoVehicule = " & NoVehicule.ToString & _
            " AND entDate BETWEEN " & FormatDateDBase(dtDateDebut, "d") & " AND " & FormatDateDBase(dtDateFin, "d"), "DOUBLE", False)

        ''Pannes (entretiens non-préventifs)
        dCoutTotPAN = RetUneValeurDBase("SUM(deQte * deCoutUn)", "Pannes JOIN DetailEntretiens ON DENOENTRETIEN = panNoSeq", _
            "WHERE DELIEAUNEPANNE = 1 AND panNoVehicule = " & NoVehicule.ToString & _
            " AND PANDATEDEBUT BETWEEN " & FormatDateDBase(dtDateDebut, "d") & " AND " & FormatDateDBase(dtDateFin, "d"), "DOUBLE", False)

        ''Visibilité des coûts
        If chkTD_PV_CKG.Checked = False Then dCoutTotPV = 0
        ' Together with the PV check above, these checks zero each unchecked category after its
        ' query, so the category drops out of dCoutTOT and is shown as N/A below.
        If chkTD_PA_CKG.Checked = False Then dCoutTotPA = 0
        If chkTD_PAN_CKG.Checked = False Then dCoutTotPAN = 0
        If chkTD_AF_CKG.Checked = False Then dCoutTotAF = 0
        If chkTD_ENT_CKG.Checked = False Then dCoutTotENT = 0
        If chkTD_PE_CKG.Checked = False Then dCoutTotPE = 0

        ' ENT only takes detail lines linked to neither a work order nor a breakdown, and PAN only
        ' takes breakdown-linked lines, dated by the breakdown start. A detail line therefore
        ' never lands in both. Example: with PE at 800, AF at 400 and the rest unchecked, dCoutTOT
        ' is 1,200.
        dCoutTOT = dCoutTotPV + dCoutTotPE + dCoutTotENT + dCoutTotPA + dCoutTotAF + dCoutTotPAN


        ''Calcul de la consommation pour tous les pleins de la période

        dQteConsomm = RetUneValeurDBase("SUM(peQte)", "PleinsEssence", _
           "WHERE peNoVehicule = " & NoVehicule.ToString & _
           " AND peDate BETWEEN " & FormatDateDBase(dtDateDebut, "d") & " AND " & FormatDateDBase(dtDateFin, "d"), "DOUBLE", False)

        ' Each per-kilogram value divides a category total, already zero if unchecked, by the
        ' delivered weight. Example: 1,200 over 48,000 kg gives 0.025 per kg.
        dCoutKgPV = dCoutTotPV / iQteLivreTotKg
        dCoutKgPE = dCoutTotPE / iQteLivreTotKg
        dCoutKgENT2 = dCoutTotENT / iQteLivreTotKg
        dCoutKgAF = dCoutTotAF / iQteLivreTotKg
        dCoutKgPA = dCoutTotPA / iQteLivreTotKg
        dCoutKgPAN = dCoutTotPAN / iQteLivreTotKg
        dCoutKgTOT = dCoutTOT / iQteLivreTotKg

        iNbJours = DateDiff(DateInterval.Day, dtDateDebut, dtDateFin) 'Diff total entre premier et dernier

        ''AFFICHAGE DANS LE RAPPORT 
        xtraRpt.lblAffCoutKm.Text = My.Resources.Coût & "Kg"

        xtraRpt.lblAffPoidsTotalLivre1.Text = ml_string(3049, "Poids total livré pendant la période (kg) :")
        xtraRpt.lblAffPoidsTotalLivre2.Text = ml_string(3048, "Poids total livré (kg)")
        xtraRpt.lblAffQteConsomm.Text = My.Resources.Qté & gsUniteVol & ")"

        xtraRpt.lblPeriode.Text = liWhere
        ' Joins veFabricant, veModele, veAnneeFabrication and veImmatriculation with slashes using
        ' the database's || string concatenation, for the row whose veNoSeq matches the vehicle.
        xtraRpt.lblVehicule.Text = RetUneValeurDBase("(veFabricant || '/' || veModele || '/' || veAnneeFabrication || '/' || veImmatriculation)", "Vehicules", _
            "WHERE veNoSeq = " & NoVehicule.ToString, "STRING", False)
        ' {0:d} writes the short date pattern of the current culture.
        xtraRpt.lblDate1.Text = String.Format("{0:d}", dtDateDebut)
        xtraRpt.lblDate2.Text = String.Format("{0:d}", dtDateFin)

        ''Affichage des coûts:

        If chkTD_PV_CKG.Checked = True Then
            ' A checked category shows its currency-formatted total and per-kg value, and an
            ' unchecked one shows N/A. The same pattern repeats for every category below, and
            ' {0:c} uses the current culture's currency format.
            xtraRpt.lblCoutTotalPV.Text = String.Format("{0:c}", dCoutTotPV)
            xtraRpt.lblCoutKgPV.Text = String.Format("{0:c}", dCoutKgPV)
        Else
            xtraRpt.lblCoutTotalPV.Text = "N/A"
            xtraRpt.lblCoutKgPV.Text = "N/A"
        End If

        ''Pleins essence
        If chkTD_PE_CKG.Checked = True Then
            xtraRpt.lblCoutTotalPE.Text = String.Format("{0:c}", dCoutTotPE)
            xtraRpt.lblCoutKgPE.Text = String.Format("{0:c}", dCoutKgPE)
        Else
            xtraRpt.lblCoutTotalPE.Text = "N/A"
            xtraRpt.lblCoutKgPE.Text = "N/A"
        End If

        ''Pneus achat
        If chkTD_PA_CKG.Checked = True Then
            xtraRpt.lblCoutTotalPA.Text = String.Format("{0:c}", dCoutTotPA)
            xtraRpt.lblCoutKgPA.Text = String.Format("{0:c}", dCoutKgPA)
        Else
            xtraRpt.lblCoutTotalPA.Text = "N/A"
            xtraRpt.lblCoutKgPA.Text = "N/A"
        End If

        ''Pannes
        If chkTD_PAN_CKG.Checked = True Then
            xtraRpt.lblCoutTotalPAN.Text = String.Format("{0:c}", dCoutTotPAN)
            xtraRpt.lblCoutKgPAN.Text = String.Format("{0:c}", dCoutKgPAN)
        Else
            xtraRpt.lblCoutTotalPAN.Text = "N/A"
            xtraRpt.lblCoutKgPAN.Text = "N/A"
        End If

        ''Autres frais
        If chkTD_AF_CKG.Checked = True Then
            xtraRpt.lblCoutTotalAF.Text = String.Format("{0:c}", dCoutTotAF)
            xtraRpt.lblCoutKgAF.Text = String.Format("{0:c}", dCoutKgAF)
        Else
            xtraRpt.lblCoutTotalAF.Text = "N/A"
            xtraRpt.lblCoutKgAF.Text = "N/A"
        End If

        ''Entretiens
        If chkTD_ENT_CKG.Checked = True Then
            xtraRpt.lblCoutTotalENT.Text = String.Format("{0:c}", dCoutTotENT)
            xtraRpt.lblCoutKgENT.Text = String.Format("{0:c}", dCoutKgENT2)
        Else
            xtraRpt.lblCoutTotalENT.Text = "N/A"
            xtraRpt.lblCoutKgENT.Text = "N/A"
        End If

        ' The total line is always filled, because dCoutTOT already excludes the unchecked
        ' categories.
        xtraRpt.lblCoutTotalTOT.Text = String.Format("{0:c}", dCoutTOT)
        xtraRpt.lblCoutKgTOT.Text = String.Format("{0:c}", dCoutKgTOT)

        ' {0:n0} adds group separators and drops decimals, so 48000 shows as 48,000 in an English
        ' culture.
        xtraRpt.lblPoidsTotalLivre.Text = String.Format("{0:n0}", iQteLivreTotKg)
        xtraRpt.lblPoidsTotalLivre2.Text = String.Format("{0:n0}", iQteLivreTotKg)


        ' dQteConsomm sums fuel quantities over the same delivery date range, whether or not the
        ' PE checkbox is ticked.
        xtraRpt.lblQteConsomm.Text = String.Format("{0:n2}", dQteConsomm)
        ' Volume per 100 kg delivered: 960 units over 48,000 kg gives 960 * 100 / 48000 = 2.00.
        xtraRpt.lblConsomm1.Text = String.Format("{0:n2}", dQteConsomm * 100 / iQteLivreTotKg) & " " & gsUniteVol & "/100 Kg"
        ' The inverse ratio divides by fuel volume, so it shows N/A when no fuel was recorded.
        ' Example: 48,000 / 960 = 50 Kg per unit.
        If dQteConsomm = 0 Then
            xtraRpt.lblConsomm2.Text = "N/A"
        Else
            xtraRpt.lblConsomm2.Text = String.Format("{0:n0}", iQteLivreTotKg / dQteConsomm) & " Kg/" & gsUniteVol
        End If
        ' The embedded-control path renders in place without opening a window. Otherwise,
        ' bShowOnly False opens the print dialog and True opens a preview.
        If bAffPreviewFeuilleSeulement = False Then
            If bShowOnly = False Then
                xtraRpt.PrintDialog()
            Else
                xtraRpt.ShowPreview()
            End If
        Else
            PrintControlCoutKg.PrintingSystem = xtraRpt.PrintingSystem
            xtraRpt.CreateDocument()
            PrintControlCoutKg.ExecCommand(CType(15, PrintingSystemCommand))
        End If

    End Sub

    ''' <summary>
    ''' Removes the page only if TabControl1 still holds it, so a second call does nothing. Any
    ''' exception raised during removal is ignored.
    ''' </summary>
    Private Sub HideTabPage(ByVal tp As TabPage)
        'Masquer un onglet

        Try
            If TabControl1.TabPages.Contains(tp) Then
                TabControl1.TabPages.Remove(tp)
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The other-reports buttons and the list differ only in the two flags passed to
    ''' LanceImpressionAutresRapports: show uses True, False, print uses False, False, and list
    ''' selection uses False, True.
    ''' </summary>
    Private Sub btnShowAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnShowAR.Click
        LanceImpressionAutresRapports(True, False)
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        LanceImpression(False, False)
    End Sub

    Private Sub btnPrintAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrintAR.Click
        LanceImpressionAutresRapports(False, False)
    End Sub

    Private Sub ListBoxAutresRapports_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBoxAutresRapports.SelectedIndexChanged
        ' The list selection would otherwise start a report while the form is still loading.
        If bFormLoadFini = False Then Exit Sub
        LanceImpressionAutresRapports(False, True)
    End Sub


    ''' <summary>
    ''' Button2 and Button1 both run LanceImpressionCK on the current vehicle and differ only in the
    ''' second flag, True here and False in Button1.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Call LanceImpressionCK(Me.NoSeqEnCours, True, False)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call LanceImpressionCK(Me.NoSeqEnCours, False, False)
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    ''' <summary>
    ''' One handler serves all six CK category checkboxes. After loading, each toggle re-runs
    ''' LanceImpressionCK with its third flag set to True.
    ''' </summary>
    Private Sub chkTD_PV_CK_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles chkTD_PV_CK.CheckedChanged, _
            chkTD_PE_CK.CheckedChanged, _
            chkTD_PA_CK.CheckedChanged, _
            chkTD_PAN_CK.CheckedChanged, _
            chkTD_AF_CK.CheckedChanged, _
            chkTD_ENT_CK.CheckedChanged

        If bFormLoadFini = False Then
            Exit Sub
        Else
            LanceImpressionCK(Me.NoSeqEnCours, False, True)
        End If

    End Sub

    ''' <summary>
    ''' Enables the inputs for the newly chosen period first, then re-runs LanceImpressionCK for the
    ''' current vehicle.
    ''' </summary>
    Private Sub RadBtnPerCK_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles RadBtnPerAnneeCK.CheckedChanged, _
            RadBtnPerMoisCK.CheckedChanged, _
            RadBtnPerPeriodeCK.CheckedChanged, _
            RadBtnPerTousCK.CheckedChanged

        If bFormLoadFini = False Then
            Exit Sub
        Else

            Call RefreshGroupBoxPeriodeCK()

            LanceImpressionCK(Me.NoSeqEnCours, False, True)
        End If

    End Sub


    ''' <summary>
    ''' Enables only the inputs that the chosen period uses: the year combo for a year, the month
    ''' and month-year combos for a month, both date pickers for a range, and none for all. If no
    ''' button is checked, nothing changes.
    ''' </summary>
    Public Sub RefreshGroupBoxPeriodeCK()
        ''Façade - Combo/date pickers utilisés selon radiobutton choisi

        If Me.RadBtnPerAnneeCK.Checked = True Then
            cmbPerAnneeCK.Enabled = True 'Afficher liste combo année
            dtpPerDebutCK.Enabled = False
            dtpPerFinCK.Enabled = False
            cmbPerMoisCK.Enabled = False
            cmbPerMoisAnneeCK.Enabled = False
        ElseIf Me.RadBtnPerMoisCK.Checked = True Then
            cmbPerAnneeCK.Enabled = False
            dtpPerDebutCK.Enabled = False
            dtpPerFinCK.Enabled = False
            cmbPerMoisCK.Enabled = True
            cmbPerMoisAnneeCK.Enabled = True
        ElseIf Me.RadBtnPerPeriodeCK.Checked = True Then
            cmbPerAnneeCK.Enabled = False
            dtpPerDebutCK.Enabled = True
            dtpPerFinCK.Enabled = True
            cmbPerMoisCK.Enabled = False
            cmbPerMoisAnneeCK.Enabled = False
        ElseIf Me.RadBtnPerTousCK.Checked = True Then
            cmbPerAnneeCK.Enabled = False
            dtpPerDebutCK.Enabled = False
            dtpPerFinCK.Enabled = False
            cmbPerMoisCK.Enabled = False
            cmbPerMoisAnneeCK.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Show passes True for bShowOnly to get a preview, print passes False to get the print dialog,
    ''' and bAffPreviewFeuilleSeulement keeps its default of False.
    ''' </summary>
    Private Sub btnShowCKG_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnShowCKG.Click
        Call LanceImpressionCKG(Me.NoSeqEnCours, True)
    End Sub

    Private Sub btnPrintCKG_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrintCKG.Click
        Call LanceImpressionCKG(Me.NoSeqEnCours, False)
    End Sub

    ''' <summary>
    ''' A change to any of the six category checkboxes re-renders the report into
    ''' PrintControlCoutKg, where unchecked categories show N/A and drop out of the total.
    ''' </summary>
    Private Sub chkTD_PV_CKG_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles chkTD_PV_CKG.CheckedChanged, _
            chkTD_PE_CKG.CheckedChanged, _
            chkTD_PA_CKG.CheckedChanged, _
            chkTD_PAN_CKG.CheckedChanged, _
            chkTD_AF_CKG.CheckedChanged, _
            chkTD_ENT_CKG.CheckedChanged

        If bFormLoadFini = False Then
            Exit Sub
        Else
            LanceImpressionCKG(Me.NoSeqEnCours, False, True)
        End If
    End Sub

    ''' <summary>
    ''' WinForms raises CheckedChanged on both the cleared and the newly checked radio button, so
    ''' one switch of period runs this handler, and the report rebuild, twice.
    ''' </summary>
    Private Sub RadBtnPerCKG_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
      Handles RadBtnPerAnneeCKG.CheckedChanged, _
          RadBtnPerMoisCKG.CheckedChanged, _
          RadBtnPerPeriodeCKG.CheckedChanged, _
          RadBtnPerTousCKG.CheckedChanged

        If bFormLoadFini = False Then
            Exit Sub
        Else
            Call RefreshGroupBoxPeriodeCKG()
            LanceImpressionCKG(Me.NoSeqEnCours, False, True)
        End If
    End Sub

    ''' <summary>
    ''' Uses the same mapping as RefreshGroupBoxPeriodeCK for the CKG tab. These are the controls
    ''' whose values LanceImpressionCKG passes to TrouverReqPeriode.
    ''' </summary>
    Public Sub RefreshGroupBoxPeriodeCKG()
        ''Façade - Combo/date pickers utilisés selon radiobutton choisi

        If Me.RadBtnPerAnneeCKG.Checked = True Then
            cmbPerAnneeCKG.Enabled = True 'Afficher liste combo année
            dtpPerDebutCKG.Enabled = False
            dtpPerFinCKG.Enabled = False
            cmbPerMoisCKG.Enabled = False
            cmbPerMoisAnneeCKG.Enabled = False
        ElseIf Me.RadBtnPerMoisCKG.Checked = True Then
            cmbPerAnneeCKG.Enabled = False
            dtpPerDebutCKG.Enabled = False
            dtpPerFinCKG.Enabled = False
            cmbPerMoisCKG.Enabled = True
            cmbPerMoisAnneeCKG.Enabled = True
        ElseIf Me.RadBtnPerPeriodeCKG.Checked = True Then
            cmbPerAnneeCKG.Enabled = False
            dtpPerDebutCKG.Enabled = True
            dtpPerFinCKG.Enabled = True
            cmbPerMoisCKG.Enabled = False
            cmbPerMoisAnneeCKG.Enabled = False
        ElseIf Me.RadBtnPerTousCKG.Checked = True Then
            cmbPerAnneeCKG.Enabled = False
            dtpPerDebutCKG.Enabled = False
            dtpPerFinCKG.Enabled = False
            cmbPerMoisCKG.Enabled = False
            cmbPerMoisAnneeCKG.Enabled = False
        End If
    End Sub

    Private Sub RadBtn_ModeCalculConsomm2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadBtn_ModeCalculConsomm2.CheckedChanged

    End Sub
End Class
