' Reads vehicle odometer readings, fuel fill-ups, odometer units and status flags for vehicles,
' alerts and maintenance items, and recalculates the inconsistency flag on odometer readings. Each
' function puts the vehicle or item number into a SQL string and runs it through shared query
' helpers on module-level connections. The reader-based functions close their reader, and most
' also close the connection they used, before returning. Lookups wrapped in Try return 0 or the
' default midnight date on any error. The "second last" variants first fetch the last fill-up
' sequence number and then leave that row out of the query.
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting
Imports TenTec.Windows.iGridLib
Imports System.Data.OleDb
Imports DevExpress.XtraCharts
Imports DevExpress.XtraCharts.Native
Imports System.Net.Mail
Imports System.Threading.Thread
Imports System.Data.SqlClient
Imports System.DirectoryServices
Imports System.Web

Partial Module Module1

    ''' <summary>
    ''' Returns peOdometreFin from the fill-up on the vehicle's latest peDate. When several fill-ups
    ''' share that date, ORDER BY peNoSeq DESC puts the highest sequence first. Any exception
    ''' returns 0.
    ''' </summary>
    Public Function LastOdometerReadingFinPE(ByVal NoVehicule As Integer, Optional ByVal bAvantDernierPlutotQueDernier As Boolean = False) As Long
        Dim DernierNoSeq As Integer
        If bAvantDernierPlutotQueDernier = False Then
            Try
                Return RetUneValeurDBase("peOdometreFin", "PleinsEssence", "WHERE peDate = (SELECT MAX(peDate) FROM PleinsEssence WHERE peNoVehicule = " & NoVehicule.ToString & ") AND peNoVehicule = " & NoVehicule.ToString & " ORDER BY peNoSeq DESC", "INT", False)
            Catch ex As Exception
                Return 0
            End Try
        Else
            ' The last fill-up's sequence number is left out of both the MAX subquery and the
            ' outer filter, so the answer comes from the latest remaining date. If that number is
            ' 12 and rows 10 and 12 exist, row 10's reading is returned.
            DernierNoSeq = LastOdometerReadingNoSeqPE(NoVehicule, False)
            Try
                Return RetUneValeurDBase("peOdometreFin", "PleinsEssence", "WHERE peDate = (SELECT MAX(peDate) FROM PleinsEssence WHERE peNoVehicule = " & NoVehicule.ToString & " AND peNoSeq <> " & DernierNoSeq.ToString & ") AND peNoVehicule = " & NoVehicule.ToString & " AND peNoSeq <> " & DernierNoSeq.ToString & " ORDER BY peNoSeq DESC", "INT", False)
            Catch ex As Exception
                Return 0
            End Try
        End If
    End Function

    ''' <summary>
    ''' Returns the vehicle's latest fill-up date. On error it returns #12:00:00 AM#, which is the
    ''' same value as a Date left at its default.
    ''' </summary>
    Public Function LastDateOdometerReadingPE(ByVal NoVehicule As Integer, Optional ByVal bAvantDernierPlutotQueDernier As Boolean = False) As Date
        Dim DernierNoSeq As Integer
        If bAvantDernierPlutotQueDernier = False Then
            Try
                LastDateOdometerReadingPE = RetUneValeurDBase("MAX(peDate)", "PleinsEssence", "WHERE peNoVehicule = " & NoVehicule, "INT", False)
            Catch ex As Exception
                Return #12:00:00 AM#
            End Try
        Else
            ' The same exclusion of the last sequence number gives the date of the second-last
            ' fill-up.
            DernierNoSeq = LastOdometerReadingNoSeqPE(NoVehicule, False)
            Try
                LastDateOdometerReadingPE = RetUneValeurDBase("MAX(peDate)", "PleinsEssence", "WHERE peNoVehicule = " & NoVehicule & " AND peNoSeq <> " & DernierNoSeq.ToString, "INT", False)
            Catch ex As Exception
                Return #12:00:00 AM#
            End Try
        End If

    End Function

    ''' <summary>
    ''' Uses the ReleveOdometre readings table rather than the fill-ups table.
    ''' </summary>
    Public Function LastDateOdometerReading(ByVal NoVehicule As Integer) As Date
        Try
            LastDateOdometerReading = RetUneValeurDBase("MAX(roDate)", "ReleveOdometre", "WHERE roNoVehicule = " & NoVehicule, "INT", False)
        Catch ex As Exception
            Return #12:00:00 AM#
        End Try
    End Function

    ''' <summary>
    ''' Only readings whose roProv is 'AUTO' are counted.
    ''' </summary>
    Public Function LastDateOdometerReadingAUTO(ByVal NoVehicule As Integer) As Date
        Try
            LastDateOdometerReadingAUTO = RetUneValeurDBase("MAX(roDate)", "ReleveOdometre", "WHERE roProv = 'AUTO' AND roNoVehicule = " & NoVehicule, "INT", False)
        Catch ex As Exception
            Return #12:00:00 AM#
        End Try
    End Function


    ''' <summary>
    ''' Maps veLectureOdometreEn codes 1, 2 and 3 to themselves. Any other code, and vehicle 0
    ''' (which skips the query), give the default 1.
    ''' </summary>
    Public Function RetTypeOdometre(ByVal NoVehicule As Integer) As Integer
        Dim UnDataReader As OleDbDataReader
        RetTypeOdometre = 1
        If NoVehicule = 0 Then Exit Function

        UnDataReader = Nothing
        LectureFBReader4(UnDataReader, "SELECT veLectureOdometreEn FROM Vehicules WHERE veNoSeq = " & NoVehicule.ToString, mConn2)
        UnDataReader.Read()
        ' Par défaut on retournait des Km  
        If CInt(UnDataReader.GetValue(0)) = 1 Then
            RetTypeOdometre = 1
        ElseIf CInt(UnDataReader.GetValue(0)) = 2 Then
            RetTypeOdometre = 2
        ElseIf CInt(UnDataReader.GetValue(0)) = 3 Then
            RetTypeOdometre = 3
        End If

        UnDataReader.Close()
        ' mConn2 is closed after every lookup, so each call works on the connection again from
        ' scratch.
        mConn2.Close()
    End Function

    ''' <summary>
    ''' Returns the same code as a localized short unit label; ml_string takes a text id and a
    ''' fallback text. Vehicle 0 or an unknown code keeps the lowercase "km" default, while code 1
    ''' goes through text 2426.
    ''' </summary>
    Public Function RetStrTypeOdometre(ByVal NoVehicule As Integer) As String
        Dim UnDataReader As OleDbDataReader

        ' Par défaut on retournait des Km
        RetStrTypeOdometre = "km"
        If NoVehicule = 0 Then Exit Function

        UnDataReader = Nothing
        LectureFBReader4(UnDataReader, "SELECT veLectureOdometreEn FROM Vehicules WHERE veNoSeq = " & NoVehicule.ToString, mConn2)
        UnDataReader.Read()
        If CInt(UnDataReader.GetValue(0)) = 1 Then
            RetStrTypeOdometre = MLString.ml_string(2426, "Km")
        ElseIf CInt(UnDataReader.GetValue(0)) = 2 Then
            RetStrTypeOdometre = MLString.ml_string(1669, "Miles")
        ElseIf CInt(UnDataReader.GetValue(0)) = 3 Then
            RetStrTypeOdometre = MLString.ml_string(2427, "Hres")
        End If

        UnDataReader.Close()
        mConn2.Close()
    End Function

    ''' <summary>
    ''' Long-label version of the unit lookup. Vehicle 0 or an unknown code returns an empty string,
    ''' and code 2 reuses the same text 1669 as the short label.
    ''' </summary>
    Public Function RetStrLongTypeOdometre(ByVal NoVehicule As Integer) As String
        Dim UnDataReader As OleDbDataReader

        RetStrLongTypeOdometre = ""
        If NoVehicule = 0 Then Exit Function

        UnDataReader = Nothing
        LectureFBReader4(UnDataReader, "SELECT veLectureOdometreEn FROM Vehicules WHERE veNoSeq = " & NoVehicule.ToString, mConn2)
        UnDataReader.Read()
        If CInt(UnDataReader.GetValue(0)) = 1 Then
            RetStrLongTypeOdometre = MLString.ml_string(2428, "Kilomètres")
        ElseIf CInt(UnDataReader.GetValue(0)) = 2 Then
            RetStrLongTypeOdometre = MLString.ml_string(1669, "Miles")
        ElseIf CInt(UnDataReader.GetValue(0)) = 3 Then
            RetStrLongTypeOdometre = MLString.ml_string(2429, "Heures")
        End If

        UnDataReader.Close()
        mConn2.Close()
    End Function

    ''' <summary>
    ''' True only when the selected item is a ValueDescriptionPair whose value converts to a nonzero
    ''' integer. No selection, another item type or a non-numeric value all end in the Catch and
    ''' count as 0.
    ''' </summary>
    Public Function isPieceSel(ByVal ComboBox As Object) As Boolean
        Dim NoPiece As Integer = 0
        Try
            NoPiece = CInt(CType(ComboBox.SelectedItem, ValueDescriptionPair).Value)
        Catch ex As Exception
            NoPiece = 0
        End Try
        If NoPiece = 0 Then Return False

        Return True
    End Function

    ''' <summary>
    ''' Returns 1 when veInactif is greater than 0, otherwise 0.
    ''' </summary>
    Public Function RetrieveEtatVehicule(ByVal NoVehicule As Integer) As Integer
        Dim UnDataReader As OleDbDataReader = Nothing
        Dim Etat As Integer = 0

        LectureFBReader(UnDataReader, "SELECT veInactif FROM Vehicules WHERE veNoSeq = " & NoVehicule.ToString, FbConnResRetrieveEtatVehicule) 'Fonctionne
        UnDataReader.Read()
        If UnDataReader.GetValue(0) > 0 Then
            Etat = 1
        Else
            Etat = 0
        End If
        UnDataReader.Close()

        FbConnResRetrieveEtatVehicule.Close()
        Return Etat
    End Function

    Public Function RetrieveEtatAlertesVehicule(ByVal NoVehicule As Integer) As Integer
        Dim UnDataReader As OleDbDataReader = Nothing
        Dim Etat As Integer = 0


        ' Counts this vehicle's alerts whose alLu is 0; any count above zero gives 1.
        LectureFBReader(UnDataReader, "SELECT COUNT(alNoSeq) FROM Alertes WHERE alLu = 0 AND ALNOVEHICULE = " & NoVehicule.ToString, FbConnResRetrieveEtatAlertesVehicule) 'Fonctionne
        UnDataReader.Read()
        If UnDataReader.GetValue(0) > 0 Then
            Etat = 1
        Else
            Etat = 0
        End If
        UnDataReader.Close()

        FbConnResRetrieveEtatAlertesVehicule.Close()
        Return Etat
    End Function


    ''' <summary>
    ''' Returns 0 for a maintenance item that is not yet due, 1 when it is within its warning
    ''' window, and 2 when it is overdue. The date check runs first and the odometer check can only
    ''' raise the result.
    ''' </summary>
    Public Function RetrieveEtatEntretien(ByVal NoEntretien As Integer) As Integer
        Dim UnDataReader As OleDbDataReader = Nothing
        Dim DateDue, DateAvert As Date
        Dim OdoDue, OdoAvert, OdoDernier As Long
        Dim Type, Frequence, Alerte, NoVehicule As Integer
        Dim Etat As Integer = 0

        ' Obtenir les valeurs de DateDue et OdoDue de l'entretien
        LectureFBReader(UnDataReader, "SELECT svNextDueDate, svNextDueOdo, svRappAvantDuFreqType, svRappAvantDuFreqNB, svRappAvantDuFreqOdo, svNoVehicule FROM ServicesVehicules WHERE svNoSeq = " & NoEntretien.ToString, FbConnResRetrieveEtatEntretien)
        Try
        UnDataReader.Read()
        DateDue = UnDataReader.GetDateTime(0)
        OdoDue = CInt(UnDataReader.GetValue(1))
        Type = UnDataReader.GetValue(2)
        Frequence = UnDataReader.GetInt32(3)
        Alerte = UnDataReader.GetInt32(4)
        NoVehicule = UnDataReader.GetInt32(5)
        ' The warning date is DateDue moved back by Frequence units: type 1 days, 2 weeks, 3
        ' months, 4 years. Type 2 with Frequence 3 gives 21 days before DateDue. Any other type
        ' leaves DateAvert at its default, so an item that is not overdue gets 1.
        If Type = 1 Then
            DateAvert = DateDue.AddDays(Frequence * -1)
        ElseIf Type = 2 Then
            DateAvert = DateDue.AddDays(Frequence * 7 * -1)
        ElseIf Type = 3 Then
            DateAvert = DateDue.AddMonths(Frequence * -1)
        ElseIf Type = 4 Then
            DateAvert = DateDue.AddYears(Frequence * -1)
        End If
        ' OdoAvert is the odometer value at which the warning starts, Alerte units before OdoDue.
        OdoAvert = OdoDue - Alerte
        OdoDernier = LastOdometerReading(NoVehicule, 1)

        ' *** Les entretiens à faire trop tard
        If System.DateTime.Compare(DateDue, Today.Date) < 0 Then
            'OK
            Etat = 2
        ElseIf System.DateTime.Compare(DateDue, Today.Date) >= 0 And System.DateTime.Compare(DateAvert, Today.Date) <= 0 Then
            'Doit être effectué très bientôt
            Etat = 1
        End If

        ' *** L'entretien doit être effectué bientôt, ou est trop tard, car on a atteint le km, heures ou miles dû
        If Etat < 2 Then
            ' The odometer is checked only when the date check did not already give 2, so an overdue
            ' date (2) is never softened by a low reading. With OdoDue 50000 and Alerte 1000,
            ' OdoAvert is 49000; a reading of 49500 gives 1 and 50001 gives 2.
            If OdoDernier > OdoDue Then
                'OK
                Etat = 2
            ElseIf OdoDernier <= OdoDue And OdoDernier >= OdoAvert Then
                'Doit être effectué très bientôt
                Etat = 1
            End If
        End If

        Finally
        ' Finally closes the reader and the connection even when reading fails. Because there is
        ' no Catch, the exception still reaches the caller.
        UnDataReader.Close()

        FbConnResRetrieveEtatEntretien.Close()
        End Try
        Return Etat
    End Function

    ''' <summary>
    ''' Clears roIncoherent for all of the vehicle's readings, then walks them by date and then
    ''' odometer value. Whenever a reading is lower than the one before it, the earlier, higher
    ''' reading is flagged. For readings 1000, 1500 and 1200, only the 1500 row gets 1.
    ''' </summary>
    Public Sub SetValOdometreIncoherent(ByVal NoSeqVE As Long)
        Dim UnDataReader As OleDbDataReader = Nothing
        Dim sqlC As String
        Dim LastOdo As Double
        Dim LastNoSeq As Long

        ExecuteQuery("UPDATE ReleveOdometre SET roIncoherent = 0 WHERE roNoVehicule = " & NoSeqVE.ToString)
        sqlC = "SELECT roDate, roOdometre, roNoSeq FROM ReleveOdometre WHERE roNoVehicule = " & NoSeqVE.ToString & " ORDER BY roDate, roOdometre"
        LectureFBReader(UnDataReader, sqlC, mConn6)

        Try
            ' The first row is read without a check. If the vehicle has no readings, GetValue
            ' throws, the outer Catch ends the scan and every flag stays 0.
            UnDataReader.Read()
            ' The values are converted with CInt, so the comparison uses rounded integer readings
            ' even though LastOdo is a Double.
            LastOdo = CInt(UnDataReader.GetValue(1))
            LastNoSeq = CInt(UnDataReader.GetValue(2))
            Do While UnDataReader.Read()
                Try
                    ' A row that fails to convert is skipped by the inner Catch, and the next row
                    ' is compared with the last good reading.
                    If CInt(UnDataReader.GetValue(1)) < LastOdo Then ExecuteQuery("UPDATE ReleveOdometre SET roIncoherent = 1 WHERE roNoSeq = " & LastNoSeq.ToString)
                    LastOdo = CInt(UnDataReader.GetValue(1))
                    LastNoSeq = CInt(UnDataReader.GetValue(2))
                Catch ex As Exception
                End Try
            Loop
        Catch ex As Exception
        End Try

        UnDataReader.Close()

    End Sub

End Module
