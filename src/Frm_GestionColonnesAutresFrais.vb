''' <summary>
''' Presents eight checkboxes that mirror the Module1 flags g182ColonneAutresFrais0 through
''' g189ColonneAutresFrais7. On load, each box is set from its flag. Saving through the button or
''' the Enter key copies each box back to its flag as 1 or 0, puts the same value in the matching
''' gTablFichier slot (182 to 189), writes that array to config.cfg, and closes the form. Cancel
''' closes the form without changing anything.
''' </summary>
Public Class Frm_GestionColonnesAutresFrais

    ''' <summary>
    ''' Each checkbox gives 1 when checked and 0 otherwise, and the same value goes to two places:
    ''' the Module1 flag and, below, the gTablFichier slot whose index is the number in the flag's
    ''' name.
    ''' </summary>
    Public Sub Enregistrer()

        If chkColonne0.Checked = True Then
            g182ColonneAutresFrais0 = 1
        Else
            g182ColonneAutresFrais0 = 0
        End If

        If chkColonne1.Checked = True Then
            g183ColonneAutresFrais1 = 1
        Else
            g183ColonneAutresFrais1 = 0
        End If

        If chkColonne2.Checked = True Then
            g184ColonneAutresFrais2 = 1
        Else
            g184ColonneAutresFrais2 = 0
        End If

        If chkColonne3.Checked = True Then
            g185ColonneAutresFrais3 = 1
        Else
            g185ColonneAutresFrais3 = 0
        End If

        If chkColonne4.Checked = True Then
            g186ColonneAutresFrais4 = 1
        Else
            g186ColonneAutresFrais4 = 0
        End If

        If chkColonne5.Checked = True Then
            g187ColonneAutresFrais5 = 1
        Else
            g187ColonneAutresFrais5 = 0
        End If

        If chkColonne6.Checked = True Then
            g188ColonneAutresFrais6 = 1
        Else
            g188ColonneAutresFrais6 = 0
        End If

        If chkColonne7.Checked = True Then
            g189ColonneAutresFrais7 = 1
        Else
            g189ColonneAutresFrais7 = 0
        End If

        ' These slots are filled before the write because WriteFile gets the whole array, and all
        ' other indices are written with the values they already hold.
        gTablFichier(182) = g182ColonneAutresFrais0.ToString
        gTablFichier(183) = g183ColonneAutresFrais1.ToString
        gTablFichier(184) = g184ColonneAutresFrais2.ToString
        gTablFichier(185) = g185ColonneAutresFrais3.ToString
        gTablFichier(186) = g186ColonneAutresFrais4.ToString
        gTablFichier(187) = g187ColonneAutresFrais5.ToString
        gTablFichier(188) = g188ColonneAutresFrais6.ToString
        gTablFichier(189) = g189ColonneAutresFrais7.ToString

        ' The file path is built from the application data folder plus a fixed subfolder and file
        ' name, so the settings go to the same config.cfg each time.
        Module1.WriteFile(Module1.sCheminApplicationDataFolder + "\VehicleFleetManager\config.cfg", gTablFichier)

        ' The form is disposed right after it closes, so it cannot be shown again and a new
        ' instance is needed next time.
        Me.Close()
        Me.Dispose()

    End Sub

    Private Sub btnEnregistrer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnregistrer.Click

        Enregistrer()

    End Sub

    Private Sub Frm_KeyPressAjoutModif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        ' Pressing Enter saves in the same way as the save button.
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            ' Entrée 
            Enregistrer()

        End If

    End Sub

    Private Sub Frm_Personnaliser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' A box is checked only when its flag is exactly 1; a flag of 0 or 2 leaves it unchecked,
        ' and saving then stores 0 for it.
        If Module1.g182ColonneAutresFrais0 = 1 Then
            chkColonne0.Checked = True
        Else
            chkColonne0.Checked = False
        End If

        If Module1.g183ColonneAutresFrais1 = 1 Then
            chkColonne1.Checked = True
        Else
            chkColonne1.Checked = False
        End If

        If Module1.g184ColonneAutresFrais2 = 1 Then
            chkColonne2.Checked = True
        Else
            chkColonne2.Checked = False
        End If

        If Module1.g185ColonneAutresFrais3 = 1 Then
            chkColonne3.Checked = True
        Else
            chkColonne3.Checked = False
        End If

        If Module1.g186ColonneAutresFrais4 = 1 Then
            chkColonne4.Checked = True
        Else
            chkColonne4.Checked = False
        End If

        If Module1.g187ColonneAutresFrais5 = 1 Then
            chkColonne5.Checked = True
        Else
            chkColonne5.Checked = False
        End If

        If Module1.g188ColonneAutresFrais6 = 1 Then
            chkColonne6.Checked = True
        Else
            chkColonne6.Checked = False
        End If

        If Module1.g189ColonneAutresFrais7 = 1 Then
            chkColonne7.Checked = True
        Else
            chkColonne7.Checked = False
        End If

    End Sub

    ''' <summary>
    ''' The form closes without any writes, so checkbox changes made here do not reach the flags,
    ''' the array or the file.
    ''' </summary>
    Private Sub btnAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnuler.Click

        Me.Close()
        Me.Dispose()

    End Sub

End Class
