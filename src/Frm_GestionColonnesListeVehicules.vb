''' <summary>
''' Lets the user pick which vehicle-list columns are shown, using seven checkboxes that mirror
''' shared global "1"/"0" string flags. On load the checkboxes are set from the flags. Saving, by
''' button or Enter key, writes the checkbox states back into the flags, copies them into the shared
''' settings array gTablFichier, and rewrites config.cfg in the application data folder. Saving
''' closes the form, and cancelling closes it with nothing written.
''' </summary>
Public Class Frm_GestionColonnesListeVehicules

    ''' <summary>
    ''' Turns the seven checkbox states into the shared flags, stores each flag in its fixed slot of
    ''' gTablFichier, writes the whole array to disk, then closes and disposes the form, so it runs
    ''' at most once per form instance.
    ''' </summary>
    Public Sub Enregistrer()

        ' Checked becomes "1" and unchecked becomes "0", the same two strings the Load handler
        ' tests for.
        If chkColonneVENumero.Checked = True Then
            g17ColonneVENumero = "1"
        Else
            g17ColonneVENumero = "0"
        End If

        If chkColonneVETypeDeVehicule.Checked = True Then
            g18ColonneVETypeDeVehicule = "1"
        Else
            g18ColonneVETypeDeVehicule = "0"
        End If

        If chkColonneVEModele.Checked = True Then
            g19ColonneVEModele = "1"
        Else
            g19ColonneVEModele = "0"
        End If

        If chkColonneVEImmatriculation.Checked = True Then
            g20ColonneVEImmatriculation = "1"
        Else
            g20ColonneVEImmatriculation = "0"
        End If

        If chkColonneVEDepartement.Checked = True Then
            g21ColonneVEDepartement = "1"
        Else
            g21ColonneVEDepartement = "0"
        End If

        If chkColonneVEGroupe.Checked = True Then
            g22ColonneVEGroupe = "1"
        Else
            g22ColonneVEGroupe = "0"
        End If

        If chkColonneVEConducteur.Checked = True Then
            g631ColonneVEConducteur = "1"
        Else
            g631ColonneVEConducteur = "0"
        End If

        ' Only slots 17 to 22 and 631 are overwritten; every other slot of gTablFichier keeps its
        ' current value and is written back as is.
        gTablFichier(17) = g17ColonneVENumero
        gTablFichier(18) = g18ColonneVETypeDeVehicule
        gTablFichier(19) = g19ColonneVEModele
        gTablFichier(20) = g20ColonneVEImmatriculation
        gTablFichier(21) = g21ColonneVEDepartement
        gTablFichier(22) = g22ColonneVEGroupe
        gTablFichier(631) = g631ColonneVEConducteur

        ' The full array is rewritten to config.cfg under the application data folder, and the
        ' form is closed only after this call returns.
        WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)

        Me.Close()
        Me.Dispose()


    End Sub

    Private Sub btnEnregistrer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnregistrer.Click
        Enregistrer()
    End Sub

    Private Sub Frm_KeyPressAjoutModif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Chr(Keys.Enter) is the carriage-return character (code 13), so Enter saves and closes
        ' just like the save button.
        If e.KeyChar = Chr(Keys.Enter) Then
            Enregistrer()
        End If
    End Sub


    Private Sub Frm_Personnaliser_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Only the exact string "1" checks a box; any other value, including an empty one, leaves
        ' it unchecked.
        If g17ColonneVENumero = "1" Then
            Me.chkColonneVENumero.Checked = True
        Else
            Me.chkColonneVENumero.Checked = False
        End If

        If g18ColonneVETypeDeVehicule = "1" Then
            Me.chkColonneVETypeDeVehicule.Checked = True
        Else
            Me.chkColonneVETypeDeVehicule.Checked = False
        End If

        If g19ColonneVEModele = "1" Then
            Me.chkColonneVEModele.Checked = True
        Else
            Me.chkColonneVEModele.Checked = False
        End If

        If g20ColonneVEImmatriculation = "1" Then
            Me.chkColonneVEImmatriculation.Checked = True
        Else
            Me.chkColonneVEImmatriculation.Checked = False
        End If

        If g21ColonneVEDepartement = "1" Then
            Me.chkColonneVEDepartement.Checked = True
        Else
            Me.chkColonneVEDepartement.Checked = False
        End If

        If g22ColonneVEGroupe = "1" Then
            Me.chkColonneVEGroupe.Checked = True
        Else
            Me.chkColonneVEGroupe.Checked = False
        End If

        If g631ColonneVEConducteur = "1" Then
            Me.chkColonneVEConducteur.Checked = True
        Else
            Me.chkColonneVEConducteur.Checked = False
        End If

    End Sub

    ''' <summary>
    ''' Closes without changing the flags, gTablFichier or the file, so checkbox edits made on this
    ''' form are discarded.
    ''' </summary>
    Private Sub btnAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnuler.Click
        Me.Close()
        Me.Dispose()
    End Sub
End Class
