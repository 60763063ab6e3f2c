' Lets the user choose which of five personnel-list columns are shown, stored as 1/0 flags in the
' shared globals g254ColonnePersonnel0 through g258ColonnePersonnel4. On load the flags set the
' check boxes. Saving, by button or Enter key, reads the boxes back into the flags, copies them
' into gTablFichier at the slots matching their numbers, writes that whole array to config.cfg and
' closes the form. Cancelling closes it without touching the flags or the file, so the globals
' keep their earlier values.
Option Strict On
Option Explicit On
Option Infer Off

Public Class Frm_GestionColonnesPersonnel

    '-------------------------------------------------------------------------------------------------------
    '   Name : Enregistrer
    '-------------------------------------------------------------------------------------------------------
    Sub Enregistrer()

        If chkColonne0.Checked = True Then
            g254ColonnePersonnel0 = 1
        Else
            g254ColonnePersonnel0 = 0
        End If

        If chkColonne1.Checked = True Then
            g255ColonnePersonnel1 = 1
        Else
            g255ColonnePersonnel1 = 0
        End If

        If chkColonne2.Checked = True Then
            g256ColonnePersonnel2 = 1
        Else
            g256ColonnePersonnel2 = 0
        End If

        If chkColonne3.Checked = True Then
            g257ColonnePersonnel3 = 1
        Else
            g257ColonnePersonnel3 = 0
        End If

        If chkColonne4.Checked = True Then
            g258ColonnePersonnel4 = 1
        Else
            g258ColonnePersonnel4 = 0
        End If

        ' Sauvegarde de la config dans le tableau global
        gTablFichier(254) = g254ColonnePersonnel0.ToString
        gTablFichier(255) = g255ColonnePersonnel1.ToString
        gTablFichier(256) = g256ColonnePersonnel2.ToString
        gTablFichier(257) = g257ColonnePersonnel3.ToString
        gTablFichier(258) = g258ColonnePersonnel4.ToString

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

        ' Le formulaire reçoit les touches avant ses contrôles, pour que Entrée enregistre
        Me.KeyPreview = True

        ' Only the exact value 1 checks a box. Any other stored value, say 2, leaves it unchecked,
        ' and a later save turns it into 0.
        If g254ColonnePersonnel0 = 1 Then
            chkColonne0.Checked = True
        Else
            chkColonne0.Checked = False
        End If

        If g255ColonnePersonnel1 = 1 Then
            chkColonne1.Checked = True
        Else
            chkColonne1.Checked = False
        End If

        If g256ColonnePersonnel2 = 1 Then
            chkColonne2.Checked = True
        Else
            chkColonne2.Checked = False
        End If

        If g257ColonnePersonnel3 = 1 Then
            chkColonne3.Checked = True
        Else
            chkColonne3.Checked = False
        End If

        If g258ColonnePersonnel4 = 1 Then
            chkColonne4.Checked = True
        Else
            chkColonne4.Checked = False
        End If

    End Sub

    Private Sub btnAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnuler.Click
        ' Leaves without calling Enregistrer, so check box changes made in this session are
        ' discarded.
        Me.Close()
        Me.Dispose()
    End Sub
End Class
