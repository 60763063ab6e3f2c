Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Data.OleDb

Public Class Frm_VehiculesConduitsAjoutModif
    Dim NbreHeureCalculEnCours As Double
    Public NoVehiculeEnCours As Integer
    Public NoConducteurEnCours As Integer
    Dim FeuilleAppelante As New Frm_Main
    Dim NouvNoSeq As Integer = 0
    Public Const NB_ChampsEditable As Integer = 7 'nb de champs editables sur la feuille
    Public sChampsEditable() As String 'nom des champs de la database qui sont editables sur cette feuille (needs to be filled!)
    Public sTitreChampsEditable() As String 'titres des champs de la databases (needs to be filled!)
    Public sTypeChampsEditable() As String 'type de champs: texte, value, date, logique (needs to be filled!)
    Public sTypeControleChampsEditable() As String 'type de controle associe au champs: case de texte, case a cocher, combo box, bouton radio, boite image (needs to be filled!)
    Public sValEnCoursChampsEditable() As String 'valeur du champs editable sur la feuille a editer
    Public Const NB_ChampsSpeciaux As Integer = 0 'nb de champs non editables sur la feuille mais avec valeurs speciales dans la database (ordinateur_portable dans la table pieces, nb d'enregistrements dans la table pieces pour avoir le seqno max, nb d'enregistrements dans seq_pieces ou seq_pieces + 1 = nouvno(dependant de la database) etc) (needs to be filled!)
    Public sNomChampsSpeciaux() As String 'nom du champs special non editable sur la feuille (needs to be filled!)
    Public sValChampsSpeciaux() As String 'valeur du champs special non editable sur la feuille
    Public sTypeChampsSpeciaux() As String 'type du champs special non editable sur la feuille: texte, value, date, logique (needs to be filled!)
    Public NB_ComboBox As Integer = 2 'nb de combobox a aller chercher les sources DB dbase (needs to be filled!)
    '(if NB_ComboBox = 0 then "Dim SOURCESCOMBO()... and all code relevant would need to be commented out)
    Public sTableComboBox(,) As String 'tables sources utilisees pour alimenter les combobox (needs to be filled!)
    Public sChampsComboBox(,) As String 'champs utilises pour alimenter les combobox (needs to be filled!)
    Public Const NB_GroupeOptions As Integer = 0 'nb de groupe de boutons radio (si 1 groupe = plus d'un boutons radio,si plus grand que 1 = plus d'une case a cocher) 
    Dim NB_TotalRadioButtonsFeuille As Integer 'nb total de boutons radio a travers tous les groupes choix (calcul)
    Public sListeRadioButtons(,) As String 'valeur fixe, variable en memoire ou variable ecran
    Public sListeGroupeOptions(,) As String 'valeur fixe, variable en memoire ou variable ecran
    Public sTable As String = "VehiculesConduits" 'nom de la table dans la database pour cette feuille
    Public sTableSeule As String = "VehiculesConduits" 'nom de la table utilise dans requetes insert intos si plus de une table est concernee
    Public sChampsRef As String = "vcNoSeq" 'nom du champs reference de la table (ex: peNoSeq) 
    Dim FBReader As OleDbDataReader
    Dim FbComm As New OleDbCommand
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
    Dim GroupBox2 As GroupBox
    Dim ComboBox As ComboBox
    Dim ListeCasesTexte As New List(Of TextBox)

    Private Sub Frm_ME_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        SetFocusControle(Txt_Feuille6, NB_ChampsEditable, sChampsEditable, sTypeControleChampsEditable, gActionVehiculesConduitsEnCours, CasesTexte, DateTimePicks, ComboBoxes)
        Exit Sub
    End Sub

    Public Sub FillListeControles()
        CasesTexte.Clear()
        CasesACocher.Clear()
        BoitesImage.Clear()
        DateTimePicks.Clear()
        GroupBoxes.Clear()
        BoutonsRadio.Clear()
        ComboBoxes.Clear()

        For Each Ctl In Me.Controls
            If TypeOf Ctl Is TextBox And Ctl.Name Like "Txt_Feuille*" Then
                CasesTexte.Add(CType(Ctl, TextBox))
            ElseIf TypeOf Ctl Is CheckBox And Ctl.Name Like "ChkBox*" Then
                CasesACocher.Add(CType(Ctl, CheckBox))
            ElseIf TypeOf Ctl Is PictureBox And Ctl.Name Like "PictureBox*" Then
                BoitesImage.Add(CType(Ctl, PictureBox))
            ElseIf TypeOf Ctl Is DateTimePicker And Ctl.Name Like "DateTimePicker*" Then
                DateTimePicks.Add(CType(Ctl, DateTimePicker))
            ElseIf TypeOf Ctl Is GroupBox And Ctl.Name Like "GroupBox*" Then
                GroupBoxes.Add(CType(Ctl, GroupBox))
            ElseIf TypeOf Ctl Is ComboBox And Ctl.Name Like "ComboBox*" Then
                ComboBoxes.Add(CType(Ctl, ComboBox))
            End If
        Next

        For Each GroupBox In GroupBoxes
            For Each Ctl In GroupBox.Controls
                If TypeOf Ctl Is RadioButton And Ctl.Name Like "RadioButton*" Then
                    BoutonsRadio.Add(CType(Ctl, RadioButton))
                End If
            Next
        Next
    End Sub

    'load data into form
    Public Sub LoadDataFeuille()
        Dim i, x As Integer
        Dim bChampsEnCours As Boolean
        Dim iValRadButtonUtilisateur As Integer

        'feuille en modification
        If gActionVehiculesConduitsEnCours = gModif Then
            If bProvFrm_Main Then
                'fill dataset with query select so it contains database values + exec query
                LectureFBReader(FBReader, RetQuerySelonNoSeq(Frm_Main.NoSeqEnCoursVehiculesConduits, NB_ChampsEditable, sChampsEditable, sTable, sChampsRef), Nothing)
            ElseIf bProvFrm_Personnel Then
                'fill dataset with query select so it contains database values + exec query
                LectureFBReader(FBReader, RetQuerySelonNoSeq(Frm_Personnel.NoSeqEnCoursVehiculesConduits, NB_ChampsEditable, sChampsEditable, sTable, sChampsRef), Nothing)
            End If
            If Not FBReader.Read() Then Exit Sub
            For i = 0 To NB_ChampsEditable - 1
                If sChampsEditable(i) = gChampsAModifier Then
                    bChampsEnCours = True
                Else
                    bChampsEnCours = False
                End If
                If sTypeControleChampsEditable(i) = "case_texte" Then
                    For Each Txt In CasesTexte
                        If Txt.Name = "Txt_Feuille" & i.ToString Then
                            Txt.Text = FormatChampsDBase(sTypeChampsEditable(i), FBReader, i, "")
                            If bChampsEnCours Then
                                Txt.SelectionLength = Txt.Text.Length
                                Txt.SelectionStart = 0
                                Txt.Focus()
                            End If
                            Exit For
                        End If
                    Next
                End If
                If sTypeControleChampsEditable(i) = "datetime_picker" Then
                    For Each DateTimePick In DateTimePicks
                        If DateTimePick.Name = "DateTimePicker" & i.ToString Or DateTimePick.Name = "DateTimePicker" & i.ToString & "_Time" Then
                            If FormatChampsDBase(sTypeChampsEditable(i), FBReader, i, "") = "NULL" Then
                                DateTimePick.Value = CDate(System.DateTime.Now.ToString)
                                DateTimePick.Checked = False
                            Else
                                DateTimePick.Value = CDate(FormatChampsDBase(sTypeChampsEditable(i), FBReader, i, ""))
                                If DateTimePick.ShowCheckBox Then
                                    DateTimePick.Checked = True
                                End If
                            End If
                            Select Case sTypeChampsEditable(i)
                                Case "date"
                                    DateTimePick.Format = DateTimePickerFormat.Short
                                Case "heure"
                                    DateTimePick.CustomFormat = Replace(GetLocaleInfo(GetLocaleInfoFlags.LOCALE_STIMEFORMAT).ToString, ":ss", "")
                                    DateTimePick.Format = DateTimePickerFormat.Custom
                                Case "heure:ss"
                                    DateTimePick.Format = DateTimePickerFormat.Time
                            End Select
                            If bChampsEnCours Then
                                DateTimePick.Focus()
                            End If
                            Exit For
                        End If
                    Next
                End If
                If sTypeControleChampsEditable(i) = "case_a_cocher" Then
                    For Each Chk In CasesACocher
                        If Chk.Name = "ChkBox" & i.ToString Then
                            If CInt(FBReader.GetValue(i)) = 1 Then
                                Chk.Checked = True
                            Else
                                Chk.Checked = False
                            End If
                            Exit For
                        End If
                    Next
                End If
                If sTypeControleChampsEditable(i) Like "boutons_radio*" Then
                    iValRadButtonUtilisateur = CInt(FBReader.GetValue(i))
                    For Each GroupBox In GroupBoxes
                        If GroupBox.Name = "GroupBox" & i.ToString Then
                            For Each RadButt In BoutonsRadio
                                If RadButt.Name = "RadioButton" & i.ToString & "_" & iValRadButtonUtilisateur.ToString Then
                                    RadButt.Checked = True
                                End If
                            Next
                        End If
                    Next
                End If
                If sTypeControleChampsEditable(i) = "boite_image" Then
                    For Each PicBox In BoitesImage
                        If PicBox.Name = "PictureBox" & i.ToString Then
                            Try
                                PicBox.Image = System.Drawing.Image.FromFile(FBReader.GetString(i))
                            Catch
                                PicBox.Image = Nothing
                            End Try
                            Exit For
                        End If
                    Next
                End If
                If sTypeControleChampsEditable(i) = "combobox" Then
                    For Each ComboBox In ComboBoxes
                        If ComboBox.Name = "ComboBox" & i.ToString Then
                            For x = 0 To ComboBox.Items.Count - 1
                                If CInt(FBReader.GetValue(i)) = CInt(CType(ComboBox.Items(x), ValueDescriptionPair).Value) Then
                                    ComboBox.SelectedIndex = x
                                    Exit For
                                End If
                            Next
                        End If
                    Next
                End If
            Next i
        ElseIf gActionVehiculesConduitsEnCours = gAjout Then 'feuille en ajout
            For Each Txt In CasesTexte
                If Txt.Name Like "Txt_Feuille*" Then
                    Txt.Text = ""
                End If
            Next
            For Each DateTimePick In DateTimePicks
                If DateTimePick.Name Like "DateTimePicker*" And InStr(DateTimePick.Name, "_Time") = 0 Then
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
                DateTimePick.Value = Now()
            Next
            For Each Chk In CasesACocher
                If Chk.Name Like "ChkBox*" Then
                    Chk.Checked = False
                End If
            Next
            For Each PicBox In BoitesImage
                If PicBox.Name Like "PictureBox*" Then
                    PicBox.Image = Nothing
                End If
            Next
            For Each GroupBox In GroupBoxes
                If GroupBox.Name Like "GroupBox*" Then
                    iValRadButtonUtilisateur = CInt(Mid(GroupBox.Name, 9, 2))
                    For Each RadButt In BoutonsRadio
                        If RadButt.Name = "RadioButton" & iValRadButtonUtilisateur.ToString & "_1" Then
                            RadButt.Checked = True
                        End If
                    Next
                End If
            Next
            If bProvFrm_Main Then
                For x = 0 To ComboBox0.Items.Count - 1
                    If NoVehiculeEnCours = CLng(CType(ComboBox0.Items(x), ValueDescriptionPair).Value) Then
                        ComboBox0.SelectedIndex = x
                    End If
                Next
            ElseIf bProvFrm_Personnel Then
                For x = 0 To ComboBox5.Items.Count - 1
                    If NoConducteurEnCours = CLng(CType(ComboBox5.Items(x), ValueDescriptionPair).Value) Then
                        ComboBox5.SelectedIndex = x
                    End If
                Next
            End If
        End If
        UpdateNbreHeure()
    End Sub

    Private Sub btnAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnuler.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Public Function RetQueryINSERTINTO() As String
        Dim sREQUETEINSERTINTO As String
        Dim sVal, sChampsSpecial As String
        Dim x As Integer

        'prepare values before database write
        sREQUETEINSERTINTO = ""
        sChampsSpecial = ""
        'construct insert into
        sVal = RetListeValuesINSERT(Me, NB_ChampsEditable, 0, sTypeChampsEditable, sValEnCoursChampsEditable, sValChampsSpeciaux)
        If RetListeChamps(NB_ChampsSpeciaux, sNomChampsSpeciaux, sTypeChampsSpeciaux, "", True) <> "" Then
            sChampsSpecial = ", " & RetListeChamps(NB_ChampsSpeciaux, sNomChampsSpeciaux, sTypeChampsSpeciaux, "", True)
        Else
            sChampsSpecial = ""
        End If

        sREQUETEINSERTINTO = "INSERT INTO " & sTableSeule & " (" & RetListeChamps(NB_ChampsEditable, sChampsEditable, sTypeChampsEditable, "", True) & sChampsSpecial & ") VALUES(" & sVal & sREQUETEINSERTINTO & ")"

        ExecuteQuery(sREQUETEINSERTINTO) 'on execute la requete d'ajout a la database

        LectureFBReader(FBReader, "SELECT MAX(" & sChampsRef & ") FROM " & sTableSeule, Nothing) 'on veut avoir le no_sequentiel du dernier enregistrement cree uniquement
        FBReader.Read() 'mandatory to read data!
        NouvNoSeq = CInt(FBReader.GetValue(0))

        Return sREQUETEINSERTINTO
    End Function

    Public Function RetQueryUPDATE() As String
        Dim sREQUETEUPDATE, sREQUETEWHERE As String
        Dim sChampsUPDATE As String

        'prepare values before database write
        sChampsUPDATE = RetListeValuesUPDATE(Me, sChampsEditable, NB_ChampsEditable, 0, sTypeChampsEditable, sValEnCoursChampsEditable, sValChampsSpeciaux, sNomChampsSpeciaux)

        sREQUETEUPDATE = "UPDATE " & sTable & " SET " & sChampsUPDATE
        sREQUETEWHERE = " WHERE " & sChampsRef & " = " & gNoSeqVehiculesConduitsEnCours.ToString

        ExecuteQuery(sREQUETEUPDATE & sREQUETEWHERE) 'on execute la requete de modification a la database
        Return sREQUETEUPDATE & sREQUETEWHERE

    End Function

    Public Sub btnEnregistrer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnregistrer.Click
        Enregistrer()
    End Sub

    Public Sub Enregistrer()
        If Not bProvFrm_Main Then
            If Not isPieceSel(ComboBox0) Then
                MsgBox(MLString.ml_string(2224, "Vous devez sélectionner un véhicule!"))
                ComboBox0.Focus()
                Exit Sub
            End If
        End If
        If Not bProvFrm_Personnel Then
            If Not isPieceSel(ComboBox5) Then
                MsgBox(MLString.ml_string(2368, "Vous devez sélectionner un conducteur!"))
                ComboBox5.Focus()
                Exit Sub
            End If
        End If
        'case ajout d'une nouvelle entree
        If gActionVehiculesConduitsEnCours = gAjout Then
            RetQueryINSERTINTO()
            If bProvFrm_Main Then
                Frm_Main.RefreshDatagridVehiculesConduits(NoVehiculeEnCours, False, False, False, False, 0, NouvNoSeq)
            ElseIf bProvFrm_Personnel Then
                Frm_Personnel.RefreshDatagridVehiculesConduits(NoConducteurEnCours, False, False, False, False, 0, NouvNoSeq)
            End If
        ElseIf gActionVehiculesConduitsEnCours = gModif Then 'case modif d'une entree deja existante
            RetQueryUPDATE()
            If bProvFrm_Main Then
                Frm_Main.RefreshDatagridVehiculesConduits(NoVehiculeEnCours, True, False, False, False, 0, 0)
            ElseIf bProvFrm_Personnel Then
                Frm_Personnel.RefreshDatagridVehiculesConduits(NoConducteurEnCours, True, False, False, False, 0, 0)
            End If
        End If
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Txt_Feuille0_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles Txt_Feuille6.Enter, DateTimePicker1.Enter, DateTimePicker2_Time.Enter, DateTimePicker3.Enter, DateTimePicker4_Time.Enter
        sender.backcolor = Color.LightGoldenrodYellow
    End Sub

    Private Sub Txt_Feuille0_leave(ByVal sender As Object, ByVal e As EventArgs) Handles Txt_Feuille6.Leave, DateTimePicker1.Leave, DateTimePicker2_Time.Leave, DateTimePicker3.Leave, DateTimePicker4_Time.Leave
        sender.backcolor = Color.White
    End Sub

    Private Sub Frm_VehiculesConduitsAjoutModif_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        Dim sREQUEteSELECTChampsCombo As String
        Dim i, j As Integer

        If Me.Visible Then
            sREQUEteSELECTChampsCombo = ""

            ReDim sChampsEditable(NB_ChampsEditable - 1) 'nom des champs de la database qui sont editables sur cette feuille (needs to be filled!)
            ReDim sTitreChampsEditable(NB_ChampsEditable - 1) 'titres des champs de la databases (needs to be filled!)
            ReDim sTypeChampsEditable(NB_ChampsEditable - 1) 'type de champs: texte, value, date, logique (needs to be filled!)
            ReDim sTypeControleChampsEditable(NB_ChampsEditable - 1) 'type de controle associe au champs: case de texte, case a cocher, combo box, bouton radio, boite image (needs to be filled!)
            ReDim sValEnCoursChampsEditable(NB_ChampsEditable - 1) 'valeur du champs editable sur la feuille a editer
            ReDim sNomChampsSpeciaux(NB_ChampsSpeciaux - 1)
            ReDim sValChampsSpeciaux(NB_ChampsSpeciaux - 1)
            ReDim sTypeChampsSpeciaux(NB_ChampsSpeciaux - 1)
            ReDim sTableComboBox(NB_ComboBox - 1, 1)
            ReDim sChampsComboBox(NB_ComboBox - 1, 1)

            Me.Text = MLString.ml_string(2425, "Ajout/modification de véhicules conduits")

            FillListeControles()

            sChampsEditable(0) = "vcNoVehicule"
            sChampsEditable(1) = "vcDateDebut"
            sChampsEditable(2) = "vcHreDebut"
            sChampsEditable(3) = "vcDateFin"
            sChampsEditable(4) = "vcHreFin"
            sChampsEditable(5) = "vcNoConducteur"
            sChampsEditable(6) = "vcNote"

            sTypeChampsEditable(0) = "nombre0"
            sTypeChampsEditable(1) = "date"
            sTypeChampsEditable(2) = "heure"
            sTypeChampsEditable(3) = "date"
            sTypeChampsEditable(4) = "heure"
            sTypeChampsEditable(5) = "nombre0"
            sTypeChampsEditable(6) = "texte"

            sTypeControleChampsEditable(0) = "combobox"
            sTypeControleChampsEditable(1) = "datetime_picker"
            sTypeControleChampsEditable(2) = "datetime_picker"
            sTypeControleChampsEditable(3) = "datetime_picker"
            sTypeControleChampsEditable(4) = "datetime_picker"
            sTypeControleChampsEditable(5) = "combobox"
            sTypeControleChampsEditable(6) = "case_texte"

            'remplissage des ComboBox a partir des dbase
            If NB_ComboBox > 0 Then
                sTableComboBox(0, 0) = "Vehicules" 'nom de la database table
                sTableComboBox(0, 1) = "0" 'numero de champs dans la feuille correspondant a ce combobox
                sChampsComboBox(0, 0) = "(veNumero2 || ' - ' || veFabricant || '/' || veModele || '/' || veAnneeFabrication), veNoSeq" 'champs database pour le combobox
                sChampsComboBox(0, 1) = "0" 'numero de champs dans la feuille correspondant a ce combobox

                sTableComboBox(1, 0) = "Conducteurs" 'nom de la database table
                sTableComboBox(1, 1) = "5" 'numero de champs dans la feuille correspondant a ce combobox
                sChampsComboBox(1, 0) = "(coNumero || ' - ' || UPPER(COALESCE(coNom, '')) || ', ' || COALESCE(coPrenom, '')) AS NomComplet, coNoSeq" 'champs database pour le combobox
                sChampsComboBox(1, 1) = "5" 'numero de champs dans la feuille correspondant a ce combobox

                For i = 0 To NB_ChampsEditable - 1
                    If sTypeControleChampsEditable(i) = "combobox" Then
                        For Each ComboBox In ComboBoxes
                            If ComboBox.Name = "ComboBox" & i.ToString Then
                                ComboBox.Items.Clear() 'on clear combobox de feuille
                                For j = 0 To NB_ComboBox - 1 'on scan toutes les tables pour trouver celle reliee au combobox
                                    If CDbl(sChampsComboBox(j, 1)) = i Then

                                        sREQUEteSELECTChampsCombo = "SELECT " & sChampsComboBox(j, 0) & " FROM " & sTableComboBox(j, 0)
                                        If sTableComboBox(j, 0) = "Vehicules" Then
                                            sREQUEteSELECTChampsCombo &= " WHERE veInactif = 0"
                                        End If

                                        If sTableComboBox(j, 0) = "Conducteurs" Then
                                            sREQUEteSELECTChampsCombo &= " WHERE coIsConducteur = 1 AND coInactif = 0"
                                        End If
                                        sREQUEteSELECTChampsCombo &= AjoutOrderByComboBox(sTableComboBox(j, 0))
                                        Exit For
                                    End If
                                Next j

                                ComboBox.Items.Add(New ValueDescriptionPair(0, MLString.ml_string(631, "N/D")))
                                'lecture a partir database
                                LectureFBReader(FBReader, sREQUEteSELECTChampsCombo, Nothing)
                                Do While FBReader.Read = True
                                    ComboBox.Items.Add(New ValueDescriptionPair(FBReader.GetValue(1), FBReader.GetString(0)))

                                Loop
                                If ComboBox.Items.Count > 0 Then
                                    ComboBox.SelectedIndex = 0
                                End If
                            End If
                        Next
                    End If
                Next i

            End If

            LoadDataFeuille()

        End If
        If bProvFrm_Main Then
            ComboBox0.Enabled = False
            btnSelVehicule.Enabled = False
        ElseIf bProvFrm_Personnel Then
            ComboBox5.Enabled = False
            btnSelConducteur.Enabled = False
            btnAjoutConducteur.Enabled = False
        End If

    End Sub

    Private Sub btnSelVehicule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelVehicule.Click
        gNoVehiculeSelEnCours = 9999999
        Frm_SelVehicule.bAsFenetreSelection = True
        Frm_SelVehicule.ShowDialog()
        Frm_SelVehicule.bAsFenetreSelection = False
        For i As Integer = 0 To ComboBox0.Items.Count - 1
            If gNoVehiculeSelEnCours = CLng(CType(ComboBox0.Items(i), ValueDescriptionPair).Value) Then
                ComboBox0.SelectedIndex = i
            End If
        Next
    End Sub

    Private Sub Frm_KeyPressAjoutModif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        'if enter is pressed treat it as the enregistrer button click
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then Enregistrer()
    End Sub

    Public Sub UpdateNbreHeure()
        If DateTimePicker3.Checked = False Then
            DateTimePicker4_Time.Enabled = False
            NbreHeureCalculEnCours = 0.0
            Txt_TempsTotal.Text = ""
        Else
            DateTimePicker4_Time.Enabled = True
            NbreHeureCalculEnCours = DateDiff("n", CDate(DateTimePicker1.Value.Date & " " & DateTimePicker2_Time.Value.TimeOfDay.ToString), CDate(DateTimePicker3.Value.Date & " " & DateTimePicker4_Time.Value.TimeOfDay.ToString))
            Txt_TempsTotal.Text = Format(NbreHeureCalculEnCours / 60, "n2")
        End If
    End Sub

    Private Sub DateTimePicker4_Time_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker4_Time.ValueChanged, DateTimePicker3.ValueChanged, DateTimePicker2_Time.ValueChanged, DateTimePicker1.ValueChanged
        UpdateNbreHeure()
    End Sub

    Private Sub btnSelConducteur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelConducteur.Click
        gNoConducteurSelEnCours = 9999999
        Frm_Personnel.bAsFenetreSelection = True
        Frm_Personnel.ShowDialog()
        Frm_Personnel.bAsFenetreSelection = False
        Frm_Personnel.bSelConducteursSeul = False
        For i As Integer = 0 To ComboBox5.Items.Count - 1
            If gNoConducteurSelEnCours = CLng(CType(ComboBox5.Items(i), ValueDescriptionPair).Value) Then
                ComboBox5.SelectedIndex = i
            End If
        Next
    End Sub

    Private Sub btnAjoutConducteur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAjoutConducteur.Click
        Dim i, Action_Temp As Integer
        Dim NoSeq_Temp As Long
        Dim Annulation_Temp As Boolean
        Dim Query_Temp As String = ""

        Action_Temp = gActionEnCours
        NoSeq_Temp = gNoSeqEnCours
        Annulation_Temp = gAnnulation
        gNoSeqEnCours = 0
        gActionEnCours = gAjout

        bProvFrm_VehiculesConduitsAjoutModif = True
        Frm_PersonnelAjoutModif.ShowDialog()
        bProvFrm_VehiculesConduitsAjoutModif = False

        gActionEnCours = Action_Temp
        gNoSeqEnCours = NoSeq_Temp
        If gbOKPressed Then
            ComboBox5.Items.Clear() 'on clear combobox de feuille
            Query_Temp = "SELECT " & sChampsComboBox(1, 0) & " FROM " & sTableComboBox(1, 0)
            Query_Temp &= " WHERE coIsConducteur = 1 AND coInactif = 0" & AjoutOrderByComboBox(sTableComboBox(1, 0))
            ComboBox5.Items.Add(New ValueDescriptionPair(0, MLString.ml_string(631, "N/D"))) 'on ajoute l'option selection "N/D" en premier element dans ComboBox
            ComboBox5.SelectedIndex = 0
            'lecture a partir database
            LectureFBReader(FBReader, Query_Temp, Nothing)
            Do While FBReader.Read = True
                ComboBox5.Items.Add(New ValueDescriptionPair(CInt(FBReader.GetValue(1)), FBReader.GetString(0)))
            Loop

            If ComboBox5.Items.Count > 0 Then
                ComboBox5.SelectedIndex = 0
            End If
            For i = 0 To ComboBox5.Items.Count - 1
                If gNoConducteurSelEnCours = CLng(CType(ComboBox5.Items(i), ValueDescriptionPair).Value) Then
                    ComboBox5.SelectedIndex = i
                End If
            Next
            FBReader.Close()
        End If
        gAnnulation = Annulation_Temp
    End Sub

    Private Sub Frm_VehiculesConduitsAjoutModif_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
