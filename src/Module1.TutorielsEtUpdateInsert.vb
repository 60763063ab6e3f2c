#Region "Imports"
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Object
Imports Microsoft.Win32
Imports System.Data
Imports System.Security.AccessControl
Imports System.Data.Sql
Imports System.Runtime.InteropServices
Imports System.Web
Imports System.Security.Cryptography
#End Region

Partial Module Module1


#Region "youtubelinks"

    ''' <summary>
    ''' Each tutorial sub hands one fixed web address to Process.Start, which opens it with the
    ''' shell's default handler for that address, normally the browser. Nothing waits for the page
    ''' or checks the result, and a failure to start the handler surfaces as an exception to the
    ''' caller.
    ''' </summary>
    Public Sub TutorialTimesheet()

        System.Diagnostics.Process.Start("http://www.zaltelin.com/flashdemo/howtocreatetimesheets/howtocreatetimesheets.html")

    End Sub


    Public Sub TutorialInvoices()


        System.Diagnostics.Process.Start("http://www.zaltelin.com/flashdemo/howtocreateinvoices/howtocreateinvoices.html")


    End Sub

    Public Sub TutorialProject()

        System.Diagnostics.Process.Start("http://www.zaltelin.com/flashdemo/howtocreateaproject/howtocreateaproject.html")

    End Sub

    Public Sub TutorialProjectGroups()

        System.Diagnostics.Process.Start("http://www.zaltelin.com/flashdemo/howtocreateprojectgroups/howtocreateprojectgroups.html")

    End Sub

    Public Sub TutorialMessages()

        System.Diagnostics.Process.Start("http://www.zaltelin.com/flashdemo/howtocreatemessages/howtocreatemessages.html")

    End Sub


    Public Sub TutorialSecurityFeatures()

        System.Diagnostics.Process.Start("http://www.zaltelin.com/flashdemo/howtosetupsecurityfeature/howtosetupsecurityfeature.html")

    End Sub

#End Region

#Region "verifs"
    ''' <summary> Function VerifSiReqRetourneEnreg(ByVal sRequete As String) As Boolean
    ''' Cette fonction sert à savoir si une Requete SQL renvoie des résultats
    ''' Exemple d'appel:  VerifSiReqRetourneEnreg("SELECT MP_REGION.NOM FROM MP_REGION GROUP BY MP_REGION.NOM HAVING MP_REGION.NOM='" & Replace(NomRegTmp, "'", "") & "'") 
    ''' </summary>
    Public Function VerifSiReqRetourneEnreg(ByVal sRequete As String) As Boolean


        Dim M4RBReader As OleDbDataReader = Nothing

        ' The query text is run exactly as the caller built it, so sRequete must be complete SQL
        ' with any values already embedded and quoted.
        LectureFBReader(M4RBReader, sRequete, Nothing)

        Try


        ' Only the first column of the first row is examined. A numeric 0 there counts as no
        ' records, so a COUNT query works as well as a plain SELECT: COUNT returning 0 gives False
        ' and returning 3 gives True. Any other first value, including text or a non-zero number,
        ' gives True.
        If M4RBReader.Read = True Then

            If IsNumeric(M4RBReader.GetValue(0)) AndAlso CInt(M4RBReader.GetValue(0)) = 0 Then
                VerifSiReqRetourneEnreg = False
            Else
                VerifSiReqRetourneEnreg = True
            End If

        Else
            ' An empty result, with no row to read, also gives False.
            VerifSiReqRetourneEnreg = False
        End If

        Finally
            ' The reader is closed whether Read or GetValue succeeds or throws; any exception
            ' still reaches the caller after the close.
            M4RBReader.Close()
        End Try

        Exit Function
    End Function

#End Region

#Region "UPDATE"

    '''<summary>
    '''Utilité: récupère la liste de champs que l'utilisateur va renseigner pour une UPDATE SQL. Par exemple pour une requete UPDATĘ Produit Set TVA_ID = x, Produit_Libellme = y. Cette fonction renvoie :  "TVA_ID = x, Produit_Libellme = y " 
    '''</summary>
    Public Function RetListeValuesUPDATE(ByVal FeuilleAppelante As Object, ByVal sChampsEditable As Array, ByVal NB_ChampsEditable As Integer, ByVal NB_ChampsSpeciaux As Integer, ByVal sTypeChampsEditable As Array, ByVal sValEnCoursChampsEditable As Array, ByVal sValChampsSpeciaux As Array, ByVal sNomChampsSpeciaux As Array) As String
        Dim ip As Integer
        Dim sm_BDichampstmp As String = ""

        ' The calling form is passed to RemplirTabl_sValEnCoursChampsEditable before the loop
        ' reads any value from sValEnCoursChampsEditable, so that call has to stay ahead of the
        ' loop.
        RemplirTabl_sValEnCoursChampsEditable(FeuilleAppelante)

        sm_BDichampstmp = ""

        ' Fields typed "image" are left out. Names and values are concatenated unchanged, so each
        ' entry of sValEnCoursChampsEditable must already be valid SQL text. Fields A and B with
        ' values 1 and 'x' give "A = 1, B = 'x'".
        For ip = 0 To NB_ChampsEditable - 1
            If sTypeChampsEditable(ip) <> "image" Then
                ' Only entries before the last index get a trailing ", ". When the last field is
                ' an image the string therefore ends in ", ", which the trim below removes.
                If ip < NB_ChampsEditable - 1 Then

                    sm_BDichampstmp = sm_BDichampstmp & sChampsEditable(ip) & " = " & sValEnCoursChampsEditable(ip) + ", "

                ElseIf ip = NB_ChampsEditable - 1 Then

                    sm_BDichampstmp = sm_BDichampstmp & sChampsEditable(ip) & " = " & sValEnCoursChampsEditable(ip)

                End If
            End If
        Next ip

        ' If the second-to-last character is a comma, the string ends in ", " and those two
        ' characters become one space, so "A = 1, " turns into "A = 1 ". The Len > 1 test keeps
        ' Mid from being given a start position of 0.
        If Len(sm_BDichampstmp) > 1 AndAlso Mid(sm_BDichampstmp, Len(sm_BDichampstmp) - 1, 1) = "," Then
            sm_BDichampstmp = Mid(sm_BDichampstmp, 1, Len(sm_BDichampstmp) - 2) & " "
        End If

        'Gestion des champs spéciaux "sql. in..

        If NB_ChampsSpeciaux > 0 Then

            'Ajout du champ spéciaux à la suite des autres
            sm_BDichampstmp = sm_BDichampstmp & ","


            'Ajout des champs et des valeurs dans la chaine SQL
            'Pour chaque champs spéciaux
            For ip = 0 To NB_ChampsSpeciaux - 1
                ' Special fields pair sNomChampsSpeciaux(ip) with sValChampsSpeciaux(ip) by index,
                ' so both arrays need at least NB_ChampsSpeciaux entries. They are added after the
                ' editable fields, behind the comma appended just above.
                If ip < NB_ChampsSpeciaux - 1 Then
                    sm_BDichampstmp = sm_BDichampstmp & sNomChampsSpeciaux(ip) & " = " & sValChampsSpeciaux(ip) + ", "

                ElseIf ip = NB_ChampsSpeciaux - 1 Then
                    sm_BDichampstmp = sm_BDichampstmp & sNomChampsSpeciaux(ip) & " = " & sValChampsSpeciaux(ip)


                End If
            Next ip


        End If
        If Len(sm_BDichampstmp) > 1 AndAlso Mid(sm_BDichampstmp, Len(sm_BDichampstmp) - 1, 1) = "," Then
            sm_BDichampstmp = Mid(sm_BDichampstmp, 1, Len(sm_BDichampstmp) - 2) & " "
        End If


        ' Tracing one editable field A with value 1 and one special field D with value GETDATE():
        ' the loop gives "A = 1", the trim leaves it unchanged, the comma makes "A = 1," and the
        ' result is "A = 1,D = GETDATE()".
        Return sm_BDichampstmp

    End Function

    ''' <summary>
    ''' Builds the same SET list as RetListeValuesUPDATE, except that a value that is exactly two
    ''' single quotes is sent as NULL.
    ''' </summary>
    Public Function RetListeValuesUPDATE_GestionNULL(ByVal FeuilleAppelante As Object, ByVal sChampsEditable As Array, ByVal NB_ChampsEditable As Integer, ByVal NB_ChampsSpeciaux As Integer, ByVal sTypeChampsEditable As Array, ByVal sValEnCoursChampsEditable As Array, ByVal sValChampsSpeciaux As Array, ByVal sNomChampsSpeciaux As Array) As String
        Dim ip As Integer
        Dim sm_BDichampstmp As String = ""

        RemplirTabl_sValEnCoursChampsEditable(FeuilleAppelante)

        sm_BDichampstmp = ""

        For ip = 0 To NB_ChampsEditable - 1
            If sTypeChampsEditable(ip) <> "image" Then
                ' Arrays are reference types, so this replacement also changes the caller's array,
                ' which holds "NULL" afterwards. Only the exact text "''" matches; a quoted space
                ' such as "' '" is kept.
                If sValEnCoursChampsEditable(ip) = "''" Then
                    sValEnCoursChampsEditable(ip) = "NULL"
                End If
                If ip < NB_ChampsEditable - 1 Then

                    sm_BDichampstmp = sm_BDichampstmp & sChampsEditable(ip) & " = " & sValEnCoursChampsEditable(ip) + ", "

                ElseIf ip = NB_ChampsEditable - 1 Then

                    sm_BDichampstmp = sm_BDichampstmp & sChampsEditable(ip) & " = " & sValEnCoursChampsEditable(ip)

                End If
            End If
        Next ip

        If Len(sm_BDichampstmp) > 1 AndAlso Mid(sm_BDichampstmp, Len(sm_BDichampstmp) - 1, 1) = "," Then
            sm_BDichampstmp = Mid(sm_BDichampstmp, 1, Len(sm_BDichampstmp) - 2) & " "
        End If

        'Gestion des champs spéciaux "sql. in..

        If NB_ChampsSpeciaux > 0 Then

            'Ajout du champ spéciaux à la suite des autres
            sm_BDichampstmp = sm_BDichampstmp & ","


            'Ajout des champs et des valeurs dans la chaine SQL
            'Pour chaque champs spéciaux
            For ip = 0 To NB_ChampsSpeciaux - 1
                ' Special values get the same NULL replacement, and it is also written back into
                ' the caller's sValChampsSpeciaux.
                If sValChampsSpeciaux(ip) = "''" Then
                    sValChampsSpeciaux(ip) = "NULL"
                End If
                If ip < NB_ChampsSpeciaux - 1 Then
                    sm_BDichampstmp = sm_BDichampstmp & sNomChampsSpeciaux(ip) & " = " & sValChampsSpeciaux(ip) + ", "

                ElseIf ip = NB_ChampsSpeciaux - 1 Then
                    sm_BDichampstmp = sm_BDichampstmp & sNomChampsSpeciaux(ip) & " = " & sValChampsSpeciaux(ip)


                End If
            Next ip


        End If
        If Len(sm_BDichampstmp) > 1 AndAlso Mid(sm_BDichampstmp, Len(sm_BDichampstmp) - 1, 1) = "," Then
            sm_BDichampstmp = Mid(sm_BDichampstmp, 1, Len(sm_BDichampstmp) - 2) & " "
        End If


        Return sm_BDichampstmp

    End Function

#End Region

#Region "INSERT"

    '''<summary>
    '''Utilité: récupère la liste de champs que l'utilisateur va renseigner pour une INSERT SQL. Par exemple pour une requete INSERT Into Produit(TVA_ID, Produit_Libellme) Values (x,y). Cette fonction renvoie :  "x, y  " 
    '''</summary>
    Public Function RetListeValuesINSERT(ByVal FeuilleAppelante As Object, ByVal NB_ChampsEditable As Integer, ByVal NB_ChampsSpeciaux As Integer, ByVal sTypeChampsEditable As Array, ByVal sValEnCoursChampsEditable As Array, ByVal sValChampsSpeciaux As Array) As String
        Dim ip As Integer
        Dim sm_BDichampstmp As String = ""

        RemplirTabl_sValEnCoursChampsEditable(FeuilleAppelante)
        sm_BDichampstmp = ""

        ' Only values are emitted, in field order, with image fields skipped. The caller's column
        ' list must therefore skip the same fields in the same order, and values 1 and 'x' give
        ' "1, 'x'".
        For ip = 0 To NB_ChampsEditable - 1
            If sTypeChampsEditable(ip) <> "image" Then
                If ip < NB_ChampsEditable - 1 Then

                    sm_BDichampstmp = sm_BDichampstmp & sValEnCoursChampsEditable(ip) + ", "

                ElseIf ip = NB_ChampsEditable - 1 Then

                    sm_BDichampstmp = sm_BDichampstmp & sValEnCoursChampsEditable(ip)

                End If
            End If
        Next ip

        If Len(sm_BDichampstmp) > 1 AndAlso Mid(sm_BDichampstmp, Len(sm_BDichampstmp) - 1, 1) = "," Then
            sm_BDichampstmp = Mid(sm_BDichampstmp, 1, Len(sm_BDichampstmp) - 2) & " "
        End If

        'Gestion des champs spéciaux "sql. in..
        If NB_ChampsSpeciaux > 0 Then

            'Ajout du champ spéciaux à la suite des autres
            sm_BDichampstmp = sm_BDichampstmp & ","

            'Ajout des champs et des valeurs dans la chaine SQL
            'Pour chaque champs spéciaux
            For ip = 0 To NB_ChampsSpeciaux - 1
                ' Special values come after all editable values, so the special columns must also
                ' come last in the INSERT column list.
                If ip < NB_ChampsSpeciaux - 1 Then

                    sm_BDichampstmp = sm_BDichampstmp & sValChampsSpeciaux(ip) + ", "

                ElseIf ip = NB_ChampsSpeciaux - 1 Then

                    sm_BDichampstmp = sm_BDichampstmp & sValChampsSpeciaux(ip)

                End If
            Next ip


        End If
        If Len(sm_BDichampstmp) > 1 AndAlso Mid(sm_BDichampstmp, Len(sm_BDichampstmp) - 1, 1) = "," Then
            sm_BDichampstmp = Mid(sm_BDichampstmp, 1, Len(sm_BDichampstmp) - 2) & " "
        End If

        ' Tracing values 5 and 'a' with one special GETDATE(): the loop gives "5, 'a'", the trim
        ' leaves it unchanged because its second-to-last character is a, and the result is "5,
        ' 'a',GETDATE()".
        Return sm_BDichampstmp

    End Function

    ''' <summary>
    ''' Builds the same value list as RetListeValuesINSERT, except that a value that is exactly two
    ''' single quotes becomes NULL.
    ''' </summary>
    Public Function RetListeValuesINSERT_GestionNULL(ByVal FeuilleAppelante As Object, ByVal NB_ChampsEditable As Integer, ByVal NB_ChampsSpeciaux As Integer, ByVal sTypeChampsEditable As Array, ByVal sValEnCoursChampsEditable As Array, ByVal sValChampsSpeciaux As Array) As String
        Dim ip As Integer
        Dim sm_BDichampstmp As String = ""

        RemplirTabl_sValEnCoursChampsEditable(FeuilleAppelante)
        sm_BDichampstmp = ""

        For ip = 0 To NB_ChampsEditable - 1
            If sTypeChampsEditable(ip) <> "image" Then
                ' As in the UPDATE version, the NULL replacement is written back into the caller's
                ' sValEnCoursChampsEditable array.
                If sValEnCoursChampsEditable(ip) = "''" Then
                    sValEnCoursChampsEditable(ip) = "NULL"
                End If
                If ip < NB_ChampsEditable - 1 Then

                    sm_BDichampstmp = sm_BDichampstmp & sValEnCoursChampsEditable(ip) + ", "

                ElseIf ip = NB_ChampsEditable - 1 Then

                    sm_BDichampstmp = sm_BDichampstmp & sValEnCoursChampsEditable(ip)

                End If
            End If
        Next ip

        If Len(sm_BDichampstmp) > 1 AndAlso Mid(sm_BDichampstmp, Len(sm_BDichampstmp) - 1, 1) = "," Then
            sm_BDichampstmp = Mid(sm_BDichampstmp, 1, Len(sm_BDichampstmp) - 2) & " "
        End If

        'Gestion des champs spéciaux "sql. in..
        If NB_ChampsSpeciaux > 0 Then

            'Ajout du champ spéciaux à la suite des autres
            sm_BDichampstmp = sm_BDichampstmp & ","

            'Ajout des champs et des valeurs dans la chaine SQL
            'Pour chaque champs spéciaux
            For ip = 0 To NB_ChampsSpeciaux - 1
                ' Special values that are exactly "''" are also sent as NULL, and the caller's
                ' sValChampsSpeciaux array is changed to match.
                If sValChampsSpeciaux(ip) = "''" Then
                    sValChampsSpeciaux(ip) = "NULL"
                End If
                If ip < NB_ChampsSpeciaux - 1 Then

                    sm_BDichampstmp = sm_BDichampstmp & sValChampsSpeciaux(ip) + ", "

                ElseIf ip = NB_ChampsSpeciaux - 1 Then

                    sm_BDichampstmp = sm_BDichampstmp & sValChampsSpeciaux(ip)

                End If
            Next ip


        End If
        ' The final trim uses the same rule as the one after the editable loop: a string ending in
        ' ", " loses those two characters and ends in a single space.
        If Len(sm_BDichampstmp) > 1 AndAlso Mid(sm_BDichampstmp, Len(sm_BDichampstmp) - 1, 1) = "," Then
            sm_BDichampstmp = Mid(sm_BDichampstmp, 1, Len(sm_BDichampstmp) - 2) & " "
        End If

        Return sm_BDichampstmp

    End Function

#End Region


End Module
