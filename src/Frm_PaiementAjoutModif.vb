Public Class Frm_PaiementAjoutModif

    Dim NouvNoSeq As Integer = 0
    
    'Le nombre de champs est celui de la table principale
    Public Const NB_ChampsEditable = 4      'Le nombre de enregistrement dans la coliste colonne
    Public sChampsEditable() As String      'va contenir le nom de chaque champs dans la table
    Public sTitreChampsEditable() As String 'va contenir le titre de chaque champs dans le gabarit
    Public sTypeChampsEditable() As String  'va contenir le type de chaque champs dans le gabarit
    Public sTypeControleChampsEditable() As String  'va contenir le type de control de chaque champs dans le gabarit
    Public sValEnCoursChampsEditable() As String    'va contenir les valeurs du DB du via
    Public sValAjoutParDefautChampsEditable() As String    'va contenir la valeur par defaut d'un champs quand on fait un ajout
    
    Public Const NB_ChampsSpeciaux = 0
    Public sNomChampsSpeciaux() As String       'Ces 3 array servent pour les champs qui ne se retrouvent pas dans la table principale du gabarit
    Public sValChampsSpeciaux() As String
    Public sTypeChampsSpeciaux() As String

    Public NB_ComboBox As Integer = 0                     'Nombre de objets ComboBox dans le gabarit
    Public sTableComboBox(,) As String      'On va y mettre de quel DBase va provenir chaque liste de ComboBox
    Public sChampsComboBox(,) As String     'Va contenir quelle champs servir a remplir la liste du controle ComboBox

    Public Const NB_GroupeOptions = 0                    'Nombre de objets GrouBox (Boutons radio) dans le gabarit
    Private NB_TotalRadioButtonsFeuille As Integer  'Nombre d'objet Boutons radio TOTAL dans la feuille, 
    Public sListeRadioButtons(,) As String
    Public sListeGroupeOptions(,) As String

    Public sTable As String = "Locations"
    Public sTableSeule As String = "Locations"
    Public sChampsRef As String = "loNoSeq"
    Private FBReader As System.Data.OleDb.OleDbDataReader
    Private FbComm As New System.Data.OleDb.OleDbCommand

    Public CasesTexte As New List(Of TextBox)
    Public CasesACocher As New List(Of CheckBox)
    Public BoitesImage As New List(Of PictureBox)
    Public DateTimePicks As New List(Of DateTimePicker)
    Public BoutonsRadio As New List(Of RadioButton)
    Public GroupBoxes As New List(Of GroupBox)
    Public GroupBoxes2 As New List(Of GroupBox)
    Public GroupBoxes3 As New List(Of GroupBox)
    Public ComboBoxes As New List(Of ComboBox)
    Private Ctl As Control
    Private Txt As TextBox
    Private Chk As CheckBox
    Private PicBox As PictureBox
    Private DateTimePick As DateTimePicker
    Private RadButt As RadioButton
    Private GroupBox As GroupBox
    Private ComboBox As ComboBox

    Private Sub Frm_ME_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        SetFocusControle(Txt_Feuille1, NB_ChampsEditable, sChampsEditable, sTypeControleChampsEditable, gActionPaiementEnCours, CasesTexte, DateTimePicks, ComboBoxes)
    End Sub

    Private Sub Txt_Feuille0_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_Feuille3.Enter, DateTimePicker0.Enter, Txt_Feuille2.Enter, Txt_Feuille1.Enter
        sender.backcolor = Color.LightGoldenrodYellow
    End Sub

    Private Sub Txt_Feuille1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_Feuille3.Leave, DateTimePicker0.Leave, Txt_Feuille2.Leave, Txt_Feuille1.Leave
        sender.backcolor = Color.White
    End Sub


    Private Sub Frm_PaiementAjoutModif_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DragLeave

    End Sub

    Private Sub Frm_KeyPressAjoutModif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            Enregistrer()
        End If

    End Sub

    Private Sub Frm_GabaritAjoutModif_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Dim sQuery As String = ""

        ' Définir le nombre maximum de champs et de types éditables - DOIT ÊTRE DÉFINI MANUELLEMENT
        ReDim sChampsEditable(NB_ChampsEditable - 1)
        ReDim sTitreChampsEditable(NB_ChampsEditable - 1)
        ReDim sTypeChampsEditable(NB_ChampsEditable - 1)
        ReDim sTypeControleChampsEditable(NB_ChampsEditable - 1)   'on définit la dimension par le nombre de champs défini au-dessus
        ReDim sValEnCoursChampsEditable(NB_ChampsEditable - 1)
        ReDim sValAjoutParDefautChampsEditable(NB_ChampsEditable - 1)

        'nom des champs, etc.  IMPORTANT CHAMPS faixe à NB_ChampsEditable-1  DONC ON COMMANDE À PARTIR DE 0 !!!
        ReDim sNomChampsSpeciaux(NB_ChampsSpeciaux - 1)
        ReDim sValChampsSpeciaux(NB_ChampsSpeciaux - 1)
        ReDim sTypeChampsSpeciaux(NB_ChampsSpeciaux - 1)

        ReDim sTableComboBox(NB_ComboBox - 1, 1)
        ReDim sChampsComboBox(NB_ComboBox - 1, 1)


        ' Associer les contrôles visuels du formulaire avec la liste
        FillListeControles()


        Me.Text = MLString.ml_string(1463, "Ajout/modification de paiement")
        ' Indiquer le nom des champs de la table qu'on va utiliser
        sChampsEditable(0) = "loDate"
        sChampsEditable(1) = "loNoRef"
        sChampsEditable(2) = "loMontant"
        sChampsEditable(3) = "loNote"


        ' Indiquer le titre que l'on veut affecter (ou pas) aux champs
        sTitreChampsEditable(0) = MLString.ml_string(933, "Date :")
        sTitreChampsEditable(1) = MLString.ml_string(1439, "# Réf. :")
        sTitreChampsEditable(2) = MLString.ml_string(1860, "Montant :")
        sTitreChampsEditable(3) = MLString.ml_string(157, "Note :")


        ' Indiquer les valeurs d'ajout par defaut pour tous les champs de la table principle
        sValAjoutParDefautChampsEditable(0) = Date.Today.ToString
        sValAjoutParDefautChampsEditable(1) = ""
        sValAjoutParDefautChampsEditable(2) = ""
        sValAjoutParDefautChampsEditable(3) = ""

        ' CHOISIR LE TYPE DE CONTRÔLE REL DES CHAMPS ÉDITABLES
        sTypeChampsEditable(0) = "date"
        sTypeChampsEditable(1) = "texte"
        sTypeChampsEditable(2) = "argent2"
        sTypeChampsEditable(3) = "texte"

        ' CHOISIR LE TYPE DE CONTRÔLE D'AFFICHAGE DE CHAQUE CHAMPS ÉDITABLE
        sTypeControleChampsEditable(0) = "datetime_picker"
        sTypeControleChampsEditable(1) = "case_texte"
        sTypeControleChampsEditable(2) = "case_texte"
        sTypeControleChampsEditable(3) = "case_texte"

        ' POUR CHAQUE COMBOBOX ON RENSEIGNE UNE VALEUR POUR SAVOIR DE QUELLE TABLE DBASE EST-CE QU'ON VA CHERCHER LES VALEURS À AFFICHER
        If NB_ComboBox > 0 Then
            sTableComboBox(0, 0) = "POSTES"
            sTableComboBox(0, 1) = "29"
            sTableComboBox(1, 0) = "DEPARTEMENTS"
            sTableComboBox(1, 1) = "30"
            sTableComboBox(2, 0) = "QUARTS"
            sTableComboBox(2, 1) = "31"
            'ON SPÉCIFIE QUELLE CHAMPS DANS LA TABLE ON VEUT AFFICHER
            'Assure de toujours bien mettre le champs contant la valeur a afficher en premier, et le champs du NoSeq en 2ieme
            sChampsComboBox(0, 0) = "poDescription, poNoSeq"
            sChampsComboBox(0, 1) = "29"
            sChampsComboBox(1, 0) = "deDescription, deNoSeq"
            sChampsComboBox(1, 1) = "30"
            sChampsComboBox(2, 0) = "quNom, quNoSeq"
            sChampsComboBox(2, 1) = "31"


            Dim I, j As Integer

            'y a comboboxes ?
            For I = 0 To NB_ChampsEditable - 1
                If sTypeControleChampsEditable(I) = "combobox" Then

                    'construit la query pour remplir la ComboBox en fonction de la table et du champs
                    For Each ComboBox In ComboBoxes
                        If ComboBox.Name = "ComboBox" & I.ToString Then
                            ComboBox.Items.Clear()
                            For j = 0 To NB_ComboBox - 1
                                If sChampsComboBox(j, 1) = I Then
                                    sQuery = "SELECT " & sChampsComboBox(j, 0) & " FROM " & sTableComboBox(j, 0)
                                    sQuery += AjoutOrderByComboBox(sTableComboBox(j, 0))
                                End If
                            Next

                            LectureFBReader(FBReader, sQuery)
                            While FBReader.Read()
                                ComboBox.Items.Add(New ValueDescriptionPair(FBReader.GetValue(1), FBReader.GetString(0)))
                            End While

                            ComboBox.Items.Add(New ValueDescriptionPair(0, MLString.ml_string(631, "N/D")))
                            If ComboBox.Items.Count > 0 Then
                                ComboBox.SelectedIndex = 0
                            End If
                        End If
                    Next
                End If

            Next

        End If


        'Associer les contrôles visuels
        FillListeControles()

        LoadDataFeuille()

    End Sub

    Public Sub FillListeControles()
        ' Initialiser la liste avec les contrôles visuels du formulaire
        CasesTexte.Clear()
        CasesACocher.Clear()
        BoitesImage.Clear()
        DateTimePicks.Clear()
        GroupBoxes.Clear()
        BoutonsRadio.Clear()
        ComboBoxes.Clear()


        For Each Ctl In Me.Controls
            ' UNE CASE TEXTE PRÉSENTE DANS LA FEUILLLE
            If TypeOf Ctl Is TextBox And Ctl.Name Like "Txt_Feuille*" Then
                CasesTexte.Add(Ctl)

                ' UNE CASE DATETIMEPICKER PRÉSENTE DANS LA FEUILLLE
            ElseIf TypeOf Ctl Is DateTimePicker And Ctl.Name Like "DateTimePicker*" Then
                DateTimePicks.Add(Ctl)

                ' UNE CASE A COCHER PRÉSENTE DANS LA FEUILLLE
            ElseIf TypeOf Ctl Is CheckBox And Ctl.Name Like "ChkBox*" Then
                CasesACocher.Add(Ctl)

                ' UNE BOITE IMAGE PRÉSENTE DANS LA FEUILLLE
            ElseIf TypeOf Ctl Is PictureBox And Ctl.Name Like "PictureBox*" Then
                BoitesImage.Add(Ctl)

                ' UN GROUPBOX DE BOUTONS RADIO PRÉSENT DANS LA FEUILLLE - TOP LEVEL
            ElseIf TypeOf Ctl Is GroupBox And Ctl.Name Like "GroupBox*" Then
                GroupBoxes.Add(Ctl)

                ' UNE BOITE COMBO PRÉSENTE DANS LA FEUILLLE
            ElseIf TypeOf Ctl Is ComboBox And Ctl.Name Like "ComboBox*" Then
                ComboBoxes.Add(Ctl)
            End If
        Next

        'Et maintenant pour ceux qui sont dans un Panel
        Dim gCtlGen As Control
        For Each gCtlGen In Controls
            If gCtlGen.Name Like "TabControl*" Then
                For Each panelChild As Control In gCtlGen.Controls
                    If panelChild.Name Like "TabPage*" Then
                        For Each pageChild As Control In panelChild.Controls
                            ' UNE CASE TEXTE PRÉSENTE DANS LA FEUILLLE
                            If TypeOf pageChild Is TextBox And pageChild.Name Like "Txt_Feuille*" Then
                                CasesTexte.Add(pageChild)
                                ' UNE CASE DATETIMEPICKER PRÉSENTE DANS LA FEUILLLE
                            ElseIf TypeOf pageChild Is DateTimePicker And pageChild.Name Like "DateTimePicker*" Then
                                DateTimePicks.Add(pageChild)
                                ' UNE CASE A COCHER PRÉSENTE DANS LA FEUILLLE
                            ElseIf TypeOf pageChild Is CheckBox And pageChild.Name Like "ChkBox*" Then
                                CasesACocher.Add(pageChild)
                                ' UNE BOITE IMAGE PRÉSENTE DANS LA FEUILLLE
                            ElseIf TypeOf pageChild Is PictureBox And pageChild.Name Like "PictureBox*" Then
                                BoitesImage.Add(pageChild)
                                ' UN GROUPBOX DE BOUTONS RADIO PRÉSENT DANS LA FEUILLLE - TOP LEVEL
                            ElseIf TypeOf pageChild Is GroupBox And pageChild.Name Like "GroupBox*" Then
                                GroupBoxes.Add(pageChild)
                                ' UNE BOITE COMBO PRÉSENTE DANS LA FEUILLLE
                            ElseIf TypeOf pageChild Is ComboBox And pageChild.Name Like "ComboBox*" Then
                                ComboBoxes.Add(pageChild)
                            End If
                        Next
                    End If
                Next
            End If
        Next

        'Et enfin, les boutons radios qui sont dans un groupbox
        For Each GroupBox In GroupBoxes
            For Each Ctl In GroupBox.Controls
                If TypeOf Ctl Is RadioButton And Ctl.Name Like "RadioButton*" Then
                    BoutonsRadio.Add(Ctl)
                End If
            Next
        Next
    End Sub

    Public Sub LoadDataFeuille()
        'Prendre les données dans le DBASE et remplit notre formulaire

        Dim I, Z As Integer
        Dim RadioButtonCounter As Integer
        Dim bFocusToThisField As Boolean

        If gActionPaiementEnCours = gModif Then
            ' ACTIONS SI ON N'EST PAS EN MODE AJOUT
            LectureFBReader(FBReader, RetQuerySelonNoSeq(Frm_Main.NoSeqEnCoursPaiement, NB_ChampsEditable, sChampsEditable, sTable, sChampsRef))
            ' Remplir le formulaire avec les valeurs en cours

            FBReader.Read() ' Lire seulement UN enregistrement, le premier. S'il y en a plus, on aura seulement le premier
            For I = 0 To NB_ChampsEditable - 1
                If sChampsEditable(I) = gChampsAModifier Then
                    bFocusToThisField = True
                Else
                    bFocusToThisField = False
                End If


                ' POUR UNE CASE TEXTE ON PREND UNE VALEUR TEXT
                If sTypeControleChampsEditable(I) = "case_texte" Then
                    For Each Txt In CasesTexte
                        If Txt.Name = "Txt_Feuille" & I.ToString Then
                            Txt.Text = FormatChampsDBase(sTypeChampsEditable(I), FBReader, I)
                            If bFocusToThisField Then
                                Txt.SelectionLength = Txt.Text.Length
                                Txt.SelectionStart = 0
                                Txt.Focus()
                            End If
                            Exit For
                        End If
                    Next

                End If

                ' POUR UNE CASE DATETIMEPICK ON PREND UNE VALEUR HEURE OU DATE PAR CONVERSION
                If sTypeControleChampsEditable(I) = "datetime_picker" Then
                    For Each DateTimePick In DateTimePicks
                        If DateTimePick.Name = "DateTimePicker" & I.ToString Then
                            If FormatChampsDBase(sTypeChampsEditable(I), FBReader, I) = "NULL" Then
                                DateTimePick.Value = Date.Now.ToString
                                DateTimePick.Checked = False
                            Else
                                DateTimePick.Value = FormatChampsDBase(sTypeChampsEditable(I), FBReader, I)
                                If DateTimePick.ShowCheckBox = True Then
                                    DateTimePick.Checked = True
                                End If
                            End If


                            Select Case sTypeChampsEditable(I)
                                Case "date"
                                    DateTimePick.Format = DateTimePickerFormat.Short
                                Case "heure"
                                    DateTimePick.CustomFormat = Replace(GetLocaleInfo(GetLocaleInfoFlags.LOCALE_STIMEFORMAT).ToString, ":ss", "")
                                    DateTimePick.Format = DateTimePickerFormat.Custom
                                Case "heure:ss"
                                    DateTimePick.Format = DateTimePickerFormat.Time
                            End Select

                            If bFocusToThisField Then
                                DateTimePick.Focus()
                            End If
                            Exit For
                        End If
                    Next
                End If


                ' POUR UNE CASE À COCHER ON PREND UN BIT
                If sTypeControleChampsEditable(I) = "case_a_cocher" Then
                    For Each Chk In CasesACocher
                        If Chk.Name = "ChkBox" & I.ToString Then
                            If CInt(FBReader.GetValue(I)) = 1 Then
                                Chk.Checked = True
                            Else
                                Chk.Checked = False
                            End If
                            Exit For
                        End If
                    Next
                End If


                ' POUR UN GROUPE DE BOUTONS RADIO ON VA CHERCHER UNE VALEUR NUMERIC
                If sTypeControleChampsEditable(I) Like "boutons_radio*" Then
                    RadioButtonCounter = FBReader.GetValue(I)
                    For Each GroupBox In GroupBoxes
                        If GroupBox.Name = "GroupBox" & I.ToString Then
                            For Each RadButt In BoutonsRadio
                                If RadButt.Name = "RadioButton" & I.ToString & "_" & RadioButtonCounter.ToString Then
                                    RadButt.Checked = True
                                End If
                            Next
                        End If
                    Next
                End If


                ' POUR UNE BOITE IMAGE ON VA CHERCHER UNE VALEUR TEXT DE LA TABLE
                If sTypeControleChampsEditable(I) = "boite_image" Then
                    For Each PicBox In BoitesImage
                        If PicBox.Name = "PictureBox" & I.ToString Then
                            Try
                                PicBox.Image = Image.FromFile(FBReader.GetString(I))
                            Catch
                                PicBox.Image = Nothing
                            End Try
                            Exit For
                        End If
                    Next
                End If


                ' POUR UNE BOITE COMBO ON VA CHERCHER UNE VALEUR NUMERIQUE
                If sTypeControleChampsEditable(I) = "combobox" Then
                    For Each ComboBox In ComboBoxes
                        If ComboBox.Name = "ComboBox" & I.ToString Then
                            For Z = 0 To ComboBox.Items.Count - 1
                                If CInt(FBReader.GetValue(I)) = CInt(CType(ComboBox.Items(Z), ValueDescriptionPair).Value) Then
                                    ComboBox.SelectedIndex = Z
                                    Exit For
                                End If
                            Next
                        End If
                    Next
                End If

            Next

        ElseIf gActionPaiementEnCours = gAjout Then
            ' ICI ON SAIT QUE L'ON EST EN MODE AJOUT ET QUE NOTRE FORMULAIRE DOIT ÊTRE VIDE,
            ' VOIRE INITIALISÉ AVEC UNE VALEUR SPÉCIFIÉE

            'Ici, on doit quand-même mettre des valeurs par défaut pour chacun des champs
            ' CHAQUE CONTRÔLE SE FAIT DONNER UNE VALEUR PAR DÉFAUT
            ' VALEUR PAR DÉFAUT POUR LES CASES TEXTE
            For I = 0 To NB_ChampsEditable - 1
                For Each Txt In CasesTexte
                    If Txt.Name = "Txt_Feuille" & I.ToString Then
                        Txt.Text = sValAjoutParDefautChampsEditable(I)
                    End If
                Next

                For Each DateTimePick In DateTimePicks
                    ' VALEUR PAR DÉFAUT POUR LES DATETIMEPICKER
                    If DateTimePick.Name = "DateTimePicker" & I.ToString And InStr(DateTimePick.Name, "_Time") = 0 Then
                        Select Case sTypeChampsEditable(CInt(Mid(DateTimePick.Name, 15, 2)))
                            Case "date"
                                DateTimePick.Format = DateTimePickerFormat.Short
                            Case "heure"
                                DateTimePick.CustomFormat = Replace(GetLocaleInfo(GetLocaleInfoFlags.LOCALE_STIMEFORMAT).ToString, ":ss", "")
                                DateTimePick.Format = DateTimePickerFormat.Custom
                            Case "heure:ss"
                                DateTimePick.Format = DateTimePickerFormat.Time
                        End Select
                    End If
                    If DateTimePick.Name = "DateTimePicker" & I.ToString Then
                        If sValAjoutParDefautChampsEditable(I) = "NULL" Then
                            DateTimePick.ShowCheckBox = True
                            DateTimePick.Checked = False
                        Else
                            DateTimePick.Value = sValAjoutParDefautChampsEditable(I)
                        End If
                    End If
                Next

                ' VALEUR PAR DÉFAUT POUR LES CASES A COCHER
                For Each Chk In CasesACocher
                    If Chk.Name = "ChkBox" & I.ToString Then
                        If sValAjoutParDefautChampsEditable(I) = 0 Then
                            Chk.Checked = False
                        Else
                            Chk.Checked = True
                        End If
                    End If
                Next

                ' VALEUR PAR DÉFAUT POUR LES BOITES IMAGE
                For Each PicBox In BoitesImage
                    If PicBox.Name = "PictureBox" & I.ToString Then
                        PicBox.Image = Nothing
                    End If
                Next

                ' VALEUR PAR DÉFAUT POUR LES BOUTONS RADIO
                For Each GroupBox In GroupBoxes
                    If GroupBox.Name = "GroupBox" & I.ToString Then
                        RadioButtonCounter = Mid(GroupBox.Name, 9, 2)
                        For Each RadButt In BoutonsRadio
                            If RadButt.Name = "RadioButton" & RadioButtonCounter.ToString & "_" & sValAjoutParDefautChampsEditable(I) Then
                                RadButt.Checked = True
                            End If
                        Next
                    End If
                Next

            Next

        End If


    End Sub



    Private Sub btnAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnuler.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Public Function RetQueryINSERTINTO() As String
        ' ON CRÉER L'ENREGISTREMENT DANS LA TABLE POUR NOTRE NOUVELLE VIA
        Dim sQueryINSERTINTO, sValuesINSERT, sListeNomChampsSpeciaux As String
        Dim sSuiteValuesINSERT As String = ""
        sListeNomChampsSpeciaux = ""


        'CONSTRUCTION DE LA QUERY
        'La query sera proper TOUJOURS !!!   VERSION POUR FEUILLETS

        sValuesINSERT = RetListeValuesINSERT(Me, NB_ChampsEditable, NB_ChampsSpeciaux, sTypeChampsEditable, sValEnCoursChampsEditable, sValChampsSpeciaux)

        If RetListeChamps(NB_ChampsSpeciaux, sNomChampsSpeciaux, sTypeChampsSpeciaux) <> "" Then
            sListeNomChampsSpeciaux = ", " & RetListeChamps(NB_ChampsSpeciaux, sNomChampsSpeciaux, sTypeChampsSpeciaux)
        Else
            sListeNomChampsSpeciaux = ""
        End If

        sQueryINSERTINTO = "INSERT INTO " & sTableSeule & " (loNoVehicule, " & RetListeChamps(NB_ChampsEditable, sChampsEditable, sTypeChampsEditable) & sListeNomChampsSpeciaux & ") VALUES(" & Frm_Main.NoSeqEnCours & ", " & sValuesINSERT & sSuiteValuesINSERT & ")"

        ' EXÉCUTION DE LA QUERY
        ExecuteQuery(sQueryINSERTINTO)

        'ON DOIT MAINTENANT TROUVER LE FEUILLET QU'ON VIENT DE CRÉER
        LectureFBReader(FBReader, "SELECT MAX(" & sChampsRef & ") FROM " & sTableSeule)
        FBReader.Read()
        NouvNoSeq = FBReader.GetValue(0)

        Return sQueryINSERTINTO

    End Function


    Public Function RetQueryUPDATE() As String

        Dim sValuesUPDATE As String = ""
        Dim sQueryUPDATE As String

        'CONSTRUCTION DE LA QUERY
        'La query sera proper TOUJOURS !!!   VERSION POUR FEUILLETS
        sValuesUPDATE = RetListeValuesUPDATE(Me, sChampsEditable, NB_ChampsEditable, NB_ChampsSpeciaux, sTypeChampsEditable, sValEnCoursChampsEditable, sValChampsSpeciaux, sNomChampsSpeciaux)

        sQueryUPDATE = "UPDATE " & sTableSeule & " SET " & sValuesUPDATE & " WHERE " & sChampsRef & " = " & gNoSeqPaiementEnCours.ToString

        ' EXÉCUTION DE LA QUERY
        ExecuteQuery(sQueryUPDATE)

        Return sQueryUPDATE

    End Function

    Public Sub btnEnregistrer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnregistrer.Click
        Enregistrer()
    End Sub

    Public Sub Enregistrer()
        ' Le but est de sauvegarder los data du formulaire dans le DBase d'où ils proviennent
        'On construise la query instert into ou update

        'Donc, premièrement on vérifie si l'on est dans le mode ajout ou modif
        If gActionPaiementEnCours = gAjout Then
            RetQueryINSERTINTO()
            'Rafraichir la fiche de la via vue qu'on a changé quelque chose dans le DBase
            Frm_Main.RefreshDatagridPaiements(Frm_Main.NoSeqEnCours, False, False, False, False, 0, NouvNoSeq)

        ElseIf gActionPaiementEnCours = gModif Then

            RetQueryUPDATE()
            'Rafraichir la fiche de la via vue qu'on a changé quelque chose dans le DBase
            Frm_Main.RefreshDatagridPaiements(Frm_Main.NoSeqEnCours, True, False, False, False, 0, 0)

        End If

        'quand on a finalement enregistrer, on ferme la feuille de saisie
        Me.Close()

        Me.Dispose()

    End Sub

    ' These are not joined to their text boxes: with KeyPreview the form's KeyPress already saves on
    ' Enter, and joined here as well one Enter saved the record twice.
    Private Sub Txt_Feuille1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = ChrW(Keys.Return) Then
            Enregistrer()
        End If
    End Sub
    Private Sub Txt_Feuille2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = ChrW(Keys.Return) Then
            Enregistrer()
        End If
    End Sub

    Private Sub Txt_Feuille3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = ChrW(Keys.Return) Then
            Enregistrer()
        End If
    End Sub

    Private Sub Txt_Feuille2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_Feuille2.TextChanged

    End Sub

    Private Sub Txt_Feuille1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_Feuille1.Validated

    End Sub

    Private Sub Txt_Feuille2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_Feuille2.Validated

    End Sub

    Private Sub Txt_Feuille3_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_Feuille3.Validated

    End Sub
End Class
