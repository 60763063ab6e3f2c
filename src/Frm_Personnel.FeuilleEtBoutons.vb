' Drives the personnel list window, in which each row of DataGridView1 carries its record's
' sequence number in column 7. Selecting a row by mouse or keyboard calls RefreshFeuille, which
' rereads that record and fills the detail labels and pictures. It then sets NoSeqEnCours and
' refreshes the grid of the active tab. Adding and editing open Frm_PersonnelAjoutModif modally
' after setting shared globals. Deletion gathers the selected rows with
' RemplirTabl_sTablSelectedRows, checks dependent tables, deletes, and reloads the grid. In
' selection mode, edits are blocked and OK hands NoSeqEnCours back through
' gNoConducteurSelEnCours.
Imports System.Data.OleDb
Imports System.Windows
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports System.Math
Imports MlRuntime
Imports TenTec.Windows.iGridLib

Imports DevExpress.XtraReports
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting


Partial Public Class Frm_Personnel
    Inherits System.Windows.Forms.Form

#Region "Déclarations des Variables"
    Public sTexteReqPeriodeEmpl As String = ""
    Public sReqPeriode As String = ""
    Public sReqEmpl As String = ""
    Public sTexteReqEmpl As String = ""
    ''' <summary>
    ''' Only when True do the grid's mouse and key handlers call LanceImpression and the splitter
    ''' handler save its distance; it starts False.
    ''' </summary>
    Public bFormLoadFini As Boolean = False
    ''' <summary>
    ''' When True, the window is used to pick a driver: add, modify and delete exit at once, and a
    ''' grid double-click calls OK instead of editing.
    ''' </summary>
    Public bAsFenetreSelection As Boolean = False
    Public bSelConducteursSeul As Boolean = False
    ''' <summary>
    ''' Joined source that RefreshFeuille reads from. Deletion instead uses sTableSeule with the key
    ''' column sChampsRef, so a DELETE only ever targets the Conducteurs table.
    ''' </summary>
    Public sTable As String = "Conducteurs LEFT JOIN SF_Departement ON sdeNoSeq = coNoSF_Departement"
    Public sTableSeule As String = "Conducteurs"
    Public sChampsRef As String = "coNoSeq"
    Public sClauseGroupBy As String = ""
    ''' <summary>
    ''' Detail labels and pictures that RefreshFeuille scans; each is matched to a field index
    ''' through the digits at the end of its name.
    ''' </summary>
    Dim labels As New System.Collections.Generic.List(Of Label)
    Dim pictures As New System.Collections.Generic.List(Of PictureBox)
    Private FbComm As New Data.OleDb.OleDbCommand
#End Region

#Region "RefreshFeuille"
    '---------------------
    'SUB RefreshFeuille
    '---------------------
    Public Sub RefreshFeuille()
        ' Reloads the detail panel for the first selected grid row, or clears it when nothing is
        ' selected. It then applies the date highlighting and UDF refreshes and reloads the grid
        ' of the visible tab.
        Dim TblControls As System.Windows.Forms.Control
        Dim i As Integer
        Dim j As Integer

        Dim TblLblControls As Label
        Dim TblPicControls As PictureBox

        If DataGridView1.SelectedRows.Count > 0 Then
            ' The record is fetched by the sequence number in grid column 7. Reader column i lines
            ' up with sChampsFeuille(i), and the column at index NB_ChampsFeuille is read after
            ' the loop as NoSeqEnCours.
            Call LectureFBReader(FBReader, RetQuerySelonNoSeq(CLng(DataGridView1.SelectedRows.Item(0).Cells(7).Value), NB_ChampsFeuille, sChampsFeuille, sTable, sChampsRef), Nothing)
            ' Only one Read is done, so only the first returned row is shown.
            FBReader.Read() 'Lecture.

            ' The range 0 to 50 is fixed, so sTypeChampsFeuille must hold at least 51 entries
            ' whatever NB_ChampsFeuille is.
            For i = 0 To 50
                ' Only these types are written into labels; "image" fields go to pictures further
                ' down, and any other type skips both.
                If sTypeChampsFeuille(i) Like "argent*" Or sTypeChampsFeuille(i) Like "nombre*" Or sTypeChampsFeuille(i) = "texte" Or sTypeChampsFeuille(i) = "date" Or sTypeChampsFeuille(i) = "heure" _
                     Or sTypeChampsFeuille(i) Like "option*" Or sTypeChampsFeuille(i) = "heure:ss" Or sTypeChampsFeuille(i) = "date/heure" _
                     Or sTypeChampsFeuille(i) = "date/heure:ss" Or sTypeChampsFeuille(i) = "chemin_image" Or sTypeChampsFeuille(i) = "bool" Then
                    For Each TblLblControls In Me.labels
                        ' "Lbl_Feuille" is 11 characters, so characters 12 and 13 are the index
                        ' digits. For example, Lbl_Feuille7 gives "7" and Lbl_Feuille26 gives
                        ' "26", which are compared with i as text.
                        If Mid(TblLblControls.Name, 12, 2) = i.ToString Then
                            Select Case sTypeChampsFeuille(i)
                                Case "texte"
                                    TblLblControls.Text = FBReader.GetValue(i).ToString
                                Case "date"
                                    ' A null date leaves the label empty instead of making
                                    ' GetDateTime fail.
                                    If FBReader.Item(i) Is System.DBNull.Value Then
                                        TblLblControls.Text = "N/D"
                                        TblLblControls.Text = ""
                                    Else
                                        ' "d" is the short date pattern of the current culture;
                                        ' "t" below is the short time and "T" the long time with
                                        ' seconds.
                                        TblLblControls.Text = Format(FBReader.GetDateTime(i), "d")
                                    End If
                                Case "heure"
                                    TblLblControls.Text = Format(FBReader.GetDateTime(i), "t")
                                Case "heure:ss"
                                    TblLblControls.Text = Format(FBReader.GetDateTime(i), "T")
                                Case "chemin_image"
                                    TblLblControls.Text = FBReader.GetValue(i).ToString
                                Case "bool"
                                    ' A bool field shows or hides its label instead of setting
                                    ' text; a value other than 0 or 1 leaves visibility unchanged.
                                    If CInt(FBReader.GetValue(i)) = 1 Then  'Oui.
                                        TblLblControls.Visible = True
                                    ElseIf CInt(FBReader.GetValue(i)) = 0 Then  'Non.
                                        TblLblControls.Visible = False
                                    End If
                            End Select

                            'Si c'est argent ou nombre, le formater.
                            If sTypeChampsFeuille(i) Like "argent*" Or sTypeChampsFeuille(i) Like "nombre*" Then
                                ' "argent" and "nombre" are 6 characters, so character 7 is the
                                ' decimal count. For example, "argent2" gives format "c2"
                                ' (currency, 2 decimals) and "nombre0" gives "n0". With no digit,
                                ' Mid returns "" and the plain "c" or "n" pattern is used.
                                If sTypeChampsFeuille(i) Like "argent*" Then TblLblControls.Text = Format(FBReader.GetValue(i), "c" & Mid(sTypeChampsFeuille(i), 7, 1))
                                If sTypeChampsFeuille(i) Like "nombre*" Then TblLblControls.Text = Format(FBReader.GetValue(i), "n" & Mid(sTypeChampsFeuille(i), 7, 1))
                                ' Formatted amounts and numbers are right-aligned so their digits
                                ' line up.
                                TblLblControls.TextAlign = ContentAlignment.MiddleRight
                            End If

                            ' Option fields store a code. The displayed text is column 2 of the
                            ' sListeRadioButtons row whose column 0 is this field index and whose
                            ' column 1 is the stored value; if several rows match, the last one
                            ' wins.
                            If sTypeChampsFeuille(i) Like "option*" Then
                                For j = 0 To NB_TotalRadioButtonsFeuille - 1
                                    If sListeRadioButtons(j, 0) = i.ToString And sListeRadioButtons(j, 1) = FBReader.GetValue(i).ToString Then
                                        TblLblControls.Text = sListeRadioButtons(j, 2)  'Traduction dans le fichier dans la bonne langue.
                                    End If
                                Next
                            End If
                            ' Once the matching label is filled, the rest of the labels are
                            ' skipped, so each index updates at most one label.
                            GoTo suite
                        End If
                    Next
                End If

suite:
                ' Picture names carry their index digits from character 11 onward, one position
                ' earlier than the labels.
                If sTypeChampsFeuille(i) = "image" Then
                    'Loader les images.
                    For Each TblPicControls In Me.pictures
                        If Mid(TblPicControls.Name, 11, 2) = i.ToString Then
                            ' The previous image is disposed before replacement so each refresh
                            ' does not keep the old bitmap, and the file it was loaded from, held.
                            If TblPicControls.Image IsNot Nothing Then TblPicControls.Image.Dispose()
                            ' Any failure to load (null field, missing file, unreadable image)
                            ' leaves the picture empty instead of stopping the refresh.
                            Try
                                TblPicControls.Image = Image.FromFile(FBReader.GetString(i))
                            Catch
                                TblPicControls.Image = Nothing
                            End Try
                        End If
                    Next
                End If

            Next

            'Mettre No Seq En Cours à jour.
            NoSeqEnCours = CInt(FBReader.GetValue(NB_ChampsFeuille))

            ' Shows a one-based position; for example, the third of ten rows gives "Enreg. 3 de
            ' 10" in the default text.
            Lbl_RecCnt.Text = ml_string(161, "Enreg. ") & (DataGridView1.SelectedRows.Item(0).Index + 1).ToString & ml_string(162, " de ") & DataGridView1.Rows.Count.ToString

        Else
            'Il ne reste aucun enregistrement fixer la feuille.
            For Each TblControls In Me.labels
                ' With no selection, the label's Tag must hold its numeric field index. Text
                ' labels are emptied and bool labels hidden, mirroring how a loaded record shows
                ' them.
                If TblControls.Name Like "Lbl_Feuille*" And sTypeChampsFeuille(CInt(TblControls.Tag)) <> "bool" Then
                    TblControls.Text = ""
                ElseIf TblControls.Name Like "Lbl_Feuille*" And sTypeChampsFeuille(CInt(TblControls.Tag)) = "bool" Then
                    TblControls.Visible = False
                End If
            Next
            'Mettre No Seq En Cours à jour.
            NoSeqEnCours = 0
            ' A NoSeqEnCours of 0 means no current record; ModifierEnreg and OK both refuse to act
            ' on it.
            Lbl_RecCnt.Text = ml_string(163, "Aucun")
        End If

        ' The expiry colouring only runs when a record is loaded.
        If NoSeqEnCours > 0 Then

            'Date dépassée, fond en rouge.
            Try
                ' A date strictly before today turns the label Tomato: yesterday's date is red,
                ' today's is not. Text that CDate cannot convert, such as an empty label, falls to
                ' the Catch and stays transparent.
                If Today > CDate(Lbl_Feuille26.Text) Then
                    Lbl_Feuille26.BackColor = System.Drawing.Color.Tomato
                Else
                    Lbl_Feuille26.BackColor = System.Drawing.Color.Transparent
                End If
            Catch ex As Exception
                Lbl_Feuille26.BackColor = System.Drawing.Color.Transparent
            End Try

            Try
                If Today > CDate(Lbl_Feuille24.Text) Then
                    Lbl_Feuille24.BackColor = System.Drawing.Color.Tomato
                Else
                    Lbl_Feuille24.BackColor = System.Drawing.Color.Transparent
                End If
            Catch ex As Exception
                Lbl_Feuille24.BackColor = System.Drawing.Color.Transparent
            End Try

        End If


        'Rafraichir les champs définis par UDF.
        Call RefreshLabelUDF()

        'Mettre à jour les contrôles reliés à l'UDF.
        Call UpdateCTLUDF()

        'Rafraîchissement des grilles.
        Select Case TabControl1.SelectedTab.Name

            ' Only the visible tab's grid is reloaded, keyed on NoSeqEnCours, which is 0 when no
            ' row is selected.
            Case "tpAccidents"
                Call RefreshDatagridAccidents(NoSeqEnCours, False, False, False, True, 0, 0)
                Call RefreshNoSeqAccidents()

            Case "tpVehiculesConduits"
                Call RefreshDatagridVehiculesConduits(NoSeqEnCours, False, False, False, True, 0, 0)
                Call RefreshNoSeqVehiculesConduits()

            Case "tpDocuments"
                Call RefreshDatagridFichiersConducteurs(NoSeqEnCours, False, False, False, True, 0, 0)
                Call RefreshNoSeqFichiersConducteurs()

        End Select
    End Sub
#End Region

#Region "RemplirTabl_sTablSelectedRows"
    '-----------------------------
    'SUB RemplirTabl_sTablSelectedRows
    '-----------------------------
    Public Sub RemplirTabl_sTablSelectedRows()
        ' Makes two passes over the grid: the first counts the selected rows to size the array,
        ' and the second fills it in grid order, not in the order the rows were clicked.
        Dim i As Integer
        Dim j As Integer

        NB_SelectedRowsEnCours = 0

        For i = 0 To DataGridView1.RowCount - 1
            If DataGridView1.Rows(i).Selected = True Then
                NB_SelectedRowsEnCours = NB_SelectedRowsEnCours + 1  'Stock le nombre de rangées sélectionnés.
            End If
        Next

        ' With no selection the second dimension gets upper bound -1, an empty array, so the
        ' delete loop that reads it does not run.
        ReDim sTablSelectedRows(1, NB_SelectedRowsEnCours - 1)

        j = 0

        For i = 0 To DataGridView1.RowCount - 1
            If DataGridView1.Rows(i).Selected = True Then
                ' Row 0 keeps the grid row index and row 1 the record's sequence number from
                ' column 7.
                sTablSelectedRows(0, j) = i  'Stock le No de rangée.
                sTablSelectedRows(1, j) = CInt(DataGridView1.Rows(i).Cells(7).Value)  'Stock le No sequentiel.
                j = j + 1
            End If
        Next
    End Sub
#End Region

#Region "DataGridView1_DoubleClick"
    ''' <summary>
    ''' In selection mode a double-click confirms the choice. Otherwise the clicked column's field
    ''' is placed in gChampsAModifier before editing.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If bAsFenetreSelection = True Then
            Call OK()
            Exit Sub
        End If

        gChampsAModifier = sChampsGrid(e.ColumnIndex)
        Call ModifierEnreg()
    End Sub
#End Region

#Region "DataGridView1_CellMouseUp"
    ''' <summary>
    ''' Mouse and keyboard navigation follow the same path: refresh the detail panel, then, once
    ''' loading is finished, call LanceImpression.
    ''' </summary>
    Private Sub DataGridView1_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseUp
        Call RefreshFeuille()

        'Imprimer le recu.
        If bFormLoadFini = True Then
            Call LanceImpression(False, True)
        End If
    End Sub
#End Region

#Region "DataGridView1_KeyUp"
    Private Sub DataGridView1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyUp
        Call RefreshFeuille()

        'Imprimer le recu.
        If bFormLoadFini = True Then
            Call LanceImpression(False, True)
        End If

    End Sub
#End Region

#Region "btnAjouter_Click"
    Public Sub btnModifier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModifier.Click
        Call ModifierEnreg()
    End Sub

    '-----------------------------
    'SUB btnAjouterEnreg_Click
    '-----------------------------
    Public Sub btnAjouter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAjouter.Click
        Call AjouterEnreg()
    End Sub

    ''' <summary>
    ''' Sets the shared sequence number to 0 and the action to gAjout before opening the dialog
    ''' modally.
    ''' </summary>
    Public Sub AjouterEnreg()

        'Si c'est une fenêtre de sélection, ne pas ajouter.
        If bAsFenetreSelection = True Then Exit Sub

        gNoSeqEnCours = 0
        gActionEnCours = gAjout
        Frm_PersonnelAjoutModif.ShowDialog()
    End Sub
#End Region

#Region "btnModifier_Click"
    '-----------------------------
    'SUB btnModifierEnreg_Click
    '-----------------------------
    Public Sub ModifierEnreg()
        'Si le bouton est grisé, ne rien faire
        If btnModifier.Enabled = False Then
            ' Double-clicks on the grid and on the labels also reach here, so a disabled Modify
            ' button blocks them too.
            Exit Sub
        End If

        ' Checks run in this order: button state, access level, then selection mode; only after
        ' all three pass is any state changed.
        If gPasSuppressionEtEditionPourCeNA = True Then
            MsgBox(ml_string(2703, "Votre niveau d'accès ne permet pas la modification."), MsgBoxStyle.Exclamation, "Vehicle Fleet Manager")
            Exit Sub
        End If

        'Si c'est une fenêtre de sélection, ne pas modifier.
        If bAsFenetreSelection = True Then Exit Sub

        ' Rebuilds sTablSelectedRows so the shared selection array matches the grid at the moment
        ' editing starts.
        RemplirTabl_sTablSelectedRows()

        gNoSeqEnCours = NoSeqEnCours
        gActionEnCours = gModif

        If gNoSeqEnCours > 0 Then
            ' bProvFrm_Personnel is True only while the modal dialog is open and is reset as soon
            ' as it returns.
            bProvFrm_Personnel = True
            Frm_PersonnelAjoutModif.ShowDialog()
            bProvFrm_Personnel = False
        End If

    End Sub
#End Region

#Region "btnSupprimer_Click"
    Private Sub btnSupprimer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSupprimer.Click
        Dim i As Integer
        Dim sReponse As String

        'Si c'est une fenêtre de sélection, ne pas supprimer.
        If bAsFenetreSelection = True Then Exit Sub

        If gPasSuppressionEtEditionPourCeNA = True Then
            MsgBox(ml_string(2702, "Votre niveau d'accès ne permet pas la suppression."), MsgBoxStyle.Exclamation, "Vehicle Fleet Manager")
            Exit Sub
        End If

        RemplirTabl_sTablSelectedRows()

        ' Confirmation is asked only when rows are selected. Yes falls through to the loop, while
        ' No or Cancel leaves everything untouched.
        If NB_SelectedRowsEnCours > 0 Then
            'Affiche message de confirmation de suppression.

            sReponse = ([Enum].GetName(GetType(MsgBoxResult), MsgBox(ml_string(164, "Êtes-vous certain de vouloir supprimer l'(les) enregistrement(s) en cours?"), MsgBoxStyle.YesNo))).ToString

            'N'a pas confirmé.
            Select Case sReponse
                ' Replies are compared by enum member name, so only the No and Cancel names stop
                ' the deletion.
                Case ([Enum].GetName(GetType(MsgBoxResult), MsgBoxResult.No)).ToString
                    Exit Sub
                Case ([Enum].GetName(GetType(MsgBoxResult), MsgBoxResult.Cancel)).ToString
                    Exit Sub
            End Select
        End If

        'Supprimer chaque rangée sélectionnée.
        For i = 0 To NB_SelectedRowsEnCours - 1

            'Vérifier chaque enregistrement pour savoir s'il contient des enregistrement dans d'autres tables.
            If VerifSiEnregPeutEtreSupprime("SELECT COUNT(veNoSeq) FROM Vehicules WHERE veNoConducteurs = " & sTablSelectedRows(1, i),
                                            sTablSelectedRows(1, i), "Conducteurs", "(UPPER(coNom) || ', ' || coPrenom)", "coNoSeq", ml_string(2449, "véhicule")) Then
                ' Each check must return True before the next one runs. The first table still
                ' referring to the driver stops that driver's deletion, and the loop goes on with
                ' the other selected rows. The expression gives the name shown as "NAME, First
                ' name".
                If VerifSiEnregPeutEtreSupprime("SELECT COUNT(acNoSeq) FROM Accidents WHERE acNoConducteur = " & sTablSelectedRows(1, i),
                                                sTablSelectedRows(1, i), "Conducteurs", "(UPPER(coNom) || ', ' || coPrenom)", "coNoSeq", ml_string(2450, "accident")) Then
                    If VerifSiEnregPeutEtreSupprime("SELECT COUNT(afNoSeq) FROM AutresFrais WHERE afNoConducteurs = " & sTablSelectedRows(1, i),
                                                    sTablSelectedRows(1, i), "Conducteurs", "(UPPER(coNom) || ', ' || coPrenom)", "coNoSeq", ml_string(2451, "autre frais")) Then
                        If VerifSiEnregPeutEtreSupprime("SELECT COUNT(entNoSeq) FROM Entretiens WHERE ENTNOTECHNICIEN = " & sTablSelectedRows(1, i),
                                                        sTablSelectedRows(1, i), "Conducteurs", "(UPPER(coNom) || ', ' || coPrenom)", "coNoSeq", ml_string(2452, "entretien")) Then
                            If VerifSiEnregPeutEtreSupprime("SELECT COUNT(peNoSeq) FROM PleinsEssence WHERE PENOCONDUCTEURS = " & sTablSelectedRows(1, i),
                                                            sTablSelectedRows(1, i), "Conducteurs", "(UPPER(coNom) || ', ' || coPrenom)", "coNoSeq", ml_string(2453, "plein d'essence")) Then
                                If VerifSiEnregPeutEtreSupprime("SELECT COUNT(vcNoSeq) FROM VehiculesConduits WHERE VCNOCONDUCTEUR = " & sTablSelectedRows(1, i),
                                                                sTablSelectedRows(1, i), "Conducteurs", "(UPPER(coNom) || ', ' || coPrenom)", "coNoSeq", ml_string(2454, "enregistrement d'utilisation de véhicule")) Then

                                    ' The main row is deleted first, then the driver's alerts of
                                    ' the two listed types, attached files and vehicle-usage rows
                                    ' are removed.
                                    ExecuteQuery("DELETE FROM " & sTableSeule & " WHERE " & sChampsRef & " = " & sTablSelectedRows(1, i))

                                    'Supprimer les alertes pour les examens de la SAAQ.
                                    ExecuteQuery("DELETE FROM Alertes WHERE alNoConducteur = " & sTablSelectedRows(1, i) & " AND (alTypeAlerte = 'EXAMSA' OR alTypeAlerte = 'PERMCO') AND ALPROVNOSEQ = " & sTablSelectedRows(1, i))

                                    'Supprimer document attaché de la fiche FichiersConducteurs au sequentiel supprimé.
                                    ExecuteQuery("DELETE FROM FichiersConducteurs WHERE fcNoConducteurs = " & sTablSelectedRows(1, i))

                                    'Supprimer les vehicules conduits reliés à ce conducteur.
                                    ExecuteQuery("DELETE FROM VehiculesConduits WHERE vcNoConducteur = " & sTablSelectedRows(1, i))
                                End If
                            End If
                        End If
                    End If
                End If
            End If

        Next

        ' When more than one row exists and a selection remains, the grid reloads at the first
        ' selected row's index; otherwise it reloads at position 0.
        If DataGridView1.RowCount > 1 AndAlso DataGridView1.SelectedRows.Count > 0 Then
            Call RefreshGrid(False, False, False, False, CInt(DataGridView1.SelectedRows.Item(0).Index), 0)  'Rafraichir le datagrid et garder position.
        Else
            Call RefreshGrid(False, False, False, False, 0, 0)  'Rafraichir le datagrid.
        End If

    End Sub
#End Region

#Region "Lbl_Feuille_DoubleClick"
    '-------------------------------------
    'Double click sur les Label Libelle.
    '-------------------------------------
    Private Sub Lbl_Feuille0_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lbl_Feuille0.DoubleClick
        ' The field index comes from characters 12 and 13 of the label name; for example,
        ' Lbl_Feuille13 gives "13" and so sChampsFeuille(13). Only labels 0 to 13 have such
        ' handlers.
        gChampsAModifier = sChampsFeuille(CInt(Mid(Lbl_Feuille0.Name, 12, 2)))
        Call ModifierEnreg()
    End Sub
    Private Sub Lbl_Feuille1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lbl_Feuille1.DoubleClick
        gChampsAModifier = sChampsFeuille(CInt(Mid(Lbl_Feuille1.Name, 12, 2)))
        Call ModifierEnreg()
    End Sub
    Private Sub Lbl_Feuille2_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lbl_Feuille2.DoubleClick
        gChampsAModifier = sChampsFeuille(CInt(Mid(Lbl_Feuille2.Name, 12, 2)))
        Call ModifierEnreg()
    End Sub
    Private Sub Lbl_Feuille3_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lbl_Feuille3.DoubleClick
        gChampsAModifier = sChampsFeuille(CInt(Mid(Lbl_Feuille3.Name, 12, 2)))
        Call ModifierEnreg()
    End Sub
    Private Sub Lbl_Feuille4_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lbl_Feuille4.DoubleClick
        gChampsAModifier = sChampsFeuille(CInt(Mid(Lbl_Feuille4.Name, 12, 2)))
        Call ModifierEnreg()
    End Sub
    Private Sub Lbl_Feuille5_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lbl_Feuille5.DoubleClick
        gChampsAModifier = sChampsFeuille(CInt(Mid(Lbl_Feuille5.Name, 12, 2)))
        Call ModifierEnreg()
    End Sub
    Private Sub Lbl_Feuille6_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lbl_Feuille6.DoubleClick
        gChampsAModifier = sChampsFeuille(CInt(Mid(Lbl_Feuille6.Name, 12, 2)))
        Call ModifierEnreg()
    End Sub
    Private Sub Lbl_Feuille7_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lbl_Feuille7.DoubleClick
        gChampsAModifier = sChampsFeuille(CInt(Mid(Lbl_Feuille7.Name, 12, 2)))
        Call ModifierEnreg()
    End Sub
    Private Sub Lbl_Feuille8_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lbl_Feuille8.DoubleClick
        gChampsAModifier = sChampsFeuille(CInt(Mid(Lbl_Feuille8.Name, 12, 2)))
        Call ModifierEnreg()
    End Sub
    Private Sub Lbl_Feuille9_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lbl_Feuille9.DoubleClick
        gChampsAModifier = sChampsFeuille(CInt(Mid(Lbl_Feuille9.Name, 12, 2)))
        Call ModifierEnreg()
    End Sub
    Private Sub Lbl_Feuille10_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lbl_Feuille10.DoubleClick
        gChampsAModifier = sChampsFeuille(CInt(Mid(Lbl_Feuille10.Name, 12, 2)))
        Call ModifierEnreg()
    End Sub
    Private Sub Lbl_Feuille11_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lbl_Feuille11.DoubleClick
        gChampsAModifier = sChampsFeuille(CInt(Mid(Lbl_Feuille11.Name, 12, 2)))
        Call ModifierEnreg()
    End Sub
    Private Sub Lbl_Feuille12_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lbl_Feuille12.DoubleClick
        gChampsAModifier = sChampsFeuille(CInt(Mid(Lbl_Feuille12.Name, 12, 2)))
        Call ModifierEnreg()
    End Sub
    Private Sub Lbl_Feuille13_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lbl_Feuille13.DoubleClick
        gChampsAModifier = sChampsFeuille(CInt(Mid(Lbl_Feuille13.Name, 12, 2)))
        Call ModifierEnreg()
    End Sub
#End Region

#Region "btnAnnuler_Click"
    ''' <summary>
    ''' Closes and disposes the form; disposing also detaches the language-change handler.
    ''' </summary>
    Private Sub btnAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnuler.Click
        Me.Close()
        Me.Dispose()
    End Sub
#End Region

#Region "Ml_UpdateControls"
    Private Sub ml_UpdateControls()
    End Sub
#End Region

#Region "New"
    Public Sub New()
        InitializeComponent()
        ' The handler is attached at construction and removed in the Disposed handler below, so
        ' the event no longer points at a closed form.
        AddHandler MlRuntime.MlRuntime.LanguageChanged, AddressOf ml_UpdateControls
    End Sub

    Private Sub Frm_Personnel_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        RemoveHandler MlRuntime.MlRuntime.LanguageChanged, AddressOf ml_UpdateControls
    End Sub
#End Region

#Region "btnQuitter_Click"
    Private Sub btnQuitter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuitter.Click
        Me.Close()
        Me.Dispose()
    End Sub
#End Region

#Region "OK"
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Call OK() 'Enregistrer et quitter.
    End Sub

    ''' <summary>
    ''' Hands the current record back through gNoConducteurSelEnCours and closes. With no record
    ''' (0), it warns and keeps the window open.
    ''' </summary>
    Public Sub OK()
        If NoSeqEnCours > 0 Then
            gNoConducteurSelEnCours = NoSeqEnCours
            Me.Close()
            Me.Dispose()
        Else
            MsgBox(ml_string(2368, "Vous devez sélectionner un conducteur!"), MsgBoxStyle.Exclamation, ml_string(571, "Attention"))
        End If
    End Sub
#End Region

#Region "Chk_Box_..._CheckStateChanged"
    ''' <summary>
    ''' Values are stored as 1 or 0 only while the form is visible, so settings applied during
    ''' loading do not overwrite the stored state.
    ''' </summary>
    Private Sub ChkBox_Conducteurs_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkBox_Conducteurs.CheckStateChanged
        'Stocker la valeur de la check box.
        If Me.Visible = True Then
            If ChkBox_Conducteurs.Checked = True Then
                g45FenetrePersonnelChkBox_Conducteurs = 1
            Else
                g45FenetrePersonnelChkBox_Conducteurs = 0
            End If
        End If
    End Sub

    Private Sub ChkBox_Techniciens_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkBox_Techniciens.CheckStateChanged
        'Stocker la valeur de la check box.
        If Me.Visible = True Then
            If ChkBox_Techniciens.Checked = True Then
                g46FenetrePersonnelChkBox_Techniciens = 1
            Else
                g46FenetrePersonnelChkBox_Techniciens = 0
            End If
        End If
    End Sub

    Private Sub ChkBox_Actifs_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkBox_Actifs.CheckStateChanged
        'Stocker la valeur de la check box.
        If Me.Visible = True Then
            If ChkBox_Actifs.Checked = True Then
                g47FenetrePersonnelChkBox_Actifs = 1
            Else
                g47FenetrePersonnelChkBox_Actifs = 0
            End If
        End If
    End Sub

    Private Sub ChkBox_Inactifs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkBox_Inactifs.CheckedChanged
    End Sub
#End Region

#Region "Frm_Personnel_ResizeEnd"
    '-----------------------------
    'SUB Frm_Personnel_ResizeEnd
    '-----------------------------
    Private Sub Frm_Personnel_ResizeEnd(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
    End Sub
#End Region

#Region "ChkBox_Clicked"
    ''' <summary>
    ''' Click is raised by user interaction, so a change of Checked made in code does not reload the
    ''' grid; each reload starts at position 0.
    ''' </summary>
    Private Sub ChkBox_Conducteurs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkBox_Conducteurs.Click
        'Rafraichir le datagrid.
        Call RefreshGrid(False, False, False, False, 0, 0)
    End Sub

    Private Sub ChkBox_Techniciens_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkBox_Techniciens.CheckedChanged
    End Sub

    Private Sub ChkBox_Techniciens_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkBox_Techniciens.Click
        'Rafraichir le datagrid.
        Call RefreshGrid(False, False, False, False, 0, 0)
    End Sub

    Private Sub ChkBox_Actifs_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkBox_Actifs.CheckedChanged
    End Sub

    Private Sub ChkBox_Actifs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkBox_Actifs.Click
        'Rafraichir le datagrid.
        Call RefreshGrid(False, False, False, False, 0, 0)
    End Sub

    Private Sub ChkBox_Inactifs_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkBox_Inactifs.CheckStateChanged
        'Stocker la valeur de la check box.
        If Me.Visible = True Then
            If ChkBox_Inactifs.Checked = True Then
                g48FenetrePersonnelChkBox_Inactifs = 1
            Else
                g48FenetrePersonnelChkBox_Inactifs = 0
            End If
        End If
    End Sub

    Private Sub ChkBox_Inactifs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkBox_Inactifs.Click
        'Rafraichir le datagrid.
        Call RefreshGrid(False, False, False, False, 0, 0)
    End Sub
#End Region

#Region "SplitContainer1_SplitterMoved"
    ''' <summary>
    ''' After loading, each splitter move stores the distance in the global and in entry 445 of
    ''' gTablFichier, then rewrites the whole configuration file with that array.
    ''' </summary>
    Private Sub SplitContainer1_SplitterMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles SplitContainer1.SplitterMoved
        'Stocker dans la variable la grandeur du splitter.
        If bFormLoadFini = True Then
            g445SplitContainerPersonnel_SplitterDistance = SplitContainer1.SplitterDistance
            gTablFichier(445) = g445SplitContainerPersonnel_SplitterDistance.ToString
            Call WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)
        End If
    End Sub
#End Region

End Class
