' Maintenance jobs (issue 7), each through the forms' own code: the main window's tab code, the
' dialogs it opens and their save code, then the tables read back with the program's own readers.
Public Class MaintenanceTests
    Implements IClassFixture(Of BaseEntretiens)

    ' First fault met inside a dialog (the dialog is then closed); Verifier throws it in the test.
    Private Shared mErreur As Exception

    Private Sub Verifier()
        If mErreur IsNot Nothing Then
            Dim ex As Exception = mErreur
            mErreur = Nothing
            Throw New Exception("Dans une fenêtre : " & ex.Message, ex)
        End If
    End Sub

    ' The program's default form instances (My.Forms), which the forms' code itself uses.
    Private ReadOnly F As Global.VehicleFleetManager.My.MyProject.MyForms = Global.VehicleFleetManager.My.MyProject.Forms

    ''' <summary>
    ''' A vehicle with a first odometer reading (1000), current in the main window as after a click
    ''' in its list; access level 3 on the tabs.
    ''' </summary>
    Private Function VehiculeEnCours() As Integer
        ExecuteQuery("INSERT INTO Vehicules (veNumero2, veFabricant, veModele, veAnneeFabrication, veInactif, veLectureOdometreEn, veNbreJourRappelAssurance, veNbreJourRappelInspection, veNbreJourRappelPermis) VALUES('V1', 'Ford', 'F150', '2020', 0, 1, 30, 30, 30)")
        Dim NoVE As Integer = RetUneValeurDBase("MAX(veNoSeq)", "Vehicules", "", "INT", False)
        ExecuteQuery("INSERT INTO ReleveOdometre (roNoVehicule, roDate, roOdometre, roProv, roProvNoSeq) VALUES(" & NoVE.ToString & ", '01.01.2025', 1000, 'RO', 0)")
        gNA_VE_ProgrammeEntretien = 3
        gNA_VE_EntretiensEffectues = 3
        gNA_VE_Pannes = 3
        gNA_CONFIG_WorkOrders = 3
        Dim dt As New DataTable
        dt.Columns.Add("veNoSeq", GetType(Integer))
        dt.Columns.Add("veInactif", GetType(Integer))
        dt.Rows.Add(NoVE, 0)
        F.Frm_Main.DataGridView1.DataSource = dt
        F.Frm_Main.DataGridView1.Rows(0).Selected = True
        F.Frm_Main.NoSeqEnCours = NoVE
        Return NoVE
    End Function

    ''' <summary>A part in stock (10 on hand), made in the parts dialog.</summary>
    Private Function PieceEnStock() As Integer
        ExecuteQuery("INSERT INTO Fournisseurs (foNom) VALUES('Garage')")
        gActionEnCours = 2
        AuAffichage(F.Frm_PiecesAjoutModif, Sub()
                                                With F.Frm_PiecesAjoutModif
                                                    .Txt_Feuille0.Text = "10"
                                                    .Txt_Feuille2.Text = "F-1"
                                                    .Txt_Feuille3.Text = "Filtre"
                                                    .Txt_Feuille4.Text = "12.50"
                                                    .ComboBox6.SelectedIndex = 1
                                                    .Enregistrer()
                                                End With
                                            End Sub)
        bProvFrm_DetailEntretienAjoutModif = True
        F.Frm_PiecesAjoutModif.ShowDialog()
        Verifier()
        bProvFrm_DetailEntretienAjoutModif = False
        Return RetUneValeurDBase("MAX(piNoSeq)", "Pieces", "", "INT", False)
    End Function

    ''' <summary>TestDatabase.AuAffichage; the first exception there is kept for Verifier.</summary>
    Private Sub AuAffichage(ByVal Fenetre As Form, ByVal Faire As System.Action)
        TestDatabase.AuAffichage(Fenetre, Faire, Sub(ex) If mErreur Is Nothing Then mErreur = ex)
    End Sub

    ''' <summary>Cost line in the detail dialog: Qte units of a part.</summary>
    Private Sub LignePiece(ByVal NoPiece As Integer, ByVal Qte As String)
        AuAffichage(F.Frm_DetailEntretienAjoutModif, Sub()
                                                         With F.Frm_DetailEntretienAjoutModif
                                                             .RadioButton10_1.Checked = True
                                                             For i As Integer = 0 To .ComboBox0.Items.Count - 1
                                                                 If CType(.ComboBox0.Items(i), ValueDescriptionPair).Value = NoPiece Then .ComboBox0.SelectedIndex = i
                                                             Next
                                                             .Txt_Feuille3.Text = Qte
                                                             .Enregistrer()
                                                         End With
                                                     End Sub)
    End Sub

    ''' <summary>Picks the service of that description in the catalogue window and confirms.</summary>
    Private Sub ChoisirEntretien(ByVal frm As Frm_Entretiens, ByVal sDescr As String)
        frm.DataGridView1.ClearSelection()
        For Each Ligne As DataGridViewRow In frm.DataGridView1.Rows
            If Ligne.Cells(0).Value.ToString = sDescr Then Ligne.Selected = True
        Next
        frm.RefreshFeuille()
        frm.OK()
    End Sub

    ''' <summary>Clicks a button of the main window through its handler (the window is not shown).</summary>
    Private Sub Cliquer(ByVal sHandler As String)
        GetType(Frm_Main).GetMethod(sHandler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(F.Frm_Main, New Object() {Nothing, EventArgs.Empty})
    End Sub

    ' Programme tab: a service of the catalogue added to the vehicle, marked done, then cancelled.
    <Fact>
    Public Sub EntretienAjouteAuProgrammePuisEffectue()
        Dim NoVE As Integer = VehiculeEnCours()
        ExecuteQuery("INSERT INTO ListeServices (lsDescr, lsFreqRappelActif, lsFreqNB, lsFreqType, lsFreqOdo, lsRappAvantDuFreqNB, lsRappAvantDuFreqType, lsRappAvantDuFreqOdo) VALUES('Vidange', 1, 6, 3, 5000, 30, 1, 500)")

        AuAffichage(F.Frm_Entretiens, Sub() ChoisirEntretien(F.Frm_Entretiens, "Vidange"))
        F.Frm_Main.AjouterProgrammeEntretien()
        Verifier()
        Dim NoSV As Integer = RetUneValeurDBase("MAX(svNoSeq)", "ServicesVehicules", "WHERE svNoVehicule = " & NoVE.ToString, "INT", False)
        Assert.True(NoSV > 0)

        F.Frm_Main.RefreshDatagridProgrammeEntretien(NoVE, False, False, True, True)
        AuAffichage(F.Frm_EntretienEffectue, Sub()
                                                 F.Frm_EntretienEffectue.Txt_LectureOdo.Text = "12000"
                                                 F.Frm_EntretienEffectue.Enregistrer()
                                             End Sub)
        Cliquer("btnEntretienComplete_Click")
        Verifier()

        Dim NoEnt As Integer = RetUneValeurDBase("MAX(entNoSeq)", "Entretiens", "WHERE entNoVehicule = " & NoVE.ToString & " AND entDescription = 'Vidange'", "INT", False)
        Assert.True(NoEnt > 0)
        Assert.Equal(12000, CInt(RetUneValeurDBase("roOdometre", "ReleveOdometre", "WHERE roProv = 'RE' AND roProvNoSeq = " & NoEnt.ToString, "INT", False)))
        Assert.Equal(17000, CInt(RetUneValeurDBase("svNextDueOdo", "ServicesVehicules", "WHERE svNoSeq = " & NoSV.ToString, "INT", False)))

        ' Cancelled once confirmed, the service is due again at the reading it was done at.
        Using New RepondeurMessages(DialogResult.Yes)
            Cliquer("Button1_Click")
        End Using
        Assert.Equal(12000, CInt(RetUneValeurDBase("svNextDueOdo", "ServicesVehicules", "WHERE svNoSeq = " & NoSV.ToString, "INT", False)))
    End Sub

    ' Maintenance lists: a template made in its window, given a service, and applied to a vehicle.
    <Fact>
    Public Sub ListeEntretiensAppliqueeAuVehicule()
        Dim NoVE As Integer = VehiculeEnCours()
        ExecuteQuery("INSERT INTO ListeServices (lsDescr, lsFreqRappelActif, lsFreqNB, lsFreqType, lsFreqOdo, lsRappAvantDuFreqNB, lsRappAvantDuFreqType, lsRappAvantDuFreqOdo) VALUES('Pneus', 1, 1, 4, 20000, 30, 1, 500)")

        AuAffichage(F.Frm_ListesEntretiens, Sub()
                                                AuAffichage(F.Frm_ListesEntretiensAjoutModif, Sub()
                                                                                                  F.Frm_ListesEntretiensAjoutModif.Txt_Feuille0.Text = "Hiver"
                                                                                                  F.Frm_ListesEntretiensAjoutModif.Enregistrer()
                                                                                              End Sub)
                                                F.Frm_ListesEntretiens.AjouterEnreg()
                                                ' "Ajouter un entretien" opens a new service picker of its own.
                                                Dim hPicker As EventHandler = Nothing
                                                hPicker = Sub()
                                                              For Each frm As Form In Application.OpenForms
                                                                  If TypeOf frm Is Frm_Entretiens AndAlso frm.Visible Then
                                                                      RemoveHandler Application.Idle, hPicker
                                                                      ChoisirEntretien(CType(frm, Frm_Entretiens), "Pneus")
                                                                      Exit For
                                                                  End If
                                                              Next
                                                          End Sub
                                                AddHandler Application.Idle, hPicker
                                                GetType(Frm_ListesEntretiens).GetMethod("Button2_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(F.Frm_ListesEntretiens, New Object() {Nothing, EventArgs.Empty})
                                                F.Frm_ListesEntretiens.Close()
                                            End Sub)
        F.Frm_ListesEntretiens.ShowDialog()
        Verifier()

        AuAffichage(F.Frm_SelListeEntretien, Sub() F.Frm_SelListeEntretien.OK())
        GetType(Frm_Main).GetMethod("LinkLabel1_LinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(F.Frm_Main, New Object() {Nothing, Nothing})
        Verifier()

        Assert.Equal("Pneus", RetUneValeurDBase("svDescrService", "ServicesVehicules", "WHERE svNoVehicule = " & NoVE.ToString, "String", False))
    End Sub

    ' Parts tab: Modifier opens the part attached to the vehicle; the tab shows the saved change.
    <Fact>
    Public Sub PieceDuVehiculeModifiee()
        Dim NoVE As Integer = VehiculeEnCours()
        Dim NoPiece As Integer = PieceEnStock()
        ExecuteQuery("INSERT INTO DetailPiecesVE (dpvNoVE, dpvNoPieces) VALUES(" & NoVE.ToString & ", " & NoPiece.ToString & ")")
        F.Frm_Main.RefreshDatagridPieces(NoVE)

        AuAffichage(F.Frm_PiecesAjoutModif, Sub()
                                                Assert.Equal("Filtre", F.Frm_PiecesAjoutModif.Txt_Feuille3.Text)
                                                F.Frm_PiecesAjoutModif.Txt_Feuille3.Text = "Filtre neuf"
                                                F.Frm_PiecesAjoutModif.Enregistrer()
                                            End Sub)
        F.Frm_Main.ModifierPieces()
        Verifier()

        Assert.Equal(NoPiece, CInt(RetUneValeurDBase("MAX(piNoSeq)", "Pieces", "", "INT", False)))
        Assert.Equal("Filtre neuf", F.Frm_Main.dgvPieces.SelectedRows(0).Cells(1).Value)
    End Sub

    ' Breakdowns tab: a breakdown, then a cost line that takes 2 parts out of stock; deleted, lines give
    ' their parts back.
    <Fact>
    Public Sub LigneDeCoutDePanneSortLaPieceDuStock()
        Dim NoVE As Integer = VehiculeEnCours()
        Dim NoPiece As Integer = PieceEnStock()

        AuAffichage(F.Frm_PannesAjoutModif, Sub()
                                                F.Frm_PannesAjoutModif.Txt_Feuille6.Text = "Crevaison"
                                                F.Frm_PannesAjoutModif.Txt_Feuille8.Text = "1500"
                                                F.Frm_PannesAjoutModif.Enregistrer()
                                            End Sub)
        F.Frm_Main.RefreshDatagridPannes(NoVE, False, False, False, True, 0, 0)    ' the tab shown
        F.Frm_Main.AjouterPannes()
        Verifier()
        Dim NoPanne As Integer = RetUneValeurDBase("MAX(panNoSeq)", "Pannes", "WHERE panNoVehicule = " & NoVE.ToString, "INT", False)
        Assert.True(NoPanne > 0)

        F.Frm_Main.RefreshDatagridPannes(NoVE, False, False, False, True, 0, NoPanne)
        LignePiece(NoPiece, "2")
        F.Frm_Main.AjouterDetailPannes()
        Verifier()

        Assert.Equal(8, CInt(RetUneValeurDBase("piQteEnMain", "Pieces", "WHERE piNoSeq = " & NoPiece.ToString, "INT", False)))
        Assert.Equal(1, CInt(RetUneValeurDBase("COUNT(*)", "DetailEntretiens", "WHERE deLieAUnePanne = 1 AND deNoEntretien = " & NoPanne.ToString & " AND deNoPiece = " & NoPiece.ToString, "INT", False)))

        ' A French user deletes the line of 2 and a line of half a part: both go back to stock.
        EnFrancais(Sub()
                       LignePiece(NoPiece, "0,5")
                       F.Frm_Main.AjouterDetailPannes()
                       Verifier()
                       F.Frm_Main.dgvDetailPannes.SelectAll()
                       Using New RepondeurMessages(DialogResult.Yes)
                           Cliquer("btnSupprimerDetailPannes_Click")
                       End Using
                   End Sub)
        Assert.Equal(10D, CDec(RetUneValeurDBase("piQteEnMain", "Pieces", "WHERE piNoSeq = " & NoPiece.ToString, "DOUBLE", False)))
    End Sub

    ' Breakdowns tab: a cost line of 2 parts changed to another part gives the first part its 2 back.
    <Fact>
    Public Sub LigneDeCoutChangeeDePieceRendLAncienneAuStock()
        Dim NoVE As Integer = VehiculeEnCours()
        Dim NoPieceA As Integer = PieceEnStock()
        Dim NoPieceB As Integer = PieceEnStock()
        ExecuteQuery("INSERT INTO Pannes (panNoVehicule, panDescription) VALUES(" & NoVE.ToString & ", 'Crevaison')")
        Dim NoPanne As Integer = RetUneValeurDBase("MAX(panNoSeq)", "Pannes", "WHERE panNoVehicule = " & NoVE.ToString, "INT", False)
        F.Frm_Main.RefreshDatagridPannes(NoVE, False, False, False, True, 0, NoPanne)
        LignePiece(NoPieceA, "2")
        F.Frm_Main.AjouterDetailPannes()
        Verifier()

        F.Frm_Main.RefreshNoSeqDetailPannes()
        LignePiece(NoPieceB, "2")
        F.Frm_Main.ModifierDetailPannes()
        Verifier()

        Assert.Equal(10, CInt(RetUneValeurDBase("piQteEnMain", "Pieces", "WHERE piNoSeq = " & NoPieceA.ToString, "INT", False)))
        Assert.Equal(8, CInt(RetUneValeurDBase("piQteEnMain", "Pieces", "WHERE piNoSeq = " & NoPieceB.ToString, "INT", False)))
    End Sub

    ' Work orders tab: an order with a cost line (3 parts out of stock), converted to maintenance done.
    <Fact>
    Public Sub OrdreDeTravailAvecPieceConvertiEnEntretien()
        Dim NoVE As Integer = VehiculeEnCours()
        Dim NoPiece As Integer = PieceEnStock()

        AuAffichage(F.Frm_WorkOrdersAjoutModif, Sub()
                                                    With F.Frm_WorkOrdersAjoutModif
                                                        .Txt_Feuille6.Text = "Freins"
                                                        .Txt_Feuille8.Text = "2500"
                                                        .RadioButton10_3.Checked = True
                                                        .Enregistrer()
                                                    End With
                                                End Sub)
        F.Frm_Main.RefreshDatagridWorkOrders(NoVE, False, False, False, True, 0, 0)    ' the tab shown
        F.Frm_Main.AjouterWorkOrders()
        Verifier()
        Dim NoWO As Integer = RetUneValeurDBase("MAX(woNoSeq)", "WorkOrders", "WHERE woNoVehicule = " & NoVE.ToString, "INT", False)
        Assert.True(NoWO > 0)

        F.Frm_Main.RefreshDatagridWorkOrders(NoVE, False, False, False, True, 0, NoWO)
        F.Frm_Main.RefreshNoSeqWorkOrders()
        LignePiece(NoPiece, "3")
        F.Frm_Main.AjouterDetailWorkOrders()
        Verifier()
        Assert.Equal(7, CInt(RetUneValeurDBase("piQteEnMain", "Pieces", "WHERE piNoSeq = " & NoPiece.ToString, "INT", False)))

        ' The conversion asks for a confirmation: answered Yes as soon as the message box shows.
        Dim hOui As EventHandler = Nothing
        hOui = Sub()
                   For Each frm As Form In Application.OpenForms
                       If frm.GetType.Name Like "*MessageBox*" Then
                           RemoveHandler Application.Idle, hOui
                           frm.DialogResult = DialogResult.Yes
                           Exit For
                       End If
                   Next
               End Sub
        AddHandler Application.Idle, hOui
        Cliquer("btnConvertEntretienEffectue_Click")
        Verifier()
        RemoveHandler Application.Idle, hOui

        Dim NoEnt As Integer = RetUneValeurDBase("MAX(entNoSeq)", "Entretiens", "WHERE entNoVehicule = " & NoVE.ToString & " AND entDescription = 'Freins'", "INT", False)
        Assert.True(NoEnt > 0)
        Assert.Equal(0, CInt(RetUneValeurDBase("COUNT(*)", "WorkOrders", "WHERE woNoSeq = " & NoWO.ToString, "INT", False)))
        Assert.Equal(1, CInt(RetUneValeurDBase("COUNT(*)", "DetailEntretiens", "WHERE deLieAUnWorkOrder = 0 AND deNoEntretien = " & NoEnt.ToString & " AND deNoPiece = " & NoPiece.ToString, "INT", False)))
        Assert.Equal(2500, CInt(RetUneValeurDBase("roOdometre", "ReleveOdometre", "WHERE roProv = 'RE' AND roProvNoSeq = " & NoEnt.ToString, "INT", False)))
    End Sub

End Class

''' <summary>One database for the maintenance tests (its creation is slow); each test makes its own vehicle.</summary>
Public Class BaseEntretiens
    Public Sub New()
        ' The windows keep their sizes in config.cfg of the data folder.
        Directory.CreateDirectory(Path.Combine(NouvelleBase(), "VehicleFleetManager"))
        ' Column widths, visible columns and window sizes of a first start, as the main window's Load sets them.
        Dim Defaut As Reflection.MethodInfo = GetType(Frm_Main).GetMethod("ValeurParDefautConfigPoste", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        For Each Champ As Reflection.FieldInfo In GetType(Module1).GetFields()
            If Champ.Name Like "g#*" And Champ.FieldType Is GetType(Integer) Then Champ.SetValue(Nothing, CInt(Defaut.Invoke(Global.VehicleFleetManager.My.MyProject.Forms.Frm_Main, New Object() {Champ.Name})))
        Next
    End Sub
End Class
