''' <summary>
''' Lets the user turn five detail-grid column flags on or off and saves the choice. On load, each
''' checkbox takes its caption from the matching column header of dgvDetailWorkOrders on
''' Frm_WorkOrdersListeGlobale, and its state from the shared flags g600 to g604. Saving writes the
''' boxes back to those flags, copies them as text into slots 600 to 604 of gTablFichier, writes
''' that array to config.cfg and closes the form. Cancel closes without saving.
''' </summary>
Public Class Frm_GestionColonnesDetailWorkOrdersListeGlobale

    ''' <summary>
    ''' A checked box becomes 1 and an unchecked box becomes 0, so after a save each flag is 0 or 1.
    ''' The Save button and the Enter key handler both call this.
    ''' </summary>
    Sub Enregistrer()


        If chkColonne0.Checked = True Then
            g600ColonneDetailWorkOrdersGlobal0 = 1
        Else
            g600ColonneDetailWorkOrdersGlobal0 = 0
        End If

        If chkColonne1.Checked = True Then
            g601ColonneDetailWorkOrdersGlobal1 = 1
        Else
            g601ColonneDetailWorkOrdersGlobal1 = 0
        End If
        If chkColonne2.Checked = True Then
            g602ColonneDetailWorkOrdersGlobal2 = 1
        Else
            g602ColonneDetailWorkOrdersGlobal2 = 0
        End If
        If chkColonne3.Checked = True Then
            g603ColonneDetailWorkOrdersGlobal3 = 1
        Else
            g603ColonneDetailWorkOrdersGlobal3 = 0
        End If
        If chkColonne4.Checked = True Then
            g604ColonneDetailWorkOrdersGlobal4 = 1
        Else
            g604ColonneDetailWorkOrdersGlobal4 = 0
        End If

        ' Each slot index matches the number in its flag's name, so a checked fourth box puts "1"
        ' in gTablFichier(603).
        gTablFichier(600) = g600ColonneDetailWorkOrdersGlobal0.ToString

        gTablFichier(601) = g601ColonneDetailWorkOrdersGlobal1.ToString

        gTablFichier(602) = g602ColonneDetailWorkOrdersGlobal2.ToString

        gTablFichier(603) = g603ColonneDetailWorkOrdersGlobal3.ToString

        gTablFichier(604) = g604ColonneDetailWorkOrdersGlobal4.ToString


        ' The whole array is passed, so every setting it holds is written in this one call along
        ' with these five slots.
        WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)


        Close()
        Dispose()

    End Sub

    Private Sub btnEnregistrer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnregistrer.Click
        Enregistrer()

    End Sub

    Private Sub Frm_KeyPressAjoutModif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyClass.KeyPress
        ' Chr(13) is carriage return, so pressing Enter saves and closes the form just as the Save
        ' button does.
        If e.KeyChar = Chr(13) Then
            Enregistrer()
        End If
    End Sub

  
    Private Sub Frm_Personnaliser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The captions are read from the grid's current headers, so box n is labelled after grid
        ' column n. The Columns indexer throws if that grid has fewer than five columns.
        chkColonne0.Text = Frm_WorkOrdersListeGlobale.dgvDetailWorkOrders.Columns(0).HeaderText
        chkColonne1.Text = Frm_WorkOrdersListeGlobale.dgvDetailWorkOrders.Columns(1).HeaderText
        chkColonne2.Text = Frm_WorkOrdersListeGlobale.dgvDetailWorkOrders.Columns(2).HeaderText
        chkColonne3.Text = Frm_WorkOrdersListeGlobale.dgvDetailWorkOrders.Columns(3).HeaderText
        chkColonne4.Text = Frm_WorkOrdersListeGlobale.dgvDetailWorkOrders.Columns(4).HeaderText

        ' A box is checked only when its flag equals exactly 1. Any other value shows as unchecked
        ' and is saved back as 0.
        If g600ColonneDetailWorkOrdersGlobal0 = 1 Then
            chkColonne0.Checked = True
        Else
            chkColonne0.Checked = False
        End If

        If g601ColonneDetailWorkOrdersGlobal1 = 1 Then
            chkColonne1.Checked = True
        Else
            chkColonne1.Checked = False
        End If

        If g602ColonneDetailWorkOrdersGlobal2 = 1 Then
            chkColonne2.Checked = True
        Else
            chkColonne2.Checked = False
        End If

        If g603ColonneDetailWorkOrdersGlobal3 = 1 Then
            chkColonne3.Checked = True
        Else
            chkColonne3.Checked = False
        End If

        If g604ColonneDetailWorkOrdersGlobal4 = 1 Then
            chkColonne4.Checked = True
        Else
            chkColonne4.Checked = False
        End If

    End Sub

    Private Sub btnAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnuler.Click
        ' Nothing is copied before closing, so Cancel leaves the flags and config.cfg unchanged.
        Close()
        Dispose()
    End Sub

End Class
