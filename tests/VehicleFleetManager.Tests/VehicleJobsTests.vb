' The vehicle jobs of the main window: each test opens the real Frm_Main on a fresh database
' (NouvelleBase), runs a tab's own Ajouter/Modifier/Supprimer code, fills the form that opens as a
' user would and saves it with its Enregistrer button, then reads the tables back with the
' program's own RetUneValeurDBase.
Public Class VehicleJobsTests

    ' The program's default form instances (My.Forms), which the forms' code itself uses.
    ' They are kept per thread, so this is read on the test's own thread.
    Private ReadOnly Property F As Global.VehicleFleetManager.My.MyProject.MyForms
        Get
            ' Every F.Frm_X read on one thread gives the same instance until that form is
            ' disposed; the next read after that builds a new one, which Fermer relies on when it
            ' disposes leftover forms.
            Return Global.VehicleFleetManager.My.MyProject.Forms
        End Get
    End Property

    ' A confirmation box (MsgBox) would block the test: while a test runs, each one that opens is
    ' answered Yes/OK and its text kept, so a test can tell whether it was asked.
    Private ReadOnly sMessages As New List(Of String)
    ''' <summary>
    ''' A Tick-driven timer fires through the message loop of the thread that started it, so it
    ''' answers a MsgBox only while that box's modal loop runs on the test thread. It is started in
    ''' FenetrePrincipale and stopped in Fermer, and 200 ms is the delay between checks.
    ''' </summary>
    Private WithEvents TimMsg As New Timer With {.Interval = 200}

    Private Sub TimMsg_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimMsg.Tick
        ' The open forms are copied to a list first, because clicking a button closes the box and
        ' changes Application.OpenForms while it is being walked.
        For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList()
            ' Only windows whose runtime type is named MessageBoxForm are answered here; the
            ' program's own dialogs, such as Frm_MsgBoxPE, are left to the handlers that
            ' AuAffichage registers.
            If frm.GetType().Name <> "MessageBoxForm" Then Continue For
            ' Only the box's caption is kept, not its message. VehiculeAjouteModifieSupprime
            ' expects exactly one entry and PleinsEssenceAvecFinDuPleinPrecedent expects none.
            sMessages.Add(frm.Text)
            For Each btn As Button In frm.Controls.OfType(Of Button)()
                ' A button matches by its DialogResult or by its caption with the accelerator "&"
                ' removed, so "&Yes" counts. A box that has only No or Cancel stays open.
                If btn.DialogResult = DialogResult.Yes OrElse btn.DialogResult = DialogResult.OK OrElse btn.Text.Replace("&", "") = "Yes" OrElse btn.Text.Replace("&", "") = "OK" Then
                    btn.PerformClick()
                    ' One click per box; for a Yes/No box this stops at Yes.
                    Exit For
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Runs a test on a thread of its own, as the program's windows and their default instances
    ''' belong to a thread: a window left broken by one failing test cannot then spoil the others.
    ''' </summary>
    Private Sub SurUnFil(ByVal Corps As System.Action)
        Dim Erreur As Exception = Nothing
        ' Each test gets a new thread, so the default form instances and the message loop it
        ' creates end with that thread.
        Dim Fil As New System.Threading.Thread(Sub()
                                                   Try
                                                       Corps.Invoke()
                                                   Catch ex As Exception
                                                       ' An exception is caught inside the thread rather
                                                       ' than left unhandled, because an unhandled
                                                       ' exception on a thread ends the whole process.
                                                       Erreur = ex
                                                   End Try
                                               End Sub)
        ' Windows Forms controls need a single-threaded apartment, and the state can only be set
        ' before Start.
        Fil.SetApartmentState(System.Threading.ApartmentState.STA)
        Fil.Start()
        ' Join blocks the test runner's thread until the body and its dialogs have finished.
        Fil.Join()
        ' ExceptionDispatchInfo rethrows the body's exception on the runner's thread with its
        ' original stack trace, so a failed Assert inside the body is reported as the test's
        ' failure.
        If Erreur IsNot Nothing Then System.Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(Erreur).Throw()
    End Sub

    ''' <summary>
    ''' The main window of a user whose config.cfg points at a new database, as at a start of the
    ''' program; its timers are stopped so that only the test's actions run.
    ''' </summary>
    Private Function FenetrePrincipale() As Frm_Main
        ' NouvelleBase fills gTablFichier slots 2 and 3 with "(local)" and the new folder, points
        ' the data paths at that folder and connects, which creates the database file there.
        Dim sDossier As String = NouvelleBase()
        ' Under Mono the application-data folder is XDG_CONFIG_HOME.
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", sDossier)
        ' config.cfg is written under this folder, so it must exist first.
        Directory.CreateDirectory(Path.Combine(sDossier, "VehicleFleetManager"))
        ' ReDim Preserve cuts the 1000-slot array from NouvelleBase down to NB_ElementConfigPoste
        ' + 1 slots while keeping slots 2 and 3. The file written next therefore points the main
        ' window at the same new database.
        ReDim Preserve gTablFichier(NB_ElementConfigPoste)
        WriteFile(Path.Combine(sDossier, "VehicleFleetManager", "config.cfg"), gTablFichier)
        ' Show is not modal and returns once Frm_Main's Load has run on this thread.
        F.Frm_Main.Show()
        ' The window's timers are found by reflection over its instance fields of any visibility.
        ' They are stopped only after Show, once Load has run, so that no timer pass races the
        ' test's own calls.
        For Each Champ In GetType(Frm_Main).GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public)
            ' The ?. operator skips a timer field that holds Nothing.
            If Champ.FieldType Is GetType(Timer) Then CType(Champ.GetValue(F.Frm_Main), Timer)?.Stop()
        Next
        TimMsg.Start()
        ' With a handler on Application.ThreadException, an exception left unhandled in a form's
        ' event code on this thread is passed to ErreurDansFenetre instead of raising the standard
        ' error dialog.
        AddHandler Application.ThreadException, AddressOf ErreurDansFenetre
        Return F.Frm_Main
    End Function

    ''' <summary>Closes the main window and the database; an exception met in a form fails the test.</summary>
    Private Sub Fermer()
        ' Both the timer and the handler are detached before any window closes, so closing code
        ' cannot add messages or errors to this test.
        TimMsg.Stop()
        RemoveHandler Application.ThreadException, AddressOf ErreurDansFenetre
        ' A form left open by a failure would be reused by the next test.
        For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList()
            ' The list is copied first, because each Dispose removes the form from
            ' Application.OpenForms.
            If frm IsNot F.Frm_Main Then frm.Dispose()
        Next
        F.Frm_Main.Close()
        ' The connection is closed so that the next test's NouvelleBase connects to its own fresh
        ' folder.
        FermetureDBase()
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Nothing)
        ' This is thrown last, after all cleanup, so a form error fails the test even when every
        ' Assert passed. Being thrown from the tests' Finally block, it replaces any exception the
        ' Try block was raising; the original is kept as InnerException.
        If ExDansFenetre IsNot Nothing Then Throw New Exception("Dans une fenêtre : " & ExDansFenetre.Message, ExDansFenetre)
    End Sub

    ''' <summary>TestDatabase.AuAffichage; an exception there is kept in ExDansFenetre.</summary>
    Private Sub AuAffichage(ByVal Fenetre As Form, ByVal Faire As System.Action)
        ' Unlike ErreurDansFenetre, this lambda overwrites an exception that is already stored.
        TestDatabase.AuAffichage(Fenetre, Faire, Sub(ex) ExDansFenetre = ex)
    End Sub

    ''' <summary>
    ''' xUnit creates a new instance of the class for each test, so this field starts empty for each
    ''' one.
    ''' </summary>
    Private ExDansFenetre As Exception

    Private Sub ErreurDansFenetre(ByVal sender As Object, ByVal e As System.Threading.ThreadExceptionEventArgs)
        ' Only the first exception is kept, since later ones usually follow from it.
        If ExDansFenetre Is Nothing Then ExDansFenetre = e.Exception
    End Sub

    Private Function Valeur(ByVal sChamps As String, ByVal sTable As String, ByVal sWhere As String) As String
        ' sWhere is passed whole, keyword included, and is empty for a whole table. The value
        ' comes back as text, so for example one vehicle gives Valeur("COUNT(*)", "Vehicules", "")
        ' = "1".
        Return RetUneValeurDBase(sChamps, sTable, sWhere, "INT", False).ToString
    End Function

    ''' <summary>A vehicle added with the main window's Ajouter button; it is then the current one.</summary>
    Private Function AjouterVehicule(ByVal Main As Frm_Main) As Integer
        ' The handler is registered before the click because it only acts on a later showing of
        ' the dialog; the row is read right after the click.
        AuAffichage(F.Frm_VehiculesAjoutModif, Sub()
                                                   F.Frm_VehiculesAjoutModif.Txt_Feuille0.Text = "V-01"
                                                   F.Frm_VehiculesAjoutModif.Txt_Feuille2.Text = "Renault"
                                                   F.Frm_VehiculesAjoutModif.Txt_Feuille3.Text = "Kangoo"
                                                   F.Frm_VehiculesAjoutModif.btnEnregistrer.PerformClick()
                                               End Sub)
        Main.btnAjouter.PerformClick()
        ' The new row is found by the number typed in Txt_Feuille0, which is stored in veNumero2.
        Return CInt(Valeur("veNoSeq", "Vehicules", "WHERE veNumero2 = 'V-01'"))
    End Function

    Private Sub Onglet(ByVal Main As Frm_Main, ByVal sNom As String)
        ' TabPages is looked up by page Name. Tests select a tab before using its buttons or
        ' reading its controls, so that whatever the window does on a tab change has run.
        Main.TabControl1.SelectedTab = Main.TabControl1.TabPages(sNom)
    End Sub

    <Fact>
    Public Sub VehiculeAjouteModifieSupprime()
        ' Every [Fact] in this class only hands its body to SurUnFil, which runs it on its own STA
        ' thread.
        SurUnFil(AddressOf VehiculeAjouteModifieSupprimeSurLeFil)
    End Sub

    Private Sub VehiculeAjouteModifieSupprimeSurLeFil()
        Dim Main As Frm_Main = FenetrePrincipale()
        Try
            Dim NoVE As Integer = AjouterVehicule(Main)
            Assert.True(NoVE > 0)
            ' After Ajouter, the window's current key is the new vehicle's key, and Modifier and
            ' Supprimer act on it.
            Assert.Equal(NoVE, Main.NoSeqEnCours)

            ' The same default instance of the dialog opens again. Because AuAffichage waits on
            ' VisibleChanged, this second showing is caught even if the dialog was only hidden
            ' after the first one.
            AuAffichage(F.Frm_VehiculesAjoutModif, Sub()
                                                       ' Checks that Modifier loaded the saved record
                                                       ' before the model is changed.
                                                       Assert.Equal("Kangoo", F.Frm_VehiculesAjoutModif.Txt_Feuille3.Text)
                                                       F.Frm_VehiculesAjoutModif.Txt_Feuille3.Text = "Trafic"
                                                       F.Frm_VehiculesAjoutModif.btnEnregistrer.PerformClick()
                                                   End Sub)
            Main.btnModifier.PerformClick()
            Assert.Equal("Trafic", Valeur("veModele", "Vehicules", "WHERE veNoSeq = " & NoVE))
            ' A COUNT of 1 shows that Modifier updated the existing row rather than adding a
            ' second one.
            Assert.Equal("1", Valeur("COUNT(*)", "Vehicules", ""))

            ' A manual ('MA') reading is inserted straight into the table, so the delete below can
            ' show that the vehicle's readings go with it.
            ExecuteQuery("INSERT INTO ReleveOdometre (roNoVehicule, roDate, roOdometre, roProv, roProvNoSeq) VALUES(" & NoVE & ", '01.01.2025', 1000, 'MA', 0)")
            Main.btnSupprimer.PerformClick()
            ' Exactly one box, the delete confirmation, was answered by TimMsg.
            Assert.Single(sMessages)
            Assert.Equal("0", Valeur("COUNT(*)", "Vehicules", ""))
            Assert.Equal("0", Valeur("COUNT(*)", "ReleveOdometre", ""))
        Finally
            Fermer()
        End Try
    End Sub

    ' Two fill-ups: at the second, Frm_MsgBoxPE offers its start odometer as the end odometer of the
    ' last one; each fill-up logs its odometer in ReleveOdometre under 'PE'.
    <Fact>
    Public Sub PleinsEssenceAvecFinDuPleinPrecedent()
        SurUnFil(AddressOf PleinsEssenceAvecFinDuPleinPrecedentSurLeFil)
    End Sub

    Private Sub PleinsEssenceAvecFinDuPleinPrecedentSurLeFil()
        Dim Main As Frm_Main = FenetrePrincipale()
        Try
            Dim NoVE As Integer = AjouterVehicule(Main)
            ' The global is set to 0 before the fill-ups; the second pass counts on Frm_MsgBoxPE
            ' opening.
            g139NePlusDemanderOdoPE = 0
            ' Two fill-ups, first at odometer 1000 and then at 1400.
            For Each lOdo As Long In {1000, 1400}
                ' sOdo is a new local on each pass, so each lambda captures its own value; the
                ' lambda runs later, when the form shows.
                Dim sOdo As String = lOdo.ToString
                ' With RadioButton_CoutTotal checked, the 60 typed in Txt_Feuille1 is saved as
                ' peCout, as checked below.
                AuAffichage(F.Frm_PleinsEssenceAjoutModif, Sub()
                                                               With F.Frm_PleinsEssenceAjoutModif
                                                                   .RadioButton_CoutTotal.Checked = True
                                                                   .Txt_Feuille3.Text = "40"
                                                                   .Txt_Feuille1.Text = "60"
                                                                   .Txt_Feuille8.Text = sOdo
                                                                   .btnEnregistrer.PerformClick()
                                                               End With
                                                           End Sub)
                ' Button1 accepts the offer, so the first fill-up ends at 1400, the start of the
                ' second.
                AuAffichage(F.Frm_MsgBoxPE, Sub() F.Frm_MsgBoxPE.Button1.PerformClick())
                ' The tab's add routine is called directly rather than through a button.
                Main.AjouterPleinsEssence()
            Next
            ' MIN(peNoSeq) picks the first fill-up, the one saved first.
            Dim NoPremier As String = Valeur("MIN(peNoSeq)", "PleinsEssence", "WHERE peNoVehicule = " & NoVE)
            ' Worked case: the first fill-up started at 1000, and its end became 1400, the second
            ' one's start.
            Assert.Equal("1400", Valeur("peOdometreFin", "PleinsEssence", "WHERE peNoSeq = " & NoPremier))
            Assert.Equal("60", Valeur("peCout", "PleinsEssence", "WHERE peNoSeq = " & NoPremier))
            ' One 'PE' reading per fill-up (1000 and 1400), so 2 rows, and the highest is 1400.
            Assert.Equal("2", Valeur("COUNT(*)", "ReleveOdometre", "WHERE roProv = 'PE' AND roNoVehicule = " & NoVE))
            Assert.Equal("1400", Valeur("MAX(roOdometre)", "ReleveOdometre", "WHERE roProv = 'PE'"))
            Assert.Equal(2, Main.dgvPleinsEssence.RowCount)
            ' Frm_MsgBoxPE is a program form, not a MessageBoxForm, so it adds nothing here; this
            ' checks that no standard box opened.
            Assert.Empty(sMessages)
        Finally
            Fermer()
        End Try
    End Sub

    ' A new vehicle, its programme still empty: a maintenance list can be applied to it.
    <Fact>
    Public Sub ListeEntretiensApplicableAUnNouveauVehicule()
        SurUnFil(AddressOf ListeEntretiensApplicableAUnNouveauVehiculeSurLeFil)
    End Sub

    Private Sub ListeEntretiensApplicableAUnNouveauVehiculeSurLeFil()
        Dim Main As Frm_Main = FenetrePrincipale()
        Try
            AjouterVehicule(Main)
            ' The link is read after the programme tab is selected, with a vehicle that has no
            ' programme yet.
            Onglet(Main, "tpProgrammeEntretien")
            Assert.True(Main.LinkLabel1.Enabled)
        Finally
            Fermer()
        End Try
    End Sub

    ' A manual reading lower than an earlier one flags the earlier one as incoherent.
    <Fact>
    Public Sub ReleveOdometreManuelEtIncoherence()
        SurUnFil(AddressOf ReleveOdometreManuelEtIncoherenceSurLeFil)
    End Sub

    Private Sub ReleveOdometreManuelEtIncoherenceSurLeFil()
        Dim Main As Frm_Main = FenetrePrincipale()
        Try
            Dim NoVE As Integer = AjouterVehicule(Main)
            ' An earlier manual reading of 5000, dated 01.01.2025, is put in directly.
            ExecuteQuery("INSERT INTO ReleveOdometre (roNoVehicule, roDate, roOdometre, roProv, roProvNoSeq) VALUES(" & NoVE & ", '01.01.2025', 5000, 'MA', 0)")
            AuAffichage(F.Frm_ReleveOdometreAjoutModif, Sub()
                                                            ' 4000 is lower than the 5000 already stored, so
                                                            ' saving it should flag the 5000 row.
                                                            F.Frm_ReleveOdometreAjoutModif.Txt_Feuille1.Text = "4000"
                                                            F.Frm_ReleveOdometreAjoutModif.btnEnregistrer.PerformClick()
                                                        End Sub)
            Main.AjouterReleveOdometre()
            ' The new reading is stored once, under 'MA', for this vehicle.
            Assert.Equal("1", Valeur("COUNT(*)", "ReleveOdometre", "WHERE roOdometre = 4000 AND roProv = 'MA' AND roNoVehicule = " & NoVE))
            ' Worked case: 5000 > 4000 gives roIncoherent = 1 on the 5000 row.
            Assert.Equal("1", Valeur("roIncoherent", "ReleveOdometre", "WHERE roOdometre = 5000"))
            ' The odometer grid lists both readings.
            Assert.Equal(2, Main.dgvReleveOdometre.RowCount)
        Finally
            Fermer()
        End Try
    End Sub

    ' An other cost logs its odometer under 'AF'; deleting the cost deletes that reading.
    <Fact>
    Public Sub AutreFraisEtSonReleve()
        SurUnFil(AddressOf AutreFraisEtSonReleveSurLeFil)
    End Sub

    Private Sub AutreFraisEtSonReleveSurLeFil()
        Dim Main As Frm_Main = FenetrePrincipale()
        Try
            Dim NoVE As Integer = AjouterVehicule(Main)
            AuAffichage(F.Frm_AutresFraisAjoutModif, Sub()
                                                         With F.Frm_AutresFraisAjoutModif
                                                             ' Description "Lavage", cost 25 and odometer 2100
                                                             ' are checked below.
                                                             .Txt_Feuille4.Text = "Lavage"
                                                             .Txt_Feuille6.Text = "25"
                                                             .Txt_Feuille7.Text = "2100"
                                                             .btnEnregistrer.PerformClick()
                                                         End With
                                                     End Sub)
            Main.AjouterAutresFrais()
            ' The cost's key is read back, because its reading points to it through roProvNoSeq.
            Dim NoAF As String = Valeur("afNoSeq", "AutresFrais", "WHERE afDescription = 'Lavage' AND afNoVehicule = " & NoVE)
            Assert.Equal("25", Valeur("afCout", "AutresFrais", "WHERE afNoSeq = " & NoAF))
            ' The reading is tied to the cost by roProv 'AF' and roProvNoSeq equal to afNoSeq, and
            ' it holds the odometer typed, 2100.
            Assert.Equal("2100", Valeur("roOdometre", "ReleveOdometre", "WHERE roProv = 'AF' AND roProvNoSeq = " & NoAF))

            Onglet(Main, "tpAutresFrais")
            ' The delete confirmation is answered by TimMsg, and the cost's reading must go with
            ' the cost.
            Main.btnSupprimerAutresFrais.PerformClick()
            Assert.Equal("0", Valeur("COUNT(*)", "AutresFrais", ""))
            Assert.Equal("0", Valeur("COUNT(*)", "ReleveOdometre", "WHERE roProv = 'AF'"))
        Finally
            Fermer()
        End Try
    End Sub

    <Fact>
    Public Sub AchatDePneus()
        SurUnFil(AddressOf AchatDePneusSurLeFil)
    End Sub

    Private Sub AchatDePneusSurLeFil()
        Dim Main As Frm_Main = FenetrePrincipale()
        Try
            Dim NoVE As Integer = AjouterVehicule(Main)
            AuAffichage(F.Frm_PneusAjoutModif, Sub()
                                                   With F.Frm_PneusAjoutModif
                                                       ' Brand, price and odometer are typed; the quantity
                                                       ' is not.
                                                       .Txt_Feuille3.Text = "Michelin"
                                                       .Txt_Feuille6.Text = "480"
                                                       .Txt_Feuille9.Text = "3000"
                                                       .btnEnregistrer.PerformClick()
                                                   End With
                                               End Sub)
            Main.AjouterPneus()
            Dim NoPA As String = Valeur("paNoSeq", "PneusAchat", "WHERE paMarque = 'Michelin' AND paNoVehicule = " & NoVE)
            ' No quantity was typed, so 4 is the form's own default.
            Assert.Equal("4", Valeur("paQte", "PneusAchat", "WHERE paNoSeq = " & NoPA))
            ' The purchase's reading is filed under 'PA' with the purchase's key.
            Assert.Equal("3000", Valeur("roOdometre", "ReleveOdometre", "WHERE roProv = 'PA' AND roProvNoSeq = " & NoPA))
            Assert.Equal(1, Main.dgvPneus.RowCount)
        Finally
            Fermer()
        End Try
    End Sub

    ' A rental revenue for a client, with its end odometer logged under 'RV'.
    <Fact>
    Public Sub RevenuDeLocation()
        SurUnFil(AddressOf RevenuDeLocationSurLeFil)
    End Sub

    Private Sub RevenuDeLocationSurLeFil()
        Dim Main As Frm_Main = FenetrePrincipale()
        Try
            Dim NoVE As Integer = AjouterVehicule(Main)
            ' One client is inserted straight into the table before the form opens.
            ExecuteQuery("INSERT INTO Clients (clNom) VALUES('Dupont')")
            AuAffichage(F.Frm_RevenusAjoutModif, Sub()
                                                     With F.Frm_RevenusAjoutModif
                                                         ' Index 1 picks the inserted client; the check below
                                                         ' compares rvNoClient with its key.
                                                         .ComboBox1.SelectedIndex = 1
                                                         .Txt_Feuille4.Text = "3000"
                                                         ' The start is 3000 and the end 3250; only the end,
                                                         ' 3250, is logged as the reading.
                                                         .Txt_Feuille5.Text = "3250"
                                                         .RadioButton13_2.Checked = True
                                                         ' 150 is saved as rvMontant.
                                                         .Txt_Feuille14.Text = "150"
                                                         .btnEnregistrer.PerformClick()
                                                     End With
                                                 End Sub)
            Main.AjouterRevenus()
            Dim NoRV As String = Valeur("rvNoSeq", "Revenus", "WHERE rvNoVehicule = " & NoVE)
            Assert.Equal(Valeur("clNoSeq", "Clients", ""), Valeur("rvNoClient", "Revenus", "WHERE rvNoSeq = " & NoRV))
            Assert.Equal("150", Valeur("rvMontant", "Revenus", "WHERE rvNoSeq = " & NoRV))
            Assert.Equal("3250", Valeur("roOdometre", "ReleveOdometre", "WHERE roProv = 'RV' AND roProvNoSeq = " & NoRV))
        Finally
            Fermer()
        End Try
    End Sub

    ' A vehicle added without lease dates: through Modifier the user ticks the check boxes of
    ' "À partir du" and "Jusqu'au" with the mouse and picks the dates, which are saved.
    <Fact>
    Public Sub DatesDeLocationSaisiesEnModification()
        SurUnFil(AddressOf DatesDeLocationSaisiesEnModificationSurLeFil)
    End Sub

    Private Sub DatesDeLocationSaisiesEnModificationSurLeFil()
        Dim Main As Frm_Main = FenetrePrincipale()
        Try
            Dim NoVE As Integer = AjouterVehicule(Main)
            ' A left click at the left end of a picker, where its check box is drawn.
            Dim ClicCaseACocher = Sub(Picker As DateTimePicker) GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic) _
                                      .Invoke(Picker, {New MouseEventArgs(MouseButtons.Left, 1, 6, Picker.Height \ 2, 0)})
            ' Invoking the MethodInfo taken from Control still runs the picker's own OnMouseDown
            ' override, because reflection calls a virtual method on the object's real type. Each
            ' date is set only after its check box has been ticked.
            AuAffichage(F.Frm_VehiculesAjoutModif, Sub()
                                                       With F.Frm_VehiculesAjoutModif
                                                           .RadioButton32_2.Checked = True
                                                           ClicCaseACocher(.DateTimePicker33)
                                                           .DateTimePicker33.Value = New Date(2025, 3, 1)
                                                           ClicCaseACocher(.DateTimePicker34)
                                                           .DateTimePicker34.Value = New Date(2026, 3, 1)
                                                           .btnEnregistrer.PerformClick()
                                                       End With
                                                   End Sub)
            Main.btnModifier.PerformClick()
            ' The dates are compared in the dd.MM.yyyy text form, so 1 March 2025 is '01.03.2025'.
            Assert.Equal("1", Valeur("COUNT(*)", "Vehicules", "WHERE veTransactLocAPartirDe = '01.03.2025' AND veTransactLocJusqua = '01.03.2026' AND veNoSeq = " & NoVE))
        Finally
            Fermer()
        End Try
    End Sub

    ' A delivery is added, then deleted from its tab: the odometer reading of a revenue that has
    ' the same number stays.
    <Fact>
    Public Sub LivraisonAjouteeSupprimee()
        SurUnFil(AddressOf LivraisonAjouteeSupprimeeSurLeFil)
    End Sub

    Private Sub LivraisonAjouteeSupprimeeSurLeFil()
        Dim Main As Frm_Main = FenetrePrincipale()
        Try
            Dim NoVE As Integer = AjouterVehicule(Main)
            ' An active driver, whom ComboBox1 index 1 picks below.
            ExecuteQuery("INSERT INTO Conducteurs (coNumero, coNom, coPrenom, coInactif) VALUES('C1', 'Martin', 'Paul', 0)")
            ' This 'RV' reading has roProvNoSeq 1, the same number the delivery gets (liNoSeq = 1
            ' is checked below), so it shows the delete does not remove readings of another
            ' origin.
            ExecuteQuery("INSERT INTO ReleveOdometre (roNoVehicule, roDate, roOdometre, roProv, roProvNoSeq) VALUES(" & NoVE & ", '01.01.2025', 1000, 'RV', 1)")
            AuAffichage(F.Frm_LivraisonsAjoutModif, Sub()
                                                        With F.Frm_LivraisonsAjoutModif
                                                            .ComboBox1.SelectedIndex = 1
                                                            .Txt_Feuille7.Text = "Route 12"
                                                            .btnEnregistrer.PerformClick()
                                                        End With
                                                    End Sub)
            Main.AjouterLivraisons()
            Assert.Equal("1", Valeur("liNoSeq", "Livraisons", "WHERE liRoute = 'Route 12' AND liNoVehicule = " & NoVE))
            Assert.Equal(Valeur("coNoSeq", "Conducteurs", ""), Valeur("liNoConducteurs", "Livraisons", ""))

            Onglet(Main, "tpLivraisons")
            ' The confirmation is answered by TimMsg; the 'RV' reading must still be there after
            ' it.
            Main.btnSupprimerLivraisons.PerformClick()
            Assert.Equal("0", Valeur("COUNT(*)", "Livraisons", ""))
            Assert.Equal("1", Valeur("COUNT(*)", "ReleveOdometre", "WHERE roProv = 'RV'"))
        Finally
            Fermer()
        End Try
    End Sub

    <Fact>
    Public Sub PaiementDeLocation()
        SurUnFil(AddressOf PaiementDeLocationSurLeFil)
    End Sub

    Private Sub PaiementDeLocationSurLeFil()
        Dim Main As Frm_Main = FenetrePrincipale()
        Try
            Dim NoVE As Integer = AjouterVehicule(Main)
            AuAffichage(F.Frm_PaiementAjoutModif, Sub()
                                                      With F.Frm_PaiementAjoutModif
                                                          .Txt_Feuille1.Text = "LOC-1"
                                                          ' The amount 350 is saved as loMontant under the
                                                          ' reference LOC-1 typed above.
                                                          .Txt_Feuille2.Text = "350"
                                                          .btnEnregistrer.PerformClick()
                                                      End With
                                                  End Sub)
            Main.AjouterPaiement()
            Assert.Equal("350", Valeur("loMontant", "Locations", "WHERE loNoRef = 'LOC-1' AND loNoVehicule = " & NoVE))
            Assert.Equal(1, Main.dgvPaiements.RowCount)
        Finally
            Fermer()
        End Try
    End Sub

    ' After a save and after a delete the payments grid is refreshed without asking for its layout;
    ' under Mono its new DataSource builds new columns, which still get their captions, formats and
    ' hidden key (Module1's MiseEnFormeAAppliquer).
    <Fact>
    Public Sub GrilleDesPaiementsGardeSaMiseEnForme()
        SurUnFil(AddressOf GrilleDesPaiementsGardeSaMiseEnFormeSurLeFil)
    End Sub

    Private Sub GrilleDesPaiementsGardeSaMiseEnFormeSurLeFil()
        Dim Main As Frm_Main = FenetrePrincipale()
        Try
            AjouterVehicule(Main)
            AuAffichage(F.Frm_PaiementAjoutModif, Sub()
                                                      ' Only the amount is typed.
                                                      F.Frm_PaiementAjoutModif.Txt_Feuille2.Text = "350"
                                                      F.Frm_PaiementAjoutModif.btnEnregistrer.PerformClick()
                                                  End Sub)
            Main.AjouterPaiement()
            ' Column 2 has its caption after the save.
            Assert.Equal("Montant", Main.dgvPaiements.Columns(2).HeaderText)
            Onglet(Main, "tpFraisLocation")
            ' The grid is refreshed again after the delete, and its layout is checked once it is
            ' empty.
            Main.btnSupprimerPaiement.PerformClick()
            Assert.Equal(0, Main.dgvPaiements.RowCount)
            Assert.Equal("Montant", Main.dgvPaiements.Columns(2).HeaderText)
            ' "c" is the .NET currency format string.
            Assert.Equal("c", Main.dgvPaiements.Columns(2).DefaultCellStyle.Format)
            ' The NoSeq key column stays hidden after both refreshes.
            Assert.False(Main.dgvPaiements.Columns("NoSeq").Visible)
        Finally
            Fermer()
        End Try
    End Sub

    ' Opened elsewhere than from the main window (here the odometer form, as from the alerts), a
    ' form takes its vehicle from the picker Frm_SelVehicule; the reading raises that vehicle's
    ' service alert.
    <Fact>
    Public Sub ChoixDuVehiculeParLeSelecteur()
        SurUnFil(AddressOf ChoixDuVehiculeParLeSelecteurSurLeFil)
    End Sub

    Private Sub ChoixDuVehiculeParLeSelecteurSurLeFil()
        Dim Main As Frm_Main = FenetrePrincipale()
        Try
            ' Both vehicles are inserted as rows directly, not through the vehicle form.
            ExecuteQuery("INSERT INTO Vehicules (veNumero2, veFabricant, veModele, veAnneeFabrication) VALUES('V-01', 'Renault', 'Kangoo', '2020')")
            ExecuteQuery("INSERT INTO Vehicules (veNumero2, veFabricant, veModele, veAnneeFabrication) VALUES('V-02', 'Ford', 'Transit', '2021')")
            ' Only V-02 has a service, so an alert for it can only come from this reading being
            ' tied to V-02.
            Dim NoVE2 As Integer = CInt(Valeur("veNoSeq", "Vehicules", "WHERE veNumero2 = 'V-02'"))
            ' A service of V-02 due at 500 on the odometer.
            ExecuteQuery("INSERT INTO ServicesVehicules (svNoVehicule, svDescrService, svFreqNB, svFreqType, svFreqODO, svNextDueDate, svNextDueOdo, svRappAvantDuFreqType, svRappAvantDuFreqNB, svRappAvantDuFreqOdo) VALUES (" & NoVE2 & ", 'Vidange', 1, 4, 500, " & FormatDateDBase(Today.AddYears(1), "d") & ", 500, 1, 7, 0)")
            ' This handler runs when btnSelVehicule opens the picker inside the odometer form. It
            ' is registered first and waits for that showing.
            AuAffichage(F.Frm_SelVehicule, Sub()
                                               With F.Frm_SelVehicule
                                                   ' The selection is cleared so that only the V-02 row
                                                   ' is chosen.
                                                   .DataGridView1.ClearSelection()
                                                   For Each Rangee As DataGridViewRow In .DataGridView1.Rows
                                                       ' Cell 6 holds the vehicle key, since it is compared
                                                       ' with NoVE2.
                                                       If CInt(Rangee.Cells(6).Value) = NoVE2 Then Rangee.Selected = True
                                                   Next
                                                   ' RefreshFeuille is called after the selection is
                                                   ' set in code and before OK.
                                                   .RefreshFeuille()
                                                   .btnOK.PerformClick()
                                               End With
                                           End Sub)
            AuAffichage(F.Frm_ReleveOdometreAjoutModif, Sub()
                                                            With F.Frm_ReleveOdometreAjoutModif
                                                                .btnSelVehicule.PerformClick()
                                                                .Txt_Feuille1.Text = "777"
                                                                .btnEnregistrer.PerformClick()
                                                            End With
                                                        End Sub)
            ' The two globals are set before the odometer form is opened directly instead of from
            ' Main.
            bProvFrm_Main = False
            gActionReleveOdometreEnCours = 2
            ' ShowDialog runs a modal loop on this thread, and the handlers above and TimMsg run
            ' inside it; it returns once Enregistrer closes the form.
            F.Frm_ReleveOdometreAjoutModif.ShowDialog()
            Assert.Equal(NoVE2.ToString, Valeur("roNoVehicule", "ReleveOdometre", "WHERE roOdometre = 777"))
            ' Worked case: the service is due at 500 on the odometer and the reading is 777, so
            ' one ENTRET alert is raised for V-02.
            Assert.Equal("1", Valeur("COUNT(*)", "Alertes", "WHERE alTypeAlerte = 'ENTRET' AND alNoVehicule = " & NoVE2))
        Finally
            Fermer()
        End Try
    End Sub

    ' The daily pass of the main window's timer (UpdateTransactionsLocation, UpdateOdometre): the
    ' automatic lease payments due since the start, and one 'AUTO' odometer reading a day.
    <Fact>
    Public Sub PaiementsEtRelevesAutomatiquesDuJour()
        SurUnFil(AddressOf PaiementsEtRelevesAutomatiquesDuJourSurLeFil)
    End Sub

    Private Sub PaiementsEtRelevesAutomatiquesDuJourSurLeFil()
        Dim Main As Frm_Main = FenetrePrincipale()
        Try
            ' A leased vehicle, charged every 7 days from 10 days ago, whose odometer rises by 50 a
            ' day from today, as set on its sheet.
            AuAffichage(F.Frm_VehiculesAjoutModif, Sub()
                                                       With F.Frm_VehiculesAjoutModif
                                                           .Txt_Feuille0.Text = "V-LOC"
                                                           ' The vehicle is set up on its sheet: number V-LOC,
                                                           ' a 7-day period, first charge 10 days ago, end in a
                                                           ' year, amount 99, reference AUTO-LOC, and an
                                                           ' odometer that rises by 50 a day.
                                                           .RadioButton30_2.Checked = True
                                                           .RadioButton32_2.Checked = True
                                                           .Txt_Feuille31.Text = "7"
                                                           .DateTimePicker33.Checked = True
                                                           .DateTimePicker33.Value = Date.Today.AddDays(-10)
                                                           .DateTimePicker34.Checked = True
                                                           .DateTimePicker34.Value = Date.Today.AddYears(1)
                                                           .Txt_Feuille35.Text = "99"
                                                           .Txt_Feuille36.Text = "AUTO-LOC"
                                                           .ChkBox55.Checked = True
                                                           .Txt_Feuille56.Text = "50"
                                                           .btnEnregistrer.PerformClick()
                                                       End With
                                                   End Sub)
            ' Here the button is clicked directly, not through AjouterVehicule, because the
            ' sheet's values differ.
            Main.btnAjouter.PerformClick()
            Dim NoVE As String = Valeur("veNoSeq", "Vehicules", "WHERE veNumero2 = 'V-LOC'")
            ' A manual reading of 1000 dated today is the base for the daily rise.
            ExecuteQuery("INSERT INTO ReleveOdometre (roNoVehicule, roDate, roOdometre, roProv, roProvNoSeq) VALUES(" & NoVE & ", " & FormatDateDBase(Date.Today, "d") & ", 1000, 'MA', 0)")
            ' The last pass was yesterday.
            ExecuteQuery("UPDATE ReglesCompil SET rcDateDerniereMAJTransLoc = " & FormatDateDBase(Date.Today.AddDays(-1), "d") & ", rcDateDerniereMAJOdometre = " & FormatDateDBase(Date.Today.AddDays(-1), "d"))

            ' The timers are stopped, so both passes run only when called here.
            Main.UpdateTransactionsLocation()
            Main.UpdateOdometre()

            ' Worked case: charges fall on day -10 and day -3, and the next one (+4) is not yet
            ' due, so there are 2 payments of 99 with the reference AUTO-LOC.
            Assert.Equal("2", Valeur("COUNT(*)", "Locations", "WHERE loModeCreationTransaction = 2 AND loNoRef = 'AUTO-LOC' AND loMontant = 99 AND loNoVehicule = " & NoVE))
            ' One log row for each payment added.
            Assert.Equal("2", Valeur("COUNT(*)", "LogAjoutLocations", ""))
            ' One day since yesterday's pass: 1000 + 50 = 1050.
            Assert.Equal("1", Valeur("COUNT(*)", "ReleveOdometre", "WHERE roProv = 'AUTO' AND roOdometre = 1050 AND roNoVehicule = " & NoVE))

            ' Both passes run once a day only.
            Main.UpdateTransactionsLocation()
            Main.UpdateOdometre()
            ' The counts are unchanged after the second call: 2 payments and 1 'AUTO' reading.
            Assert.Equal("2", Valeur("COUNT(*)", "Locations", ""))
            Assert.Equal("1", Valeur("COUNT(*)", "ReleveOdometre", "WHERE roProv = 'AUTO'"))
        Finally
            Fermer()
        End Try
    End Sub

    ' From the vehicle's tpConducteurs tab, a driving period saved without a driver is refused:
    ' VehiculesConduits stays empty.
    <Fact>
    Public Sub VehiculeConduitSansConducteurRefuse()
        SurUnFil(AddressOf VehiculeConduitSansConducteurRefuseSurLeFil)
    End Sub

    Private Sub VehiculeConduitSansConducteurRefuseSurLeFil()
        Dim Main As Frm_Main = FenetrePrincipale()
        Try
            AjouterVehicule(Main)
            AuAffichage(F.Frm_VehiculesConduitsAjoutModif, Sub()
                                                               With F.Frm_VehiculesConduitsAjoutModif
                                                                   ' Saving without a driver is refused, so the form
                                                                   ' may still be open; it is closed here, or the add
                                                                   ' call below would never return.
                                                                   .btnEnregistrer.PerformClick()
                                                                   If .Visible Then .Close()
                                                               End With
                                                           End Sub)
            Main.AjouterVehiculesConduits()
            ' The table is still empty after the refused save.
            Assert.Equal("0", Valeur("COUNT(*)", "VehiculesConduits", ""))
        Finally
            Fermer()
        End Try
    End Sub

    ' The last of a vehicle's two driving periods is deleted from its tpConducteurs tab, then the
    ' column dialog of that tab is opened and closed: the tab lists the period left.
    <Fact>
    Public Sub ColonnesDesConducteursApresUneSuppression()
        SurUnFil(AddressOf ColonnesDesConducteursApresUneSuppressionSurLeFil)
    End Sub

    Private Sub ColonnesDesConducteursApresUneSuppressionSurLeFil()
        Dim Main As Frm_Main = FenetrePrincipale()
        Try
            Dim NoVE As Integer = AjouterVehicule(Main)
            ' Two periods with driver 0 are inserted directly; the later one, in row 1, is
            ' deleted.
            ExecuteQuery("INSERT INTO VehiculesConduits (vcNoVehicule, vcNoConducteur, vcDateDebut) VALUES (" & NoVE & ", 0, '2026-03-01')")
            ExecuteQuery("INSERT INTO VehiculesConduits (vcNoVehicule, vcNoConducteur, vcDateDebut) VALUES (" & NoVE & ", 0, '2026-04-01')")
            Onglet(Main, "tpConducteurs")
            Main.dgvVehiculesConduits.ClearSelection()
            Main.dgvVehiculesConduits.Rows(1).Selected = True
            ' This is called after the row is selected in code, so that the window takes the key
            ' of the selected period before the delete.
            Main.RefreshNoSeqVehiculesConduits()
            ' The delete confirmation is answered by TimMsg.
            Main.btnSupprimerVehiculesConduits.PerformClick()

            ' The column dialog is cancelled as soon as it shows, so its closing is what refreshes
            ' the tab.
            AuAffichage(F.Frm_GestionColonnesVehiculesConduits, Sub() F.Frm_GestionColonnesVehiculesConduits.btnAnnuler.PerformClick())
            Main.ToolStripMenuItem8.PerformClick()
            ' The grid lists only the period that is left, the same one as in the table.
            Assert.Equal(1, Main.dgvVehiculesConduits.Rows.Count)
            Assert.Equal("1", Valeur("COUNT(*)", "VehiculesConduits", ""))
        Finally
            Fermer()
        End Try
    End Sub

End Class
