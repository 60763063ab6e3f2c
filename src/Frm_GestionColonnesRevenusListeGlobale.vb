''' <summary>
''' Edits seventeen on/off settings, one per checkbox, that live in shared globals
''' g476ColonneRevenusGlobal0 through g492ColonneRevenusGlobal16 and also in the shared string table
''' gTablFichier. On load, each global sets its checkbox. Saving, by the button or the Enter key,
''' runs Enregistrer: it writes each box back to its global as 1 or 0, copies those values as text
''' into table slots 476 to 492, and passes the whole table to WriteFile. Cancel closes without
''' changing anything, so unsaved box changes are lost.
''' </summary>
Public Class Frm_GestionColonnesRevenusListeGlobale
    ''' <summary>
    ''' Checkbox n always pairs with global g(476+n) and table slot 476+n; for example chkColonne4
    ''' maps to g480ColonneRevenusGlobal4 and gTablFichier(480). The globals must be updated before
    ''' the table copy below, because the table is filled from the globals and not from the boxes.
    ''' </summary>
    Public Sub Enregistrer()
        If chkColonne0.Checked = True Then
            g476ColonneRevenusGlobal0 = 1
        Else
            g476ColonneRevenusGlobal0 = 0
        End If
        If chkColonne1.Checked = True Then
            g477ColonneRevenusGlobal1 = 1
        Else
            g477ColonneRevenusGlobal1 = 0
        End If
        If chkColonne2.Checked = True Then
            g478ColonneRevenusGlobal2 = 1
        Else
            g478ColonneRevenusGlobal2 = 0
        End If
        If chkColonne3.Checked = True Then
            g479ColonneRevenusGlobal3 = 1
        Else
            g479ColonneRevenusGlobal3 = 0
        End If
        If chkColonne4.Checked = True Then
            g480ColonneRevenusGlobal4 = 1
        Else
            g480ColonneRevenusGlobal4 = 0
        End If
        If chkColonne5.Checked = True Then
            g481ColonneRevenusGlobal5 = 1
        Else
            g481ColonneRevenusGlobal5 = 0
        End If
        If chkColonne6.Checked = True Then
            g482ColonneRevenusGlobal6 = 1
        Else
            g482ColonneRevenusGlobal6 = 0
        End If
        If chkColonne7.Checked = True Then
            g483ColonneRevenusGlobal7 = 1
        Else
            g483ColonneRevenusGlobal7 = 0
        End If
        If chkColonne8.Checked = True Then
            g484ColonneRevenusGlobal8 = 1
        Else
            g484ColonneRevenusGlobal8 = 0
        End If
        If chkColonne9.Checked = True Then
            g485ColonneRevenusGlobal9 = 1
        Else
            g485ColonneRevenusGlobal9 = 0
        End If
        If chkColonne10.Checked = True Then
            g486ColonneRevenusGlobal10 = 1
        Else
            g486ColonneRevenusGlobal10 = 0
        End If
        If chkColonne11.Checked = True Then
            g487ColonneRevenusGlobal11 = 1
        Else
            g487ColonneRevenusGlobal11 = 0
        End If
        If chkColonne12.Checked = True Then
            g488ColonneRevenusGlobal12 = 1
        Else
            g488ColonneRevenusGlobal12 = 0
        End If
        If chkColonne13.Checked = True Then
            g489ColonneRevenusGlobal13 = 1
        Else
            g489ColonneRevenusGlobal13 = 0
        End If
        If chkColonne14.Checked = True Then
            g490ColonneRevenusGlobal14 = 1
        Else
            g490ColonneRevenusGlobal14 = 0
        End If
        If chkColonne15.Checked = True Then
            g491ColonneRevenusGlobal15 = 1
        Else
            g491ColonneRevenusGlobal15 = 0
        End If
        If chkColonne16.Checked = True Then
            g492ColonneRevenusGlobal16 = 1
        Else
            g492ColonneRevenusGlobal16 = 0
        End If


        ' Each flag is stored as the text "1" or "0". Table entries outside 476 to 492 are left as
        ' they are, so other settings held in gTablFichier are written back out unchanged.
        gTablFichier(476) = g476ColonneRevenusGlobal0.ToString
        gTablFichier(477) = g477ColonneRevenusGlobal1.ToString
        gTablFichier(478) = g478ColonneRevenusGlobal2.ToString
        gTablFichier(479) = g479ColonneRevenusGlobal3.ToString
        gTablFichier(480) = g480ColonneRevenusGlobal4.ToString
        gTablFichier(481) = g481ColonneRevenusGlobal5.ToString
        gTablFichier(482) = g482ColonneRevenusGlobal6.ToString
        gTablFichier(483) = g483ColonneRevenusGlobal7.ToString
        gTablFichier(484) = g484ColonneRevenusGlobal8.ToString
        gTablFichier(485) = g485ColonneRevenusGlobal9.ToString
        gTablFichier(486) = g486ColonneRevenusGlobal10.ToString
        gTablFichier(487) = g487ColonneRevenusGlobal11.ToString
        gTablFichier(488) = g488ColonneRevenusGlobal12.ToString
        gTablFichier(489) = g489ColonneRevenusGlobal13.ToString
        gTablFichier(490) = g490ColonneRevenusGlobal14.ToString
        gTablFichier(491) = g491ColonneRevenusGlobal15.ToString
        gTablFichier(492) = g492ColonneRevenusGlobal16.ToString


        ' Sends the full table, not just these seventeen slots, to WriteFile. The path is built
        ' from sCheminApplicationDataFolder with a fixed subfolder and file name appended.
        WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)
        ' Saving ends this form instance. It is closed and disposed, so Enregistrer is the last
        ' thing the form does.
        Me.Close()
        Me.Dispose()
    End Sub
    Private Sub btnEnregistrer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnregistrer.Click
        Enregistrer()
    End Sub

    Private Sub Frm_KeyPressAjoutModif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Chr(13) is the carriage return sent by the Enter key. Because Load turns on KeyPreview,
        ' pressing Enter saves even while a checkbox has focus.
        If e.KeyChar = Chr(13) Then
            Enregistrer()
        End If
    End Sub

    Private Sub Frm_Personnaliser_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' KeyPreview is needed so the form's KeyPress handler sees keys before the focused control
        ' does. Without it, Enter would not reach the handler and would not trigger a save.
        Me.KeyPreview = True

        ' Only the exact value 1 checks a box; 0 or any other stored value leaves it unchecked. A
        ' global holding 2 therefore shows as unchecked, and saving will rewrite it as 0.
        If g476ColonneRevenusGlobal0 = 1 Then
            chkColonne0.Checked = True
        Else
            chkColonne0.Checked = False
        End If
        If g477ColonneRevenusGlobal1 = 1 Then
            chkColonne1.Checked = True
        Else
            chkColonne1.Checked = False
        End If
        If g478ColonneRevenusGlobal2 = 1 Then
            chkColonne2.Checked = True
        Else
            chkColonne2.Checked = False
        End If
        If g479ColonneRevenusGlobal3 = 1 Then
            chkColonne3.Checked = True
        Else
            chkColonne3.Checked = False
        End If
        If g480ColonneRevenusGlobal4 = 1 Then
            chkColonne4.Checked = True
        Else
            chkColonne4.Checked = False
        End If
        If g481ColonneRevenusGlobal5 = 1 Then
            chkColonne5.Checked = True
        Else
            chkColonne5.Checked = False
        End If
        If g482ColonneRevenusGlobal6 = 1 Then
            chkColonne6.Checked = True
        Else
            chkColonne6.Checked = False
        End If
        If g483ColonneRevenusGlobal7 = 1 Then
            chkColonne7.Checked = True
        Else
            chkColonne7.Checked = False
        End If
        If g484ColonneRevenusGlobal8 = 1 Then
            chkColonne8.Checked = True
        Else
            chkColonne8.Checked = False
        End If
        If g485ColonneRevenusGlobal9 = 1 Then
            chkColonne9.Checked = True
        Else
            chkColonne9.Checked = False
        End If
        If g486ColonneRevenusGlobal10 = 1 Then
            chkColonne10.Checked = True
        Else
            chkColonne10.Checked = False
        End If
        If g487ColonneRevenusGlobal11 = 1 Then
            chkColonne11.Checked = True
        Else
            chkColonne11.Checked = False
        End If
        If g488ColonneRevenusGlobal12 = 1 Then
            chkColonne12.Checked = True
        Else
            chkColonne12.Checked = False
        End If
        If g489ColonneRevenusGlobal13 = 1 Then
            chkColonne13.Checked = True
        Else
            chkColonne13.Checked = False
        End If
        If g490ColonneRevenusGlobal14 = 1 Then
            chkColonne14.Checked = True
        Else
            chkColonne14.Checked = False
        End If
        If g491ColonneRevenusGlobal15 = 1 Then
            chkColonne15.Checked = True
        Else
            chkColonne15.Checked = False
        End If
        If g492ColonneRevenusGlobal16 = 1 Then
            chkColonne16.Checked = True
        Else
            chkColonne16.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Cancel leaves the globals and gTablFichier untouched. The next time the form loads, the
    ''' boxes are rebuilt from the last saved values.
    ''' </summary>
    Private Sub btnAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnuler.Click
        Me.Close()
        Me.Dispose()
    End Sub
End Class
