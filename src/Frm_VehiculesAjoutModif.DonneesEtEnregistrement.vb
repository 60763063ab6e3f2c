' Fills a vehicle add/edit form from one database row or from per-field defaults, saves it with a
' generated INSERT or UPDATE, and keeps the driver-assignment history in VehiculesConduits in step
' with the driver combo. Each editable field has an index from 0 to 57, and its control is found
' by name, such as "Txt_Feuille" & index or "DateTimePicker" & index. The control kind comes from
' sTypeControleChampsEditable and the data kind from sTypeChampsEditable. In edit mode
' LoadDataFeuille must run before Enregistrer, because it records NoConducteurInit, which the save
' compares against the combo to decide whether a driver assignment is closed or opened. The
' radio-button and date-picker handlers enable or disable the fields that depend on them.
Option Strict Off
Option Explicit On

Imports System.Data

Partial Public Class Frm_VehiculesAjoutModif
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' In edit mode, reads one row and, for each index from 0 to 57, writes the column value into
    ''' the matching control according to its control kind. In add mode, pushes the per-field
    ''' defaults into every control whose name matches. In both modes it then refreshes the
    ''' dependent-field enablement and the overdue-date label colours.
    ''' </summary>
    Sub LoadDataFeuille()
        Dim a As Integer
        Dim ComboIndex As Integer
        Dim bCurrentField As Boolean
        Dim NoBoutonRadio As Integer

        '/! Cette routine remplie les champs de cette feuille avec les données
        'provenant de la BD et ce selon le type d'opération en cours (ajout/modif) !\

        If gActionEnCours = gModif Then    'Modification
            ' The record key comes from gNoSeqEnCours when the form was opened from the alerts
            ' form, otherwise from the main grid's current key.
            If bProvFrm_Alertes Then
                LectureFBReader(FBReader, RetQuerySelonNoSeq(gNoSeqEnCours, NB_ChampsEditable, sChampsEditable, sTable, sChampsRef), Nothing)
            Else
                LectureFBReader(FBReader, RetQuerySelonNoSeq(Frm_Main.NoSeqEnCours, NB_ChampsEditable, sChampsEditable, sTable, sChampsRef), Nothing)
            End If

            ' With no row found, the sub returns before the dependent-field updates and the label
            ' colouring at the end.
            If Not FBReader.Read() Then Exit Sub
            ' Column a of the reader is read as field a, so the column order of the generated
            ' query must match the sChampsEditable array order.
            For a = 0 To 57
                ' Marks the field named by gChampsAModifier so that its control receives focus
                ' once loaded.
                If sChampsEditable(a) = gChampsAModifier Then bCurrentField = True Else bCurrentField = False

                If sTypeControleChampsEditable(a) = "case_texte" Then '            *** Cases texte ***
                    For Each Txt In CasesTexte
                        If Txt.Name = "Txt_Feuille" & a.ToString Then
                            Txt.Text = FormatChampsDBase(sTypeChampsEditable(a), FBReader, a, "")
                            If bCurrentField Then
                                ' Selecting the whole text means the user's first keystroke
                                ' replaces the value.
                                Txt.SelectionLength = Txt.Text.Length   'Met le focus dans le champ et sélectionne le texte
                                Txt.SelectionStart = 0
                                Txt.Focus()
                            End If
                            Exit For
                        End If
                    Next Txt

                ElseIf sTypeControleChampsEditable(a) = "datetime_picker" Then  '            *** DateTimePicker ***
                    For Each DateTimePick In DateTimePicks
                        If DateTimePick.Name = "DateTimePicker" & a.ToString Then
                            ' A database null comes back as the text "NULL". The picker then shows
                            ' today with its checkbox unchecked, so the date reads as not set until
                            ' the user checks it.
                            If FormatChampsDBase(sTypeChampsEditable(a), FBReader, a, "") = "NULL" Then
                                DateTimePick.Value = Date.Now.ToString
                                DateTimePick.ShowCheckBox = True
                                DateTimePick.Checked = False
                            Else
                                DateTimePick.Value = FormatChampsDBase(sTypeChampsEditable(a), FBReader, a, "")
                                If DateTimePick.ShowCheckBox Then DateTimePick.Checked = True
                            End If
                            ' A "heure" field uses the locale time pattern with ":ss" removed, so
                            ' a pattern "HH:mm:ss" becomes "HH:mm". A "heure:ss" field keeps the
                            ' seconds through the Time format.
                            Select Case sTypeChampsEditable(a)
                                Case "date"
                                    DateTimePick.Format = DateTimePickerFormat.Short
                                Case "heure"
                                    DateTimePick.CustomFormat = Replace(GetLocaleInfo(GetLocaleInfoFlags.LOCALE_STIMEFORMAT).ToString, ":ss", "")
                                    DateTimePick.Format = DateTimePickerFormat.Custom
                                Case "heure:ss"
                                    DateTimePick.Format = DateTimePickerFormat.Time
                            End Select

                            If bCurrentField Then
                                DateTimePick.Focus()    'Met le focus dans le champ
                            End If
                            Exit For
                        End If
                    Next DateTimePick
                End If

                ' These are separate If blocks rather than ElseIf branches, so each control-kind
                ' test runs for every index.
                If sTypeControleChampsEditable(a) = "case_a_cocher" Then    '            *** Cases à cocher ***
                    For Each Chk In CasesACocher
                        If Chk.Name = "ChkBox" & a.ToString Then
                            ' Only a stored value of exactly 1 checks the box, so 0 or 2 both
                            ' leave it unchecked.
                            If CInt(FBReader.GetValue(a)) = 1 Then Chk.Checked = True Else Chk.Checked = False
                            Exit For
                        End If
                    Next Chk
                End If

                ' Like matches any control kind starting with "boutons_radio". The stored number
                ' picks the button by name: field 32 with value 2 checks RadioButton32_2. If no
                ' button has that name, none is checked.
                If sTypeControleChampsEditable(a) Like "boutons_radio*" Then    '            *** Boutons radio ***
                    NoBoutonRadio = FBReader.GetValue(a)
                    For Each GroupBox In GroupBoxes
                        If GroupBox.Name = "GroupBox" & a.ToString Then
                            For Each RadButt In BoutonsRadio
                                If RadButt.Name = "RadioButton" & a.ToString & "_" & NoBoutonRadio.ToString Then
                                    RadButt.Checked = True
                                End If
                            Next RadButt
                        End If
                    Next GroupBox
                End If

                If sTypeControleChampsEditable(a) = "boite_image" Then  '            *** Boite image ***
                    For Each PicBox In BoitesImage
                        If PicBox.Name = "PictureBox" & a.ToString Then
                            Try
                                ' The column holds an image file path. A missing or unreadable
                                ' file leaves the picture empty instead of raising an error.
                                PicBox.Image = Image.FromFile(FBReader.GetString(a))
                            Catch
                                PicBox.Image = Nothing
                            End Try
                            Exit For
                        End If
                    Next PicBox
                End If

                If sTypeControleChampsEditable(a) = "combobox" Then '           *** Boite combo (items multiples) ***
                    For Each ComboBox In ComboBoxes
                        If ComboBox.Name = "ComboBox" & a.ToString Then
                            ' The combo item whose ValueDescriptionPair.Value equals the stored
                            ' integer is selected. If none matches, SelectedIndex keeps its
                            ' previous value.
                            For ComboIndex = 0 To ComboBox.Items.Count - 1
                                If CInt(FBReader.GetValue(a)) = CInt(CType(ComboBox.Items(ComboIndex), ValueDescriptionPair).Value) Then
                                    ComboBox.SelectedIndex = ComboIndex
                                    Exit For
                                End If
                            Next ComboIndex

                            ' Field 41 is the driver combo. Its loaded value is kept in
                            ' NoConducteurInit so that Enregistrer can tell whether the driver
                            ' changed.
                            If a = 41 Then 'vhNoConducteur
                                NoConducteurInit = CType(ComboBox.Items(ComboBox.SelectedIndex), ValueDescriptionPair).Value
                            End If

                        End If
                    Next ComboBox
                End If
            Next a

        ElseIf gActionEnCours = gAjout Then    'Ajout

            ' Add mode does not dispatch on control kind. Every control collection is scanned by
            ' name, and each match receives sValAjoutParDefautChampsEditable(a).
            For a = 0 To 57
                For Each ComboBox In ComboBoxes
                    ' For combos the default is used as the item position, not as the item value.
                    If ComboBox.Name = "ComboBox" & a.ToString Then ComboBox.SelectedIndex = sValAjoutParDefautChampsEditable(a)
                Next ComboBox

                For Each Txt In CasesTexte
                    If Txt.Name = "Txt_Feuille" & a.ToString Then Txt.Text = sValAjoutParDefautChampsEditable(a)
                Next Txt

                For Each DateTimePick In DateTimePicks
                    If DateTimePick.Name = "DateTimePicker" & a.ToString And InStr(DateTimePick.Name, "_Time") = 0 Then
                        ' "DateTimePicker" is 14 characters, so Mid from position 15 yields the
                        ' field index: "DateTimePicker17" gives "17", and "DateTimePicker6" gives
                        ' "6".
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

                    If DateTimePick.Name = "DateTimePicker" & a.ToString Then
                        ' A "NULL" default shows the picker's checkbox unchecked. Any other
                        ' default is converted to a date and assigned.
                        If sValAjoutParDefautChampsEditable(a) = "NULL" Then
                            DateTimePick.ShowCheckBox = True
                            DateTimePick.Checked = False
                        Else
                            DateTimePick.Value = sValAjoutParDefautChampsEditable(a)
                        End If
                    End If
                Next DateTimePick

                For Each Chk In CasesACocher
                    If Chk.Name = "ChkBox" & a.ToString Then
                        ' The default is compared numerically, so any nonzero value checks the
                        ' box.
                        If sValAjoutParDefautChampsEditable(a) = 0 Then Chk.Checked = False Else Chk.Checked = True
                    End If
                Next Chk

                For Each PicBox In BoitesImage
                    If PicBox.Name = "PictureBox" & a.ToString Then PicBox.Image = Nothing
                Next PicBox

                '###########################################################
                'Insertion de la valeur par défaut pour les boutons radio
                For Each GroupBox In GroupBoxes
                    If GroupBox.Name = "GroupBox" & a.ToString Then
                        ' "GroupBox" is 8 characters, so Mid from position 9 yields the index:
                        ' "GroupBox30" gives 30. The default then selects RadioButton30_<default>.
                        NoBoutonRadio = CInt(Mid(GroupBox.Name, 9, 2))
                        For Each RadButt In BoutonsRadio
                            If RadButt.Name = "RadioButton" & NoBoutonRadio.ToString & "_" & sValAjoutParDefautChampsEditable(a) Then
                                RadButt.Checked = True
                            End If
                        Next RadButt
                    End If
                Next
                '###########################################################
            Next
        End If

        ' These are called explicitly so that the dependent fields match the loaded state,
        ' whichever change events did or did not fire while the values were being set.
        UpdateDTP17()
        UpdateDTP40()
        UpdateOdoAutomatic()
 
        'Changement de couleur selon la date s'il y a lieu:
        If DateTimePicker17.Value < Date.Today And DateTimePicker17.Checked = True Then
            LblAff_Feuille17.ForeColor = Color.Tomato
        Else
            LblAff_Feuille17.ForeColor = Color.Black
        End If

        If DateTimePicker6.Value < Date.Today And DateTimePicker6.Checked = True Then
            LblAff_Feuille6.ForeColor = Color.Tomato
        Else
            LblAff_Feuille6.ForeColor = Color.Black
        End If

        If DateTimePicker49.Value < Date.Today And DateTimePicker49.Checked = True Then
            LblAff_Feuille49.ForeColor = Color.Tomato
        Else
            LblAff_Feuille49.ForeColor = Color.Black
        End If

        If DateTimePicker40.Value < Date.Today And DateTimePicker40.Checked = True Then
            LblAff_Feuille40.ForeColor = Color.Tomato
        Else
            LblAff_Feuille40.ForeColor = Color.Black
        End If

    End Sub
	
    ''' <summary>
    ''' Closes and disposes the form without writing anything, so all edits are discarded.
    ''' </summary>
    Private Sub btnAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnuler.Click
        Me.Close()
        Me.Dispose()
    End Sub
	
    ''' <summary>
    ''' Builds the column list from the editable fields plus the special fields, builds the values
    ''' from the form's controls, and runs the INSERT. It then stores the largest key in the table
    ''' into NouvNoSeq and returns the SQL text.
    ''' </summary>
    Function RetQueryINSERTINTO() As String
        Dim sQuery As String
        Dim sValues As String
        Dim sChampsAAjouter As String
        Dim sFinQuery As String

        sFinQuery = ""
        sChampsAAjouter = ""
        sValues = RetListeValuesINSERT(Me, NB_ChampsEditable, 0, sTypeChampsEditable, sValEnCoursChampsEditable, sValChampsSpeciaux)

        ' The ", " separator is added only when the special-field list is non-empty, so the column
        ' list never ends with a dangling comma.
        If RetListeChamps(0, sNomChampsSpeciaux, sTypeChampsSpeciaux, "", True) <> "" Then
            sChampsAAjouter = ", " & RetListeChamps(0, sNomChampsSpeciaux, sTypeChampsSpeciaux, "", True)
        Else
            sChampsAAjouter = ""
        End If

        sQuery = "INSERT INTO " & sTableSeule & " (" & RetListeChamps(NB_ChampsEditable, sChampsEditable, sTypeChampsEditable, "", True) & sChampsAAjouter & ") VALUES( " & sValues & sFinQuery & ")"
        ExecuteQuery(sQuery)

        'Récupère le NoSeq du nouvel enregistrement créé
        LectureFBReader(FBReader, "SELECT MAX(" & sChampsRef & ") FROM " & sTableSeule, Nothing)
        FBReader.Read()
        NouvNoSeq = FBReader.GetValue(0)

        Return sQuery

    End Function
	
    ''' <summary>
    ''' Writes every editable and special field back to the row whose key equals gNoSeqEnCours, then
    ''' returns the SQL text.
    ''' </summary>
    Function RetQueryUPDATE() As String
        Dim sQuery As String
        Dim sValues As String

        sValues = RetListeValuesUPDATE(Me, sChampsEditable, NB_ChampsEditable, 0, sTypeChampsEditable, sValEnCoursChampsEditable, sValChampsSpeciaux, sNomChampsSpeciaux)
        sQuery = "UPDATE " & sTableSeule & " SET " & sValues & " WHERE " & sChampsRef & " = " & gNoSeqEnCours.ToString
        ExecuteQuery(sQuery)

        Return sQuery
    End Function
	
    Public Sub btnEnregistrer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnregistrer.Click
        Enregistrer()

    End Sub
	
    ''' <summary>
    ''' Validates the unit number, runs the INSERT or UPDATE, refreshes the alerts and the calling
    ''' grid, maintains the driver history, and closes the form. A failed validation returns early
    ''' and leaves the form open.
    ''' </summary>
    Public Sub Enregistrer()
        Dim bOdoAutomatic As Integer = 0

        ' When numeric sorting is on, a non-numeric unit number selects the text, shows the
        ' message and aborts the save. Otherwise the value is converted and passed through CInt,
        ' so the saved text is a whole number.
        If gbTrierVENumeriquement Then
            If Not IsNumeric(Txt_Feuille0.Text) Then
                MsgBox(MLString.ml_string(2592, "Le numéro d'unité doit être numérique! Veuillez corriger."), MsgBoxStyle.OkOnly, "Vehicle Fleet Manager")

                Txt_Feuille0.SelectionStart = 0
                Txt_Feuille0.SelectionLength = Len(Txt_Feuille0.Text)
                Exit Sub
            Else
                Txt_Feuille0.Text = CInt(ConvertNombreValide(Txt_Feuille0.Text))
            End If
        End If

        If gActionEnCours = gAjout Then   'Ajout
            '---- On crée l'enregistrement dans la BD -------------------
            RetQueryINSERTINTO()
            '------------------------------------

            Frm_Main.RefreshGrid(True, False, False, False, 0, NouvNoSeq)
            UpdateAlertes(NouvNoSeq, 0, False, True, True)
            'AJOUT AUTO DU CONDUCTEUR----------------------------------------
            If ComboBox41.SelectedIndex > -1 AndAlso CType(ComboBox41.Items(ComboBox41.SelectedIndex), ValueDescriptionPair).Value <> 0 Then
                ExecuteQuery("INSERT INTO VehiculesConduits (vcNoConducteur, vcNoVehicule, vcDateDebut, vcHreDebut) VALUES(" & _
                    CType(ComboBox41.Items(ComboBox41.SelectedIndex), ValueDescriptionPair).Value.ToString & ", " & _
                    NouvNoSeq.ToString & ", " & _
                    FormatDateDBase(Date.Now(), "") & ", " & _
                    FormatDateDBase(Date.Now(), "t") & ")")
            End If

            ' When an added vehicle has box 55 checked, today's date is stamped as the date the
            ' automatic odometer update was switched on.
            If ChkBox55.Checked Then
                ExecuteQuery("UPDATE Vehicules SET veUpdateOdoAutomaticDateON = " & FormatDateDBase(Date.Now(), "d") & " WHERE veNoSeq = " & NouvNoSeq.ToString)
            End If

            '---------------------------------------------------------------

        ElseIf gActionEnCours = gModif Then   'Modif

            ' The stored flag is read before the UPDATE overwrites it. This lets the test below
            ' spot a newly checked box: stored 0 and box checked stamps today's date, while stored
            ' 1 leaves the earlier date alone.
            bOdoAutomatic = CInt(RetUneValeurDBase("veUpdateOdoAutomatic", "Vehicules", "WHERE veNoSeq = " & gNoSeqEnCours.ToString, "INT", False))

            '----------  On modifie l'enregistrement dans la BD ----   
            RetQueryUPDATE()

            If bOdoAutomatic = 0 And ChkBox55.Checked Then   'Flag nouvellement coché
                ExecuteQuery("UPDATE Vehicules SET veUpdateOdoAutomaticDateON = " & FormatDateDBase(Date.Now(), "d") & " WHERE veNoSeq = " & gNoSeqEnCours.ToString)
            End If

            ' The alert update and grid refresh target whichever form opened this one, using that
            ' form's current key.
            If bProvFrm_Alertes Then
                UpdateAlertes(Frm_Alertes.pNoSeqAPointer, 0, False, True, True)
                Frm_Alertes.RefreshDatagridAlertes(True, False, False, False, 0, 0)
            Else
                UpdateAlertes(Frm_Main.NoSeqEnCours, 0, False, True, True)
                Frm_Main.RefreshGrid(True, False, False, False, 0, Frm_Main.NoSeqEnCours)
            End If

            'AJOUT AUTO DU CONDUCTEUR----------------------------------------
            Dim reader As OleDb.OleDbDataReader
            Dim IDVeh As Integer

            If bProvFrm_Alertes Then
                IDVeh = Frm_Alertes.pNoSeqAPointer
            Else
                IDVeh = Frm_Main.NoSeqEnCours
            End If

            ' There are three cases against NoConducteurInit. A different, nonzero driver closes
            ' the old driver's open assignment if one exists, then opens a new one. A nonzero
            ' driver cleared to 0 only closes the open assignment. An unchanged driver does
            ' nothing. And evaluates both comparisons.
            If CType(ComboBox41.Items(ComboBox41.SelectedIndex), ValueDescriptionPair).Value <> NoConducteurInit _
                    And CType(ComboBox41.Items(ComboBox41.SelectedIndex), ValueDescriptionPair).Value <> 0 Then

                'Si le nouveau conducteur n'est pas le même que le conducteur actuel et que le nouveau conducteur n'est pas un choix vide:

                'Fin la dernière asociation:
                Call LectureFBReader(reader, _
                    "SELECT vcNoSeq FROM VehiculesConduits WHERE vcDateFin IS NULL AND vcNoConducteur = " _
                    & NoConducteurInit.ToString & " AND vcNoVehicule = " & IDVeh.ToString & " ORDER BY vcDateDebut DESC", Nothing)

                ' Only the first row read, the newest open assignment by vcDateDebut, is closed,
                ' with vcDateFin and vcHreFin set to now. The new association is inserted whether
                ' or not an open row was found.
                If reader.Read Then
                    ExecuteQuery("UPDATE VehiculesConduits SET vcHreFin = " & FormatDateDBase(Date.Now(), "t") & ", vcDateFin = " & FormatDateDBase(Date.Now(), "") & " WHERE vcNoSeq = " & reader.GetValue(0).ToString)

                    'Commencer une nouvelle associasion:
                    ExecuteQuery("INSERT INTO VehiculesConduits (vcNoConducteur, vcNoVehicule, vcDateDebut, vcHreDebut) VALUES(" & _
                    CStr(CType(ComboBox41.Items(ComboBox41.SelectedIndex), ValueDescriptionPair).Value) & ", " & _
                    IDVeh.ToString & ", " & _
                    FormatDateDBase(Date.Now(), "") & ", " & _
                    FormatDateDBase(Date.Now(), "t") & ")")
                Else
                    ExecuteQuery("INSERT INTO VehiculesConduits (vcNoConducteur, vcNoVehicule, vcDateDebut, vcHreDebut) VALUES(" & _
                    CStr(CType(ComboBox41.Items(ComboBox41.SelectedIndex), ValueDescriptionPair).Value) & ", " & _
                    IDVeh.ToString & ", " & _
                    FormatDateDBase(Date.Now(), "") & ", " & _
                    FormatDateDBase(Date.Now(), "t") & ")")
                End If

                ' The reader is closed after either branch, before any other query uses a reader.
                reader.Close()
            ElseIf NoConducteurInit <> 0 And CType(ComboBox41.Items(ComboBox41.SelectedIndex), ValueDescriptionPair).Value = 0 Then
                Call LectureFBReader(reader, _
                    "SELECT vcNoSeq FROM VehiculesConduits WHERE vcDateFin IS NULL AND vcNoConducteur = " _
                    & NoConducteurInit & " AND vcNoVehicule = " & IDVeh.ToString & " ORDER BY vcDateDebut DESC", Nothing)

                If reader.Read Then
                    ExecuteQuery("UPDATE VehiculesConduits SET vcHreFin = " & FormatDateDBase(Date.Now(), "t") & ", vcDateFin = " & FormatDateDBase(Date.Now(), "") & " WHERE vcNoSeq = " & reader.GetValue(0).ToString)
                End If

                reader.Close()
            End If
            '------------------FIN ------------------------------------------
        End If

        ' In both modes a successful save closes and disposes the form.
        Me.Close()
        Me.Dispose()

    End Sub

	
    Private Sub Frm_VehiculesAjoutModif_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load


    End Sub
	
    Private Sub TextBox5_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_Feuille14.TextChanged


    End Sub
	
    Private Sub RadioButton32_1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RadioButton32_1.CheckedChanged
        UpdateRB32()
    End Sub
	
    ''' <summary>
    ''' Option 1 of group 32 disables fields 31 and 33 to 37 with their labels, and option 2 enables
    ''' them. With neither checked, nothing changes. Both buttons' handlers call this, since each
    ''' raises CheckedChanged when the selection moves.
    ''' </summary>
    Sub UpdateRB32()
        If RadioButton32_1.Checked = True Then
            LblAff_Feuille31.Enabled = False
            Txt_Feuille31.Enabled = False

            LblAff_Feuille33.Enabled = False
            DateTimePicker33.Enabled = False
            LblAff_Feuille34.Enabled = False
            DateTimePicker34.Enabled = False

            LblAff_Feuille35.Enabled = False
            Txt_Feuille35.Enabled = False
            LblAff_Feuille36.Enabled = False
            Txt_Feuille36.Enabled = False
            LblAff_Feuille37.Enabled = False
            Txt_Feuille37.Enabled = False

        ElseIf RadioButton32_2.Checked = True Then
            LblAff_Feuille31.Enabled = True
            Txt_Feuille31.Enabled = True

            LblAff_Feuille33.Enabled = True
            DateTimePicker33.Enabled = True
            LblAff_Feuille34.Enabled = True
            DateTimePicker34.Enabled = True

            LblAff_Feuille35.Enabled = True
            Txt_Feuille35.Enabled = True
            LblAff_Feuille36.Enabled = True
            Txt_Feuille36.Enabled = True
            LblAff_Feuille37.Enabled = True
            Txt_Feuille37.Enabled = True

        End If


    End Sub
	
    ''' <summary>
    ''' This is the inverse pattern for group 30: option 1 enables field 26 and option 2 disables
    ''' it.
    ''' </summary>
    Sub UpdateRB30()
        If RadioButton30_1.Checked = True Then
            LblAff_Feuille26.Enabled = True
            Txt_Feuille26.Enabled = True
        ElseIf RadioButton30_2.Checked = True Then
            LblAff_Feuille26.Enabled = False
            Txt_Feuille26.Enabled = False
        End If
    End Sub
	
    Private Sub RadioButton32_2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RadioButton32_2.CheckedChanged
        UpdateRB32()
    End Sub
	
    Private Sub RadioButton30_1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RadioButton30_1.CheckedChanged
        UpdateRB30()
    End Sub
	
    Private Sub RadioButton30_2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RadioButton30_2.CheckedChanged
        UpdateRB30()
    End Sub

    Private Sub DateTimePicker17_ValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DateTimePicker17.ValueChanged
        UpdateDTP17()

    End Sub
    ''' <summary>
    ''' Field 44 and its two labels are usable only while picker 17's checkbox is checked.
    ''' </summary>
    Sub UpdateDTP17()
        If DateTimePicker17.Checked Then
            Label2.Enabled = True
            Label3.Enabled = True
            Txt_Feuille44.Enabled = True
        Else
            Label2.Enabled = False
            Label3.Enabled = False
            Txt_Feuille44.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Field 43 and its two labels are usable only while picker 40's checkbox is checked.
    ''' </summary>
    Sub UpdateDTP40()
        If DateTimePicker40.Checked Then
            Label4.Enabled = True
            Label5.Enabled = True
            Txt_Feuille43.Enabled = True
        Else
            Label4.Enabled = False
            Label5.Enabled = False
            Txt_Feuille43.Enabled = False
        End If
    End Sub

    Private Sub DateTimePicker40_ValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DateTimePicker40.ValueChanged
        UpdateDTP40()
    End Sub

    Private Sub btnSelImage19_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnSelImage19.Click
        Dim sNewPath As String = ""
        ' Clearing FileName first makes a cancelled dialog return an empty name, so the early exit
        ' keeps the current path.
        OpenFileDialog1.FileName = ""

        OpenFileDialog1.ShowDialog()

        sNewPath = OpenFileDialog1.FileName

        If sNewPath = "" Then Exit Sub

        ' Setting this text raises Txt_Feuille19_TextChanged, which loads the preview.
        Txt_Feuille19.Text = sNewPath


    End Sub

    Private Sub Txt_Feuille19_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_Feuille19.TextChanged
        Try
            ' The previous image is disposed first, which releases the file Image.FromFile keeps
            ' open. A bad or incomplete path leaves the preview empty, so the handler tolerates
            ' every keystroke while a path is typed.
            If PictureBox45.Image IsNot Nothing Then PictureBox45.Image.Dispose()
            PictureBox45.Image = Image.FromFile(Txt_Feuille19.Text)
        Catch
            PictureBox45.Image = Nothing
        End Try

    End Sub
End Class
