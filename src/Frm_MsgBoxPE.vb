''' <summary>
''' Shows the date, start odometer and end odometer of a vehicle's last fuel fill-up, then records a
''' yes/no answer and a "don't ask again" choice. Callers set NoVehicule and
''' bAvantDernierPlutotQueDernier before showing the form and read Reponse after it closes. The
''' checkbox choice goes into g139NePlusDemanderOdoPE, which the closing handler saves to
''' config.cfg.
''' </summary>
Public Class Frm_MsgBoxPE
    Public NoVehicule As Integer
    Public Reponse As String
    ''' <summary>
    ''' When True, all three Last…PE lookups in Load get True instead of False.
    ''' </summary>
    Public bAvantDernierPlutotQueDernier As Boolean = False

    Private Sub Frm_MsgBoxPE_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' This runs on every close path, so the value that Enregistrer or Button2 sets just before
        ' Me.Close is the one saved to slot 139.
        gTablFichier(139) = g139NePlusDemanderOdoPE.ToString
        WriteFile(sCheminApplicationDataFolder + "\VehicleFleetManager\config.cfg", gTablFichier)
    End Sub

    Private Sub Frm_MsgBoxPE_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If bAvantDernierPlutotQueDernier = True Then
            Lbl_Date.Text = ml_string(2364, "Date dernier plein d'essence : ") & LastDateOdometerReadingPE(NoVehicule, True)
            Lbl_Odo.Text = ml_string(2363, "Odomètre de début du dernier plein d'essence : ") & LastOdometerReadingPE(NoVehicule, True) & " " & RetStrLongTypeOdometre(NoVehicule)
            Lbl_OdoFin.Text = ml_string(2362, "Odomètre de fin du dernier plein d'essence : ") & LastOdometerReadingFinPE(NoVehicule, True) & " " & RetStrLongTypeOdometre(NoVehicule)
        Else
            Lbl_Date.Text = ml_string(2364, "Date dernier plein d'essence : ") & LastDateOdometerReadingPE(NoVehicule, False)
            Lbl_Odo.Text = ml_string(2363, "Odomètre de début du dernier plein d'essence : ") & LastOdometerReadingPE(NoVehicule, False) & " " & RetStrLongTypeOdometre(NoVehicule)
            Lbl_OdoFin.Text = ml_string(2362, "Odomètre de fin du dernier plein d'essence : ") & LastOdometerReadingFinPE(NoVehicule, False) & " " & RetStrLongTypeOdometre(NoVehicule)
        End If

        ' Any positive value (1 or 2) ticks the box, so the choice made last time is shown again.
        If g139NePlusDemanderOdoPE > 0 Then
            CheckBox1.Checked = True
        Else
            CheckBox1.Checked = False
        End If

    End Sub

    Public Sub Enregistrer()
        Reponse = "vbYes"
        If CheckBox1.Checked = True Then
            ' Yes with the box ticked stores 1, while No with it ticked stores 2, so the saved
            ' value keeps which answer went with the choice.
            g139NePlusDemanderOdoPE = 1
        Else
            g139NePlusDemanderOdoPE = 0
        End If

        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call Enregistrer()
    End Sub

    Private Sub Frm_KeyPressAjoutModif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(13) Then   'Lorsque l'on tape sur la touche ENTREE du clavier
            Call Enregistrer()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Reponse is set only here and in Enregistrer, so closing the form any other way leaves it
        ' unchanged.
        Reponse = "vbNo"

        If CheckBox1.Checked = True Then
            g139NePlusDemanderOdoPE = 2
        Else
            g139NePlusDemanderOdoPE = 0
        End If


        Me.Close()
        Me.Dispose()

    End Sub

End Class
