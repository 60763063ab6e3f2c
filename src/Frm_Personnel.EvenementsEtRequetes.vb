' Builds the SQL for the personnel grid from the search text and the conductor/technician and
' active/inactive checkboxes. It also saves the window's layout and choices to the shared
' configuration table. RetQueryGrid calls RetClauseWHERE, which first reads the search text and
' may force checkbox states depending on which form opened this one, then appends its filters in a
' fixed order. On closing, the radio-button choices, the normal window size and the maximized flag
' go into gTablFichier slots, and the whole table is written to config.cfg. Column width changes
' rewrite that file immediately.
Partial Public Class Frm_Personnel
    Inherits System.Windows.Forms.Form

#Region "Déclaration des variables"
#End Region

#Region "Evénements propres au formulaire"
    Private Sub Frm_Personnel_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) _
    Handles MyBase.FormClosing
        ' If no radio button in a group is checked, the global keeps the value it already had.
        If radbtnEmplSel.Checked = True Then : g458RappEmplSelPersonnel = 1
        ElseIf radbtnEmplTous.Checked = True Then : g458RappEmplSelPersonnel = 2
        End If
        If RadBtnPerAnnee.Checked = True Then : g457RappPerSelPersonnel = 1
        ElseIf RadBtnPerMois.Checked = True Then : g457RappPerSelPersonnel = 2
        ElseIf RadBtnPerPeriode.Checked = True Then : g457RappPerSelPersonnel = 3
        ElseIf RadBtnPerTous.Checked = True Then : g457RappPerSelPersonnel = 4
        End If
        ' A maximized or minimized window keeps its normal size.
        g43LargFenetrePersonnel = TailleNormale(Me).Width
        g44HautFenetrePersonnel = TailleNormale(Me).Height
        ' Only a maximized window is recorded as 1, so a minimized window and a normal one both
        ' store 0.
        If WindowState = FormWindowState.Maximized Then : g136EtatFenetrePersonnel = 1 : Else : g136EtatFenetrePersonnel = 0 : End If
        gTablFichier(136) = g136EtatFenetrePersonnel.ToString
        ' When the form was opened from the maintenance detail form, slots 45 and 46 are not
        ' updated, so the stored conductor/technician choices outlive the selection forced for
        ' that caller.
        If bProvFrm_DetailEntretienAjoutModif = False Then
            gTablFichier(45) = g45FenetrePersonnelChkBox_Conducteurs.ToString
            gTablFichier(46) = g46FenetrePersonnelChkBox_Techniciens.ToString
        End If
        gTablFichier(47) = g47FenetrePersonnelChkBox_Actifs.ToString
        gTablFichier(48) = g48FenetrePersonnelChkBox_Inactifs.ToString
        gTablFichier(43) = g43LargFenetrePersonnel.ToString
        gTablFichier(44) = g44HautFenetrePersonnel.ToString
        gTablFichier(457) = g457RappPerSelPersonnel.ToString
        gTablFichier(458) = g458RappEmplSelPersonnel.ToString
        ' The file is rewritten from the full table, so every slot set above must be assigned
        ' before this call.
        WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)
    End Sub

    Private Sub DataGridView_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
    Handles DataGridView1.MouseDown
        dgvRightClickSel(sender, e, Me.DataGridView1)
    End Sub

    Private Sub DataGridView1_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) _
    Handles DataGridView1.ColumnWidthChanged
        ' Only the first five columns have config slots (38 to 42); any other column index changes
        ' nothing here but still triggers the write below.
        Select Case e.Column.Index
            Case 0 : g38LargColonnePersonnel0 = e.Column.Width : gTablFichier(38) = g38LargColonnePersonnel0.ToString
            Case 1 : g39LargColonnePersonnel1 = e.Column.Width : gTablFichier(39) = g39LargColonnePersonnel1.ToString
            Case 2 : g40LargColonnePersonnel2 = e.Column.Width : gTablFichier(40) = g40LargColonnePersonnel2.ToString
            Case 3 : g41LargColonnePersonnel3 = e.Column.Width : gTablFichier(41) = g41LargColonnePersonnel3.ToString
            Case 4 : g42LargColonnePersonnel4 = e.Column.Width : gTablFichier(42) = g42LargColonnePersonnel4.ToString
        End Select
        WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)
    End Sub
    Private Sub FrmLst_Gabarit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        FormKeyDown(Controls, 6, sMemChampsRecherche)
    End Sub

    Private Sub FrmLst_Gabarit_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        ' The grid is reloaded only when FormKeyUp returns True.
        If FormKeyUp(Controls, 6, sMemChampsRecherche) = True Then
            RefreshGrid(False, False, False, False, 0, 0)
        End If
    End Sub
#End Region

#Region "Routines locales"
    Public Function RetQueryGrid() As String
        Dim sChaineSelectFrom = RetQueryGridSelonRech(7, sChampsGrid, sTable, sChampsRef)
        Dim sQueryActifs As String
        Dim sQueryConducteurs As String = ""
        If bSelConducteursSeul = True Then
            sQueryConducteurs = " AND coIsConducteur = 1 "
        End If
        sQueryActifs = ""
        If bAsFenetreSelection = True Then
            sQueryActifs = " AND coInactif = 0 "
        End If

        ' These filters are joined with AND after the WHERE clause, so the conductor and active
        ' restrictions can only narrow the result further; rows are sorted by last name, then
        ' first name.
        Return sChaineSelectFrom & RetClauseWHERE() & sQueryConducteurs & sQueryActifs & " ORDER BY coNom, coPrenom"
    End Function

    Public Function RetClauseWHERE() As String
        ' This must run before the next line, because it fills sTxt_Rech from the search controls
        ' that the WHERE clause is built from.
        RetTexteRech(Me, True, Me.GroupBox1)
        Dim sChaineWhere = RetClauseWHERESelonRech(sTxt_Rech, 6, sChampsRecherche, sClauseGroupBy)
        Dim sQueryConducteursTechniciens = ""
        Dim sQueryActifsInactifs = ""

        ' These forced checkbox states are real changes to the controls and stay visible after the
        ' query is built.
        If bProvFrm_DetailEntretienAjoutModif = True Or bProvFrm_WorkOrdersAjoutModif2 = True Then
            ChkBox_Techniciens.Checked = True : ChkBox_Conducteurs.Checked = False
        ElseIf bProvFrm_WorkOrdersAjoutModif = True Then
            ChkBox_Techniciens.Checked = True : ChkBox_Conducteurs.Checked = True
        End If
        ' Example: with conductors checked, technicians unchecked and only actifs checked, the
        ' result is sChaineWhere & " AND (coInactif = 0) " & " AND (coIsConducteur = 1)".
        If ChkBox_Conducteurs.Checked = True And ChkBox_Techniciens.Checked = True Then
            sQueryConducteursTechniciens = " AND (coIsConducteur = 1 OR coIsTechnicien = 1) "
        ElseIf ChkBox_Conducteurs.Checked = True And ChkBox_Techniciens.Checked = False Then
            sQueryConducteursTechniciens = " AND (coIsConducteur = 1)"
        ElseIf ChkBox_Conducteurs.Checked = False And ChkBox_Techniciens.Checked = True Then
            sQueryConducteursTechniciens = " AND (coIsTechnicien = 1)"
        ElseIf ChkBox_Conducteurs.Checked = False And ChkBox_Techniciens.Checked = False Then
            sQueryConducteursTechniciens = " AND (coIsConducteur = 0 AND coIsTechnicien = 0)"
        End If
        If ChkBox_Actifs.Checked = True And ChkBox_Inactifs.Checked = False Then
            sQueryActifsInactifs = " AND (coInactif = 0) "
        ElseIf ChkBox_Actifs.Checked = True And ChkBox_Inactifs.Checked = True Then
            sQueryActifsInactifs = " AND (coInactif = 1 OR coInactif = 0) "
        ElseIf ChkBox_Actifs.Checked = False And ChkBox_Inactifs.Checked = True Then
            sQueryActifsInactifs = " AND (coInactif = 1) "
        ElseIf ChkBox_Actifs.Checked = False And ChkBox_Inactifs.Checked = False Then
            sQueryActifsInactifs = " AND (coInactif = 999) "
        Else : sQueryActifsInactifs = " AND (coInactif = 999) "
        End If
        ' The active/inactive filter comes before the role filter in the returned text, and both
        ' are appended to the search clause with AND.
        Return sChaineWhere & sQueryActifsInactifs & sQueryConducteursTechniciens
    End Function
#End Region

End Class
