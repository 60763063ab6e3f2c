' Lets the user choose which of thirteen columns appear in the global other-costs list, and saves
' that choice. On load, each global setting from g412ColonneAutresFraisGlobal0 to
' g424ColonneAutresFraisGlobal12 is copied into the matching checkbox, chkColonne0 to
' chkColonne12. Saving reverses this: it sets each global to 1 or 0, copies it as text into
' gTablFichier at the index that matches the number in its name, and passes the array to WriteFile
' before closing the form. Cancel closes the form without touching the globals or the file.
Imports System.Data.SqlClient
Public Class Frm_GestionColonnesAutresFraisListeGlobale


    ''' <summary>
    ''' Procédure qui permet d'enregistrer les données.
    ''' </summary>
    Public Sub Enregistrer()

        'application des modifications des colonnes dans le fichier de configuration
        If chkColonne0.Checked = True Then
            ' A ticked box is stored as 1 and an unticked one as 0, so every global always leaves
            ' this method holding exactly 0 or 1.
            g412ColonneAutresFraisGlobal0 = 1
        Else
            g412ColonneAutresFraisGlobal0 = 0
        End If
        If chkColonne1.Checked = True Then
            g413ColonneAutresFraisGlobal1 = 1
        Else
            g413ColonneAutresFraisGlobal1 = 0
        End If
        If chkColonne2.Checked = True Then
            g414ColonneAutresFraisGlobal2 = 1
        Else
            g414ColonneAutresFraisGlobal2 = 0
        End If
        If chkColonne3.Checked = True Then
            g415ColonneAutresFraisGlobal3 = 1
        Else
            g415ColonneAutresFraisGlobal3 = 0
        End If
        If chkColonne4.Checked = True Then
            g416ColonneAutresFraisGlobal4 = 1
        Else
            g416ColonneAutresFraisGlobal4 = 0
        End If
        If chkColonne5.Checked = True Then
            g417ColonneAutresFraisGlobal5 = 1
        Else
            g417ColonneAutresFraisGlobal5 = 0
        End If
        If chkColonne6.Checked = True Then
            g418ColonneAutresFraisGlobal6 = 1
        Else
            g418ColonneAutresFraisGlobal6 = 0
        End If
        If chkColonne7.Checked = True Then
            g419ColonneAutresFraisGlobal7 = 1
        Else
            g419ColonneAutresFraisGlobal7 = 0
        End If
        If chkColonne8.Checked = True Then
            g420ColonneAutresFraisGlobal8 = 1
        Else
            g420ColonneAutresFraisGlobal8 = 0
        End If
        If chkColonne9.Checked = True Then
            g421ColonneAutresFraisGlobal9 = 1
        Else
            g421ColonneAutresFraisGlobal9 = 0
        End If
        If chkColonne10.Checked = True Then
            g422ColonneAutresFraisGlobal10 = 1
        Else
            g422ColonneAutresFraisGlobal10 = 0
        End If
        If chkColonne11.Checked = True Then
            g423ColonneAutresFraisGlobal11 = 1
        Else
            g423ColonneAutresFraisGlobal11 = 0
        End If
        If chkColonne12.Checked = True Then
            g424ColonneAutresFraisGlobal12 = 1
        Else
            g424ColonneAutresFraisGlobal12 = 0
        End If

        ' The globals are updated first and then copied into the array, so memory and the saved
        ' data agree. For example, g417ColonneAutresFraisGlobal5 goes into gTablFichier(417). Only
        ' slots 412 to 424 are changed here, and every other slot keeps the value it already had.
        gTablFichier(412) = g412ColonneAutresFraisGlobal0.ToString
        gTablFichier(413) = g413ColonneAutresFraisGlobal1.ToString
        gTablFichier(414) = g414ColonneAutresFraisGlobal2.ToString
        gTablFichier(415) = g415ColonneAutresFraisGlobal3.ToString
        gTablFichier(416) = g416ColonneAutresFraisGlobal4.ToString
        gTablFichier(417) = g417ColonneAutresFraisGlobal5.ToString
        gTablFichier(418) = g418ColonneAutresFraisGlobal6.ToString
        gTablFichier(419) = g419ColonneAutresFraisGlobal7.ToString
        gTablFichier(420) = g420ColonneAutresFraisGlobal8.ToString
        gTablFichier(421) = g421ColonneAutresFraisGlobal9.ToString
        gTablFichier(422) = g422ColonneAutresFraisGlobal10.ToString
        gTablFichier(423) = g423ColonneAutresFraisGlobal11.ToString
        gTablFichier(424) = g424ColonneAutresFraisGlobal12.ToString

        ' The full gTablFichier array is passed to WriteFile together with the config.cfg path
        ' under the application data folder.
        WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)

        ' Saving also ends the form. Because Enregistrer is public, calling it from another form
        ' closes and disposes this one too.
        Me.Close()
        Me.Dispose()

    End Sub

    Private Sub btnEnregistrer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnregistrer.Click
        Call Enregistrer()
    End Sub

    Private Sub Frm_KeyPressAjoutModif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Chr(13) is the Enter key, so Enter acts like the save button whenever this KeyPress
        ' event fires.
        If e.KeyChar = Chr(13) Then
            Call Enregistrer()
        End If
    End Sub

    ''' <summary>
    ''' This is the reverse of Enregistrer. Only a stored value of exactly 1 ticks a box, so any
    ''' other value, such as 0 or something unexpected, shows the box unticked.
    ''' </summary>
    Private Sub Frm_Personnaliser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'affectation des vignettes en fonction des paramètres de configuration
        If g412ColonneAutresFraisGlobal0 = 1 Then chkColonne0.Checked = True Else chkColonne0.Checked = False
        If g413ColonneAutresFraisGlobal1 = 1 Then chkColonne1.Checked = True Else chkColonne1.Checked = False
        If g414ColonneAutresFraisGlobal2 = 1 Then chkColonne2.Checked = True Else chkColonne2.Checked = False
        If g415ColonneAutresFraisGlobal3 = 1 Then chkColonne3.Checked = True Else chkColonne3.Checked = False
        If g416ColonneAutresFraisGlobal4 = 1 Then chkColonne4.Checked = True Else chkColonne4.Checked = False
        If g417ColonneAutresFraisGlobal5 = 1 Then chkColonne5.Checked = True Else chkColonne5.Checked = False
        If g418ColonneAutresFraisGlobal6 = 1 Then chkColonne6.Checked = True Else chkColonne6.Checked = False
        If g419ColonneAutresFraisGlobal7 = 1 Then chkColonne7.Checked = True Else chkColonne7.Checked = False
        If g420ColonneAutresFraisGlobal8 = 1 Then chkColonne8.Checked = True Else chkColonne8.Checked = False
        If g421ColonneAutresFraisGlobal9 = 1 Then chkColonne9.Checked = True Else chkColonne9.Checked = False
        If g422ColonneAutresFraisGlobal10 = 1 Then chkColonne10.Checked = True Else chkColonne10.Checked = False
        If g423ColonneAutresFraisGlobal11 = 1 Then chkColonne11.Checked = True Else chkColonne11.Checked = False
        If g424ColonneAutresFraisGlobal12 = 1 Then chkColonne12.Checked = True Else chkColonne12.Checked = False

    End Sub

    ''' <summary>
    ''' The globals change only in Enregistrer, so closing here drops any checkbox changes and
    ''' leaves both the settings and the file as they were.
    ''' </summary>
    Private Sub btnAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnuler.Click
        Me.Close()
        Me.Dispose()
    End Sub
End Class
