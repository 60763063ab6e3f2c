' Lists PleinsEssence records for every vehicle in a grid, filtered by five search text boxes and
' six combo boxes, and opens an add/edit dialog or deletes the selected rows. RetQueryGrid builds
' the SELECT around RetClauseWHERE. RefreshDatagridPleinsEssence binds the result, restores the
' sort, labels and formats the columns, and reselects rows, then hands off to
' RefreshNoSeqPleinsEssence, which reads the hidden NoSeq column and sets the button states.
' Column widths, column visibility, window size and window state live in shared globals that are
' mirrored into gTablFichier slots and written to the configuration file when they change. The
' VisibleChanged handler does the setup, and bFormLoadFini stops combo box changes from requerying
' until it ends.
Imports System.Data.OleDb

Public Class Frm_PleinsEssenceListeGlobale
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Number of selected rows recorded by RemplirTabl_sTablSelectedRowsPleinsEssence. It is the
    ''' loop bound both when selection is restored after a refresh and when rows are deleted.
    ''' </summary>
    Dim NB_SelectedRowsEnCoursPleinsEssence As Integer
    ''' <summary>
    ''' Index 0 of the first dimension holds grid row indexes and index 1 holds the matching peNoSeq
    ''' values; the second dimension has one entry per selected row, in grid order.
    ''' </summary>
    Dim sTablSelectedRowsPleinsEssence(,) As Integer
    ''' <summary>
    ''' peNoSeq of the first selected row, or 0 when nothing is selected; 0 disables the edit and
    ''' delete buttons and blocks ModifierPleinsEssence.
    ''' </summary>
    Public NoSeqEnCoursPleinsEssence As Long
    Public lNoVehicule As Long
    Public pNoSeqAPointer As Long
    Public NoSeqVehiculeEnCours As Long = 0


    Dim bDataBindingEnCours As Boolean = False

    Dim NB_SelectedRowsEnCours As Integer
    Dim sTablSelectedRows(,) As Integer
    ''' <summary>
    ''' False while VisibleChanged fills the combo boxes and after the form closes, True once setup
    ''' ends; SelectedIndexChanged requeries only when it is True.
    ''' </summary>
    Dim bFormLoadFini As Boolean = False
    Dim j As Integer
    ''' <summary>
    ''' Reader shared by every combo box fill; it is closed after each query so the next
    ''' LectureFBReader call can reuse it.
    ''' </summary>
    Dim FBReader As OleDbDataReader
    '**************
    'Nécessaires pour le traitement des touches Page Up, Down, Home, End, Insert, Delete.
    Public sTxt_Rech() As String
    ''' <summary>
    ''' Sizes sChampsRecherche, sTitreChampsRecherche, sTypeChampsRecherche, sMemChampsRecherche and
    ''' sTxt_Rech, and must match the five entries assigned in VisibleChanged.
    ''' </summary>
    Public Const NB_ChampsRecherche As Integer = 5
    ''' <summary>
    ''' Column expressions searched by the text boxes; VisibleChanged wraps each one in UPPER().
    ''' </summary>
    Dim sChampsRecherche() As String '**** A MODIFIER SELON LE NOMBRE DE ZONES DE TEXTE DE RECHERCHE
    Dim sTitreChampsRecherche() As String
    Dim sTypeChampsRecherche() As String

    ''' <summary>
    ''' Passed to FormKeyDown and FormKeyUp on every key event on the form.
    ''' </summary>
    Dim sMemChampsRecherche() As String

    '*****************************
    '
    '**************

    'Pour données stockées dans le code (hard code)
    Public NB_ComboBox As Integer = 6
    ''' <summary>
    ''' Column 0 is the table that feeds a combo box. Column 1 is the numeric suffix, kept as a
    ''' string, of the ComboBox_Rech control it feeds.
    ''' </summary>
    Public sTableComboBox(,) As String
    ''' <summary>
    ''' Column 0 is the select list, with the description first and the key second, because the fill
    ''' reads GetString(0) and GetValue(1). Column 1 is the same control suffix as in
    ''' sTableComboBox.
    ''' </summary>
    Public sChampsComboBox(,) As String
    '********

    Public sClauseGroupBy As String = ""
    '*******

    Public ComboBoxes As New System.Collections.Generic.List(Of ComboBox)
    ''' <summary>
    ''' Form-level loop variables used by For Each in FillListeControles and in the combo box fill.
    ''' </summary>
    Private Ctl As Control
    Private ComboBox As ComboBox

    ''' <summary>
    ''' Column order is fixed at 19 columns: the formatting code addresses them by index 0 to 18,
    ''' and index 18 (peNoSeq) becomes NoSeq. With peOdometre 1000, peOdometreFin 1500 and peQte 40,
    ''' DistParcourue is 500, Consommation is 500/40 = 12.5 and Consommation2 is 40*100/500 = 8.
    ''' When either odometer or the quantity is not positive, these three columns are NULL. The FROM
    ''' clause is appended outside the ml_string call.
    ''' </summary>
    Public Function RetQueryGrid() As String
        Dim sQuery As String

        '--------- PLEINS ESSENCE

        sQuery = MLString.ml_string(2380, "SELECT peDate, (veNumero2 || ' - ' || veFabricant || '/' || veModele || '/' || veAnneeFabrication || '/' || veImmatriculation) AS Vehicule,stvDescription, sdeDescription, gvCode, foNom, " & _
                                              " (coNumero || ' - ' || UPPER(coNom) || ', ' || coPrenom) AS NomConduteur, peQte, peCoutSelonQTE, peCout, peOdometre, peOdometreFin, " & _
                                              "(CASE WHEN peOdometreFin > 0 AND peOdometre> 0 THEN (peOdometreFin - peOdometre) ELSE NULL END) AS DistParcourue," & _
                                              "(CASE WHEN veLectureOdometreEn = 1 THEN 'Km' WHEN veLectureOdometreEn = 2 THEN 'Miles' WHEN veLectureOdometreEn = 3 THEN 'Hres' end) AS TypeOdometre," & _
                                              "(CASE WHEN peOdometreFin > 0 AND peOdometre > 0 AND peQte > 0 " & _
                                              "THEN (CASE WHEN peQte > 0 THEN (peOdometreFin - peOdometre)/peQte ELSE 0 END) ELSE NULL END) AS Consommation," & _
                                              "(CASE WHEN peOdometreFin > 0 AND peOdometre> 0 AND peQte > 0 " & _
                                              "THEN (CASE WHEN (peOdometreFin - peOdometre) > 0 THEN (peQte * 100) / (peOdometreFin - peOdometre) ELSE 0 END) ELSE NULL END) AS Consommation2," & _
                                              "peNoFacture, peNote, peNoSeq ") & _
                                              "FROM PleinsEssence JOIN Vehicules ON veNoSeq = peNoVehicule LEFT JOIN Conducteurs ON coNoSeq = peNoConducteurs LEFT JOIN Fournisseurs ON foNoSeq = peNoFournisseur LEFT JOIN SF_TypeVehicule ON stvNoSeq = VENOSF_TYPEVEHICULE LEFT JOIN SF_Departement ON sdeNoSeq = VENOSF_Departement LEFT JOIN GroupeVehicules ON gvNoSeq = VENOGROUPEVEHICULES "

        ' The filter sits between the joins and the ORDER BY. A column sort the user chose in the
        ' grid is reapplied over this order after binding.
        sQuery = sQuery & RetClauseWHERE() & " ORDER BY peDate DESC"

        Return sQuery

    End Function
    ''' <summary>
    ''' RetTexteRech collects the search texts from GroupBox1 into sTxt_Rech, and
    ''' RetClauseWHERESelonRech turns them into the base clause. Each combo box whose selected Value
    ''' is above 0 then adds an equality test. The "*" entry has Value 0 and adds nothing. For
    ''' example, a driver entry with Value 12 in ComboBox_Rech6 adds " AND peNoConducteurs = 12 ".
    ''' Each combo box must already hold a selected ValueDescriptionPair, which the VisibleChanged
    ''' fill ensures by selecting index 0.
    ''' </summary>
    Public Function RetClauseWHERE() As String
        Dim sQuery1 As String
        '***********
        'Construction de la requête SQL Selon les textes de recherche.
        RetTexteRech(Me, True, Me.GroupBox1)
        sQuery1 = RetClauseWHERESelonRech(sTxt_Rech, NB_ChampsRecherche, sChampsRecherche, sClauseGroupBy)

        Dim sAjoutType2, sAjoutNoType As String
        Dim sAjoutNoDepartement, sAjoutNoConducteur, sAjoutNoFournisseur As String
        Dim sAjoutProvEtat As String

        ' The suffixes map to filters: 3 is vehicle type, 4 is department, 5 is vehicle group, 6
        ' is driver, 7 is supplier and 8 is province/state. They match the suffixes in
        ' sTableComboBox.
        If CType(Me.ComboBox_Rech3.SelectedItem, ValueDescriptionPair).Value > 0 Then
            sAjoutType2 = " AND VENOSF_TYPEVEHICULE = " & CType(Me.ComboBox_Rech3.SelectedItem, ValueDescriptionPair).Value.ToString & " "
        Else
            sAjoutType2 = " "

        End If
        If CType(Me.ComboBox_Rech4.SelectedItem, ValueDescriptionPair).Value > 0 Then
            sAjoutNoDepartement = " AND VENOSF_Departement = " & CType(Me.ComboBox_Rech4.SelectedItem, ValueDescriptionPair).Value.ToString & " "
        Else
            sAjoutNoDepartement = " "

        End If
        If CType(Me.ComboBox_Rech5.SelectedItem, ValueDescriptionPair).Value > 0 Then
            ' sAjoutNoType holds the vehicle group filter, and sAjoutType2 holds the vehicle type
            ' filter.
            sAjoutNoType = " AND VENOGROUPEVEHICULES = " & CType(Me.ComboBox_Rech5.SelectedItem, ValueDescriptionPair).Value.ToString & " "
        Else
            sAjoutNoType = " "

        End If
        If CType(Me.ComboBox_Rech6.SelectedItem, ValueDescriptionPair).Value > 0 Then
            sAjoutNoConducteur = " AND peNoConducteurs = " & CType(Me.ComboBox_Rech6.SelectedItem, ValueDescriptionPair).Value.ToString & " "
        Else
            sAjoutNoConducteur = " "

        End If
        If CType(Me.ComboBox_Rech7.SelectedItem, ValueDescriptionPair).Value > 0 Then
            sAjoutNoFournisseur = " AND peNoFournisseur = " & CType(Me.ComboBox_Rech7.SelectedItem, ValueDescriptionPair).Value.ToString & " "
        Else
            sAjoutNoFournisseur = " "

        End If


        ' Province/state holds the key of SF_EtatProv (sepNoSeq), as the fill-up form saves it.
        If CType(Me.ComboBox_Rech8.SelectedItem, ValueDescriptionPair).Value > 0 Then
            sAjoutProvEtat = " AND peProvEtat = " & CType(Me.ComboBox_Rech8.SelectedItem, ValueDescriptionPair).Value.ToString & " "
        Else
            sAjoutProvEtat = " "

        End If


        ' Every piece starts with " AND " or is a single space, so they can be joined in any order
        ' after the base clause.
        sQuery1 = sQuery1 & sAjoutType2 & sAjoutNoDepartement & sAjoutNoType & sAjoutNoConducteur & sAjoutNoFournisseur & sAjoutProvEtat

        Return sQuery1

    End Function
    ''' <summary>
    ''' Three guards return early: a disabled edit button, an access level flag that forbids
    ''' editing, or no current row. Otherwise the selection is captured, so a refresh with
    ''' bPointeSurEnregModifie can reselect the same rows. The shared globals are set to the current
    ''' peNoSeq and gModif before the dialog opens modally.
    ''' </summary>
    Public Sub ModifierPleinsEssence()

        ' The double-click path goes through here as well, so it obeys the same button state that
        ' RefreshNoSeqPleinsEssence sets.
        If btnModifierPleinsEssence.Enabled = False Then
            Exit Sub
        End If

        If gPasSuppressionEtEditionPourCeNA = True Then
            MsgBox(MLString.ml_string(2703, "Votre niveau d'accès ne permet pas la modification."), MsgBoxStyle.Exclamation, "Vehicle Fleet Manager")
            Exit Sub
        End If

        If Me.NoSeqEnCoursPleinsEssence = 0 Then
            MsgBox(MLString.ml_string(2314, "Vous devez sélectionner un plein d'essence!"), MsgBoxStyle.Exclamation, MLString.ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        ''*************
        'Empêche d'autre instance de l'app. de modifier la valeur du no. seq.
        RemplirTabl_sTablSelectedRowsPleinsEssence()
        gNoSeqPleinsEssenceEnCours = NoSeqEnCoursPleinsEssence
        gActionPleinsEssenceEnCours = gModif 'Modification
        ''*************

        If gNoSeqPleinsEssenceEnCours > 0 Then
            ' bProvFrm_PleinsEssenceListeGlobale is True only while the modal dialog is open and
            ' is reset when ShowDialog returns.
            bProvFrm_PleinsEssenceListeGlobale = True
            Frm_PleinsEssenceAjoutModif.ShowDialog()
            bProvFrm_PleinsEssenceListeGlobale = False

        End If

    End Sub
    Private Sub DataGridViewPleinsEssence_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPleinsEssence.CellDoubleClick
        ' Name of the double-clicked column, stored globally before the edit dialog opens.
        gChampsAModifier = dgvPleinsEssence.Columns(e.ColumnIndex).Name
        ModifierPleinsEssence()
    End Sub
    Private Sub DataGridViewPleinsEssence_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvPleinsEssence.CellMouseUp
        ' Mouse and keyboard selection changes both refresh the current peNoSeq, the buttons and
        ' the record counter.
        RefreshNoSeqPleinsEssence()

    End Sub
    ''' <summary>
    ''' Visible columns 0 to 17 map to globals g358 to g375 and to gTablFichier slots 358 to 375
    ''' (index + 358); the hidden NoSeq column at index 18 is not stored. For example, widening
    ''' column 3 to 120 sets g361 and gTablFichier(361) to 120. The whole array is then written to
    ''' the configuration file on every change.
    ''' </summary>
    Private Sub dgvPleinsEssence_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles dgvPleinsEssence.ColumnWidthChanged

        Select Case e.Column.Index
            Case 0 : g358LargColonnePleinsEssenceGlobal0 = e.Column.Width : gTablFichier(358) = g358LargColonnePleinsEssenceGlobal0
            Case 1 : g359LargColonnePleinsEssenceGlobal1 = e.Column.Width : gTablFichier(359) = g359LargColonnePleinsEssenceGlobal1
            Case 2 : g360LargColonnePleinsEssenceGlobal2 = e.Column.Width : gTablFichier(360) = g360LargColonnePleinsEssenceGlobal2
            Case 3 : g361LargColonnePleinsEssenceGlobal3 = e.Column.Width : gTablFichier(361) = g361LargColonnePleinsEssenceGlobal3
            Case 4 : g362LargColonnePleinsEssenceGlobal4 = e.Column.Width : gTablFichier(362) = g362LargColonnePleinsEssenceGlobal4
            Case 5 : g363LargColonnePleinsEssenceGlobal5 = e.Column.Width : gTablFichier(363) = g363LargColonnePleinsEssenceGlobal5
            Case 6 : g364LargColonnePleinsEssenceGlobal6 = e.Column.Width : gTablFichier(364) = g364LargColonnePleinsEssenceGlobal6
            Case 7 : g365LargColonnePleinsEssenceGlobal7 = e.Column.Width : gTablFichier(365) = g365LargColonnePleinsEssenceGlobal7
            Case 8 : g366LargColonnePleinsEssenceGlobal8 = e.Column.Width : gTablFichier(366) = g366LargColonnePleinsEssenceGlobal8
            Case 9 : g367LargColonnePleinsEssenceGlobal9 = e.Column.Width : gTablFichier(367) = g367LargColonnePleinsEssenceGlobal9
            Case 10 : g368LargColonnePleinsEssenceGlobal10 = e.Column.Width : gTablFichier(368) = g368LargColonnePleinsEssenceGlobal10
            Case 11 : g369LargColonnePleinsEssenceGlobal11 = e.Column.Width : gTablFichier(369) = g369LargColonnePleinsEssenceGlobal11
            Case 12 : g370LargColonnePleinsEssenceGlobal12 = e.Column.Width : gTablFichier(370) = g370LargColonnePleinsEssenceGlobal12
            Case 13 : g371LargColonnePleinsEssenceGlobal13 = e.Column.Width : gTablFichier(371) = g371LargColonnePleinsEssenceGlobal13
            Case 14 : g372LargColonnePleinsEssenceGlobal14 = e.Column.Width : gTablFichier(372) = g372LargColonnePleinsEssenceGlobal14
            Case 15 : g373LargColonnePleinsEssenceGlobal15 = e.Column.Width : gTablFichier(373) = g373LargColonnePleinsEssenceGlobal15
            Case 16 : g374LargColonnePleinsEssenceGlobal16 = e.Column.Width : gTablFichier(374) = g374LargColonnePleinsEssenceGlobal16
            Case 17 : g375LargColonnePleinsEssenceGlobal17 = e.Column.Width : gTablFichier(375) = g375LargColonnePleinsEssenceGlobal17
        End Select

        WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)

    End Sub
    Private Sub DataGridViewPleinsEssence_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvPleinsEssence.KeyUp
        RefreshNoSeqPleinsEssence()
    End Sub

    ''' <summary>
    ''' When rows exist but none is selected, the first row is selected. The NoSeq of the first
    ''' entry in SelectedRows becomes the current record. Edit and delete are disabled when that
    ''' value is 0. They are enabled only when gNA_VE_PleinsEssence is 3; otherwise their state is
    ''' left unchanged. The record counter label is then updated.
    ''' </summary>
    Public Sub RefreshNoSeqPleinsEssence()

        'Si aucune ligne sélectionner, sélectionner la 1ière ligne.
        If dgvPleinsEssence.Rows.Count > 0 And dgvPleinsEssence.SelectedRows.Count = 0 Then
            dgvPleinsEssence.Rows(0).Selected = True
        End If


        If dgvPleinsEssence.SelectedRows.Count > 0 Then

            ' The lookup by "NoSeq" depends on column 18 having been renamed during formatting.
            NoSeqEnCoursPleinsEssence = dgvPleinsEssence.SelectedRows(0).Cells("NoSeq").Value
        Else
            NoSeqEnCoursPleinsEssence = 0
        End If

        If NoSeqEnCoursPleinsEssence = 0 Then
            btnSupprimerPleinsEssence.Enabled = False
            btnModifierPleinsEssence.Enabled = False

        Else

            If gNA_VE_PleinsEssence = 3 Then
                btnSupprimerPleinsEssence.Enabled = True
                btnModifierPleinsEssence.Enabled = True

            End If

        End If
        RefreshFeuille()
    End Sub
    ''' <summary>
    ''' Sets the shared sequence to 0 and the action to gAjout before showing the same dialog used
    ''' for editing; the grid is not refreshed here.
    ''' </summary>
    Public Sub AjouterPleinsEssence()
        '************** 08/10/2007
        'Empêche d'autre instance de l'app. de modifier la valeur du no. seq.
        gNoSeqPleinsEssenceEnCours = 0
        gActionPleinsEssenceEnCours = gAjout 'Ajout
        '*********

        bProvFrm_PleinsEssenceListeGlobale = True

        Frm_PleinsEssenceAjoutModif.ShowDialog()

        bProvFrm_PleinsEssenceListeGlobale = False
    End Sub
    'Sub 17-11-08
    Sub RefreshDatagridPleinsEssence(Optional ByVal bPointeSurEnregModifie As Boolean = False, Optional ByVal bPointeSurDernierEnreg As Boolean = False, Optional ByVal bPointeSurPremierEnreg As Boolean = False, Optional ByVal bMiseEnFormeVisuelle As Boolean = False, Optional ByVal NoRowAPointer As Integer = 0, Optional ByVal NoSeqAPointer As Integer = 0)
        Dim i As Integer
        Dim oTriColumn As DataGridViewColumn

        Dim sTriColonne As String = ""
        Dim oTriOrder As SortOrder

        ' Sort column and direction are read before rebinding, because a new DataSource discards
        ' them.
        oTriColumn = dgvPleinsEssence.SortedColumn
        oTriOrder = dgvPleinsEssence.SortOrder

        ' "1" means ascending, "2" descending, and "" means no sort to restore.
        If oTriOrder = SortOrder.Ascending Then
            sTriColonne = "1"

        ElseIf oTriOrder = SortOrder.Descending Then
            sTriColonne = "2"

        End If


        Dim dt As New DataTable
        FillDataGrid(dt, RetQueryGrid)
        With dgvPleinsEssence
            .DataSource = dt

            'remet le tri dans l'ordre il était précédemment
            If Not oTriColumn Is Nothing Then
                For i = 0 To .ColumnCount - 1
                    If .Columns(i).Name = oTriColumn.Name Then
                        oTriColumn = .Columns(i)
                        Exit For

                    End If
                Next

                If sTriColonne = "1" Then
                    .Sort(oTriColumn, System.ComponentModel.ListSortDirection.Ascending)

                ElseIf sTriColonne = "2" Then
                    .Sort(oTriColumn, System.ComponentModel.ListSortDirection.Descending)

                End If

            End If


            ' Headers, formats, widths and visibility are applied only when MiseEnFormeAAppliquer
            ' returns True; bMiseEnFormeVisuelle is passed to it.
            If MiseEnFormeAAppliquer(dgvPleinsEssence, bMiseEnFormeVisuelle) Then

                .Columns(0).HeaderText = MLString.ml_string(1617, "Date")
                .Columns(0).DefaultCellStyle.Format = "d"
                .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

                .Columns(1).HeaderText = MLString.ml_string(2239, "Véhicule (numéro/marque/modèle/année/plaque)")
                .Columns(2).HeaderText = MLString.ml_string(1469, "Type de véhicule")

                .Columns(3).HeaderText = MLString.ml_string(2384, "Departement")

                .Columns(4).HeaderText = MLString.ml_string(1466, "Groupe")
                .Columns(5).HeaderText = MLString.ml_string(1680, "Fournisseur")
                .Columns(6).HeaderText = MLString.ml_string(1399, "Conducteur")
                ' Quantity and unit cost headers include the volume unit name taken from
                ' gsUniteVolNom.
                .Columns(7).HeaderText = MLString.ml_string(2313, "Qté. (") & gsUniteVolNom & MLString.ml_string(2303, ")")
                .Columns(8).HeaderText = MLString.ml_string(2274, "Coût/") & gsUniteVolNom & ""

                .Columns(9).HeaderText = MLString.ml_string(1784, "Coût total")

                .Columns(10).HeaderText = MLString.ml_string(1872, "Odo. début")
                .Columns(11).HeaderText = MLString.ml_string(1871, "Odo. fin")
                .Columns(12).HeaderText = MLString.ml_string(1736, "Distance parcourue")
                .Columns(13).HeaderText = MLString.ml_string(2383, "Unité odo.")

                .Columns(14).HeaderText = MLString.ml_string(2382, "Consommation ((unité d'odo.)/") & gsUniteVolNom & MLString.ml_string(2303, ")")
                .Columns(15).HeaderText = MLString.ml_string(2308, "Consommation (") & gsUniteVolNom & MLString.ml_string(2381, "/100 (unité d'odo.))")
                .Columns(16).HeaderText = MLString.ml_string(2100, "# Ref.")
                .Columns(17).HeaderText = MLString.ml_string(1609, "Note")




                .Columns(0).DefaultCellStyle.Format = "d"
                .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

                .Columns(7).DefaultCellStyle.Format = "n2"
                .Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(7).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight


                ' Unit cost is shown as currency with four decimals; total cost (column 9) uses
                ' the default currency format.
                .Columns(8).DefaultCellStyle.Format = "c4"
                .Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(8).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight


                .Columns(9).DefaultCellStyle.Format = "c"
                .Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(9).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

                .Columns(10).DefaultCellStyle.Format = "n0"
                .Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(10).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

                .Columns(11).DefaultCellStyle.Format = "n0"
                .Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(11).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

                .Columns(12).DefaultCellStyle.Format = "n0"
                .Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(12).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight


                .Columns(14).DefaultCellStyle.Format = "n2"
                .Columns(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(14).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

                .Columns(15).DefaultCellStyle.Format = "n2"
                .Columns(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(15).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

                'Pour ne pas afficher le numéro de séquence.
                .Columns(18).Visible = False

                ' Every lookup by Cells("NoSeq") in this form depends on this rename.
                .Columns(18).Name = "NoSeq"

                ' Widths come from the same globals that ColumnWidthChanged saves. Assigning a
                ' different width raises that event, which stores the value back and rewrites the
                ' configuration file.
                .Columns(0).Width = g358LargColonnePleinsEssenceGlobal0
                .Columns(1).Width = g359LargColonnePleinsEssenceGlobal1
                .Columns(2).Width = g360LargColonnePleinsEssenceGlobal2
                .Columns(3).Width = g361LargColonnePleinsEssenceGlobal3
                .Columns(4).Width = g362LargColonnePleinsEssenceGlobal4
                .Columns(5).Width = g363LargColonnePleinsEssenceGlobal5
                .Columns(6).Width = g364LargColonnePleinsEssenceGlobal6
                .Columns(7).Width = g365LargColonnePleinsEssenceGlobal7
                .Columns(8).Width = g366LargColonnePleinsEssenceGlobal8
                .Columns(9).Width = g367LargColonnePleinsEssenceGlobal9
                .Columns(10).Width = g368LargColonnePleinsEssenceGlobal10
                .Columns(11).Width = g369LargColonnePleinsEssenceGlobal11
                .Columns(12).Width = g370LargColonnePleinsEssenceGlobal12
                .Columns(13).Width = g371LargColonnePleinsEssenceGlobal13
                .Columns(14).Width = g372LargColonnePleinsEssenceGlobal14
                .Columns(15).Width = g373LargColonnePleinsEssenceGlobal15
                .Columns(16).Width = g374LargColonnePleinsEssenceGlobal16
                .Columns(17).Width = g375LargColonnePleinsEssenceGlobal17

                ' Globals g340 to g357 switch columns 0 to 17 on or off; 0 hides a column and any
                ' other value shows it.
                If g340ColonnePleinsEssenceGlobal0 = 0 Then
                    .Columns(0).Visible = False
                Else
                    .Columns(0).Visible = True
                End If
                If g341ColonnePleinsEssenceGlobal1 = 0 Then
                    .Columns(1).Visible = False
                Else
                    .Columns(1).Visible = True
                End If
                If g342ColonnePleinsEssenceGlobal2 = 0 Then
                    .Columns(2).Visible = False
                Else
                    .Columns(2).Visible = True
                End If
                If g343ColonnePleinsEssenceGlobal3 = 0 Then
                    .Columns(3).Visible = False
                Else
                    .Columns(3).Visible = True
                End If
                If g344ColonnePleinsEssenceGlobal4 = 0 Then
                    .Columns(4).Visible = False
                Else
                    .Columns(4).Visible = True
                End If
                If g345ColonnePleinsEssenceGlobal5 = 0 Then
                    .Columns(5).Visible = False
                Else
                    .Columns(5).Visible = True
                End If
                If g346ColonnePleinsEssenceGlobal6 = 0 Then
                    .Columns(6).Visible = False
                Else
                    .Columns(6).Visible = True
                End If
                If g347ColonnePleinsEssenceGlobal7 = 0 Then
                    .Columns(7).Visible = False
                Else
                    .Columns(7).Visible = True
                End If
                If g348ColonnePleinsEssenceGlobal8 = 0 Then
                    .Columns(8).Visible = False
                Else
                    .Columns(8).Visible = True
                End If
                If g349ColonnePleinsEssenceGlobal9 = 0 Then
                    .Columns(9).Visible = False
                Else
                    .Columns(9).Visible = True
                End If
                If g350ColonnePleinsEssenceGlobal10 = 0 Then
                    .Columns(10).Visible = False
                Else
                    .Columns(10).Visible = True
                End If
                If g351ColonnePleinsEssenceGlobal11 = 0 Then
                    .Columns(11).Visible = False
                Else
                    .Columns(11).Visible = True
                End If
                If g352ColonnePleinsEssenceGlobal12 = 0 Then
                    .Columns(12).Visible = False
                Else
                    .Columns(12).Visible = True
                End If
                If g353ColonnePleinsEssenceGlobal13 = 0 Then
                    .Columns(13).Visible = False
                Else
                    .Columns(13).Visible = True
                End If
                If g354ColonnePleinsEssenceGlobal14 = 0 Then
                    .Columns(14).Visible = False
                Else
                    .Columns(14).Visible = True
                End If
                If g355ColonnePleinsEssenceGlobal15 = 0 Then
                    .Columns(15).Visible = False
                Else
                    .Columns(15).Visible = True
                End If
                If g356ColonnePleinsEssenceGlobal16 = 0 Then
                    .Columns(16).Visible = False
                Else
                    .Columns(16).Visible = True
                End If
                If g357ColonnePleinsEssenceGlobal17 = 0 Then
                    .Columns(17).Visible = False
                Else
                    .Columns(17).Visible = True
                End If

            End If

            .RefreshEdit()

            ' Rows are reselected by their stored grid row index, not by NoSeq, so the same
            ' positions are selected after the rebind.
            If bPointeSurEnregModifie = True Then
                .ClearSelection()

                For i = 0 To NB_SelectedRowsEnCoursPleinsEssence - 1

                    .Rows(sTablSelectedRowsPleinsEssence(0, i)).Selected = True

                Next

            End If

            If bPointeSurDernierEnreg = True Then
                .ClearSelection()

                If .Rows.Count > 0 Then
                    .Rows(.Rows.Count - 1).Selected = True

                End If
            End If

            ' Used after a deletion to put the selection on the first row.
            If bPointeSurPremierEnreg = True And .Rows.Count > 0 Then
                .ClearSelection()
                .Rows(0).Selected = True
            End If

            If NoRowAPointer > 0 And .RowCount > 0 Then
                .ClearSelection()

                If NoRowAPointer <= .RowCount - 1 Then
                    .Rows(NoRowAPointer).Selected = True
                Else
                    .Rows(.RowCount - 1).Selected = True
                End If
            End If

            ' Only the first row whose NoSeq matches is selected.
            If NoSeqAPointer > 0 And .RowCount > 0 Then
                .ClearSelection()

                For i = 0 To .Rows.Count - 1
                    If CInt(.Rows(i).Cells("NoSeq").Value) = NoSeqAPointer Then
                        .Rows(i).Selected = True
                        Exit For
                    End If
                Next
            End If

            ' 2011-04-20: Pointe au bon endroit.
            Try
                ' Scrolls so the selected row is the first row shown. With no selection,
                ' SelectedRows(0) throws and the exception is ignored.
                .FirstDisplayedScrollingRowIndex = .SelectedRows(0).Index
            Catch ex As Exception
            End Try

        End With

        ' Recomputes the current peNoSeq, the buttons and the counter from the new selection.
        RefreshNoSeqPleinsEssence()
    End Sub
    ''' <summary>
    ''' Two passes over the grid: the first counts selected rows, the second stores each row's index
    ''' and NoSeq. For example, with rows 2 and 5 selected and NoSeq values 40 and 17, the count is
    ''' 2 and the entries are (2, 40) and (5, 17), in grid order rather than click order.
    ''' </summary>
    Sub RemplirTabl_sTablSelectedRowsPleinsEssence()
        ' SUB  : 17-11-08,
        Dim i As Integer

        'Nécessaires pour le traitement des lignes sélectionnées
        NB_SelectedRowsEnCoursPleinsEssence = 0

        For i = 0 To Me.dgvPleinsEssence.RowCount - 1

            If Me.dgvPleinsEssence.Rows(i).Selected = True Then
                NB_SelectedRowsEnCoursPleinsEssence += 1
            End If
        Next


        ' With no selection the second dimension has upper bound -1, which means zero entries.
        ReDim sTablSelectedRowsPleinsEssence(1, NB_SelectedRowsEnCoursPleinsEssence - 1)

        Dim X As Integer = 0
        For i = 0 To Me.dgvPleinsEssence.RowCount - 1
            If Me.dgvPleinsEssence.Rows(i).Selected = True Then
                sTablSelectedRowsPleinsEssence(0, X) = i
                sTablSelectedRowsPleinsEssence(1, X) = CType(Me.dgvPleinsEssence.Rows(i).Cells("NoSeq").Value, Integer)
                X += 1
            End If
        Next

    End Sub
    ''' <summary>
    ''' Shows a 1-based position and the total row count. For example, SelectedRows(0).Index 4 in a
    ''' 30-row grid reads "5" and "30" joined by the localized texts.
    ''' </summary>
    Public Sub RefreshFeuille()
        ' SUB  : 17-11-08,

        If dgvPleinsEssence.SelectedRows.Count > 0 Then
            Lbl_RecCnt.Text = MLString.ml_string(161, "Enreg. ") & (dgvPleinsEssence.SelectedRows(0).Index + 1).ToString & MLString.ml_string(162, " de ") & (dgvPleinsEssence.Rows.Count).ToString
        Else
            Lbl_RecCnt.Text = MLString.ml_string(163, "Aucun")
        End If

    End Sub

    Private Sub Frm_ProgrammePleinsEssence_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        bFormLoadFini = False

    End Sub


    ''' <summary>
    ''' Saves the size returned by TailleNormale(Me) and the maximized state (1 when maximized,
    ''' otherwise 0) into slots 376 to 378, then writes the configuration file. VisibleChanged reads
    ''' these three values back.
    ''' </summary>
    Private Sub Frm_ProgrammePleinsEssence_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        g376LargFenetrePleinsEssenceGlobal = TailleNormale(Me).Width
        g377HautFenetrePleinsEssenceGlobal = TailleNormale(Me).Height



        If Me.WindowState = FormWindowState.Maximized Then
            g378EtatFenetrePleinsEssenceGlobal = 1
        Else
            g378EtatFenetrePleinsEssenceGlobal = 0

        End If


        gTablFichier(378) = g378EtatFenetrePleinsEssenceGlobal

        gTablFichier(376) = g376LargFenetrePleinsEssenceGlobal
        gTablFichier(377) = g377HautFenetrePleinsEssenceGlobal


        WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)

    End Sub

    ''' <summary>
    ''' Rebuilds ComboBoxes from the direct children of the form and of GroupBox1 whose names match
    ''' "ComboBox*". Clearing first keeps a second VisibleChanged from adding duplicates.
    ''' </summary>
    Sub FillListeControles()

        ComboBoxes.Clear()
        For Each Ctl In Me.Controls
            If TypeOf Ctl Is ComboBox And Ctl.Name Like "ComboBox*" Then
                ComboBoxes.Add(Ctl)
            End If
        Next

        For Each Ctl In Me.GroupBox1.Controls
            If TypeOf Ctl Is ComboBox And Ctl.Name Like "ComboBox*" Then
                ComboBoxes.Add(Ctl)
            End If
        Next

    End Sub

    Private Sub FrmLst_Gabarit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Forwards key handling with the search field count and memory array. On KeyUp, the grid
        ' is reloaded only when FormKeyUp returns True.
        FormKeyDown(Me.Controls, NB_ChampsRecherche, sMemChampsRecherche)
    End Sub

    Private Sub FrmLst_Gabarit_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If FormKeyUp(Me.Controls, NB_ChampsRecherche, sMemChampsRecherche) Then
            RefreshDatagridPleinsEssence()
        End If
    End Sub
    ''' <summary>
    ''' Does the form setup each time the form becomes visible and returns at once when it is
    ''' hidden. It sizes the arrays, restores the window size and state, fills the filter combo
    ''' boxes, sets the search columns, loads the grid with formatting, and applies the access level
    ''' to the buttons.
    ''' </summary>
    Private Sub Frm_EntretiesEffectuesListeGlobale_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Not Me.Visible Then Exit Sub 'Fait suite à l'utilisation de Visible = False dans le Form Load.

        Me.Cursor = Cursors.WaitCursor
        ''*********


        bFormLoadFini = False

        Dim i As Integer
        Dim sQuery As String
        sQuery = ""

        '***********
        'Pour une gestion dynamique des formes.
        ReDim sChampsRecherche(NB_ChampsRecherche - 1)
        ReDim sTitreChampsRecherche(NB_ChampsRecherche - 1)
        ReDim sTypeChampsRecherche(NB_ChampsRecherche - 1)
        '********************
        ReDim sMemChampsRecherche(NB_ChampsRecherche - 1) '** 2007-08-01.
        ReDim sTxt_Rech(NB_ChampsRecherche - 1)


        ReDim sTableComboBox(NB_ComboBox - 1, 1)
        ReDim sChampsComboBox(NB_ComboBox - 1, 1)

        'Pour que la taille de la forme ne charge pas au maximum de l'écran à l'ouverture.
        If g376LargFenetrePleinsEssenceGlobal > 0 Then Me.Width = g376LargFenetrePleinsEssenceGlobal
        If g377HautFenetrePleinsEssenceGlobal > 0 Then Me.Height = g377HautFenetrePleinsEssenceGlobal


        If g378EtatFenetrePleinsEssenceGlobal = 1 Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
        End If

        ' Must run before the fill loop, which only looks at controls held in ComboBoxes.
        FillListeControles() ''SUB

        ''************
        If NB_ComboBox > 0 Then
            ' Each table row is paired by its suffix with the select list of the same index in
            ' sChampsComboBox.
            sTableComboBox(0, 0) = "SF_TYPEVEHICULE"
            sTableComboBox(0, 1) = "3"

            sTableComboBox(1, 0) = "SF_DEPARTEMENT"
            sTableComboBox(1, 1) = "4"

            sTableComboBox(2, 0) = "GROUPEVEHICULES"
            sTableComboBox(2, 1) = "5"

            sTableComboBox(3, 0) = "Conducteurs"
            sTableComboBox(3, 1) = "6"

            sTableComboBox(4, 0) = "Fournisseurs"
            sTableComboBox(4, 1) = "7"

            sTableComboBox(5, 0) = "SF_EtatProv"
            sTableComboBox(5, 1) = "8"

            sChampsComboBox(0, 0) = "stvDescription, stvNoSeq"
            sChampsComboBox(0, 1) = "3"

            sChampsComboBox(1, 0) = "sdeDescription, sdeNoSeq"
            sChampsComboBox(1, 1) = "4"

            sChampsComboBox(2, 0) = "gvCode, gvNoSeq"
            sChampsComboBox(2, 1) = "5"

            sChampsComboBox(3, 0) = "(coNumero || ' - ' || UPPER(coNom) || ', ' || coPrenom) AS NomComplet, coNoSeq"
            sChampsComboBox(3, 1) = "6"

            sChampsComboBox(4, 0) = "foNom, foNoSeq"
            sChampsComboBox(4, 1) = "7"

            sChampsComboBox(5, 0) = "sepDescription, sepNoSeq"
            sChampsComboBox(5, 1) = "8"

            ' For each suffix from 3 to 8, the combo box with that name is found and emptied. The
            ' matching select list and table are located and sorted by AjoutOrderByComboBox. A "*"
            ' entry with Value 0 is added first, then one entry per row. Index 0 is selected so
            ' RetClauseWHERE always finds a pair; bFormLoadFini is still False, so this selection
            ' does not trigger a requery.
            For i = 3 To 8
                For Each ComboBox In ComboBoxes
                    If ComboBox.Name = "ComboBox_Rech" & i.ToString Then
                        ComboBox.Items.Clear()
                        For j = 0 To NB_ComboBox - 1
                            ' Compares the string suffix with the Integer loop counter through
                            ' VB's implicit conversion, so "3" equals 3.
                            If sChampsComboBox(j, 1) = i Then
                                sQuery = "SELECT " & sChampsComboBox(j, 0) & " FROM " & sTableComboBox(j, 0)

                                sQuery = sQuery & AjoutOrderByComboBox(sTableComboBox(j, 0))
                                Exit For
                            End If
                        Next j

                        '***********
                        ComboBox.Items.Add(New ValueDescriptionPair(0, "*"))
                        LectureFBReader(FBReader, sQuery, Nothing)
                        Do While FBReader.Read()
                            ' The key comes from column 1 and the text from column 0, matching the
                            ' order in sChampsComboBox.
                            ComboBox.Items.Add(New ValueDescriptionPair( _
                                   FBReader.GetValue(1), _
                                   FBReader.GetString(0)))

                        Loop
                        FBReader.Close()

                        If ComboBox.Items.Count > 0 Then ComboBox.SelectedIndex = 0
                    End If
                Next ComboBox

            Next i

        End If

        '***********
        'Pour une gestion dynamique des formes.
        sChampsRecherche(0) = "veNumero2"
        sChampsRecherche(1) = "VEFABRICANT"
        sChampsRecherche(2) = "veModele"
        sChampsRecherche(3) = "veImmatriculation"
        sChampsRecherche(4) = "peVille"

        For i = 0 To NB_ChampsRecherche - 1 'NE PAS CHANGER
            ' Each column becomes UPPER(column), so the search is matched against the uppercased
            ' value.
            sChampsRecherche(i) = "UPPER(" & sChampsRecherche(i) & ")"
        Next

        sTypeChampsRecherche(0) = "texte"
        sTypeChampsRecherche(1) = "texte"
        sTypeChampsRecherche(2) = "texte"
        sTypeChampsRecherche(3) = "texte"
        sTypeChampsRecherche(4) = "texte"

        ''****************

        RefreshDatagridPleinsEssence(, , , True)
        ''********
        If gNA_VE_PleinsEssence = 2 Then
            Me.btnAjouterPleinsEssence.Enabled = False
            Me.btnModifierPleinsEssence.Enabled = False
            Me.btnSupprimerPleinsEssence.Enabled = False

        ElseIf gNA_VE_PleinsEssence = 3 Then
            Me.btnAjouterPleinsEssence.Enabled = True

        End If
        bFormLoadFini = True

        Me.Cursor = Cursors.Default

    End Sub
    Private Sub btnQuitter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuitter.Click
        Me.Close()
        Me.Dispose()

    End Sub
    Private Sub btnAjouterPleinsEssence_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAjouterPleinsEssence.Click


        AjouterPleinsEssence()


    End Sub
    Private Sub btnModifierPleinsEssence_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModifierPleinsEssence.Click


        ModifierPleinsEssence()


    End Sub
    ''' <summary>
    ''' After the access check, the selection is captured and the user confirms when rows are
    ''' selected. For each selected NoSeq, the vehicle is read before the row is deleted. A vehicle
    ''' and one of its NoSeq values are recorded whenever the vehicle differs from the last one
    ''' recorded. Each recorded vehicle then gets UpdateAjoutReleveOdo and UpdateAlertes. For
    ''' example, NoSeq 40 and 41 on vehicle 7 and NoSeq 52 on vehicle 9 give the entries (7, 40) and
    ''' (9, 52).
    ''' </summary>
    Private Sub btnSupprimerPleinsEssence_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSupprimerPleinsEssence.Click
        Dim sResult As String
        Dim sTablIDRech(,) As String

        Dim reader As OleDb.OleDbDataReader = Nothing
        Dim i As Integer

        Dim lNoRech As Long, lPrecNoVehicule As Long = 0, lNoVehicule As Long = 0

        If gPasSuppressionEtEditionPourCeNA = True Then
            MsgBox(MLString.ml_string(2702, "Votre niveau d'accès ne permet pas la suppression."), MsgBoxStyle.Exclamation, "Vehicle Fleet Manager")
            Exit Sub
        End If

        '*************

        RemplirTabl_sTablSelectedRowsPleinsEssence()
        ' One row more than the selection count, so at least one entry stays unset and ends the
        ' second loop.
        ReDim sTablIDRech(NB_SelectedRowsEnCoursPleinsEssence, 1)
        If NB_SelectedRowsEnCoursPleinsEssence > 0 Then

            ' The MsgBox result is turned into its enum name and compared with the names of No and
            ' Cancel; any other answer goes on to delete.
            sResult = MsgBox(MLString.ml_string(164, "Êtes-vous certain de vouloir supprimer l'(les) enregistrement(s) en cours?"), vbYesNo, "Vehicle " & _
                                   "Fleet Manager").ToString()

            Select Case sResult

                Case MsgBoxResult.No.ToString()
                    Exit Sub

                Case MsgBoxResult.Cancel.ToString()
                    Exit Sub

            End Select

        End If


        For i = 0 To NB_SelectedRowsEnCoursPleinsEssence - 1


            ' The vehicle must be read before the DELETE, because the row is gone afterwards.
            LectureFBReader(reader, "SELECT peNoVehicule FROM PleinsEssence WHERE peNoSeq = " & sTablSelectedRowsPleinsEssence(1, i), Nothing)
            reader.Read()


            ' Compares only with the previously recorded vehicle, which starts at 0.
            If lNoVehicule <> reader.GetValue(0) Then 'Si changement de véhicule
                sTablIDRech(lNoRech, 0) = reader.GetValue(0)
                sTablIDRech(lNoRech, 1) = sTablSelectedRowsPleinsEssence(1, i)
                lNoVehicule = reader.GetValue(0)
                lNoRech += 1
            End If

            reader.Close()

            ExecuteQuery("DELETE FROM PleinsEssence WHERE peNoSeq = " & sTablSelectedRowsPleinsEssence(1, i))

        Next i


        For i = 0 To sTablIDRech.GetUpperBound(0)
            ' Unset entries are Nothing, which VB treats as equal to an empty string.
            If sTablIDRech(i, 0) = "" Then
                Exit For
            End If

            UpdateAjoutReleveOdo(3, "PE", sTablIDRech(i, 1), Nothing, Nothing, sTablIDRech(i, 0))
            UpdateAlertes(sTablIDRech(i, 0), 0, True, False, True)
        Next i

        ' Reloads the grid and points the selection at the first row.
        RefreshDatagridPleinsEssence(, , True)
        RefreshNoSeqPleinsEssence()

    End Sub
    ''' <summary>
    ''' One handler for all six filter combo boxes; it reloads the grid only after setup has
    ''' finished.
    ''' </summary>
    Private Sub ComboBox_Rech3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_Rech3.SelectedIndexChanged, ComboBox_Rech4.SelectedIndexChanged, ComboBox_Rech5.SelectedIndexChanged, ComboBox_Rech6.SelectedIndexChanged, ComboBox_Rech7.SelectedIndexChanged, ComboBox_Rech8.SelectedIndexChanged

        If bFormLoadFini Then
            RefreshDatagridPleinsEssence()
        End If

    End Sub
    ''' <summary>
    ''' After the column dialog closes, the selection is captured and the grid is rebuilt with
    ''' formatting, so the new visibility settings apply and the same rows are reselected.
    ''' </summary>
    Private Sub AffichercacherDesColonnesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AffichercacherDesColonnesToolStripMenuItem.Click
        Frm_GestionColonnesPleinsEssenceListeGlobale.ShowDialog()
        RemplirTabl_sTablSelectedRowsPleinsEssence()
        RefreshDatagridPleinsEssence(True, , , True)
        RefreshNoSeqPleinsEssence()
    End Sub
    ''' <summary>
    ''' Right mouse presses on the grid are passed to dgvRightClickSel along with the grid.
    ''' </summary>
    Private Sub DataGridView1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvPleinsEssence.MouseDown
        dgvRightClickSel(sender, e, Me.dgvPleinsEssence)
    End Sub

    Private Sub dgvPleinsEssence_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPleinsEssence.CellContentClick

    End Sub

    Private Sub Frm_PleinsEssenceListeGlobale_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
