' Shows maintenance jobs (Entretiens) for every vehicle in an upper grid, and the cost lines
' (DetailEntretiens) of the selected job in a lower grid. The text search fields and five filter
' combos feed RetClauseWHERE, which RetQueryGrid appends to a fixed SELECT.
' RefreshDatagridEntretien loads that query, restores the sort and selection, then calls
' RefreshNoSeqEntretien, the detail grid refresh for the selected job, and
' RefreshNoSeqDetailEntretien, in that order. The detail grid always follows
' NoSeqEnCoursEntretien, so that value must be refreshed before the detail grid is reloaded. Add
' and edit actions set shared globals and then open modal editors, and column widths and window
' geometry are written to config.cfg each time they change.
Imports VehicleFleetManager.Module1

Public Class Frm_EntretiensEffectuesListeGlobale

#Region "Variables d'instance"


    'Gestion de la selection dans le Grid des entretiens
    Private NB_SelectedRowsEnCoursEntretien As Integer
    ''' <summary>
    ''' Two rows by N columns: element (0,k) holds the k-th selected grid row index and (1,k) holds
    ''' its NoSeq. Deletion reads row 1, and reselection after a refresh reads row 0.
    ''' </summary>
    Private sTablSelectedRowsEntretien(,) As Integer  'Contient le numero de ligne du DataGridView et le NoSeq du Relevé d'Entretien
    ''' <summary>
    ''' Holds 0 when no job is selected. That value turns off the job buttons and makes add/edit of
    ''' a detail show the "select a job" message.
    ''' </summary>
    Public NoSeqEnCoursEntretien As Integer

    'Gestion de la selection dans le Grid des DetailEntretiens
    Private NB_SelectedRowsEnCoursDetailEntretien As Integer
    Private sTablSelectedRowsDetailEntretien(,) As Integer  'Contient le numero de ligne du DataGridView et le NoSeq du détail d'Entretien
    ''' <summary>
    ''' NoSeq of the selected cost line, or 0 when the lower grid is empty. ModifierDetailEntretien
    ''' opens the editor only when it is above 0.
    ''' </summary>
    Public NoSeqEnCoursDetailEntretien As Integer

    Public lNoVehicule As Long

    Public pNoSeqAPointer As Long
    Public NoSeqVehiculeEnCours As Long = 0
    Private bDataBindingEnCours As Boolean = False

    Private NB_SelectedRowsEnCours As Integer
    Private sTablSelectedRows(,) As Integer  'Contient le numero de ligne du DataGridView et le NoSeq du releve

    ''' <summary>
    ''' Stays False while the combos are being filled in VisibleChanged, so setting their
    ''' SelectedIndex does not start one grid refresh per combo. It becomes True only at the end of
    ''' that setup.
    ''' </summary>
    Private bFormLoadFini As Boolean = False
    Private j As Integer

    ''' <summary>
    ''' Reader shared by the combo-filling loop. LectureFBReader opens it once for each filter
    ''' combo.
    ''' </summary>
    Private FBReader As OleDb.OleDbDataReader

    ''' <summary>
    ''' Filled by RetTexteRech from the search fields in GroupBox1, then passed to
    ''' RetClauseWHERESelonRech. It is sized to NB_ChampsRecherche on each display.
    ''' </summary>
    Public sTxt_Rech() As String  'Mémorise la chaine de recherche, petit ou grand format
    ''' <summary>
    ''' Five combos, ComboBox_Rech3 to ComboBox_Rech7, which is one row of sTableComboBox and
    ''' sChampsComboBox per combo.
    ''' </summary>
    Public NB_ComboBox As Integer = 5 'Mémorise le nombre de ComboBox dans la recherche
    ''' <summary>
    ''' Column 0 holds the source table and column 1 holds the number X of the ComboBox_RechX it
    ''' feeds, kept as text.
    ''' </summary>
    Public sTableComboBox(,) As String 'Contient les champs affichés pour chaque ComboBox de la recherche
    ''' <summary>
    ''' Column 0 holds the SELECT list, with the display text first and the key second, matching the
    ''' reader's GetString(0)/GetValue(1). Column 1 holds the combo number X.
    ''' </summary>
    Public sChampsComboBox(,) As String 'Description des champs qui alimentent les ComboBox de rech.

    ''' <summary>
    ''' Matches the six entries set in sChampsRecherche (indices 0 to 5). The arrays are sized from
    ''' this constant.
    ''' </summary>
    Public Const NB_ChampsRecherche = 6
    Private sChampsRecherche() As String
    Private sTitreChampsRecherche() As String
    Private sTypeChampsRecherche() As String
    ''' <summary>
    ''' Passed to both FormKeyDown and FormKeyUp. The Boolean returned by FormKeyUp decides whether
    ''' the grid is requeried.
    ''' </summary>
    Private sMemChampsRecherche() As String
    ''' <summary>
    ''' Passed as is to RetClauseWHERESelonRech. Nothing in this form sets it, so it stays empty.
    ''' </summary>
    Public sClauseGroupBy As String = "" ' Pour le datagrid
    'Gestion des recherches
    Public ComboBoxes As New Generic.List(Of ComboBox) 'Contient la liste de tous les ComboBox du formulaire
    ''' <summary>
    ''' Class-level loop variables, reused by the For Each loops in FillListeControles and
    ''' VisibleChanged.
    ''' </summary>
    Private Ctl As Control
    Private ComboBox As ComboBox

#End Region

    Public Function RetQueryGrid() As String
        ' The SELECT yields 14 columns in a fixed order. Index 13 (entNoSeq) is later hidden and
        ' renamed NoSeq, and column k's width and visibility come from globals 314+k and 301+k.
        ' CASE returns 'N/D' when the technician or supplier number is 0. The LEFT JOINs keep jobs
        ' that have no matching technician, supplier, type, department or group.
        Dim sQuery As String
        ' Attention: L'ordre des champs dans le SELECT est important car on l'utilise pour
        'masquer certaines colonnes et c'est la position relative de la colonne qui est
        'sauvegardée lorsqu'on masque des colonnes.
        sQuery = ml_string(2263, "SELECT entDate, (veNumero2 || ' - ' || veFabricant || '/' || veModele || '/' || veAnneeFabrication || '/' || veImmatriculation) AS Vehicule," & _
                "stvDescription, sdeDescription, gvCode, (CASE WHEN entNoTechnicien = 0 THEN 'N/D' ELSE coNumero || ' - ' || UPPER(coNom) || ', ' || coPrenom END), " & _
                "(CASE WHEN entNoFournisseur = 0 THEN 'N/D' ELSE foNom END), entDescription," & _
                "(SELECT SUM(deCoutUn * deQte) FROM DetailEntretiens WHERE deLieAUnWorkOrder = 0 AND deLieAUnePanne = 0 AND deNoEntretien = entNoSeq), entNoFacture, entOdometre," & _
                "(CASE WHEN veLectureOdometreEn = 1 THEN 'Km' WHEN veLectureOdometreEn = 2 THEN 'Miles' WHEN veLectureOdometreEn = 3 THEN 'Hres' end) AS TypeOdometre, entNote, entNoSeq ") & _
        "FROM Entretiens JOIN Vehicules ON veNoSeq = entNoVehicule LEFT JOIN Conducteurs ON coNoSeq = entNoTechnicien LEFT JOIN " & _
        "Fournisseurs ON foNoSeq = entNoFournisseur LEFT JOIN SF_TypeVehicule ON stvNoSeq = VENOSF_TYPEVEHICULE LEFT JOIN SF_Departement ON sdeNoSeq = VENOSF_Departement LEFT JOIN GroupeVehicules ON gvNoSeq = VENOGROUPEVEHICULES "
        RetQueryGrid = sQuery & RetClauseWHERE() & " ORDER BY entDate DESC"
    End Function

    ''' <summary>
    ''' Works in three steps: RetTexteRech collects the search text, RetClauseWHERESelonRech turns
    ''' it into the base clause, and one " AND ..." piece is then appended for each filter combo
    ''' whose selected value is above 0. Value 0 is the "*" item added first in VisibleChanged and
    ''' means no filter. Example: type combo on value 4 and all others on "*" give base &amp; " AND
    ''' VENOSF_TYPEVEHICULE = 4 " followed by four single spaces.
    ''' </summary>
    Public Function RetClauseWHERE() As String
        RetTexteRech(Me, True, GroupBox1)
        RetClauseWHERE = RetClauseWHERESelonRech(sTxt_Rech, NB_ChampsRecherche, sChampsRecherche, sClauseGroupBy)
        Dim sClauseTypeVehicule As String
        Dim sClauseDepartement As String
        Dim sClauseGroupe As String
        Dim sClauseTechnicien As String
        Dim sClauseEntreprise As String

        ' Requires each filter combo to hold a selected ValueDescriptionPair. VisibleChanged makes
        ' sure of this by selecting index 0 after filling.
        If CInt(CType(ComboBox_Rech3.SelectedItem, ValueDescriptionPair).Value) > 0 Then
            sClauseTypeVehicule = " AND VENOSF_TYPEVEHICULE = " & CType(ComboBox_Rech3.SelectedItem, ValueDescriptionPair).Value.ToString & " "
        Else : sClauseTypeVehicule = " "
        End If
        If CInt(CType(ComboBox_Rech4.SelectedItem, ValueDescriptionPair).Value) > 0 Then
            sClauseDepartement = " AND VENOSF_Departement = " & CType(ComboBox_Rech4.SelectedItem, ValueDescriptionPair).Value.ToString & " "
        Else : sClauseDepartement = " "
        End If
        If CInt(CType(ComboBox_Rech5.SelectedItem, ValueDescriptionPair).Value) > 0 Then
            sClauseGroupe = " AND VENOGROUPEVEHICULES = " & CType(ComboBox_Rech5.SelectedItem, ValueDescriptionPair).Value.ToString & " "
        Else : sClauseGroupe = " "
        End If
        ' The technician list comes from Conducteurs filtered on coIsTechnicien = 1, so its keys
        ' are compared with entNoTechnicien.
        If CInt(CType(ComboBox_Rech6.SelectedItem, ValueDescriptionPair).Value) > 0 Then
            sClauseTechnicien = " AND entNoTechnicien = " & CType(ComboBox_Rech6.SelectedItem, ValueDescriptionPair).Value.ToString & " "
        Else : sClauseTechnicien = " "
        End If
        If CInt(CType(ComboBox_Rech7.SelectedItem, ValueDescriptionPair).Value) > 0 Then
            sClauseEntreprise = " AND entNoFournisseur = " & CType(ComboBox_Rech7.SelectedItem, ValueDescriptionPair).Value.ToString & " "
        Else : sClauseEntreprise = " "
        End If
        ' The pieces are added in a fixed order (type, department, group, technician, supplier),
        ' and each starts with AND.
        RetClauseWHERE = RetClauseWHERE & sClauseTypeVehicule & sClauseDepartement & sClauseGroupe & sClauseTechnicien & sClauseEntreprise
    End Function

    ''' <summary>
    ''' Sets gNoSeqEntretienEnCours and gActionEntretienEnCours = gModif for
    ''' Frm_EntretienAjoutModif. It also raises bProvFrm_EntretiensEffectuesListeGlobale only while
    ''' that modal dialog is open.
    ''' </summary>
    Public Sub ModifierEntretien()

        ' Checking the button state makes a double-click obey the same selection and access rules
        ' that RefreshNoSeqEntretien applied to the button.
        If btnModifierEntretien.Enabled = False Then Exit Sub

        If gPasSuppressionEtEditionPourCeNA Then
            MsgBox(ml_string(2703, "Votre niveau d'accès ne permet pas la modification."), MsgBoxStyle.Exclamation, "Vehicle Fleet Manager")
            Exit Sub
        End If

        If NoSeqEnCoursEntretien = 0 Then
            MsgBox(ml_string(2254, "Vous devez sélectionner un entretien!"), MsgBoxStyle.Exclamation, ml_string(1747, "Attention!")).ToString()
        Else
            ' Captures the selected row positions before the editor opens. Later refreshes with
            ' bPointeSurEnregModifie True reselect those positions.
            RemplirTabl_sTablSelectedRowsEntretien()
            gNoSeqEntretienEnCours = NoSeqEnCoursEntretien
            gActionEntretienEnCours = gModif
            If gNoSeqEntretienEnCours > 0 Then
                bProvFrm_EntretiensEffectuesListeGlobale = True
                Frm_EntretienAjoutModif.ShowDialog()
                bProvFrm_EntretiensEffectuesListeGlobale = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Stores the double-clicked column's name in gChampsAModifier, then runs the same path as the
    ''' edit button.
    ''' </summary>
    Private Sub DataGridViewEntretiens_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvEntretiens.CellDoubleClick
        gChampsAModifier = dgvEntretiens.Columns(e.ColumnIndex).Name
        ModifierEntretien()
    End Sub

    ''' <summary>
    ''' Order matters here. The first call sets NoSeqEnCoursEntretien, the second reloads the detail
    ''' grid for that job (with formatting, 5th argument True), and the third picks up the detail
    ''' selection.
    ''' </summary>
    Private Sub DataGridViewEntretiens_CellMouseUp(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvEntretiens.CellMouseUp
        RefreshNoSeqEntretien()
        RefreshDatagridDetailEntretien(NoSeqEnCoursEntretien, False, False, False, True, 0, 0)
        RefreshNoSeqDetailEntretien()
    End Sub

    ''' <summary>
    ''' Column index k is stored in global g(314+k) and in slot 314+k of gTablFichier, then the
    ''' whole file is rewritten. Example: dragging column 5 to 180 px sets g319 and
    ''' gTablFichier(319) = "180". Setting Width in code also raises this event, so the formatting
    ''' pass writes the file as well. Column 13 has no case and only causes the write.
    ''' </summary>
    Private Sub dgvEntretiens_ColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs) Handles dgvEntretiens.ColumnWidthChanged
        Select Case e.Column.Index
            Case 0
                g314LargColonneEntretiensGlobal0 = e.Column.Width
                gTablFichier(314) = g314LargColonneEntretiensGlobal0.ToString
            Case 1
                g315LargColonneEntretiensGlobal1 = e.Column.Width
                gTablFichier(315) = g315LargColonneEntretiensGlobal1.ToString
            Case 2
                g316LargColonneEntretiensGlobal2 = e.Column.Width
                gTablFichier(316) = g316LargColonneEntretiensGlobal2.ToString
            Case 3
                g317LargColonneEntretiensGlobal3 = e.Column.Width
                gTablFichier(317) = g317LargColonneEntretiensGlobal3.ToString
            Case 4
                g318LargColonneEntretiensGlobal4 = e.Column.Width
                gTablFichier(318) = g318LargColonneEntretiensGlobal4.ToString
            Case 5
                g319LargColonneEntretiensGlobal5 = e.Column.Width
                gTablFichier(319) = g319LargColonneEntretiensGlobal5.ToString
            Case 6
                g320LargColonneEntretiensGlobal6 = e.Column.Width
                gTablFichier(320) = g320LargColonneEntretiensGlobal6.ToString
            Case 7
                g321LargColonneEntretiensGlobal7 = e.Column.Width
                gTablFichier(321) = g321LargColonneEntretiensGlobal7.ToString
            Case 8
                g322LargColonneEntretiensGlobal8 = e.Column.Width
                gTablFichier(322) = g322LargColonneEntretiensGlobal8.ToString
            Case 9
                g323LargColonneEntretiensGlobal9 = e.Column.Width
                gTablFichier(323) = g323LargColonneEntretiensGlobal9.ToString
            Case 10
                g324LargColonneEntretiensGlobal10 = e.Column.Width
                gTablFichier(324) = g324LargColonneEntretiensGlobal10.ToString
            Case 11
                g325LargColonneEntretiensGlobal11 = e.Column.Width
                gTablFichier(325) = g325LargColonneEntretiensGlobal11.ToString
            Case 12
                g326LargColonneEntretiensGlobal12 = e.Column.Width
                gTablFichier(326) = g326LargColonneEntretiensGlobal12.ToString
        End Select
        WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)
    End Sub

    ''' <summary>
    ''' Keyboard navigation runs the same three-step resync as mouse-up, so the lower grid follows
    ''' arrow-key moves.
    ''' </summary>
    Private Sub DataGridViewEntretiens_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dgvEntretiens.KeyUp
        RefreshNoSeqEntretien()
        RefreshDatagridDetailEntretien(NoSeqEnCoursEntretien, False, False, False, True, 0, 0)
        RefreshNoSeqDetailEntretien()
    End Sub

    ''' <summary>
    ''' When rows exist but none is selected, row 0 is selected first, so a non-empty grid always
    ''' yields a NoSeq. A NoSeq of 0 disables the delete, edit and add-detail buttons. A nonzero
    ''' NoSeq enables them only when gNA_VE_EntretiensEffectues is 3; for any other value they keep
    ''' whatever state they had.
    ''' </summary>
    Public Sub RefreshNoSeqEntretien()
        If dgvEntretiens.Rows.Count > 0 And dgvEntretiens.SelectedRows.Count = 0 Then
            dgvEntretiens.Rows(0).Selected = True
        End If
        If dgvEntretiens.SelectedRows.Count > 0 Then
            ' The "NoSeq" name exists only after the formatting block renamed column 13. After a
            ' rebind that rebuilt the columns, that block must run before this lookup.
            NoSeqEnCoursEntretien = CInt(dgvEntretiens.SelectedRows(0).Cells("NoSeq").Value)
        Else
            NoSeqEnCoursEntretien = 0
        End If
        If NoSeqEnCoursEntretien = 0 Then
            btnSupprimerEntretien.Enabled = False
            btnModifierEntretien.Enabled = False
            btnAjouterDetailEntretien.Enabled = False
        Else
            If gNA_VE_EntretiensEffectues = 3 Then
                btnSupprimerEntretien.Enabled = True
                btnModifierEntretien.Enabled = True
                btnAjouterDetailEntretien.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' A NoSeq of 0 together with gAjout tells Frm_EntretienAjoutModif to create a new job instead
    ''' of loading one.
    ''' </summary>
    Public Sub AjouterEntretien()
        gNoSeqEntretienEnCours = 0
        gActionEntretienEnCours = gAjout
        bProvFrm_EntretiensEffectuesListeGlobale = True
        Frm_EntretienAjoutModif.ShowDialog()
        bProvFrm_EntretiensEffectuesListeGlobale = False
    End Sub

    ''' <summary>
    ''' Reloads the job grid and then chooses the selection. The options are applied in this order:
    ''' stored positions, last row, first row, row index, NoSeq. Each one clears the selection
    ''' first, so a later option that fires wins. At the end, the job and detail selections are
    ''' resynced.
    ''' </summary>
    Public Sub RefreshDatagridEntretien(Optional ByVal bPointeSurEnregModifie As Boolean = False, Optional ByVal bPointeSurDernierEnreg As Boolean = False, Optional ByVal bPointeSurPremierEnreg As Boolean = False, Optional ByVal bMiseEnFormeVisuelle As Boolean = False, Optional ByVal NoRowAPointer As Integer = 0, Optional ByVal NoSeqAPointer As Integer = 0)
        Dim iNum As Integer
        Dim dgvColumn As DataGridViewColumn
        Dim j As Integer
        Dim sSens As SortOrder

        ' Variables pour garder le tri au rafraichissement du datagrid
        Dim sTri As String = ""
        ' The sort column and direction are read before DataSource is replaced, because rebinding
        ' drops the user's sort.
        dgvColumn = dgvEntretiens.SortedColumn
        sSens = dgvEntretiens.SortOrder
        If sSens = SortOrder.Ascending Then
            sTri = "1"
        ElseIf sSens = SortOrder.Descending Then
            sTri = "2"
        End If

        'Rafraichir le grid
        Dim dt As New DataTable
        FillDataGrid(dt, RetQueryGrid())
        With dgvEntretiens
            .DataSource = dt

            ' Remettre le tri
            If Not dgvColumn Is Nothing Then
                ' Looks up the column by name in the new binding, because the saved object belongs
                ' to the old column set.
                For j = 0 To .ColumnCount - 1
                    If .Columns(j).Name = dgvColumn.Name Then
                        dgvColumn = .Columns(j)
                        Exit For
                    End If
                Next
                ' When the grid had no user sort, sTri stays "" and the ORDER BY of RetQueryGrid
                ' stands.
                If sTri = "1" Then
                    .Sort(dgvColumn, ComponentModel.ListSortDirection.Ascending)
                ElseIf sTri = "2" Then
                    .Sort(dgvColumn, ComponentModel.ListSortDirection.Descending)
                End If
            End If

            ' Header texts, formats, widths and visibility are applied when bMiseEnFormeVisuelle is
            ' True, and whenever a new DataSource rebuilt the columns (Mono). Widths come from
            ' globals 314 to 326 and visibility from 301 to 313, where 0 hides the column.
            If MiseEnFormeAAppliquer(dgvEntretiens, bMiseEnFormeVisuelle) Then
                'LISTE D'ENTRETIEN 301-327
                .Columns(0).HeaderText = ml_string(1617, "Date") 'entDate
                ' "d" is the current culture's short date, "c" its currency, and "n0" a number
                ' with group separators and no decimals.
                .Columns(0).DefaultCellStyle.Format = "d"
                .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(1).HeaderText = ml_string(2239, "Véhicule (numéro/marque/modèle/année/plaque)")
                .Columns(2).HeaderText = ml_string(1469, "Type de véhicule") 'stvDescription
                .Columns(3).HeaderText = ml_string(2265, "Département") 'sdeDescription
                .Columns(4).HeaderText = ml_string(1466, "Groupe") 'gvCode
                .Columns(5).HeaderText = ml_string(1616, "Technicien en charge") 'coNom
                .Columns(6).HeaderText = ml_string(1615, "Entreprise en charge") 'foNom
                .Columns(7).HeaderText = ml_string(1870, "Entretien effectué") 'entDescription
                .Columns(8).HeaderText = ml_string(1613, "Coût")
                .Columns(8).DefaultCellStyle.Format = "c"
                .Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(8).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(9).HeaderText = ml_string(2100, "# Ref.") 'entNoFacture
                .Columns(10).HeaderText = ml_string(1611, "Odomètre") 'entOdometre
                .Columns(10).DefaultCellStyle.Format = "n0"
                .Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(10).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                ' The odometer unit column (Km/Miles/Hres) is left without a header.
                .Columns(11).HeaderText = "" 'TypeOdometre
                .Columns(12).HeaderText = ml_string(1609, "Note") 'entNote
                '301-327/Entretiens 300 +   Global
                .Columns(0).Width = g314LargColonneEntretiensGlobal0
                .Columns(1).Width = g315LargColonneEntretiensGlobal1
                .Columns(2).Width = g316LargColonneEntretiensGlobal2
                .Columns(3).Width = g317LargColonneEntretiensGlobal3
                .Columns(4).Width = g318LargColonneEntretiensGlobal4
                .Columns(5).Width = g319LargColonneEntretiensGlobal5
                .Columns(6).Width = g320LargColonneEntretiensGlobal6
                .Columns(7).Width = g321LargColonneEntretiensGlobal7
                .Columns(8).Width = g322LargColonneEntretiensGlobal8
                .Columns(9).Width = g323LargColonneEntretiensGlobal9
                .Columns(10).Width = g324LargColonneEntretiensGlobal10
                .Columns(11).Width = g325LargColonneEntretiensGlobal11
                .Columns(12).Width = g326LargColonneEntretiensGlobal12
                If g301ColonneEntretiensGlobal0 = 0 Then
                    .Columns(0).Visible = False
                Else : .Columns(0).Visible = True
                End If
                If g302ColonneEntretiensGlobal1 = 0 Then
                    .Columns(1).Visible = False
                Else : .Columns(1).Visible = True
                End If
                If g303ColonneEntretiensGlobal2 = 0 Then
                    .Columns(2).Visible = False
                Else : .Columns(2).Visible = True
                End If
                If g304ColonneEntretiensGlobal3 = 0 Then
                    .Columns(3).Visible = False
                Else : .Columns(3).Visible = True
                End If
                If g305ColonneEntretiensGlobal4 = 0 Then
                    .Columns(4).Visible = False
                Else : .Columns(4).Visible = True
                End If
                If g306ColonneEntretiensGlobal5 = 0 Then
                    .Columns(5).Visible = False
                Else : .Columns(5).Visible = True
                End If
                If g307ColonneEntretiensGlobal6 = 0 Then
                    .Columns(6).Visible = False
                Else : .Columns(6).Visible = True
                End If
                If g308ColonneEntretiensGlobal7 = 0 Then
                    .Columns(7).Visible = False
                Else : .Columns(7).Visible = True
                End If
                If g309ColonneEntretiensGlobal8 = 0 Then
                    .Columns(8).Visible = False
                Else : .Columns(8).Visible = True
                End If
                If g310ColonneEntretiensGlobal9 = 0 Then
                    .Columns(9).Visible = False
                Else : .Columns(9).Visible = True
                End If
                If g311ColonneEntretiensGlobal10 = 0 Then
                    .Columns(10).Visible = False
                Else : .Columns(10).Visible = True
                End If
                If g312ColonneEntretiensGlobal11 = 0 Then
                    .Columns(11).Visible = False
                Else : .Columns(11).Visible = True
                End If
                If g313ColonneEntretiensGlobal12 = 0 Then
                    .Columns(12).Visible = False
                Else : .Columns(12).Visible = True
                End If
                ' Column 13 (entNoSeq) is hidden and named NoSeq. RefreshNoSeqEntretien,
                ' RemplirTabl_sTablSelectedRowsEntretien and the NoSeqAPointer search all find it
                ' by that name.
                .Columns(13).Visible = False
                .Columns(13).Name = "NoSeq"

            End If

            .RefreshEdit()

            ' Positions are reused as captured, so after an insert or a re-sort they select
            ' whichever record now sits there. Indices at or past the new row count are skipped.
            If bPointeSurEnregModifie Then
                .ClearSelection()
                For iNum = 0 To NB_SelectedRowsEnCoursEntretien - 1
                    If CInt(sTablSelectedRowsEntretien(0, iNum)) < .Rows.Count Then .Rows(sTablSelectedRowsEntretien(0, iNum)).Selected = True
                Next
            End If
            If bPointeSurDernierEnreg Then
                .ClearSelection()
                If .Rows.Count > 0 Then
                    .Rows(.Rows.Count - 1).Selected = True
                End If
            End If
            If bPointeSurPremierEnreg And .Rows.Count > 0 Then
                .ClearSelection()
                .Rows(0).Selected = True
            End If
            ' NoRowAPointer is clamped to the last row. For example, 10 with 7 rows selects row 6.
            ' A value of 0 is ignored, so row 0 is reached through bPointeSurPremierEnreg instead.
            If NoRowAPointer > 0 And .RowCount > 0 Then
                .ClearSelection()
                If NoRowAPointer <= .RowCount - 1 Then
                    .Rows(NoRowAPointer).Selected = True
                Else
                    .Rows(.RowCount - 1).Selected = True
                End If
            End If
            ' Linear search on the hidden NoSeq. When nothing matches, the selection stays empty
            ' and RefreshNoSeqEntretien then falls back to row 0.
            If NoSeqAPointer > 0 And .RowCount > 0 Then
                .ClearSelection()
                For j = 0 To .Rows.Count - 1
                    If CInt(.Rows(j).Cells("NoSeq").Value) = NoSeqAPointer Then
                        .Rows(j).Selected = True
                        Exit For
                    End If
                Next
            End If
            ' When no row is selected (empty grid), SelectedRows(0) throws. The exception is
            ' swallowed and the scroll position is left unchanged.
            Try
                .FirstDisplayedScrollingRowIndex = .SelectedRows(0).Index
            Catch ex As Exception
            End Try
        End With

        ' The detail grid is reloaded with formatting on and with no selection option, so its
        ' first row ends up selected.
        RefreshNoSeqEntretien()
        RefreshDatagridDetailEntretien(NoSeqEnCoursEntretien, False, False, False, True, 0, 0)
        RefreshNoSeqDetailEntretien()

    End Sub

    ''' <summary>
    ''' Uses two passes over the rows: the first counts the selected rows, then the array is resized
    ''' to (1, count-1), and the second fills it. Example: rows 2 and 5 selected with NoSeq 40 and
    ''' 17 give (0,0)=2, (1,0)=40, (0,1)=5, (1,1)=17. With nothing selected, the second dimension
    ''' has length 0 and both loops that read it do nothing.
    ''' </summary>
    Public Sub RemplirTabl_sTablSelectedRowsEntretien()
        Dim i As Integer
        Dim j As Integer

        NB_SelectedRowsEnCoursEntretien = 0
        For i = 0 To dgvEntretiens.RowCount - 1
            If dgvEntretiens.Rows(i).Selected = True Then
                NB_SelectedRowsEnCoursEntretien = NB_SelectedRowsEnCoursEntretien + 1
            End If
        Next
        ReDim sTablSelectedRowsEntretien(1, NB_SelectedRowsEnCoursEntretien - 1)

        j = 0
        For i = 0 To dgvEntretiens.RowCount - 1
            If dgvEntretiens.Rows(i).Selected = True Then
                sTablSelectedRowsEntretien(0, j) = i
                sTablSelectedRowsEntretien(1, j) = CInt(dgvEntretiens.Rows(i).Cells("NoSeq").Value)
                j = j + 1
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same pattern as the job grid: records the clicked column name, then goes through the guarded
    ''' edit path.
    ''' </summary>
    Private Sub DataGridViewDetailEntretiens_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDetailEntretiens.CellDoubleClick
        gChampsAModifier = dgvDetailEntretiens.Columns(e.ColumnIndex).Name
        ModifierDetailEntretien()
    End Sub

    Private Sub DataGridViewDetailEntretiens_CellMouseUp(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvDetailEntretiens.CellMouseUp
        RefreshNoSeqDetailEntretien()
    End Sub

    ''' <summary>
    ''' Detail column k goes to global g(335+k) and slot 335+k. Hidden column 5 has no case, but the
    ''' file is still rewritten.
    ''' </summary>
    Private Sub dgvDetailEntretiens_ColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs) Handles dgvDetailEntretiens.ColumnWidthChanged
        Select Case e.Column.Index
            Case 0
                g335LargColonneDetailEntretiensGlobal0 = e.Column.Width
                gTablFichier(335) = g335LargColonneDetailEntretiensGlobal0.ToString
            Case 1
                g336LargColonneDetailEntretiensGlobal1 = e.Column.Width
                gTablFichier(336) = g336LargColonneDetailEntretiensGlobal1.ToString
            Case 2
                g337LargColonneDetailEntretiensGlobal2 = e.Column.Width
                gTablFichier(337) = g337LargColonneDetailEntretiensGlobal2.ToString
            Case 3
                g338LargColonneDetailEntretiensGlobal3 = e.Column.Width
                gTablFichier(338) = g338LargColonneDetailEntretiensGlobal3.ToString
            Case 4
                g339LargColonneDetailEntretiensGlobal4 = e.Column.Width
                gTablFichier(339) = g339LargColonneDetailEntretiensGlobal4.ToString
        End Select
        WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)
    End Sub

    Private Sub DataGridViewDetailEntretiens_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dgvDetailEntretiens.KeyUp
        RefreshNoSeqDetailEntretien()
    End Sub

    ''' <summary>
    ''' Same rules as RefreshNoSeqEntretien for the lower grid, except that the add-detail button is
    ''' left alone. Its state follows the job selection instead.
    ''' </summary>
    Public Sub RefreshNoSeqDetailEntretien()
        If dgvDetailEntretiens.Rows.Count > 0 And dgvDetailEntretiens.SelectedRows.Count = 0 Then
            dgvDetailEntretiens.Rows(0).Selected = True
        End If
        If dgvDetailEntretiens.SelectedRows.Count > 0 Then
            NoSeqEnCoursDetailEntretien = CInt(dgvDetailEntretiens.SelectedRows(0).Cells("NoSeq").Value)
        Else
            NoSeqEnCoursDetailEntretien = 0
        End If
        If NoSeqEnCoursDetailEntretien = 0 Then
            btnSupprimerDetailEntretien.Enabled = False
            btnModifierDetailEntretien.Enabled = False
        Else
            If gNA_VE_EntretiensEffectues = 3 Then
                btnSupprimerDetailEntretien.Enabled = True
                btnModifierDetailEntretien.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Needs a selected job. gNoSeqDetailEntretienEnCours = 0 with gAjout asks
    ''' Frm_DetailEntretienAjoutModif for a new line.
    ''' </summary>
    Public Sub AjouterDetailEntretien()
        If NoSeqEnCoursEntretien = 0 Then
            MsgBox(ml_string(2254, "Vous devez sélectionner un entretien!"), MsgBoxStyle.Exclamation, ml_string(1747, "Attention!")).ToString()
        Else
            gNoSeqDetailEntretienEnCours = 0
            gActionDetailEntretienEnCours = gAjout
            bProvFrm_EntretiensEffectuesListeGlobale = True
            Frm_DetailEntretienAjoutModif.ShowDialog()
            bProvFrm_EntretiensEffectuesListeGlobale = False
        End If
    End Sub

    ''' <summary>
    ''' The selection guard tests the job, not the line. A job with no detail lines still gets past
    ''' it, and the later gNoSeqDetailEntretienEnCours &gt; 0 test keeps the editor closed.
    ''' </summary>
    Public Sub ModifierDetailEntretien()
        If btnModifierDetailEntretien.Enabled = False Then Exit Sub

        If gPasSuppressionEtEditionPourCeNA Then
            MsgBox(ml_string(2703, "Votre niveau d'accès ne permet pas la modification."), MsgBoxStyle.Exclamation, "Vehicle Fleet Manager")
            Exit Sub
        End If

        If NoSeqEnCoursEntretien = 0 Then
            MsgBox(ml_string(2254, "Vous devez sélectionner un entretien!"), MsgBoxStyle.Exclamation, ml_string(1747, "Attention!")).ToString()
        Else
            ' Captures the positions of the selected lines before editing, so a later refresh with
            ' bPointeSurEnregModifie can reselect them.
            RemplirTabl_sTablSelectedRowsDetailEntretien()
            gNoSeqDetailEntretienEnCours = NoSeqEnCoursDetailEntretien
            gActionDetailEntretienEnCours = gModif
            If gNoSeqDetailEntretienEnCours > 0 Then
                bProvFrm_EntretiensEffectuesListeGlobale = True
                Frm_DetailEntretienAjoutModif.ShowDialog()
                bProvFrm_EntretiensEffectuesListeGlobale = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lists the cost lines of job NoEntretien, leaving out lines tied to a work order or a
    ''' breakdown. deTypeFrais 1 to 4 sets the type label. The description comes from the part for
    ''' types 1 and 4, from the technician for type 2, and from deDescrAutres otherwise. CoutTot =
    ''' deQte*deCoutUn, so 2.5 × 40 gives 100. A deTypeFrais outside 1 to 4 leaves TypeFrais NULL.
    ''' </summary>
    Public Sub RefreshDatagridDetailEntretien(ByVal NoEntretien As Integer, Optional ByVal bPointeSurEnregModifie As Boolean = False, Optional ByVal bPointeSurDernierEnreg As Boolean = False, Optional ByVal bPointeSurPremierEnreg As Boolean = False, Optional ByVal bMiseEnFormeVisuelle As Boolean = False, Optional ByVal NoRowAPointer As Integer = 0, Optional ByVal NoSeqAPointer As Integer = 0)
        Dim iNum As Integer
        Dim dgvColumn As DataGridViewColumn
        Dim j As Integer
        Dim sSens As SortOrder

        ' Variables pour garder le tri au rafraichissement du datagrid
        Dim sTri As String = ""
        ' Same sort save-and-restore as the job grid, because rebinding for another job drops the
        ' sort.
        dgvColumn = dgvDetailEntretiens.SortedColumn
        sSens = dgvDetailEntretiens.SortOrder
        If sSens = SortOrder.Ascending Then
            sTri = "1"
        ElseIf sSens = SortOrder.Descending Then
            sTri = "2"
        End If

        'Rafraichir le grid
        Dim dt As New DataTable
        FillDataGrid(dt, ml_string(2439, "SELECT (CASE WHEN deTypeFrais = 1 THEN 'Pièce' WHEN deTypeFrais = 2 THEN 'Main d''oeuvre' WHEN deTypeFrais = 3 THEN 'Autres' WHEN deTypeFrais = 4 THEN 'Matériel' END) AS TypeFrais, ") & _
                " (CASE WHEN deTypeFrais = 1 THEN PINUMERO || ' - ' || piDescription WHEN deTypeFrais = 4 THEN PINUMERO || ' - ' || piDescription WHEN deTypeFrais = 2 THEN coNumero || ' - ' || UPPER(coNom) || ', ' || coPrenom ELSE deDescrAutres END) AS DescrFrais, deQte, deCoutUn, (deQte * deCoutUn) AS CoutTot, deNoSeq FROM DetailEntretiens LEFT JOIN Conducteurs ON coNoSeq = deNoTechnicien LEFT JOIN Pieces ON deNoPiece = piNoSeq  WHERE deLieAUnWorkOrder = 0 AND deLieAUnePanne = 0 AND deNoEntretien = " & NoEntretien.ToString)
        With dgvDetailEntretiens
            .DataSource = dt

            ' Remettre le tri
            If Not dgvColumn Is Nothing Then
                For j = 0 To .ColumnCount - 1
                    If .Columns(j).Name = dgvColumn.Name Then
                        dgvColumn = .Columns(j)
                        Exit For
                    End If
                Next
                If sTri = "1" Then
                    .Sort(dgvColumn, ComponentModel.ListSortDirection.Ascending)
                ElseIf sTri = "2" Then
                    .Sort(dgvColumn, ComponentModel.ListSortDirection.Descending)
                End If
            End If

            If MiseEnFormeAAppliquer(dgvDetailEntretiens, bMiseEnFormeVisuelle) Then
                .Columns(0).HeaderText = ml_string(1570, "Type de dépense")
                .Columns(1).HeaderText = ml_string(1528, "Description")
                .Columns(2).HeaderText = ml_string(2011, "Qté.")
                .Columns(2).DefaultCellStyle.Format = "n2"
                .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(3).HeaderText = ml_string(2012, "Coût un.")
                .Columns(3).DefaultCellStyle.Format = "c"
                .Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(4).HeaderText = ml_string(1784, "Coût total")
                .Columns(4).DefaultCellStyle.Format = "c"
                .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                ' Each visible column's Tag records the SQL alias or field it shows.
                .Columns(0).Tag = "TypeFrais"
                .Columns(1).Tag = "DescrFrais"
                .Columns(2).Tag = "deQte"
                .Columns(3).Tag = "deCoutUn"
                .Columns(4).Tag = "CoutTot"

                .Columns(0).Width = g335LargColonneDetailEntretiensGlobal0
                .Columns(1).Width = g336LargColonneDetailEntretiensGlobal1
                .Columns(2).Width = g337LargColonneDetailEntretiensGlobal2
                .Columns(3).Width = g338LargColonneDetailEntretiensGlobal3
                .Columns(4).Width = g339LargColonneDetailEntretiensGlobal4
                If g330ColonneDetailEntretiensGlobal0 = 0 Then
                    .Columns(0).Visible = False
                Else : .Columns(0).Visible = True
                End If
                If g331ColonneDetailEntretiensGlobal1 = 0 Then
                    .Columns(1).Visible = False
                Else : .Columns(1).Visible = True
                End If
                If g332ColonneDetailEntretiensGlobal2 = 0 Then
                    .Columns(2).Visible = False
                Else : .Columns(2).Visible = True
                End If
                If g333ColonneDetailEntretiensGlobal3 = 0 Then
                    .Columns(3).Visible = False
                Else : .Columns(3).Visible = True
                End If
                If g334ColonneDetailEntretiensGlobal4 = 0 Then
                    .Columns(4).Visible = False
                Else : .Columns(4).Visible = True
                End If
                ' Column 5 (deNoSeq) is hidden and named NoSeq for RefreshNoSeqDetailEntretien and
                ' the NoSeqAPointer search.
                .Columns(5).Visible = False
                .Columns(5).Name = "NoSeq"
            End If

            .RefreshEdit()

            ' The options are applied in the same order, and clamped the same way, as in
            ' RefreshDatagridEntretien.
            If bPointeSurEnregModifie Then
                .ClearSelection()
                For iNum = 0 To NB_SelectedRowsEnCoursDetailEntretien - 1
                    If CInt(sTablSelectedRowsDetailEntretien(0, iNum)) < .Rows.Count Then .Rows(sTablSelectedRowsDetailEntretien(0, iNum)).Selected = True
                Next
            End If
            If bPointeSurDernierEnreg Then
                .ClearSelection()
                If .Rows.Count > 0 Then
                    .Rows(.Rows.Count - 1).Selected = True
                End If
            End If
            If bPointeSurPremierEnreg And .Rows.Count > 0 Then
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
            If NoSeqAPointer > 0 And .RowCount > 0 Then
                .ClearSelection()
                For j = 0 To .Rows.Count - 1
                    If CInt(.Rows(j).Cells("NoSeq").Value) = NoSeqAPointer Then
                        .Rows(j).Selected = True
                        Exit For
                    End If
                Next
            End If
            Try
                .FirstDisplayedScrollingRowIndex = .SelectedRows(0).Index
            Catch ex As Exception
            End Try
        End With

        ' Only the detail selection is resynced here; the job grid is left untouched.
        RefreshNoSeqDetailEntretien()
    End Sub

    ''' <summary>
    ''' Same two-pass capture as for jobs. The NoSeq is read by index 5, which is the same hidden
    ''' column named NoSeq.
    ''' </summary>
    Public Sub RemplirTabl_sTablSelectedRowsDetailEntretien()
        Dim i As Integer
        Dim j As Integer

        NB_SelectedRowsEnCoursDetailEntretien = 0
        For i = 0 To dgvDetailEntretiens.RowCount - 1
            If dgvDetailEntretiens.Rows(i).Selected = True Then
                NB_SelectedRowsEnCoursDetailEntretien = NB_SelectedRowsEnCoursDetailEntretien + 1
            End If
        Next
        ReDim sTablSelectedRowsDetailEntretien(1, NB_SelectedRowsEnCoursDetailEntretien - 1)

        j = 0
        For i = 0 To dgvDetailEntretiens.RowCount - 1
            If dgvDetailEntretiens.Rows(i).Selected = True Then
                sTablSelectedRowsDetailEntretien(0, j) = i
                sTablSelectedRowsDetailEntretien(1, j) = CInt(dgvDetailEntretiens.Rows(i).Cells(5).Value)
                j = j + 1
            End If
        Next
    End Sub

    Public Sub RefreshFeuille()
    End Sub

    ''' <summary>
    ''' Resets the flag so that, together with the reset in VisibleChanged, refilling the combos on
    ''' the next display does not trigger refreshes.
    ''' </summary>
    Private Sub Frm_ProgrammeEntretien_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        bFormLoadFini = False

    End Sub

    ''' <summary>
    ''' Window size goes to slots 327 and 328, and the maximized flag to 329 (1 maximized, 0
    ''' otherwise). A maximized or minimized window keeps its normal size.
    ''' </summary>
    Private Sub Frm_ProgrammeEntretien_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        g327LargFenetreEntretiensGlobal = TailleNormale(Me).Width
        g328HautFenetreEntretiensGlobal = TailleNormale(Me).Height
        If Me.WindowState = FormWindowState.Maximized Then
            g329EtatFenetreEntretiensGlobal = 1
        Else
            g329EtatFenetreEntretiensGlobal = 0
        End If
        ' All three slots are stored before one WriteFile, so the file gets width, height and
        ' state together.
        gTablFichier(329) = g329EtatFenetreEntretiensGlobal.ToString
        gTablFichier(327) = g327LargFenetreEntretiensGlobal.ToString
        gTablFichier(328) = g328HautFenetreEntretiensGlobal.ToString
        WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)
    End Sub

    ''' <summary>
    ''' Searches only the form's direct children and GroupBox1's children, keeping ComboBox controls
    ''' whose names start with "ComboBox". The list is cleared first, so repeated displays do not
    ''' add duplicates.
    ''' </summary>
    Public Sub FillListeControles()
        ComboBoxes.Clear()
        For Each Ctl In Me.Controls
            If TypeOf (Ctl) Is ComboBox And Ctl.Name Like "ComboBox*" Then
                ComboBoxes.Add(CType(Ctl, ComboBox))
            End If
        Next
        For Each Ctl In GroupBox1.Controls
            If TypeOf (Ctl) Is ComboBox And Ctl.Name Like "ComboBox*" Then
                ComboBoxes.Add(CType(Ctl, ComboBox))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Passes the form controls and the remembered search strings to FormKeyDown before the key is
    ''' released.
    ''' </summary>
    Private Sub FrmLst_Gabarit_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        FormKeyDown(Me.Controls, NB_ChampsRecherche, sMemChampsRecherche)
    End Sub

    Private Sub FrmLst_Gabarit_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        Dim RequeryRequise As Boolean

        ' FormKeyUp reports whether the search needs a requery. The refresh then runs without
        ' formatting and without a target selection.
        RequeryRequise = FormKeyUp(Me.Controls, NB_ChampsRecherche, sMemChampsRecherche)
        If RequeryRequise Then RefreshDatagridEntretien()
    End Sub

    ''' <summary>
    ''' Runs setup only when the form becomes visible. It resizes the search arrays, restores window
    ''' geometry (0 keeps the designer size), refills the filter combos, defines the search fields,
    ''' loads the grid with formatting, and applies the access setting. The cursor shows wait until
    ''' the end.
    ''' </summary>
    Private Sub Frm_EntretiesEffectuesListeGlobale_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        Dim iNum As Integer
        Dim sQuery As String
        'Remarque: Aucun texte en francais ne doit être défini à l'exterieur de cet énoncé "If"
        If Me.Visible = True Then
            Me.Cursor = Cursors.WaitCursor

            bFormLoadFini = False

            sQuery = ""

            ReDim sChampsRecherche(NB_ChampsRecherche - 1) 'Noms des champs dans la DB
            ReDim sTitreChampsRecherche(NB_ChampsRecherche - 1) 'Titres des champs dans la DB
            ReDim sTypeChampsRecherche(NB_ChampsRecherche - 1) 'Types de champs (texte, date, etc)
            ReDim sMemChampsRecherche(NB_ChampsRecherche - 1)  'Mémorise la chaine de recherche
            ReDim sTxt_Rech(NB_ChampsRecherche - 1)
            ReDim sTableComboBox(NB_ComboBox - 1, 1)
            ReDim sChampsComboBox(NB_ComboBox - 1, 1)

            ' The saved size is applied before WindowState, so a window restored from the
            ' maximized state returns to the saved normal size.
            If g327LargFenetreEntretiensGlobal > 0 Then Me.Width = g327LargFenetreEntretiensGlobal
            If g328HautFenetreEntretiensGlobal > 0 Then Me.Height = g328HautFenetreEntretiensGlobal

            If g329EtatFenetreEntretiensGlobal = 1 Then
                Me.WindowState = FormWindowState.Maximized
            Else
                Me.WindowState = FormWindowState.Normal
            End If
            'Initialisation des ComboBox des champs de recherche requerant une sélection
            'Les champs ComboBox doivent être nommés ComboBox_RechX, X étant le numero du champ
            FillListeControles()
            ' For each X from 3 to 7, finds ComboBox_RechX, finds the config row whose column 1
            ' equals X, and builds its query. Example: X = 6 gives "SELECT (coNumero || ...),
            ' coNoSeq FROM Conducteurs WHERE coIsTechnicien = 1" plus the ORDER BY from
            ' AjoutOrderByComboBox. The inner loop uses the class-level j.
            If NB_ComboBox > 0 Then
                'Initialisation des Tableaux d'initialisation des ComboBox
                sTableComboBox(0, 0) = "SF_TYPEVEHICULE" : sTableComboBox(0, 1) = "3"
                sTableComboBox(1, 0) = "SF_DEPARTEMENT" : sTableComboBox(1, 1) = "4"
                sTableComboBox(2, 0) = "GROUPEVEHICULES" : sTableComboBox(2, 1) = "5"
                sTableComboBox(3, 0) = "Conducteurs" : sTableComboBox(3, 1) = "6"
                sTableComboBox(4, 0) = "Fournisseurs" : sTableComboBox(4, 1) = "7"

                sChampsComboBox(0, 0) = "stvDescription, stvNoSeq" : sChampsComboBox(0, 1) = "3"
                sChampsComboBox(1, 0) = "sdeDescription, sdeNoSeq" : sChampsComboBox(1, 1) = "4"
                sChampsComboBox(2, 0) = "gvCode, gvNoSeq" : sChampsComboBox(2, 1) = "5"
                sChampsComboBox(3, 0) = "(coNumero || ' - ' || UPPER(coNom) || ', ' || coPrenom), coNoSeq" : sChampsComboBox(3, 1) = "6"
                sChampsComboBox(4, 0) = "foNom, foNoSeq" : sChampsComboBox(4, 1) = "7"

                For iNum = 3 To 7
                    For Each ComboBox In ComboBoxes
                        If ComboBox.Name = "ComboBox_Rech" & iNum.ToString() Then
                            ComboBox.Items.Clear()
                            For j = 0 To NB_ComboBox - 1
                                If CDbl(sChampsComboBox(j, 1)) = iNum Then
                                    sQuery = "SELECT " & sChampsComboBox(j, 0) & " FROM " & sTableComboBox(j, 0)
                                    If sTableComboBox(j, 0) = "Conducteurs" Then
                                        sQuery = sQuery & " WHERE coIsTechnicien = 1"
                                    End If
                                    sQuery = sQuery & AjoutOrderByComboBox(sTableComboBox(j, 0))
                                    Exit For
                                End If
                            Next
                            ' The "*" item with value 0 always goes first. RetClauseWHERE reads
                            ' value 0 as "no filter".
                            ComboBox.Items.Add(New ValueDescriptionPair(0, "*"))
                            LectureFBReader(FBReader, sQuery, Nothing)
                            Do While FBReader.Read
                                ' Column 1 (NoSeq) becomes the Value and column 0 the text.
                                ' GetString needs column 0 to come back as a string, which the
                                ' chosen fields and concatenations supply.
                                ComboBox.Items.Add(New ValueDescriptionPair(FBReader.GetValue(1), FBReader.GetString(0)))
                            Loop
                            ' Index 0 always exists because "*" was added. Its
                            ' SelectedIndexChanged does not refresh, because bFormLoadFini is
                            ' still False.
                            If ComboBox.Items.Count > 0 Then
                                ComboBox.SelectedIndex = 0
                            End If
                        End If
                    Next
                Next
            End If

            sChampsRecherche(0) = "veNumero2"
            sChampsRecherche(1) = "VEFABRICANT"
            sChampsRecherche(2) = "veModele"
            sChampsRecherche(3) = "veImmatriculation"
            sChampsRecherche(4) = "entNoFacture"
            sChampsRecherche(5) = "entDescription"

            ' Wraps each field in UPPER(...), so the search compares against upper-cased column
            ' values.
            For iNum = 0 To 5
                sChampsRecherche(iNum) = "UPPER(" & sChampsRecherche(iNum) & ")"
            Next
            sTypeChampsRecherche(0) = "texte"
            sTypeChampsRecherche(1) = "texte"
            sTypeChampsRecherche(2) = "texte"
            sTypeChampsRecherche(3) = "texte"
            sTypeChampsRecherche(4) = "texte"
            sTypeChampsRecherche(5) = "texte"

            ' The first load passes bMiseEnFormeVisuelle True. That sets headers, widths and
            ' visibility, and renames the hidden NoSeq column that later lookups need.
            RefreshDatagridEntretien(, , , True)

            ' Gestion des accès
            If gNA_VE_EntretiensEffectues = 2 Then
                btnAjouterEntretien.Enabled = False
                btnModifierEntretien.Enabled = False
                btnSupprimerEntretien.Enabled = False
                btnAjouterDetailEntretien.Enabled = False
                btnModifierDetailEntretien.Enabled = False
                btnSupprimerDetailEntretien.Enabled = False
            ElseIf gNA_VE_EntretiensEffectues = 3 Then
                btnAjouterEntretien.Enabled = True
            End If

            bFormLoadFini = True

            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub btnQuitter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuitter.Click
        ' Close raises FormClosing, which saves the geometry, before Dispose releases the form.
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub btnModifierDetailEntretien_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModifierDetailEntretien.Click
        ModifierDetailEntretien()
    End Sub

    Private Sub btnAjouterDetailEntretien_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAjouterDetailEntretien.Click
        AjouterDetailEntretien()
    End Sub

    ''' <summary>
    ''' Captures the selected lines, asks for confirmation only when at least one is selected, and
    ''' deletes each by NoSeq while requiring deLieAUnePanne = 0. The lower grid is then reloaded on
    ''' its first row. Next the job grid is reloaded on the same job, so its cost column reflects
    ''' the deletion.
    ''' </summary>
    Private Sub btnSupprimerDetailEntretien_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSupprimerDetailEntretien.Click
        Dim s As String
        Dim iNum As Integer

        RemplirTabl_sTablSelectedRowsDetailEntretien()

        If NB_SelectedRowsEnCoursDetailEntretien > 0 Then
            s = MsgBox(ml_string(164, "Êtes-vous certain de vouloir supprimer l'(les) enregistrement(s) en cours?"), MsgBoxStyle.YesNo, "Vehicle Fleet Manager").ToString()
            Select Case s
                Case MsgBoxResult.No.ToString()
                    Exit Sub
                Case MsgBoxResult.Cancel.ToString()
                    Exit Sub
            End Select
        End If

        For iNum = 0 To NB_SelectedRowsEnCoursDetailEntretien - 1
            ExecuteQuery("DELETE FROM DetailEntretiens WHERE deLieAUnePanne = 0 AND deNoSeq = " & sTablSelectedRowsDetailEntretien(1, iNum))
        Next

        RefreshDatagridDetailEntretien(NoSeqEnCoursEntretien, , , True)
        ' NoSeqAPointer keeps the same job selected. The cascade inside this call reloads the
        ' lower grid again for that job.
        RefreshDatagridEntretien(, , , , , NoSeqEnCoursEntretien)

        RefreshNoSeqDetailEntretien()
    End Sub

    Private Sub btnAjouterEntretien_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAjouterEntretien.Click
        AjouterEntretien()
    End Sub

    Private Sub btnModifierEntretien_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModifierEntretien.Click
        ModifierEntretien()
    End Sub

    ''' <summary>
    ''' For each selected job, reads its vehicle before deleting the job, so the odometer and alert
    ''' updates can run afterwards. A vehicle is recorded in t only when it differs from the
    ''' previous job's vehicle. Jobs on vehicles 8, 8, 12, 8 give rows (8, job1), (12, job3), (8,
    ''' job4).
    ''' </summary>
    Private Sub btnSupprimerEntretien_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSupprimerEntretien.Click
        Dim OleDbReader As OleDb.OleDbDataReader = Nothing

        Dim iNum As Integer
        Dim iNumVehic As Integer = 0, iNumNoLigne As Integer = 0, t(500, 1) As String, iCompteurEnregATraiter As Integer = 0
        Dim lNoVehic As Long = 0
        Dim s As String

        iNumNoLigne = 0

        RemplirTabl_sTablSelectedRowsEntretien()
        ' t gets NB+1 rows but holds at most NB entries. At least one slot stays empty, and that
        ' empty slot ends the later scan.
        ReDim t(NB_SelectedRowsEnCoursEntretien, 1)

        If NB_SelectedRowsEnCoursEntretien > 0 Then
            s = MsgBox(ml_string(164, "Êtes-vous certain de vouloir supprimer l'(les) enregistrement(s) en cours?"), MsgBoxStyle.YesNo, "Vehicle Fleet Manager").ToString()
            Select Case s
                Case MsgBoxResult.No.ToString()
                    Exit Sub
                Case MsgBoxResult.Cancel.ToString()
                    Exit Sub
            End Select
        End If

        For iNum = 0 To NB_SelectedRowsEnCoursEntretien - 1
            'Trouver le vehicule
            'Avant d'éliminer le relevé, on va chercher le véhicule pour pas le perdre. On réalise qu'on doit réajuster les odom des véhicules. C'est long mais au mois ça ve faire son chemin.
            LectureFBReader(OleDbReader, "SELECT entNoVehicule FROM Entretiens WHERE entNoSeq = " & sTablSelectedRowsEntretien(1, iNum), Nothing)
            OleDbReader.Read()
            ' lNoVehic starts at 0, so the first job is always recorded unless its vehicle number
            ' is 0.
            If lNoVehic <> CLng(OleDbReader.GetValue(0)) Then
                t(iNumVehic, 0) = OleDbReader.GetValue(0).ToString
                t(iNumVehic, 1) = sTablSelectedRowsEntretien(1, iNum).ToString
                lNoVehic = CInt(OleDbReader.GetValue(0))
                iNumVehic = iNumVehic + 1
            End If
            OleDbReader.Close()
            ExecuteQuery("DELETE FROM Entretiens WHERE entNoSeq = " & sTablSelectedRowsEntretien(1, iNum))
        Next

        ' Odometer and alert updates run once per recorded vehicle, after all deletes, so they see
        ' only the jobs that remain. The scan stops at the first empty slot of t.
        For iNum = 0 To t.GetUpperBound(0)
            If t(iNum, 0) = "" Then
                Exit For
            Else
                'Mettre à jour les NoSeq de relevés et les odo.
                UpdateAjoutReleveOdo(3, "RE", CInt(t(iNum, 1)), Nothing, 0, CInt(t(iNum, 0)))
                UpdateAlertes(CInt(t(iNum, 0)), 0, True, False, True)
            End If
        Next

        ' Reloads with the last row selected (2nd argument), then resyncs both selections.
        RefreshDatagridEntretien(, , True)

        RefreshNoSeqEntretien()
        RefreshNoSeqDetailEntretien()
    End Sub

    ''' <summary>
    ''' One handler serves all five filter combos. While bFormLoadFini is False, the changes made
    ''' during setup are ignored.
    ''' </summary>
    Private Sub ComboBox_Rech3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
    ComboBox_Rech3.SelectedIndexChanged, ComboBox_Rech5.SelectedIndexChanged, ComboBox_Rech4.SelectedIndexChanged, ComboBox_Rech6.SelectedIndexChanged, ComboBox_Rech7.SelectedIndexChanged
        If bFormLoadFini Then
            RefreshDatagridEntretien()
        End If
    End Sub

    Private Sub Frm_EntretiensEffectuesListeGlobale_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub

    ''' <summary>
    ''' After the column dialog, the grid is reformatted (4th argument) and reselected at the
    ''' positions from the last RemplirTabl_sTablSelectedRowsEntretien capture.
    ''' </summary>
    Private Sub AffichercacherDesColonnesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AffichercacherDesColonnesToolStripMenuItem.Click
        Frm_GestionColonnesEntretiensEffectuesListeGlobale.ShowDialog()
        RefreshDatagridEntretien(True, , , True)
        RefreshNoSeqEntretien()
    End Sub

    ''' <summary>
    ''' Same for the detail grid: it reloads the current job's lines with formatting, reselecting
    ''' the last captured detail positions.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        Frm_GestionColonnesDetailEntretienListeGlobale.ShowDialog()
        RefreshDatagridDetailEntretien(NoSeqEnCoursEntretien, True, , , True)
        RefreshNoSeqDetailEntretien()
    End Sub

    ''' <summary>
    ''' Both grids pass their mouse-down to dgvRightClickSel together with the grid itself.
    ''' </summary>
    Private Sub DataGridView1_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles dgvDetailEntretiens.MouseDown
        dgvRightClickSel(sender, e, dgvDetailEntretiens)
    End Sub
    Private Sub DataGridView_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles dgvEntretiens.MouseDown
        dgvRightClickSel(sender, e, dgvEntretiens)
    End Sub
End Class
