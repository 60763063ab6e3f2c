''' <summary>
''' Lets the user tick or untick eleven per-column flags for the first eleven columns (indexes 0 to
''' 10) of the main window's work-order grid, and saves those flags to the configuration file. On
''' load, each checkbox takes the header text of its grid column and is ticked from its global flag,
''' where 1 means ticked. Saving can come from the button or the Enter key. It copies every box back
''' into its flag as 1 or 0, puts the flags as strings into slots 539 to 549 of the shared
''' gTablFichier array, writes that whole array to config.cfg, then closes and disposes the form.
''' Cancel closes the form without touching the flags or the file.
''' </summary>
Public Class Frm_GestionColonnesWorkOrders

    ''' <summary>
    ''' Each box is tied to one flag and one array slot in a fixed pairing: chkColonneN, then flag
    ''' g(539+N), then gTablFichier(539+N). Adding a column means extending this block, the slot
    ''' block below and the Load block together.
    ''' </summary>
    Public Sub Enregistrer()
        If chkColonne0.Checked = True Then
            g539ColonneWorkOrders0 = 1
        Else
            g539ColonneWorkOrders0 = 0
        End If
        If chkColonne1.Checked = True Then
            g540ColonneWorkOrders1 = 1
        Else
            g540ColonneWorkOrders1 = 0
        End If
        If chkColonne2.Checked = True Then
            g541ColonneWorkOrders2 = 1
        Else
            g541ColonneWorkOrders2 = 0
        End If
        If chkColonne3.Checked = True Then
            g542ColonneWorkOrders3 = 1
        Else
            g542ColonneWorkOrders3 = 0
        End If
        If chkColonne4.Checked = True Then
            g543ColonneWorkOrders4 = 1
        Else
            g543ColonneWorkOrders4 = 0
        End If
        If chkColonne5.Checked = True Then
            g544ColonneWorkOrders5 = 1
        Else
            g544ColonneWorkOrders5 = 0
        End If
        If chkColonne6.Checked = True Then
            g545ColonneWorkOrders6 = 1
        Else
            g545ColonneWorkOrders6 = 0
        End If
        If chkColonne7.Checked = True Then
            g546ColonneWorkOrders7 = 1
        Else
            g546ColonneWorkOrders7 = 0
        End If
        If chkColonne8.Checked = True Then
            g547ColonneWorkOrders8 = 1
        Else
            g547ColonneWorkOrders8 = 0
        End If
        If chkColonne9.Checked = True Then
            g548ColonneWorkOrders9 = 1
        Else
            g548ColonneWorkOrders9 = 0
        End If
        If chkColonne10.Checked = True Then
            g549ColonneWorkOrders10 = 1
        Else
            g549ColonneWorkOrders10 = 0
        End If

        ' The flags are stored as text, so a ticked box gives "1" and an unticked one gives "0".
        ' Only these eleven slots change here, and every other slot of the array is written back
        ' with whatever it already held.
        gTablFichier(539) = g539ColonneWorkOrders0.ToString
        gTablFichier(540) = g540ColonneWorkOrders1.ToString
        gTablFichier(541) = g541ColonneWorkOrders2.ToString
        gTablFichier(542) = g542ColonneWorkOrders3.ToString
        gTablFichier(543) = g543ColonneWorkOrders4.ToString
        gTablFichier(544) = g544ColonneWorkOrders5.ToString
        gTablFichier(545) = g545ColonneWorkOrders6.ToString
        gTablFichier(546) = g546ColonneWorkOrders7.ToString
        gTablFichier(547) = g547ColonneWorkOrders8.ToString
        gTablFichier(548) = g548ColonneWorkOrders9.ToString
        gTablFichier(549) = g549ColonneWorkOrders10.ToString

        ' The file goes to a fixed subfolder and file name under sCheminApplicationDataFolder, and
        ' it is rewritten from the full gTablFichier contents.
        WriteFile(sCheminApplicationDataFolder & "\" & "VehicleFleetManager" & "\" & "config.cfg", gTablFichier)

        ' After Dispose this form instance can't be shown again.
        Me.Close()
        Me.Dispose()

    End Sub
    Private Sub btnEnregistrer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEnregistrer.Click
        Enregistrer()
    End Sub
    ''' <summary>
    ''' Pressing Enter saves exactly like the button, including closing the form.
    ''' </summary>
    Private Sub Frm_KeyPressAjoutModif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            Enregistrer()
        End If
    End Sub
    ''' <summary>
    ''' Header texts are read from Frm_Main's grid through My.Forms each time the form loads, so the
    ''' labels follow the current headers. The grid must have at least eleven columns, or
    ''' Columns(10) throws.
    ''' </summary>
    Private Sub Frm_Personnaliser_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        chkColonne0.Text = My.Forms.Frm_Main.dgvWorkOrders.Columns(0).HeaderText
        chkColonne1.Text = My.Forms.Frm_Main.dgvWorkOrders.Columns(1).HeaderText
        chkColonne2.Text = My.Forms.Frm_Main.dgvWorkOrders.Columns(2).HeaderText
        chkColonne3.Text = My.Forms.Frm_Main.dgvWorkOrders.Columns(3).HeaderText
        chkColonne4.Text = My.Forms.Frm_Main.dgvWorkOrders.Columns(4).HeaderText
        chkColonne5.Text = My.Forms.Frm_Main.dgvWorkOrders.Columns(5).HeaderText
        chkColonne6.Text = My.Forms.Frm_Main.dgvWorkOrders.Columns(6).HeaderText
        chkColonne7.Text = My.Forms.Frm_Main.dgvWorkOrders.Columns(7).HeaderText
        chkColonne8.Text = My.Forms.Frm_Main.dgvWorkOrders.Columns(8).HeaderText
        chkColonne9.Text = My.Forms.Frm_Main.dgvWorkOrders.Columns(9).HeaderText
        chkColonne10.Text = My.Forms.Frm_Main.dgvWorkOrders.Columns(10).HeaderText

        ' Only a flag of exactly 1 ticks its box. Any other value, for example 2, leaves the box
        ' unticked, and saving without changing it then writes 0.
        If g539ColonneWorkOrders0 = 1 Then
            chkColonne0.Checked = True
        Else
            chkColonne0.Checked = False
        End If
        If g540ColonneWorkOrders1 = 1 Then
            chkColonne1.Checked = True
        Else
            chkColonne1.Checked = False
        End If
        If g541ColonneWorkOrders2 = 1 Then
            chkColonne2.Checked = True
        Else
            chkColonne2.Checked = False
        End If
        If g542ColonneWorkOrders3 = 1 Then
            chkColonne3.Checked = True
        Else
            chkColonne3.Checked = False
        End If
        If g543ColonneWorkOrders4 = 1 Then
            chkColonne4.Checked = True
        Else
            chkColonne4.Checked = False
        End If
        If g544ColonneWorkOrders5 = 1 Then
            chkColonne5.Checked = True
        Else
            chkColonne5.Checked = False
        End If
        If g545ColonneWorkOrders6 = 1 Then
            chkColonne6.Checked = True
        Else
            chkColonne6.Checked = False
        End If
        If g546ColonneWorkOrders7 = 1 Then
            chkColonne7.Checked = True
        Else
            chkColonne7.Checked = False
        End If
        If g547ColonneWorkOrders8 = 1 Then
            chkColonne8.Checked = True
        Else
            chkColonne8.Checked = False
        End If
        If g548ColonneWorkOrders9 = 1 Then
            chkColonne9.Checked = True
        Else
            chkColonne9.Checked = False
        End If
        If g549ColonneWorkOrders10 = 1 Then
            chkColonne10.Checked = True
        Else
            chkColonne10.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Cancel leaves both the flags and config.cfg as they were before the form opened.
    ''' </summary>
    Private Sub btnAnnuler_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAnnuler.Click
        Me.Close()
        Me.Dispose()
    End Sub

End Class
