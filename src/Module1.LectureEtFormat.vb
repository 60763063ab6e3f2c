Imports System.DirectoryServices
Imports System.Data.OleDb
Imports DevExpress.XtraEditors

Partial Module Module1
    ''' <summary>
    ''' Opens a reader for sRequete on mConn, or on the shared FbConn when none is given, and hands
    ''' it back through ReaderFB. The caller reads it and closes it. The connection stays open after
    ''' the call.
    ''' </summary>
    Public Sub LectureFBReader(ByRef ReaderFB As OleDb.OleDbDataReader, ByVal sRequete As String, Optional ByVal mConn As System.Data.OleDb.OleDbConnection = Nothing)
        ' The unread-alert count query is the only text excluded, so gsQueryEnCours keeps the
        ' query issued before that check.
        If sRequete <> "SELECT COUNT(*) FROM Alertes WHERE (alLu = 0)" Then
            gsQueryEnCours = sRequete
        End If

        If mConn Is Nothing Then mConn = FbConn
        ' Closing first means a reader that a previous call left on this same connection can no
        ' longer be read after this point.
        mConn.Close()

        ' An empty connection string is filled from ConnStr, so a bare OleDbConnection passed in
        ' still works.
        If mConn.ConnectionString = "" Then mConn.ConnectionString = ConnStr

        Dim FBCmd As New System.Data.OleDb.OleDbCommand
        ' Right after Close the state is Closed, so this test always holds and the connection is
        ' reopened on every call.
        If mConn.State = ConnectionState.Closed Then mConn.Open()
        FBCmd = mConn.CreateCommand
        ' OleDb refuses to run a command on a connection with a pending local transaction unless
        ' the command is enlisted in it, so the transaction is assigned before ExecuteReader.
        Dim trans As System.Data.OleDb.OleDbTransaction = mConn.BeginTransaction
        FBCmd.Transaction = trans

        FBCmd.CommandText = sRequete

        ' ExecuteReader runs the text exactly as given. Any quoting of values inside sRequete is
        ' up to the caller.
        ReaderFB = FBCmd.ExecuteReader
    End Sub
    ''' <summary>
    ''' Same steps as LectureFBReader, with FbConn2 as the default connection. Every query is
    ''' recorded in gsQueryEnCours here, with no exclusion. Using a separate connection lets a
    ''' reader stay open while another routine reads on FbConn.
    ''' </summary>
    Public Sub LectureFBReader2(ByRef ReaderFB As OleDb.OleDbDataReader, ByVal sRequete As String, Optional ByVal mConn As System.Data.OleDb.OleDbConnection = Nothing)
        gsQueryEnCours = sRequete
        If mConn Is Nothing Then mConn = FbConn2
        mConn.Close()

        If mConn.ConnectionString = "" Then mConn.ConnectionString = ConnStr

        Dim FBCmd As New System.Data.OleDb.OleDbCommand
        If mConn.State = ConnectionState.Closed Then mConn.Open()
        FBCmd = mConn.CreateCommand
        Dim trans As System.Data.OleDb.OleDbTransaction = mConn.BeginTransaction
        FBCmd.Transaction = trans

        FBCmd.CommandText = sRequete

        ReaderFB = FBCmd.ExecuteReader
    End Sub
    ''' <summary>
    ''' Same steps as LectureFBReader2, with FbConn3 as the default connection.
    ''' </summary>
    Public Sub LectureFBReader3(ByRef ReaderFB As OleDb.OleDbDataReader, ByVal sRequete As String, Optional ByVal mConn As System.Data.OleDb.OleDbConnection = Nothing)
        gsQueryEnCours = sRequete
        If mConn Is Nothing Then mConn = FbConn3
        mConn.Close()

        If mConn.ConnectionString = "" Then mConn.ConnectionString = ConnStr

        Dim FBCmd As New System.Data.OleDb.OleDbCommand
        If mConn.State = ConnectionState.Closed Then mConn.Open()
        FBCmd = mConn.CreateCommand
        Dim trans As System.Data.OleDb.OleDbTransaction = mConn.BeginTransaction
        FBCmd.Transaction = trans

        FBCmd.CommandText = sRequete

        ReaderFB = FBCmd.ExecuteReader
    End Sub
    ''' <summary>
    ''' Same steps as LectureFBReader2, with FbConn4 as the default connection.
    ''' </summary>
    Public Sub LectureFBReader4(ByRef ReaderFB As OleDb.OleDbDataReader, ByVal sRequete As String, Optional ByVal mConn As System.Data.OleDb.OleDbConnection = Nothing)
        gsQueryEnCours = sRequete
        If mConn Is Nothing Then mConn = FbConn4
        mConn.Close()

        If mConn.ConnectionString = "" Then mConn.ConnectionString = ConnStr

        Dim FBCmd As New System.Data.OleDb.OleDbCommand
        If mConn.State = ConnectionState.Closed Then mConn.Open()
        FBCmd = mConn.CreateCommand
        Dim trans As System.Data.OleDb.OleDbTransaction = mConn.BeginTransaction
        FBCmd.Transaction = trans

        FBCmd.CommandText = sRequete

        ReaderFB = FBCmd.ExecuteReader
    End Sub
    ''' <summary>
    ''' Same steps as LectureFBReader2, with FbConn5 as the default connection.
    ''' </summary>
    Public Sub LectureFBReader5(ByRef ReaderFB As OleDb.OleDbDataReader, ByVal sRequete As String, Optional ByVal mConn As System.Data.OleDb.OleDbConnection = Nothing)
        gsQueryEnCours = sRequete
        If mConn Is Nothing Then mConn = FbConn5
        mConn.Close()

        If mConn.ConnectionString = "" Then mConn.ConnectionString = ConnStr

        Dim FBCmd As New System.Data.OleDb.OleDbCommand
        If mConn.State = ConnectionState.Closed Then mConn.Open()
        FBCmd = mConn.CreateCommand
        Dim trans As System.Data.OleDb.OleDbTransaction = mConn.BeginTransaction
        FBCmd.Transaction = trans

        FBCmd.CommandText = sRequete

        ReaderFB = FBCmd.ExecuteReader
    End Sub
    ''' <summary>
    ''' Same steps as LectureFBReader2, with FbConn6 as the default connection.
    ''' </summary>
    Public Sub LectureFBReader6(ByRef ReaderFB As OleDb.OleDbDataReader, ByVal sRequete As String, Optional ByVal mConn As System.Data.OleDb.OleDbConnection = Nothing)
        gsQueryEnCours = sRequete
        If mConn Is Nothing Then mConn = FbConn6
        mConn.Close()

        If mConn.ConnectionString = "" Then mConn.ConnectionString = ConnStr

        Dim FBCmd As New System.Data.OleDb.OleDbCommand
        If mConn.State = ConnectionState.Closed Then mConn.Open()
        FBCmd = mConn.CreateCommand
        Dim trans As System.Data.OleDb.OleDbTransaction = mConn.BeginTransaction
        FBCmd.Transaction = trans

        FBCmd.CommandText = sRequete

        ReaderFB = FBCmd.ExecuteReader
    End Sub
    ''' <summary>
    ''' Returns the date already wrapped in single quotes, ready to concatenate into SQL. "d" keeps
    ''' only the day, "t" keeps only hours and minutes, and any other format gives both. Seconds are
    ''' always dropped, so 14:07:59 becomes 14:07.
    ''' </summary>
    Public Function FormatDateDBase(ByVal DateAConvertir As Date, Optional ByVal sFormat As String = "") As String
        If sFormat = "d" Then
            FormatDateDBase = "'" & Format(DateAConvertir, "dd.MM.yyyy") & "'"
        ElseIf sFormat = "t" Then
            FormatDateDBase = "'" & Format(DateAConvertir, "HH:mm") & "'"
        Else
            ' At exactly midnight the time part is written as literal 00:00. Otherwise HH:mm gives
            ' a 24-hour time, so 2:05 PM becomes 14:05.
            If DateAConvertir.Hour = 0 And DateAConvertir.Minute = 0 Then
                FormatDateDBase = "'" & Format(DateAConvertir, "dd.MM.yyyy 00:00") & "'"
            Else
                FormatDateDBase = "'" & Format(DateAConvertir, "dd.MM.yyyy HH:mm") & "'"
            End If
        End If
    End Function

    ''' <summary>
    ''' Seconds since midnight, with the date part and the milliseconds ignored. For 01:02:03 this
    ''' gives 1*3600 + 2*60 + 3 = 3723.
    ''' </summary>
    Public Function ConvTimeInt(ByVal Temps As Date) As Double
        Dim Heures As Integer
        Dim Minutes As Integer
        Dim Secondes As Integer
        Heures = Temps.Hour
        Minutes = Temps.Minute
        Secondes = Temps.Second
        ConvTimeInt = Heures * 60 * 60 + Minutes * 60 + Secondes
    End Function

    ''' <summary>
    ''' TotalSeconds counts whole days and keeps fractions, unlike ConvTimeInt. A span of 1 day and
    ''' 1 hour gives 90000, and 1.5 seconds stays 1.5.
    ''' </summary>
    Public Function ConvTimeIntAsTime(ByVal Temps As TimeSpan) As Double
        Dim Secondes As Double
        Secondes = Temps.TotalSeconds
        ConvTimeIntAsTime = Secondes
    End Function
    ''' <summary>
    ''' Builds an HH:mm:ss string by adding hours, then minutes, then seconds to midnight. Overflow
    ''' carries into the next unit. H=1, m=90, s=30 gives 02:30:30. Totals of 24 hours or more wrap
    ''' around, so H=25 gives 01:00:00.
    ''' </summary>
    Public Function ConvIntTime(ByVal H As Integer, ByVal m As Integer, ByVal s As Integer, Optional ByVal TypeTemps24hres As Boolean = False) As String
        Dim Heures As Integer
        Dim Minutes As Integer
        Dim Secondes As Integer
        Heures = H
        Minutes = m
        Secondes = s
        Dim sHeure As String = "00:00:00"

        ' DateAdd converts the "00:00:00" text to a Date before adding. The result is formatted
        ' back to text at each of the three steps.
        sHeure = Format(DateAdd("h", Heures, sHeure), "HH:mm:ss")
        sHeure = Format(DateAdd("n", Minutes, sHeure), "HH:mm:ss")
        sHeure = Format(DateAdd("s", Secondes, sHeure), "HH:mm:ss")
        ConvIntTime = sHeure
    End Function
    ''' <summary>
    ''' Logs a user in and loads the global gNA_* access levels. The name "admin" is checked against
    ''' the single password stored in ReglesCompil. Every other name is looked up in Usagers, and
    ''' its access-level row is then read from NiveauxAcces. A failed login sets gNoUsagerEnCours to
    ''' 0 and returns False.
    ''' </summary>
    Public Function RetrieveAccessData(ByVal Username As String, ByVal Password As String) As Boolean
        Dim ReaderFB As OleDb.OleDbDataReader = Nothing
        If Username = "admin" Then
            LectureFBReader(ReaderFB, "SELECT rcMotPasseAdmin FROM ReglesCompil")
            ' The admin password comes from the first row of ReglesCompil. If that table has no
            ' row, GetString throws to the caller.
            ReaderFB.Read()
            If ReaderFB.GetString(0) = Password Then
                ' The admin gets user number 99999999 and level 3 on every section, whatever any
                ' NiveauxAcces row holds.
                gNoUsagerEnCours = 99999999
                gNA_VE_General = 3
                gNA_VE_InfoAchatLocation = 3
                gNA_VE_ProgrammeEntretien = 3
                gNA_VE_EntretiensEffectues = 3
                gNA_VE_PiecesUtiliseesGaranties = 3
                gNA_VE_PleinsEssence = 3
                gNA_VE_Pneus = 3
                gNA_VE_AutresFrais = 3
                gNA_VE_Revenus = 3
                gNA_VE_Accidents = 3
                gNA_VE_Pannes = 3
                gNA_VE_LectureOdo = 3
                gNA_VE_Conducteurs = 3
                gNA_VE_FichiersAttaches = 3
                gNA_VE_Alertes = 3
                gNA_EMPL_General = 3
                gNA_EMPL_VehiculesConduits = 3
                gNA_EMPL_Accidents = 3
                gNA_EMPL_FichiersAttaches = 3
                gNA_CONFIG_Fournisseurs = 3
                gNA_CONFIG_EntretiensMaitre = 3
                gNA_CONFIG_ListePiecesMateriel = 3
                gNA_CONFIG_GestionGroupesVE = 3
                gNA_CONFIG_Usagers = 3
                gNA_CONFIG_NiveauxAcces = 3
                gNA_CONFIG_OptionsSecurite = 3
                gNA_CONFIG_ChampsSelection = 3
                gNA_CONFIG_ParametresGlobaux = 3
                gNA_CONFIG_ImportationDonnees = 3
                gNA_CONFIG_ConnexionBaseDonnees = 3
                gNA_CONFIG_WorkOrders = 3
                gPasSuppressionEtEditionPourCeNA = False 'sinon l'administrateur garde l'interdiction de l'usager précédent (verrouillage)
                ReaderFB.Close()
                Return True
            Else
                ReaderFB.Close()
                gNoUsagerEnCours = 0
                Return False
            End If
        Else
            Dim NiveauAccesUsager As Integer
            ' Name and password must both match in the same row. Column 0 is the user key and
            ' column 1 is the key of that user's NiveauxAcces row.
            LectureFBReader(ReaderFB, "SELECT usNoSeq, usNiveauAcces FROM Usagers WHERE usUsername = '" & CheckApos(Username) & "' AND usPassword = '" & CheckApos(Password) & "'")
            If ReaderFB.Read Then
                NiveauAccesUsager = CType(ReaderFB.GetValue(1), Integer)
                gNoUsagerEnCours = CType(ReaderFB.GetValue(0), Integer)
            Else
                ' The reader is closed before returning so the shared connection is left with no
                ' open reader.
                ReaderFB.Close()
                gNoUsagerEnCours = 0
                Return False
            End If
            ReaderFB.Close()
            ' The globals below are read by position, so the column order in this SELECT must stay
            ' in step with the indexes 0 to 31. naPasSuppression sits at 30, between
            ' naCONFIG_ConnexionBaseDonnees and naCONFIG_WorkOrders.
            LectureFBReader(ReaderFB, "SELECT naVE_General ,naVE_InfoAchatLocation ,naVE_ProgrammeEntretien ,naVE_EntretiensEffectues ,naVE_PiecesUtiliseesGaranties ,naVE_PleinsEssence ,naVE_Pneus ,naVE_AutresFrais ,naVE_Revenus ,naVE_Accidents ,naVE_Pannes ,naVE_LectureOdo ,naVE_Conducteurs ,naVE_FichiersAttaches ,naVE_Alertes ,naEMPL_General, naEMPL_VehiculesConduits ,naEMPL_Accidents ,naEMPL_FichiersAttaches ,naCONFIG_Fournisseurs, naCONFIG_EntretiensMaitre ,naCONFIG_ListePiecesMateriel ,naCONFIG_GestionGroupesVE ,naCONFIG_Usagers ,naCONFIG_NiveauxAcces ,naCONFIG_OptionsSecurite ,naCONFIG_ChampsSelection ,naCONFIG_ParametresGlobaux ,naCONFIG_ImportationDonnees ,naCONFIG_ConnexionBaseDonnees, naPasSuppression, naCONFIG_WorkOrders FROM NiveauxAcces WHERE naNoSeq = " & NiveauAccesUsager)
            ' If no NiveauxAcces row has this key, Read finds nothing and the first GetInt16
            ' throws to the caller. GetInt16 also needs each column to come back as a 16-bit
            ' integer.
            ReaderFB.Read()
            gNA_VE_General = ReaderFB.GetInt16(0)
            gNA_VE_InfoAchatLocation = ReaderFB.GetInt16(1)
            gNA_VE_ProgrammeEntretien = ReaderFB.GetInt16(2)
            gNA_VE_EntretiensEffectues = ReaderFB.GetInt16(3)
            gNA_VE_PiecesUtiliseesGaranties = ReaderFB.GetInt16(4)
            gNA_VE_PleinsEssence = ReaderFB.GetInt16(5)
            gNA_VE_Pneus = ReaderFB.GetInt16(6)
            gNA_VE_AutresFrais = ReaderFB.GetInt16(7)
            gNA_VE_Revenus = ReaderFB.GetInt16(8)
            gNA_VE_Accidents = ReaderFB.GetInt16(9)
            gNA_VE_Pannes = ReaderFB.GetInt16(10)
            gNA_VE_LectureOdo = ReaderFB.GetInt16(11)
            gNA_VE_Conducteurs = ReaderFB.GetInt16(12)
            gNA_VE_FichiersAttaches = ReaderFB.GetInt16(13)
            gNA_VE_Alertes = ReaderFB.GetInt16(14)
            gNA_EMPL_General = ReaderFB.GetInt16(15)
            gNA_EMPL_VehiculesConduits = ReaderFB.GetInt16(16)
            gNA_EMPL_Accidents = ReaderFB.GetInt16(17)
            gNA_EMPL_FichiersAttaches = ReaderFB.GetInt16(18)
            gNA_CONFIG_Fournisseurs = ReaderFB.GetInt16(19)
            gNA_CONFIG_EntretiensMaitre = ReaderFB.GetInt16(20)
            gNA_CONFIG_ListePiecesMateriel = ReaderFB.GetInt16(21)
            gNA_CONFIG_GestionGroupesVE = ReaderFB.GetInt16(22)
            gNA_CONFIG_Usagers = ReaderFB.GetInt16(23)
            gNA_CONFIG_NiveauxAcces = ReaderFB.GetInt16(24)
            gNA_CONFIG_OptionsSecurite = ReaderFB.GetInt16(25)
            gNA_CONFIG_ChampsSelection = ReaderFB.GetInt16(26)
            gNA_CONFIG_ParametresGlobaux = ReaderFB.GetInt16(27)
            gNA_CONFIG_ImportationDonnees = ReaderFB.GetInt16(28)
            gNA_CONFIG_ConnexionBaseDonnees = ReaderFB.GetInt16(29)
            ' Only 0 and 1 change the flag. Any other value leaves
            ' gPasSuppressionEtEditionPourCeNA as the previous login set it.
            If ReaderFB.GetInt16(30) = 0 Then
                gPasSuppressionEtEditionPourCeNA = False
            ElseIf ReaderFB.GetInt16(30) = 1 Then
                gPasSuppressionEtEditionPourCeNA = True
            End If
            gNA_CONFIG_WorkOrders = ReaderFB.GetInt16(31)
            ReaderFB.Close()
            Return True
        End If
    End Function

    ''' <summary>
    ''' Null or empty input returns False without running the pattern. The local part must start
    ''' with a letter, digit or hyphen, then allow letters, digits, dots, underscores and hyphens.
    ''' The last label after the final dot must be one of the listed words or any two letters.
    ''' </summary>
    Public Function IsValidEmail(ByVal [email] As String) As Boolean
        Dim strRegex As String = "^[-a-zA-Z0-9-][-._a-zA-Z0-9]*@[-.a-zA-Z0-9]+(\.[-.a-zA-Z0-9]+)*\.(com|edu|info|gov|int|mil|net|org|biz|name|museum|coop|aero|pro|tv|[a-zA-Z]{2})$"
        ' The pattern contains no whitespace or #, so IgnorePatternWhitespace changes nothing in
        ' how it matches.
        Dim re As New System.Text.RegularExpressions.Regex(strRegex, System.Text.RegularExpressions.RegexOptions.IgnorePatternWhitespace)
        Dim bCourrielValide As Boolean = False
        If String.IsNullOrEmpty([email]) Then
            bCourrielValide = False
        Else
            bCourrielValide = re.IsMatch([email])
        End If
        Return bCourrielValide
    End Function

    ''' <summary>
    ''' Formats one field for display, using either the text in sValChamps or, when that is empty,
    ''' column NoChampsEnCours of FBReader. Unknown types return "". The "heure" types consult
    ''' FBReader in both modes, so a reader is needed even when a value is given.
    ''' </summary>
    Public Function FormatChampsDBase(ByVal sTypeChamps As String, Optional ByVal FBReader As OleDb.OleDbDataReader = Nothing, Optional ByVal NoChampsEnCours As Integer = 0, Optional ByVal sValChamps As String = "") As String
        If sValChamps <> "" Then
            FormatChampsDBase = ""
            If sTypeChamps Like "argent*" Then
                ' Character 7 of the type is the decimal count. "argent2" becomes currency format
                ' "c2", and "nombre0" becomes number format "n0". No Select case matches these
                ' names, so this result is what is returned.
                FormatChampsDBase = Format(sValChamps, "c" & Mid(sTypeChamps, 7, 1))
            End If
            If sTypeChamps Like "nombre*" Then
                FormatChampsDBase = Format(sValChamps, "n" & Mid(sTypeChamps, 7, 1))
            End If
            Select Case sTypeChamps
                Case "texte"
                    FormatChampsDBase = sValChamps
                Case "date"
                    If sValChamps = "" Then
                        FormatChampsDBase = "NULL"
                    Else
                        FormatChampsDBase = sValChamps
                    End If
                Case "heure"
                    ' The NULL test looks at the reader column, not at sValChamps. A DBNull column
                    ' gives "NULL" even when a time was passed in.
                    If FBReader.Item(NoChampsEnCours) Is System.DBNull.Value Then
                        FormatChampsDBase = "NULL"
                    Else
                        ' Today's date is prepended so the bare time text reads as a full date and
                        ' time.
                        FormatChampsDBase = Now.Date & " " & sValChamps
                    End If
                Case "heure:ss"
                    If FBReader.Item(NoChampsEnCours) Is System.DBNull.Value Then
                        FormatChampsDBase = "NULL"
                    Else
                        FormatChampsDBase = Now.Date & " " & sValChamps
                    End If
                Case "chemin_image"
                    FormatChampsDBase = sValChamps
                Case "bool"
                    ' Only "1" and "0" are recognized. Anything else returns "".
                    If sValChamps = "1" Then
                        FormatChampsDBase = "1"
                    ElseIf sValChamps = "0" Then
                        FormatChampsDBase = "0"
                    End If
            End Select
        Else
            FormatChampsDBase = ""
            If sTypeChamps Like "argent*" Then
                ' Reader mode: the raw column value is formatted with the same "c" or "n" plus
                ' digit rule.
                FormatChampsDBase = Format(FBReader.GetValue(NoChampsEnCours), "c" & Mid(sTypeChamps, 7, 1))
            End If
            If sTypeChamps Like "nombre*" Then
                Trace.WriteLine(FBReader.GetValue(NoChampsEnCours))
                FormatChampsDBase = Format(FBReader.GetValue(NoChampsEnCours), "n" & Mid(sTypeChamps, 7, 1))
            End If
            Select Case sTypeChamps
                Case "texte"
                    If FBReader.Item(NoChampsEnCours) Is System.DBNull.Value Then
                        FormatChampsDBase = ""
                    Else
                        FormatChampsDBase = FBReader.GetString(NoChampsEnCours)
                    End If
                Case "date"
                    If FBReader.Item(NoChampsEnCours) Is System.DBNull.Value Then
                        FormatChampsDBase = "NULL"
                    Else
                        ' ToString follows the current culture's date and time pattern.
                        FormatChampsDBase = FBReader.GetDateTime(NoChampsEnCours).ToString
                    End If
                Case "heure"
                    If FBReader.Item(NoChampsEnCours) Is System.DBNull.Value Then
                        FormatChampsDBase = "NULL"
                    Else
                        ' GetTimeSpan needs a time-typed column. Both "heure" and "heure:ss"
                        ' produce the same text.
                        FormatChampsDBase = Now.Date & " " & FBReader.GetTimeSpan(NoChampsEnCours).ToString
                    End If
                Case "heure:ss"
                    If FBReader.Item(NoChampsEnCours) Is System.DBNull.Value Then
                        FormatChampsDBase = "NULL"
                    Else
                        FormatChampsDBase = Now.Date & " " & FBReader.GetTimeSpan(NoChampsEnCours).ToString
                    End If
                Case "chemin_image"
                    If FBReader.Item(NoChampsEnCours) Is System.DBNull.Value Then
                        FormatChampsDBase = ""
                    Else
                        FormatChampsDBase = FBReader.GetString(NoChampsEnCours)
                    End If
                Case "bool"
                    ' GetString requires a text column here. Any value other than "1" or "0"
                    ' returns "".
                    If FBReader.GetString(NoChampsEnCours) = "1" Then
                        FormatChampsDBase = "1"
                    ElseIf FBReader.GetString(NoChampsEnCours) = "0" Then
                        FormatChampsDBase = "0"
                    End If
            End Select
        End If
    End Function
    ''' <summary>
    ''' Feuille is late-bound. It must expose Controls, NB_ChampsRecherche and a writable sTxt_Rech
    ''' array with at least NB_ChampsRecherche entries.
    ''' </summary>
    Public Sub RetTexteRech(ByVal Feuille As Object, Optional ByVal DefinitionManuelleGroupBox As Boolean = False, Optional ByVal GroupBoxRech As GroupBox = Nothing)
        '**************************************************************************************
        ' CETTE SUB RÉCUPÈRE LE TEXTE POUR LA RECHERCHE
        ' ####################################################################################
        ' SI DU TEXTE A ÉTÉ SPÉCIFIÉ POUR LA RECHERCHE, ON ENTOURE NOTRE TEXTE AVEC DU '%'
        '
        ' PARAMÈTRES: Feuille                    = LA FEUILLE EN COURS SUR LAQUELLE ON VA CHERCHER LE TEXTE
        '             DefinitionManuelGroupBox = (optionnel) SI ON SPÉCIFIE CECI ON PEUT DÉFINIR NOUS-MÊMES
        '                                        quel GroupBox ON VA AVOIR
        '             GroupBoxRech             = (optionnel) Le GroupBox à utiliser pour lire les Textbox servant
        '                                        à récupérer le texte de recherche
        '*************************************************************************************

        Dim X As Integer
        If DefinitionManuelleGroupBox = False Then
            ' Only a direct child named exactly GroupBox1 is searched. Text boxes nested deeper
            ' are not reached.
            For Each CtlContainer As Control In Feuille.Controls
                If CtlContainer.Name = "GroupBox1" Then
                    For Each Ctl As Control In CtlContainer.Controls
                        '******************************* MISE EN PLACE DU TEXTE DE RECHERCHE (POUR LECTURE DB) *************************************
                        If Ctl.Name Like "Txt_Rech*" Then
                            ' Txt_RechN is stored in slot N only when N is below
                            ' NB_ChampsRecherche. A slot with no matching box keeps whatever it
                            ' held before.
                            For X = 0 To Feuille.NB_ChampsRecherche - 1
                                If Ctl.Name Like "Txt_Rech" & X.ToString Then
                                    '****************************************** ARRANGE LE TEXTE ENTRÉ POUR LES CARACTÈRES APOSTROPHE ET GUILLEMETS *********************************
                                    '****************************************** LE REMPLACE "'" PAR "''" POUR ÉVITER ERREUR DB           *********************************
                                    Feuille.sTxt_Rech(X) = CheckApos(Ctl.Text)
                                    '****************************************** AJOUTE LES %'s POUR RECHERCHE (LIKE) DB                  ********************************
                                    Feuille.sTxt_Rech(X) = "%" & UCase(Replace(Feuille.sTxt_Rech(X), "*", "%"))
                                End If
                            Next
                        End If
                    Next
                End If
            Next
        Else
            ' In manual mode GroupBoxRech must be supplied. Only its direct children are scanned.
            For Each Ctl As Control In GroupBoxRech.Controls
                '******************************* MISE EN PLACE DU TEXTE DE RECHERCHE (POUR LECTURE DB) *************************************
                If Ctl.Name Like "Txt_Rech*" Then
                    ' Same conversion as above: the text "ab*c" becomes "%AB%C". Only a leading %
                    ' is added, and an empty box gives "%".
                    For X = 0 To Feuille.NB_ChampsRecherche - 1
                        If Ctl.Name Like "Txt_Rech" & X.ToString Then
                            '****************************************** ARRANGE LE TEXTE ENTRÉ POUR LES CARACTÈRES APOSTROPHE ET GUILLEMETS *********************************
                            '****************************************** LE REMPLACE "'" PAR "''" POUR ÉVITER ERREUR DB           *********************************
                            Feuille.sTxt_Rech(X) = CheckApos(Ctl.Text)
                            '****************************************** AJOUTE LES %'s POUR RECHERCHE (LIKE) DB                  ********************************
                            Feuille.sTxt_Rech(X) = "%" & UCase(Replace(Feuille.sTxt_Rech(X), "*", "%"))
                        End If
                    Next
                End If
            Next
        End If

    End Sub
    ''' <summary>
    ''' Maps 1 to 26 onto A to Z, and 27 to 52 onto AA to AZ, so 30 gives "AD". Any value outside 1
    ''' to 52 returns "".
    ''' </summary>
    Function RetLettreSelonChiffre(ByVal iChiffre As Integer) As String
        Dim SUFFIXE_CHAR_SEQ As String = ""
        Select Case iChiffre
            Case 1
                SUFFIXE_CHAR_SEQ = "A"
            Case 2
                SUFFIXE_CHAR_SEQ = "B"
            Case 3
                SUFFIXE_CHAR_SEQ = "C"
            Case 4
                SUFFIXE_CHAR_SEQ = "D"
            Case 5
                SUFFIXE_CHAR_SEQ = "E"
            Case 6
                SUFFIXE_CHAR_SEQ = "F"
            Case 7
                SUFFIXE_CHAR_SEQ = "G"
            Case 8
                SUFFIXE_CHAR_SEQ = "H"
            Case 9
                SUFFIXE_CHAR_SEQ = "I"
            Case 10
                SUFFIXE_CHAR_SEQ = "J"
            Case 11
                SUFFIXE_CHAR_SEQ = "K"
            Case 12
                SUFFIXE_CHAR_SEQ = "L"
            Case 13
                SUFFIXE_CHAR_SEQ = "M"
            Case 14
                SUFFIXE_CHAR_SEQ = "N"
            Case 15
                SUFFIXE_CHAR_SEQ = "O"
            Case 16
                SUFFIXE_CHAR_SEQ = "P"
            Case 17
                SUFFIXE_CHAR_SEQ = "Q"
            Case 18
                SUFFIXE_CHAR_SEQ = "R"
            Case 19
                SUFFIXE_CHAR_SEQ = "S"
            Case 20
                SUFFIXE_CHAR_SEQ = "T"
            Case 21
                SUFFIXE_CHAR_SEQ = "U"
            Case 22
                SUFFIXE_CHAR_SEQ = "V"
            Case 23
                SUFFIXE_CHAR_SEQ = "W"
            Case 24
                SUFFIXE_CHAR_SEQ = "X"
            Case 25
                SUFFIXE_CHAR_SEQ = "Y"
            Case 26
                SUFFIXE_CHAR_SEQ = "Z"
            Case 27
                SUFFIXE_CHAR_SEQ = "AA"
            Case 28
                SUFFIXE_CHAR_SEQ = "AB"
            Case 29
                SUFFIXE_CHAR_SEQ = "AC"
            Case 30
                SUFFIXE_CHAR_SEQ = "AD"
            Case 31
                SUFFIXE_CHAR_SEQ = "AE"
            Case 32
                SUFFIXE_CHAR_SEQ = "AF"
            Case 33
                SUFFIXE_CHAR_SEQ = "AG"
            Case 34
                SUFFIXE_CHAR_SEQ = "AH"
            Case 35
                SUFFIXE_CHAR_SEQ = "AI"
            Case 36
                SUFFIXE_CHAR_SEQ = "AJ"
            Case 37
                SUFFIXE_CHAR_SEQ = "AK"
            Case 38
                SUFFIXE_CHAR_SEQ = "AL"
            Case 39
                SUFFIXE_CHAR_SEQ = "AM"
            Case 40
                SUFFIXE_CHAR_SEQ = "AN"
            Case 41
                SUFFIXE_CHAR_SEQ = "AO"
            Case 42
                SUFFIXE_CHAR_SEQ = "AP"
            Case 43
                SUFFIXE_CHAR_SEQ = "AQ"
            Case 44
                SUFFIXE_CHAR_SEQ = "AR"
            Case 45
                SUFFIXE_CHAR_SEQ = "AS"
            Case 46
                SUFFIXE_CHAR_SEQ = "AT"
            Case 47
                SUFFIXE_CHAR_SEQ = "AU"
            Case 48
                SUFFIXE_CHAR_SEQ = "AV"
            Case 49
                SUFFIXE_CHAR_SEQ = "AW"
            Case 50
                SUFFIXE_CHAR_SEQ = "AX"
            Case 51
                SUFFIXE_CHAR_SEQ = "AY"
            Case 52
                SUFFIXE_CHAR_SEQ = "AZ"
        End Select
        Return (SUFFIXE_CHAR_SEQ)
    End Function

    ''' <summary>
    ''' Loads the result of myCommand into myTableData on a new connection built from ConnStr. Fill
    ''' adds rows to whatever the table already holds. The table is added to a new DataSet, so a
    ''' table that already belongs to a DataSet makes Tables.Add throw.
    ''' </summary>
    Public Sub FillDataGrid(ByVal myTableData As DataTable, ByVal myCommand As String)
        Dim mConn As New OleDb.OleDbConnection(ConnStr)
        Dim DataSet1 As New DataSet
        Dim cmd1 As New OleDb.OleDbCommand(myCommand, mConn)
        Dim adapt1 As New OleDb.OleDbDataAdapter(cmd1)

        ' Open sits outside the Try, so connection failures reach the caller instead of the
        ' message box.
        mConn.Open()
        Dim Trans As System.Data.OleDb.OleDbTransaction = mConn.BeginTransaction     ' Start a local transaction
        cmd1.Transaction = Trans

        DataSet1.Tables.Add(myTableData)

        Try
            ' A query error is shown to the user and the method carries on. The table then keeps
            ' only the rows loaded before the failure.
            adapt1.Fill(DataSet1, myTableData.TableName)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        Trans.Commit()
        mConn.Close()

    End Sub

    ''' <summary>
    ''' Whether a grid's layout (captions, hidden columns, formats) is to be applied: when asked,
    ''' or when its new DataSource built its columns again, each caption then being its field name
    ''' (Mono does so; the framework keeps the columns it had).
    ''' </summary>
    Public Function MiseEnFormeAAppliquer(ByVal dgv As DataGridView, ByVal bMiseEnFormeVisuelle As Boolean) As Boolean
        ' A grid with no columns also counts as rebuilt, because All returns True on an empty
        ' collection.
        Return bMiseEnFormeVisuelle OrElse dgv.Columns.Cast(Of DataGridViewColumn).All(Function(c) c.HeaderText = c.DataPropertyName)
    End Function


End Module
