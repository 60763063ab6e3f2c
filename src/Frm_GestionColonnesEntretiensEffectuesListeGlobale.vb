' Shows thirteen checkboxes that mirror thirteen shared integer flags, then saves the user's
' choices back to those flags and to the config file. On load, each box is ticked only when its
' flag equals 1. On save, each flag becomes 1 or 0 from its box. The flags are copied as text into
' slots 301 to 313 of the shared gTablFichier array, and that whole array is written to config.cfg
' under the application data folder. Cancel closes the form without touching the flags or the
' file.
Option Explicit On
Option Strict On
Public Class Frm_GestionColonnesEntretiensEffectuesListeGlobale

    ''' <summary>
    ''' Saves the choices, and is reached from both the save button and the Return key. The flags
    ''' must be set before they are copied into the array, because the array entries take their
    ''' values from the flags.
    ''' </summary>
    Public Sub Enregistrer()

        ' Each box maps to one flag, with no third value. For example, a ticked chkColonne3 sets
        ' g304 to 1, and the copy step later stores "1" in gTablFichier(304).
        If chkColonne0.Checked = True Then
            g301ColonneEntretiensGlobal0 = 1
        Else
            g301ColonneEntretiensGlobal0 = 0
        End If
        If chkColonne1.Checked = True Then
            g302ColonneEntretiensGlobal1 = 1
        Else
            g302ColonneEntretiensGlobal1 = 0
        End If
        If chkColonne2.Checked = True Then
            g303ColonneEntretiensGlobal2 = 1
        Else
            g303ColonneEntretiensGlobal2 = 0
        End If
        If chkColonne3.Checked = True Then
            g304ColonneEntretiensGlobal3 = 1
        Else
            g304ColonneEntretiensGlobal3 = 0
        End If
        If chkColonne4.Checked = True Then
            g305ColonneEntretiensGlobal4 = 1
        Else
            g305ColonneEntretiensGlobal4 = 0
        End If
        If chkColonne5.Checked = True Then
            g306ColonneEntretiensGlobal5 = 1
        Else
            g306ColonneEntretiensGlobal5 = 0
        End If
        If chkColonne6.Checked = True Then
            g307ColonneEntretiensGlobal6 = 1
        Else
            g307ColonneEntretiensGlobal6 = 0
        End If
        If chkColonne7.Checked = True Then
            g308ColonneEntretiensGlobal7 = 1
        Else
            g308ColonneEntretiensGlobal7 = 0
        End If
        If chkColonne8.Checked = True Then
            g309ColonneEntretiensGlobal8 = 1
        Else
            g309ColonneEntretiensGlobal8 = 0
        End If
        If chkColonne9.Checked = True Then
            g310ColonneEntretiensGlobal9 = 1
        Else
            g310ColonneEntretiensGlobal9 = 0
        End If
        If chkColonne10.Checked = True Then
            g311ColonneEntretiensGlobal10 = 1
        Else
            g311ColonneEntretiensGlobal10 = 0
        End If
        If chkColonne11.Checked = True Then
            g312ColonneEntretiensGlobal11 = 1
        Else
            g312ColonneEntretiensGlobal11 = 0
        End If
        If chkColonne12.Checked = True Then
            g313ColonneEntretiensGlobal12 = 1
        Else
            g313ColonneEntretiensGlobal12 = 0
        End If
        'Enregistrer les données dans le tableau 
        gTablFichier(301) = CType(g301ColonneEntretiensGlobal0, String)
        ' Each slot index matches its flag's numeric prefix: 301 holds column 0 and 313 holds
        ' column 12. CType of the Integer gives the text "1" or "0".
        gTablFichier(302) = CType(g302ColonneEntretiensGlobal1, String)
        gTablFichier(303) = CType(g303ColonneEntretiensGlobal2, String)
        gTablFichier(304) = CType(g304ColonneEntretiensGlobal3, String)
        gTablFichier(305) = CType(g305ColonneEntretiensGlobal4, String)
        gTablFichier(306) = CType(g306ColonneEntretiensGlobal5, String)
        gTablFichier(307) = CType(g307ColonneEntretiensGlobal6, String)
        gTablFichier(308) = CType(g308ColonneEntretiensGlobal7, String)
        gTablFichier(309) = CType(g309ColonneEntretiensGlobal8, String)
        gTablFichier(310) = CType(g310ColonneEntretiensGlobal9, String)
        gTablFichier(311) = CType(g311ColonneEntretiensGlobal10, String)
        gTablFichier(312) = CType(g312ColonneEntretiensGlobal11, String)
        gTablFichier(313) = CType(g313ColonneEntretiensGlobal12, String)
        'Ecrire dans le fichier 
        WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)

        ' The form closes only after the write returns. If WriteFile throws, these lines are
        ' skipped and the form stays open, although the flags and the array have already been
        ' changed.
        Me.Close()
        Me.Dispose()

    End Sub

    Private Sub btnEnregistrer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnregistrer.Click
        'Enregistrer
        Enregistrer()
    End Sub

    ''' <summary>
    ''' Pressing Return while this handler receives key presses runs the same save path as the
    ''' button, so it also closes the form.
    ''' </summary>
    Private Sub Frm_KeyPressAjoutModif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If (e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return)) Then
            'Enregistrer
            Enregistrer()
        End If
    End Sub

    ''' <summary>
    ''' Any flag value other than 1, including unexpected ones, leaves its box unticked. A later
    ''' save therefore normalises such a value to 0.
    ''' </summary>
    Private Sub Frm_Personnaliser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If g301ColonneEntretiensGlobal0 = 1 Then
            chkColonne0.Checked = True
        Else
            chkColonne0.Checked = False
        End If
        If g302ColonneEntretiensGlobal1 = 1 Then
            chkColonne1.Checked = True
        Else
            chkColonne1.Checked = False
        End If
        If g303ColonneEntretiensGlobal2 = 1 Then
            chkColonne2.Checked = True
        Else
            chkColonne2.Checked = False
        End If
        If g304ColonneEntretiensGlobal3 = 1 Then
            chkColonne3.Checked = True
        Else
            chkColonne3.Checked = False
        End If
        If g305ColonneEntretiensGlobal4 = 1 Then
            chkColonne4.Checked = True
        Else
            chkColonne4.Checked = False
        End If
        If g306ColonneEntretiensGlobal5 = 1 Then
            chkColonne5.Checked = True
        Else
            chkColonne5.Checked = False
        End If
        If g307ColonneEntretiensGlobal6 = 1 Then
            chkColonne6.Checked = True
        Else
            chkColonne6.Checked = False
        End If
        If g308ColonneEntretiensGlobal7 = 1 Then
            chkColonne7.Checked = True
        Else
            chkColonne7.Checked = False
        End If
        If g309ColonneEntretiensGlobal8 = 1 Then
            chkColonne8.Checked = True
        Else
            chkColonne8.Checked = False
        End If
        If g310ColonneEntretiensGlobal9 = 1 Then
            chkColonne9.Checked = True
        Else
            chkColonne9.Checked = False
        End If
        If g311ColonneEntretiensGlobal10 = 1 Then
            chkColonne10.Checked = True
        Else
            chkColonne10.Checked = False
        End If
        If g312ColonneEntretiensGlobal11 = 1 Then
            chkColonne11.Checked = True
        Else
            chkColonne11.Checked = False
        End If
        If g313ColonneEntretiensGlobal12 = 1 Then
            chkColonne12.Checked = True
        Else
            chkColonne12.Checked = False
        End If


    End Sub

    ''' <summary>
    ''' Cancelling skips Enregistrer. The global flags and the file keep their previous values,
    ''' since only Enregistrer changes them here.
    ''' </summary>
    Private Sub btnAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnuler.Click
        Me.Close()
        Me.Dispose()
    End Sub
End Class
