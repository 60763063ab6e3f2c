''' <summary>
''' Works like the accident column screen but for the personnel accident columns in config slots 194
''' to 197's counterparts 242 to 245. On load the globals are compared with the text "1". On save
''' they receive "1" or "0", are copied into gTablFichier, and the whole array is rewritten to the
''' configuration file before the form closes.
''' </summary>
Public Class Frm_GestionColonnesAccidentsPersonnel

    Public Sub Enregistrer()

        ' CInt raises an exception if a slot holds non-numeric text, which stops the save before
        ' the file is written. Otherwise the values read here are replaced by the checkbox
        ' branches below.
        g242ColonneAccidentsPersonnel0 = CInt(gTablFichier(242))
        g243ColonneAccidentsPersonnel1 = CInt(gTablFichier(243))
        g244ColonneAccidentsPersonnel2 = CInt(gTablFichier(244))
        g245ColonneAccidentsPersonnel3 = CInt(gTablFichier(245))

        If chkColonne0.Checked = True Then
            g242ColonneAccidentsPersonnel0 = "1"
        Else
            g242ColonneAccidentsPersonnel0 = "0"
        End If
        If chkColonne1.Checked = True Then
            g243ColonneAccidentsPersonnel1 = "1"
        Else
            g243ColonneAccidentsPersonnel1 = "0"
        End If
        If chkColonne2.Checked = True Then
            g244ColonneAccidentsPersonnel2 = "1"
        Else
            g244ColonneAccidentsPersonnel2 = "0"
        End If
        If chkColonne3.Checked = True Then
            g245ColonneAccidentsPersonnel3 = "1"
        Else
            g245ColonneAccidentsPersonnel3 = "0"
        End If

        ' Only slots 242 to 245 get new flags, and every other entry already in gTablFichier is
        ' written out unchanged.
        gTablFichier(242) = g242ColonneAccidentsPersonnel0
        gTablFichier(243) = g243ColonneAccidentsPersonnel1
        gTablFichier(244) = g244ColonneAccidentsPersonnel2
        gTablFichier(245) = g245ColonneAccidentsPersonnel3

        WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)

        Me.Close()
        Me.Dispose()

    End Sub

    Private Sub btnEnregistrer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnregistrer.Click
        Call Enregistrer()
    End Sub

    Private Sub Frm_KeyPressAjoutModif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Chr(13) is the Enter key, so pressing it saves the same way as the button.
        If e.KeyChar = Chr(13) Then
            Call Enregistrer()
        End If
    End Sub

    Private Sub Frm_Personnaliser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Only a value equal to "1" checks a box, and any other value leaves it unchecked.
        If g242ColonneAccidentsPersonnel0 = "1" Then
            Me.chkColonne0.Checked = True
        Else
            Me.chkColonne0.Checked = False
        End If
        If g243ColonneAccidentsPersonnel1 = "1" Then
            Me.chkColonne1.Checked = True
        Else
            Me.chkColonne1.Checked = False
        End If
        If g244ColonneAccidentsPersonnel2 = "1" Then
            Me.chkColonne2.Checked = True
        Else
            Me.chkColonne2.Checked = False
        End If
        If g245ColonneAccidentsPersonnel3 = "1" Then
            Me.chkColonne3.Checked = True
        Else
            Me.chkColonne3.Checked = False
        End If

    End Sub

    ''' <summary>
    ''' Cancel closes without touching the globals or the file.
    ''' </summary>
    Private Sub btnAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnuler.Click
        Me.Close()
        Me.Dispose()
    End Sub

End Class
