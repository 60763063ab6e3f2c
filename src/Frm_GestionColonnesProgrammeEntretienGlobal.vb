''' <summary>
''' Edits nine on/off flags that live in shared variables, each stored as the string "1" (checked)
''' or "0" (unchecked). On load, the form copies each flag into its matching checkbox. Saving,
''' through the button or the Enter key, runs the reverse: it updates the flags first, then copies
''' them into slots 280 to 288 of the shared gTablFichier array, then writes that array to
''' config.cfg. Cancelling only closes the form, so the flags and the file keep their earlier
''' values.
''' </summary>
Public Class Frm_GestionColonnesProgrammeEntretienGlobal
    ''' <summary>
    ''' Each flag is set only to "1" or "0", never left empty, so a later load always reads a
    ''' definite state.
    ''' </summary>
    Public Sub Enregistrer()
        If Me.chkColonne0.Checked Then
            g280ColonneProgrammeEntretienGlobal0 = "1"
        Else
            g280ColonneProgrammeEntretienGlobal0 = "0"
        End If
        If Me.chkColonne1.Checked Then
            g281ColonneProgrammeEntretienGlobal1 = "1"
        Else
            g281ColonneProgrammeEntretienGlobal1 = "0"
        End If
        If Me.chkColonne2.Checked Then
            g282ColonneProgrammeEntretienGlobal2 = "1"
        Else
            g282ColonneProgrammeEntretienGlobal2 = "0"
        End If
        If Me.chkColonne3.Checked Then
            g283ColonneProgrammeEntretienGlobal3 = "1"
        Else
            g283ColonneProgrammeEntretienGlobal3 = "0"
        End If
        If Me.chkColonne4.Checked Then
            g284ColonneProgrammeEntretienGlobal4 = "1"
        Else
            g284ColonneProgrammeEntretienGlobal4 = "0"
        End If
        If Me.chkColonne5.Checked Then
            g285ColonneProgrammeEntretienGlobal5 = "1"
        Else
            g285ColonneProgrammeEntretienGlobal5 = "0"
        End If
        If Me.chkColonne6.Checked Then
            g286ColonneProgrammeEntretienGlobal6 = "1"
        Else
            g286ColonneProgrammeEntretienGlobal6 = "0"
        End If
        If Me.chkColonne7.Checked Then
            g287ColonneProgrammeEntretienGlobal7 = "1"
        Else
            g287ColonneProgrammeEntretienGlobal7 = "0"
        End If
        If Me.chkColonne8.Checked Then
            g288ColonneProgrammeEntretienGlobal8 = "1"
        Else
            g288ColonneProgrammeEntretienGlobal8 = "0"
        End If

        ' The copy into the array has to follow the flag updates above; otherwise the file would
        ' receive the values from before this edit.
        gTablFichier(280) = g280ColonneProgrammeEntretienGlobal0
        gTablFichier(281) = g281ColonneProgrammeEntretienGlobal1
        gTablFichier(282) = g282ColonneProgrammeEntretienGlobal2
        gTablFichier(283) = g283ColonneProgrammeEntretienGlobal3
        gTablFichier(284) = g284ColonneProgrammeEntretienGlobal4
        gTablFichier(285) = g285ColonneProgrammeEntretienGlobal5
        gTablFichier(286) = g286ColonneProgrammeEntretienGlobal6
        gTablFichier(287) = g287ColonneProgrammeEntretienGlobal7
        gTablFichier(288) = g288ColonneProgrammeEntretienGlobal8

        ' The entire array is written, so every other slot goes to disk with whatever value it
        ' holds at this moment. The path is built from the shared application-data folder.
        WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)

        ' Close runs before Dispose, so closing-time handlers still see a live form.
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub btnEnregistrer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEnregistrer.Click
        Enregistrer()
    End Sub

    Private Sub Frm_KeyPressAjoutModif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Keys.Enter converts to character code 13, which is the carriage return that a KeyPress
        ' reports for Enter.
        If e.KeyChar = ChrW(Keys.Enter) Then
            Enregistrer()
        End If
    End Sub

    ''' <summary>
    ''' Only an exact "1" checks a box. An empty string, Nothing or any other value leaves it
    ''' unchecked, and the next save then stores "0" for it.
    ''' </summary>
    Private Sub Frm_Personnaliser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If g280ColonneProgrammeEntretienGlobal0 = "1" Then
            Me.chkColonne0.Checked = True
        Else
            Me.chkColonne0.Checked = False
        End If
        If g281ColonneProgrammeEntretienGlobal1 = "1" Then
            Me.chkColonne1.Checked = True
        Else
            Me.chkColonne1.Checked = False
        End If
        If g282ColonneProgrammeEntretienGlobal2 = "1" Then
            Me.chkColonne2.Checked = True
        Else
            Me.chkColonne2.Checked = False
        End If
        If g283ColonneProgrammeEntretienGlobal3 = "1" Then
            Me.chkColonne3.Checked = True
        Else
            Me.chkColonne3.Checked = False
        End If
        If g284ColonneProgrammeEntretienGlobal4 = "1" Then
            Me.chkColonne4.Checked = True
        Else
            Me.chkColonne4.Checked = False
        End If
        If g285ColonneProgrammeEntretienGlobal5 = "1" Then
            Me.chkColonne5.Checked = True
        Else
            Me.chkColonne5.Checked = False
        End If
        If g286ColonneProgrammeEntretienGlobal6 = "1" Then
            Me.chkColonne6.Checked = True
        Else
            Me.chkColonne6.Checked = False
        End If
        If g287ColonneProgrammeEntretienGlobal7 = "1" Then
            Me.chkColonne7.Checked = True
        Else
            Me.chkColonne7.Checked = False
        End If
        If g288ColonneProgrammeEntretienGlobal8 = "1" Then
            Me.chkColonne8.Checked = True
        Else
            Me.chkColonne8.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Nothing is assigned here, so unsaved checkbox changes are dropped and the flags and config
    ''' file stay as they were.
    ''' </summary>
    Private Sub btnAnnuler_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAnnuler.Click
        Me.Close()
        Me.Dispose()
    End Sub
End Class
