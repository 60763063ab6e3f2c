Public Class AlertsTests

    ' A vehicle whose insurance expires in five days (30-day reminder) and whose service was due
    ' two days ago (a service every 6 months or 10000 km), as the vehicle and maintenance windows
    ' save them. Returns its veNoSeq.
    Private Shared Function VehiculeAvecEcheances() As Integer
        ExecuteQuery("INSERT INTO Vehicules (veNumero2, veNbreJourRappelAssurance, veNbreJourRappelInspection, veNbreJourRappelPermis, veDateExpireAssurance) " & _
                     "VALUES ('V-1', 30, 30, 30, " & FormatDateDBase(Today.AddDays(5), "d") & ")")
        Dim iNoVehicule As Integer = CInt(RetUneValeurDBase("MAX(veNoSeq)", "Vehicules", "", "Int", False))
        ExecuteQuery("INSERT INTO ServicesVehicules (svNoVehicule, svDescrService, svFreqNB, svFreqType, svFreqODO, svNextDueDate, svNextDueOdo, svRappAvantDuFreqType, svRappAvantDuFreqNB, svRappAvantDuFreqOdo) " & _
                     "VALUES (" & iNoVehicule & ", 'Vidange', 6, 3, 10000, " & FormatDateDBase(Today.AddDays(-2), "d") & ", 0, 1, 7, 0)")
        Return iNoVehicule
    End Function

    ' The workstation settings at their defaults, and their folder, as Frm_Main's Load leaves
    ' them: every filter of the reminders list ticked.
    Private Shared Sub ReglagesDuPoste()
        g120ColonneAlertes2_0 = 100 : g121ColonneAlertes2_1 = 100 : g122ColonneAlertes2_2 = 100
        g123ColonneAlertes2_3 = 100 : g124ColonneAlertes2_4 = 100 : g125ColonneAlertes2_5 = 100
        g126FenetreAlertesChkBox_AlertesENTRET = 1 : g127FenetreAlertesChkBox_AlertesRELODO = 1
        g128FenetreAlertesChkBox_AutresAlertes = 1 : g129FenetreAlertesChkBox_Reconnues = 1
        g130FenetreAlertesChkBox_NonReconnues = 1
        g131LargFenetreAlertes = 900 : g132HautFenetreAlertes = 650
        Directory.CreateDirectory(Path.Combine(sCheminApplicationDataFolder, "VehicleFleetManager"))
    End Sub

    ' After a save, UpdateAlertes gives the vehicle an insurance alert (dated by the expiry) and
    ' an overdue-service alert, and marks the service overdue.
    <Fact>
    Public Sub UpdateAlertesCreeLesAlertesDuVehicule()
        NouvelleBase()
        Dim iNoVehicule As Integer = VehiculeAvecEcheances()

        UpdateAlertes(iNoVehicule)

        Assert.Equal(2, CInt(RetUneValeurDBase("COUNT(*)", "Alertes", "WHERE alNoVehicule = " & iNoVehicule, "Int", False)))
        Assert.Equal(Today.AddDays(5), CDate(RetUneValeurDBase("alDateRef", "Alertes", "WHERE alTypeAlerte = 'ASSURA'", "Date", False)))
        Assert.Equal("1", RetUneValeurDBase("COUNT(*)", "Alertes", "WHERE alTypeAlerte = 'ENTRET' AND alLu = 0", "Int", False))
        Assert.Equal("2", RetUneValeurDBase("svEtatEntretien", "ServicesVehicules", "", "Int", False))
    End Sub

    ' A service due by date in three days (seven days' notice) whose due reading the odometer has
    ' already passed is overdue (2), not only due soon.
    <Fact>
    Public Sub UnEntretienAuKilometrageDepasseEstEnRetard()
        NouvelleBase()
        Dim iNoVehicule As Integer = VehiculeAvecEcheances()
        ExecuteQuery("UPDATE ServicesVehicules SET svNextDueDate = " & FormatDateDBase(Today.AddDays(3), "d") & ", svNextDueOdo = 10000")
        ExecuteQuery("INSERT INTO ReleveOdometre (roNoVehicule, roDate, roOdometre, roProv, roProvNoSeq) VALUES(" & iNoVehicule & ", " & FormatDateDBase(Today, "d") & ", 12000, 'MA', 0)")

        UpdateAlertes(iNoVehicule)

        Assert.Equal("2", RetUneValeurDBase("svEtatEntretien", "ServicesVehicules", "", "Int", False))
    End Sub

    ' Reminders list: the three alerts are listed, the plate one (inserted without a reminder
    ' count) in red, sorted too; without "other alerts" only the service one is; the "acknowledged" button,
    ' once confirmed, marks it so; the list prints through xrAlertes.
    <Fact>
    Public Sub ListeDesRappelsFiltreEtReconnait()
        NouvelleBase()
        Dim iNoVehicule As Integer = VehiculeAvecEcheances()
        ExecuteQuery("UPDATE Vehicules SET veImmatrDateRenouvellement = " & FormatDateDBase(Today.AddDays(-1), "d"))
        UpdateAlertes(iNoVehicule)
        ReglagesDuPoste()

        Using frm As New Frm_Alertes, repondeur As New RepondeurMessages(DialogResult.Yes)
            frm.Show()
            Assert.Equal(3, frm.dgvAlertes.Rows.Count)
            Dim rPlaque As DataGridViewRow = frm.dgvAlertes.Rows.Cast(Of DataGridViewRow).Single(Function(r) r.Cells("alTypeAlerte").Value.ToString = "PLAQUE")
            Assert.Equal(Drawing.Color.Tomato, rPlaque.Cells("alDateRef").Style.BackColor)
            ' Sorted by a header, it keeps its colour.
            frm.dgvAlertes.Sort(frm.dgvAlertes.Columns(0), System.ComponentModel.ListSortDirection.Descending)
            rPlaque = frm.dgvAlertes.Rows.Cast(Of DataGridViewRow).Single(Function(r) r.Cells("alTypeAlerte").Value.ToString = "PLAQUE")
            Assert.Equal(Drawing.Color.Tomato, rPlaque.Cells("alDateRef").Style.BackColor)
            ' With no row selected, the menu's "acknowledged" marks none.
            frm.dgvAlertes.ClearSelection()
            frm.MarquerReconnues()

            ' A click goes through CheckState, which raises CheckStateChanged.
            frm.ChkBox_AutresAlertes.CheckState = CheckState.Unchecked
            Assert.Equal(1, frm.dgvAlertes.Rows.Count)
            Assert.Equal("ENTRET", frm.dgvAlertes.Rows(0).Cells("alTypeAlerte").Value.ToString)

            frm.dgvAlertes.Rows(0).Selected = True
            frm.btnMarquerVerifie.PerformClick()
            Assert.Single(repondeur.Messages)
            Assert.Equal("Reconnue", frm.dgvAlertes.Rows(0).Cells("Etat").Value.ToString.Trim)

            frm.btnPrint.PerformClick()
            Dim sImprime As String = File.ReadAllText(Global.DevExpress.XtraPrinting.PrintingSystem.LastPrintedFile)
            Assert.Contains("Entretien en retard : Vidange", sImprime)
        End Using

        Assert.Equal("1", RetUneValeurDBase("alLu", "Alertes", "WHERE alTypeAlerte = 'ENTRET'", "Int", False))
        Assert.Equal("0", RetUneValeurDBase("alLu", "Alertes", "WHERE alTypeAlerte = 'ASSURA'", "Int", False))
    End Sub

    ' The vehicle's alerts tab: shown, then one alert acknowledged; the refresh that follows,
    ' without formatting, still finds the grid's named columns (Mono rebuilds them).
    <Fact>
    Public Sub OngletAlertesReconnaitUneAlerte()
        NouvelleBase()
        Dim iNoVehicule As Integer = VehiculeAvecEcheances()
        UpdateAlertes(iNoVehicule)
        g116ColonneAlertes0 = 100 : g117ColonneAlertes1 = 100 : g118ColonneAlertes2 = 100 : g119ColonneAlertes3 = 100
        Dim frm As Frm_Main = VehicleFleetManager.My.MyProject.Forms.Frm_Main
        Dim dt As New DataTable
        dt.Columns.Add("veNoSeq", GetType(Integer))
        dt.Rows.Add(iNoVehicule)
        frm.DataGridView1.DataSource = dt
        frm.NoSeqEnCours = iNoVehicule
        frm.RefreshDatagridAlertes(iNoVehicule, False, False, True, True)

        frm.MarquerReconnues()

        Assert.Equal("Reconnue", frm.dgvAlertes.Rows(0).Cells("Etat").Value.ToString.Trim)
        Assert.Equal("1", RetUneValeurDBase("COUNT(*)", "Alertes", "WHERE alLu = 1", "Int", False))
    End Sub

    ' Acting on the service alert from the list: the "maintenance done" dialog is confirmed, the
    ' service is recorded, its next due date moves 6 months on and the alert goes.
    <Fact>
    Public Sub AgirSurUneAlerteEntretien()
        NouvelleBase()
        UpdateAlertes(VehiculeAvecEcheances())
        ReglagesDuPoste()
        Dim frmEntretien As Frm_EntretienEffectue = VehicleFleetManager.My.MyProject.Forms.Frm_EntretienEffectue
        Dim hConfirme As EventHandler = Sub() If frmEntretien.Visible Then frmEntretien.BeginInvoke(Sub() frmEntretien.btnEnregistrer.PerformClick())
        AddHandler frmEntretien.VisibleChanged, hConfirme

        Using frm As New Frm_Alertes
            frm.Show()
            frm.ChkBox_AutresAlertes.CheckState = CheckState.Unchecked
            frm.dgvAlertes.Rows(0).Selected = True
            frm.btnShowProvAlerte.PerformClick()
            Assert.Equal(0, frm.dgvAlertes.Rows.Count)
        End Using
        RemoveHandler frmEntretien.VisibleChanged, hConfirme

        Assert.Equal("Vidange", RetUneValeurDBase("entDescription", "Entretiens", "", "String", False))
        Assert.Equal(Today.AddMonths(6), CDate(RetUneValeurDBase("svNextDueDate", "ServicesVehicules", "", "Date", False)))
        Assert.Equal("0", RetUneValeurDBase("COUNT(*)", "Alertes", "WHERE alTypeAlerte = 'ENTRET'", "Int", False))
    End Sub

    ' Daily update: when the last update is older than today, every active vehicle's alerts are
    ' computed (behind Frm_PrgBar), the date is stamped and unread alerts are reported; a second
    ' call the same day does nothing.
    <Fact>
    Public Sub MiseAJourQuotidienne()
        NouvelleBase()
        VehiculeAvecEcheances()
        ExecuteQuery("UPDATE ReglesCompil SET rcDateDerniereMAJAlertes = " & FormatDateDBase(Today.AddDays(-1), "d"))

        Assert.Equal(1, MAJQuotidienneAlertes(True))

        Assert.Equal(2, CInt(RetUneValeurDBase("COUNT(*)", "Alertes", "", "Int", False)))
        Assert.Equal(Today, CDate(RetUneValeurDBase("rcDateDerniereMAJAlertes", "ReglesCompil", "", "Date", False)))
        Assert.Equal(0, MAJQuotidienneAlertes(True))
    End Sub

End Class
