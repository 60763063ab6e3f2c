''' <summary>
''' Uses the same pattern as the vehicle column form, but for four flags kept in globals 246 to 249
''' and array slots 246 to 249. On load, each global checks its box only when it equals 1.
''' Enregistrer, called by the save button or by Enter, writes 1 or 0 for each box into its global,
''' copies the four values as text into gTablFichier, and rewrites the whole config.cfg from that
''' array before closing. Cancel closes without writing, so the globals keep their earlier values.
''' </summary>
Public Class Frm_GestionColonnesVehiculesConduitsPersonnel
    Sub Enregistrer()

        ' The globals are updated first because the array lines below read from them; for example,
        ' an unchecked chkColonne3 gives g249 = 0 and then gTablFichier(249) = "0".
        If chkColonne0.Checked = True Then
            g246ColonneVehiculesConduitsPersonnel0 = 1
        Else
            g246ColonneVehiculesConduitsPersonnel0 = 0
        End If
        If chkColonne1.Checked = True Then
            g247ColonneVehiculesConduitsPersonnel1 = 1
        Else
            g247ColonneVehiculesConduitsPersonnel1 = 0
        End If
        If chkColonne2.Checked = True Then
            g248ColonneVehiculesConduitsPersonnel2 = 1
        Else
            g248ColonneVehiculesConduitsPersonnel2 = 0
        End If
        If chkColonne3.Checked = True Then
            g249ColonneVehiculesConduitsPersonnel3 = 1
        Else
            g249ColonneVehiculesConduitsPersonnel3 = 0
        End If

        '_______________________________________________COLONNES VEHICULES - CONDUITS
        gTablFichier(246) = g246ColonneVehiculesConduitsPersonnel0.ToString
        gTablFichier(247) = g247ColonneVehiculesConduitsPersonnel1.ToString
        gTablFichier(248) = g248ColonneVehiculesConduitsPersonnel2.ToString
        gTablFichier(249) = g249ColonneVehiculesConduitsPersonnel3.ToString

        ' WriteFile receives the entire shared array, so the settings saved by other forms in
        ' their own slots are written again unchanged.
        WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)

        Me.Close()
        Me.Dispose()


    End Sub
    Private Sub btnEnregistrer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnregistrer.Click

        Enregistrer()

    End Sub
    Private Sub Frm_KeyPressAjoutModif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        ' Chr(13) is the Enter key's carriage return, which starts the same save path as the
        ' button.
        If e.KeyChar = Chr(13) Then
            Enregistrer()
        End If

    End Sub
    ''' <summary>
    ''' A global holding 0 or any value other than 1 leaves its box unchecked.
    ''' </summary>
    Private Sub Frm_Personnaliser_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        '_______________Personnalisation des colonnes V - C
        If g246ColonneVehiculesConduitsPersonnel0 = 1 Then
            chkColonne0.Checked = True
        Else
            chkColonne0.Checked = False
        End If
        If g247ColonneVehiculesConduitsPersonnel1 = 1 Then
            chkColonne1.Checked = True
        Else
            chkColonne1.Checked = False
        End If
        If g248ColonneVehiculesConduitsPersonnel2 = 1 Then
            chkColonne2.Checked = True
        Else
            chkColonne2.Checked = False
        End If
        If g249ColonneVehiculesConduitsPersonnel3 = 1 Then
            chkColonne3.Checked = True
        Else
            chkColonne3.Checked = False
        End If

    End Sub
    Private Sub btnAnnuler_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAnnuler.Click

        Me.Close()
        Me.Dispose()

    End Sub
End Class
