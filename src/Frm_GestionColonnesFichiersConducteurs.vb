''' <summary>
''' Edits four on/off flags for the columns of the drivers' files. On load, the checkboxes are set
''' from the globals g234ColonneFichiersConducteurs0 to 3. Enregistrer runs from the save button or
''' the Enter key. It stores each box as 1 or 0 in those globals, copies them as text into slots 234
''' to 237 of the shared gTablFichier array, and passes the whole array to WriteFile for config.cfg.
''' Cancel closes the form without saving.
''' </summary>
Public Class Frm_GestionColonnesFichiersConducteurs
    ''' <summary>
    ''' A checked box gives 1 and a cleared one gives 0, so the globals only ever hold 0 or 1 after
    ''' a save.
    ''' </summary>
    Public Sub Enregistrer()
        If chkColonne0.Checked = True Then
            g234ColonneFichiersConducteurs0 = 1
        Else
            g234ColonneFichiersConducteurs0 = 0
        End If
        If chkColonne1.Checked = True Then
            g235ColonneFichiersConducteurs1 = 1
        Else
            g235ColonneFichiersConducteurs1 = 0
        End If
        If chkColonne2.Checked = True Then
            g236ColonneFichiersConducteurs2 = 1
        Else
            g236ColonneFichiersConducteurs2 = 0
        End If
        If chkColonne3.Checked = True Then
            g237ColonneFichiersConducteurs3 = 1
        Else
            g237ColonneFichiersConducteurs3 = 0
        End If
        ' Each value is stored as text, for example 1 becomes "1", in the slot matching the number
        ' in its global's name.
        gTablFichier(234) = g234ColonneFichiersConducteurs0.ToString
        gTablFichier(235) = g235ColonneFichiersConducteurs1.ToString
        gTablFichier(236) = g236ColonneFichiersConducteurs2.ToString
        gTablFichier(237) = g237ColonneFichiersConducteurs3.ToString
        ' The entire shared array is passed, so any other settings already held in gTablFichier
        ' are written along with these four.
        WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)
        ' After Dispose this instance cannot be shown again, so each later use needs a new form.
        Me.Close()
        Me.Dispose()
    End Sub
    Private Sub btnEnregistrer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnregistrer.Click
        Enregistrer()
    End Sub

    Private Sub Frm_KeyPressAjoutModif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Character 13 is Enter, so pressing it saves and closes just like the save button.
        If e.KeyChar = ChrW(13) Then
            Enregistrer()
        End If
    End Sub


    Private Sub Frm_Personnaliser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' With KeyPreview on, the form's KeyPress handler sees Enter even while a checkbox has
        ' focus.
        Me.KeyPreview = True
        ' Only a stored 1 checks a box; any other value, such as 2, leaves it unchecked, and the
        ' next save turns it into 0.
        If g234ColonneFichiersConducteurs0 = 1 Then
            chkColonne0.Checked = True
        Else
            chkColonne0.Checked = False
        End If
        If g235ColonneFichiersConducteurs1 = 1 Then
            chkColonne1.Checked = True
        Else
            chkColonne1.Checked = False
        End If
        If g236ColonneFichiersConducteurs2 = 1 Then
            chkColonne2.Checked = True
        Else
            chkColonne2.Checked = False
        End If
        If g237ColonneFichiersConducteurs3 = 1 Then
            chkColonne3.Checked = True
        Else
            chkColonne3.Checked = False
        End If
    End Sub

    Private Sub btnAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnuler.Click
        ' The globals and config.cfg are left as they were.
        Me.Close()
        Me.Dispose()
    End Sub
End Class
