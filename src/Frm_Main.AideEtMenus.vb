' Handles the main form's menu commands and grid events: help, problem reporting by mail,
' quitting, the settings and customization dialogs, hiding tab pages, and saving column widths.
' The help command and the problem report both pass an address to OuvrirAdresse. If the help link
' cannot be opened, the user sees a notice and is sent to GotoContactPage. A double-click on a
' grid cell sets the global gChampsAModifier from sChampsGrid and then calls ModifierEnreg. When a
' column is resized, its width goes into a global and into gTablFichier, and the whole array is
' then written to config.cfg.
Imports MlRuntime

Partial Public Class Frm_Main
    Inherits System.Windows.Forms.Form

    Private Sub AideToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles AideToolStripMenuItem1.Click
        ' HelpFiles is Public, so other code can open the same help as this menu item.
        HelpFiles()
    End Sub

#Region " Aide intégrée "

    Public Sub HelpFiles()
        ' The help address is looked up through ml_string under key 807, with a built-in fallback
        ' address.
        Dim strLink As String = ml_string(807, "http://www.zaltelin.example/help_vfm/fr/application.htm")
        Try
            OuvrirAdresse(strLink)
        Catch ex As Exception
            ' The link is checked only after OuvrirAdresse fails. The notice and contact page
            ' appear only if the link also fails that check; otherwise the error message is shown.
            If IsURLValid(strLink) = False Then
                MsgBox(ml_string(2350, "Le fichier d'aide de cette application est présentement en construction! Il sera disponible très bientôt. En attendant, n'hésitez pas à nous contacter pour toutes questions ou commentaires. Vous allez maintenant être redirigé vers le site de ZalteLin."), MsgBoxStyle.Exclamation, ml_string(2351, "En construction!"))
                ' After the notice, the user is taken to the contact page instead of the help
                ' page.
                GotoContactPage()
            Else
                ' Here the link passed IsURLValid, so the exception text from the failed open is
                ' shown unchanged.
                MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            End If
        End Try
    End Sub

#End Region

#Region " Soumettre un problème "

    Private Sub SoumettreUnProblèmeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SoumettreUnProblèmeToolStripMenuItem.Click
        Dim strSubject, strBody As String
        strSubject = ml_string(2352, "Signalement d'un problème - Vehicle Fleet Manager")
        ' "%0A" is the percent-encoded line feed in a mailto body. Each label is followed by two
        ' line breaks, so the user starts typing below it.
        strBody = ml_string(1319, "Message d'erreur reçu :") & "%0A%0a" & ml_string(1321, "Étapes pour reproduire le problème : ") & "%0A%0a"
        ' The subject and body are added to the mailto address as the subject and body query
        ' parameters.
        OuvrirAdresse("mailto:support@zaltelin.example?subject=" & strSubject & "&body=" & strBody)
    End Sub

#End Region

#Region " Quitter l'application "

    Private Sub QuitterToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles QuitterToolStripMenuItem.Click
        End
    End Sub

#End Region

#Region " Paramètres Globaux "

    Private Sub ParamètresGlobauxToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ParamètresGlobauxToolStripMenuItem.Click
        ' ShowDialog blocks the main form until the settings window is closed.
        Frm_Parametres.ShowDialog()
    End Sub

#End Region

#Region " Navigation "

    Private Sub btnQuitter_Click(sender As System.Object, e As System.EventArgs)
    End Sub

#End Region

#Region " Personnalisation de l'interface utilisateur "

    Private Sub PersonalisationToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PersonalisationToolStripMenuItem.Click
        ' The customization window is also modal, so the main form waits until it closes.
        Frm_Personnaliser.ShowDialog()
    End Sub

    ''' <summary>
    ''' Masquer ou afficher un onglet de la feuille principale.
    ''' </summary>
    ''' <param name="tp">
    ''' TabPage à masquer ou afficher.
    ''' </param>
    Private Sub HideTabPage(ByVal tp As System.Windows.Forms.TabPage)
        Try
            ' Because of this Contains check, calling the method on a page that has already been
            ' removed does nothing.
            If Me.TabControl1.TabPages.Contains(tp) Then
                Me.TabControl1.TabPages.Remove(tp)
            End If
        Catch ex As Exception

        End Try
    End Sub

#End Region


#Region " Actualiser l'affichage en cours des données ... "

    Private Sub DataGridView1_CellMouseDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseDoubleClick
        ' The index of the double-clicked column picks the field name in sChampsGrid. That name
        ' reaches ModifierEnreg through the global gChampsAModifier, so sChampsGrid needs one
        ' entry per grid column.
        gChampsAModifier = sChampsGrid(e.ColumnIndex)
        ModifierEnreg()
    End Sub

    Private Sub DataGridView1_CellMouseUp(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseUp
        ' Every mouse release on a cell and every key release in the grid calls RefreshFeuille.
        RefreshFeuille()
    End Sub

    Private Sub DataGridView1_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyUp
        RefreshFeuille()
    End Sub

#End Region

#Region " Largeur de colonnes "

    Private Sub DataGridView1_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles DataGridView1.ColumnWidthChanged

        ' Columns 0 to 6 map to config slots 23 to 28 and 630. For example, resizing column 2 to
        ' 150 pixels stores 150 in g25LargColonneVEModele and "150" in gTablFichier(25). Other
        ' column indexes change nothing.
        Select Case e.Column.Index
            Case 0
                g23LargColonneVENumero = DataGridView1.Columns(e.Column.Index).Width
                gTablFichier(23) = g23LargColonneVENumero.ToString
            Case 1
                g24LargColonneVETypeDeVehicule = DataGridView1.Columns(e.Column.Index).Width
                gTablFichier(24) = g24LargColonneVETypeDeVehicule.ToString
            Case 2
                g25LargColonneVEModele = DataGridView1.Columns(e.Column.Index).Width
                gTablFichier(25) = g25LargColonneVEModele.ToString
            Case 3
                g26LargColonneVEImmatriculation = DataGridView1.Columns(e.Column.Index).Width
                gTablFichier(26) = g26LargColonneVEImmatriculation.ToString
            Case 4
                g27LargColonneVEDepartement = DataGridView1.Columns(e.Column.Index).Width
                gTablFichier(27) = g27LargColonneVEDepartement.ToString
            Case 5
                g28LargColonneVEGroupe = DataGridView1.Columns(e.Column.Index).Width
                gTablFichier(28) = g28LargColonneVEGroupe.ToString
            Case 6
                g630LargColonneVEConducteur = DataGridView1.Columns(e.Column.Index).Width
                gTablFichier(630) = g630LargColonneVEConducteur.ToString
        End Select
        ' The full gTablFichier array is rewritten to the file under sCheminApplicationDataFolder
        ' each time any column width changes.
        WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)

    End Sub

#End Region


End Class
