Imports VB = Microsoft.VisualBasic
Imports System.Data
Imports System.Data.OleDb

''' <summary>
''' Add/edit dialog for one row of the ReleveOdometre table, which stores a vehicle, an odometer
''' value, a date and a note. Field number P is tied to a control by name: ComboBox0, Txt_Feuille1,
''' DateTimePicker2 and Txt_Feuille3. VisibleChanged builds the field tables, fills the control
''' lists and the vehicle combo, and then loads the data; Enregistrer writes the row and refreshes
''' the calling form.
''' </summary>
Public Class Frm_ReleveOdometreAjoutModif

    ''' <summary>
    ''' Vehicle number used in add mode to preselect the ComboBox0 item. Enregistrer overwrites it
    ''' with the vehicle chosen in the combo before saving.
    ''' </summary>
    Public NoVehiculeEnCours As Integer = 0
    Dim FeuilleAppelante As New Frm_Main
    ''' <summary>
    ''' Set by RetQueryINSERTINTO to the highest roNoSeq after the insert. Enregistrer passes it to
    ''' Frm_Main.RefreshDatagridReleveOdometre.
    ''' </summary>
    Dim NouvNoSeq As Integer = 0

    '---------------------------------------------------------------
    '               VARIABLES GLOBALES EXTERNES
    '---------------------------------------------------------------
    'DECLARATION DES CHAMPS EDITABLES
    Public Const NB_ChampsEditable = 4 'Nombre total de champs
    ''' <summary>
    ''' All the sXxxChampsEditable arrays are parallel and indexed by field number 0 to
    ''' NB_ChampsEditable - 1. VisibleChanged re-dimensions and refills them each time the form is
    ''' shown.
    ''' </summary>
    Public sValAjoutParDefautChampsEditable() As String 'Valeur lorsqu'on écrans affichagesd'ajout (comme la date du jour)
    Public sChampsEditable() As String 'Array avec les noms de champs
    Public sTitreChampsEditable() As String 'Array avec lTitre associé a chaque champs
    Public sTypeChampsEditable() As String 'Array avec lesType associé a chaque champs
    Public sTypeControleChampsEditable() As String 'Array avec les Controles associés
    Public sValEnCoursChampsEditable() As String 'Array avec les Valeurs associés

    ' ------------- Déclaration des champs spéciaux
    Public Const NB_ChampsSpeciaux = 0
    Public sNomChampsSpeciaux() As String 'Array avec les noms de champs
    Public sValChampsSpeciaux() As String
    Public sTypeChampsSpeciaux() As String 'Array avec lesType associé a chaque champs

    'VARIABLES GLOBALES
    Public NB_ComboBox As Integer = 1 '  'Nombre total de controle Combobox
    ''' <summary>
    ''' Column 0 holds the table name or SELECT column list; column 1 holds, as text, the field
    ''' number of the combo that the row feeds.
    ''' </summary>
    Public sTableComboBox(,) As String 'Noms de table des champs ComboBox
    Public sChampsComboBox(,) As String 'Noms des champs prévu dans le combo box

    'Déclaration des boites à options
    Public Const NB_GroupeOptions = 0 'Nombre total de groupe de controles ou il faut selectionner une option
    Dim NB_TotalRadioButtonsFeuille As Integer 'Nombre total de Radio Button sur la feuille
    Public sListeRadioButtons(,) As String 'Array a 3 dimensions avec index pour la question & Index de la reponse
    Public sListeGroupeOptions(,) As String 'Array a 3 dimensions avec index pour la question & Index de la reponse

    'Table à utiliser dans la feuille
    Public sTable As String = "ReleveOdometre" 'Table à utiliser dans la feuille
    Public sTableSeule As String = "ReleveOdometre" 'Table à utiliser dans la feuille
    ''' <summary>
    ''' Key column used to find the row in LoadDataFeuille and RetQueryUPDATE, and to read back the
    ''' new key after an insert.
    ''' </summary>
    Public sChampsRef As String = "roNoSeq" 'Champs de référence dans la table

    ''' <summary>
    ''' One reader is shared by every query in the form; LectureFBReader reloads it each time, so a
    ''' previous result cannot be read after the next query starts.
    ''' </summary>
    Dim FBReader As OleDbDataReader 'Lecteur de fichier pour données
    Dim FbComm As New OleDbCommand

    '---------------------------------------------------------------
    '               VARIABLES GLOBALES INTERNES
    '---------------------------------------------------------------
    Public CasesTexte As New List(Of TextBox) 'Liste pour toutes les cases textes
    Public CasesACocher As New List(Of CheckBox) 'Liste pour toutes les cases à cocher
    Public BoitesImage As New List(Of PictureBox) 'Liste pour toutes les boites Image
    Public DateTimePicks As New List(Of DateTimePicker) 'Liste pour toutes les cases de temps ou de date
    Public BoutonsRadio As New List(Of RadioButton) 'Liste pour toutes les boutons d'options
    Public GroupBoxes As New List(Of GroupBox) 'Liste pour des Boites de groupes !!!!!
    Public GroupBoxes2 As New List(Of GroupBox)
    Public GroupBoxes3 As New List(Of GroupBox)
    Public ComboBoxes As New List(Of ComboBox)

    ''' <summary>
    ''' These are class-level loop variables that every For Each in the form shares. A nested loop
    ''' must use a different one, as LoadDataFeuille does with GroupBox and RadButt.
    ''' </summary>
    Private Ctl As Control
    Private Txt As TextBox 'Case a Texte
    Private Chk As CheckBox 'Case à cocher
    Private PicBox As PictureBox 'Boite d'image
    Private DateTimePick As DateTimePicker 'Case de date ou de temps
    Private RadButt As RadioButton 'Boutons d'options
    Private GroupBox As GroupBox 'Boite de groupe d'options
    Private ComboBox As ComboBox
    Private ListeCasesTexte As New List(Of TextBox)

    '------------------------------------------------------
    '               DEROULEMENTS EN PRIVE
    '------------------------------------------------------

    Private Sub Frm_ME_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Runs on every activation, not only the first, with the odometer box and the same field
        ' arrays and control lists that VisibleChanged fills.
        SetFocusControle(Txt_Feuille1, NB_ChampsEditable, sChampsEditable, sTypeControleChampsEditable, gActionReleveOdometreEnCours, CasesTexte, DateTimePicks, ComboBoxes)
    End Sub

    '--------------------------------------------------------------------------------------------------
    ' -- FillListeControles()
    ' - Crée une liste avec tous les différents types de controles sur la feuille
    '--------------------------------------------------------------------------------------------------
    ' -- LoadDataFeuille()
    ' - Charge les informations dans la feuille selon les données du tableau specifié
    '--------------------------------------------------------------------------------------------------
    ' -- SaveDataFeuille()
    ' - Sauvegarde les modifications apportées dans le tableau specifié
    '--------------------------------------------------------------------------------------------------

    '-------------------------------------------------------------------------------------
    Sub FillListeControles()

        'Initialisation des listes 1 a 1 NB_TotalRadioButtonsFeuillei
        CasesTexte.Clear()
        ' The lists are rebuilt from scratch on each call, so calling it again on every show does
        ' not duplicate entries.
        CasesACocher.Clear()
        BoitesImage.Clear()
        DateTimePicks.Clear()
        GroupBoxes.Clear()
        BoutonsRadio.Clear()
        ComboBoxes.Clear()

        'Première boucle de lecture des contrôles sur la face avant pour trouver les boites à options
        For Each Ctl In Me.Controls
            ' Only controls whose names follow the prefix convention are collected. A control
            ' named otherwise is ignored by the loader even if its type matches.
            If TypeOf Ctl Is TextBox And Ctl.Name Like "Txt_Feuille*" Then 'Text box
                CasesTexte.Add(CType(Ctl, TextBox))
            ElseIf TypeOf Ctl Is CheckBox And Ctl.Name Like "ChkBox*" Then 'Check Box
                CasesACocher.Add(CType(Ctl, CheckBox))
            ElseIf TypeOf Ctl Is PictureBox And Ctl.Name Like "PictureBox*" Then 'Boite Image
                BoitesImage.Add(CType(Ctl, PictureBox))
            ElseIf TypeOf Ctl Is DateTimePicker And Ctl.Name Like "DateTimePicker*" Then 'Boite Temps / Date
                DateTimePicks.Add(CType(Ctl, DateTimePicker))
            ElseIf TypeOf Ctl Is GroupBox And Ctl.Name Like "GroupBox*" Then 'Groupe/Cadre
                GroupBoxes.Add(CType(Ctl, GroupBox))
            ElseIf TypeOf Ctl Is ComboBox And Ctl.Name Like "ComboBox*" Then 'Dropdown menu
                ComboBoxes.Add(CType(Ctl, ComboBox))
            End If
        Next Ctl

        'De plus, boucle pour identifier les groupes de boutons radio
        For Each GroupBox In GroupBoxes
            For Each Ctl In GroupBox.Controls
                ' Radio buttons are checked in their own If, apart from the chain below. They are
                ' collected only from inside group boxes, never from the form itself.
                If TypeOf Ctl Is RadioButton And Ctl.Name Like "RadioButton*" Then 'Bouton d'option
                    BoutonsRadio.Add(CType(Ctl, RadioButton))
                End If
                If TypeOf Ctl Is TextBox And Ctl.Name Like "Txt_Feuille*" Then 'Text box
                    CasesTexte.Add(CType(Ctl, TextBox))
                ElseIf TypeOf Ctl Is CheckBox And Ctl.Name Like "ChkBox*" Then 'Check Box
                    CasesACocher.Add(CType(Ctl, CheckBox))
                ElseIf TypeOf Ctl Is PictureBox And Ctl.Name Like "PictureBox*" Then 'Boite Image
                    BoitesImage.Add(CType(Ctl, PictureBox))
                ElseIf TypeOf Ctl Is DateTimePicker And Ctl.Name Like "DateTimePicker*" Then 'Boite Temps / Date
                    DateTimePicks.Add(CType(Ctl, DateTimePicker))
                ElseIf TypeOf Ctl Is ComboBox And Ctl.Name Like "ComboBox*" Then 'Dropdown menu
                    ComboBoxes.Add(CType(Ctl, ComboBox))
                End If
            Next Ctl
        Next GroupBox

    End Sub

    '-------------------------------------------------------------------------------------
    Sub LoadDataFeuille()

        ' P is the field number and also the column index in FBReader. S indexes combo items.
        Dim P As Integer, S As Integer
        Dim bModifChamp As Boolean
        Dim ReponseNumerique As Integer

        ' The mode flag comes from the caller. A value other than gModif or gAjout leaves every
        ' control untouched.
        If gActionReleveOdometreEnCours = gModif Then 'Cas de modif

            'Chargement du lecteur
            If bProvFrm_Alertes Or bProvDGV_Alertes Then
                ' When opened from the alerts screen or the alerts grid, the row key comes from
                ' gNoSeqReleveOdometreEnCours; otherwise it comes from
                ' Frm_Main.NoSeqEnCoursReleveOdometre.
                LectureFBReader(FBReader, RetQuerySelonNoSeq(gNoSeqReleveOdometreEnCours, NB_ChampsEditable, sChampsEditable, sTable, sChampsRef))
            Else
                LectureFBReader(FBReader, RetQuerySelonNoSeq(Frm_Main.NoSeqEnCoursReleveOdometre, NB_ChampsEditable, sChampsEditable, sTable, sChampsRef))
            End If
            ' If no row matches, the loader stops and the controls keep their current content.
            If Not FBReader.Read() Then Exit Sub

            'Chargement des champs avec la valeur
            For P = 0 To NB_ChampsEditable - 1
                ' The field named in gChampsAModifier gets the focus; for a text box, its whole
                ' text is also selected.
                If sChampsEditable(P) = gChampsAModifier Then
                    bModifChamp = True
                Else
                    bModifChamp = False
                End If
                If sTypeControleChampsEditable(P) = "case_texte" Then
                    For Each Txt In CasesTexte 'Cases texte
                        If Txt.Name = "Txt_Feuille" & P.ToString Then
                            Txt.Text = FormatChampsDBase(sTypeChampsEditable(P), FBReader, P)
                            If bModifChamp Then 'Met la case en focus et sélectionne le texte
                                Txt.SelectionLength = Txt.Text.Length
                                Txt.SelectionStart = 0
                                Txt.Focus()
                            End If
                            Exit For
                        End If
                    Next Txt
                End If
                If sTypeControleChampsEditable(P) = "datetime_picker" Then
                    For Each DateTimePick In DateTimePicks 'Cases Temps / date
                        If DateTimePick.Name = "DateTimePicker" & P.ToString Then
                            ' When the formatted value comes back as the text NULL, the picker
                            ' shows the current time but is unchecked, which marks the date as
                            ' empty.
                            If FormatChampsDBase(sTypeChampsEditable(P), FBReader, P) = "NULL" Then
                                DateTimePick.Value = Date.Now().ToString
                                DateTimePick.Checked = False
                            Else
                                DateTimePick.Value = CDate(FormatChampsDBase(sTypeChampsEditable(P), FBReader, P))
                                ' Checked is set only when the picker displays a checkbox;
                                ' otherwise the property is left alone.
                                If DateTimePick.ShowCheckBox Then DateTimePick.Checked = True
                            End If
                            Select Case sTypeChampsEditable(P)
                                Case "date" : DateTimePick.Format = DateTimePickerFormat.Short
                                ' The short time format drops the seconds from the locale pattern,
                                ' so a pattern such as "HH:mm:ss" becomes "HH:mm".
                                Case "heure" : DateTimePick.CustomFormat = Replace(GetLocaleInfo(GetLocaleInfoFlags.LOCALE_STIMEFORMAT).ToString, ":ss", "") : DateTimePick.Format = DateTimePickerFormat.Custom
                                Case "heure:ss" : DateTimePick.Format = DateTimePickerFormat.Time
                            End Select
                            If bModifChamp Then 'Met la case en focus et sélectionne le texte
                                DateTimePick.Focus()
                            End If
                            Exit For
                        End If
                    Next DateTimePick
                End If
                If sTypeControleChampsEditable(P) = "case_a_cocher" Then
                    For Each Chk In CasesACocher 'Case a cocher
                        If Chk.Name = "ChkBox" & P.ToString Then
                            ' Only a stored 1 checks the box; 0 or any other number leaves it
                            ' unchecked.
                            If CInt(FBReader.GetValue(P)) = 1 Then
                                Chk.Checked = True
                            Else
                                Chk.Checked = False
                            End If
                            Exit For
                        End If
                    Next Chk
                End If

                If sTypeControleChampsEditable(P) Like "boutons_radio*" Then
                    ' The stored integer picks the button. With P = 2 and a stored value of 3, the
                    ' button named RadioButton2_3 is checked.
                    ReponseNumerique = CInt(FBReader.GetValue(P))
                    For Each GroupBox In GroupBoxes
                        If GroupBox.Name = "GroupBox" & P.ToString Then
                            For Each RadButt In BoutonsRadio
                                If RadButt.Name = "RadioButton" & P.ToString & "_" & ReponseNumerique.ToString Then
                                    RadButt.Checked = True
                                End If
                            Next RadButt
                        End If
                    Next GroupBox
                End If

                If sTypeControleChampsEditable(P) = "boite_image" Then
                    'Chargement des boites image
                    For Each PicBox In BoitesImage
                        If PicBox.Name = "PictureBox" & P.ToString Then
                            Try
                                ' The column holds an image file path. An unreadable or missing
                                ' file just leaves the box empty instead of aborting the load.
                                PicBox.Image = Image.FromFile(FBReader.GetString(P))
                            Catch
                                PicBox.Image = Nothing
                            End Try
                            Exit For
                        End If
                    Next PicBox
                End If
                If sTypeControleChampsEditable(P) = "combobox" Then 'Menu dropdown
                    For Each ComboBox In ComboBoxes
                        If ComboBox.Name = "ComboBox" & P.ToString Then
                            For S = 0 To ComboBox.Items.Count - 1
                                ' The item is found by comparing the stored number with each
                                ' ValueDescriptionPair.Value, such as veNoSeq for ComboBox0. If
                                ' nothing matches, the index set when the combo was filled stays.
                                If CInt(FBReader.GetValue(P)) = CInt(CType(ComboBox.Items(S), ValueDescriptionPair).Value) Then
                                    ComboBox.SelectedIndex = S
                                    Exit For
                                End If
                            Next S
                        End If
                    Next ComboBox
                End If
            Next P

        ElseIf gActionReleveOdometreEnCours = gAjout Then 'Cas d'ajout

            For P = 0 To NB_ChampsEditable - 1
                For Each ComboBox In ComboBoxes 'Menu dropdown
                    If ComboBox.Name = "ComboBox" & P.ToString Then
                        ' The add default is an item index, not a key: "0" selects the first item.
                        ComboBox.SelectedIndex = CInt(sValAjoutParDefautChampsEditable(P))
                    End If
                Next ComboBox

                For Each Txt In CasesTexte 'Case texte
                    If Txt.Name = "Txt_Feuille" & P.ToString Then
                        ' A field with no default, such as roNote, leaves sValAjoutParDefaut as
                        ' Nothing, which clears the text box.
                        Txt.Text = sValAjoutParDefautChampsEditable(P)
                    End If
                Next Txt

                For Each DateTimePick In DateTimePicks 'Cases temps ou date
                    If DateTimePick.Name = "DateTimePicker" & P.ToString And InStr(DateTimePick.Name, "_Time") = 0 Then
                        ' "DateTimePicker" is 14 characters long, so Mid from position 15 returns
                        ' the field number: "DateTimePicker2" gives 2, which selects the "date"
                        ' type.
                        Dim sTypeValeur As String = sTypeChampsEditable(CInt(Mid(DateTimePick.Name, 15, 2)))
                        Select Case sTypeValeur
                            Case "date" : DateTimePick.Format = DateTimePickerFormat.Short
                            Case "heure" : DateTimePick.CustomFormat = Replace(GetLocaleInfo(GetLocaleInfoFlags.LOCALE_STIMEFORMAT).ToString, ":ss", "") : DateTimePick.Format = DateTimePickerFormat.Custom
                            Case "heure:ss" : DateTimePick.Format = DateTimePickerFormat.Time
                        End Select
                    End If
                    If DateTimePick.Name = "DateTimePicker" & P.ToString Then
                        ' A default of NULL shows the picker's checkbox unchecked, so the new row
                        ' starts with no date. Any other default must be text that CDate can
                        ' parse, such as Date.Today.ToString.
                        If sValAjoutParDefautChampsEditable(P) = "NULL" Then
                            DateTimePick.ShowCheckBox = True
                            DateTimePick.Checked = False
                        Else
                            DateTimePick.Value = CDate(sValAjoutParDefautChampsEditable(P))
                        End If
                    End If
                Next DateTimePick

                For Each Chk In CasesACocher 'Case a cocher
                    If Chk.Name = "ChkBox" & P.ToString Then
                        ' The default is read as a number, and any non-zero value checks the box.
                        If CDbl(sValAjoutParDefautChampsEditable(P)) = 0 Then
                            Chk.Checked = False
                        Else
                            Chk.Checked = True
                        End If
                    End If
                Next Chk

                For Each PicBox In BoitesImage 'Boite image
                    If PicBox.Name = "PictureBox" & P.ToString Then
                        PicBox.Image = Nothing
                    End If
                Next PicBox

                For Each GroupBox In GroupBoxes 'Groupe de boutons d'options
                    If GroupBox.Name = "GroupBox" & P.ToString Then
                        ' "GroupBox" is 8 characters long, so Mid from position 9 gives back the
                        ' field number: GroupBox3 gives 3.
                        ReponseNumerique = CInt(Mid(GroupBox.Name, 9, 2))
                        For Each RadButt In BoutonsRadio
                            If RadButt.Name = "RadioButton" & ReponseNumerique.ToString & "_" & sValAjoutParDefautChampsEditable(P) Then
                                RadButt.Checked = True
                            End If
                        Next RadButt
                    End If
                Next GroupBox

                'Pour choisir auto le véhicule.
                For S = 0 To ComboBox0.Items.Count - 1
                    If NoVehiculeEnCours = CLng(CType(ComboBox0.Items(S), ValueDescriptionPair).Value) Then
                        ComboBox0.SelectedIndex = S
                    End If
                Next S
            Next P

        End If

    End Sub

    '-------------------------------------------------------------------------------------

    Function RetQueryINSERTINTO() As String

        Dim ListeInsert As String
        Dim Record As String
        Dim ChampsSpeciaux As String

        Record = ""
        ChampsSpeciaux = ""

        'Chargement de la liste des valeurs pour le INSERT INTO 
        ListeInsert = RetListeValuesINSERT(Me, NB_ChampsEditable, 0, sTypeChampsEditable, sValEnCoursChampsEditable, sValChampsSpeciaux)

        'Ajout des champs speciaux
        If RetListeChamps(NB_ChampsSpeciaux, sNomChampsSpeciaux, sTypeChampsSpeciaux, "", True) <> "" Then
            ' The leading comma is added only when special fields exist, so that the column list
            ' stays valid when there are none.
            ChampsSpeciaux = ", " & RetListeChamps(NB_ChampsSpeciaux, sNomChampsSpeciaux, sTypeChampsSpeciaux, "", True)
        Else
            ChampsSpeciaux = ""
        End If

        'Mise en place de la requête pour créer le record
        Record = "INSERT INTO " & sTableSeule & " (roProv, roProvNoSeq, " & RetListeChamps(NB_ChampsEditable, sChampsEditable, sTypeChampsEditable, "", True) & ChampsSpeciaux & ") VALUES('MA',0," & ListeInsert & Record & ")"
        ExecuteQuery(Record)

        'Déterminer le numéro de séquence obtenu lors de l'insertion d'un record
        LectureFBReader(FBReader, "SELECT MAX(" & sChampsRef & ") FROM " & sTableSeule)
        FBReader.Read()
        NouvNoSeq = CInt(FBReader.GetValue(0))

        RetQueryINSERTINTO = Record
    End Function

    '-------------------------------------------------------------------------------------

    Function RetQueryUPDATE() As String
        Dim ListeUpdate As String
        Dim Record As String
        'Chargement de la liste des valeurs pour le UPDATE INTO 
        ListeUpdate = RetListeValuesUPDATE(Me, sChampsEditable, NB_ChampsEditable, 0, sTypeChampsEditable, sValEnCoursChampsEditable, sValChampsSpeciaux, sNomChampsSpeciaux)
        'Mise en place de la requête pour créer le record
        Record = "UPDATE " & sTable & " SET " & ListeUpdate & " WHERE " & sChampsRef & " = " & gNoSeqReleveOdometreEnCours.ToString
        ExecuteQuery(Record)
        RetQueryUPDATE = Record
    End Function

    Public Sub Enregistrer()

        ' A vehicle must be chosen, unless the form was opened from the main form, which has
        ' already locked ComboBox0 on the current vehicle.
        If Not bProvFrm_Main Then
            If Not isPieceSel(ComboBox0) Then
                MsgBox(MLString.ml_string(2224, "Vous devez sélectionner un véhicule!"), MsgBoxStyle.OkOnly)
                ComboBox0.Focus()
                Exit Sub
            End If
        End If

        ' The vehicle number is taken from the selected item's Value, which is the veNoSeq loaded
        ' with the combo.
        NoVehiculeEnCours = CInt(CType(ComboBox0.Items(ComboBox0.SelectedIndex), ValueDescriptionPair).Value)

        If gActionReleveOdometreEnCours = gAjout Then 'Cas d'ajout
            RetQueryINSERTINTO()
            If bProvFrm_Main Then
                ' After an insert from the main form, its current vehicle is rechecked and its
                ' grid is refreshed, with NouvNoSeq passed in. Alerts are updated for the chosen
                ' vehicle in every add case.
                SetValOdometreIncoherent(Frm_Main.NoSeqEnCours)
                Call Frm_Main.RefreshDatagridReleveOdometre(Frm_Main.NoSeqEnCours, False, False, False, False, 0, NouvNoSeq)
            End If
            UpdateAlertes(NoVehiculeEnCours, 0, True, False, False)

        ElseIf gActionReleveOdometreEnCours = gModif Then 'Cas de modif
            RetQueryUPDATE()
            ' After an edit, the vehicle whose alerts are recomputed, and the grid that is
            ' refreshed, depend on where the form was opened from: Frm_Alertes, the alerts grid of
            ' Frm_Main, or the odometer grid of Frm_Main.
            If bProvFrm_Alertes Then
                SetValOdometreIncoherent(Frm_Alertes.lNoVehicule)
                UpdateAlertes(Frm_Alertes.lNoVehicule, 0, True, True, False)
                Frm_Alertes.RefreshDatagridAlertes(True, False, False, False, 0, 0)
            ElseIf bProvDGV_Alertes Then
                SetValOdometreIncoherent(Frm_Main.lNoVehicule)
                UpdateAlertes(Frm_Main.lNoVehicule, 0, True, True, False)
                Frm_Main.RefreshDatagridAlertes(Frm_Main.NoSeqEnCours, False, False, False, False, 0, Frm_Main.NoSeqEnCoursAlertes)
            Else
                SetValOdometreIncoherent(Frm_Main.NoSeqEnCours)
                Call Frm_Main.RefreshDatagridReleveOdometre(Frm_Main.NoSeqEnCours, True, False, False, False, 0, 0)
                UpdateAlertes(Frm_Main.NoSeqEnCours, 0, True, True, False)
            End If
            ' This runs after every edit, whichever branch ran, and gets the edited row's key.
            UpdateOdoReleveSelonModifRO(gNoSeqReleveOdometreEnCours, False)
        End If

        ' The form is disposed after saving, so each add or edit needs a fresh instance.
        Me.Close()
        Me.Dispose()
    End Sub


    '------------------------------------------------------
    '                       DEROULEMENTS EN PUBLIC
    '------------------------------------------------------

    '-------------------------------------------------------------------------------------
    Private Sub btnSelVehicule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelVehicule.Click
        Dim i As Integer
        ' This is set before the dialog opens; the loop below selects the combo item whose Value
        ' equals whatever the dialog leaves in gNoVehiculeSelEnCours.
        gNoVehiculeSelEnCours = 9999999
        ' The flag is raised only while the dialog is open and lowered as soon as ShowDialog
        ' returns.
        Frm_SelVehicule.bAsFenetreSelection = True
        Call Frm_SelVehicule.ShowDialog()
        Frm_SelVehicule.bAsFenetreSelection = False
        For i = 0 To ComboBox0.Items.Count - 1
            If gNoVehiculeSelEnCours = CLng(CType(ComboBox0.Items(i), ValueDescriptionPair).Value) Then
                ComboBox0.SelectedIndex = i
            End If
        Next i
    End Sub

    '-------------------------------------------------------------------------------------
    Private Sub btnAnnuler_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnuler.Click
        Me.Close()
        Me.Dispose()
    End Sub

    '-------------------------------------------------------------------------------------
    Private Sub btnEnregistrer_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnregistrer.Click
        Enregistrer()
    End Sub

    '-------------------------------------------------------------------------------------
    Private Sub Frm_ReleveOdometreAjoutModif_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged

        Dim F As Integer, S As Integer
        Dim S_Requete As String

        If Me.Visible Then

            S_Requete = ""

            'Déclaration de l'array de base
            ReDim sValAjoutParDefautChampsEditable(NB_ChampsEditable - 1)

            'Déclaration des Arrays pour les champs
            ReDim sChampsEditable(NB_ChampsEditable - 1)
            ReDim sTitreChampsEditable(NB_ChampsEditable - 1)
            ReDim sTypeChampsEditable(NB_ChampsEditable - 1)
            ReDim sTypeControleChampsEditable(NB_ChampsEditable - 1)
            ReDim sValEnCoursChampsEditable(NB_ChampsEditable - 1)

            'Déclaration des Arrays pour champs spéciaux
            ReDim sNomChampsSpeciaux(NB_ChampsSpeciaux - 1)
            ReDim sValChampsSpeciaux(NB_ChampsSpeciaux - 1)
            ReDim sTypeChampsSpeciaux(NB_ChampsSpeciaux - 1)

            'Déclaration du tableau lié au menu dropdown
            ReDim sTableComboBox(NB_ComboBox - 1, 1)
            ReDim sChampsComboBox(NB_ComboBox - 1, 1)

            'Chargement de la liste des bouttons d'option de la feuille
            Call FillListeControles()

            Txt_Feuille1.MaxLength = 12
            Txt_Feuille3.MaxLength = 500

            ' Field numbers here fix the control names: field 0 is ComboBox0, 1 is Txt_Feuille1, 2
            ' is DateTimePicker2 and 3 is Txt_Feuille3.
            sChampsEditable(0) = "roNoVehicule"
            sChampsEditable(1) = "roOdometre"
            sChampsEditable(2) = "roDate"
            sChampsEditable(3) = "roNote"

            sValAjoutParDefautChampsEditable(0) = "0"
            ' When opened from the main form, the odometer default is the vehicle's last reading;
            ' it comes from Frm_Alertes.lNoVehicule when the alerts flag is also set, and from
            ' Frm_Main.NoSeqEnCours otherwise.
            If bProvFrm_Main Then
                If bProvFrm_Alertes Then
                    sValAjoutParDefautChampsEditable(1) = CStr(LastOdometerReading(Frm_Alertes.lNoVehicule, 1))
                Else
                    sValAjoutParDefautChampsEditable(1) = CStr(LastOdometerReading(Frm_Main.NoSeqEnCours, 1))
                End If
            Else
                sValAjoutParDefautChampsEditable(1) = "0"
            End If
            sValAjoutParDefautChampsEditable(2) = Date.Today.ToString

            'Permet d'obtenir le type du champs
            sTypeChampsEditable(0) = "nombre0"
            sTypeChampsEditable(1) = "nombre0"
            sTypeChampsEditable(2) = "date"
            sTypeChampsEditable(3) = "texte"

            sTypeControleChampsEditable(0) = "combobox"
            sTypeControleChampsEditable(1) = "case_texte"
            sTypeControleChampsEditable(2) = "datetime_picker"
            sTypeControleChampsEditable(3) = "case_texte"

            If NB_ComboBox > 0 Then
                sTableComboBox(0, 0) = "Vehicules"
                sTableComboBox(0, 1) = "0"
                ' The first column is a text label joined with ||, read by GetString(0); the
                ' second is veNoSeq, read by GetValue(1) as the item value.
                sChampsComboBox(0, 0) = "(veNumero2 || ' - ' || veFabricant || '/' || veModele || '/' || veAnneeFabrication), veNoSeq"
                sChampsComboBox(0, 1) = "0"

                'Remplir les comboBox du formulaire
                For F = 0 To 3
                    ' Only fields 0 to 3 are scanned, which matches NB_ChampsEditable = 4.
                    If sTypeControleChampsEditable(F) = "combobox" Then
                        For Each ComboBox In ComboBoxes 'Menu dropdown
                            If ComboBox.Name = "ComboBox" & F.ToString Then
                                ComboBox.Items.Clear()
                                'Remplir les combobox
                                For S = 0 To NB_ComboBox - 1
                                    ' Row S feeds this combo only when column 1 holds its field
                                    ' number; "0" ties the Vehicules row to ComboBox0.
                                    If CDbl(sChampsComboBox(S, 1)) = F Then
                                        S_Requete = "SELECT " & sChampsComboBox(S, 0) & " FROM " & sTableComboBox(S, 0)
                                        ' Inactive vehicles are left out only when adding, so that
                                        ' an existing reading for an inactive vehicle can still be
                                        ' displayed and selected during an edit.
                                        If gActionReleveOdometreEnCours = gAjout Then
                                            'Cas d'ajout
                                            If sTableComboBox(S, 0) = "Vehicules" Then S_Requete &= " WHERE veInactif = 0"
                                            If sTableComboBox(S, 0) = "Conducteurs" Then S_Requete &= " WHERE coInactif = 0"
                                        End If
                                        S_Requete &= AjoutOrderByComboBox(sTableComboBox(S, 0))
                                        Exit For
                                    End If
                                Next S
                                LectureFBReader(FBReader, S_Requete)
                                While FBReader.Read()
                                    ComboBox.Items.Add(New ValueDescriptionPair(FBReader.GetValue(1), FBReader.GetString(0)))
                                End While
                                ' The first item is selected by default; LoadDataFeuille may
                                ' change this afterwards.
                                If ComboBox.Items.Count > 0 Then ComboBox.SelectedIndex = 0
                            End If
                        Next ComboBox
                    End If
                Next F
            End If

            Call LoadDataFeuille()
        End If

        ' Opened from the main form, the vehicle is fixed to that form's current vehicle and
        ' cannot be changed.
        If bProvFrm_Main Then
            ComboBox0.Enabled = False
            btnSelVehicule.Enabled = False
        End If

    End Sub

    '-------------------------------------------------------------------------------------
    Private Sub Frm_KeyPressAjoutModif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Chr(13) is Enter: pressing it saves, just like the Save button.
        If e.KeyChar = Chr(13) Then Enregistrer()
    End Sub
    '-------------------------------------------------------------------------------------
    Private Sub Txt_Feuille0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker2.Enter, Txt_Feuille1.Enter
        ' sender is late-bound, so this handler works for both the picker and the text box.
        sender.backcolor = Color.LightGoldenrodYellow 'Met la case en jaune
    End Sub

    '-------------------------------------------------------------------------------------
    Private Sub Txt_Feuille0_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker2.Leave, Txt_Feuille1.Leave
        sender.backcolor = Color.White
    End Sub

    '-------------------------------------------------------------------------------------
    Private Sub Frm_ReleveOdometreAjoutModif_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
