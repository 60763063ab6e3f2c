' Helpers for turning typed numbers into text the current culture can parse and formatting text
' boxes from it, running non-query SQL inside a transaction, storing one semicolon-separated
' record in a text file and loading it into gTablFichier, building a code from ComputerName, and
' checking whether a row is still referenced before deletion. ConvertNombreValide feeds
' FormatString, and ReadFile calls WriteFile to create a missing file before reading it. Shared
' module state includes ConnectType, the two connection strings, gsQueryEnCours and gTablFichier.
Imports MlRuntime.VB.MLString
Imports System.IO
Imports ClsTypeChampsFichiers
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports System.Globalization
Imports System.Data.Odbc
Imports System.Runtime.InteropServices
Imports System.Text
Imports DevExpress.XtraPrinting

Partial Module Module1

    ''' <summary>
    ''' Returns a string that IsNumeric accepts under the current culture, or "0" when cleaning
    ''' fails, so callers can pass the result straight to CDec. Empty input also ends as "0".
    ''' </summary>
    Public Function ConvertNombreValide(ByVal sChaine As String) As String
        Dim j, cp2, i As Integer
        Dim snd As String = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
        Dim sng As String = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberGroupSeparator

        sChaine = Replace(sChaine, sSymboleMonetaire, "")


        ' Each character other than a digit, ".", ",", "-", "(" or ")" is swapped for "X" and then
        ' removed. The swap keeps the length unchanged while the loop runs.
        For cp2 = 1 To Len(sChaine)
            If Not IsNumeric(Mid(sChaine, cp2, 1)) And Not Mid(sChaine, cp2, 1) = "." And Not Mid(sChaine, cp2, 1) = "," And Not Mid(sChaine, cp2, 1) = "-" And Not Mid(sChaine, cp2, 1) = "(" And Not Mid(sChaine, cp2, 1) = ")" Then
                sChaine = Replace(sChaine, Mid(sChaine, cp2, 1), "X")
            End If

        Next
        sChaine = Replace(sChaine, "X", "")

        ' A separator seen more than once can only be a group separator, so all of its copies are
        ' dropped: "1.234.567" becomes "1234567".
        If GetNbreCaracteresIdentiques(sChaine, ".") > 1 Then
            sChaine = Replace(sChaine, ".", "")
        End If
        If GetNbreCaracteresIdentiques(sChaine, ",") > 1 Then
            sChaine = Replace(sChaine, ",", "")
        End If
' Removes the first culture group separator once at least three digits are found after it, then
' restarts the scan. The digits need not be adjacent. With sng = ",", "1,234.56" drops its comma
' to give "1234.56", and the next pass finds no comma.
debut:
        j = 0

        For cp2 = 1 To Len(sChaine)

            j = 0
            If sng = "," And Mid(sChaine, cp2, 1) = "," Then
                Trace.Write(Len(Microsoft.VisualBasic.Right(sChaine, Len(sChaine) - cp2)))
                For i = cp2 To Len(Microsoft.VisualBasic.Right(sChaine, Len(sChaine) - cp2)) + cp2

                    If IsNumeric(Mid(sChaine, i + 1, 1)) Then j = j + 1
                    If j = 3 Then
                        ' Replace with Count "1" removes only the first occurrence, so a second
                        ' group separator is handled on the next pass after GoTo debut.
                        sChaine = Replace(sChaine, ",", "", , "1")
                        GoTo debut
                    End If

                Next
            End If
            If sng = "." And Mid(sChaine, cp2, 1) = "." Then

                Trace.Write(Len(Microsoft.VisualBasic.Right(sChaine, Len(sChaine) - cp2)))
                For i = cp2 To Len(Microsoft.VisualBasic.Right(sChaine, Len(sChaine) - cp2)) + cp2
                    If IsNumeric(Mid(sChaine, i + 1, 1)) Then j = j + 1
                    If j = 3 Then
                        sChaine = Replace(sChaine, ".", "", , "1")
                        GoTo debut
                    End If
                Next
            End If
        Next


        ' When both separators are still present, the one that comes first is treated as the group
        ' separator and removed, and the other is turned into the culture decimal separator. With
        ' sng "." and snd ",", "1,234.56" becomes "1234,56".
        If sng = "." And snd = "," Then
            If InStr(sChaine, ",") < InStr(sChaine, ".") And InStr(sChaine, ",") > 0 Then
                sChaine = Replace(sChaine, ",", "")
                sChaine = Replace(sChaine, ".", ",")
            End If
        ElseIf sng = "," And snd = "." Then
            If InStr(sChaine, ".") < InStr(sChaine, ",") And InStr(sChaine, ",") > 0 Then
                sChaine = Replace(sChaine, ".", "")
                sChaine = Replace(sChaine, ",", ".")
            End If
        ElseIf sng = ChrW(160) And snd = "," Then
            If InStr(sChaine, ",") < InStr(sChaine, ".") And InStr(sChaine, ",") > 0 Then
                sChaine = Replace(sChaine, ",", "")
                sChaine = Replace(sChaine, ".", ",")
            End If
            If InStr(sChaine, ".") < InStr(sChaine, ",") And InStr(sChaine, ",") > 0 Then
                sChaine = Replace(sChaine, ".", "")
            End If
            If InStr(sChaine, ".") > 0 And InStr(sChaine, ",") = 0 Then
                sChaine = Replace(sChaine, ".", ",")
            End If
        ElseIf sng = " " And snd = "." Then
            If InStr(sChaine, ".") < InStr(sChaine, ",") And InStr(sChaine, ".") > 0 Then
                sChaine = Replace(sChaine, ".", "")
                sChaine = Replace(sChaine, ",", ".")
            End If
            If InStr(sChaine, ",") < InStr(sChaine, ".") And InStr(sChaine, ".") > 0 Then
                sChaine = Replace(sChaine, ",", "")

            End If
            If InStr(sChaine, ",") > 0 And InStr(sChaine, ".") = 0 Then
                sChaine = Replace(sChaine, ",", ".")

            End If
        End If

        If Not IsNumeric(sChaine) Then sChaine = "0"


        ConvertNombreValide = sChaine


    End Function
  
    ''' <summary>
    ''' Counts the positions in sChaine equal to sFind. It only finds matches when sFind is a single
    ''' character, because each position is compared one character at a time.
    ''' </summary>
    Public Function GetNbreCaracteresIdentiques(ByVal sChaine As String, ByVal sFind As String) As Integer
        Dim i, iNbre As Integer

        iNbre = 0
        For i = 1 To Len(sChaine)
            If Mid(sChaine, i, 1) = sFind Then iNbre = iNbre + 1
        Next

        GetNbreCaracteresIdentiques = iNbre

    End Function


    ''' <summary>
    ''' Rewrites the text box content according to a type tag. For "argent" and "nombre" tags, the
    ''' seventh character of the tag is the number of decimals: "argent2" gives format "c2". A plain
    ''' "nombre" gives "n", which uses the culture default.
    ''' </summary>
    Public Sub FormatString(ByVal TxtObjet As TextBox, ByVal sTypeChampsEditable As String)
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '   Procédure utilisée pour formatter l'affichage des TExtBox en leaveEDITEDCOLUMN
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        Dim sValeur As String
        sValeur = TxtObjet.Text
        If sTypeChampsEditable Like "argent*" Then
            ' CDec runs under the same culture ConvertNombreValide targeted, so the cleaned string
            ' converts without an exception.
            TxtObjet.Text = Format(CDec(ConvertNombreValide(sValeur)), "c" & Mid(sTypeChampsEditable, 7, 1))
        End If
        If sTypeChampsEditable Like "nombre*" Then
            TxtObjet.Text = Format(CDec(ConvertNombreValide(sValeur)), "n" & Mid(sTypeChampsEditable, 7, 1))
        End If
        Select Case sTypeChampsEditable
            Case "texte"
                TxtObjet.Text = sValeur
            Case "date"
                TxtObjet.Text = Format(sValeur, "d")
            Case "heure"
                TxtObjet.Text = Format(sValeur, "t")
            Case "heure:ss"
                TxtObjet.Text = Format(sValeur, "T")
            Case "chemin_image"
                TxtObjet.Text = sValeur
            Case "bool"
                If TxtObjet.Text = "1" Then
                    TxtObjet.Text = "1"
                ElseIf TxtObjet.Text = "0" Then
                    TxtObjet.Text = "0"
                End If
        End Select

    End Sub
    Public Function roundUp(ByVal myNum As Double) As Double
        ' Negating, flooring and negating again gives the ceiling: 2.1 gives 3, and -2.5 gives -2.
        roundUp = -Int(-myNum) 'rounds up a decimal  
    End Function 'rounds up 
    Public Function roundDown(ByVal myNum As Double) As Double
        ' Int floors toward negative infinity: -2.5 gives -3, not -2.
        roundDown = Int(myNum) ' rounds down  
    End Function
    ''' <summary>
    ''' Runs sQuery as a non-query in its own connection and transaction. ConnectType chooses ODBC
    ''' with sMySQLConnStr for "mysql" or OLE DB with ConnStr for "fb". Any other value does
    ''' nothing.
    ''' </summary>
    Public Sub ExecuteQuery(ByVal sQuery As String)

        If ConnectType = "mysql" Then
            Dim conn As OdbcConnection
            Dim cmd As OdbcCommand
            conn = New OdbcConnection(sMySQLConnStr)
            cmd = New OdbcCommand(sQuery, conn)
            cmd.Connection.Open()

            Try
                ' The command must be given the connection's transaction, because ADO.NET rejects
                ' executing a command without it while that connection has a transaction open.
                cmd.Transaction = conn.BeginTransaction
                ' Stored before execution, so gsQueryEnCours still holds the failing statement
                ' when the exception reaches the caller.
                gsQueryEnCours = sQuery
                cmd.ExecuteNonQuery()
                cmd.Transaction.Commit()
            Catch
                ' Rolls back and rethrows the original exception; Finally still closes the
                ' connection on both paths.
                If cmd.Transaction IsNot Nothing Then cmd.Transaction.Rollback()
                Throw
            Finally
                cmd.Connection.Close()
                conn.Close()
            End Try

        ElseIf ConnectType = "fb" Then

            Dim Connection_sql As New OleDbConnection(ConnStr)
            Dim command_sql As New OleDbCommand(sQuery, Connection_sql)
            command_sql.Connection.Open()

            Try
                command_sql.Transaction = Connection_sql.BeginTransaction
                gsQueryEnCours = sQuery
                command_sql.ExecuteNonQuery()
                command_sql.Transaction.Commit()
            Catch
                If command_sql.Transaction IsNot Nothing Then command_sql.Transaction.Rollback()
                Throw
            Finally
                command_sql.Connection.Close()
                Connection_sql.Close()
            End Try
        End If
    End Sub


    ''' <summary>
    ''' Works for any lower bound: an array from ReDim a(3) has bounds 0 to 3 and yields 4.
    ''' </summary>
    Public Function GetNbreElementTableau(ByVal sTableau As Array) As Integer
        GetNbreElementTableau = UBound(sTableau) - LBound(sTableau) + 1
    End Function

  
    ''' <summary>
    ''' Appends digit groups for each matching upper-case character of ComputerName. A lower-case
    ''' name matches nothing, because each test compares against an upper-case letter.
    ''' </summary>
    Public Function RetrieveCodeSelonComputerUserName() As String
        Dim sTemp As String
        Dim i As Integer
        sTemp = ""
        For i = 1 To ComputerName.Length - 1
            If Mid(ComputerName, i, 1) = UCase("a") Then sTemp = sTemp & "1"
            If Mid(ComputerName, i, 1) = UCase("b") Then sTemp = sTemp & "2"
            If Mid(ComputerName, i, 1) = UCase("v") Then sTemp = sTemp & "3"
            If Mid(ComputerName, i, 1) = UCase("i") Then sTemp = sTemp & "4"
            If Mid(ComputerName, i, 1) = UCase("n") Then sTemp = sTemp & "5"
            If Mid(ComputerName, i, 1) = UCase("c") Then sTemp = sTemp & "6"
            If Mid(ComputerName, i, 1) = UCase("e") Then sTemp = sTemp & "7"
            If Mid(ComputerName, i, 1) = UCase("t") Then sTemp = sTemp & "8"
            If Mid(ComputerName, i, 1) = UCase("r") Then sTemp = sTemp & "9"
            If Mid(ComputerName, i, 1) = UCase("p") Then sTemp = sTemp & "10"
            If Mid(ComputerName, i, 1) = UCase("n") Then sTemp = sTemp & "11"
            If Mid(ComputerName, i, 1) = UCase("f") Then sTemp = sTemp & "12"
            If Mid(ComputerName, i, 1) = UCase("g") Then sTemp = sTemp & "13"
            If Mid(ComputerName, i, 1) = UCase("k") Then sTemp = sTemp & "14"
            If Mid(ComputerName, i, 1) = UCase("u") Then sTemp = sTemp & "15"
            If Mid(ComputerName, i, 1) = UCase("l") Then sTemp = sTemp & "16"
            If Mid(ComputerName, i, 1) = UCase("s") Then sTemp = sTemp & "17"
            If Mid(ComputerName, i, 1) = UCase("w") Then sTemp = sTemp & "18"
            If Mid(ComputerName, i, 1) = UCase("z") Then sTemp = sTemp & "19"
            If Mid(ComputerName, i, 1) = UCase("x") Then sTemp = sTemp & "20"
            If Mid(ComputerName, i, 1) = UCase("y") Then sTemp = sTemp & "21"
            If Mid(ComputerName, i, 1) = UCase("q") Then sTemp = sTemp & "22"
            If Mid(ComputerName, i, 1) = UCase("h") Then sTemp = sTemp & "23"
            If Mid(ComputerName, i, 1) = UCase("j") Then sTemp = sTemp & "24"
            If Mid(ComputerName, i, 1) = UCase("m") Then sTemp = sTemp & "25"
            If Mid(ComputerName, i, 1) = UCase("o") Then sTemp = sTemp & "26"
            If Mid(ComputerName, i, 1) = UCase("_") Then sTemp = sTemp & "27"
            If Mid(ComputerName, i, 1) = UCase("0") Then sTemp = sTemp & "28"
            If Mid(ComputerName, i, 1) = UCase("1") Then sTemp = sTemp & "29"
            If Mid(ComputerName, i, 1) = UCase("2") Then sTemp = sTemp & "30"
            If Mid(ComputerName, i, 1) = UCase("3") Then sTemp = sTemp & "31"
            If Mid(ComputerName, i, 1) = UCase("4") Then sTemp = sTemp & "32"
            If Mid(ComputerName, i, 1) = UCase("5") Then sTemp = sTemp & "33"
            If Mid(ComputerName, i, 1) = UCase("6") Then sTemp = sTemp & "34"
            If Mid(ComputerName, i, 1) = UCase("7") Then sTemp = sTemp & "35"
            If Mid(ComputerName, i, 1) = UCase("8") Then sTemp = sTemp & "36"
            If Mid(ComputerName, i, 1) = UCase("9") Then sTemp = sTemp & "37"
        Next


        ' A short result is padded with a fixed digit string before truncation, so the part before
        ' the suffix is always exactly eight characters.
        If sTemp.Length < 8 Then sTemp = sTemp & "85467393"
        sTemp = Mid(sTemp, 1, 8)
        RetrieveCodeSelonComputerUserName = sTemp & "V30"

    End Function

    ''' <summary>
    ''' Writes every element as one line joined by ";", replacing any existing file because the
    ''' StreamWriter is opened without append. Indexes run from 0, so the array is expected to be
    ''' zero-based.
    ''' </summary>
    Public Sub WriteFile(ByVal sFilePathAndName As String, ByVal sTablToWrite As Array)
        Dim i, iNbElementTableau As Integer
        Dim sTexteToWrite As String = ""

        Dim sFichier As New System.IO.StreamWriter(sFilePathAndName)

        iNbElementTableau = GetNbreElementTableau(sTablToWrite)
        For i = 0 To iNbElementTableau - 1
            If i = 0 Then
                sTexteToWrite = sTablToWrite(i)
            Else
                sTexteToWrite = sTexteToWrite & ";" & sTablToWrite(i)
            End If
        Next

        sFichier.WriteLine(sTexteToWrite)

        sFichier.Close()

    End Sub

    ''' <summary>
    ''' Loads the last line of the file into gTablFichier, split on ";". If the file is missing and
    ''' creation is not suppressed, it first writes an empty record.
    ''' </summary>
    Public Sub ReadFile(ByVal sFilePathAndName As String, Optional ByVal iNbElementSiFichierExistePas As Integer = 0, Optional ByVal bNePasCreerSiExistePas As Boolean = False)
        Dim sFichier As StreamReader
        Dim sStringRead As String = ""
        Dim sTableauASaver() As String
        Dim i As Integer


enregistrement_absent:
        If Not File.Exists(sFilePathAndName) Then
            ' "".Split(";") yields a single empty element, so callers get gTablFichier with length
            ' 1 rather than an empty array.
            If bNePasCreerSiExistePas = True Then
                sStringRead = ""
                gTablFichier = sStringRead.Split(";")
                Exit Sub
            End If
            ' ReDim (n) makes n+1 slots. Only the first n are set, and the last stays Nothing,
            ' which concatenates as "". For n = 3 WriteFile writes ";;;", and the read back gives
            ' four empty fields.
            ReDim sTableauASaver(iNbElementSiFichierExistePas)
            For i = 0 To iNbElementSiFichierExistePas - 1
                sTableauASaver(i) = ""
            Next
            Call WriteFile(sFilePathAndName, sTableauASaver)
            ' Jumps back to re-check the file, which now exists, so the normal read path runs.
            GoTo enregistrement_absent
        End If

        sFichier = New StreamReader(sFilePathAndName)

        ' Each ReadLine overwrites sStringRead, so only the final line of the file is kept.
        While sFichier.Peek <> -1
            sStringRead = sFichier.ReadLine
        End While
        gTablFichier = sStringRead.Split(";")
        sFichier.Close()


    End Sub

    ''' <summary>
    ''' sRequete must return a reference count in its first column. A count of 0 means deletion is
    ''' allowed. A positive count returns False and, when NoSeqEnCoursDeSuppr is above 0, tells the
    ''' user which record is blocked.
    ''' </summary>
    Public Function VerifSiEnregPeutEtreSupprime(ByVal sRequete As String, Optional ByVal NoSeqEnCoursDeSuppr As Integer = 0, Optional ByVal sTableEnCoursSuppr As String = "", Optional ByVal sChampsAffEnCoursSuppr As String = "", Optional ByVal sChampsNoSeqEnCoursSuppr As String = "", Optional ByVal sTexteDescrTableReference As String = "") As Boolean
        ' sTexteDescrTableReference ->> ex.     - pour Réservations : voiture  
        '                                       - pour Voitures : celle qui fait référence (attention, il s'agit de voiture au pluriel)

        ' Query : Select count(*) as nbre from RES_STATUS where NU_STATUTS = 2
        Dim reader_sql As OleDbDataReader = Nothing
        Dim command_sql As New OleDbCommand

        ' LectureFBReader is expected to open the reader into reader_sql. It is read immediately,
        ' so the query must return at least one row.
        LectureFBReader(reader_sql, sRequete, Nothing)
        reader_sql.Read()

        VerifSiEnregPeutEtreSupprime = False

        If CInt(reader_sql.GetValue(0)) = 0 Then
            VerifSiEnregPeutEtreSupprime = True
        ElseIf CInt(reader_sql.GetValue(0)) > 0 Then
            VerifSiEnregPeutEtreSupprime = False

            If NoSeqEnCoursDeSuppr <= 0 Then '--> Le fait de passer un NoSeq=0 en paramètre sous-entend que la requête "sRequete" est déjà spécialisée, 
                '    donc qu'il n'est pas nécessaire d'ajouter un message supplémentaire pour informer de l'enregistrement qui ne peut 
                '    pas être supprimé.             
            Else
                reader_sql.Close()
                ' Builds the lookup by string concatenation: the field to display, taken from the
                ' table and matched on the sequence column equal to the number passed in.
                LectureFBReader(reader_sql, "SELECT " & sChampsAffEnCoursSuppr & " FROM " & sTableEnCoursSuppr & " WHERE " & sChampsNoSeqEnCoursSuppr & " = " & NoSeqEnCoursDeSuppr.ToString, Nothing)
                reader_sql.Read()
                ' ml_string supplies the localized text for each message number, with the French
                ' text as its fallback.
                MsgBox(ml_string(747, "Impossible de supprimer l'enregistrement ''") & reader_sql.GetString(0) & ml_string(748, "''. Celui-ci fait toujours référence à au moins un ") & sTexteDescrTableReference & ml_string(749, " existant."))
            End If
        Else
            ' Reached only for a negative count. Stop halts execution there, breaking into the
            ' debugger when one is attached.
            Stop ' --> Ceci ne devrait jamais arriver.
        End If

        ' Closes whichever reader is open, the count reader or the one reopened for the message.
        reader_sql.Close()


    End Function

End Module
