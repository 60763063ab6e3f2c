Public Class Frm_EntretiensAjoutModif

    Public sValAjoutParDefautChampsEditable() As String



    'Noms de la feuille enfant
    Dim FeuilleAppelante As New Frm_Entretiens
    'Variables de champs de la table
    Dim NouvNoSeq As Integer = 0
    '============= Variables de "Ajout" et autres spécifiques à CETTE TABLE =========================
    '----- Déclarations des champs éditables et les tableaux d'association associés -----
    '--- Constantes et tableaux pour SELECT/SETFOCUS
    Public Const NB_ChampsEditable As Integer = 8
    Public sChampsEditable(), sTitreChampsEditable(), sTypeChampsEditable(), sTypeControleChampsEditable(), sValEnCoursChampsEditable() As String
    '--- Déclarations des champs spéciaux et les tableaux d'association associés -----
    Public Const NB_ChampsSpeciaux As Integer = 0
    Public sNomChampsSpeciaux(), sValChampsSpeciaux(), sTypeChampsSpeciaux() As String
    '--- Déclarations des ComboBox 
    Public NB_ComboBox As Integer = 2
    Public sTableComboBox(,), sChampsComboBox(,) As String
    '--- Déclaration des champs qui seront un groupe d'options (exemple, pour le champ LittVeicModeChauff, un groupe de OptionButtons, un pour chaque valeur possible)
    Public Const NB_GroupeOptions As Integer = 0
    Dim NB_TotalRadioButtonsFeuille As Integer
    Public sListeRadioButtons(,) As String
    Public sListeGroupeOptions(,) As String

    'Noms de la table et feuille appelante
    Public sTable As String = "ListeServices"
    Public sTableSeule As String = "ListeServices"
    Public sChampsRef As String = "lsNoSeq"


    Dim FBReader As OleDb.OleDbDataReader   'Variable de FBConnection
    Dim FbComm As New OleDb.OleDbCommand

    'ACCESS DIRECT AU CONTROLES
    Public CasesTexte As New List(Of TextBox)
    Public CasesACocher As New List(Of CheckBox)
    Public BoitesImage As New List(Of PictureBox)
    Public DateTimePicks As New List(Of DateTimePicker)
    Public BoutonsRadio As New List(Of RadioButton)
    Public GroupBoxes As New List(Of GroupBox)
    Public GroupBoxes2 As New List(Of GroupBox)
    Public GroupBoxes3 As New List(Of GroupBox)
    Public ComboBoxes As New List(Of ComboBox)
    Dim Ctl As Control
    Dim Txt As TextBox
    Dim Chk As CheckBox
    Dim PicBox As PictureBox
    Dim DateTimePick As DateTimePicker
    Dim RadButt As RadioButton
    Dim GroupBox As GroupBox
    Dim ComboBox As ComboBox
    Dim ListeCasesTexte As New List(Of TextBox)

    '======== Code standard pour gérer l'ajout / la modification d'un nouvel enregistrement --> Peu importe la table ========


    '---------------------------------------------------------------------------------------------------------------------
    '----------------------- Activation de la feuille --------------------------------------------
    '---------------------------------------------------------------------------------------------------------------------
    Private Sub Frm_ME_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        'Positionne le focus dans le 1er contrôle s'il existe.
        SetFocusControle(Txt_Feuille0, NB_ChampsEditable, sChampsEditable, sTypeControleChampsEditable, gActionEnCours, CasesTexte, DateTimePicks, ComboBoxes)

    End Sub

    Sub FillListeControles()
        CasesTexte.Clear()
        CasesACocher.Clear()
        BoitesImage.Clear()
        DateTimePicks.Clear()
        GroupBoxes.Clear()
        BoutonsRadio.Clear()
        ComboBoxes.Clear()

        For Each Ctl In Controls
            If TypeOf Ctl Is TextBox And Ctl.Name Like "Txt_Feuille*" Then
                CasesTexte.Add(Ctl)
            ElseIf TypeOf Ctl Is CheckBox And Ctl.Name Like "ChkBox*" Then
                CasesACocher.Add(Ctl)
            ElseIf TypeOf Ctl Is PictureBox And Ctl.Name Like "PictureBox*" Then
                BoitesImage.Add(Ctl)
            ElseIf TypeOf Ctl Is DateTimePicker And Ctl.Name Like "DateTimePicker*" Then
                DateTimePicks.Add(Ctl)
            ElseIf TypeOf Ctl Is GroupBox And Ctl.Name Like "GroupBox*" Then
                GroupBoxes.Add(Ctl)
            ElseIf TypeOf Ctl Is ComboBox And Ctl.Name Like "ComboBox*" Then
                ComboBoxes.Add(Ctl)
            End If
        Next Ctl

        For Each GroupBox In GroupBoxes
            For Each Ctl In GroupBox.Controls
                If TypeOf Ctl Is RadioButton And Ctl.Name Like "RadioButton*" Then BoutonsRadio.Add(Ctl)
                If TypeOf Ctl Is TextBox And Ctl.Name Like "Txt_Feuille*" Then
                    CasesTexte.Add(Ctl)
                ElseIf TypeOf Ctl Is CheckBox And Ctl.Name Like "ChkBox*" Then
                    CasesACocher.Add(Ctl)
                ElseIf TypeOf Ctl Is PictureBox And Ctl.Name Like "PictureBox*" Then
                    BoitesImage.Add(Ctl)
                ElseIf TypeOf Ctl Is DateTimePicker And Ctl.Name Like "DateTimePicker*" Then
                    DateTimePicks.Add(Ctl)
                ElseIf TypeOf Ctl Is ComboBox And Ctl.Name Like "ComboBox*" Then
                    ComboBoxes.Add(Ctl)
                End If
            Next
        Next

    End Sub

    '---------------------------------------------------------------------------------------------------------------------
    '----------------------- Partie qui gère le chargement des données dans la feuille, selon Action En Cours --------------------------------------------
    '---------------------------------------------------------------------------------------------------------------------
    Sub LoadDataFeuille()

        Dim n, m As Integer
        Dim bASelectionner As Boolean
        Dim iSel As Integer

        '_____Chargement des données _______________________________________________

        '-- Si modification enregistrement existant... --
        If gActionEnCours = gModif Then

            'Lit l'enregistrement correspondant
            LectureFBReader(FBReader, RetQuerySelonNoSeq(Frm_Entretiens.NoSeqEnCours, NB_ChampsEditable, sChampsEditable, sTable, sChampsRef), Nothing)

            'Déplace le curseur à la 1ère entrée
            If Not FBReader.Read() Then Exit Sub

            'Remplit les champs
            For n = 0 To NB_ChampsEditable - 1 Step 1
                If sChampsEditable(n) = gChampsAModifier Then bASelectionner = True Else bASelectionner = False
                '------------- Cases texte -------------------------
                If sTypeControleChampsEditable(n) = "case_texte" Then
                    For Each Txt In CasesTexte
                        If Txt.Name = "Txt_Feuille" & n.ToString Then
                            Txt.Text = FormatChampsDBase(sTypeChampsEditable(n), FBReader, n, "")
                            If bASelectionner = True Then
                                Txt.SelectionLength = Txt.Text.Length
                                Txt.SelectionStart = 0
                                Txt.Focus()
                            End If
                            GoTo contchamp1
                        End If
                    Next
                End If
contchamp1:
                '------------- DateTimePickers -------------------------
                If sTypeControleChampsEditable(n) = "datetime_picker" Then
                    For Each DateTimePick In DateTimePicks
                        If DateTimePick.Name = "DateTimePicker" & n.ToString Then

                            If FormatChampsDBase(sTypeChampsEditable(n), FBReader, n, "") = "NULL" Then
                                DateTimePick.Value = Date.Now.ToString
                                DateTimePick.Checked = False
                            Else
                                DateTimePick.Value = CDate(FormatChampsDBase(sTypeChampsEditable(n), FBReader, n, ""))
                                If DateTimePick.ShowCheckBox = True Then DateTimePick.Checked = True
                            End If

                            'Et la mise en forme selon le sous-type
                            Select Case sTypeChampsEditable(n)
                                Case "date"
                                    DateTimePick.Format = DateTimePickerFormat.Short
                                Case "heure"
                                    DateTimePick.CustomFormat = Replace(GetLocaleInfo(GetLocaleInfoFlags.LOCALE_STIMEFORMAT).ToString, ":ss", "")
                                    DateTimePick.Format = DateTimePickerFormat.Custom
                                Case "heure:ss"
                                    DateTimePick.Format = DateTimePickerFormat.Time
                            End Select
                            If bASelectionner = True Then DateTimePick.Focus()
                            GoTo contchamp2
                        End If
                    Next
                End If
contchamp2:

                '------------- CheckBoxes -------------------------
                If sTypeControleChampsEditable(n) = "case_a_cocher" Then
                    For Each Chk In CasesACocher
                        If Chk.Name = "ChkBox" & n.ToString Then
                            If CInt(FBReader.GetValue(n)) = 1 Then
                                Chk.Checked = True
                            Else
                                Chk.Checked = False
                            End If
                            GoTo contchamp3
                        End If
                    Next
                End If
contchamp3:

                If sTypeControleChampsEditable(n) Like "boutons_radio*" Then
                    '--- Boutons radio ----------------
                    iSel = FBReader.GetValue(n)
                    'Recherche parmi les groupes d'options
                    For Each GroupBox In GroupBoxes
                        If GroupBox.Name = "GroupBox" & n.ToString Then
                            'Le bouton à sélectionner est déjà défini...on le passe à True.

                            For Each RadButt In BoutonsRadio
                                If RadButt.Name = "RadioButton" & n.ToString & "_" & iSel.ToString Then
                                    RadButt.Checked = True
                                End If
                            Next RadButt

                        End If
                    Next GroupBox

                End If

                If sTypeControleChampsEditable(n) = "boite_image" Then
                    For Each PicBox In BoitesImage
                        If PicBox.Name = "PictureBox" & n.ToString Then

                            Try
                                PicBox.Image = Image.FromFile(FBReader.GetString(n))
                            Catch
                                PicBox.Image = Nothing
                            End Try
                            GoTo contchamp4
                        End If
                    Next
                End If
contchamp4:

                If sTypeControleChampsEditable(n) = "combobox" Then
                    For Each ComboBox In ComboBoxes
                        If ComboBox.Name = "ComboBox" & n.ToString Then
                            For m = 0 To ComboBox.Items.Count - 1 Step 1
                                If CInt(FBReader.GetValue(n)) = CInt(CType(ComboBox.Items.Item(m), ValueDescriptionPair).Value) Then
                                    ComboBox.SelectedIndex = m
                                    Exit For
                                End If
                            Next m
                        End If
                    Next
                End If

            Next n

            '-- Si nouvel enregistrement... --
        ElseIf gActionEnCours = gAjout Then

            'Remplit les champs avec les valeurs par défaut
            For n = 0 To NB_ChampsEditable - 1 Step 1

                For Each ComboBox In ComboBoxes
                    If ComboBox.Name = "ComboBox" & n.ToString Then
                        ComboBox.SelectedIndex = CInt(sValAjoutParDefautChampsEditable(n))
                    End If
                Next

                For Each Txt In CasesTexte
                    If Txt.Name = "Txt_Feuille" & n.ToString Then
                        Txt.Text = sValAjoutParDefautChampsEditable(n)
                    End If
                Next

                For Each DateTimePick In DateTimePicks
                    If DateTimePick.Name = "DateTimePicker" & n.ToString And InStr(DateTimePick.Name, "_Time") = 0 Then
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
                    If DateTimePick.Name = "DateTimePicker" & n.ToString Then
                        If sValAjoutParDefautChampsEditable(n) = "NULL" Then
                            DateTimePick.ShowCheckBox = True
                            DateTimePick.Checked = False
                        Else
                            DateTimePick.Value = CDate(sValAjoutParDefautChampsEditable(n))
                        End If
                    End If
                Next

                For Each Chk In CasesACocher
                    If Chk.Name = "ChkBox" & n.ToString Then
                        If CDbl(sValAjoutParDefautChampsEditable(n)) = 0 Then
                            Chk.Checked = False
                        Else
                            Chk.Checked = True
                        End If
                    End If
                Next

                For Each PicBox In BoitesImage
                    If PicBox.Name = "PictureBox" & n.ToString Then
                        PicBox.Image = Nothing
                    End If
                Next

                For Each GroupBox In GroupBoxes
                    If GroupBox.Name = "GroupBox" & n.ToString Then
                        iSel = CInt(Mid(GroupBox.Name, 9, 2))
                        For Each RadButt In BoutonsRadio
                            If RadButt.Name = "RadioButton" & iSel.ToString & "_" & sValAjoutParDefautChampsEditable(n) Then
                                RadButt.Checked = True
                            End If
                        Next RadButt
                    End If
                Next GroupBox

            Next n

            Txt_Feuille5.Text = RetUneValeurDBase("rcNbreJourParDefautAvantRappel", "ReglesCompil", "", "INT", False)

        End If
    End Sub

    '---------------------------------------------------------------------------------------------------------------------
    '----------------------- btnAnnuler_Click --------------------------------------------
    '---------------------------------------------------------------------------------------------------------------------
    Private Sub btnAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnuler.Click

        Me.Close()
        Me.Dispose()    'Détruit l'objet et libère la mémoire

    End Sub

    Private Sub Frm_EntretiensAjoutModif_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        FeuilleAppelante.Dispose() ' its LanguageChanged handler is released with it
    End Sub


    '---------------------------------------------------------------------------------------------------------------------
    '----------------------- RetQueryINSERTINTO --------------------------------------------
    '---------------------------------------------------------------------------------------------------------------------
    Function RetQueryINSERTINTO() As String

        Dim sValues As String                       'Liste des valeurs à insérer
        Dim sQuery As String                        'Query à passer
        Dim sQForcedValues As String = ""           'Champs ET valeurs forcées... donc ","&"Champs spéciaux"...s'il y a lieu.
        Dim sValForced As String = ""               'Champs spéciaux... donc "champ1, champ2, champ..."--> Version sans la virgule au début.

        '******************** "Sub-Query" des valeurs *************************
        sValues = RetListeValuesINSERT(Me, NB_ChampsEditable, NB_ChampsSpeciaux, sTypeChampsEditable, sValEnCoursChampsEditable, sValChampsSpeciaux)

        '******************** On rajoute à la suite des valeurs entrées par l'utilisateur, la/les valeur(s) spéciale(s) --> Passe toutes les dates à "ddmmmyy hh:mm:ss" (ok pour load / save format US)
        If RetListeChamps(NB_ChampsSpeciaux, sNomChampsSpeciaux, sTypeChampsSpeciaux, "", True) <> "" Then
            sValForced = ", " & RetListeChamps(NB_ChampsSpeciaux, sNomChampsSpeciaux, sTypeChampsSpeciaux, "", True)
        Else
            sValForced = ""
        End If

        '********************* "Main Query" de la fonction ************************
        sQuery = "INSERT INTO " & sTableSeule & " (" & RetListeChamps(NB_ChampsEditable, sChampsEditable, sTypeChampsEditable, "", True) & sValForced & ") VALUES(" & sValues & sQForcedValues & ")"

        'Après avoir fait l'INSERT INTO...on vient chercher la valeur maximale du champs de référence... (il s'agit du nouvel enregistrement que l'on vient de créer)
        '--> Utilisé pour populer la liste des services pour le véhicule ayant le gNoVehiSelEnCours
        ExecuteQuery(sQuery)
        LectureFBReader(FBReader, "SELECT MAX(" & sChampsRef & ") FROM " & sTableSeule, Nothing)
        FBReader.Read()
        NouvNoSeq = FBReader.GetValue(0)

        Return (sQuery)

    End Function

    '---------------------------------------------------------------------------------------------------------------------
    '----------------------- RetQueryUPDATE --------------------------------------------
    '---------------------------------------------------------------------------------------------------------------------
    Function RetQueryUPDATE() As String

        Dim sValues As String                       'Liste des valeurs à insérer
        Dim sQuery As String                        'Query à passer

        '******************** "Sub-Query" des valeurs *************************
        sValues = RetListeValuesUPDATE(Me, sChampsEditable, NB_ChampsEditable, NB_ChampsSpeciaux, sTypeChampsEditable, sValEnCoursChampsEditable, sValChampsSpeciaux, sNomChampsSpeciaux)

        '********************* "Main Query" de la fonction ************************
        sQuery = "UPDATE " & sTable & " SET " & sValues & " WHERE " & sChampsRef & " = " & gNoSeqEnCours.ToString
        ExecuteQuery(sQuery)

        Return (sQuery)

    End Function


    '---------------------------------------------------------------------------------------------------------------------
    '----------------------- btnEnregistrer_Click --------------------------------------------
    '---------------------------------------------------------------------------------------------------------------------
    Public Sub btnEnregistrer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnregistrer.Click

        'Petite sub contenant le code d'enregistrement
        Enregistrer()

    End Sub

    '---------------------------------------------------------------------------------------------------------------------
    '----------------------- Enregistrer --------------------------------------------
    '--> Regroupe le code d'enregistrement. Call par le bouton OU par la touch "Enter" (ou "Entrée")
    '---------------------------------------------------------------------------------------------------------------------
    Sub Enregistrer()

        If gActionEnCours = gAjout Then

            'Enregistre le nouvel enregistrement (INSERT INTO)
            RetQueryINSERTINTO()

            If bProvFrm_VehiculesAjoutModif = True Then
                'Et, on re-stocke la valeur du noSeq en cours...la table de référence ayant été chargée (ou modifiée) depuis la fermeture de la feuille de saisie par notre utilisateur
                gNoEntretienSelEnCours = NouvNoSeq
            Else
                ' = True -> Rafraichit la grid
                Frm_Entretiens.RefreshGrid(True, False, False, False, 0, NouvNoSeq)
            End If

        ElseIf gActionEnCours = gModif Then

            'Enregistre l'enregistrement modifié (UPDATE)
            RetQueryUPDATE()

            ' = True -> Rafraichit la grid
            Frm_Entretiens.RefreshGrid(True, True, False, False, 0, 0)

        End If
        'Ferme l'objet en cours
        Me.Close()
        Me.Dispose()

    End Sub

    '---------------------------------------------------------------------------------------------------------------------
    '----------------------- KeyPress --> Sert à aller directement à la sub Enregistrer si appui sur "Enter" ------------
    '---------------------------------------------------------------------------------------------------------------------

    ' These are not joined to their text boxes: with KeyPreview the form's KeyPress already saves on
    ' Enter, and joined here as well one Enter saved the record twice.
    Private Sub Txt_Feuille0_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = ChrW(Keys.Enter) Then Enregistrer()
    End Sub

    Private Sub Txt_Feuille2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = ChrW(Keys.Enter) Then Enregistrer()
    End Sub

    Private Sub Txt_Feuille4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = ChrW(Keys.Enter) Then Enregistrer()
    End Sub

    Private Sub Txt_Feuille5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = ChrW(Keys.Enter) Then Enregistrer()
    End Sub

    '-------------------------------------------------------------------------------------------------------------------
    '------- VisibleChanged (ne se produit pas lorsque l'objet est créé) : On RAFRAICHI la Form ------
    '-------------------------------------------------------------------------------------------------------------------
    Private Sub Frm_EntretiensAjoutModif_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged

        Dim n As Integer
        Dim sTitre As String

        If Me.Visible = True Then

            '----------------   Titre de la fenêtre -> Ajout << Table >>'
            sTitre = ""

            'Initialisation des variables de valeurs par défaut
            ReDim sValAjoutParDefautChampsEditable(NB_ChampsEditable - 1)

            'Redimensionne les tableaux qui donnent l'info sur chaque champ
            ReDim sChampsEditable(NB_ChampsEditable - 1)                           'Nom des champs éditables (si champ ID="uli_NomChamp", on met juste "NomChamp" dans cette variable)
            ReDim sTitreChampsEditable(NB_ChampsEditable - 1)                      'Titre des champs
            ReDim sTypeChampsEditable(NB_ChampsEditable - 1)                       'Type des champs
            ReDim sTypeControleChampsEditable(NB_ChampsEditable - 1)               'Type de contrôle
            ReDim sValEnCoursChampsEditable(NB_ChampsEditable - 1)                 'Valeur en cours pour chaque champ éditable

            '----------------   Tableau des valeurs à passer dans la sélection de l'objet SET (si existant)
            ReDim sNomChampsSpeciaux(NB_ChampsSpeciaux - 1)                         'Nom des champs éditables
            ReDim sValChampsSpeciaux(NB_ChampsSpeciaux - 1)                         'Valeur en cours pour chaque champ éditable
            ReDim sTypeChampsSpeciaux(NB_ChampsSpeciaux - 1)                        'Type des champs spéciaux (date, string, confirmationucl, etc.)

            'Légende --> Champ d'où l'on va chercher dans la table (référence), et champ que l'on va afficher
            ReDim sTableComboBox(NB_ComboBox - 1, 1)
            ReDim sChampsComboBox(NB_ComboBox - 1, 1)

            '==================================================================================================
            '========== Propriétés des contrôles====================

            '------ Titre de la feuille -----
            Me.Text = ml_string(1582, "Ajout/modification d'entretien")
            FillListeControles()

            '==================================================================================================
            '==================================================================================================
            '=========            PARTIE QUI DOIT ÊTRE CUSTOMIZÉ (pour chaque table)              =============

            ' --- Position 0 --> Colonne de références (0 si bool = false, 1 = true ... pour les combo box par exemple)
            ' --- Position 1 --> Colonne à afficher

            sChampsEditable(0) = "lsDescr"
            sChampsEditable(1) = "LSFREQRAPPELACTIF"
            sChampsEditable(2) = "LSFREQNB"
            sChampsEditable(3) = "LSFREQTYPE"
            sChampsEditable(4) = "LSFREQODO"
            sChampsEditable(5) = "LSRAPPAVANTDUFREQNB"
            sChampsEditable(6) = "LSRAPPAVANTDUFREQTYPE"
            sChampsEditable(7) = "LSRAPPAVANTDUFREQODO"

            '----------------   Tableau des valeurs par défaut pour AJOUT
            sValAjoutParDefautChampsEditable(0) = ""
            sValAjoutParDefautChampsEditable(1) = "1"
            sValAjoutParDefautChampsEditable(2) = "1"
            sValAjoutParDefautChampsEditable(3) = "2"   'En Mois
            sValAjoutParDefautChampsEditable(4) = "2000"
            sValAjoutParDefautChampsEditable(5) = gNbreJourParDefautAvantRappel.ToString
            sValAjoutParDefautChampsEditable(6) = "0"   'En Jour
            sValAjoutParDefautChampsEditable(7) = "500"

            '----------------   Tableau des Type de champs (Permet d'associer un sous-type selon Description, date, heure, valeur entière, etc.)
            '--> Peut être utilisé pour passer des requêtes (format AAAA-MM-JJ pour les dates, par exemple)
            sTypeChampsEditable(0) = "texte"
            sTypeChampsEditable(1) = "bool"
            sTypeChampsEditable(2) = "nombre0"
            sTypeChampsEditable(3) = "nombre0"
            sTypeChampsEditable(4) = "nombre0"
            sTypeChampsEditable(5) = "nombre0"
            sTypeChampsEditable(6) = "nombre0"
            sTypeChampsEditable(7) = "nombre0"

            'Types de contrôle possibles : "case_texte", "datetime_picker", "case_a_cocher", "boutons_radio[nomgrp]", "combobox"
            sTypeControleChampsEditable(0) = "case_texte"
            sTypeControleChampsEditable(1) = "case_a_cocher"
            sTypeControleChampsEditable(2) = "case_texte"
            sTypeControleChampsEditable(3) = "combobox"
            sTypeControleChampsEditable(4) = "case_texte"
            sTypeControleChampsEditable(5) = "case_texte"
            sTypeControleChampsEditable(6) = "combobox"
            sTypeControleChampsEditable(7) = "case_texte"

            'Remplir la liste des valeurs possibles pour chaque combobox (ici, les unités de fréquence)
            If NB_ComboBox > 0 Then
                For n = 0 To 7 Step 1

                    If sTypeControleChampsEditable(n) = "combobox" Then
                        For Each ComboBox In ComboBoxes
                            If ComboBox.Name = "ComboBox" & n.ToString Then
                                ComboBox.Items.Clear()
                                ComboBox.Items.Add(New ValueDescriptionPair(1, ml_string(2259, "jours")))
                                ComboBox.Items.Add(New ValueDescriptionPair(2, ml_string(2260, "semaines")))
                                ComboBox.Items.Add(New ValueDescriptionPair(3, ml_string(2261, "mois")))
                                ComboBox.Items.Add(New ValueDescriptionPair(4, ml_string(2262, "ans")))
                                If ComboBox.Items.Count > 0 Then ComboBox.SelectedIndex = 0
                            End If
                        Next
                    End If

                Next
            End If
            '********************************************************************************************************************************************

            '_____Chargement des données dans la feuille, selon Action En Cours ou valeurs par défaut _______________________________________________
            LoadDataFeuille()

        End If  'Section "Me.Visible"

    End Sub

    Private Sub TextBox4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_Feuille5.TextChanged

    End Sub

    Private Sub Frm_KeyPressAjoutModif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then Enregistrer()
    End Sub

    Private Sub Txt_Feuille0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_Feuille5.Enter, Txt_Feuille7.Enter, Txt_Feuille4.Enter, Txt_Feuille2.Enter, Txt_Feuille0.Enter
        sender.backcolor = Color.LightGoldenrodYellow
    End Sub

    Private Sub Txt_Feuille0_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_Feuille5.Leave, Txt_Feuille7.Leave, Txt_Feuille4.Leave, Txt_Feuille2.Leave, Txt_Feuille0.Leave
        sender.backcolor = Color.White
    End Sub

    Private Sub Frm_EntretiensAjoutModif_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
