''' <summary>
''' Lets the user switch four accident columns on or off and saves the choice. On load each checkbox
''' mirrors a shared global flag, with 1 meaning checked. Saving, by button or Enter key, writes 1
''' or 0 back to those globals, copies them as text into slots 194 to 197 of gTablFichier, rewrites
''' the configuration file and closes the form.
''' </summary>
Public Class Frm_GestionColonnesAccidents

    ''' <summary>
    ''' The globals change only here, so closing the form any other way leaves them and the file as
    ''' they were.
    ''' </summary>
    Public Sub Enregistrer()

        If chkColonne0.Checked = True Then
            g194ColonneAccidents0 = 1
        Else
            g194ColonneAccidents0 = 0
        End If
        If chkColonne1.Checked = True Then
            g195ColonneAccidents1 = 1
        Else
            g195ColonneAccidents1 = 0
        End If
        If chkColonne2.Checked = True Then
            g196ColonneAccidents2 = 1
        Else
            g196ColonneAccidents2 = 0
        End If
        If chkColonne3.Checked = True Then
            g197ColonneAccidents3 = 1
        Else
            g197ColonneAccidents3 = 0
        End If

        gTablFichier(194) = g194ColonneAccidents0.ToString
        gTablFichier(195) = g195ColonneAccidents1.ToString
        gTablFichier(196) = g196ColonneAccidents2.ToString
        gTablFichier(197) = g197ColonneAccidents3.ToString

        ' The whole array is written, so every other setting held in gTablFichier is saved again
        ' along with these four.
        WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)

        Me.Close()
        Me.Dispose()

    End Sub

    Private Sub btnEnregistrer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnregistrer.Click
        Call Enregistrer()
    End Sub

    Private Sub Frm_KeyPressAjoutModif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Chr(13) is the carriage return sent by Enter, so Enter saves just like the button.
        If e.KeyChar = Chr(13) Then
            Call Enregistrer()
        End If
    End Sub

    Private Sub Frm_Personnaliser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        If g194ColonneAccidents0 = 1 Then
            Me.chkColonne0.Checked = True
        Else
            Me.chkColonne0.Checked = False
        End If
        If g195ColonneAccidents1 = 1 Then
            Me.chkColonne1.Checked = True
        Else
            Me.chkColonne1.Checked = False
        End If
        If g196ColonneAccidents2 = 1 Then
            Me.chkColonne2.Checked = True
        Else
            Me.chkColonne2.Checked = False
        End If
        If g197ColonneAccidents3 = 1 Then
            Me.chkColonne3.Checked = True
        Else
            Me.chkColonne3.Checked = False
        End If

    End Sub

    ''' <summary>
    ''' Cancel drops any checkbox changes because nothing is written back before closing.
    ''' </summary>
    Private Sub btnAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnuler.Click
        Me.Close()
        Me.Dispose()
    End Sub

End Class
