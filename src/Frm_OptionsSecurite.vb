''' <summary>
''' Edits the security settings: whether security is active, and the lock delay, where a delay of
''' "0" means the no-lock option and 1 to 120 come from the drop-down. Load copies the shared
''' globals into the controls and applies access levels to the save and password buttons.
''' Enregistrer writes the choices back to the ReglesCompil table, the in-memory flag and slot 5 of
''' the config array, then saves the config file. The Enter key and the save button both go through
''' Enregistrer.
''' </summary>
Public Class Frm_OptionsSecurite

    Private Sub Frm_KeyPressAjoutModif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = vbCr Then Enregistrer()
    End Sub

    Private Sub Frm_OptionsSecurite_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer = 1

        Cmb_Verouillage.Items.Clear()
        ' The items are the numbers 1 to 120, so item N sits at index N-1.
        For i = 1 To 120
            Cmb_Verouillage.Items.Add(i)
        Next i

        ' A stored delay of 15 selects index 14, which is item 15. A delay outside 1 to 120,
        ' including 0, falls back to the first item.
        If g5DureeTimerAvantVerouillageParDefaut >= 1 And g5DureeTimerAvantVerouillageParDefaut <= Cmb_Verouillage.Items.Count Then
            Cmb_Verouillage.SelectedIndex = g5DureeTimerAvantVerouillageParDefaut - 1
        Else
            Cmb_Verouillage.SelectedIndex = 0
        End If

        If bSecuriteActive Then Chk_Activer.Checked = True Else Chk_Activer.Checked = False

        ' A zero delay selects the no-lock option. Any other value also overwrites the combo's
        ' text directly.
        If g5DureeTimerAvantVerouillageParDefaut = "0" Then
            Opt_Verouillage0.Checked = False
            Opt_Verouillage1.Checked = True
        Else
            Cmb_Verouillage.Text = g5DureeTimerAvantVerouillageParDefaut
            Opt_Verouillage1.Checked = False
            Opt_Verouillage0.Checked = True
        End If

        ' This is the same enable rule as Chk_Activer_CheckedChanged, applied here because setting
        ' Checked to its current value raises no event.
        If Chk_Activer.Checked = True Then
            Lbl_Verouillage.Enabled = True
            Cmb_Verouillage.Enabled = True
            Frame_Verouillage.Enabled = True
            Opt_Verouillage0.Enabled = True
            Opt_Verouillage1.Enabled = True
        Else
            Lbl_Verouillage.Enabled = False
            Cmb_Verouillage.Enabled = False
            Frame_Verouillage.Enabled = False
            Opt_Verouillage0.Enabled = False
            Opt_Verouillage1.Enabled = False
        End If

        ' Level 2 disables saving and the password button, and level 3 enables them. Other values
        ' keep the designer state.
        If gNA_SecurityOptions = 2 Then
            btnEnregistrer.Enabled = False
            Button1.Enabled = False
        ElseIf gNA_SecurityOptions = 3 Then
            btnEnregistrer.Enabled = True
            Button1.Enabled = True
        End If

        ' This is checked after the general level, so it can disable buttons the previous check
        ' enabled.
        If gNA_CONFIG_OptionsSecurite = 2 Then
            btnEnregistrer.Enabled = False
            Button1.Enabled = False
        End If
    End Sub

    Private Sub btnAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnuler.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Public Sub Enregistrer()
        ' Enter-key saves also pass through here, so a disabled save button blocks both paths.
        If Not btnEnregistrer.Enabled Then Exit Sub

        If Opt_Verouillage1.Checked Then
            g5DureeTimerAvantVerouillageParDefaut = "0"
        Else
            ' Val reads only a leading number, so non-numeric text saves as 0, the same as the
            ' no-lock option.
            g5DureeTimerAvantVerouillageParDefaut = Val(Cmb_Verouillage.Text)
        End If

        If Chk_Activer.Checked Then
            ExecuteQuery("UPDATE ReglesCompil SET rcSecuriteActive = '1'")
            bSecuriteActive = True
        Else
            ExecuteQuery("UPDATE ReglesCompil SET rcSecuriteActive = '0'")
            bSecuriteActive = False
        End If

        ' The delay is stored in slot 5 of the shared config array, which is then rewritten to the
        ' file in full.
        gTablFichier(5) = g5DureeTimerAvantVerouillageParDefaut
        WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)

        MsgBox(ml_string(713, "Vous devrez redémarrer le logiciel avant que les modifications ne prennent effets.  "), MsgBoxStyle.Question Or MsgBoxStyle.OkOnly, _
            ml_string(1747, "Attention!"))

        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub btnEnregistrer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnregistrer.Click
        Enregistrer()
    End Sub

    Private Sub Chk_Activer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_Activer.CheckedChanged
        If Chk_Activer.Checked = True Then
            Lbl_Verouillage.Enabled = True
            Cmb_Verouillage.Enabled = True
            Frame_Verouillage.Enabled = True
            Opt_Verouillage0.Enabled = True
            Opt_Verouillage1.Enabled = True
        Else
            Lbl_Verouillage.Enabled = False
            Cmb_Verouillage.Enabled = False
            Frame_Verouillage.Enabled = False
            Opt_Verouillage0.Enabled = False
            Opt_Verouillage1.Enabled = False
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Opens the admin password form modally, owned by this form.
        Frm_ModifierMotPasseAdmin.ShowDialog(Me)
    End Sub
End Class
