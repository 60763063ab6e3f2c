Imports System.Data.OleDb

Partial Module Module1

    Public Function TrouverReqListeItem(ByVal sNomChamps As String, ByVal sNomChampsLong As String, ByVal dgv As System.Windows.Forms.DataGridView, ByVal NB_ChampsGrid As Integer, ByVal iNoChampsTexte As Integer, ByVal bSelTous As Boolean, ByRef sReqItem As String, ByRef sTexteReqItem As String) As Integer
        'Cette fonction va retourner le nombre de ligne dans le grid,
        'la requête de la liste des éléments sélectionnés et le texte
        'informatif qui décrit la liste de la requête.
        Dim iNoRow As Integer

        'Avec l'ajout de l'option pour sélectionner "Tous", on ajoute un noseq d'une valeur
        'de 999999 pour ne pas qu'aucune valeur n'est sélectionnée. De cette façon, il y a
        'toujours une valeur sélectionnée, ce qui fait que le test suivant va toujours être faux.
        'A moins que "Tous" ait été sélectionné, il est affiché à la ligne "sReqItem = " " en fin de fonction.
        'Si l'on va directement à la réponse du test à False,
        'à ce moment, on va arrêter tout traitement, sauf pour quelques initialisations
        'de variable. Si le test est True, donc aucune sélection, par la suite, puisqu'on
        'On ajoute 999999 au grid après le test. Donc, lorsque le grid est remplit quand même
        'avec 999999, aucun résultat ne sera retourné.
        iNoRow = dgv.SelectedRows.Count

        ' With nothing selected, the filter compares against 999999, a key meant to match no row,
        ' so the caller gets an empty result instead of an unfiltered one.
        If dgv.SelectedRows.Count <= 0 Then
            sReqItem = " AND " & sNomChamps & " = 999999 "
            sTexteReqItem = sNomChampsLong & MLString.ml_string(2436, " : Aucun")
        Else
            'Parcours le numéro des véhicules et crée une requête
            'de sélection des véhicules qui sont sélectionnés dans le grid
            sReqItem = RetReqListeValGrid(dgv, NB_ChampsGrid)

            'Avec l'ajout de l'option pour sélectionner "Tous", on ajoute un noseq d'une valeur
            'de 999999 pour ne pas qu'aucune valeur n'est sélectionnée. De cette façon, il y a
            'toujours une valeur sélectionnée, ce qui fait que le test suivant va toujours être faux.
            sTexteReqItem = sNomChampsLong & " : " & Mid(RetReqListeValGrid(dgv, iNoChampsTexte), 2, Len(RetReqListeValGrid(dgv, iNoChampsTexte)) - 1)

            If sReqItem = "" Then
                sReqItem = " AND " & sNomChamps & " = 999999 "
                sTexteReqItem = sNomChampsLong & MLString.ml_string(2436, " : Aucun")
            Else
                'Si des items sont sélectionnés, alors construit la requête des éléments sélectionnés
                sReqItem = Replace(sReqItem, ",", " OR " & sNomChamps & " = ")
                ' Mid from position 4 drops the first three characters. For a list such as ",5,7",
                ' the Replace gives " OR F = 5 OR F = 7" (F being sNomChamps), and this line turns
                ' it into " AND ( F = 5 OR F = 7) ".
                sReqItem = " AND (" & Mid(sReqItem, 4, Len(sReqItem) - 3) & ") "
            End If

            ' "Tous" is tested last, so it replaces whatever filter was built with a blank clause
            ' that restricts nothing. This happens only when at least one row is selected; with no
            ' selection, the 999999 filter stays.
            If bSelTous = True Then
                sReqItem = " "
                sTexteReqItem = sNomChampsLong & MLString.ml_string(2435, " : Tous")
            End If

        End If

        ' This is the count of selected rows, not of all rows in the grid.
        Return iNoRow
    End Function

    Public Function RetEtatAlertes(ByVal NoSeqAlerte As Integer) As Integer
        Dim dDateAlerte As Date
        Dim readerDB As OleDbDataReader = Nothing
        Dim sTypeAlerte As String
        Dim iNbJoursRappel As Integer
        Dim dDateRef As Date
        Dim iNoSeqProv As Integer

        RetEtatAlertes = 0
        sTypeAlerte = RetUneValeurDBase("alTypeAlerte", "Alertes", " WHERE alNoSeq = " & NoSeqAlerte.ToString, "String", False)

        ' Every type except RELODO and ENTRET is judged on its reference date; those two take
        ' their state from the branch below.
        If sTypeAlerte <> "RELODO" And sTypeAlerte <> "ENTRET" Then

            iNbJoursRappel = RetUneValeurDBase("alNbreJourRappel", "Alertes", " WHERE alNoSeq = " & NoSeqAlerte.ToString, "Integer", False)

            dDateRef = RetUneValeurDBase("alDateRef", "Alertes", " WHERE alNoSeq = " & NoSeqAlerte.ToString, "Date", False)

            dDateAlerte = dDateRef

            ' State 1 runs from iNbJoursRappel days before alDateRef up to and including
            ' alDateRef, and state 2 starts the day after. With a reference on the 10th and 7 days
            ' of notice: 0 before the 3rd, 1 from the 3rd to the 10th, 2 from the 11th.
            If Date.Today >= dDateAlerte.AddDays(iNbJoursRappel * -1) And _
            Date.Today <= dDateAlerte Then
                RetEtatAlertes = 1
            ElseIf Date.Today > dDateAlerte Then
                RetEtatAlertes = 2
            Else
                RetEtatAlertes = 0
            End If
        Else

            iNoSeqProv = RetUneValeurDBase("alProvNoSeq", "Alertes", " WHERE alNoSeq = " & NoSeqAlerte.ToString, "Integer", False)

            If sTypeAlerte = "ENTRET" Then
                ' RetrieveEtatEntretien can run twice, once for each test. Any value other than 1
                ' or 2 maps to 0.
                If RetrieveEtatEntretien(iNoSeqProv) = 1 Then
                    RetEtatAlertes = 1
                ElseIf RetrieveEtatEntretien(iNoSeqProv) = 2 Then
                    RetEtatAlertes = 2
                Else
                    RetEtatAlertes = 0
                End If
            ElseIf sTypeAlerte = "RELODO" Then
                ' A RELODO alert always reports state 2.
                RetEtatAlertes = 2
            End If

        End If
    End Function

    Public Function RetConsommVehicule(ByVal NoSeqVE As Integer, Optional ByVal iTypeConsomm As Integer = 1) As Double
        Dim dDatePremiereOdom As Date
        Dim dDateDerniereOdom As Date
        Dim iPremiereOdom As Integer
        Dim iDerniereOdom As Integer
        Dim readerDB As OleDbDataReader = Nothing
        Dim dQte As Double
        Dim iDiffOdom As Integer

        RetConsommVehicule = 0

        Try
            LectureFBReader(readerDB, "SELECT peDate,peOdometre FROM PleinsEssence WHERE peOdometre > 0 AND peNoVehicule = " & _
                            NoSeqVE.ToString & " ORDER BY peDate ASC", Nothing)
            ' If the vehicle has no fill with an odometer above 0, Read finds no row and GetValue
            ' throws, so the Catch returns 0.
            readerDB.Read()

            dDatePremiereOdom = CDate(readerDB.GetValue(0))
            iPremiereOdom = readerDB.GetValue(1)
            readerDB.Close()

            ' The end reading is peOdometreFin of the latest dated fill. When that is 0, the block
            ' below falls back to the peOdometre of that same latest fill.
            LectureFBReader(readerDB, "SELECT peDate,peOdometreFin FROM PleinsEssence WHERE peOdometre > 0 AND peNoVehicule = " & _
                            NoSeqVE.ToString & " ORDER BY peDate DESC", Nothing)
            readerDB.Read()

            dDateDerniereOdom = CDate(readerDB.GetValue(0))
            iDerniereOdom = readerDB.GetValue(1)
            readerDB.Close()

            'Si l'odomètre de fin (de la deresière odometre) = 0, donc le reste à 0, alors chercher une autre odomètre de fin pleine.
            'Chercher l'odomètre de départ a partir de la dérnière fin odomètre.
            If iDerniereOdom = 0 Then
                LectureFBReader(readerDB, "SELECT peDate,peOdometre FROM PleinsEssence WHERE peOdometre > 0 AND peNoVehicule = " & _
                                NoSeqVE.ToString & " ORDER BY peDate DESC", Nothing)
                readerDB.Read()

                dDateDerniereOdom = CDate(readerDB.GetValue(0))
                iDerniereOdom = readerDB.GetValue(1)
                readerDB.Close()
            End If

            ' Fuel is summed over every fill of the vehicle dated from the first to the last fill,
            ' both ends included. This also counts fills whose odometer is 0.
            dQte = RetUneValeurDBase("SUM(peQte)", "PleinsEssence", " WHERE peDate BETWEEN " & _
                                     FormatDateDBase(dDatePremiereOdom, "d") & " AND " & FormatDateDBase(dDateDerniereOdom, "d") & " AND peNoVehicule = " & _
                                     NoSeqVE.ToString, "Double", False)

            iDiffOdom = iDerniereOdom - iPremiereOdom

            'Protection contre la division par zéro si l'odometre départ et fin sont = à zéro.
            If iDiffOdom <> 0 AndAlso dQte <> 0 Then
                ' Type 1 is distance per unit of fuel and type 2 is fuel per 100 units of
                ' distance; any other type leaves 0. From 1000 to 1500 with 40 units, type 1 gives
                ' 500 / 40 = 12.5 and type 2 gives 40 * 100 / 500 = 8.
                If iTypeConsomm = 1 Then
                    RetConsommVehicule = iDiffOdom / dQte
                ElseIf iTypeConsomm = 2 Then
                    RetConsommVehicule = (dQte * 100) / iDiffOdom
                End If
            End If
        Catch ex As Exception
            If readerDB IsNot Nothing AndAlso Not readerDB.IsClosed Then readerDB.Close()
            RetConsommVehicule = 0
        End Try

    End Function

    Public Sub GotoOrderVersion(ByVal sVersion As String)

        ' The galrolio customization sends the user to its contact page instead of the order site.
        ' Failures to start the browser are swallowed here.
        If gCust_galrolio = 1 Then
            GotoContactPage()
        Else
            Try
                ' gCust_garviren is an Integer compared with "1"; Visual Basic converts the
                ' operands, so the test holds when the value is 1. The two links differ only in
                ' the source parameter.
                If gCust_garviren = "1" Then
                    OuvrirAdresse("http://sites.fastspring.com/zaltelin/product/vehiclefleetmanager" & sVersion & "edition?source=vehiculefleet")
                Else
                    OuvrirAdresse("http://sites.fastspring.com/zaltelin/product/vehiclefleetmanager" & sVersion & "edition")
                End If
            Catch ex As Exception

            End Try
        End If
    End Sub

    Public Sub GotoOrderPage()
        ' Modal: the caller waits until the dialog closes.
        Frm_AideAchat.ShowDialog()
    End Sub

    Public Sub GotoOrderPageWebsite()

        If gCust_galrolio = 1 Then
            GotoContactPage()
        Else
            Try
                ' The address comes from the language strings, so each translation can point to
                ' its own page.
                OuvrirAdresse(MLString.ml_string(750, "http://www.zaltelin.example/fr/order.html"))
            Catch ex As Exception

            End Try
        End If

    End Sub

    Public Sub GotoContactPage()

        If gCust_galrolio = 1 Then
            Try
                OuvrirAdresse("http://galrolio.example/Contac.aspx")
            Catch ex As Exception

            End Try
        Else
            Try
                If gCust_garviren = "1" Then
                    OuvrirAdresse("mailto:sales@zaltelin.example")
                Else
                    OuvrirAdresse(MLString.ml_string(751, "http://www.zaltelin.example/fr/support.html"))
                End If
            Catch ex As Exception

            End Try
        End If

    End Sub

    ''' <summary>
    ''' Returns the ORDER BY clause for a lookup table named by sTable, compared case-insensitively.
    ''' A table not listed leaves the result Nothing, which concatenates as an empty string, so that
    ''' list is left unsorted.
    ''' </summary>
    Public Function AjoutOrderByComboBox(ByVal sTable As String) As String

        'Permet de savoir si le classement du combobox fonctionne et pour quelle table.
        'Trier numériquement les véhicules si choisi et bNumeriquement = 1 au démarrage de
        'FleetManager. Sinon, sinon Trier par ordre alphabétique.

        If gbTrierVENumeriquement Then
            ' The numeric option casts veNumero2 to an integer inside the query, so every vehicle
            ' number must be numeric text while gbTrierVENumeriquement is on.
            If UCase(sTable) = UCase("Vehicules") Then
                'Cast transforme le texte de numéro de véhicule en entier pour le trier numériquement.
                AjoutOrderByComboBox = " ORDER BY CAST(veNumero2 AS INT)"
            End If
        Else
            If UCase(sTable) = UCase("Vehicules") Then
                AjoutOrderByComboBox = " ORDER BY UPPER((veNumero2 || ' - ' || veFabricant || '/' || veModele || '/' || veAnneeFabrication))"
            End If
        End If

        If UCase(sTable) = UCase("Fournisseurs") Then
            AjoutOrderByComboBox = " ORDER BY UPPER(foNom)"
        End If

        If UCase(sTable) = UCase("Conducteurs") Then
            AjoutOrderByComboBox = " ORDER BY UPPER((coNumero || ' - ' || UPPER(coNom) || ', ' || coPrenom))"
        End If

        If UCase(sTable) = UCase("SF_TypeVehicule") Then
            AjoutOrderByComboBox = " ORDER BY UPPER(stvDescription)"
        End If

        If UCase(sTable) = UCase("SF_Departement") Then
            AjoutOrderByComboBox = " ORDER BY UPPER(sdeDescription)"
        End If

        If UCase(sTable) = UCase("SF_Carburant") Then
            AjoutOrderByComboBox = " ORDER BY UPPER(scaDescription)"
        End If

        If UCase(sTable) = UCase("SF_LectureOdometreEn") Then
            AjoutOrderByComboBox = " ORDER BY UPPER(sloDescription)"
        End If

        If UCase(sTable) = UCase("GroupeVehicules") Then
            AjoutOrderByComboBox = " ORDER BY UPPER(gvCode)"
        End If

        If UCase(sTable) = UCase("SF_EtatProv") Then
            AjoutOrderByComboBox = " ORDER BY UPPER(sepDescription)"
        End If

        If UCase(sTable) = UCase("SF_CategorieFournisseur") Then
            AjoutOrderByComboBox = " ORDER BY UPPER(scfDescription)"
        End If

        If UCase(sTable) = UCase("Pieces") Then
            AjoutOrderByComboBox = " ORDER BY UPPER((piNumero || ' - ' || piDescription))"
        End If

        If UCase(sTable) = UCase("NIVEAUXACCES") Then
            AjoutOrderByComboBox = " ORDER BY UPPER(naDescription)"
        End If

    End Function

    'Cette fonction va vérifier à distance sur le site web si l'url existe.
    'Usage : Dim webExists As Boolean = IsURLValid("http://www.site.example")
    Public Function IsURLValid(ByVal sURL As String) As Boolean
        Dim webRequest As System.Net.WebRequest
        Dim webResponse As System.Net.WebResponse
        ' The Uri is built outside the Try, so a malformed address throws to the caller instead of
        ' returning False.
        Dim uURL As New Uri(sURL)
        webRequest = System.Net.WebRequest.Create(uURL)
        Try
            ' GetResponse raises on error status codes as well as on network failures, so either
            ' gives False. The call blocks until the server answers or times out.
            webResponse = webRequest.GetResponse
            webResponse.Close()
            webRequest = Nothing
            Return True
        Catch catException As Exception
            webRequest = Nothing
            Return False
        End Try
    End Function

    Public Sub TutorialCreateVehicle()
        'Purpose: To show the tutorial about How Add a new Vehicule from Vehicle Fleet Manager Flash page.
        OuvrirAdresse("http://www.zaltelin.example/flashdemo/vfm_addnewvehicle/AddNewVehicle.html")
    End Sub

    Public Sub TutorialCreateVehicleGroup()
        'Purpose: To show the tutorial about How create a Vehicule Group from Vehicle Fleet Manager Flash page.
        OuvrirAdresse("http://www.zaltelin.example/flashdemo/vfm_createvehiclegroup/CreateVehicleGroup.html")
    End Sub

    Public Sub TutorialCreateMasterService()
        'Purpose: To show the tutorial about How create a Master Service from Vehicle Fleet Manager Flash page.
        OuvrirAdresse("http://www.zaltelin.example/flashdemo/vfm_addmasterservice/AddMasterService.html")
    End Sub

    Public Sub TutorialExportToExcel()
        'Purpose: To show the tutorial about How Export a Report to Excel from Vehicle Fleet Manager Flash page.
        OuvrirAdresse("http://www.zaltelin.example/flashdemo/vfm_exportreportstoexcel/ExportReportsToExcel.html")
    End Sub

    Public Sub TutorialCreateServiceTemplate()
        'Purpose: To show the tutorial about How create and apply Service Template from Vehicle Fleet Manager Flash page.
        OuvrirAdresse("http://www.zaltelin.example/flashdemo/vfm_howtocreateandapplyservicetemplate/HowToCreateAndApplyAServiceTemplateToAVehicle.html")
    End Sub

    ''' <summary>
    ''' Encoding.GetBytes throws when strData is Nothing.
    ''' </summary>
    Public Function StringAsUtf8Bytes(ByVal strData As String) As Byte()
        Return System.Text.Encoding.UTF8.GetBytes(strData)
    End Function

    Public Sub SelTexteBox(ByRef TexteBox As TextBox, Optional ByVal bDontSetColor As Boolean = False)
        ' bSelectedText is one flag shared by every text box. SelTexteBox2emeAction consumes it
        ' once, so the select-all survives exactly one following action and later clicks place the
        ' caret normally.
        bSelectedText = True
        TexteBox.SelectAll()
        If Not bDontSetColor Then TexteBox.BackColor = System.Drawing.Color.LightGoldenrodYellow
    End Sub

    Public Sub SelTexteBox2emeAction(ByRef TexteBox As TextBox)
        'Même si data est cliqué une seconde fois dans la boite texte
        If bSelectedText = True Then
            TexteBox.SelectAll()
            bSelectedText = False
        Else
            'Ne re-selectionne pas pour permettre de placer le curseur où l'on veut.
        End If
    End Sub

    'iNoWO : Numéro de table entretien à imprimer.
    'bAffPreviewFeuilleSeulement : Utilisé cas seulement. Si un problème à l'impression
    'sous VE.net. Permet d'afficher seulement la feuille de travail en mode WYSIWIG pour
    'que l'utilisateur puissent l'inprimer de VB6.
    Public Sub PrintWorkOders(ByVal NoWO As Integer, ByVal bShowOnly As Boolean, Optional ByVal bAffPreviewFeuilleSeulement As Boolean = False)
        Dim sNomEnt As String
        Dim sOrderBy As String
        Dim sFilterGroupe As String
        Dim grField As DevExpress.XtraReports.UI.GroupField
        Dim grField2 As DevExpress.XtraReports.UI.GroupField
        Dim rptWO As xrWODetailles
        Dim sFilterENT As String
        Dim dtVehicule As DataTable

        sFilterGroupe = ""
        sFilterENT = ""
        sOrderBy = ""

        sNomEnt = RetUneValeurDBase("RCCIENAME", "ReglesCompil", "", "String", False)

        grField = New DevExpress.XtraReports.UI.GroupField
        grField2 = New DevExpress.XtraReports.UI.GroupField
        rptWO = New xrWODetailles()

        rptWO.lblGroupe.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Vehicule")})
        grField.FieldName = "Vehicule"
        rptWO.lblAffNomGroupe.Text = MLString.ml_string(1691, "Véhicule :")

        rptWO.lblHeader.Text = sNomEnt
        rptWO.lblFooter.Text = sNomEnt

        rptWO.lblDemandeParENT.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "DemandePar")})

        rptWO.lblEntrepriseENT.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Entreprise")})
        rptWO.lblTechnicienENT.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Technicien")})

        rptWO.lblAffEntreprise.Text = MLString.ml_string(1584, "Entreprise en charge :")
        rptWO.lblAffTechnicien.Text = MLString.ml_string(1583, "Technicien en charge :")

        ' The outer group is the vehicle label and the inner group is the work order number.
        rptWO.GroupHeaderVE.GroupFields.Add(grField)

        grField2.FieldName = "woNoSeq"
        rptWO.GroupHeaderENT.GroupFields.Add(grField2)

        rptWO.lblCoutTotal.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "CoutTot")})
        ' "{0:c}" formats with the currency of the current culture.
        rptWO.lblCoutTotal.DataBindings(0).FormatString = "{0:c}"

        rptWO.lblCoutUn.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "deCoutUn")})
        rptWO.lblCoutUn.DataBindings(0).FormatString = "{0:c}"

        rptWO.lblDateENT.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "woDateDemande")})
        rptWO.lblDateENT.DataBindings(0).FormatString = "{0:d}"

        rptWO.lblDateDueENT.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "woDateDue")})
        rptWO.lblDateDueENT.DataBindings(0).FormatString = "{0:d}"

        rptWO.lblDescriptionENT.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "woDescription")})

        rptWO.lblRefENT.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "woNoReference")})

        rptWO.lblEtatENT.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Etat")})

        rptWO.lblOdometreENT.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "woOdometre")})
        rptWO.lblOdometreENT.DataBindings(0).FormatString = "{0:n0}"

        rptWO.lblDescription.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "DescrFrais")})

        rptWO.lblQte.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "deQte")})
        rptWO.lblQte.DataBindings(0).FormatString = "{0:n}"

        rptWO.lblTypeDepenseIE.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "TypeFrais")})

        ' This label sums CoutTot and restarts for each group, giving a work order total, while
        ' lblCoutTotal shows the cost of a single line.
        rptWO.lblCoutTotalENT.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "CoutTot")})
        rptWO.lblCoutTotalENT.Summary.FormatString = "{0:c}"
        rptWO.lblCoutTotalENT.Summary.Running = DevExpress.XtraReports.UI.SummaryRunning.Group
        rptWO.lblCoutTotalENT.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum

        rptWO.lblHeader.Text = sNomEnt
        rptWO.lblFooter.Text = sNomEnt

        ' In the query below, the three status labels have their quotes doubled so they stay valid
        ' inside SQL string literals. The text from ml_string 2405 is part of the SQL, so every
        ' translation must keep the column names and the trailing comma. A zero technician,
        ' requester or supplier key shows 'N/D'. Because deLieAUnWorkOrder = 1 sits in the LEFT
        ' JOIN condition, a work order with no linked detail lines still yields one row, with
        ' empty detail fields.
        dtVehicule = New DataTable

        sOrderBy = " woDateDue DESC"

        ' Rows are ordered by the same vehicle expression used as the Vehicule group field, then
        ' by newest due date, so each vehicle's rows stay together under one group header.
        sOrderBy = "(veNumero2 || ' - ' || veFabricant || '/' || veModele || '/' || veAnneeFabrication || '/' || veImmatriculation), woDateDue DESC"


        'Fill the recordset
        FillDataGrid(dtVehicule, "SELECT woDescription, woDateDue, (CASE woEtat WHEN 1 THEN '" & Replace(gsEn_Attente, "'", "''") & "' WHEN 2 THEN '" & Replace(gsEn_Cours, "'", "''") & "' WHEN 3 THEN '" & Replace(gsFerme, "'", "''") & "' END) AS Etat, (CASE WHEN woDemandePar = 0 THEN 'N/D' ELSE CondDemandePar.coNumero || ' - ' || UPPER(CondDemandePar.coNom) || ', ' || CondDemandePar.coPrenom END) AS DemandePar, (veNumero2 || ' - ' || veFabricant || '/' || veModele || '/' || veAnneeFabrication || '/' || veImmatriculation) AS Vehicule, veNoSeq, woDateDemande, (CASE WHEN woNoTechnicien = 0 THEN 'N/D' ELSE CondEnt.coNumero || ' - ' || UPPER(CondEnt.coNom) || ', ' || CondEnt.coPrenom END) AS Technicien, (CASE WHEN woNoFournisseur = 0 THEN 'N/D' ELSE foNom END) AS Entreprise, (SELECT SUM(deCoutUn * deQte) FROM DetailEntretiens WHERE deNoEntretien = woNoSeq) AS CoutEnt, woNoReference, woOdometre,woNote, woNoSeq, " & MLString.ml_string(2405, "deTypeFrais, (CASE WHEN deTypeFrais = 1 THEN 'Pièce' WHEN deTypeFrais = 2 THEN 'Main d''oeuvre' WHEN deTypeFrais = 3 THEN 'Autres' WHEN deTypeFrais = 4 THEN 'Matériel' END) AS TypeFrais, ") & _
                              " (CASE WHEN deTypeFrais = 1 THEN PINUMERO || ' - ' || piDescription WHEN deTypeFrais = 4 THEN PINUMERO || ' - ' || piDescription WHEN deTypeFrais = 2 THEN CondDescrFrais.coNumero || ' - ' || UPPER(CondDescrFrais.coNom) || ', ' || CondDescrFrais.coPrenom ELSE deDescrAutres END) AS DescrFrais, deQte, deCoutUn, (deQte * deCoutUn) AS CoutTot, deNoSeq FROM WorkOrders JOIN Vehicules ON veNoSeq = woNoVehicule LEFT JOIN Conducteurs AS CondEnt ON CondEnt.coNoSeq = woNoTechnicien LEFT JOIN Fournisseurs ON foNoSeq = woNoFournisseur LEFT JOIN DetailEntretiens ON deNoEntretien = woNoSeq AND deLieAUnWorkOrder = 1 LEFT JOIN Conducteurs AS CondDescrFrais ON CondDescrFrais.coNoSeq = DENOTECHNICIEN LEFT JOIN Conducteurs AS CondDemandePar ON CondDemandePar.coNoSeq = woDemandePar LEFT JOIN Pieces ON deNoPiece = piNoSeq WHERE woNoSeq = " & _
                              NoWO.ToString & " ORDER BY " & sOrderBy)

        ' This is a separate copy of the query text written to the trace output, so any edit to
        ' the query above must be repeated here.
        Trace.WriteLine("SELECT woDescription, woDateDue, (CASE woEtat WHEN 1 THEN '" & Replace(gsEn_Attente, "'", "''") & "' WHEN 2 THEN '" & Replace(gsEn_Cours, "'", "''") & "' WHEN 3 THEN '" & Replace(gsFerme, "'", "''") & "' END) AS Etat, (CASE WHEN woDemandePar = 0 THEN 'N/D' ELSE CondDemandePar.coNumero || ' - ' || UPPER(CondDemandePar.coNom) || ', ' || CondDemandePar.coPrenom END) AS DemandePar, (veNumero2 || ' - ' || veFabricant || '/' || veModele || '/' || veAnneeFabrication || '/' || veImmatriculation) AS Vehicule, veNoSeq, woDateDemande, (CASE WHEN woNoTechnicien = 0 THEN 'N/D' ELSE CondEnt.coNumero || ' - ' || UPPER(CondEnt.coNom) || ', ' || CondEnt.coPrenom END) AS Technicien, (CASE WHEN woNoFournisseur = 0 THEN 'N/D' ELSE foNom END) AS Entreprise, (SELECT SUM(deCoutUn * deQte) FROM DetailEntretiens WHERE deNoEntretien = woNoSeq) AS CoutEnt, woNoReference, woOdometre,woNote, woNoSeq, " & MLString.ml_string(2405, "deTypeFrais, (CASE WHEN deTypeFrais = 1 THEN 'Pièce' WHEN deTypeFrais = 2 THEN 'Main d''oeuvre' WHEN deTypeFrais = 3 THEN 'Autres' WHEN deTypeFrais = 4 THEN 'Matériel' END) AS TypeFrais, ") & _
                              " (CASE WHEN deTypeFrais = 1 THEN PINUMERO || ' - ' || piDescription WHEN deTypeFrais = 4 THEN PINUMERO || ' - ' || piDescription WHEN deTypeFrais = 2 THEN CondDescrFrais.coNumero || ' - ' || UPPER(CondDescrFrais.coNom) || ', ' || CondDescrFrais.coPrenom ELSE deDescrAutres END) AS DescrFrais, deQte, deCoutUn, (deQte * deCoutUn) AS CoutTot, deNoSeq FROM WorkOrders JOIN Vehicules ON veNoSeq = woNoVehicule LEFT JOIN Conducteurs AS CondEnt ON CondEnt.coNoSeq = woNoTechnicien LEFT JOIN Fournisseurs ON foNoSeq = woNoFournisseur LEFT JOIN DetailEntretiens ON deNoEntretien = woNoSeq AND deLieAUnWorkOrder = 1 LEFT JOIN Conducteurs AS CondDescrFrais ON CondDescrFrais.coNoSeq = DENOTECHNICIEN LEFT JOIN Conducteurs AS CondDemandePar ON CondDemandePar.coNoSeq = woDemandePar LEFT JOIN Pieces ON deNoPiece = piNoSeq WHERE woNoSeq = " & _
                              NoWO.ToString & " ORDER BY " & sOrderBy)

        rptWO.DataSource = dtVehicule

        ' With bShowOnly False, the print dialog opens; with True, only a preview is shown.
        If Not bShowOnly Then
            rptWO.PrintDialog()
        Else
            rptWO.ShowPreview()
        End If

    End Sub

End Module
