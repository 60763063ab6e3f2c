Public Class Frm_PiecesAjoutModif

    Public sValAjoutParDefautChampsEditable() As String
    Private FeuilleAppelante As New Frm_Pieces
    Private NouvNoSeq As Integer = 0

    '============================================================
    'La feuille d'ajout/modif dépend de toutes ces constantes...
    '============================================================
    Public Const NB_ChampsEditable As Integer = 8
    Public sChampsEditable() As String
    Public sTitreChampsEditable() As String
    Public sTypeChampsEditable() As String
    Public sTypeControleChampsEditable() As String
    Public sValEnCoursChampsEditable() As String
    '----
    Public Const NB_ChampsSpeciaux As Integer = 0
    Public sNomChampsSpeciaux() As String
    Public sValChampsSpeciaux() As String
    Public sTypeChampsSpeciaux() As String
    '----
    Public NB_ComboBox As Integer = 1
    Public sTableComboBox(,) As String
    Public sChampsComboBox(,) As String
    '----
    Public Const NB_GroupeOptions As Integer = 1
    Private NB_TotalRadioButtonsFeuille As Integer
    Public sListeRadioButtons(,) As String
    Public sListeGroupeOptions(,) As String
    '----
    Public sTable As String = "Pieces"
    Public sTableSeule As String = "Pieces"
    Public sChampsRef As String = "piNoSeq"
    '============================================================
 
    Dim FBReader As OleDb.OleDbDataReader
    Dim FbComm As New OleDb.OleDbCommand

    '================================
    'Contrôles de la feuille
    '================================
    Dim Ctl As Control
    '----
    Public CasesTexte As New List(Of TextBox)
    Public CasesACocher As New List(Of CheckBox)
    Public BoitesImage As New List(Of PictureBox)
    Public DateTimePicks As New List(Of DateTimePicker)
    Public BoutonsRadio As New List(Of RadioButton)
    Public GroupBoxes As New List(Of GroupBox)
    Public GroupBoxes2 As New List(Of GroupBox)
    Public GroupBoxes3 As New List(Of GroupBox)
    Public ComboBoxes As New List(Of ComboBox)
    '----
    Dim Txt As TextBox
    Dim Chk As CheckBox
    Dim PicBox As PictureBox
    Dim DateTimePick As DateTimePicker
    Dim RadButt As RadioButton
    Dim GroupBox As GroupBox
    Dim ComboBox As ComboBox
    Private ListeCasesTexte As New List(Of TextBox)
    '================================

    Private Sub Frm_ME_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

        '==============================
        'SetFocus sur le premier control
        '==============================
        SetFocusControle(Txt_Feuille0, NB_ChampsEditable, sChampsEditable, sTypeControleChampsEditable, _
                         gActionEnCours, _
                         CasesTexte, DateTimePicks, ComboBoxes)
        '==============================

    End Sub
    Public Sub FillListeControles()
        '===================================================================================================
        'Ici, on va effectuer un inventaire de tous les controles qui sont sur la feuille.
        'Cela permet de reduire le nombre de cases textes en passant par une seule procedure,
        'mais cela rends le chargement du form lent.
        '===================================================================================================
        '==============================
        'Vider les listes
        '==============================
        CasesTexte.Clear()
        CasesACocher.Clear()
        BoitesImage.Clear()
        DateTimePicks.Clear()
        GroupBoxes.Clear()
        BoutonsRadio.Clear()
        ComboBoxes.Clear()
        '==============================
        For Each Ctl In Me.Controls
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
        Next

        For Each GroupBox In GroupBoxes
            For Each Ctl In GroupBox.Controls
                If TypeOf Ctl Is RadioButton And Ctl.Name Like "RadioButton*" Then
                    BoutonsRadio.Add(Ctl)
                End If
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
    Public Sub LoadDataFeuille()
        Dim n, nn As Integer
        Dim bASelectionnerTxtCompletement As Boolean
        Dim iGroupOption As Integer

        If gActionEnCours = gModif Then
            '==============================================================
            'Si on est en mode modification, on utilise le ReadReader
            'pour lire les infos dans la BD
            '==============================================================
            LectureFBReader(FBReader, RetQuerySelonNoSeq(gNoSeqEnCours, NB_ChampsEditable, sChampsEditable, sTable, sChampsRef), Nothing)
            If Not FBReader.Read() Then Exit Sub


            For n = 0 To 7

                If sChampsEditable(n) = gChampsAModifier Then
                    bASelectionnerTxtCompletement = True
                Else
                    bASelectionnerTxtCompletement = False
                End If

                '==================================================================================================
                'ON REMPLI CHAQUE CONTROLE IMPLIQUE POUR CORRECTEMENT GERER LA MISE À JOUR DU ENREGISTREMENT
                '==================================================================================================
                If sTypeControleChampsEditable(n) = "case_texte" Then
                    For Each Txt In CasesTexte
                        If Txt.Name = "Txt_Feuille" & n.ToString Then
                            Txt.Text = FormatChampsDBase(sTypeChampsEditable(n), FBReader, n, "")
                            If bASelectionnerTxtCompletement = True Then
                                Txt.SelectionLength = Txt.Text.Length
                                Txt.SelectionStart = 0
                                Txt.Focus()
                            End If
                            Exit For
                        End If
                    Next
                End If
                '----------------------------------------

                If sTypeControleChampsEditable(n) = "datetime_picker" Then
                    For Each DateTimePick In DateTimePicks
                        If DateTimePick.Name = "DateTimePicker" & n.ToString Then
                            If FormatChampsDBase(sTypeChampsEditable(n), FBReader, n, "") = "NULL" Then
                                DateTimePick.Value = DateTime.Now.ToString
                                DateTimePick.Checked = False
                            Else
                                DateTimePick.Value = FormatChampsDBase(sTypeChampsEditable(n), FBReader, n, "")
                                If DateTimePick.ShowCheckBox = True Then
                                    DateTimePick.Checked = True
                                End If
                            End If
                            Select Case sTypeChampsEditable(n)
                                Case Is = "date"
                                    DateTimePick.Format = DateTimePickerFormat.Short
                                Case Is = "heure"
                                    DateTimePick.CustomFormat = Replace(GetLocaleInfo(GetLocaleInfoFlags.LOCALE_STIMEFORMAT).ToString, ":ss", "")
                                    DateTimePick.Format = DateTimePickerFormat.Custom
                                Case Is = "heure:ss"
                                    DateTimePick.Format = DateTimePickerFormat.Time
                            End Select
                            If bASelectionnerTxtCompletement = True Then
                                DateTimePick.Focus()
                            End If
                            Exit For
                        End If
                    Next
                End If
                '----------------------------------------

                If sTypeControleChampsEditable(n) = "case_a_cocher" Then
                    For Each Chk In CasesACocher
                        If Chk.Name = "ChkBox" & n.ToString Then
                            If CInt(FBReader.GetValue(n)) = 1 Then
                                Chk.Checked = True
                            Else
                                Chk.Checked = False
                            End If
                            Exit For
                        End If
                    Next
                End If
                '----------------------------------------

                If sTypeControleChampsEditable(n) Like "boutons_radio*" Then
                    iGroupOption = FBReader.GetValue(n)
                    For Each GroupBox In GroupBoxes
                        If GroupBox.Name = "GroupBox" & n.ToString Then
                            For Each RadButt In BoutonsRadio
                                If RadButt.Name = "RadioButton" & n.ToString & "_" & iGroupOption.ToString Then
                                    RadButt.Checked = True
                                End If
                            Next
                        End If
                    Next
                End If
                '-------------------------------------------


                If sTypeControleChampsEditable(n) = "boite_image" Then
                    For Each PicBox In BoitesImage
                        If PicBox.Name = "PictureBox" & n.ToString Then
                            '----
                            'GESTION DES ERREURS SUIVANTE:
                            'L'utilisateur tente d'accéder à une photo sur le réseau avec le logiciel,
                            'mats il n'est pas connecté au bon réseau et la photo est supprimée ou inaccessible
                            '----
                            Try
                                '----
                                PicBox.Image = Image.FromFile(FBReader.GetString(n))
                                '----
                            Catch

                                PicBox.Image = Nothing
                            End Try
                            Exit For
                        End If
                    Next
                End If
                '----------------------------------------

                If sTypeControleChampsEditable(n) = "combobox" Then
                    For Each ComboBox In ComboBoxes
                        If ComboBox.Name = "ComboBox" & n.ToString Then
                            For nn = 0 To ComboBox.Items.Count - 1
                                If CInt(FBReader.GetValue(n)) = CInt(CType(ComboBox.Items.Item(nn), ValueDescriptionPair).Value) Then
                                    ComboBox.SelectedIndex = nn
                                    Exit For
                                End If
                            Next
                        End If
                    Next
                End If
                '----------------------------------------

            Next n

        ElseIf gActionEnCours = gAjout Then
            '==============================================================
            'Si on est en mode ajout.
            'Pas de lecture de donnée à la base de données(on les crée)
            '==============================================================

            For n = 0 To 7

                '==================================================================================================
                'ON REMPLI CHAQUE CONTROLE IMPLIQUE POUR CORRECTEMENT GERER LA MISE À JOUR DU ENREGISTREMENT
                '--------------------------------------------------------------------------------------------------
                'On remplit les combos qui demandent une valeur par défaut
                '==================================================================================================
                For Each ComboBox In ComboBoxes
                    If ComboBox.Name = "ComboBox" & n.ToString Then
                        ComboBox.SelectedIndex = CInt(sValAjoutParDefautChampsEditable(n))
                    End If
                Next
                '----------------------------------------
                'On remplie les cases textes qui demandent une valeur par défaut
                '----------------------------------------
                For Each Txt In CasesTexte
                    If Txt.Name = "Txt_Feuille" & n.ToString Then
                        Txt.Text = sValAjoutParDefautChampsEditable(n)
                    End If
                Next
                '----------------------------------------
                'On formate les boites à DateTimePicker utilisés en mode édition
                '----------------------------------------
                For Each DateTimePick In DateTimePicks
                    If DateTimePick.Name = "DateTimePicker" & n.ToString And InStr(DateTimePick.Name, "_Time") = 0 Then
                        Select Case sTypeChampsEditable(Mid(DateTimePick.Name, 15, 2))
                            Case Is = "date"
                                DateTimePick.Format = DateTimePickerFormat.Short
                            Case Is = "heure"
                                DateTimePick.CustomFormat = Replace(GetLocaleInfo(GetLocaleInfoFlags.LOCALE_STIMEFORMAT).ToString, ":ss", "")
                                DateTimePick.Format = DateTimePickerFormat.Custom
                            Case Is = "heure:ss"
                                DateTimePick.Format = DateTimePickerFormat.Time
                        End Select
                    End If
                    '----------------------------------------
                    'On remplie les cases de date qui demandent une valeur par défaut
                    '----------------------------------------
                    If DateTimePick.Name = "DateTimePicker" & n.ToString Then
                        If sValAjoutParDefautChampsEditable(n) = "NULL" Then
                            DateTimePick.ShowCheckBox = True
                            DateTimePick.Checked = False
                        Else
                            DateTimePick.Value = CDate(sValAjoutParDefautChampsEditable(n))
                        End If
                    End If
                Next
                '----------------------------------------
                'On remplie les cases à cocher qui demandent une valeur par défaut
                '----------------------------------------
                For Each Chk In CasesACocher
                    If Chk.Name = "ChkBox" & n.ToString Then
                        If CDbl(sValAjoutParDefautChampsEditable(n)) = 0 Then
                            Chk.Checked = False
                        Else
                            Chk.Checked = True
                        End If
                    End If
                Next
                '----------------------------------------
                'Vider les zones des PictureBox
                '----------------------------------------
                For Each PicBox In BoitesImage
                    If PicBox.Name = "PictureBox" & n.ToString Then
                        PicBox.Image = Nothing
                    End If
                Next
                '----------------------------------------
                'Cocher les boutons radio par défaut
                '----------------------------------------
                For Each GroupBox In GroupBoxes
                    If GroupBox.Name = "GroupBox" & n.ToString Then
                        iGroupOption = Mid(GroupBox.Name, 9, 2)
                        For Each RadButt In BoutonsRadio
                            If RadButt.Name = "RadioButton" & iGroupOption.ToString & "_" & sValAjoutParDefautChampsEditable(n) Then
                                RadButt.Checked = True
                            End If
                        Next
                    End If
                Next
                '----------------------------------------

            Next n

        End If
    End Sub


    Private Sub btnAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnuler.Click
        Me.Close()
        Me.Dispose()
    End Sub
    Private Sub Frm_PiecesAjoutModif_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        FeuilleAppelante.Dispose() ' its LanguageChanged handler is released with it
    End Sub

    Public Function RetQueryINSERTINTO() As String
        Dim sCmdSQL As String, sValues As String
        Dim sSuiteValuesINSERT, sChampsAInscrire As String

        sSuiteValuesINSERT = ""
        sChampsAInscrire = ""
        sValues = RetListeValuesINSERT(Me, NB_ChampsEditable, NB_ChampsSpeciaux, sTypeChampsEditable, _
                                       sValEnCoursChampsEditable, sValChampsSpeciaux)

        '=========================================================================
        'Ici, on ajoute les champs spéciaux
        '=========================================================================
        If RetListeChamps(NB_ChampsSpeciaux, sNomChampsSpeciaux, sTypeChampsSpeciaux, "", True) <> "" Then
            sChampsAInscrire = ", " & RetListeChamps(NB_ChampsSpeciaux, sNomChampsSpeciaux, sTypeChampsSpeciaux, "", True)
        Else
            sChampsAInscrire = ""
        End If
        '=========================================================================

        sCmdSQL = "INSERT INTO " & sTableSeule & " (" & RetListeChamps(NB_ChampsEditable, sChampsEditable, sTypeChampsEditable, "", True) & _
                  sChampsAInscrire & ") VALUES(" & sValues & sSuiteValuesINSERT & _
                  ")"
        ExecuteQuery(sCmdSQL)

        '===============================================================
        'ici, on cherche la valeur maximum du noseq dans la table Pieces
        'Donc le dernier enregistrement ajouté 
        'et on le stock dans NouvNoSeq
        '===============================================================
        LectureFBReader(FBReader, "SELECT MAX(" & sChampsRef & ") FROM " & sTableSeule, Nothing)
        FBReader.Read()
        NouvNoSeq = FBReader.GetValue(0)
        '===============================================================

        Return sCmdSQL
    End Function


    Public Function RetQueryUPDATE() As String
        Dim sCmdSQL As String
        Dim sValues As String
        sValues = RetListeValuesUPDATE(Me, sChampsEditable, _
                                       NB_ChampsEditable, NB_ChampsSpeciaux, _
                                       sTypeChampsEditable, sValEnCoursChampsEditable, sValChampsSpeciaux, sNomChampsSpeciaux)


        sCmdSQL = "UPDATE " & sTable & " SET " & sValues & " WHERE " & sChampsRef & " = " & gNoSeqEnCours.ToString
        ExecuteQuery(sCmdSQL)
        Return sCmdSQL
    End Function

    Public Sub btnEnregistrer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnregistrer.Click
        Call Enregistrer()
    End Sub

    Public Sub Enregistrer()
        If isPieceSel(ComboBox6) = False Then
            MsgBox(MLString.ml_string(2266, "Vous devez sélectionner un fournisseur!"))
            ComboBox6.Focus()
            Exit Sub
        End If
        If gActionEnCours = gAjout Then
            RetQueryINSERTINTO()
            If bProvFrm_VehiculesAjoutModif = True Or bProvFrm_DetailEntretienAjoutModif = True Then
                gNoPieceSelEnCours = NouvNoSeq
            Else
                Frm_Pieces.RefreshGrid(True, False, False, False, 0, NouvNoSeq)
            End If
        ElseIf gActionEnCours = gModif Then
            RetQueryUPDATE()
            If bProvFrm_Main = False Then
                Frm_Pieces.RefreshGrid(True, True, False, False, 0, 0)
            End If
        End If

        Me.Close()
        Me.Dispose()
    End Sub
    Private Sub Txt_Feuille0_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_Feuille0.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(13) Then
            Call Enregistrer()
        End If
    End Sub
    Private Sub Txt_Feuille2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_Feuille2.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(13) Then
            Call Enregistrer()
        End If
    End Sub
    Private Sub Txt_Feuille4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_Feuille4.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(13) Then
            Call Enregistrer()
        End If
    End Sub
    Private Sub Txt_Feuille5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = Microsoft.VisualBasic.ChrW(13) Then
            Call Enregistrer()
        End If
    End Sub
    Private Sub Frm_PiecesAjoutModif_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        '==============================================================================================================================================
        Dim n, i As Integer
        Dim sCMD As String = "", NouvGrpOptions As Integer
        '==============================================================================================================================================
        If Me.Visible = True Then
            '----------------------------------------
            ReDim sValAjoutParDefautChampsEditable(NB_ChampsEditable - 1)
            ReDim sChampsEditable(NB_ChampsEditable - 1)
            ReDim sTitreChampsEditable(NB_ChampsEditable - 1)
            ReDim sTypeChampsEditable(NB_ChampsEditable - 1)
            ReDim sTypeControleChampsEditable(NB_ChampsEditable - 1)
            ReDim sValEnCoursChampsEditable(NB_ChampsEditable - 1)
            '----------------------------------------
            ReDim sNomChampsSpeciaux(NB_ChampsSpeciaux - 1)
            ReDim sValChampsSpeciaux(NB_ChampsSpeciaux - 1)
            ReDim sTypeChampsSpeciaux(NB_ChampsSpeciaux - 1)
            '----------------------------------------
            ReDim sTableComboBox(NB_ComboBox - 1, 1)
            ReDim sChampsComboBox(NB_ComboBox - 1, 1)
            '==============================================================================================================================================
            'Préparer la liste des contrôles se trouvant sur la feuille dans les collections appropriées
            'Ceci se fait seulement sur la feuille appelante, donc si c'est nécessaire.
            '==============================================================================================================================================
            FillListeControles()
            '==============================================================================================================================================
            'Champs éditables de cette feuille, donc
            'Charger
            '   -les nom de champs éditables,
            '   -le titre des champs éditables,
            '   -le type de champs éditables,
            '   - le type de control utilisé pour les champs éditables.
            'Toutes ces infos sont dans des tableaux à 1 dimension.
            '==============================================================================================================================================
            sChampsEditable(0) = "piQteEnMain"
            sChampsEditable(1) = "piTypePiece"
            sChampsEditable(2) = "piNumero"
            sChampsEditable(3) = "piDescription"
            sChampsEditable(4) = "piCout"
            sChampsEditable(5) = "piDateMAJPrix"
            sChampsEditable(6) = "piNoFourn"
            sChampsEditable(7) = "piManufacturier"
            '==============================================================================================================================================
            'Valeur par défaut pour tous les champs éditables, donc au chargement d'un ajout de nouvel enregistrement,
            'toutes les cases sont vides. Mettre ici les valeurs par défaut.
            'Les cases à cocher ont toutes pour valeur par défaut la valeur numérique 0(non cochées).
            'Equivalents numériques des cases à cocher: 0=pas_cochée   1=cochée
            '==============================================================================================================================================
            sValAjoutParDefautChampsEditable(0) = Format("0", "Standard")
            '----------------------
            'Gestion du cas où où arrive en mode Ajout/Modif de pièce à partir de la feuille Véhicule ou d'un Entretien
            '----------------------
            If bProvFrm_DetailEntretienAjoutModif = True And bProvModifPieceOuMateriel = 1 Then
                sValAjoutParDefautChampsEditable(1) = "1" 'Mat/Piece - Pièce
                GroupBox1.Enabled = False
            ElseIf bProvFrm_DetailEntretienAjoutModif = True And bProvModifPieceOuMateriel = 2 Then
                sValAjoutParDefautChampsEditable(1) = "2" 'Mat/Piece - Matériel
                GroupBox1.Enabled = False
            Else            'Il est impossible si on est en ajout de pouvoir modifier le type de piece 
                sValAjoutParDefautChampsEditable(1) = "1" 'Mat/Piece - Pièce
                GroupBox1.Enabled = True
            End If
            '-----
            'Libellé du matériel/pièce : N/D
            '-----
            sValAjoutParDefautChampsEditable(2) = ""
            '-----
            'Description du matériel/pièce : N/D
            '-----
            sValAjoutParDefautChampsEditable(3) = ""
            '-----
            'Coût du matériel/pièce : 0
            '-----
            sValAjoutParDefautChampsEditable(4) = Format("0", "currency")   'Cout
            '-----
            'Date MAJ du coût
            '-----
            sValAjoutParDefautChampsEditable(5) = Date.Today.ToString
            '-----
            'Fournisseur
            '-----
            sValAjoutParDefautChampsEditable(6) = "0" 'NULL = N/D
            '-----
            'Manufacturier
            '-----
            sValAjoutParDefautChampsEditable(7) = "" 'ManufacturierM
            '----------------------------------------
            'Types de champs éditables afin de permettre un formatage en fonction des données dans la BD.
            'Equivalents numériques des cases à cocher: 0=pas_cochée   1=cochée
            '----------------------------------------
            sTypeChampsEditable(0) = "nombre2"
            sTypeChampsEditable(1) = "option2"
            sTypeChampsEditable(2) = "texte"
            sTypeChampsEditable(3) = "texte"
            sTypeChampsEditable(4) = "argent2"
            sTypeChampsEditable(5) = "date"
            sTypeChampsEditable(6) = "nombre0"
            sTypeChampsEditable(7) = "texte"
            '----------------------------------------
            'Controles correspondant au type des champs éditables afin d'identifier le type de control utilisé pour modifier ce champ selon sont type.
            '----------------------------------------
            sTypeControleChampsEditable(0) = "case_texte"
            sTypeControleChampsEditable(1) = "boutons_radio2"
            sTypeControleChampsEditable(2) = "case_texte"
            sTypeControleChampsEditable(3) = "case_texte"
            sTypeControleChampsEditable(4) = "case_texte"
            sTypeControleChampsEditable(5) = "datetime_picker"
            sTypeControleChampsEditable(6) = "combobox"
            sTypeControleChampsEditable(7) = "case_texte"
            '==============================================================================================================================================
            'AJOUTER ICI LES LIEN ENTRE LA TABLE DES DONNÉES(sChampsEditable(0)...) ET LES TABLES DES CHAMPS SOURCES(SOURCE.SrcNom)
            '==============================================================================================================================================
            ' ComboBox Items Tables
            '==============================================================================================================================================
            If NB_ComboBox > 0 Then
                '==============================================================================================================================================
                'AJOUTER LES TABLES EN FONCTION DES BESOINS ICI.
                'Les COMBOBOXES DOIVENT ÊTRES EN ORDRE DANS LA TABLE PAR RAPPORT AUX BESOINS DE LA FEUILLE.
                'Exemple s'il y a 2 combobox dans une feuille, que la premiere utilise la table des départements, et que la 2e utilise la table des couleurs, il faut
                'la table des départements en 1ere dans la liste, et la table des couleurs ensuite(ou vice versa, en fonction des besoins).
                'Pour les données dans la table due bas venant des tables énumérées ici, ajouter dans la 2e dimension du tableau
                '==============================================================================================================================================
                '==============================================================================================================================================
                sTableComboBox(0, 0) = "Fournisseurs"
                sTableComboBox(0, 1) = "6" 'Combo correspondant à la table
                '---------------------------------------------------------
                'Liste de champs d'ou proviennent les données.
                'AJOUTER CI-DESSOUS LES CHAMPS SOURCES APPROPRIES À LA TABLE DES DONNÉES SELON LES COMBOBOX UTILISÉS(Minimum 1 par combobox)
                'dans l'ordre de comboTable
                '----------------------------------------------
                sChampsComboBox(0, 0) = "foNom, foNoSeq"
                sChampsComboBox(0, 1) = "6" 'Colonne utilisé dans cette combo
                '----------------------------------------------


                '----------------------------------------------
                'Gestion des données dans les listes déroulantes.
                '----------------------------------------------
                For n = 0 To 7
                    If sTypeControleChampsEditable(n) = "combobox" Then
                        For Each ComboBox In ComboBoxes
                            If ComboBox.Name = "ComboBox" & n.ToString Then
                                ComboBox.Items.Clear()
                                For i = 0 To NB_ComboBox - 1
                                    If CDbl(sChampsComboBox(i, 1)) = n Then
                                        '----------------------------------------------
                                        'Ici s'il y a une autre valeur à la fin que le champ valeur(ColNoSeq dans cet exemple), alors
                                        'ajouter cette valeur dans un 3e index dans sChampsComboBox
                                        '----------------------------------------------
                                        sCMD = "SELECT " & sChampsComboBox(i, 0) & " FROM " & sTableComboBox(i, 0)
                                        sCMD = sCMD & AjoutOrderByComboBox(sTableComboBox(i, 0))
                                    End If
                                Next
                                LectureFBReader(FBReader, sCMD, Nothing)
                                ComboBox.Items.Add(New ValueDescriptionPair(0, "N/D"))
                                While FBReader.Read()
                                    ComboBox.Items.Add(New ValueDescriptionPair(FBReader.GetValue(1), FBReader.GetString(0)))
                                End While
                                'Point de repère dans la feuille d'ajout pour le sélect index dans les combos
                                If ComboBox.Items.Count > 0 Then
                                    ComboBox.SelectedIndex = 0
                                End If
                            End If
                        Next
                    End If
                Next
            End If
            '==============================================================================================================================================
            'Mettre ici la dimension 2 du tableau selon le nombre de colonne de la table de options. colonne 1=Roues,etc... col_2=N.roues secteur
            '==============================================================================================================================================
            ReDim sListeGroupeOptions(NB_GroupeOptions - 1, 2)


            i = 0
            For n = 0 To 7
                If sTypeChampsEditable(n) Like "option*" Then
                    sListeGroupeOptions(i, 1) = Val(Mid(sTypeChampsEditable(n), 7, 2)).ToString 'Nombre combien d'options dans ce groupe
                    sListeGroupeOptions(i, 2) = "GroupBox" & n.ToString 'GroupBox associé
                    i = i + 1
                End If
            Next

            sListeGroupeOptions(0, 0) = "Type"
            '==============================================================================================================================================
            'Calcul du nombre total de radio boutons sur la feuille.
            '==============================================================================================================================================
            NB_TotalRadioButtonsFeuille = 0
            For n = 0 To NB_GroupeOptions - 1
                NB_TotalRadioButtonsFeuille = NB_TotalRadioButtonsFeuille + CInt(sListeGroupeOptions(n, 1))
            Next
            ReDim sListeRadioButtons(NB_TotalRadioButtonsFeuille - 1, 2)
            '==============================================================================================================================================

            NouvGrpOptions = 0
            For n = 0 To NB_GroupeOptions - 1
                For i = 0 To CInt(sListeGroupeOptions(n, 1)) - 1
                    sListeRadioButtons(NouvGrpOptions, 0) = Val(Mid(sListeGroupeOptions(n, 2), 9, 2)).ToString
                    sListeRadioButtons(NouvGrpOptions, 1) = (i + 1).ToString
                    NouvGrpOptions = NouvGrpOptions + 1
                Next
            Next

            '==============================================================================================================================================
            sListeRadioButtons(0, 2) = "Pièce"
            sListeRadioButtons(1, 2) = "Matériel"
            LoadDataFeuille()
            '---------------------------------------------------------------------------
        End If
    End Sub

    Private Sub Frm_KeyPressAjoutModif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(13) Then
            Call Enregistrer()
        End If
    End Sub

    Private Sub btnSelFournisseur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelFournisseur.Click
        Dim no As Integer
        gNoFournisseurSelEnCours = 9999999
        Frm_Fournisseurs.bAsFenetreSelection = True
        Frm_Fournisseurs.ShowDialog()
        Frm_Fournisseurs.bAsFenetreSelection = False
        For no = 0 To ComboBox6.Items.Count - 1
            If gNoFournisseurSelEnCours = CType(ComboBox6.Items.Item(no), ValueDescriptionPair).Value Then
                ComboBox6.SelectedIndex = no
            End If
        Next no
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim n As Integer, iGestType As Integer, NoSeqEnCours As Long, bProvAnnul As Boolean
        Dim sCMD As String = ""

        iGestType = gActionEnCours
        NoSeqEnCours = gNoSeqEnCours
        bProvAnnul = gAnnulation
        gNoSeqEnCours = 0
        gActionEnCours = gAjout
        bProvFrm_VehiculesAjoutModif = True 'Pour remettre la feuille Ajout/Modif d'entretien(cette feuille) à enable=True
        Frm_FournisseursAjoutModif.ShowDialog()
        bProvFrm_VehiculesAjoutModif = False
        gActionEnCours = iGestType
        gNoSeqEnCours = NoSeqEnCours 'Remettre dans variable globale

        If gbOKPressed = True Then

            '====================================
            'Remplir la combobox des fournisseurs
            '====================================
            ComboBox6.Items.Clear()
            sCMD = "SELECT " & sChampsComboBox(0, 0) & " FROM " & sTableComboBox(0, 0)
            LectureFBReader(FBReader, sCMD, Nothing)
            While FBReader.Read()
                ComboBox6.Items.Add(New ValueDescriptionPair(CInt(FBReader.GetValue(1)), FBReader.GetString(0)))
            End While
            ComboBox6.Items.Add(New ValueDescriptionPair(0, "N/D"))

            'Point de repère dans la feuille d'ajout pour le sélect index dans les combos
            If ComboBox6.Items.Count > 0 Then
                ComboBox6.SelectedIndex = 0
            End If
            '====================================
            For n = 0 To ComboBox6.Items.Count - 1
                If gNoFournisseurSelEnCours = CType(ComboBox6.Items.Item(n), ValueDescriptionPair).Value Then
                    ComboBox6.SelectedIndex = n
                End If
            Next n

            FBReader.Close()

        End If

        gAnnulation = bProvAnnul
    End Sub

    Private Sub Txt_Feuille0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_Feuille0.Enter, Txt_Feuille2.Enter, _
            Txt_Feuille3.Enter, Txt_Feuille4.Enter, Txt_Feuille7.Enter, DateTimePicker5.Enter
        sender.backcolor = Color.LightGoldenrodYellow
    End Sub

    Private Sub Txt_Feuille0_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_Feuille0.Leave, Txt_Feuille2.Leave, _
            Txt_Feuille3.Leave, Txt_Feuille4.Leave, Txt_Feuille7.Leave, DateTimePicker5.Leave
        sender.backcolor = Color.White
    End Sub

    Private Sub Frm_PiecesAjoutModif_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
