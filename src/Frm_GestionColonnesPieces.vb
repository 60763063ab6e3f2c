' Lets the user choose which of seven columns are shown in a list, kept as 1/0 flags in the shared
' globals g104ColonneEntretien0 through g110ColonneEntretien6. Loading the form copies the flags
' into seven check boxes. Saving, from the button or the Enter key, reads the boxes back into the
' flags, copies each into gTablFichier at the index matching its number, and writes the whole
' array to config.cfg before closing. Cancel closes without writing, leaving both the globals and
' the file unchanged.
Option Strict On
Option Explicit On
Option Infer Off

Public Class Frm_GestionColonnesPieces

    '-------------------------------------------------------------------------------------------------------
    '   Name : Enregistrer
    '-------------------------------------------------------------------------------------------------------
    Sub Enregistrer()

        If chkColonne0.Checked = True Then
            g104ColonneEntretien0 = 1
        Else
            g104ColonneEntretien0 = 0
        End If

        If chkColonne1.Checked = True Then
            g105ColonneEntretien1 = 1
        Else
            g105ColonneEntretien1 = 0
        End If

        If chkColonne2.Checked = True Then
            g106ColonneEntretien2 = 1
        Else
            g106ColonneEntretien2 = 0
        End If

        If chkColonne3.Checked = True Then
            g107ColonneEntretien3 = 1
        Else
            g107ColonneEntretien3 = 0
        End If

        If chkColonne4.Checked = True Then
            g108ColonneEntretien4 = 1
        Else
            g108ColonneEntretien4 = 0
        End If

        If chkColonne5.Checked = True Then
            g109ColonneEntretien5 = 1
        Else
            g109ColonneEntretien5 = 0
        End If

        If chkColonne6.Checked = True Then
            g110ColonneEntretien6 = 1
        Else
            g110ColonneEntretien6 = 0
        End If
        ' Sauvegarde de la config dans le tableau global
        gTablFichier(104) = g104ColonneEntretien0.ToString
        gTablFichier(105) = g105ColonneEntretien1.ToString
        gTablFichier(106) = g106ColonneEntretien2.ToString
        gTablFichier(107) = g107ColonneEntretien3.ToString
        gTablFichier(108) = g108ColonneEntretien4.ToString
        gTablFichier(109) = g109ColonneEntretien5.ToString
        gTablFichier(110) = g110ColonneEntretien6.ToString

        ' Ecriture dans le fichier config.cfg
        WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)

        Me.Close()
        Me.Dispose()

    End Sub


    '-------------------------------------------------------------------------------------------------------
    '   Name : btnEnregistrer_Click
    '-------------------------------------------------------------------------------------------------------
    Private Sub btnEnregistrer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnregistrer.Click
        Enregistrer()
    End Sub


    '-------------------------------------------------------------------------------------------------------
    '   Name : Frm_KeyPressAjoutModif_KeyPress
    '-------------------------------------------------------------------------------------------------------
    Private Sub Frm_KeyPressAjoutModif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        ' Si la touche Entrée est utilisée
        If e.KeyChar = ChrW(Windows.Forms.Keys.Enter) Then
            ' Enregistrement de la configuration
            Enregistrer()
        End If

    End Sub

    Private Sub Frm_Personnaliser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Only a stored 1 ticks a box. A value such as 2 leaves it unticked, and it becomes 0 on
        ' the next save.
        If g104ColonneEntretien0 = 1 Then
            chkColonne0.Checked = True
        Else
            chkColonne0.Checked = False
        End If


        If g105ColonneEntretien1 = 1 Then
            chkColonne1.Checked = True
        Else
            chkColonne1.Checked = False
        End If

        If g106ColonneEntretien2 = 1 Then
            chkColonne2.Checked = True
        Else
            chkColonne2.Checked = False
        End If

        If g107ColonneEntretien3 = 1 Then
            chkColonne3.Checked = True
        Else
            chkColonne3.Checked = False
        End If

        If g108ColonneEntretien4 = 1 Then
            chkColonne4.Checked = True
        Else
            chkColonne4.Checked = False
        End If

        If g109ColonneEntretien5 = 1 Then
            chkColonne5.Checked = True
        Else
            chkColonne5.Checked = False
        End If

        If g110ColonneEntretien6 = 1 Then
            chkColonne6.Checked = True
        Else
            chkColonne6.Checked = False
        End If

    End Sub

    Private Sub btnAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnuler.Click
        Me.Close()
        Me.Dispose()
    End Sub
End Class
