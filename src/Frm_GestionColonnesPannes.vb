''' <summary>
''' Lets the user choose which breakdown-list columns are shown, using eight checkboxes tied to
''' shared global flags held as the numbers 1 and 0. On load each checkbox is checked only when its
''' flag equals 1. Saving, by button or Enter key, sets each flag from its checkbox, stores the
''' flags as text in slots 198 to 205 of the shared settings array gTablFichier, and rewrites
''' config.cfg. Saving closes the form, and cancelling closes it with nothing written.
''' </summary>
Public Class Frm_GestionColonnesPannes

    ''' <summary>
    ''' Numeric flags are set from the checkboxes first, then converted to text for the settings
    ''' array, then the whole array is written to disk before the form closes and is disposed.
    ''' </summary>
    Public Sub Enregistrer()

        ' Checked becomes 1 and unchecked becomes 0, and the Load handler tests for exactly 1.
        If chkColonne0.Checked = True Then
            g198ColonnePannes0 = 1
        Else
            g198ColonnePannes0 = 0
        End If

        If chkColonne1.Checked = True Then
            g199ColonnePannes1 = 1
        Else
            g199ColonnePannes1 = 0
        End If

        If chkColonne2.Checked = True Then
            g200ColonnePannes2 = 1
        Else
            g200ColonnePannes2 = 0
        End If

        If chkColonne3.Checked = True Then
            g201ColonnePannes3 = 1
        Else
            g201ColonnePannes3 = 0
        End If

        If chkColonne4.Checked = True Then
            g202ColonnePannes4 = 1
        Else
            g202ColonnePannes4 = 0
        End If

        If chkColonne5.Checked = True Then
            g203ColonnePannes5 = 1
        Else
            g203ColonnePannes5 = 0
        End If

        If chkColonne6.Checked = True Then
            g204ColonnePannes6 = 1
        Else
            g204ColonnePannes6 = 0
        End If

        If chkColonne7.Checked = True Then
            g205ColonnePannes7 = 1
        Else
            g205ColonnePannes7 = 0
        End If


        ' ToString turns each 1 or 0 into "1" or "0" for the text settings array; only slots 198
        ' to 205 change, and all other slots are written back unchanged.
        gTablFichier(198) = g198ColonnePannes0.ToString
        gTablFichier(199) = g199ColonnePannes1.ToString
        gTablFichier(200) = g200ColonnePannes2.ToString
        gTablFichier(201) = g201ColonnePannes3.ToString
        gTablFichier(202) = g202ColonnePannes4.ToString
        gTablFichier(203) = g203ColonnePannes5.ToString
        gTablFichier(204) = g204ColonnePannes6.ToString
        gTablFichier(205) = g205ColonnePannes7.ToString


        ' config.cfg in the application data folder is rewritten from the full array, so the file
        ' matches every setting held in memory at this moment.
        WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)

        Me.Close()
        Me.Dispose()


    End Sub

    Private Sub btnEnregistrer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnregistrer.Click
        Enregistrer()
    End Sub

    Private Sub Frm_KeyPressAjoutModif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Enter arrives as carriage return (code 13), so it saves and closes the same way as the
        ' save button.
        If e.KeyChar = Chr(Keys.Enter) Then
            Enregistrer()
        End If
    End Sub


    Private Sub Frm_Personnaliser_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' Only a flag equal to 1 checks its box; 0 or any other number leaves it unchecked.
        If g198ColonnePannes0 = 1 Then
            Me.chkColonne0.Checked = True
        Else
            Me.chkColonne0.Checked = False
        End If

        If g199ColonnePannes1 = 1 Then
            Me.chkColonne1.Checked = True
        Else
            Me.chkColonne1.Checked = False
        End If

        If g200ColonnePannes2 = 1 Then
            Me.chkColonne2.Checked = True
        Else
            Me.chkColonne2.Checked = False
        End If

        If g201ColonnePannes3 = 1 Then
            Me.chkColonne3.Checked = True
        Else
            Me.chkColonne3.Checked = False
        End If

        If g202ColonnePannes4 = 1 Then
            Me.chkColonne4.Checked = True
        Else
            Me.chkColonne4.Checked = False
        End If

        If g203ColonnePannes5 = 1 Then
            Me.chkColonne5.Checked = True
        Else
            Me.chkColonne5.Checked = False
        End If

        If g204ColonnePannes6 = 1 Then
            Me.chkColonne6.Checked = True
        Else
            Me.chkColonne6.Checked = False
        End If

        If g205ColonnePannes7 = 1 Then
            Me.chkColonne7.Checked = True
        Else
            Me.chkColonne7.Checked = False
        End If


    End Sub

    ''' <summary>
    ''' Leaves the flags, the array and the file untouched, so checkbox changes are dropped when the
    ''' form closes.
    ''' </summary>
    Private Sub btnAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnuler.Click
        Me.Close()
        Me.Dispose()
    End Sub
End Class
