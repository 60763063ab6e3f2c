' Keeps the Alertes table in step with vehicle and driver expiry dates, odometer readings and
' service state. UpdateAlertes handles one vehicle, one driver or both. For each alert type it
' compares today with a stored date: it inserts a row when none exists and deletes the rows when
' the condition no longer holds, so calling it again does not add duplicates.
' MAJQuotidienneAlertes runs at most once per day, based on rcDateDerniereMAJAlertes: it calls
' UpdateAlertes for every active vehicle and then every active driver while advancing a progress
' bar, and then stores today's date. dgvRightClickSel makes a right-click on a cell select that
' cell's row.
Imports VB = Microsoft.VisualBasic
Imports System.Data.OleDb
Imports System.Data
Imports Microsoft.Win32
Imports System.Net.Mail.SmtpClient
Imports System.Security.Cryptography

Partial Module Module1

    ''' <summary>
    ''' A zero NoVehicule or NoConducteur skips that half, and both can be handled in one call. The
    ''' three flags skip, for the vehicle only, the expiry-date group, the ENTRET group and the
    ''' RELODO group.
    ''' </summary>
    Public Sub UpdateAlertes(Optional ByVal NoVehicule As Integer = 0, Optional ByVal NoConducteur As Long = 0, Optional ByVal bNePasUpdateAlertesGenerale As Boolean = False, Optional ByVal bNePasUpdateENTRET As Boolean = False, Optional ByVal bNePasUpdateRELODO As Boolean = False)
        Dim fb1 As OleDbDataReader = Nothing
        Dim fb2 As OleDbDataReader = Nothing
        ' This far-future default stays whenever a column cannot be read as a date, so the
        ' comparisons with today below stay false and that alert is deleted rather than created.
        Dim dtExpirAssurance As Date = "2199-01-01"
        Dim dtExpirVisiteTechni As Date = "2199-01-01"
        Dim dtExpirImmatriculation As Date = "2199-01-01"
        Dim dtExpirPermisVéhicule As Date = "2199-01-01"
        Dim dtExpirExamSanté As Date = "2199-01-01"
        Dim dtExpirPermisConducteur As Date = "2199-01-01"
        ' One slot per driver user-defined date, UDF1 to UDF8, filled by the first loop of the
        ' driver part.
        Dim dtExpirUDFCO(0 To 7) As Date

        ' Runs on every call, including driver-only calls. It removes ENTRET alerts whose vehicle
        ' no longer exists; the next query removes those whose service row is gone.
        ExecuteQuery("DELETE FROM Alertes WHERE alTypeAlerte = 'ENTRET' AND (SELECT COUNT(veNoSeq) FROM vehicules WHERE veNoSeq = alNoVehicule) = 0")

        ExecuteQuery("DELETE FROM Alertes WHERE alTypeAlerte = 'ENTRET' AND (SELECT COUNT(svNoSeq) FROM ServicesVehicules WHERE svNoSeq = alProvNoSeq) = 0")

        If NoVehicule > 0 Then
            '-----ALERTES UTILISÉES POUR REGENERER LES ALERTES À TRAVERS PLUSIEURS MODULES
            If bNePasUpdateAlertesGenerale = False Then
                ' Columns 0 to 2 hold the reminder day counts and columns 3 to 6 the expiry dates.
                ' The registration date in column 5 has no reminder count.
                LectureFBReader(fb1, "SELECT VENBREJOURRAPPELAssurance, VENBREJOURRAPPELInspection, VENBREJOURRAPPELPERMIS, VEDATEEXPIREASSURANCE, VEDATEEXPIREVisiteTechnique, VEIMMATRDATERENOUVELLEMENT, VEPERMISEXPIRE  " & _
                                "FROM Vehicules WHERE veNoSeq = " & NoVehicule.ToString, mConnResUpdateAlerte)
                ' A Vehicules row with this veNoSeq must exist, because the values are read
                ' without checking what Read returned.
                fb1.Read()
                Dim NbreJourAvantAlerteAssurance As Long = CInt(fb1.GetValue(0))
                Dim NbreJourAvantAlerteInspec As Long = CInt(fb1.GetValue(1))
                Dim NbreJourAvantAlertePermVeh As Long = CInt(fb1.GetValue(2))
                Try : dtExpirAssurance = fb1.GetDateTime(3) : Catch ex As Exception : End Try
                Try : dtExpirVisiteTechni = fb1.GetDateTime(4) : Catch ex As Exception : End Try
                Try : dtExpirImmatriculation = fb1.GetDateTime(5) : Catch ex As Exception : End Try
                Try : dtExpirPermisVéhicule = fb1.GetDateTime(6) : Catch ex As Exception : End Try
                fb1.Close()

                mConnResUpdateAlerte.Close()

                '-----UPDATE ALERTES POUR LE VEHICULE SÉLECTIONNÉ

                If Date.Today >= dtExpirAssurance.AddDays(NbreJourAvantAlerteAssurance * -1) Then
                    ' The window opens the reminder count of days before expiry and stays open
                    ' after expiry. With 30 reminder days and an expiry 20 days ahead, the vehicle
                    ' is inside the window; with 15 reminder days it is not, and the alert is
                    ' deleted. Existing rows are counted first, so at most one ASSURA row is
                    ' inserted. alDateRef holds the expiry date and ALPROVNOSEQ repeats the
                    ' vehicle number.
                    LectureFBReader(fb1, "SELECT COUNT(alNoSeq) FROM Alertes WHERE alTypeAlerte = 'ASSURA' AND alNoVehicule = " & NoVehicule.ToString, mConnResUpdateAlerte)
                    fb1.Read()
                    If CInt(fb1.GetValue(0)) = 0 Then
                        ExecuteQuery("INSERT INTO Alertes (alTypeAlerte, ALDATECREE, alDateRef, ALNOVEHICULE" & _
                                ", alNbreJourRappel, ALPROVNOSEQ) " & _
                                "VALUES('ASSURA', " & FormatDateDBase(Date.Today, "d") & ", " & _
                                FormatDateDBase(dtExpirAssurance, "d") & ", " & NoVehicule.ToString & ", " & _
                                NbreJourAvantAlerteAssurance.ToString & ", " & NoVehicule.ToString & ")")
                    End If
                    fb1.Close()
                Else
                    ' Outside the window every ASSURA alert for the vehicle is removed, so an
                    ' extended expiry date clears the alert on the next call.
                    ExecuteQuery("DELETE FROM Alertes WHERE alTypeAlerte = 'ASSURA' AND alNoVehicule = " & NoVehicule.ToString)
                End If

                If Date.Today >= dtExpirVisiteTechni.AddDays(NbreJourAvantAlerteInspec * -1) Then
                    ' Same window and insert-once pattern as ASSURA, applied to the technical
                    ' inspection date.
                    LectureFBReader(fb1, "SELECT COUNT(alNoSeq) FROM Alertes WHERE alTypeAlerte = 'INSPEC' AND alNoVehicule = " & NoVehicule.ToString, mConnResUpdateAlerte)
                    fb1.Read()
                    If CInt(fb1.GetValue(0)) = 0 Then
                        ExecuteQuery("INSERT INTO Alertes (alTypeAlerte, ALDATECREE, alDateRef, ALNOVEHICULE" & _
                                ", alNbreJourRappel, ALPROVNOSEQ) " & _
                                "VALUES('INSPEC', " & FormatDateDBase(Date.Today, "d") & ", " & _
                                FormatDateDBase(dtExpirVisiteTechni, "d") & ", " & NoVehicule.ToString & ", " & _
                                NbreJourAvantAlerteInspec.ToString & ", " & NoVehicule.ToString & ")")
                    End If
                    fb1.Close()
                Else
                    ExecuteQuery("DELETE FROM Alertes WHERE alTypeAlerte = 'INSPEC' AND alNoVehicule = " & NoVehicule.ToString)
                End If

                If Date.Today >= dtExpirPermisVéhicule.AddDays(NbreJourAvantAlertePermVeh * -1) Then
                    ' Same pattern again, applied to the vehicle permit date.
                    LectureFBReader(fb1, "SELECT COUNT(alNoSeq) FROM Alertes WHERE alTypeAlerte = 'PERMVE' AND alNoVehicule = " & NoVehicule.ToString, mConnResUpdateAlerte)
                    fb1.Read()
                    If CInt(fb1.GetValue(0)) = 0 Then
                        ExecuteQuery("INSERT INTO Alertes (alTypeAlerte, ALDATECREE, alDateRef, ALNOVEHICULE" & _
                                ", alNbreJourRappel, ALPROVNOSEQ) " & _
                                "VALUES('PERMVE', " & FormatDateDBase(Date.Today, "d") & ", " & _
                                FormatDateDBase(dtExpirPermisVéhicule, "d") & ", " & NoVehicule.ToString & ", " & _
                                NbreJourAvantAlertePermVeh.ToString & ", " & NoVehicule.ToString & ")")
                    End If
                    fb1.Close()
                Else
                    ExecuteQuery("DELETE FROM Alertes WHERE alTypeAlerte = 'PERMVE' AND alNoVehicule = " & NoVehicule.ToString)
                End If

                ' PLAQUE has no reminder window and uses a strict comparison, so the alert appears
                ' only from the day after the renewal date. Existence is tested by Read finding a
                ' row, and no alNbreJourRappel value is inserted.
                If Date.Today > dtExpirImmatriculation Then
                    LectureFBReader(fb1, "SELECT alNoSeq FROM Alertes WHERE alTypeAlerte = 'PLAQUE' AND alNoVehicule = " & NoVehicule.ToString, mConnResUpdateAlerte)
                    If fb1.Read = False Then
                        ExecuteQuery("INSERT INTO Alertes (alTypeAlerte, ALDATECREE, alDateRef, ALNOVEHICULE" & _
                        ", ALPROVNOSEQ) " & _
                        "VALUES('PLAQUE', " & FormatDateDBase(Date.Today, "d") & ", " & _
                        FormatDateDBase(dtExpirImmatriculation, "d") & ", " & NoVehicule.ToString & ", " & NoVehicule.ToString & ")")
                    End If
                    fb1.Close()
                Else
                    ExecuteQuery("DELETE FROM Alertes WHERE alTypeAlerte = 'PLAQUE' AND alNoVehicule = " & NoVehicule.ToString)
                End If
            End If

            'RELODO
            If bNePasUpdateRELODO = False Then
                Dim bAlerteRelevéOdo As Boolean = False
                ' Readings come in date order, and by odometer within one date. The alert is
                ' raised when a value drops below the one before it: readings 1000, 1500, 1400
                ' stop at 1400 because 1400 < 1500.
                LectureFBReader(fb1, "SELECT roDate, roOdometre, roNoSeq FROM ReleveOdometre WHERE roNoVehicule = " & NoVehicule.ToString & " ORDER BY roDate, roOdometre", mConnResUpdateAlerte)
                ' With no readings, GetValue after a failed Read throws and the catch leaves the
                ' flag False, so the alert is deleted. With a single reading the loop never runs.
                Try
                    fb1.Read()
                    Dim ValSui As Double = CInt(fb1.GetValue(1))
                    Dim ProvSeq As Long = CInt(fb1.GetValue(2))

                    While fb1.Read
                        ' A row whose odometer cannot be converted is skipped, and ValSui keeps
                        ' the last good value.
                        Try
                            If CInt(fb1.GetValue(1)) < ValSui Then
                                bAlerteRelevéOdo = True
                                Exit While
                            Else
                                ValSui = CInt(fb1.GetValue(1))
                                ProvSeq = CInt(fb1.GetValue(2))
                            End If
                        Catch ex As Exception
                        End Try
                    End While
                Catch ex As Exception
                End Try

                fb1.Close()

                If bAlerteRelevéOdo Then
                    LectureFBReader(fb1, "SELECT COUNT(alNoSeq) FROM Alertes WHERE alTypeAlerte = 'RELODO' AND alNoVehicule = " & NoVehicule.ToString, mConnResUpdateAlerte)
                    fb1.Read()
                    If CInt(fb1.GetValue(0)) = 0 Then
                        ' A RELODO alert has no reference date (NULL) and zero reminder days.
                        ExecuteQuery("INSERT INTO Alertes (alTypeAlerte, ALDATECREE, alDateRef, ALNOVEHICULE" & _
                                ", alNbreJourRappel, ALPROVNOSEQ) " & _
                                "VALUES('RELODO', " & FormatDateDBase(Date.Today, "d") & ", " & _
                                "NULL, " & NoVehicule.ToString & ", 0, " & NoVehicule.ToString & ")")
                    End If
                    fb1.Close()
                Else
                    ExecuteQuery("DELETE FROM Alertes WHERE alTypeAlerte = 'RELODO' AND alNoVehicule = " & NoVehicule.ToString)
                End If
            End If

            Dim EtatEntreti As Integer = 0
            Dim EtatEntre As Integer = 0
            If bNePasUpdateENTRET = False Then
                ' Normalises service rows before RetrieveEtatEntretien reads them. Odometer
                ' targets above 999999999 become 0, and dates before year 2 become the same 1901
                ' placeholder that the driver part treats as "no date".
                ExecuteQuery("UPDATE ServicesVehicules SET svNextDueOdo = 0 WHERE svNextDueOdo > 999999999")
                ExecuteQuery("UPDATE ServicesVehicules SET svNextDueDate = '1901.01.01' WHERE svNextDueDate < '0002.01.01'")
                ExecuteQuery("UPDATE ServicesVehicules SET svLastPerformed = '1901.01.01' WHERE svLastPerformed < '0002.01.01'")

                'ENTRET
                Dim strTodayDB As String = FormatDateDBase(Date.Today, "d")
                Dim CurrNoSeq As Integer
                ' Every service row of the vehicle is checked. A positive state from
                ' RetrieveEtatEntretien is written to svEtatEntretien; a zero or negative state
                ' stores 0 and removes the alert.
                LectureFBReader(fb1, "SELECT svNoSeq FROM ServicesVehicules WHERE svNoVehicule = " & NoVehicule.ToString, mConnResUpdateAlerte)
                While fb1.Read
                    EtatEntre += 1
                    CurrNoSeq = CInt(fb1.GetValue(0))
                    EtatEntreti = RetrieveEtatEntretien(CurrNoSeq)
                    If EtatEntreti > 0 Then
                        ' Unlike the other types, ENTRET is deleted and inserted again on every
                        ' call while the state is positive, so its ALDATECREE always moves to the
                        ' latest call's date.
                        ExecuteQuery("DELETE FROM Alertes WHERE alNoVehicule = " & NoVehicule.ToString & _
                                     " AND alTypeAlerte = 'ENTRET' AND ALPROVNOSEQ = " & _
                                     CurrNoSeq.ToString)
                        ExecuteQuery("INSERT INTO Alertes (alTypeAlerte, ALDATECREE, alDateRef, ALNOVEHICULE" & _
                                         ", ALPROVNOSEQ, alNbreJourRappel) " & _
                                         "VALUES('ENTRET', " & strTodayDB & ", " & _
                                         "NULL, " & NoVehicule.ToString & ", " & _
                                         CurrNoSeq.ToString & ", 0)")
                        ExecuteQuery("UPDATE ServicesVehicules SET svEtatEntretien = " & EtatEntreti.ToString & " WHERE svNoVehicule = " & NoVehicule.ToString & " AND svNoSeq = " & CurrNoSeq.ToString)
                    Else
                        ExecuteQuery("DELETE FROM Alertes WHERE alNoVehicule = " & NoVehicule.ToString & _
                                     " AND alTypeAlerte = 'ENTRET' AND ALPROVNOSEQ = " & _
                                     CurrNoSeq.ToString)
                        ExecuteQuery("UPDATE ServicesVehicules SET svEtatEntretien = 0 WHERE svNoVehicule = " & NoVehicule.ToString & " AND svNoSeq = " & CurrNoSeq.ToString)
                    End If
                End While
                fb1.Close()


            End If
            'FIN ENTRET

            Try
                ' Refreshes the main grid at the selected row. With no row selected,
                ' SelectedRows(0) throws and the catch skips the refresh. This also runs when all
                ' three flags are set.
                Frm_Main.UpdDGVEtatVehicules(Frm_Main.DataGridView1.SelectedRows(0).Index)
            Catch ex As Exception
            End Try
        End If

        ' Driver part: user-defined dates, driving licence and health exam. None of these has a
        ' reminder window.
        If NoConducteur > 0 Then
            '-----UPDATE ALERTES POUR LE CONDUCTEUR SÉLECTIONNÉ
            'Alertes pour le Permis de conduire et UDF
            LectureFBReader(fb1, "SELECT CODATEEXPIREEXAMENSANTE, CODATEEXPIREPermis  " & _
                            "FROM Conducteurs WHERE coNoSeq = " & NoConducteur.ToString, mConnResUpdateAlerte)
            fb1.Read()
            ' Unreadable dates keep the far-future default, so no alert is raised for them.
            Try : dtExpirExamSanté = fb1.GetDateTime(0) : Catch ex As Exception : End Try
            Try : dtExpirPermisConducteur = fb1.GetDateTime(1) : Catch ex As Exception : End Try
            fb1.Close()
            mConnResUpdateAlerte.Close()

            ' A slot is read only when ReglesCompil has a non-empty RCLABELUDFn_CON label for it;
            ' otherwise it stays far-future. CStr(O + 1) gives 1 to 8, so O = 0 uses
            ' COUDF1_DATEEXPIRE and alert type UDF1CO. A stored 1901-01-01 counts as empty.
            For O As Integer = 0 To 7
                dtExpirUDFCO(O) = "2199-01-01"
                If RetUneValeurDBase("RCLABELUDF" & CStr(O + 1).ToString & "_CON", "ReglesCompil", "", "DATE", False) <> "" Then
                    dtExpirUDFCO(O) = RetUneValeurDBase("COUDF" & CStr(O + 1).ToString & "_DATEEXPIRE", "Conducteurs", "WHERE coNoSeq = " & NoConducteur.ToString, "DATE", False)
                    If dtExpirUDFCO(O) = "1901-01-01" Then dtExpirUDFCO(O) = "2199-01-01"
                End If

            Next O

            For O As Integer = 0 To 7
                ' Strict comparison, so an alert for a slot appears from the day after its date.
                ' Unlabelled or empty slots always fall to the delete branch.
                If Date.Today > dtExpirUDFCO(O) Then
                    LectureFBReader(fb1, "SELECT alNoSeq FROM Alertes WHERE alTypeAlerte = 'UDF" & CStr(O + 1).ToString & "CO' AND alNoConducteur = " & NoConducteur.ToString, mConnResUpdateAlerte)
                    If fb1.Read = False Then
                        ExecuteQuery("INSERT INTO Alertes (alTypeAlerte, ALDATECREE, alDateRef, alNoConducteur" & _
                        ", ALPROVNOSEQ) " & _
                        "VALUES('UDF" & CStr(O + 1).ToString & "CO', " & FormatDateDBase(Date.Today, "d") & ", " & _
                        FormatDateDBase(dtExpirUDFCO(O), "d") & ", " & NoConducteur.ToString & ", " & NoConducteur.ToString & ")")
                    End If
                    fb1.Close()
                Else
                    ExecuteQuery("DELETE FROM Alertes WHERE alTypeAlerte = 'UDF" & CStr(O + 1).ToString & "CO' AND alNoConducteur = " & NoConducteur.ToString)
                End If
            Next O

            ' Driving-licence alert, using the same insert-once-or-delete pattern with
            ' alNoConducteur in place of the vehicle.
            If Date.Today > dtExpirPermisConducteur Then
                LectureFBReader(fb1, "SELECT alNoSeq FROM Alertes WHERE alTypeAlerte = 'PERMCO' AND alNoConducteur = " & NoConducteur.ToString, mConnResUpdateAlerte)
                If fb1.Read = False Then
                    ExecuteQuery("INSERT INTO Alertes (alTypeAlerte, ALDATECREE, alDateRef, alNoConducteur" & _
                    ", ALPROVNOSEQ) " & _
                    "VALUES('PERMCO', " & FormatDateDBase(Date.Today, "d") & ", " & _
                    FormatDateDBase(dtExpirPermisConducteur, "d") & ", " & NoConducteur.ToString & ", " & NoConducteur.ToString & ")")
                End If
                fb1.Close()
            Else
                ExecuteQuery("DELETE FROM Alertes WHERE alTypeAlerte = 'PERMCO' AND alNoConducteur = " & NoConducteur.ToString)
            End If

            ' Health-exam alert, using the same pattern.
            If Date.Today > dtExpirExamSanté Then
                LectureFBReader(fb1, "SELECT alNoSeq FROM Alertes WHERE alTypeAlerte = 'EXAMSA' AND alNoConducteur = " & NoConducteur.ToString, mConnResUpdateAlerte)
                If fb1.Read = False Then
                    ExecuteQuery("INSERT INTO Alertes (alTypeAlerte, ALDATECREE, alDateRef, alNoConducteur" & _
                    ", ALPROVNOSEQ) " & _
                    "VALUES('EXAMSA', " & FormatDateDBase(Date.Today, "d") & ", " & _
                    FormatDateDBase(dtExpirExamSanté, "d") & ", " & NoConducteur.ToString & ", " & NoConducteur.ToString & ")")
                End If
                fb1.Close()
            Else
                ExecuteQuery("DELETE FROM Alertes WHERE alTypeAlerte = 'EXAMSA' AND alNoConducteur = " & NoConducteur.ToString)
            End If


        End If
    End Sub

    'RETOURNE 0 SI AUCUNE ALERTE N'EST NON CONSULTÉE, SINON RETOURNE 1
    Public Function MAJQuotidienneAlertes(Optional ByVal bVerifSiAlerteNonLuExiste As Boolean = False) As Integer

        Dim fb1 As OleDbDataReader = Nothing
        Dim fb4 As OleDb.OleDbDataReader = Nothing
        Dim dtDateDerniereMAJAlertes As Date
        Dim RetFct As Integer = 0

        ' The last-run date is taken from the first row of ReglesCompil.
        LectureFBReader(fb4, "SELECT rcDateDerniereMAJAlertes FROM ReglesCompil", FbConnResUpdateAlertes)
        fb4.Read()

        dtDateDerniereMAJAlertes = fb4.GetDateTime(0)
        fb4.Close()
        FbConnResUpdateAlertes.Close()

        ' After the stamp written below, later calls on the same day return 0 straight away, even
        ' when bVerifSiAlerteNonLuExiste is True. The unread-alert check therefore only happens on
        ' the first run of the day.
        If dtDateDerniereMAJAlertes < Date.Today Then
            ' The bar's maximum is the number of active vehicles plus active drivers. Each loop
            ' iteration adds one, so the bar reaches the maximum at the end.
            Dim reco As Integer = RetUneValeurDBase("COUNT(veNoSeq)", "Vehicules", " WHERE veInactif = 0 ", "Int", False)
            reco += RetUneValeurDBase("COUNT(coNoSeq)", "Conducteurs", " WHERE coInactif = 0 ", "Int", False)

            Frm_PrgBar.lblMessage.Text = MLString.ml_string(1893, "Mise à jour quotidienne des alertes en cours...")
            Frm_PrgBar.Show()
            Frm_PrgBar.ProgressBar1.Maximum = reco
            Frm_PrgBar.ProgressBar1.Minimum = 0
            Frm_PrgBar.ProgressBar1.Value = 0

            LectureFBReader(fb4, "SELECT veNoSeq FROM Vehicules WHERE veInactif = 0", FbConnResUpdateAlertes)
            While fb4.Read
                ' Vehicle-only call with no flags set, so every vehicle group is refreshed.
                UpdateAlertes(fb4.GetInt32(0))
                Frm_PrgBar.ProgressBar1.Value += 1
                Frm_PrgBar.Refresh()
            End While
            fb4.Close()
            FbConnResUpdateAlertes.Close()

            ' Removes user-defined driver alerts whose driver row no longer exists, one statement
            ' per slot from 1 to 8.
            ExecuteQuery("DELETE FROM Alertes WHERE alTypeAlerte = 'UDF1CO' AND (SELECT COUNT(coNoSeq) FROM Conducteurs WHERE coNoSeq = alProvNoSeq) = 0")
            ExecuteQuery("DELETE FROM Alertes WHERE alTypeAlerte = 'UDF2CO' AND (SELECT COUNT(coNoSeq) FROM Conducteurs WHERE coNoSeq = alProvNoSeq) = 0")
            ExecuteQuery("DELETE FROM Alertes WHERE alTypeAlerte = 'UDF3CO' AND (SELECT COUNT(coNoSeq) FROM Conducteurs WHERE coNoSeq = alProvNoSeq) = 0")
            ExecuteQuery("DELETE FROM Alertes WHERE alTypeAlerte = 'UDF4CO' AND (SELECT COUNT(coNoSeq) FROM Conducteurs WHERE coNoSeq = alProvNoSeq) = 0")
            ExecuteQuery("DELETE FROM Alertes WHERE alTypeAlerte = 'UDF5CO' AND (SELECT COUNT(coNoSeq) FROM Conducteurs WHERE coNoSeq = alProvNoSeq) = 0")
            ExecuteQuery("DELETE FROM Alertes WHERE alTypeAlerte = 'UDF6CO' AND (SELECT COUNT(coNoSeq) FROM Conducteurs WHERE coNoSeq = alProvNoSeq) = 0")
            ExecuteQuery("DELETE FROM Alertes WHERE alTypeAlerte = 'UDF7CO' AND (SELECT COUNT(coNoSeq) FROM Conducteurs WHERE coNoSeq = alProvNoSeq) = 0")
            ExecuteQuery("DELETE FROM Alertes WHERE alTypeAlerte = 'UDF8CO' AND (SELECT COUNT(coNoSeq) FROM Conducteurs WHERE coNoSeq = alProvNoSeq) = 0")

            LectureFBReader(fb4, "SELECT coNoSeq FROM Conducteurs WHERE coInactif = 0", FbConnResUpdateAlertes)
            While fb4.Read
                ' Driver-only calls. Each one still runs the ENTRET purge at the top of
                ' UpdateAlertes.
                UpdateAlertes(0, fb4.GetInt32(0))
                Frm_PrgBar.ProgressBar1.Value += 1
                Frm_PrgBar.Refresh()
            End While
            fb4.Close()
            FbConnResUpdateAlertes.Close()

            ' The date is written only after both loops finish. If an error interrupts them, the
            ' next call runs the whole update again.
            ExecuteQuery("UPDATE ReglesCompil SET rcDateDerniereMAJAlertes = " & FormatDateDBase(Date.Today, "d"))
            If bVerifSiAlerteNonLuExiste Then
                ' Counts unread alerts (alLu = 0) across the whole table, not only those touched
                ' today.
                LectureFBReader(fb4, "SELECT COUNT(alNoSeq) FROM Alertes WHERE alLu = 0", FbConnResUpdateAlertes)
                fb4.Read()
                If fb4.GetInt32(0) > 0 Then
                    RetFct = 1
                End If
                fb4.Close()
                FbConnResUpdateAlertes.Close()
            End If

            Frm_PrgBar.Close()
        End If
        Return RetFct

    End Function
    ''' <summary>
    ''' On a right-click over a cell, a row that is not yet selected replaces the current selection.
    ''' A right-click on a row that is already selected leaves a multi-row selection unchanged.
    ''' sender must be a DataGridView, because HitTest is called through it late-bound.
    ''' </summary>
    Public Sub dgvRightClickSel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs, ByVal dgv As DataGridView)
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim Hi As DataGridView.HitTestInfo = sender.HitTest(e.X, e.Y)

            If Hi.Type = DataGridViewHitTestType.Cell Then

                If dgv.Rows(Hi.RowIndex).Selected = False Then
                    dgv.ClearSelection()
                    dgv.Rows(Hi.RowIndex).Selected = True
                End If
            End If
        End If
    End Sub

End Module
