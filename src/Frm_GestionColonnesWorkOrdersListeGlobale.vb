''' <summary>
''' Lets the user choose which of sixteen columns of the work-order grid on
''' Frm_WorkOrdersListeGlobale are flagged on, and saves each choice as 1 or 0. On load, checkbox N
''' takes its caption from grid column N's header (N from 0 to 15) and its checked state from the
''' matching shared global flag. Saving does the reverse: it turns the boxes back into the globals,
''' copies those globals as strings into fixed slots of gTablFichier and writes the whole array to
''' config.cfg. Columns 0–14 use slots 567–581, but column 15 uses slot 610. The grid must have at
''' least sixteen columns before this form loads.
''' </summary>
Public Class Frm_GestionColonnesWorkOrdersListeGlobale

    ''' <summary>
    ''' Called by both the Save button and the Enter key. The order of steps matters: the globals
    ''' are updated first because the array slots are built from them, and the file is written from
    ''' the array. The form then closes and is disposed, so a saved instance cannot be shown again.
    ''' </summary>
    Public Sub Enregistrer()
        If chkColonne0.Checked = True Then
            g567ColonneWorkOrdersGlobal0 = 1
        Else
            g567ColonneWorkOrdersGlobal0 = 0
        End If

        ' Each block maps one checkbox to exactly 1 or 0. For example, checking chkColonne15 sets
        ' g610ColonneWorkOrdersGlobal15 to 1, which is later stored as "1" in gTablFichier(610).
        If chkColonne1.Checked = True Then
            g568ColonneWorkOrdersGlobal1 = 1
        Else
            g568ColonneWorkOrdersGlobal1 = 0
        End If
        If chkColonne2.Checked = True Then
            g569ColonneWorkOrdersGlobal2 = 1
        Else
            g569ColonneWorkOrdersGlobal2 = 0
        End If
        If chkColonne3.Checked = True Then
            g570ColonneWorkOrdersGlobal3 = 1
        Else
            g570ColonneWorkOrdersGlobal3 = 0
        End If
        If chkColonne4.Checked = True Then
            g571ColonneWorkOrdersGlobal4 = 1
        Else
            g571ColonneWorkOrdersGlobal4 = 0
        End If
        If chkColonne5.Checked = True Then
            g572ColonneWorkOrdersGlobal5 = 1
        Else
            g572ColonneWorkOrdersGlobal5 = 0
        End If
        If chkColonne6.Checked = True Then
            g573ColonneWorkOrdersGlobal6 = 1
        Else
            g573ColonneWorkOrdersGlobal6 = 0
        End If

        If chkColonne7.Checked = True Then
            g574ColonneWorkOrdersGlobal7 = 1
        Else
            g574ColonneWorkOrdersGlobal7 = 0
        End If

        If chkColonne8.Checked = True Then
            g575ColonneWorkOrdersGlobal8 = 1
        Else
            g575ColonneWorkOrdersGlobal8 = 0
        End If
        If chkColonne9.Checked = True Then
            g576ColonneWorkOrdersGlobal9 = 1
        Else
            g576ColonneWorkOrdersGlobal9 = 0
        End If
        If chkColonne10.Checked = True Then
            g577ColonneWorkOrdersGlobal10 = 1
        Else
            g577ColonneWorkOrdersGlobal10 = 0
        End If
        If chkColonne11.Checked = True Then
            g578ColonneWorkOrdersGlobal11 = 1
        Else
            g578ColonneWorkOrdersGlobal11 = 0
        End If
        If chkColonne12.Checked = True Then
            g579ColonneWorkOrdersGlobal12 = 1
        Else
            g579ColonneWorkOrdersGlobal12 = 0
        End If
        If chkColonne13.Checked = True Then
            g580ColonneWorkOrdersGlobal13 = 1
        Else
            g580ColonneWorkOrdersGlobal13 = 0
        End If
        If chkColonne14.Checked = True Then
            g581ColonneWorkOrdersGlobal14 = 1
        Else
            g581ColonneWorkOrdersGlobal14 = 0
        End If
        If chkColonne15.Checked = True Then
            g610ColonneWorkOrdersGlobal15 = 1
        Else
            g610ColonneWorkOrdersGlobal15 = 0
        End If

        ' Slot numbers are fixed positions in the shared array and must match wherever the array
        ' is read back. They run 567 to 581 and then jump to 610 for column 15, so a new column
        ' cannot simply take the next index.
        gTablFichier(567) = g567ColonneWorkOrdersGlobal0.ToString
        gTablFichier(568) = g568ColonneWorkOrdersGlobal1.ToString
        gTablFichier(569) = g569ColonneWorkOrdersGlobal2.ToString
        gTablFichier(570) = g570ColonneWorkOrdersGlobal3.ToString
        gTablFichier(571) = g571ColonneWorkOrdersGlobal4.ToString
        gTablFichier(572) = g572ColonneWorkOrdersGlobal5.ToString
        gTablFichier(573) = g573ColonneWorkOrdersGlobal6.ToString
        gTablFichier(574) = g574ColonneWorkOrdersGlobal7.ToString
        gTablFichier(575) = g575ColonneWorkOrdersGlobal8.ToString
        gTablFichier(576) = g576ColonneWorkOrdersGlobal9.ToString
        gTablFichier(577) = g577ColonneWorkOrdersGlobal10.ToString
        gTablFichier(578) = g578ColonneWorkOrdersGlobal11.ToString
        gTablFichier(579) = g579ColonneWorkOrdersGlobal12.ToString
        gTablFichier(580) = g580ColonneWorkOrdersGlobal13.ToString
        gTablFichier(581) = g581ColonneWorkOrdersGlobal14.ToString
        gTablFichier(610) = g610ColonneWorkOrdersGlobal15.ToString

        ' Writes all of gTablFichier, not only these sixteen entries. Every other value currently
        ' held in the array in memory is therefore written back to config.cfg as well. The path is
        ' the application data folder joined with a fixed subfolder and file name.
        WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)
        Me.Close()
        Me.Dispose()

    End Sub
    ''' <summary>
    ''' Saving and closing are one step here. There is no separate apply action.
    ''' </summary>
    Private Sub btnEnregistrer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnregistrer.Click
        Enregistrer()
    End Sub

    ''' <summary>
    ''' The handler only fires for keys typed while this form has focus. It depends on KeyPreview
    ''' being set in Load so that Enter still reaches it when a checkbox holds the focus. Enter,
    ''' which arrives as a carriage-return character, saves exactly like the Save button.
    ''' </summary>
    Private Sub Frm_KeyPressAjoutModif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            Enregistrer()
        End If
    End Sub
    Private Sub Frm_Personnaliser_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Without this, key presses go only to the focused control, and the form-level KeyPress
        ' handler would not see Enter.
        Me.KeyPreview = True
        ' Captions come from the live grid, so they follow whatever header text the grid shows.
        ' Item(15) throws an ArgumentOutOfRangeException if the grid has fewer than sixteen
        ' columns.
        chkColonne0.Text = Frm_WorkOrdersListeGlobale.dgvWorkOrders.Columns.Item(0).HeaderText
        chkColonne1.Text = Frm_WorkOrdersListeGlobale.dgvWorkOrders.Columns.Item(1).HeaderText
        chkColonne2.Text = Frm_WorkOrdersListeGlobale.dgvWorkOrders.Columns.Item(2).HeaderText
        chkColonne3.Text = Frm_WorkOrdersListeGlobale.dgvWorkOrders.Columns.Item(3).HeaderText
        chkColonne4.Text = Frm_WorkOrdersListeGlobale.dgvWorkOrders.Columns.Item(4).HeaderText
        chkColonne5.Text = Frm_WorkOrdersListeGlobale.dgvWorkOrders.Columns.Item(5).HeaderText
        chkColonne6.Text = Frm_WorkOrdersListeGlobale.dgvWorkOrders.Columns.Item(6).HeaderText
        chkColonne7.Text = Frm_WorkOrdersListeGlobale.dgvWorkOrders.Columns.Item(7).HeaderText
        chkColonne8.Text = Frm_WorkOrdersListeGlobale.dgvWorkOrders.Columns.Item(8).HeaderText
        chkColonne9.Text = Frm_WorkOrdersListeGlobale.dgvWorkOrders.Columns.Item(9).HeaderText
        chkColonne10.Text = Frm_WorkOrdersListeGlobale.dgvWorkOrders.Columns.Item(10).HeaderText
        chkColonne11.Text = Frm_WorkOrdersListeGlobale.dgvWorkOrders.Columns.Item(11).HeaderText
        chkColonne12.Text = Frm_WorkOrdersListeGlobale.dgvWorkOrders.Columns.Item(12).HeaderText
        chkColonne13.Text = Frm_WorkOrdersListeGlobale.dgvWorkOrders.Columns.Item(13).HeaderText
        chkColonne14.Text = Frm_WorkOrdersListeGlobale.dgvWorkOrders.Columns.Item(14).HeaderText
        chkColonne15.Text = Frm_WorkOrdersListeGlobale.dgvWorkOrders.Columns.Item(15).HeaderText

        ' Only the value 1 checks a box; any other stored value leaves it unchecked. Saving
        ' afterwards therefore normalises such a value to 0.
        If g567ColonneWorkOrdersGlobal0 = 1 Then
            chkColonne0.Checked = True
        Else : chkColonne0.Checked = False
        End If
        If g568ColonneWorkOrdersGlobal1 = 1 Then
            chkColonne1.Checked = True
        Else : chkColonne1.Checked = False
        End If
        If g569ColonneWorkOrdersGlobal2 = 1 Then
            chkColonne2.Checked = True
        Else : chkColonne2.Checked = False
        End If
        If g570ColonneWorkOrdersGlobal3 = 1 Then
            chkColonne3.Checked = True
        Else : chkColonne3.Checked = False
        End If
        If g571ColonneWorkOrdersGlobal4 = 1 Then
            chkColonne4.Checked = True
        Else : chkColonne4.Checked = False
        End If
        If g572ColonneWorkOrdersGlobal5 = 1 Then
            chkColonne5.Checked = True
        Else : chkColonne5.Checked = False
        End If
        If g573ColonneWorkOrdersGlobal6 = 1 Then
            chkColonne6.Checked = True
        Else : chkColonne6.Checked = False
        End If
        If g574ColonneWorkOrdersGlobal7 = 1 Then
            chkColonne7.Checked = True
        Else : chkColonne7.Checked = False
        End If
        If g575ColonneWorkOrdersGlobal8 = 1 Then
            chkColonne8.Checked = True
        Else : chkColonne8.Checked = False
        End If
        If g576ColonneWorkOrdersGlobal9 = 1 Then
            chkColonne9.Checked = True
        Else : chkColonne9.Checked = False
        End If
        If g577ColonneWorkOrdersGlobal10 = 1 Then
            chkColonne10.Checked = True
        Else : chkColonne10.Checked = False
        End If

        If g578ColonneWorkOrdersGlobal11 = 1 Then
            chkColonne11.Checked = True
        Else : chkColonne11.Checked = False
        End If
        If g579ColonneWorkOrdersGlobal12 = 1 Then
            chkColonne12.Checked = True
        Else : chkColonne12.Checked = False
        End If
        If g580ColonneWorkOrdersGlobal13 = 1 Then
            chkColonne13.Checked = True
        Else : chkColonne13.Checked = False
        End If
        If g581ColonneWorkOrdersGlobal14 = 1 Then
            chkColonne14.Checked = True
        Else : chkColonne14.Checked = False
        End If
        If g610ColonneWorkOrdersGlobal15 = 1 Then
            chkColonne15.Checked = True
        Else : chkColonne15.Checked = False

        End If
    End Sub

    ''' <summary>
    ''' Cancel closes without touching the globals or the file, so any checkbox changes are
    ''' discarded. The next load rebuilds the boxes from the unchanged globals.
    ''' </summary>
    Private Sub btnAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnuler.Click
        Me.Close()
        Me.Dispose()
    End Sub
End Class
