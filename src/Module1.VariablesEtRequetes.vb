Imports System.Data.OleDb
Imports System.IO
Imports System.ComponentModel
Imports System.Runtime.InteropServices

Imports TenTec.Windows.iGridLib

Partial Module Module1
    ''' <summary>
    ''' The three state labels come from MLString by message number, with the French text as
    ''' default. PrintEmptyWorkOders maps woEtat 1, 2 and 3 to them inside a SQL CASE. These labels
    ''' are not passed through CheckApos, so that query doubles their apostrophes itself.
    ''' </summary>
    Public gsEn_Attente As String = MLString.ml_string(2958, "En attente")
    Public gsEn_Cours As String = MLString.ml_string(2957, "En cours")
    Public gsFerme As String = MLString.ml_string(2956, "Fermé")

    ''' <summary>
    ''' These labels go through CheckApos when the module is initialized, so they already hold
    ''' doubled apostrophes and can sit directly inside single-quoted SQL literals. For example, the
    ''' default "Lors d'un ajout automatique" is stored as "Lors d''un ajout automatique". Shown as
    ''' plain text, it would display the doubled quote.
    ''' </summary>
    Public gsRevenuDeLocation As String = CheckApos(MLString.ml_string(2623, "Revenu de location"))
    Public gsAutreTypeDeRevenu As String = CheckApos(MLString.ml_string(2622, "Autre type de revenu"))

    Public gsLors_dun_ajout_automatique As String = CheckApos(MLString.ml_string(2985, "Lors d'un ajout automatique"))

    Public gsLors_de_lajout_dun_vehicule As String = CheckApos(MLString.ml_string(2986, "Lors de l'ajout d'un véhicule"))
    Public gsLors_de_lajout_dun_achat_de_pneus As String = CheckApos(MLString.ml_string(2987, "Lors de l'ajout d'un achat de pneus"))
    Public gsLors_de_lajout_dune_panne As String = CheckApos(MLString.ml_string(2988, "Lors de l'ajout d'une panne"))
    Public gsLors_de_lajout_dun_entretien As String = CheckApos(MLString.ml_string(2989, "Lors de l'ajout d'un entretien"))
    ''' <summary>
    ''' This takes the already escaped text of gsLors_de_lajout_dun_entretien instead of its own
    ''' message number. The two labels are therefore equal and can't be told apart by value.
    ''' </summary>
    Public gsLors_de_lajout_dun_entretien_complete As String = gsLors_de_lajout_dun_entretien
    Public gsLors_de_lajout_dun_ordre_de_travail As String = CheckApos(MLString.ml_string(2991, "Lors de l'ajout d'un ordre de travail"))
    Public gsLors_de_lajout_dun_autre_frais As String = CheckApos(MLString.ml_string(2992, "Lors de l'ajout d'un autre frais"))
    Public gsLors_de_lajout_dun_plein_dessence As String = CheckApos(MLString.ml_string(2993, "Lors de l'ajout d'un plein d'essence"))

    Public gsAjout_manuel As String = CheckApos(MLString.ml_string(2994, "Ajout manuel"))

    Public gsLors_de_lajout_dun_revenu As String = CheckApos(MLString.ml_string(2995, "Lors de l'ajout d'un revenu"))

    Public gsKm As String = MLString.ml_string(2426, "Km")
    Public gsMiles As String = MLString.ml_string(1669, "Miles")
    Public gsHres As String = MLString.ml_string(2427, "Hres")

    ''' <summary>
    ''' Unlike the labels above, these two are fixed French strings and are not looked up through
    ''' MLString.
    ''' </summary>
    Public gsPrevue As String = "Prévue"
    Public gsNonPrevue As String = "Non prévue"

    Public ConnectType As String = "fb" 'Peut être fb (pour Firebird) ou ms (pour Microsoft ACCESS).

    Public sMySQLConnStr As String = ""
    Public gsErreurConnexion As String = ""

    Public gPasSuppressionEtEditionPourCeNA As Boolean = False

    Public gbOKPressed As Boolean = False

    Public gCust_CDTrial As Integer = 0
    Public gCust_galrolio As Integer = 0
    Public gCust_garviren As Integer = 0
    Public gCust_misabex As Integer = 0
    Public gCust_remperf As Integer = 0
    Public gCust_zalvefen As Integer = 0
    Public gCust_brimevan As Integer = 0
    Public gCust_evtevik As Integer = 0
    Public gCust_lorritor As Integer = 0
    Public gCust_calvolor As Integer = 0
    Public gCust_ash As Integer = 0
    Public gCust_valrono As Integer = 0

    ''' <summary>
    ''' The user and machine names are read once, when the module is first used. Later changes
    ''' during the session are not picked up.
    ''' </summary>
    Public ComputerUserName As String = My.User.Name
    Public ComputerName As String = My.Computer.Name

    Public bProvModifDetailPannes As Boolean = False
    Public bProvModifDetailWorkOrders As Boolean = False

    Public bProvFrm_WorkOrdersListeGlobale As Boolean = False
    Public bProvFrm_ListesEntretiensAjoutModif As Boolean = False
    Public bProvFrm_VehiculesConduitsAjoutModif As Boolean = False
    Public bProvFrm_PleinsEssenceAjoutModif As Boolean = False
    Public bProvFrm_AutresFraisAjoutModif As Boolean = False
    Public bProvFrm_AccidentsAjoutModif As Boolean = False
    Public bProvFrm_LivraisonsAjoutModif As Boolean = False
    Public bProvFrm_VehiculesAjoutModif As Boolean = False
    Public bProvFrm_Main As Boolean = False
    Public bProvFrm_ListesEntretiens As Boolean = False
    Public bProvModifPieceOuMateriel As Integer = 1 '1=Pièce, 2=Matériel
    Public bProvFrm_DetailEntretienAjoutModif As Boolean = False
    Public bProvFrm_Alertes As Boolean = False
    Public bProvDGV_Alertes As Boolean = False
    Public bProvFrm_Personnel As Boolean = False
    Public bProvFrm_GestionGroupesVE As Boolean = False
    Public bProvFrm_GestionUsagersGroupe As Boolean = False
    Public bProvFrm_ProgrammeEntretienListeGlobale As Boolean = False
    Public bProvFrm_EntretiensEffectuesListeGlobale As Boolean = False
    Public bProvFrm_PleinsEssenceListeGlobale As Boolean = False
    Public bProvFrm_AutresFraisListeGlobale As Boolean = False
    Public bProvFrm_PneusListeGlobale As Boolean = False
    Public bProvFrm_RevenusListeGlobale As Boolean = False
    Public bProvFrm_RevenusAjoutModif As Boolean = False
    Public bProvFrm_RelevesOdometreListeGlobale As Boolean = False
    Public bProvFrm_WorkOrdersAjoutModif As Boolean = False
    Public bProvFrm_WorkOrdersAjoutModif2 As Boolean = False

    Public gConnexionOK As Boolean = False

    Public bProvLoadApp As Boolean = False

    Public gEmailSupport As String = "support@fleetsoftware.example"
    Public gURL_NomDomaine As String = "fleetsoftware.example"

    Public NbJourDEMO As Integer = 30

    Public gMotPDBase As String = "DATABASE_PASSWORD_PLACEHOLDER"

    Public bProvMenuInfoConnexion As Boolean = False

    ''' <summary>
    ''' The bounds 0 To 632 give 633 slots, each Nothing until assigned.
    ''' </summary>
    Public TablConfigPoste(0 To 632) As String

    ''' <summary>
    ''' Every access-level field in this group and the EMPL and CONFIG groups below starts at 3.
    ''' </summary>
    Public gNA_VE_General As Integer = 3
    Public gNA_VE_InfoAchatLocation As Integer = 3
    Public gNA_VE_ProgrammeEntretien As Integer = 3
    Public gNA_VE_EntretiensEffectues As Integer = 3
    Public gNA_VE_PiecesUtiliseesGaranties As Integer = 3
    Public gNA_VE_PleinsEssence As Integer = 3
    Public gNA_VE_Pneus As Integer = 3
    Public gNA_VE_AutresFrais As Integer = 3
    Public gNA_VE_Revenus As Integer = 3
    Public gNA_VE_Accidents As Integer = 3
    Public gNA_VE_Pannes As Integer = 3
    Public gNA_VE_LectureOdo As Integer = 3
    Public gNA_VE_Conducteurs As Integer = 3
    Public gNA_VE_FichiersAttaches As Integer = 3
    Public gNA_VE_Alertes As Integer = 3

    Public gNA_EMPL_General As Integer = 3
    Public gNA_EMPL_VehiculesConduits As Integer = 3
    Public gNA_EMPL_Accidents As Integer = 3
    Public gNA_EMPL_FichiersAttaches As Integer = 3

    Public gNA_CONFIG_Fournisseurs As Integer = 3
    Public gNA_CONFIG_EntretiensMaitre As Integer = 3
    Public gNA_CONFIG_ListePiecesMateriel As Integer = 3
    Public gNA_CONFIG_GestionGroupesVE As Integer = 3
    Public gNA_CONFIG_Usagers As Integer = 3
    Public gNA_CONFIG_NiveauxAcces As Integer = 3
    Public gNA_CONFIG_OptionsSecurite As Integer = 3
    Public gNA_CONFIG_ChampsSelection As Integer = 3
    Public gNA_CONFIG_ParametresGlobaux As Integer = 3

    Public gNA_CONFIG_ImportationDonnees As Integer = 3

    Public gNA_CONFIG_ConnexionBaseDonnees As Integer = 3

    Public gNA_CONFIG_WorkOrders As Integer = 3

    Public bSecuriteActive As Boolean = False
    Public bProvMainLogin As Boolean = False

    'Provisoire------------
    Public gAnnulation As Boolean = False
    'Provisoire------------

    Public gNoCodeActiviteEnCours As Integer = 99999
    Public gNoteEnCours As String = ""
    Public gRefEnCours As String = ""

    Public gbAnnulationAjoutFeuilleTemps As Boolean = False

    Public gNIPEnCours As String = ""

    Public gbAnnulationEntreeFeuilleTemps As Boolean = False

    Public ConnStr As String = ""

    ''' <summary>
    ''' These OleDbConnection objects are created when the module loads but are neither configured
    ''' nor opened here. Each needs its ConnectionString set before Open succeeds.
    ''' </summary>
    Public mConn As New OleDbConnection
    Public mConn2 As New OleDbConnection
    Public mConn3 As New OleDbConnection
    Public mConn4 As New OleDbConnection
    Public mConn5 As New OleDbConnection
    Public mConn6 As New OleDbConnection
    Public mConnResTransacLoc As New OleDbConnection
    Public mConnResTransacLoc2 As New OleDbConnection
    Public mConnResUpdateAlerte As New OleDbConnection
    Public mConnResUpdateAlerte2 As New OleDbConnection
    Public mConnResUpdateAlerte3 As New OleDbConnection

    ''' <summary>
    ''' The call writes into a buffer of 255 spaces, and Len(sBuffer) passes that size as the
    ''' capacity. The buffer is returned without trimming. If the native library is missing, Flag is
    ''' ignored and only the current culture's long time pattern is returned.
    ''' </summary>
    Public Function GetLocaleInfo(ByVal Flag As GetLocaleInfoFlags) As String
        Dim sBuffer As String = Space(255)
        Try
            GetLocaleInfoA(0, Flag, sBuffer, Len(sBuffer))
        Catch ex As DllNotFoundException
            'kernel32 n'existe pas hors de Windows : le format d'heure (seul demandé) de la culture en cours
            Return Globalization.CultureInfo.CurrentCulture.DateTimeFormat.LongTimePattern
        End Try
        Return sBuffer
    End Function

    ''' <summary>
    ''' The method checks the path and maps the permission name to an access mask. It then reads the
    ''' object's current DACL, merges one ACE for strUserName into it, and writes the result back.
    ''' The ACE is granted with SET_ACCESS and inherits to child containers and objects. Any nonzero
    ''' Win32 result turns into a plain Exception carrying the system message text, so callers
    ''' cannot tell the steps apart by exception type. strPath is never reassigned.
    ''' </summary>
    Public Sub SetPermissions(ByRef strPath As String, ByVal strUserName As String, ByVal strPerm As String)
        ' strPath is the path of the file or directory.
        ' strUserName is the user or group name to grant permissions.
        ' strPerm is the permission that the user will have.

        ' Initialize an EXPLICIT_ACCESS structure for an ACE.
        ' The structure holds the information for the ACE,
        ' including the user account name and permissions.
        Dim EA As New EXPLICIT_ACCESS

        ' Specify the DACL to work with.
        Dim pDacl As IntPtr

        ' Is it a file or directory?
        Dim bIsFile As Boolean = True
        ' A file is tested first, then a directory. A path that is neither throws before any
        ' native call is made.
        If Not File.Exists(strPath) Then
            If Not Directory.Exists(strPath) Then
                Throw New Exception("File or Directory not found")
            Else
                bIsFile = False
            End If
        End If

        Dim dRights As Integer
        ' Only the six names below are accepted, and any other text throws. Two of the masks are
        ' written as literal values rather than named constants.
        Select Case strPerm
            Case "Full Control"
                dRights = ALL_ACCESS
            Case "Modify"
                dRights = &H1301BF
            Case "Read & Execute"
                dRights = &HA0000000
            Case "List Folder Contents"
                ' "List Folder Contents" is refused for files because it only makes sense on a
                ' directory.
                If bIsFile Then
                    Throw New Exception("Permission argument not applicable to files")
                Else
                    dRights = GENERIC_EXECUTE
                End If
            Case "Read"
                dRights = GENERIC_READ
            Case "Write"
                dRights = GENERIC_WRITE
            Case Else
                Throw New Exception("Invalid permission argument")
        End Select

        'Get the ACL for the file or directory.
        Dim res As Integer = GetNamedSecurityInfo(strPath, _
        SE_OBJECT_TYPE.SE_FILE_OBJECT, _
        SECURITY_INFORMATION.DACL_SECURITY_INFORMATION, IntPtr.Zero, IntPtr.Zero, pDacl, IntPtr.Zero, IntPtr.Zero)

        ' GetNamedSecurityInfo returns a Win32 error code, with 0 meaning success. Win32Exception
        ' is used only to turn that code into readable message text.
        If (res <> 0) Then
            Dim w32err As New Win32Exception(res)
            Throw New Exception(w32err.Message)
        End If

        'Build the ACE.
        BuildExplicitAccessWithName(EA, strUserName, dRights, _
        ACCESS_MODE.SET_ACCESS, _
        CUInt(ACEINHERITANCE.CONTAINER_INHERIT_ACE Or ACEINHERITANCE.OBJECT_INHERIT_ACE))

        ' Update the ACL with the new ACE.
        Dim newDacl As IntPtr  ' OUT ACL
        ' The count of 1 tells SetEntriesInAcl that EA is a single entry. With SET_ACCESS, any
        ' existing entries for that trustee are replaced in the new ACL rather than added to.
        ' pDacl itself is left unchanged.
        res = SetEntriesInAcl(1, EA, pDacl, newDacl)
        If (res <> 0) Then
            Dim w32err As New Win32Exception(res)
            Throw New Exception(w32err.Message)
        End If

        ' Attach the new ACL as the object's DACL.
        res = SetNamedSecurityInfo(strPath, _
        SE_OBJECT_TYPE.SE_FILE_OBJECT, _
        SECURITY_INFORMATION.DACL_SECURITY_INFORMATION, _
        IntPtr.Zero, IntPtr.Zero, newDacl, IntPtr.Zero)
        If (res <> 0) Then
            Dim w32err As New Win32Exception(res)
            Throw New Exception(w32err.Message)
        End If

        Marshal.FreeHGlobal(newDacl)
    End Sub

    ''' <summary>
    ''' NetServerEnum runs at info level 100 on the local machine, asking for both workstations and
    ''' servers. The returned buffer is read as a packed array of _SERVER_INFO_100 and each name is
    ''' collected. Any exception writes a console line and returns whatever names were gathered,
    ''' possibly none. The native buffer is released in Finally either way.
    ''' </summary>
    Public Function GetNetworkComputers() As ArrayList

        Dim networkComputers As New ArrayList
        Dim entriesRead As Integer
        Dim totalEntries As Integer
        Dim resumeHandle As Integer

        ' The two type flags are ORed, 1 Or 2 = 3, so one call lists both kinds of machine.
        Dim svTypeWorkstation As Integer = 1
        Dim svTypeServer As Integer = 2
        Dim pBuf As IntPtr = IntPtr.Zero
        Dim pResumeHandle As IntPtr = IntPtr.Zero

        entriesRead = 0
        totalEntries = 0
        resumeHandle = 0

        Dim svInfo100 As New Module1._SERVER_INFO_100
        Dim svInfoSize As Integer = Marshal.SizeOf(GetType(Module1._SERVER_INFO_100))

        Try
            ' Passing Nothing as the server name targets the local computer. A preferred maximum
            ' length of -1 lets the API allocate a buffer as large as it needs.
            Dim retVal As Integer = NetServerEnum(Nothing, 100, _
                                         pBuf, -1, _
                                         entriesRead, _
                                         totalEntries, _
                                         svTypeWorkstation Or _
                                         svTypeServer, _
                                         Nothing, resumeHandle)

            Dim i As Integer

            If retVal = 0 Then
                For i = 0 To totalEntries - 1
                    ' Entry i starts i * svInfoSize bytes into the buffer. On 64-bit the structure
                    ' is 16 bytes (an Integer, 4 bytes of padding, then a pointer), so entry 2 is
                    ' at pBuf + 32. ToInt64 keeps this addition correct for 64-bit addresses.
                    pResumeHandle = New IntPtr(pBuf.ToInt64 + (i * svInfoSize))
                    svInfo100 = CType(Marshal.PtrToStructure(pResumeHandle, _
                                GetType(Module1._SERVER_INFO_100)), _
                                Module1._SERVER_INFO_100)

                    ' The LPWStr marshaling has already copied the name into a managed string, so
                    ' it stays valid after NetApiBufferFree releases the buffer.
                    networkComputers.Add(svInfo100.sv100_name)
                Next
            End If

        Catch ex As Exception
            Console.WriteLine("Error getting network computers.")
        Finally
            NetApiBufferFree(pBuf)
        End Try
        Return networkComputers
    End Function

    ''' <summary>
    ''' The method scans every row and keeps those whose checkbox cell, column NoColCaseACocher (0
    ''' by default), holds 1. It appends ", " plus the ColARetourner value for each, so a non-empty
    ''' result always starts with ", ". For example, checked rows holding 12 and 15 give ", 12, 15".
    ''' With no checked rows, the result is "".
    ''' </summary>
    Public Function RetReqListeValIGrid(ByVal Grid As iGrid, ByVal ColARetourner As Integer, Optional ByVal NoColCaseACocher As Integer = 0) As String

        Dim RetVal As String = ""
        Dim iRow As Integer

        Dim mGrid As List(Of iGrid) = New List(Of iGrid)

        mGrid.Clear()
        mGrid.Add(Grid)

        For iRow = 0 To mGrid(0).Rows.Count - 1
            ' AndAlso stops CInt from ever seeing DBNull, which it cannot convert.
            If mGrid(0).Rows(iRow).Cells(NoColCaseACocher).Value IsNot DBNull.Value AndAlso CInt(mGrid(0).Rows(iRow).Cells(NoColCaseACocher).Value) = 1 Then
                RetVal = RetVal + ", " + mGrid(0).Rows(iRow).Cells(ColARetourner).Value.ToString
            End If
        Next iRow

        Return RetVal
    End Function

    ''' <summary>
    ''' This is the same concatenation as RetReqListeValIGrid, but it keeps selected rows instead of
    ''' checked ones. Values follow the grid's row order, not the order in which rows were selected.
    ''' </summary>
    Public Function RetReqListeValGrid(ByVal Grid As System.Windows.Forms.DataGridView, ByVal ColARetourner As Integer) As String

        Dim RetVal As String = ""
        Dim iRow As Integer

        Dim mGrid As List(Of System.Windows.Forms.DataGridView) = New List(Of System.Windows.Forms.DataGridView)

        mGrid.Clear()
        mGrid.Add(Grid)

        For iRow = 0 To mGrid(0).Rows.Count - 1
            If mGrid(0).Rows(iRow).Selected Then
                RetVal = RetVal + ", " + mGrid(0).Rows(iRow).Cells(ColARetourner).Value.ToString
            End If
        Next iRow

        Return RetVal
    End Function

    Public Sub main()
        FbConn.Open()
    End Sub

    ''' <summary>
    ''' Each single quote is doubled, which is the escape for quotes inside a SQL string literal.
    ''' For example, "l'ajout" becomes "l''ajout". Escaping text that was already escaped doubles
    ''' the quotes again.
    ''' </summary>
    Public Function CheckApos(ByVal strAVerifier As String) As String

        Dim strVerifie As String = ""
        strVerifie = Replace(strAVerifier, "'", "''")

        Return strVerifie
    End Function

    ''' <summary>
    ''' The first NB_Champs names are joined with ", ", then sChampsRef is added, giving a
    ''' single-row SELECT keyed on sChampsRef. For example, fields {a, b} with table T, key id and
    ''' NoSeq 5 give "SELECT a, b, id FROM T WHERE id = 5". With NB_Champs 0, it gives "SELECT id
    ''' FROM T WHERE id = 5".
    ''' </summary>
    Public Function RetQuerySelonNoSeq(ByVal NoSeq As Long, ByVal NB_Champs As Integer, ByVal TableListeChamps As Array, ByVal sTable As String, ByVal sChampsRef As String) As String

        Dim Retour As String = ""
        Dim i As Integer

        'Ajout de la liste des champs à extraire.
        For i = 0 To NB_Champs - 1
            If (i < (NB_Champs - 1)) Then
                Retour = Retour + TableListeChamps(i) + ", "
            ElseIf i = NB_Champs - 1 Then
                Retour = Retour + TableListeChamps(i)
            End If
        Next i

        If Retour <> "" Then
            Retour = Retour + ", " + sChampsRef
        Else
            Retour = sChampsRef
        End If

        'Puis on complète avec le reste de la requete
        Retour = "SELECT " + Retour + " FROM " + sTable
        Retour = Retour + " WHERE " + sChampsRef + " = " + NoSeq.ToString

        Return Retour
    End Function

    ''' <summary>
    ''' Each search field becomes a prefix LIKE test, and the tests are joined with AND. An empty or
    ''' "%" search text also accepts NULL, so rows with no value are not filtered out. For example,
    ''' fields {nom, ville} with texts {Tr, ""} give " WHERE nom LIKE 'Tr%' AND (ville LIKE '%' OR
    ''' ville IS NULL)". The leading space lets the clause be appended directly to a query.
    ''' </summary>
    Public Function RetClauseWHERESelonRech(ByVal sTxt_Rech As Array, ByVal NB_ChampsRecherche As Integer, ByVal sChampsRecherche As Array, Optional ByVal sClauseGROUPBY As String = "") As String

        Dim sResult As String = ""
        Dim i As Integer

        For i = 0 To NB_ChampsRecherche - 1
            ' WHERE is written only when at least one search field exists. With NB_ChampsRecherche
            ' 0, only sClauseGROUPBY is returned.
            If i = 0 Then sResult = " WHERE "

            ' RetTexteRech has already doubled the apostrophes.
            Dim sValRech As String = CStr(sTxt_Rech(i))

            If i < NB_ChampsRecherche - 1 Then
                If sTxt_Rech(i) = "" Or sTxt_Rech(i) = "%" Then
                    sResult = sResult + "(" + sChampsRecherche(i) + " LIKE '" + sValRech + "%' OR " + sChampsRecherche(i) + " IS NULL) AND "
                Else
                    sResult = sResult + sChampsRecherche(i) + " LIKE '" + sValRech + "%' AND "
                End If
            ElseIf i = NB_ChampsRecherche - 1 Then
                If sTxt_Rech(i) = "" Or sTxt_Rech(i) = "%" Then
                    sResult = sResult + "(" + sChampsRecherche(i) + " LIKE '" + sValRech + "%' OR " + sChampsRecherche(i) + " IS NULL)"
                Else
                    sResult = sResult + sChampsRecherche(i) + " LIKE '" + sValRech + "%'"
                End If
            End If
        Next i

        ' sClauseGROUPBY is appended as is, so it must carry its own leading space.
        If sClauseGROUPBY <> "" Then
            sResult = sResult + sClauseGROUPBY
        End If

        Return sResult
    End Function

    ''' <summary>
    ''' The first NB_Champs names are joined, fields typed "image" are skipped when EnleverImages is
    ''' set, and sChampsRef is added last if given. For example, names {a, img} with types {text,
    ''' image}, EnleverImages True and key id give "a , id".
    ''' </summary>
    Public Function RetListeChamps(ByVal NB_Champs As Integer, ByVal sChamps As Array, ByVal sTypeChamps As Array, Optional ByVal sChampsRef As String = "", Optional ByVal EnleverImages As Boolean = False) As String

        Dim Retour As String = ""
        Dim i As Integer

        For i = 0 To NB_Champs - 1
            ' Because And does not short-circuit, sTypeChamps(i) is read even when EnleverImages
            ' is False. sTypeChamps must therefore have at least NB_Champs entries.
            If EnleverImages And sTypeChamps(i) = "image" Then
                Continue For
            End If

            If i < (NB_Champs - 1) Then
                Retour = Retour + sChamps(i) + ", "
            ElseIf i = NB_Champs - 1 Then
                Retour = Retour + sChamps(i)
            End If
        Next i

        ' A skipped last field leaves a trailing ", ", which is cut back to a single space. "a, "
        ' becomes "a ", which is still valid SQL once a key is appended.
        If Retour <> "" AndAlso Mid(Retour, (Len(Retour) - 1), 1) = "," Then
            Retour = Mid(Retour, 1, Len(Retour) - 2) + " "
        End If

        If sChampsRef <> "" Then
            If Retour <> "" Then
                Retour = Retour + ", " + sChampsRef
            Else
                Retour = sChampsRef
            End If
        End If

        Return Retour
    End Function

    ''' <summary>
    ''' This builds the same field list as RetQuerySelonNoSeq but with no WHERE. The clause from
    ''' RetClauseWHERESelonRech, which starts with a space, can follow it directly.
    ''' </summary>
    Public Function RetQueryGridSelonRech(ByVal NB_ChampsGrid As Integer, ByVal sChampsGrid As Array, ByVal sTable As String, ByVal sChampsRef As String) As String

        Dim Retour As String = ""
        Dim i As Integer

        'Ajout de la liste des champs à extraire.
        For i = 0 To NB_ChampsGrid - 1
            If (i < (NB_ChampsGrid - 1)) Then
                Retour = Retour + sChampsGrid(i) + ", "
            ElseIf i = NB_ChampsGrid - 1 Then
                Retour = Retour + sChampsGrid(i)
            End If
        Next i

        If Retour <> "" Then
            Retour = Retour + ", " + sChampsRef
        Else
            Retour = sChampsRef
        End If

        'Puis on complète avec le reste de la requete
        Retour = "SELECT " + Retour + " FROM " + sTable

        Return Retour
    End Function

    ''' <summary>
    ''' Spaces are stripped and the value is normalized through ConvertNombreValide. The first ","
    ''' or "." found is taken as the thousands separator and the next one as the decimal symbol.
    ''' When the two differ, the thousands separator is removed, and any remaining comma becomes a
    ''' dot. For example, "1,234.50" becomes "1234.50". "12,5" has only one separator, which is kept
    ''' and then turned into "12.5".
    ''' </summary>
    Public Function FormatValMoneyDBase(ByVal valeur As String) As String
        Dim valeur2 As String

        Dim i As Integer

        Dim SeparateurMilliersUtilise As String = ""
        Dim SymboleDecimalUtilise As String = ""

        valeur = Replace(valeur, " ", "")

        valeur = ConvertNombreValide(valeur).ToString

        ' An empty value becomes "0" before the numeric check.
        If valeur = "" Then valeur = "0"

        If Not IsNumeric(valeur) Then
            Stop
        End If

        valeur2 = valeur

        For i = 0 To Len(valeur2) - 1
            If (Mid(valeur2, i + 1, 1) = "," Or Mid(valeur2, i + 1, 1) = ".") And SeparateurMilliersUtilise = "" Then
                SeparateurMilliersUtilise = Mid(valeur2, i + 1, 1)
            ElseIf (Mid(valeur2, i + 1, 1) = "," Or Mid(valeur2, i + 1, 1) = ".") And SymboleDecimalUtilise = "" Then
                SymboleDecimalUtilise = Mid(valeur2, i + 1, 1)
            End If
        Next i

        If SeparateurMilliersUtilise = "," And SymboleDecimalUtilise = "." Then
            valeur2 = Replace(valeur2, ",", "")
        ElseIf SeparateurMilliersUtilise = "." And SymboleDecimalUtilise = "," Then
            valeur2 = Replace(valeur2, ".", "")
        End If

        ' After the thousands separator is removed, any comma left can only be a decimal mark.
        ' Converting it gives the database a dot-decimal literal whatever the culture.
        valeur2 = Replace(valeur2, ",", ".")
        valeur2 = Replace(valeur2, " ", "")

        If valeur2 = "" Then valeur2 = "0"

        Return valeur2
    End Function
End Module
