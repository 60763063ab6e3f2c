''' <summary>
''' Lets the user switch four column flags on or off and saves them to the configuration file. On
''' load, each shared global flag sets its checkbox, and only the value 1 gives a checked box.
''' Saving, by button or by Enter, turns the boxes back into 1 or 0, copies them as text into slots
''' 214 to 217 of the shared gTablFichier array, and rewrites the whole file from that array. Cancel
''' closes the form without changing the globals or the file.
''' </summary>
Public Class Frm_GestionColonnesVehiculesConduits
    ''' <summary>
    ''' Each global must be set before the array copy below, because the array entries are built
    ''' from the globals; for example, chkColonne2 checked gives g216 = 1 and then gTablFichier(216)
    ''' = "1".
    ''' </summary>
    Sub Enregistrer()

        If chkColonne0.Checked = True Then
            g214ColonneVehiculesConduits0 = 1
        Else
            g214ColonneVehiculesConduits0 = 0
        End If
        If chkColonne1.Checked = True Then
            g215ColonneVehiculesConduits1 = 1
        Else
            g215ColonneVehiculesConduits1 = 0
        End If
        If chkColonne2.Checked = True Then
            g216ColonneVehiculesConduits2 = 1
        Else
            g216ColonneVehiculesConduits2 = 0
        End If
        If chkColonne3.Checked = True Then
            g217ColonneVehiculesConduits3 = 1
        Else
            g217ColonneVehiculesConduits3 = 0
        End If

        '_______________________________________________COLONNES VEHICULES - CONDUITS
        gTablFichier(214) = g214ColonneVehiculesConduits0.ToString
        gTablFichier(215) = g215ColonneVehiculesConduits1.ToString
        gTablFichier(216) = g216ColonneVehiculesConduits2.ToString
        gTablFichier(217) = g217ColonneVehiculesConduits3.ToString

        ' The whole gTablFichier array is written out, so every other slot is saved exactly as it
        ' is in memory and only 214 to 217 are new.
        WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)

        Me.Close()
        Me.Dispose()


    End Sub
    Private Sub btnEnregistrer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnregistrer.Click

        Enregistrer()

    End Sub
    Private Sub Frm_KeyPressAjoutModif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        ' Chr(13) is the carriage return that Enter sends, so Enter saves just like the button.
        If e.KeyChar = Chr(13) Then
            Enregistrer()
        End If

    End Sub
    Private Sub Frm_Personnaliser_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' With KeyPreview on, the form gets key presses before the focused checkbox does, so the
        ' Enter check above works from any control.
        Me.KeyPreview = True

        '_______________Personnalisation des colonnes V - C
        If g214ColonneVehiculesConduits0 = 1 Then
            chkColonne0.Checked = True
        Else
            chkColonne0.Checked = False
        End If
        If g215ColonneVehiculesConduits1 = 1 Then
            chkColonne1.Checked = True
        Else
            chkColonne1.Checked = False
        End If
        If g216ColonneVehiculesConduits2 = 1 Then
            chkColonne2.Checked = True
        Else
            chkColonne2.Checked = False
        End If
        If g217ColonneVehiculesConduits3 = 1 Then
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
