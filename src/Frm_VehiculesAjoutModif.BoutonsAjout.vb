' Event handlers for the vehicle add/edit form: quick-add buttons create a vehicle type, fuel,
' department, vehicle group, supplier or driver, and selection buttons pick an existing supplier
' or driver. Each add handler saves the shared globals gActionEnCours, gNoSeqEnCours and
' gAnnulation, switches to add mode with gNoSeqEnCours at 0, and creates the record through an
' InputBox insert or a modal form. It then restores those globals, reloads the matching combo from
' one row of sChampsComboBox/sTableComboBox and selects the new entry. Selection buttons read the
' chosen id back through a global id variable. The remaining handlers show, enable or fill
' individual controls.
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraCharts
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrintingLinks
Partial Public Class Frm_VehiculesAjoutModif
    Inherits System.Windows.Forms.Form

    Private Sub btnAjoutTypeVehicule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAjoutTypeVehicule.Click
        '---------------------------------------------------------------------
        ' Ajoute un nouveau type de vehicule
        '---------------------------------------------------------------------
        Dim sMySQLQuery As String
        ' valAnnul, valNoSeq and valAjout hold the caller's global state so it can be put back
        ' after the insert, leaving the form's own edit context as it was.
        Dim valAnnul As Integer
        Dim valNoSeq As Long
        Dim valAjout As Boolean
        sMySQLQuery = ""
        valAnnul = gActionEnCours
        valNoSeq = gNoSeqEnCours
        valAjout = gAnnulation
        gNoSeqEnCours = 0
        gActionEnCours = gAjout
        Dim InputValue As String = InputBox(ml_string(1393, "Type de véhicule :"), "Vehicle Fleet Manager")
        ' InputBox returns an empty string both when the user cancels and when nothing is typed,
        ' so both cases skip the insert and mark the action as cancelled.
        If InputValue <> "" Then
            ' Mid keeps at most the first 250 characters, so a 300-character entry is stored as
            ' its first 250.
            InputValue = Mid(InputValue, 1, 250)
            ' The description goes through CheckApos before being wrapped in single quotes
            ' (Chr(39)) and concatenated into the INSERT text.
            ExecuteQuery("INSERT INTO SF_TypeVehicule (stvDescription) VALUES(" + Chr(39) + CheckApos(InputValue) + Chr(39) + ")")
            'Recuperer le nouveau type vehicule n0seq
            LectureFBReader(FBReader, "SELECT MAX(stvNoSeq) FROM SF_TypeVehicule", Nothing)
            FBReader.Read()
            ' The highest stvNoSeq is taken as the id of the row just inserted; NouvNoSeq is later
            ' compared with each combo item's Value to find it.
            NouvNoSeq = FBReader.GetValue(0)
        Else
            gAnnulation = True
        End If
        gActionEnCours = valAnnul
        gNoSeqEnCours = valNoSeq

        'MAJ de la combo type de vehicule
        If gAnnulation <> True Then
            Dim i As Integer
            ComboBox1.Items.Clear()
            ' Row 0 of the combo arrays gives the field list and table for vehicle types; column 1
            ' of each row is read as the integer id and column 0 as the description.
            sMySQLQuery = "SELECT " + sChampsComboBox(0, 0) + " FROM " + sTableComboBox(0, 0)

            LectureFBReader(FBReader, sMySQLQuery, Nothing)
            While FBReader.Read()
                ComboBox1.Items.Add(New ValueDescriptionPair(CInt(FBReader.GetValue(1)), FBReader.GetString(0)))
            End While
            'selectionner le dernier type de vehicule insere
            For i = 0 To ComboBox1.Items.Count - 1
                If NouvNoSeq = DirectCast(ComboBox1.Items.Item(i), ValueDescriptionPair).Value Then
                    ComboBox1.SelectedIndex = i
                End If
            Next
            FBReader.Close()
        End If
        gAnnulation = valAjout

    End Sub

    ''' <summary>
    ''' Same pattern as the vehicle type handler, applied to SF_Carburant, combo row 2 and
    ''' ComboBox18, with a 250-character limit.
    ''' </summary>
    Private Sub btnAjoutCarburant_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAjoutCarburant.Click
        '---------------------------------------------------------------------
        ' Ajoute un nouveau carburant
        '---------------------------------------------------------------------
        Dim sMySQLQuery As String
        Dim valAnnul As Integer
        Dim valNoSeq As Long
        Dim valAjout As Boolean
        sMySQLQuery = ""
        valAnnul = gActionEnCours
        valNoSeq = gNoSeqEnCours
        valAjout = gAnnulation
        gNoSeqEnCours = 0
        gActionEnCours = gAjout
        Dim InputValue As String = InputBox(ml_string(1563, "Carburant :"), "Vehicle Fleet Manager")
        If InputValue <> "" Then
            InputValue = Mid(InputValue, 1, 250)
            ExecuteQuery("INSERT INTO SF_Carburant (scaDescription) VALUES(" + Chr(39) + CheckApos(InputValue) + Chr(39) + ")")
            'Recuperer le nouveau carburant n0seq
            LectureFBReader(FBReader, "SELECT MAX(scaNoSeq) FROM SF_Carburant", Nothing)
            FBReader.Read()
            NouvNoSeq = FBReader.GetValue(0)
        Else
            gAnnulation = True
        End If
        gActionEnCours = valAnnul
        gNoSeqEnCours = valNoSeq

        'MAJ de la combo carburant
        If gAnnulation <> True Then
            Dim i As Integer
            ComboBox18.Items.Clear()
            sMySQLQuery = "SELECT " + sChampsComboBox(2, 0) + " FROM " + sTableComboBox(2, 0)

            LectureFBReader(FBReader, sMySQLQuery, Nothing)
            While FBReader.Read()
                ComboBox18.Items.Add(New ValueDescriptionPair(CInt(FBReader.GetValue(1)), FBReader.GetString(0)))
            End While
            'selectionner le dernier carburant insere
            For i = 0 To ComboBox18.Items.Count - 1
                If NouvNoSeq = DirectCast(ComboBox18.Items.Item(i), ValueDescriptionPair).Value Then
                    ComboBox18.SelectedIndex = i
                End If
            Next
            FBReader.Close()
        End If
        gAnnulation = valAjout

    End Sub
    ''' <summary>
    ''' Same pattern applied to SF_Departement, combo row 1 and ComboBox11.
    ''' </summary>
    Private Sub btnAjoutDepartement_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAjoutDepartement.Click
        '---------------------------------------------------------------------
        ' Ajoute un nouveau departement
        '---------------------------------------------------------------------
        Dim sMySQLQuery As String
        Dim valAnnul As Integer
        Dim valNoSeq As Long
        Dim valAjout As Boolean
        sMySQLQuery = ""
        valAnnul = gActionEnCours
        valNoSeq = gNoSeqEnCours
        valAjout = gAnnulation
        gNoSeqEnCours = 0
        gActionEnCours = gAjout
        Dim InputValue As String = InputBox(ml_string(1405, "Département :"), "Vehicle Fleet Manager")
        If InputValue <> "" Then
            InputValue = Mid(InputValue, 1, 250)
            ExecuteQuery("INSERT INTO SF_Departement (sdeDescription) VALUES(" + Chr(39) + CheckApos(InputValue) + Chr(39) + ")")
            'Recuperer le nouveau departement n0seq
            LectureFBReader(FBReader, "SELECT MAX(sdeNoSeq) FROM SF_Departement", Nothing)
            FBReader.Read()
            NouvNoSeq = FBReader.GetValue(0)
        Else
            gAnnulation = True
        End If
        gActionEnCours = valAnnul
        gNoSeqEnCours = valNoSeq

        'MAJ de la combo departement
        If gAnnulation <> True Then
            Dim i As Integer
            ComboBox11.Items.Clear()
            sMySQLQuery = "SELECT " + sChampsComboBox(1, 0) + " FROM " + sTableComboBox(1, 0)

            LectureFBReader(FBReader, sMySQLQuery, Nothing)
            While FBReader.Read()
                ComboBox11.Items.Add(New ValueDescriptionPair(CInt(FBReader.GetValue(1)), FBReader.GetString(0)))
            End While
            'selectionner le dernier departement insere
            For i = 0 To ComboBox11.Items.Count - 1
                If NouvNoSeq = DirectCast(ComboBox11.Items.Item(i), ValueDescriptionPair).Value Then
                    ComboBox11.SelectedIndex = i
                End If
            Next
            FBReader.Close()
        End If
        gAnnulation = valAjout

    End Sub

    ''' <summary>
    ''' Same pattern applied to GroupeVehicules, combo row 6 and ComboBox42; the group code is cut
    ''' to 25 characters rather than 250.
    ''' </summary>
    Private Sub btnAjoutGroupeVE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAjoutGroupeVE.Click
        '---------------------------------------------------------------------
        ' Ajoute un nouveau groupe de vehicules
        '---------------------------------------------------------------------
        Dim sMySQLQuery As String
        Dim valAnnul As Integer
        Dim valNoSeq As Long
        Dim valAjout As Boolean
        sMySQLQuery = ""
        valAnnul = gActionEnCours
        valNoSeq = gNoSeqEnCours
        valAjout = gAnnulation
        gNoSeqEnCours = 0
        gActionEnCours = gAjout
        Dim InputValue As String = InputBox(ml_string(2424, "Code du groupe :"), "Vehicle Fleet Manager")
        If InputValue <> "" Then
            InputValue = Mid(InputValue, 1, 25)
            ExecuteQuery("INSERT INTO GroupeVehicules (gvCode) VALUES(" + Chr(39) + CheckApos(InputValue) + Chr(39) + ")")
            'Recuperer le nouveau groupe n0seq
            LectureFBReader(FBReader, "SELECT MAX(gvNoSeq) FROM GroupeVehicules", Nothing)
            FBReader.Read()
            NouvNoSeq = FBReader.GetValue(0)
        Else
            gAnnulation = True
        End If
        gActionEnCours = valAnnul
        gNoSeqEnCours = valNoSeq

        'MAJ de la combo groupe
        If gAnnulation <> True Then
            Dim i As Integer
            ComboBox42.Items.Clear()
            sMySQLQuery = "SELECT " + sChampsComboBox(6, 0) + " FROM " + sTableComboBox(6, 0)

            LectureFBReader(FBReader, sMySQLQuery, Nothing)
            While FBReader.Read()
                ComboBox42.Items.Add(New ValueDescriptionPair(CInt(FBReader.GetValue(1)), FBReader.GetString(0)))
            End While
            'selectionner le dernier groupe insere
            For i = 0 To ComboBox42.Items.Count - 1
                If NouvNoSeq = DirectCast(ComboBox42.Items.Item(i), ValueDescriptionPair).Value Then
                    ComboBox42.SelectedIndex = i
                End If
            Next
            FBReader.Close()
        End If
        gAnnulation = valAjout

    End Sub

    ''' <summary>
    ''' Adds a supplier by opening Frm_FournisseursAjoutModif modally in add mode, then reloads the
    ''' owner combo only if that form set gbOKPressed.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim sMySQLQuery As String
        Dim valAnnul As Integer
        Dim valNoSeq As Long
        Dim valAjout As Boolean
        sMySQLQuery = ""
        valAnnul = gActionEnCours
        valNoSeq = gNoSeqEnCours
        valAjout = gAnnulation
        gNoSeqEnCours = 0
        gActionEnCours = gAjout
        'Chargement form dans mode ajout
        bProvFrm_VehiculesAjoutModif = True
        Frm_FournisseursAjoutModif.ShowDialog()
        bProvFrm_VehiculesAjoutModif = False
        gActionEnCours = valAnnul
        gNoSeqEnCours = valNoSeq

        'MAJ de la combo proprietaire
        If gbOKPressed = True Then
            Dim i As Integer
            ComboBox29.Items.Clear()
            sMySQLQuery = "SELECT " + sChampsComboBox(4, 0) + " FROM " + sTableComboBox(4, 0)

            LectureFBReader(FBReader, sMySQLQuery, Nothing)
            While FBReader.Read()
                ComboBox29.Items.Add(New ValueDescriptionPair(CInt(FBReader.GetValue(1)), FBReader.GetString(0)))
            End While
            ' "N/D" with value 0 is appended after the database rows here, so it is the last item
            ' in ComboBox29.
            ComboBox29.Items.Add(New ValueDescriptionPair(0, "N/D"))

            If ComboBox29.Items.Count > 0 Then
                ' Index 0 is a default; the loop below replaces it with the item whose Value
                ' equals gNoFournisseurSelEnCours, if any.
                ComboBox29.SelectedIndex = 0
            End If

            For i = 0 To ComboBox29.Items.Count - 1
                If gNoFournisseurSelEnCours = DirectCast(ComboBox29.Items.Item(i), ValueDescriptionPair).Value Then
                    ComboBox29.SelectedIndex = i
                End If
            Next
            FBReader.Close()
        End If
        gAnnulation = valAjout

    End Sub

    ''' <summary>
    ''' Picks a driver: 9999999 is stored in gNoConducteurSelEnCours before Frm_Personnel opens in
    ''' selection mode, so if the dialog leaves that value unchanged, no item matches unless one
    ''' carries that value, and the current selection stays.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim i As Integer
        gNoConducteurSelEnCours = 9999999
        ' bAsFenetreSelection is set only around ShowDialog and cleared right after it returns.
        Frm_Personnel.bAsFenetreSelection = True
        Frm_Personnel.ShowDialog()
        Frm_Personnel.bAsFenetreSelection = False

        For i = 0 To ComboBox41.Items.Count - 1
            If gNoConducteurSelEnCours = DirectCast(ComboBox41.Items.Item(i), ValueDescriptionPair).Value Then
                ComboBox41.SelectedIndex = i
            End If
        Next
    End Sub

    ''' <summary>
    ''' Picks a supplier the same way, using Frm_Fournisseurs, gNoFournisseurSelEnCours and
    ''' ComboBox29; the combo list itself is not reloaded.
    ''' </summary>
    Private Sub btnSelFournisseur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelFournisseur.Click
        Dim i As Integer
        gNoFournisseurSelEnCours = 9999999
        Frm_Fournisseurs.bAsFenetreSelection = True
        Frm_Fournisseurs.ShowDialog()
        Frm_Fournisseurs.bAsFenetreSelection = False

        For i = 0 To ComboBox29.Items.Count - 1
            If gNoFournisseurSelEnCours = DirectCast(ComboBox29.Items.Item(i), ValueDescriptionPair).Value Then
                ComboBox29.SelectedIndex = i
            End If
        Next
    End Sub

    ''' <summary>
    ''' Adds a driver by opening Frm_PersonnelAjoutModif modally in add mode, then reloads
    ''' ComboBox41 only when gbOKPressed is True and selects the item matching
    ''' gNoConducteurSelEnCours.
    ''' </summary>
    Private Sub btnAjoutConducteur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAjoutConducteur.Click
        Dim sMySQLQuery As String
        Dim valAnnul As Integer
        Dim valNoSeq As Long
        Dim valAjout As Boolean
        sMySQLQuery = ""
        valAnnul = gActionEnCours
        valNoSeq = gNoSeqEnCours
        valAjout = gAnnulation
        gNoSeqEnCours = 0
        gActionEnCours = gAjout
        'Chargement form dans mode ajout
        bProvFrm_VehiculesAjoutModif = True
        Frm_PersonnelAjoutModif.ShowDialog()
        bProvFrm_VehiculesAjoutModif = False
        gActionEnCours = valAnnul
        gNoSeqEnCours = valNoSeq

        'MAJ de la combo conducteur
        If gbOKPressed = True Then
            Dim i As Integer
            ComboBox41.Items.Clear()
            ' Row 5 of the combo arrays is the driver list; "N/D" with value 0 comes before
            ' it.
            sMySQLQuery = "SELECT " + sChampsComboBox(5, 0) + " FROM " + sTableComboBox(5, 0) + " WHERE coInactif = 0" + AjoutOrderByComboBox(sTableComboBox(5, 0))
            ComboBox41.Items.Add(New ValueDescriptionPair(0, "N/D"))

            LectureFBReader(FBReader, sMySQLQuery, Nothing)
            While FBReader.Read()
                ComboBox41.Items.Add(New ValueDescriptionPair(CInt(FBReader.GetValue(1)), FBReader.GetString(0)))
            End While

            ' The count is at least 1 here because "N/D" was added first, so "N/D" becomes the
            ' default selection.
            If ComboBox41.Items.Count > 0 Then
                ComboBox41.SelectedIndex = 0
            End If

            For i = 0 To ComboBox41.Items.Count - 1
                If gNoConducteurSelEnCours = DirectCast(ComboBox41.Items.Item(i), ValueDescriptionPair).Value Then
                    ComboBox41.SelectedIndex = i
                End If
            Next
            FBReader.Close()
        End If
        gAnnulation = valAjout

    End Sub

    Private Sub ComboBox41_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox41.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Runs on every visibility change; these controls are only ever shown, never hidden, and only
    ''' when the matching customisation flag equals "1".
    ''' </summary>
    Private Sub Frm_VehiculesAjoutModif_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If (gCust_zalvefen = "1") Then
            GroupBoxCust.Visible = True
        End If

        If (gCust_brimevan = "1") Then
            LblAff_Feuille57.Visible = True
            Txt_Feuille57.Visible = True
        End If
    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

    Private Sub Txt_Feuille0_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_Feuille0.TextChanged

    End Sub

    Private Sub Txt_Feuille0_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_Feuille0.Validated

    End Sub

    Private Sub Txt_Feuille0_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Txt_Feuille0.Validating

    End Sub

    ''' <summary>
    ''' Label10 shows the combo text followed by the string ml_string returns for 2706, whose
    ''' default is "/jour"; for example "km" gives "km/jour" when the default is used.
    ''' </summary>
    Private Sub ComboBox24_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox24.SelectedIndexChanged
        Label10.Text = ComboBox24.Text + ml_string(2706, "/jour")
    End Sub

    ''' <summary>
    ''' Public so it can be called outside the checkbox event to bring Label10 and Txt_Feuille56
    ''' into line with ChkBox55; both are enabled only while the box is checked.
    ''' </summary>
    Public Sub UpdateOdoAutomatic()
        If (ChkBox55.Checked = True) Then
            Label10.Enabled = True
            Txt_Feuille56.Enabled = True
        Else
            Label10.Enabled = False
            Txt_Feuille56.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Despite its name, this handler is wired to ChkBox55 and just re-applies UpdateOdoAutomatic.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkBox55.CheckedChanged
        UpdateOdoAutomatic()
    End Sub

    ''' <summary>
    ''' Empties Txt_Feuille19; no other field is touched.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Txt_Feuille19.Text = ""
    End Sub
End Class
