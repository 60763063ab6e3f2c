' Keeps a vehicle's rental transactions and maintenance schedule in step with the database, and
' handles the main form's maintenance tabs and toolbar. UpdateTransactionsLocation runs at most
' once per day. For each vehicle that qualifies, it fills in the rental transactions it is
' missing, using LogAjoutLocations as the record of dates already added. The maintenance handlers
' act on the rows the user selects in a grid. They move next-due dates and odometers forward or
' back, or delete rows. Each then refreshes the alerts and grids from NoSeqEnCours. Column width
' changes are stored in gTablFichier, and the whole array is written back to the config file each
' time.
Imports System.Data
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Math
Imports Microsoft.VisualBasic
Imports TenTec.Windows.iGridLib
Imports DevExpress.XtraCharts
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraCharts.Wizard
Imports DevExpress.XtraPrinting
Imports System.Windows.Forms.ComboBox


Partial Public Class Frm_Main
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Adds the automatic rental transactions that are due from each vehicle's start date up to
    ''' tomorrow. It skips any date already present in LogAjoutLocations, so running it again adds
    ''' only the dates that are missing. Past dates are checked again on every run, not just new
    ''' ones.
    ''' </summary>
    Public Sub UpdateTransactionsLocation()

        Dim Reader As OleDbDataReader = Nothing
        Dim ReaderTotAjouts As OleDbDataReader = Nothing

        Dim dtDerniereMAJ As New Date
        Dim tDateDebut As Date
        Dim tDateFin As Date

        ' The stored date of the last run gates the whole method. When that date is today or
        ' later, nothing is queried or written.
        dtDerniereMAJ = RetUneValeurDBase("rcDateDerniereMAJTransLoc", "ReglesCompil", "", "DATE", False)

        Dim iNbOccurences As Integer

        If dtDerniereMAJ < Date.Today Then

            'Ajout des transactions de location automatiques dans la table Loc

            Try
                ' Selects active vehicles whose flag equals 2, whose window has already started,
                ' and whose window still runs at least 180 days past now. The code reads columns
                ' by position: 0 is the vehicle number, 1 the interval in days, 5 the start date,
                ' 6 the amount, 7 the reference and 8 the note. Reordering this list would break
                ' every GetValue and GetString below.
                LectureFBReader5(Reader, "SELECT veNoSeq, veNbreJoursEntreTransactLoc, veAchatLocation, veAjoutAutoTransactLoc, veTransactLocJusqua, veTransactLocAPartirDe, veTransactLocMontantDefaut, veTransactLocRefDefaut,  veTransactLocNoteDefaut FROM Vehicules WHERE veInactif = 0 AND veTransactLocAPartirDe <= " + FormatDateDBase(Date.Now, "d") + " AND veTransactLocJusqua >= " + FormatDateDBase(Date.Now.AddDays(180), "d") + " AND veAjoutAutoTransactLoc = 2", mConnResTransacLoc)
            Catch ex As Exception
                ' If the query fails with a nonzero Err.Number, the method leaves before any
                ' insert is made and before the last-run date is stamped.
                If Err.Number Then
                    Exit Sub
                End If
            End Try

          Try
            While Reader.Read

                ' An interval of 0 is skipped because the occurrence count below divides by it.
                If CInt(Reader.GetValue(1)) <> 0 Then

                    Dim iNbreJrFuturs As Integer
                    Dim dtDateDebut As Date
                    Dim tDatesAjout() As Date
                    Dim iBoucle As Integer

                    iNbreJrFuturs = Reader.GetValue(1)

                    tDateFin = Date.Now.AddDays(1)
                    tDateDebut = Reader.GetDateTime(5)

                    ' Counts the dates from the start date through tomorrow at the vehicle's
                    ' interval. For example, if the start date is 30 days before tomorrow and the
                    ' interval is 7, then 30 / 7 = 4.29. If roundDown gives 4, adding 1 makes 5
                    ' dates, at offsets 0, 7, 14, 21 and 28 days from the start.
                    iNbOccurences = CInt(roundDown(DateDiff(DateInterval.Day, tDateDebut, tDateFin) / iNbreJrFuturs) + 1)

                    ReDim tDatesAjout(iNbOccurences - 1)

                    For iBoucle = 0 To iNbOccurences - 1

                        ' Each date is the start date plus a whole number of intervals, so the
                        ' dates do not drift from one run to the next. This keeps the duplicate
                        ' check below matching on exact dates.
                        tDatesAjout(iBoucle) = tDateDebut.AddDays(iBoucle * iNbreJrFuturs)

                    Next

                    For iBoucle = 0 To iNbOccurences - 1

                        ' Uses a second connection and reader because the outer vehicle reader is
                        ' still open on mConnResTransacLoc.
                        LectureFBReader6(ReaderTotAjouts, "SELECT COUNT(lgNoSeq) AS Tot FROM LogAjoutLocations WHERE lgDate = " + FormatDateDBase(tDatesAjout(iBoucle), "d") + " AND lgNoVehicule = " + Reader.GetValue(0).ToString, mConnResTransacLoc2)

                        ReaderTotAjouts.Read()

                        ' A count of zero means this vehicle and date were never added. The log
                        ' row and the Locations row are written together, so the log stays the
                        ' record of which dates exist. The Locations row is created with mode 2.
                        If CInt(ReaderTotAjouts.GetValue(0)) = 0 Then

                            ' Apostrophes are escaped before the reference is cut to 20
                            ' characters. The note is escaped but not cut.
                            ExecuteQuery("INSERT INTO LogAjoutLocations (lgNoVehicule, lgNoRef, lgMontant, lgDate, lgNote) VALUES(" + Reader.GetValue(0).ToString + ", '" + Mid(CheckApos(Reader.GetString(7)), 1, 20) + "', '" + FormatValMoneyDBase(Reader.GetValue(6).ToString) + "', " + FormatDateDBase(tDatesAjout(iBoucle), "d") + ", '" + CheckApos(Reader.GetString(8)) + "')")

                            ExecuteQuery("INSERT INTO Locations (LOMODECREATIONTRANSACTION, loNoVehicule, loNoRef, loMontant, loDate, loNote) VALUES(2, " + Reader.GetValue(0).ToString + ", '" + Mid(CheckApos(Reader.GetString(7)), 1, 20) + "', '" + FormatValMoneyDBase(Reader.GetValue(6).ToString) + "', " + FormatDateDBase(tDatesAjout(iBoucle), "d") + ", '" + CheckApos(Reader.GetString(8)) + "')")

                        ElseIf CInt(ReaderTotAjouts.GetValue(0)) < 1 Then

                            Debugger.Break()

                        End If

                        ' The inner reader and its connection are closed on every pass, so
                        ' LectureFBReader6 can open them again for the next date.
                        ReaderTotAjouts.Close()
                        mConnResTransacLoc2.Close()

                    Next

                End If

            End While

          Finally
            ' The Finally block closes the vehicle reader and its connection even when an insert
            ' throws partway through the loop.
            Reader.Close()
            mConnResTransacLoc.Close()
          End Try

            ' The last-run date is only written when bPremiereOuverture is false. Otherwise the
            ' next call does the full pass again.
            If Not bPremiereOuverture Then
                'MAJ date de derniere MAJ transaction auto-location

                ExecuteQuery("UPDATE ReglesCompil SET rcDateDerniereMAJTransLoc = " + FormatDateDBase(Date.Today, "d"))
            End If

        End If

    End Sub

    Private Sub ToolStripMenuItem2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        Frm_SelectionFields.ShowDialog()
    End Sub

    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        Frm_Fournisseurs.ShowDialog()
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Frm_Personnel.ShowDialog()
    End Sub

    Private Sub Txt_Rech0_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub ToolStripButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbWorkOrders.Click
        Frm_WorkOrdersListeGlobale.ShowDialog()
    End Sub

    Private Sub btnAjouterProgrammeEntretien_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAjouterProgrammeEntretien.Click
        AjouterProgrammeEntretien()
    End Sub

    Private Sub dgvProgrammeEntretien_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvProgrammeEntretien.CellContentClick


    End Sub

    ''' <summary>
    ''' Copies every service in the chosen maintenance template into the current vehicle's schedule,
    ''' then refreshes the schedule grid.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked

        Dim FBReader As OleDbDataReader = Nothing

        ' This inactive-vehicle guard appears in every handler that changes data. It reads the
        ' first selected row of DataGridView1.
        If DataGridView1.SelectedRows.Item(0).Cells("veInactif").Value = 1 Then
            MsgBox(MLString.ml_string(2299, "Ce véhicule est inactif! Cette action est annulée."), MsgBoxStyle.Exclamation, MLString.ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        ' bProvFrm_Main is set only while the dialog is open, so the dialog can tell it was opened
        ' from here.
        bProvFrm_Main = True
        Frm_SelListeEntretien.ShowDialog()
        bProvFrm_Main = False

        ' A template number of 0 means no template was chosen, so nothing is inserted and the grid
        ' is not refreshed.
        If Frm_SelListeEntretien.NoTemplateSelEnCours = 0 Then
            Exit Sub
        Else
            LectureFBReader(FBReader, "SELECT DSTNOLISTESSERVICES FROM DetailServicesTemplates WHERE DSTNOSERVICETEMPLATE = " + Frm_SelListeEntretien.NoTemplateSelEnCours.ToString, mConn)
            While FBReader.Read
                ' INSERT ... SELECT copies the frequency and reminder settings of each template
                ' service. svLastPerformed is left NULL, the next due date is today, and the next
                ' due odometer is the vehicle's last reading, so each new service is due at once.
                ExecuteQuery("INSERT INTO ServicesVehicules (svLastPerformed, svNextDueDate, svNextDueOdo, svFreqNB, svFreqType, svFreqOdo, svFreqRappelActif, svRappAvantDuFreqType, svRappAvantDuFreqNB, svRappAvantDuFreqOdo, svDescrService, svNoVehicule) SELECT NULL, " + FormatDateDBase(Today.Date, "d") + ", " + LastOdometerReading(NoSeqEnCours, 1).ToString + ", lsFreqNB, lsFreqType, lsFreqOdo, lsFreqRappelActif, lsRappAvantDuFreqType, lsRappAvantDuFreqNB, lsRappAvantDuFreqOdo, lsDescr, " + NoSeqEnCours.ToString + " FROM ListeServices WHERE lsNoSeq = " + FBReader.GetValue(0).ToString)
            End While
            FBReader.Close()
            mConn.Close()
        End If

        RefreshDatagridProgrammeEntretien(NoSeqEnCours, False, False, False, False, 0, 0) ' Rafraichir la liste de l'onglet de programmation d'entretien

    End Sub

    ''' <summary>
    ''' Undoes a completed maintenance on the selected schedule rows by stepping their next due date
    ''' and odometer back one period. svLastPerformed and the Entretiens history are left unchanged.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulerEntretien.Click
        Dim iBoucle As Integer
        Dim dtEcheanceEventuelle As Date
        Dim iODOEcheanceEventuelle As Long
        Dim sDescService As String
        Dim sgMsgBoxResult As String

        Dim FBReader As OleDbDataReader = Nothing

        If DataGridView1.SelectedRows.Item(0).Cells("veInactif").Value = 1 Then
            MsgBox(MLString.ml_string(2299, "Ce véhicule est inactif! Cette action est annulée."), MsgBoxStyle.Exclamation, MLString.ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        'On remet la date pas echeance a la valeur d'avant l'entretien effectue
        'Il faut donc "annuler la diff" causee par le click de entretien effectue

        RemplirTabl_sTablSelectedRowsProgrammeEntretien()

        ' The confirmation compares the result's name as a string. With no rows selected there is
        ' no prompt, the loop does not run, and the alerts and grid are still refreshed.
        If NB_SelectedRowsEnCoursProgrammeEntretien > 0 Then
            sgMsgBoxResult = MsgBox((MLString.ml_string(2356, "Êtes-vous certain de vouloir annuler l'(les) entretien(s) en cours?")), MsgBoxStyle.YesNo, "Vehicle Fleet Manager").ToString
            Select Case sgMsgBoxResult

                Case MsgBoxResult.No.ToString
                    Exit Sub
                Case MsgBoxResult.Cancel.ToString
                    Exit Sub
            End Select
        End If


        For iBoucle = 0 To NB_SelectedRowsEnCoursProgrammeEntretien - 1

            ' Column 1 of sTablSelectedRowsProgrammeEntretien holds the svNoSeq of each selected
            ' row.
            LectureFBReader(FBReader, "SELECT svFreqNB, svFreqType, svFreqODO, SVDESCRSERVICE, svNextDueDate, svNextDueOdo FROM ServicesVehicules WHERE svNoSeq = " & sTablSelectedRowsProgrammeEntretien(1, iBoucle), mConn2)

            FBReader.Read()

            ' This removes one frequency period from the current due date, and the odometer
            ' frequency from the current due odometer. For example, type 3 with svFreqNB 6 moves
            ' the date six months back. A svFreqType outside 1 to 4 leaves the date as set by the
            ' previous row, or Date's default value on the first row.
            If CInt(FBReader.GetValue(1)) = 1 Then
                ' Jour
                dtEcheanceEventuelle = DateAdd(DateInterval.Day, -CDbl(FBReader.GetValue(0)), FBReader.GetDateTime(4))

            ElseIf CInt(FBReader.GetValue(1)) = 2 Then
                ' Semaine
                dtEcheanceEventuelle = DateAdd(DateInterval.WeekOfYear, -CDbl(FBReader.GetValue(0)), FBReader.GetDateTime(4))

            ElseIf CInt(FBReader.GetValue(1)) = 3 Then
                ' Mois
                dtEcheanceEventuelle = DateAdd(DateInterval.Month, -CDbl(FBReader.GetValue(0)), FBReader.GetDateTime(4))

            ElseIf CInt(FBReader.GetValue(1)) = 4 Then
                ' Année
                dtEcheanceEventuelle = DateAdd(DateInterval.Year, -CDbl(FBReader.GetValue(0)), FBReader.GetDateTime(4))

            End If

            iODOEcheanceEventuelle = CType(FBReader.GetValue(5), Long) - CType(FBReader.GetValue(2), Long)
            sDescService = FBReader.GetString(3)

            FBReader.Close()
            mConn2.Close()

            ' A date before 1801 ends the whole loop. Rows updated earlier in the loop keep their
            ' changes, and the remaining selected rows are left untouched.
            If dtEcheanceEventuelle < CType("1801-01-01", Date) Then
                Exit For
            End If

            ' Only the next due date and odometer are written back.
            ExecuteQuery("UPDATE ServicesVehicules SET svNextDueDate = " + FormatDateDBase(dtEcheanceEventuelle, "d") + ", svNextDueODO = " + iODOEcheanceEventuelle.ToString + "  WHERE svNoSeq = " & sTablSelectedRowsProgrammeEntretien(1, iBoucle))

        Next

        ' Alerts are recalculated before the grid is refreshed, so the grid shows the updated due
        ' state.
        UpdateAlertes(NoSeqEnCours, 0, True, False, True)

        RefreshDatagridProgrammeEntretien(NoSeqEnCours, True, False, False, False, 0, 0)

    End Sub

    ''' <summary>
    ''' Records a completed maintenance for each selected schedule row. Each row gets a new due date
    ''' and odometer, an Entretiens history row, and an odometer reading entry.
    ''' </summary>
    Private Sub btnEntretienComplete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEntretienComplete.Click
        Dim NoEntretienDB As Integer = 0
        Dim dtEcheanceEventuelle As Date
        Dim iODOEcheanceEventuelle As Long
        Dim sDescService As String
        Dim FBReader As OleDbDataReader = Nothing
        Dim OdometerUpdatedout As Boolean = False
        Dim iValLoop As Integer

        If DataGridView1.SelectedRows.Item(0).Cells("veInactif").Value = 1 Then
            MsgBox(MLString.ml_string(2299, "Ce véhicule est inactif! Cette action est annulée."), MsgBoxStyle.Exclamation, MLString.ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        RemplirTabl_sTablSelectedRowsProgrammeEntretien()
        ' The flag is reset before the dialog opens, so only an OK inside the dialog lets the
        ' updates run.
        gbOKPressed = False
        Frm_EntretienEffectue.ShowDialog()
        If gbOKPressed = False Then
            Exit Sub
        End If

        For iValLoop = 0 To NB_SelectedRowsEnCoursProgrammeEntretien - 1
            LectureFBReader(FBReader, "SELECT svFreqNB, svFreqType, svFreqODO, SVDESCRSERVICE, svNextDueDate, svNextDueOdo, svFREQRAPPELACTIF FROM ServicesVehicules WHERE svNoSeq = " & sTablSelectedRowsProgrammeEntretien(1, iValLoop), mConn2)
            FBReader.Read()
            ' When the recurring reminder is off, the due date and odometer are set to fixed,
            ' far-off values so the service does not come due again.
            If FBReader("svFREQRAPPELACTIF") = 0 Then ' If recurrent field "alerte active" is unchecked
                dtEcheanceEventuelle = CDate("2100-01-01")
                iODOEcheanceEventuelle = 999999999
            Else
                ' The next due date counts from the date entered in the dialog, not from the old
                ' due date. For example, type 3 with svFreqNB 6 gives the date six months after
                ' that maintenance date.
                If CInt(FBReader.GetValue(1)) = 1 Then
                    ' Jour
                    dtEcheanceEventuelle = DateAdd(DateInterval.Day, FBReader.GetValue(0), Frm_EntretienEffectue.DateEntretien)
                ElseIf CInt(FBReader.GetValue(1)) = 2 Then
                    ' Semaine
                    dtEcheanceEventuelle = DateAdd(DateInterval.WeekOfYear, FBReader.GetValue(0), Frm_EntretienEffectue.DateEntretien)
                ElseIf CInt(FBReader.GetValue(1)) = 3 Then
                    ' Mois
                    dtEcheanceEventuelle = DateAdd(DateInterval.Month, FBReader.GetValue(0), Frm_EntretienEffectue.DateEntretien)
                ElseIf CInt(FBReader.GetValue(1)) = 4 Then
                    ' Année
                    dtEcheanceEventuelle = DateAdd(DateInterval.Year, FBReader.GetValue(0), Frm_EntretienEffectue.DateEntretien)
                End If
                ' The next due odometer is the reading entered in the dialog plus the odometer
                ' frequency. For example, 120000 + 5000 = 125000. A reading of 0 uses the
                ' vehicle's last odometer reading instead.
                iODOEcheanceEventuelle = CType(FBReader.GetValue(2), Long) + If(Frm_EntretienEffectue.lLectureOdometre > 0, Frm_EntretienEffectue.lLectureOdometre, LastOdometerReading(NoSeqEnCours, 1))
            End If

            sDescService = FBReader.GetString(3)

            FBReader.Close()
            mConn2.Close()

            ' A due date, or a maintenance date from the dialog, earlier than 1801 stops the loop.
            ' Rows processed earlier keep their updates and history rows.
            If dtEcheanceEventuelle < CType("1801-01-01", Date) Then
                Exit For
            End If
            If Frm_EntretienEffectue.DateEntretien < CType("1801-01-01", Date) Then
                Exit For
            End If

            ExecuteQuery("UPDATE ServicesVehicules SET svLastPerformed = " + FormatDateDBase(Frm_EntretienEffectue.DateEntretien, "d") + ", svNextDueDate = " + FormatDateDBase(dtEcheanceEventuelle, "d") + ", svNextDueODO = " + iODOEcheanceEventuelle.ToString + "  WHERE svNoSeq = " & sTablSelectedRowsProgrammeEntretien(1, iValLoop))
            If Frm_EntretienEffectue.lLectureOdometre > 0 Then
                OdometerUpdatedout = True
            End If

            ' One Entretiens row is added for each selected service, using the technician,
            ' supplier, reference and odometer from the dialog. The odometer is stored as entered,
            ' even when it is 0.
            ExecuteQuery("INSERT INTO Entretiens (entNOVEHICULE, entDescription, entDATE, entODOMETRE, entNoTechnicien, ENTNOFOURNISSEUR, entNoFacture) VALUES(" + NoSeqEnCours.ToString + ", '" + CheckApos(sDescService) + "', " + FormatDateDBase(Frm_EntretienEffectue.DateEntretien, "d") + ", " + Frm_EntretienEffectue.lLectureOdometre.ToString + ", " + Frm_EntretienEffectue.NoTechnicien.ToString + ", " + Frm_EntretienEffectue.NoFournisseur.ToString + ",'" + CheckApos(Frm_EntretienEffectue.Reference) + "')")

            ' get and sav no seq entretien value from db
            LectureFBReader(Me.FBReader, "SELECT MAX(entNoSeq) FROM Entretiens", Nothing)
            Me.FBReader.Read()
            ' The highest entNoSeq is taken as the number of the row just inserted. It links the
            ' odometer entry below to that maintenance row through the "RE" tag.
            NoEntretienDB = Me.FBReader.GetValue(0)
            Me.FBReader.Close()

            ' gAjout is the mode passed when adding. The delete handler passes 3 for the same "RE"
            ' link.
            UpdateAjoutReleveOdo(gAjout, "RE", NoEntretienDB, Frm_EntretienEffectue.DateEntretien, Frm_EntretienEffectue.lLectureOdometre, NoSeqEnCours)
        Next
        UpdateAlertes(NoSeqEnCours, 0, True, False, True)
        RefreshDatagridProgrammeEntretien(NoSeqEnCours, True, False, False, False, 0, 0)
    End Sub

    Private Sub dgvEntretiens_ColumnWidthChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles dgvEntretiens.ColumnWidthChanged
        ' Column index n is stored in gTablFichier slot 64 + n, for columns 0 to 8. Any other
        ' index changes nothing in the array, but the file is still written.
        Select Case e.Column.Index

            Case 0

                g64LargColonneEntretien0 = e.Column.Width
                gTablFichier(64) = g64LargColonneEntretien0.ToString

            Case 1

                g65LargColonneEntretien1 = e.Column.Width
                gTablFichier(65) = g65LargColonneEntretien1.ToString

            Case 2

                g66LargColonneEntretien2 = e.Column.Width
                gTablFichier(66) = g66LargColonneEntretien2.ToString

            Case 3

                g67LargColonneEntretien3 = e.Column.Width
                gTablFichier(67) = g67LargColonneEntretien3.ToString

            Case 4

                g68LargColonneEntretien4 = e.Column.Width
                gTablFichier(68) = g68LargColonneEntretien4.ToString

            Case 5

                g69LargColonneEntretien5 = e.Column.Width
                gTablFichier(69) = g69LargColonneEntretien5.ToString

            Case 6

                g70LargColonneEntretien6 = e.Column.Width
                gTablFichier(70) = g70LargColonneEntretien6.ToString

            Case 7

                g71LargColonneEntretien7 = e.Column.Width
                gTablFichier(71) = g71LargColonneEntretien7.ToString

            Case 8

                g72LargColonneEntretien8 = e.Column.Width
                gTablFichier(72) = g72LargColonneEntretien8.ToString

        End Select

        ' The whole settings array is written to the config file on every width change. This
        ' happens for each step of a drag.
        WriteFile(sCheminApplicationDataFolder + "\VehicleFleetManager\config.cfg", gTablFichier)
    End Sub

    Private Sub AffichercacherDesColonnesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AffichercacherDesColonnesToolStripMenuItem.Click
        Frm_GestionColonnesEntretiens.ShowDialog()
        ' After the column dialog, both maintenance grids and their current sequence numbers are
        ' refreshed. The detail grid is reloaded for the maintenance row that is selected after
        ' the first refresh.
        RefreshDatagridEntretien(NoSeqEnCours, True, False, False, True, 0, 0)
        RefreshNoSeqEntretien()
        RefreshDatagridDetailEntretien(NoSeqEnCoursEntretien, False, False, False, True, 0, 0)
        RefreshNoSeqDetailEntretien()
    End Sub

    Private Sub AffichercacherDesColonnesToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AffichercacherDesColonnesToolStripMenuItem1.Click
        Dim veNoSeq As Integer = 0
        ' The current vehicle number is saved before the dialog, so the refreshed list can select
        ' the same vehicle again.
        veNoSeq = NoSeqEnCours
        Frm_GestionColonnesListeVehicules.ShowDialog()
        RefreshGrid(True, False, False, False, 0, veNoSeq)
    End Sub

    Private Sub AffichercacherDesOngletsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AffichercacherDesOngletsToolStripMenuItem.Click
        Frm_Personnaliser.ShowDialog()
    End Sub

    Private Sub dgvEntretiens_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvEntretiens.CellContentClick

    End Sub

    Private Sub dgvDetailEntretiens_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvDetailEntretiens.MouseDown
        dgvRightClickSel(sender, e, Me.dgvDetailEntretiens)
    End Sub

    Private Sub dgvDetailEntretiens_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDetailEntretiens.CellContentClick

    End Sub

    Private Sub dgvDetailEntretiens_ColumnWidthChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles dgvDetailEntretiens.ColumnWidthChanged
        ' Column index n is stored in gTablFichier slot 82 + n, for columns 0 to 4.
        Select Case e.Column.Index

            Case 0

                g82LargColonneDetailEntretien0 = e.Column.Width
                gTablFichier(82) = g82LargColonneDetailEntretien0.ToString

            Case 1

                g83LargColonneDetailEntretien1 = e.Column.Width
                gTablFichier(83) = g83LargColonneDetailEntretien1.ToString

            Case 2

                g84LargColonneDetailEntretien2 = e.Column.Width
                gTablFichier(84) = g84LargColonneDetailEntretien2.ToString

            Case 3

                g85LargColonneDetailEntretien3 = e.Column.Width
                gTablFichier(85) = g85LargColonneDetailEntretien3.ToString

            Case 4


                g86LargColonneDetailEntretien4 = e.Column.Width
                gTablFichier(86) = g86LargColonneDetailEntretien4.ToString

        End Select

        WriteFile(sCheminApplicationDataFolder + "\VehicleFleetManager\config.cfg", gTablFichier)
    End Sub

    Private Sub btnAjouterEntretien_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAjouterEntretien.Click
        AjouterEntretien()
    End Sub

    Private Sub btnModifierEntretien_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModifierEntretien.Click
        ModifierEntretien()
    End Sub

    Private Sub btnSupprimerEntretien_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSupprimerEntretien.Click
        ' The access-level check runs before any row is read or any prompt is shown.
        If gPasSuppressionEtEditionPourCeNA Then
            MsgBox(MLString.ml_string(2702, "Votre niveau d'accès ne permet pas la suppression."), MsgBoxStyle.Exclamation, "Vehicle Fleet Manager")
            Exit Sub
        End If
        Dim iBoucle As Integer

        If DataGridView1.SelectedRows.Item(0).Cells("veInactif").Value = 1 Then
            MsgBox(MLString.ml_string(2299, "Ce véhicule est inactif! Cette action est annulée."), MsgBoxStyle.Exclamation, MLString.ml_string(1747, "Attention!")).ToString()
            Exit Sub
        End If

        Dim sgMsgBoxResult As String

        RemplirTabl_sTablSelectedRowsEntretien()

        If NB_SelectedRowsEnCoursEntretien > 0 Then
            sgMsgBoxResult = MsgBox((MLString.ml_string(164, "Êtes-vous certain de vouloir supprimer l'(les) enregistrement(s) en cours?")), MsgBoxStyle.YesNo, "Vehicle Fleet Manager").ToString
            Select Case sgMsgBoxResult

                Case MsgBoxResult.No.ToString
                    Exit Sub
                Case MsgBoxResult.Cancel.ToString
                    Exit Sub
            End Select
        End If


        For iBoucle = 0 To NB_SelectedRowsEnCoursEntretien - 1

            ' Each deleted maintenance row also has its "RE" odometer entry removed through
            ' UpdateAjoutReleveOdo with mode 3. No date and a reading of 0 are passed for it.
            ExecuteQuery("DELETE FROM Entretiens WHERE entNoSeq = " & sTablSelectedRowsEntretien(1, iBoucle))
            UpdateAjoutReleveOdo(3, "RE", sTablSelectedRowsEntretien(1, iBoucle), Nothing, 0, NoSeqEnCours)

        Next

        ' The grid and both sequence numbers are refreshed before the alerts are recalculated for
        ' the vehicle.
        RefreshDatagridEntretien(NoSeqEnCours, False, False, True, False, 0, 0)
        RefreshNoSeqEntretien()
        RefreshNoSeqDetailEntretien()
        UpdateAlertes(NoSeqEnCours, 0, True, True, False)

    End Sub

    Private Sub btnModifierDetailEntretien_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModifierDetailEntretien.Click
        ModifierDetailEntretien()
    End Sub

    Private Sub btnAjouterDetailEntretien_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAjouterDetailEntretien.Click
        AjouterDetailEntretien()
    End Sub

    Private Sub ToolStripButton6_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton6.Click
        HelpFiles()
    End Sub

End Class
