Option Strict Off
Option Explicit On

Imports System.Data.OleDb


Public Class Frm_EntretienEffectue
    ''' <summary>
    ''' Reset on Load and set True only by Annuler.
    ''' </summary>
    Public bCancelEntretien As Boolean = False
    Public lLectureOdometre As Long
    Public DateEntretien As Date
    Public NoTechnicien As Long
    Public NoFournisseur As Long
    Public Reference As String = ""
    ''' <summary>
    ''' Sizes the two lookup arrays; column 0 holds the table or field list, column 1 the combo
    ''' index as text.
    ''' </summary>
    Public NB_ComboBox As Integer = 2
    Public sTableComboBox(,) As String
    Public sChampsComboBox(,) As String
    ''' <summary>
    ''' Drives the fill loop; combos must be named ComboBox0 up to ComboBox1 to be matched.
    ''' </summary>
    Public Const NB_ChampsEditable As Integer = 2 'Nombre de champs saisis dans la feuille d'ajout

    Private Ctl As Control
    Public ComboBoxes As New List(Of ComboBox)
    Private ComboBox As ComboBox
    ''' <summary>
    ''' Appends without clearing, so each Load adds the combos again; a duplicate only refills
    ''' the same combo, since each pass clears its items first.
    ''' </summary>
    Public Sub FillListeControles()
        For Each Ctl In Me.Controls
            If TypeOf Ctl Is ComboBox And Ctl.Name Like "ComboBox*" Then
                ComboBoxes.Add(CType(Ctl, System.Windows.Forms.ComboBox))
            End If
        Next
    End Sub

    Private Sub Txt_Feuille0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_LectureOdo.Enter, DateTimePicker1.Enter, Txt_Reference.Enter
        ' Late bound under Option Strict Off; BackColor is resolved on whatever control raised
        ' the event.
        sender.backcolor = System.Drawing.Color.LightGoldenrodYellow
    End Sub

    Private Sub Txt_Feuille0_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_LectureOdo.Leave, DateTimePicker1.Leave, Txt_Reference.Leave
        sender.backcolor = System.Drawing.Color.White
    End Sub

    Private Sub Frm_KeyPressAjoutModif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(13) Then Enregistrer()
    End Sub

    Private Sub Frm_EntretienEffectue_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sql As String = ""
        Dim I, J As Integer
        Dim rsComboBox As OleDbDataReader = Nothing

        ReDim sTableComboBox(NB_ComboBox - 1, 1)
        ReDim sChampsComboBox(NB_ComboBox - 1, 1)

        bCancelEntretien = False

        DateTimePicker1.Value = DateTime.Today
        If DateTimePicker1.Value < CDate("1950-01-01") Then
            DateTimePicker1.Value = CDate("2000-01-01")
        End If
        ' The vehicle comes from the alerts window when opened from there, otherwise from the
        ' main window's current record.
        If bProvFrm_Alertes Then    'Si l'appel n'est pas fait depuis la fiche du véhicule, utiliser le no de véhicule sélectionné dans la fiche des alertes
            Txt_LectureOdo.Text = LastOdometerReading(Frm_Alertes.lNoVehicule, 1)
        Else
            Txt_LectureOdo.Text = LastOdometerReading(Frm_Main.NoSeqEnCours, 1)
        End If
        Txt_Reference.Text = ""

        'Remplir sTableComboBox et sChampComboBox. Ces deux tableaux joueront le rôle de jointure entre les tables à lire dans la DB et le futur contenu des ComboBox
        FillListeControles() 'Récupérer la liste des contrôles de type combobox

        sTableComboBox(0, 0) = "Conducteurs"                                            'Table correspondante à la 1ère combo
        sTableComboBox(0, 1) = "0"
        ' Field order matters: column 0 is the display text read with GetString(0), column 1
        ' the key read with GetValue(1). The text is "number - NAME, first name".
        sChampsComboBox(0, 0) = "(coNumero || ' - ' || UPPER(coNom) || ', ' || coPrenom), coNoSeq"   'Champ correspondant à la 1ère combo
        sChampsComboBox(0, 1) = "0"

        sTableComboBox(1, 0) = "Fournisseurs"                                           'Table correspondante à la 2ème combo
        sTableComboBox(1, 1) = "1"
        sChampsComboBox(1, 0) = "foNom, foNoSeq"                                        'Champ correspondant à la 2ème combo
        sChampsComboBox(1, 1) = "1"

        'Remplissage de tous les combo box
        For J = 0 To NB_ChampsEditable - 1
            For Each ComboBox In ComboBoxes
                If ComboBox.Name = "ComboBox" & J.ToString Then
                    ComboBox.Items.Clear()
                    For I = 0 To NB_ComboBox - 1
                        ' Column 1 is a string compared with the Integer J, converted at run
                        ' time because Option Strict is Off: "1" equals 1.
                        If sChampsComboBox(I, 1) = J Then
                            ' The technician filter applies only to the first combo.
                            If J = 0 Then   'Sélection des seuls techniciens ayant une fiche d'employé valide (par opposition aux conducteurs ayant une fiche maintenue et réinitialisée au moment de la saisie de l'entretien effectif)
                                sql = "SELECT " & sChampsComboBox(I, 0) & " FROM " & sTableComboBox(I, 0) & " WHERE coIsTechnicien = 1 AND coInactif = 0"
                            Else
                                sql = "SELECT " & sChampsComboBox(I, 0) & " FROM " & sTableComboBox(I, 0)
                            End If
                            ' Only this fill and the technicians' refresh after an add
                            ' append the ORDER BY clause; the suppliers' refresh does not.
                            sql &= AjoutOrderByComboBox(sTableComboBox(I, 0))
                        End If
                    Next
                    ' sql keeps the query of the last matching row. Every combo index needs
                    ' exactly one row in column 1, or a stale or empty query runs.
                    LectureFBReader(rsComboBox, sql, Nothing)
                    ' N/D carries value 0 and goes first, so index 0 means no technician or
                    ' supplier and Enregistrer stores 0.
                    ComboBox.Items.Add(New ValueDescriptionPair(0, ml_string(631, "N/D")))
                    While rsComboBox.Read
                        ComboBox.Items.Add(New ValueDescriptionPair(rsComboBox.GetValue(1), rsComboBox.GetString(0)))
                    End While
                    rsComboBox.Close()
                    If ComboBox.Items.Count > 0 Then ComboBox.SelectedIndex = 0
                End If
            Next
        Next
    End Sub

    Private Sub btnEnregistrer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnregistrer.Click
        Enregistrer()
    End Sub

    Private Sub btnAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnuler.Click
        bCancelEntretien = True
        gbOKPressed = False
        Me.Close()
    End Sub

    Public Sub Enregistrer()
        ' gbOKPressed is shared with the other dialogs; the add handlers below read it after
        ' their own dialog closes to decide whether to refresh.
        gbOKPressed = True
        ' Val reads only the leading number and skips spaces, so "12 345 km" gives 12345 and
        ' empty or "abc" gives 0; the Double is then rounded into the Long.
        lLectureOdometre = Val(Txt_LectureOdo.Text)
        DateEntretien = DateTimePicker1.Value
        ' Assumes a selected item. Load always adds N/D and selects index 0, so a list filled
        ' by Load always has one.
        NoTechnicien = CType(ComboBox0.SelectedItem, ValueDescriptionPair).Value
        NoFournisseur = CType(ComboBox1.SelectedItem, ValueDescriptionPair).Value
        Reference = Txt_Reference.Text
        Me.Close()
    End Sub

    Private Sub Txt_LectureOdo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_LectureOdo.KeyPress
        If e.KeyChar = Chr(13) Then Enregistrer()
    End Sub

    Private Sub DateTimePicker1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DateTimePicker1.KeyPress
        If e.KeyChar = Chr(13) Then Enregistrer()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        'Appel de la forme pour l'ajout d'un fournisseur'
        Dim sql As String = ""
        Dim J As Integer
        Dim rs As OleDbDataReader = Nothing
        ' The add form reads these globals, so they are saved here and restored after it
        ' closes; 0 and 2 start a new record in add mode.
        Dim provgActionEnCours As Integer = gActionEnCours
        Dim provgNoSeqEnCours As Long = gNoSeqEnCours
        Dim provgAnnulation As Boolean = gAnnulation
        gNoSeqEnCours = 0
        gActionEnCours = gAjout 'Ajout d'un enregistrement
        bProvFrm_VehiculesAjoutModif = True
        Frm_FournisseursAjoutModif.ShowDialog()
        bProvFrm_VehiculesAjoutModif = False
        gActionEnCours = provgActionEnCours
        gNoSeqEnCours = provgNoSeqEnCours
        If gbOKPressed Then
            'Rafraichissement de la combo box contenant la liste des fournisseurs
            ComboBox1.Items.Clear()
            ' In this refresh N/D is added last, so the preset index 0 is the first supplier
            ' row until the loop below finds the new entry.
            sql = "SELECT " & sChampsComboBox(1, 0) & " FROM " & sTableComboBox(1, 0)
            LectureFBReader(rs, sql, Nothing)
            While rs.Read
                ComboBox1.Items.Add(New ValueDescriptionPair(CInt(rs.GetValue(1)), rs.GetString(0)))
            End While
            ComboBox1.Items.Add(New ValueDescriptionPair(0, "N/D"))
            If ComboBox1.Items.Count > 0 Then ComboBox1.SelectedIndex = 0

            'Sélectionner la dernière entrée saisie
            For J = 0 To ComboBox1.Items.Count - 1
                ' Every match overwrites the selection, so the last match wins; with no match
                ' the first row stays selected.
                If gNoFournisseurSelEnCours = CType(ComboBox1.Items(J), ValueDescriptionPair).Value Then
                    ComboBox1.SelectedIndex = J
                End If
            Next
            rs.Close()
        End If
        ' Restored whether or not the add was confirmed.
        gAnnulation = provgAnnulation
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        'Sélectionner un fournisseur'
        gNoFournisseurSelEnCours = 9999999
        Frm_Fournisseurs.bAsFenetreSelection = True
        Frm_Fournisseurs.ShowDialog()
        Frm_Fournisseurs.bAsFenetreSelection = False
        'Sélectionner le dernier fournisseur saisi'
        For J As Integer = 0 To ComboBox1.Items.Count - 1
            If gNoFournisseurSelEnCours = CType(ComboBox1.Items(J), ValueDescriptionPair).Value Then
                ComboBox1.SelectedIndex = J
            End If
        Next
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'Sélectionner un conducteur
        gNoConducteurSelEnCours = 9999999
        bProvFrm_DetailEntretienAjoutModif = True
        Frm_Personnel.bAsFenetreSelection = True
        Frm_Personnel.ShowDialog()
        Frm_Personnel.bAsFenetreSelection = False
        bProvFrm_DetailEntretienAjoutModif = False
        'Sélectionner le dernier conducteur saisi'
        For J As Integer = 0 To ComboBox0.Items.Count - 1
            If gNoConducteurSelEnCours = CType(ComboBox0.Items(J), ValueDescriptionPair).Value Then
                ComboBox0.SelectedIndex = J
            End If
        Next
    End Sub

    Private Sub btnAjoutConducteur_Click(sender As System.Object, e As System.EventArgs) Handles btnAjoutConducteur.Click
        'Appel de la forme pour l'ajout d'un conducteur'
        Dim sql As String = ""
        Dim J As Integer
        Dim rs As OleDbDataReader = Nothing
        Dim provgActionEnCours As Integer = gActionEnCours
        Dim provgNoSeqEnCours As Long = gNoSeqEnCours
        Dim provgAnnulation As Boolean = gAnnulation
        gNoSeqEnCours = 0
        gActionEnCours = gAjout 'Ajout d'un enregistrement
        bProvFrm_VehiculesAjoutModif = True
        Frm_PersonnelAjoutModif.ShowDialog()
        bProvFrm_VehiculesAjoutModif = False
        gActionEnCours = provgActionEnCours
        gNoSeqEnCours = provgNoSeqEnCours
        If gbOKPressed Then
            'Rafraichissement de la combo box contenant la liste des conducteurs
            ComboBox0.Items.Clear()
            sql = "SELECT " & sChampsComboBox(0, 0) & " FROM " & sTableComboBox(0, 0) & " WHERE coIsTechnicien = 1 AND coInactif = 0" & AjoutOrderByComboBox(sTableComboBox(0, 0))
            ComboBox0.Items.Add(New ValueDescriptionPair(0, "N/D"))
            LectureFBReader(rs, sql, Nothing)
            While rs.Read
                ComboBox0.Items.Add(New ValueDescriptionPair(CInt(rs.GetValue(1)), rs.GetString(0)))
            End While
            If ComboBox0.Items.Count > 0 Then ComboBox0.SelectedIndex = 0

            'Sélectionner la dernière entrée saisie
            For J = 0 To ComboBox0.Items.Count - 1
                If gNoConducteurSelEnCours = CType(ComboBox0.Items(J), ValueDescriptionPair).Value Then
                    ComboBox0.SelectedIndex = J
                End If
            Next
            rs.Close()
        End If
        gAnnulation = provgAnnulation
    End Sub
End Class
