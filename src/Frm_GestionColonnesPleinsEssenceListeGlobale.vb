''' <summary>
''' Lets the user switch eighteen numbered options on or off and persists the choice. On load, each
''' global flag g340…g357 sets the matching check box chkColonne0…chkColonne17. On save, each box is
''' written back to its flag as 1 or 0. Each flag is then copied as text into slot 340 plus its box
''' number of the shared gTablFichier array, and that whole array is written to config.cfg. Box n,
''' flag g(340+n) and array index 340+n must stay aligned, so adding or removing an option means
''' changing all three, in both Enregistrer and Load.
''' </summary>
Public Class Frm_GestionColonnesPleinsEssenceListeGlobale

    ''' <summary>
    ''' Saves in a fixed order: flags from the boxes, then flags into gTablFichier, then the file,
    ''' then closing the form. The flags must be updated before being copied, or the file would
    ''' store the old values. A checked box always gives 1 and an unchecked box gives 0, so whatever
    ''' value a flag held before, it ends up as 0 or 1 after saving.
    ''' </summary>
    Public Sub Enregistrer()
        If chkColonne0.Checked = True Then
            g340ColonnePleinsEssenceGlobal0 = 1
        Else
            g340ColonnePleinsEssenceGlobal0 = 0
        End If

        If chkColonne1.Checked = True Then
            g341ColonnePleinsEssenceGlobal1 = 1
        Else
            g341ColonnePleinsEssenceGlobal1 = 0
        End If

        If chkColonne2.Checked = True Then
            g342ColonnePleinsEssenceGlobal2 = 1
        Else
            g342ColonnePleinsEssenceGlobal2 = 0
        End If

        If chkColonne3.Checked = True Then
            g343ColonnePleinsEssenceGlobal3 = 1
        Else
            g343ColonnePleinsEssenceGlobal3 = 0
        End If

        If chkColonne4.Checked = True Then
            g344ColonnePleinsEssenceGlobal4 = 1
        Else
            g344ColonnePleinsEssenceGlobal4 = 0
        End If

        If chkColonne5.Checked = True Then
            g345ColonnePleinsEssenceGlobal5 = 1
        Else
            g345ColonnePleinsEssenceGlobal5 = 0
        End If

        If chkColonne6.Checked = True Then
            g346ColonnePleinsEssenceGlobal6 = 1
        Else
            g346ColonnePleinsEssenceGlobal6 = 0
        End If

        If chkColonne7.Checked = True Then
            g347ColonnePleinsEssenceGlobal7 = 1
        Else
            g347ColonnePleinsEssenceGlobal7 = 0
        End If

        If chkColonne8.Checked = True Then
            g348ColonnePleinsEssenceGlobal8 = 1
        Else
            g348ColonnePleinsEssenceGlobal8 = 0
        End If

        If chkColonne9.Checked = True Then
            g349ColonnePleinsEssenceGlobal9 = 1
        Else
            g349ColonnePleinsEssenceGlobal9 = 0
        End If

        If chkColonne10.Checked = True Then
            g350ColonnePleinsEssenceGlobal10 = 1
        Else
            g350ColonnePleinsEssenceGlobal10 = 0
        End If

        If chkColonne11.Checked = True Then
            g351ColonnePleinsEssenceGlobal11 = 1
        Else
            g351ColonnePleinsEssenceGlobal11 = 0
        End If

        If chkColonne12.Checked = True Then
            g352ColonnePleinsEssenceGlobal12 = 1
        Else
            g352ColonnePleinsEssenceGlobal12 = 0
        End If

        If chkColonne13.Checked = True Then
            g353ColonnePleinsEssenceGlobal13 = 1
        Else
            g353ColonnePleinsEssenceGlobal13 = 0
        End If

        If chkColonne14.Checked = True Then
            g354ColonnePleinsEssenceGlobal14 = 1
        Else
            g354ColonnePleinsEssenceGlobal14 = 0
        End If

        If chkColonne15.Checked = True Then
            g355ColonnePleinsEssenceGlobal15 = 1
        Else
            g355ColonnePleinsEssenceGlobal15 = 0
        End If

        If chkColonne16.Checked = True Then
            g356ColonnePleinsEssenceGlobal16 = 1
        Else
            g356ColonnePleinsEssenceGlobal16 = 0
        End If

        If chkColonne17.Checked = True Then
            g357ColonnePleinsEssenceGlobal17 = 1
        Else
            g357ColonnePleinsEssenceGlobal17 = 0
        End If

        ' Each flag is stored as its ToString text. For example, a checked chkColonne5 makes
        ' g345ColonnePleinsEssenceGlobal5 = 1, so gTablFichier(345) becomes "1". An unchecked
        ' chkColonne12 makes gTablFichier(352) become "0".
        gTablFichier(340) = g340ColonnePleinsEssenceGlobal0.ToString
        gTablFichier(341) = g341ColonnePleinsEssenceGlobal1.ToString
        gTablFichier(342) = g342ColonnePleinsEssenceGlobal2.ToString
        gTablFichier(343) = g343ColonnePleinsEssenceGlobal3.ToString
        gTablFichier(344) = g344ColonnePleinsEssenceGlobal4.ToString
        gTablFichier(345) = g345ColonnePleinsEssenceGlobal5.ToString
        gTablFichier(346) = g346ColonnePleinsEssenceGlobal6.ToString
        gTablFichier(347) = g347ColonnePleinsEssenceGlobal7.ToString
        gTablFichier(348) = g348ColonnePleinsEssenceGlobal8.ToString
        gTablFichier(349) = g349ColonnePleinsEssenceGlobal9.ToString
        gTablFichier(350) = g350ColonnePleinsEssenceGlobal10.ToString
        gTablFichier(351) = g351ColonnePleinsEssenceGlobal11.ToString
        gTablFichier(352) = g352ColonnePleinsEssenceGlobal12.ToString
        gTablFichier(353) = g353ColonnePleinsEssenceGlobal13.ToString
        gTablFichier(354) = g354ColonnePleinsEssenceGlobal14.ToString
        gTablFichier(355) = g355ColonnePleinsEssenceGlobal15.ToString
        gTablFichier(356) = g356ColonnePleinsEssenceGlobal16.ToString
        gTablFichier(357) = g357ColonnePleinsEssenceGlobal17.ToString
        ' The entire gTablFichier array is written, not only slots 340 to 357. Every other slot is
        ' saved with whatever it holds at this moment, so the array must already contain the
        ' program's other current settings.
        WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)
        ' Closing and then disposing means this form instance cannot be shown again after saving.
        ' Callers must create a new instance to reopen it, and must not touch its controls after
        ' this call.
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub btnEnregistrer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnregistrer.Click
        Enregistrer()
    End Sub

    Private Sub Frm_KeyPressAjoutModif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Chr(13) is the carriage-return character produced by the Enter key. Pressing Enter takes
        ' the same save-and-close path as the save button.
        If e.KeyChar = Chr(13) Then Enregistrer()
    End Sub

    ''' <summary>
    ''' Fills the boxes from the global flags, not from config.cfg. The flags must therefore already
    ''' be loaded before this form opens. Only a value of exactly 1 checks a box, so any other
    ''' stored value, such as 0 or 2, shows as unchecked and will be saved back as 0.
    ''' </summary>
    Private Sub Frm_Personnaliser_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If g340ColonnePleinsEssenceGlobal0 = 1 Then
            chkColonne0.Checked = True
        Else
            chkColonne0.Checked = False
        End If

        If g341ColonnePleinsEssenceGlobal1 = 1 Then
            chkColonne1.Checked = True
        Else
            chkColonne1.Checked = False
        End If

        If g342ColonnePleinsEssenceGlobal2 = 1 Then
            chkColonne2.Checked = True
        Else
            chkColonne2.Checked = False
        End If

        If g343ColonnePleinsEssenceGlobal3 = 1 Then
            chkColonne3.Checked = True
        Else
            chkColonne3.Checked = False
        End If

        If g344ColonnePleinsEssenceGlobal4 = 1 Then
            chkColonne4.Checked = True
        Else
            chkColonne4.Checked = False
        End If

        If g345ColonnePleinsEssenceGlobal5 = 1 Then
            chkColonne5.Checked = True
        Else
            chkColonne5.Checked = False
        End If

        If g346ColonnePleinsEssenceGlobal6 = 1 Then
            chkColonne6.Checked = True
        Else
            chkColonne6.Checked = False
        End If

        If g347ColonnePleinsEssenceGlobal7 = 1 Then
            chkColonne7.Checked = True
        Else
            chkColonne7.Checked = False
        End If

        If g348ColonnePleinsEssenceGlobal8 = 1 Then
            chkColonne8.Checked = True
        Else
            chkColonne8.Checked = False
        End If

        If g349ColonnePleinsEssenceGlobal9 = 1 Then
            chkColonne9.Checked = True
        Else
            chkColonne9.Checked = False
        End If

        If g350ColonnePleinsEssenceGlobal10 = 1 Then
            chkColonne10.Checked = True
        Else
            chkColonne10.Checked = False
        End If

        If g351ColonnePleinsEssenceGlobal11 = 1 Then
            chkColonne11.Checked = True
        Else
            chkColonne11.Checked = False
        End If

        If g352ColonnePleinsEssenceGlobal12 = 1 Then
            chkColonne12.Checked = True
        Else
            chkColonne12.Checked = False
        End If

        If g353ColonnePleinsEssenceGlobal13 = 1 Then
            chkColonne13.Checked = True
        Else
            chkColonne13.Checked = False
        End If

        If g354ColonnePleinsEssenceGlobal14 = 1 Then
            chkColonne14.Checked = True
        Else
            chkColonne14.Checked = False
        End If

        If g355ColonnePleinsEssenceGlobal15 = 1 Then
            chkColonne15.Checked = True
        Else
            chkColonne15.Checked = False
        End If

        If g356ColonnePleinsEssenceGlobal16 = 1 Then
            chkColonne16.Checked = True
        Else
            chkColonne16.Checked = False
        End If

        If g357ColonnePleinsEssenceGlobal17 = 1 Then
            chkColonne17.Checked = True
        Else
            chkColonne17.Checked = False
        End If

    End Sub

    ''' <summary>
    ''' Closes without updating the flags, gTablFichier or the file, so any box changes are
    ''' discarded. A new instance will start again from the unchanged global flags.
    ''' </summary>
    Private Sub btnAnnuler_Click(sender As System.Object, e As System.EventArgs) Handles btnAnnuler.Click
        Me.Close()
        Me.Dispose()
    End Sub
End Class
