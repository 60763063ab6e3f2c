' Settings dialog that fills its controls from the first row of ReglesCompil on Load and writes
' every field back in a single UPDATE when saved. After saving, it copies the tax, unit and label
' values into global variables and closes. Saving can be started by the save button, by Enter in a
' text box, or by the form's KeyPress handler, and each path goes through Enregistrer. Load
' records the numeric-sort check state so that saving refreshes the main grid only when that
' option changed. Ticking numeric sort first checks that every vehicle number can be cast to an
' integer.
Option Explicit On
Option Compare Binary

Public Class Frm_Parametres
    ''' <summary>
    ''' Holds chkSortNumerically's state as it stood at the end of Load, after any validation had
    ''' unticked it. Enregistrer compares against it to decide whether the main grid must be
    ''' rebuilt.
    ''' </summary>
    Private bValInitChkTriNumerique As Boolean
#Region "Declarations diverses"
#End Region

#Region "EVENTS - Boutons Enregistrer/Annuler"
    Private Sub btnEnregistrer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnregistrer.Click
        Enregistrer()
    End Sub
    Public Sub Enregistrer()
        ' The Enter-key handlers call this method directly, so this check is what keeps read-only
        ' mode (the button disabled in Load) from saving.
        If btnEnregistrer.Enabled = False Then Exit Sub
        Dim sTPFacturation, sTrierVENumeriquement As String
        'Tab Facturation
        sTPFacturation = "1"
        If radbtnModeCalculTaxe1.Checked = True Then
            sTPFacturation = "0"
        ElseIf radbtnModeCalculTaxe2.Checked = True Then
            sTPFacturation = "1"
        End If

        If chkSortNumerically.Checked = True Then
            sTrierVENumeriquement = "1"
            ' The global sort flag changes here, before the UPDATE runs.
            gbTrierVENumeriquement = True
        Else
            sTrierVENumeriquement = "0"
            gbTrierVENumeriquement = False
        End If
        ' Text values go through CheckApos before being quoted, and the day count goes through
        ' CInt. Non-numeric text in that box therefore throws before ExecuteQuery is called. With
        ' no WHERE clause the update applies to every row of ReglesCompil, while Load reads only
        ' the first.
        ExecuteQuery("UPDATE ReglesCompil SET " & _
                    "rcTrierVENumeriquement = " & sTrierVENumeriquement & ", " & _
                    "rcUniteVol = '" & CheckApos(txtAbrUMVol.Text) & "', " & _
                    "rcUniteVolNom = '" & CheckApos(txtNomUMVol.Text) & "', " & _
                    "rcNbreJourParDefautAvantRappel = " & CStr(CInt(txtNbreJourAvantRappel.Text)) & ", " & _
                    "RCLABELUSERFIELDVE1 = '" & CheckApos(txtLabelUserFieldVE1.Text) & "', " & _
                    "RCLABELUSERFIELDVE2 = '" & CheckApos(txtLabelUserFieldVE2.Text) & "', " & _
                    "rcLabelTaxe1 = '" & CheckApos(txtLabelTaxe1.Text) & "', " & _
                    " rcLabelTaxe2 = '" & CheckApos(txtLabelTaxe2.Text) & "', " & _
                    " rcTaxe1 = '" & FormatValMoneyDBase(txtTaxe1.Text) & "', " & _
                    " rcTaxe2 = '" & FormatValMoneyDBase(txtTaxe2.Text) & "', " & _
                    " rcModeCalculTaxe = '" & sTPFacturation & "', " & _
                    " rcCIEName = '" & CheckApos(txtCIEName.Text) & "', " & _
                    " rcCIEPhone = '" & CheckApos(txtCIEPhone.Text) & "', " & _
                    " rcCIEFax = '" & CheckApos(txtCIEFax.Text) & "', " & _
                    " rcCIEAddress = '" & CheckApos(txtCIEAddress.Text) & "', " & _
                    " rcCIECity = '" & CheckApos(txtCIECity.Text) & "', " & _
                    " rcCIECountry = '" & CheckApos(txtCIECountry.Text) & "', " & _
                    " rcCIEState = '" & CheckApos(txtCIEState.Text) & "', " & _
                    " rcCIEZipCode = '" & CheckApos(txtCIEZipCode.Text) & "', " & _
                    " rcCIEWebsite = '" & CheckApos(txtCIEWebsite.Text) & "', " & _
                    " rcCIEEmail = '" & CheckApos(txtCIEEmail.Text) & "', " & _
                    "rcSMS_MailServer = '" & CheckApos(txtMailServer.Text) & "', " & _
                    "rcSMS_Sender = '" & CheckApos(txtSender.Text) & "'" _
            )
        ' The globals are refreshed only after the UPDATE call, so the rest of the program sees
        ' the saved values without reading the table again.
        gTaxe1 = CDbl(txtTaxe1.Text)
        gTaxe2 = CDbl(txtTaxe2.Text)
        ' Val turns "0" or "1" back into a number, so the first radio button maps to 0 and the
        ' second to 1, matching how Load reads column 6.
        gModeCalculTaxe = CInt(Val(sTPFacturation))
        gsUniteVol = txtAbrUMVol.Text
        gsUniteVolNom = txtNomUMVol.Text
        gLabelTaxe1 = txtLabelTaxe1.Text
        gLabelTaxe2 = txtLabelTaxe2.Text

        ' The grid is rebuilt only when the sort option really changed. For example, a box loaded
        ' unticked and now ticked triggers a refresh, while one ticked and unticked again does
        ' not.
        If bValInitChkTriNumerique <> chkSortNumerically.Checked Then
            Frm_Main.RefreshGrid(True, False, False, True, 0, 0)
        End If
        ' The form is disposed after closing, so an instance cannot be shown again.
        Me.Close()
        Me.Dispose()
    End Sub
    Private Sub btnAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnuler.Click
        ' While bProvLoadApp is set, cancelling ends the whole application through End instead of
        ' just closing the dialog.
        If bProvLoadApp = True Then
            End
        End If
        Me.Close()
        Me.Dispose()
    End Sub
#End Region

#Region "EVENTS - Personnalisation des controles, style Office 2003"
    Private Sub Txt_Feuille0_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
            txtSender.Enter, txtMailServer.Enter, txtLabelTaxe1.Enter, txtLabelTaxe2.Enter, txtCIEName.Enter, _
            txtCIEPhone.Enter, txtCIEFax.Enter, txtCIEAddress.Enter, txtCIECity.Enter, _
            txtCIECountry.Enter, txtCIEState.Enter, txtCIEZipCode.Enter, txtCIEWebsite.Enter, _
            txtCIEEmail.Enter, txtCIEEmail.Enter, txtLabelUserFieldVE1.Enter, txtLabelUserFieldVE1.Enter, _
            txtLabelUserFieldVE2.Enter, txtLabelUserFieldVE2.Enter, _
            txtNbreJourAvantRappel.Enter, txtNomUMVol.Enter, txtAbrUMVol.Enter
        ' The sender is late-bound, so BackColor is set on whichever text box raised Enter,
        ' highlighting the field that has focus.
        sender.backcolor = Color.LightGoldenrodYellow
    End Sub

    Private Sub Txt_Feuille0_leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
            txtSender.Leave, txtMailServer.Leave, txtLabelTaxe1.Leave, txtLabelTaxe2.Leave, txtCIEName.Leave, _
            txtCIEPhone.Leave, txtCIEFax.Leave, txtCIEAddress.Leave, txtCIECity.Leave, _
            txtCIECountry.Leave, txtCIEState.Leave, txtCIEZipCode.Leave, txtCIEWebsite.Leave, _
            txtCIEEmail.Leave, txtCIEEmail.Leave, txtLabelUserFieldVE1.Leave, txtLabelUserFieldVE1.Leave, _
            txtLabelUserFieldVE2.Leave, txtLabelUserFieldVE2.Leave, _
            txtNbreJourAvantRappel.Leave, txtNomUMVol.Leave, txtAbrUMVol.Leave
        ' Restores the normal background that Enter replaced.
        sender.backcolor = Color.White
    End Sub

    Private Sub Frm_KeyPressAjoutModif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Character 13 is Enter.
        If e.KeyChar = Chr(13) Then
            Enregistrer()
            e.Handled = True ' With KeyPreview the text box's own KeyPress would otherwise save a second time.
        End If

    End Sub
#End Region

#Region "Routines"
    ''' <summary>
    ''' Removes the page only if it is still in the control, and any exception is swallowed, so
    ''' calling this twice is harmless.
    ''' </summary>
    Private Sub HideTabPage(ByVal tp As TabPage)
        Try
            If TabControl1.TabPages.Contains(tp) = True Then
                TabControl1.TabPages.Remove(tp)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Frm_Parametres_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ReaderService As OleDb.OleDbDataReader = Nothing

        '' REMOVE FACTURATION
        HideTabPage(TabControl1.TabPages.Item("tpFacturation"))

        ' The GetString and GetValue indexes below depend on this column order. Reordering the
        ' SELECT means renumbering every index.
        LectureFBReader(ReaderService, "SELECT rcSMS_Sender, rcSMS_MailServer, rcLabelTaxe1, rcLabelTaxe2, rcTaxe1, rcTaxe2, rcModeCalculTaxe, " _
                & " rcCIEName, rcCIEPhone, rcCIEFax, rcCIEAddress, rcCIECity, rcCIECountry, rcCIEState, rcCIEZipCode, rcCIEWebsite, " _
                & " rcCIEEmail, RCLABELUSERFIELDVE1, RCLABELUSERFIELDVE2, rcNbreJourParDefautAvantRappel, rcUniteVol, rcUniteVolNom, rcTrierVENumeriquement" _
                & " FROM ReglesCompil", Nothing)

        ' Only the first row is read.
        ReaderService.Read()

        ' Only a stored 1 ticks the box. Ticking it raises CheckedChanged, which runs the
        ' vehicle-number validation and may untick it again.
        If ReaderService.Item("rcTrierVENumeriquement") = 1 Then
            chkSortNumerically.Checked = True
        Else
            chkSortNumerically.Checked = False
        End If

        ' Recorded after that validation, so a box unticked by the check counts as the initial
        ' state.
        bValInitChkTriNumerique = chkSortNumerically.Checked
        txtSender.Text = ReaderService.GetString(0)
        txtMailServer.Text = ReaderService.GetString(1)
        ' Assigning the tax labels raises TextChanged, which rebuilds the tax-mode captions from
        ' the loaded names.
        txtLabelTaxe1.Text = ReaderService.GetString(2)
        txtLabelTaxe2.Text = ReaderService.GetString(3)
        ' Rates are shown with the four decimals that the column keeps, for example 9.975 becomes
        ' "9.9750" in an English culture.
        txtTaxe1.Text = Format(ReaderService.GetValue(4), "n4").ToString
        txtTaxe2.Text = Format(ReaderService.GetValue(5), "n4").ToString
        ' A stored 0 selects the first mode, the same value Enregistrer writes for it.
        If ReaderService.GetValue(6) = 0 Then
            radbtnModeCalculTaxe1.Checked = True
        Else
            radbtnModeCalculTaxe2.Checked = True
        End If
        txtCIEName.Text = ReaderService.GetString(7)
        txtCIEPhone.Text = ReaderService.GetString(8)
        txtCIEFax.Text = ReaderService.GetString(9)
        txtCIEAddress.Text = ReaderService.GetString(10)
        txtCIECity.Text = ReaderService.GetString(11)
        txtCIECountry.Text = ReaderService.GetString(12)
        txtCIEState.Text = ReaderService.GetString(13)
        txtCIEZipCode.Text = ReaderService.GetString(14)
        txtCIEWebsite.Text = ReaderService.GetString(15)
        txtCIEEmail.Text = ReaderService.GetString(16)
        txtLabelUserFieldVE1.Text = ReaderService.GetString(17)
        txtLabelUserFieldVE2.Text = ReaderService.GetString(18)
        ' GetValue plus CStr is used for the day count and units instead of GetString.
        txtNbreJourAvantRappel.Text = CStr(ReaderService.GetValue(19))
        txtAbrUMVol.Text = CStr(ReaderService.GetValue(20))
        txtNomUMVol.Text = CStr(ReaderService.GetValue(21))
        ReaderService.Close()


        ' When this setting is 2 the dialog becomes read-only. Enregistrer checks the button's
        ' Enabled state and returns without saving.
        If gNA_CONFIG_ParametresGlobaux = 2 Then
            btnEnregistrer.Enabled = False
        End If
    End Sub

    Private Sub Txt_Feuille_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
            txtSender.KeyPress, txtMailServer.KeyPress, txtLabelTaxe1.KeyPress, txtLabelTaxe2.KeyPress, txtCIEName.KeyPress, _
            txtCIEPhone.KeyPress, txtCIEFax.KeyPress, txtCIEAddress.KeyPress, txtCIECity.KeyPress, _
            txtCIECountry.KeyPress, txtCIEState.KeyPress, txtCIEZipCode.KeyPress, txtCIEWebsite.KeyPress, _
            txtCIEEmail.KeyPress, txtLabelUserFieldVE1.KeyPress, txtLabelUserFieldVE2.KeyPress, _
            txtNbreJourAvantRappel.KeyPress, txtNomUMVol.KeyPress, txtAbrUMVol.KeyPress
        ' Enter in any of these boxes saves at once. txtTaxe1 and txtTaxe2 are not in this handler
        ' list.
        If e.KeyChar = Chr(13) Then
            Enregistrer()
        End If
    End Sub

    ''' <summary>
    ''' The two rate boxes and the day-count box are reformatted by FormatString when they lose
    ''' focus: the rates with key "nombre4" and the day count with "nombre0".
    ''' </summary>
    Private Sub txtTaxe1_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTaxe1.LostFocus
        FormatString(txtTaxe1, "nombre4")
    End Sub

    Private Sub txtNbreJourAvantRappel_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNbreJourAvantRappel.LostFocus
        FormatString(txtNbreJourAvantRappel, "nombre0")
    End Sub

    Private Sub txtTaxe2_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTaxe2.LostFocus
        FormatString(txtTaxe2, "nombre4")
    End Sub

    Private Sub txtLabelTaxe1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabelTaxe1.TextChanged
        UpdateTextTaxes()
    End Sub
    Private Sub txtLabelTaxe2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabelTaxe2.TextChanged
        UpdateTextTaxes()
    End Sub

    ''' <summary>
    ''' Rebuilds the captions from both tax labels on every keystroke in either box. For example,
    ''' labels "TPS" and "TVQ" give the second option "TVQ = (Sous-total + TPS) * taux TVQ".
    ''' </summary>
    Sub UpdateTextTaxes()
        GroupBoxCalculTaxe.Text = "Mode de calcul " + txtLabelTaxe2.Text
        radbtnModeCalculTaxe1.Text = txtLabelTaxe2.Text + " = Sous-total * taux " + txtLabelTaxe2.Text
        radbtnModeCalculTaxe2.Text = txtLabelTaxe2.Text + " = (Sous-total + " + txtLabelTaxe1.Text + ") * taux " + txtLabelTaxe2.Text
    End Sub

    Public Sub CalculChampsCoutantSpecial()
    End Sub
#End Region

    Private Sub chkSortNumerically_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSortNumerically.CheckedChanged
        ' Unticking needs no check. It also stops the recursion when the catch block below unticks
        ' the box.
        If chkSortNumerically.Checked = False Then
            Exit Sub
        End If
        Try
            ' The lookup orders Vehicules by veNumero2 cast to INT. Any exception from it or from
            ' CInt is taken to mean that some vehicle number is not numeric, so the option is
            ' refused.
            Dim veNumero2 As Integer = CInt(RetUneValeurDBase("veNumero2", "Vehicules", " ORDER BY CAST(veNumero2 AS INT)", "INT", False))
        Catch ex As Exception
            chkSortNumerically.Checked = False
            MsgBox(MLString.ml_string(2591, "Des numéros de véhicules ne sont pas numérique! Veuillez modifier les numéros de vos véhicules afin qu'ils soient tous numériques."), MsgBoxStyle.OkOnly, "Vehicle Fleet Manager")
        End Try
    End Sub


End Class 'Fin Classe
