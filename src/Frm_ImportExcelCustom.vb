Imports System.Data.OleDb

''' <summary>
''' Form that imports rows from one worksheet of an Excel workbook into the Vehicules, Conducteurs
''' or Fournisseurs tables through OLE DB. Each import button makes two passes over the selected
''' sheet. The first pass validates every row and sets a flag on any problem. The second pass
''' re-reads the sheet and inserts rows only when nothing was flagged.
''' </summary>
Public Class Frm_ImportExcelCustom

    ''' <summary>
    ''' Workbook path copied from Txt_Feuille2 by ChargerFichier. All three import handlers build
    ''' their connection string from it, so they rely on ChargerFichier having run first; the browse
    ''' button guarantees this by enabling them only after loading.
    ''' </summary>
    Dim sNomFichierExcel As String = ""

    ''' <summary>
    ''' Set True at the start of ChargerFichier and back to False at its end. If opening the
    ''' workbook fails, the early Exit Sub leaves it True. No shown code reads it.
    ''' </summary>
    Dim bChargementFichierEnCours As Boolean


    ''' <summary>
    ''' Opens the workbook, lists its tables in ComboBoxTables and selects the first one. Every
    ''' import later runs "SELECT * FROM [name]" with whatever ComboBoxTables.Text holds, so the
    ''' sheet chosen here decides what gets imported.
    ''' </summary>
    Public Sub ChargerFichier()

        bChargementFichierEnCours = True

        Dim scmd2 As Object
        Dim oadpExcel As OleDbDataAdapter
        Dim ds As DataTable
        Dim oleReader As OleDbDataReader = Nothing

        ' The path captured here is the one every later import reopens. Editing Txt_Feuille2
        ' afterwards has no effect until this method runs again.
        sNomFichierExcel = Txt_Feuille2.Text

        Dim oconConnexion As OleDbConnection

        ' The ACE OLE DB provider with the "Excel 8.0" extended property exposes the workbook as a
        ' database whose sheets are tables. The path is concatenated directly into the connection
        ' string.
        oconConnexion = New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & sNomFichierExcel & ";Extended Properties=Excel 8.0")
        scmd2 = New OleDbCommand
        scmd2.connection = oconConnexion
        oadpExcel = New OleDbDataAdapter(scmd2)

        Try
            ' If the open fails (for example the file is locked, as the message suggests), the
            ' exception text is shown and the method returns before ComboBoxTables is cleared, so
            ' the previous sheet list stays in place.
            oconConnexion.Open()

        Catch ex As Exception
            MsgBox(MLString.ml_string(2271, "Le fichier excel n'a pas pu être ouvert. S'il est ouvert en mode exclusif, fermez-le et réessayez.") & " EXCEPTION : " & ex.Message, MsgBoxStyle.OkOnly, "Vehicle Fleet Manager").ToString()
            Exit Sub
        End Try


        ' The restriction array has four slots and filters only on the fourth, the table type, so
        ' only rows whose TABLE_TYPE is "TABLE" come back. Their TABLE_NAME values are the names
        ' the import queries later wrap in square brackets.
        ds = oconConnexion.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, "TABLE"})

        ' The list is cleared first so that loading another workbook replaces its entries instead
        ' of appending to them.
        ComboBoxTables.Items.Clear()

        For i As Integer = 0 To ds.Rows.Count - 1
            ComboBoxTables.Items.Add(ds.Rows.Item(i).Item("TABLE_NAME"))
        Next

        ' This needs at least one table in the list. On an empty list, setting index 0 raises an
        ' exception and the connection is left open, because the Close below is never reached.
        ComboBoxTables.SelectedIndex = 0

        oconConnexion.Close()

        bChargementFichierEnCours = False

    End Sub

    ''' <summary>
    ''' Browse handler. A chosen path is stored, the sheet list is loaded and the three import
    ''' buttons are enabled. A cancelled dialog leaves FileName empty and the handler returns with
    ''' nothing changed.
    ''' </summary>
    Private Sub btnSelImage2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelImage2.Click

        Dim nomFichierChoisi As String = ""

        ' FileName is cleared before showing the dialog so that cancelling yields an empty string.
        ' Otherwise the previous name would still be there and the same file would be reloaded.
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.ShowDialog()
        nomFichierChoisi = OpenFileDialog1.FileName

        If nomFichierChoisi = "" Then
            Exit Sub
        Else
            Txt_Feuille2.Text = nomFichierChoisi
            Call ChargerFichier()
            ' Each import disables its own button after a successful run. Choosing a file again is
            ' therefore the only way to re-enable imports.
            Button2.Enabled = True
            btnImportEmpl.Enabled = True
            btnImportFournisseurs.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Vehicle import over sheet columns 0 to 37. Pass one reads each data row, checks the date,
    ''' numeric and reference cells, and sets IdExisteDeja on any failure. Pass two runs only if
    ''' nothing was flagged. It re-reads the sheet and inserts one Vehicules row per sheet row, plus
    ''' a ReleveOdometre row when an odometer date and reading are present.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Dim ReaderLecture As OleDbDataReader = Nothing
        Dim DBNReader As OleDbDataReader = Nothing
        Dim oleReader As OleDbDataReader = Nothing
        Dim oconConnexion As OleDbConnection
        Dim TypeOf_i As String
        Dim TypeOfValue As String
        Dim Reponse As String
        Dim i As Integer

        Dim indLigneExcel As Integer
        Dim indEnregistrementEnvoye As Integer
        Dim IdExisteDeja As Boolean
        Dim derNoID As Integer
        ' Row number used only in messages. It is incremented before a row's cells are examined,
        ' so the first row that passes the end guard is reported as row 3, the next as 4, and so
        ' on.
        indLigneExcel = 2
        indEnregistrementEnvoye = 0
        IdExisteDeja = False
        ' LignePasEntree holds the raw text of cells 0..37 for the current row. LigneATraiter
        ' holds the same positions rendered as SQL value expressions: quoted text, formatted dates
        ' or numbers, NULL, 0 or a sub-select.
        Dim LignePasEntree(0 To 37) As String
        Dim LigneATraiter(0 To 37) As String
        Dim sReqInsert As String

        ' A new connection is opened from the path that ChargerFichier stored. On every route past
        ' the Try block it is closed before the handler ends. If opening fails, the handler exits
        ' before any reader exists.
        oconConnexion = New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & sNomFichierExcel & ";Extended Properties=Excel 8.0")

        Try
            oconConnexion.Open()

        Catch ex As Exception
            MsgBox(MLString.ml_string(2271, "Le fichier excel n'a pas pu être ouvert. S'il est ouvert en mode exclusif, fermez-le et réessayez."), MsgBoxStyle.OkOnly, "Vehicle Fleet Manager").ToString()
            Exit Sub
        End Try
        'VERIFICATIONS SI LA FEUILLE EXCEL EST VALIDE
        Call LectureFBReader(ReaderLecture, "SELECT * FROM [" & ComboBoxTables.Text & "]", oconConnexion)
        ' Two rows are consumed without being examined, so validation starts at the third row the
        ' provider returns. The results of these two Read calls are not checked.
        ReaderLecture.Read()
        ReaderLecture.Read()
        While ReaderLecture.Read = True

            ' End-of-data guard on column 0. A DBNull, an empty string or a Double equal to 0 ends
            ' validation by jumping to reprFTV. When column 0 has any other type, this guard never
            ' stops the loop, and the loop ends only when Read returns False.
            TypeOf_i = ReaderLecture.GetFieldType(0).ToString

            If TypeOf_i = "System.String" Then
                If ReaderLecture.GetValue(0) Is DBNull.Value Then
                    GoTo reprFTV
                Else
                    If ReaderLecture.GetString(0) = "" Then
                        GoTo reprFTV
                    End If
                End If
            Else
                If TypeOf_i = "System.Double" Then
                    If ReaderLecture.GetValue(0) Is DBNull.Value Then
                        GoTo reprFTV
                    Else
                        If ReaderLecture.GetValue(0) = 0 Then
                            GoTo reprFTV
                        End If
                    End If
                End If
            End If

            ' The counter advances only for rows that pass the guard, so message numbers count
            ' data rows after the two skipped ones.
            indLigneExcel = indLigneExcel + 1
            ' Each of the 38 cells is turned into text according to the field type the provider
            ' reports. DBNull becomes "" (all four DBNull branches give the same result), strings
            ' are kept as they are, Double and DateTime go through CStr using the current culture,
            ' and any other type is converted implicitly.
            For i = 0 To 37
                If ReaderLecture.GetValue(i) Is DBNull.Value Then
                    LignePasEntree(i) = ""
                    TypeOfValue = ReaderLecture.GetFieldType(i).ToString
                    If TypeOfValue = "System.String" Then
                        LignePasEntree(i) = ""
                    ElseIf TypeOfValue = "System.Double" Then
                        LignePasEntree(i) = ""
                    ElseIf TypeOfValue = "System.DateTime" Then
                        LignePasEntree(i) = ""
                    Else
                        LignePasEntree(i) = ""
                    End If
                Else
                    TypeOfValue = ReaderLecture.GetFieldType(i).ToString

                    If TypeOfValue = "System.String" Then
                        LignePasEntree(i) = ReaderLecture.GetString(i)
                    ElseIf TypeOfValue = "System.Double" Then
                        LignePasEntree(i) = CStr(ReaderLecture.GetValue(i))
                    ElseIf TypeOfValue = "System.DateTime" Then
                        LignePasEntree(i) = CStr(ReaderLecture.GetDateTime(i))
                    Else
                        LignePasEntree(i) = ReaderLecture.GetValue(i)
                    End If
                End If
            Next
            'selon les checks, si la date ou toute autre st invalide
            For i = 0 To 37
                ' Taking the letters in spreadsheet order (A = 1, AA = 27), O, R, V, AA, AB, AE,
                ' AF, AH, AI and AK are zero-based indices 14, 17, 21, 26, 27, 30, 31, 33, 34 and
                ' 36. These are the positions the INSERT sends to the date columns and to roDate.
                ' A non-empty cell at those positions must pass IsDate.
                If (RetLettreSelonChiffre((i + 1)) = "O" Or RetLettreSelonChiffre((i + 1)) = "R" Or RetLettreSelonChiffre((i + 1)) = "V" Or RetLettreSelonChiffre((i + 1)) = "AA" Or RetLettreSelonChiffre((i + 1)) = "AB" Or RetLettreSelonChiffre((i + 1)) = "AE" Or RetLettreSelonChiffre((i + 1)) = "AF" Or RetLettreSelonChiffre((i + 1)) = "AH" Or RetLettreSelonChiffre((i + 1)) = "AI" Or RetLettreSelonChiffre((i + 1)) = "AK") Then
                    'verifie que la date est valide
                    If CheckApos(LignePasEntree(i)) <> "" Then
                        ' The literal text "err" is rejected as well, in addition to any value
                        ' IsDate refuses.
                        If Not IsDate(LignePasEntree(i)) Or LignePasEntree(i) = "err" Then
                            IdExisteDeja = True
                            ' IdExisteDeja is set before the question, so the import is skipped
                            ' whatever the answer. Yes only lets validation continue so further
                            ' bad cells can be reported. No jumps to reprFTV and ends validation
                            ' at once.
                            Reponse = MsgBox(MLString.ml_string(2283, "La date inscrite dans la cellule ") & RetLettreSelonChiffre(i + 1).ToString & indLigneExcel.ToString & MLString.ml_string(2284, " du fichier excel est invalide. Voulez-vous continuer la validation du fichier?"), MsgBoxStyle.YesNo, "Vehicle Fleet Manager").ToString()
                            Select Case Reponse
                                Case MsgBoxResult.No.ToString
                                    GoTo reprFTV
                                Case MsgBoxResult.Cancel.ToString
                                    GoTo reprFTV
                            End Select
                        End If
                    End If
                End If
                'verifie que le contenu est numerique
                If (RetLettreSelonChiffre((i + 1)) = "S" Or RetLettreSelonChiffre((i + 1)) = "U" Or RetLettreSelonChiffre((i + 1)) = "AL") Then
                    ' S, U and AL are indices 18, 20 and 37: veOdoAchat, veCoutAchat and the
                    ' odometer reading. A blank cell is changed to "0" before the IsNumeric test,
                    ' so empty cells never raise this message. The change stays in this pass's
                    ' array only.
                    If LignePasEntree(i) = "" Then LignePasEntree(i) = "0"
                    If Not IsNumeric(LignePasEntree(i)) Or LignePasEntree(i) = "err" Then
                        IdExisteDeja = True
                        Reponse = MsgBox(MLString.ml_string(2288, "La valeur inscrite dans la cellule ") & RetLettreSelonChiffre(i + 1).ToString & indLigneExcel.ToString & MLString.ml_string(2289, " du fichier excel doit être numérique. Voulez-vous continuer la validation du fichier?"), MsgBoxStyle.YesNo, "Vehicle Fleet Manager").ToString()
                        Select Case Reponse
                            Case MsgBoxResult.No.ToString
                                GoTo reprFTV
                            Case MsgBoxResult.Cancel.ToString
                                GoTo reprFTV
                        End Select
                    End If
                End If
            Next

            'si le fournisseur, le type de vehicule, le groupe de vehicule, le departement, le conducteur n'existe pas, envoi un message d'erreur
            'fournisseur
            If CheckApos(LignePasEntree(19)) <> "" Then
                ' Reference cells are checked in turn: supplier at index 19, vehicle type 6, fuel
                ' 7, vehicle group 9, department 10 and driver 12. A non-empty value must match at
                ' least one row of its table by exact equality, counted through RetUneValeurDBase;
                ' a count of 0 flags the row. Empty cells pass and are later stored as 0.
                If RetUneValeurDBase("COUNT(foNoSeq)", "Fournisseurs", "WHERE foNom = '" & CheckApos(LignePasEntree(19)) & "'", "INT", False) = 0 Then
                    IdExisteDeja = True
                    Reponse = MsgBox(MLString.ml_string(2568, "Le fournisseur inscrit (") & CheckApos(LignePasEntree(19)) & MLString.ml_string(2569, ") dans la cellule ") & RetLettreSelonChiffre(20).ToString & indLigneExcel.ToString & MLString.ml_string(2282, " du fichier excel est introuvable dans la base de données. Voulez-vous continuer la validation du fichier?"), MsgBoxStyle.YesNo, "Vehicle Fleet Manager").ToString()
                    Select Case Reponse
                        Case MsgBoxResult.No.ToString
                            GoTo reprFTV
                        Case MsgBoxResult.Cancel.ToString
                            GoTo reprFTV
                    End Select
                End If
            End If

            'type de vehicule
            If CheckApos(LignePasEntree(6)) <> "" Then
                If RetUneValeurDBase("COUNT(stvNoSeq)", "SF_TypeVehicule", "WHERE STVDESCRIPTION = '" & CheckApos(LignePasEntree(6)) & "'", "INT", False) = 0 Then
                    IdExisteDeja = True
                    Reponse = MsgBox(MLString.ml_string(2570, "Le type de véhicule (") & CheckApos(LignePasEntree(6)) & MLString.ml_string(2571, ") inscrit dans la cellule ") & RetLettreSelonChiffre(7).ToString & indLigneExcel.ToString & MLString.ml_string(2282, " du fichier excel est introuvable dans la base de données. Voulez-vous continuer la validation du fichier?"), MsgBoxStyle.YesNo, "Vehicle Fleet Manager").ToString()
                    Select Case Reponse
                        Case MsgBoxResult.No.ToString
                            GoTo reprFTV
                        Case MsgBoxResult.Cancel.ToString
                            GoTo reprFTV
                    End Select
                End If
            End If
            'type carburant
            If CheckApos(LignePasEntree(7)) <> "" Then
                If RetUneValeurDBase("COUNT(SCADESCRIPTION)", "SF_Carburant", "WHERE SCADESCRIPTION = '" & CheckApos(LignePasEntree(7)) & "'", "INT", False) = 0 Then
                    IdExisteDeja = True
                    Reponse = MsgBox(MLString.ml_string(2572, "Le type de carburant (") & CheckApos(LignePasEntree(7)) & MLString.ml_string(2571, ") inscrit dans la cellule ") & RetLettreSelonChiffre(8).ToString & indLigneExcel.ToString & MLString.ml_string(2282, " du fichier excel est introuvable dans la base de données. Voulez-vous continuer la validation du fichier?"), MsgBoxStyle.YesNo, "Vehicle Fleet Manager").ToString()
                    Select Case Reponse
                        Case MsgBoxResult.No.ToString
                            GoTo reprFTV
                        Case MsgBoxResult.Cancel.ToString
                            GoTo reprFTV
                    End Select
                End If
            End If
            'lecture odometre
            If CheckApos(LignePasEntree(8)) = "" Or Not (UCase(CheckApos(LignePasEntree(8))) = UCase("KM")) And Not (UCase(CheckApos(LignePasEntree(8))) = "MILES") And Not (UCase(CheckApos(LignePasEntree(8))) = "HRS") And Not (UCase(CheckApos(LignePasEntree(8))) = "MILAS") And Not (UCase(CheckApos(LignePasEntree(8))) = "MILLAS") Then
                ' The unit cell (index 8) is never reported. Any value other than KM, MILES, HRS,
                ' MILAS or MILLAS, compared case-insensitively, is silently replaced with "Km".
                ' The import pass re-reads the cell and maps it again independently, so this
                ' replacement does not reach the database.
                LignePasEntree(8) = "Km"
            End If
            'groupe de vehicule
            If CheckApos(LignePasEntree(9)) <> "" Then
                ' The vehicle group is matched on gvCode, the same column the import pass's
                ' sub-select filters on.
                If RetUneValeurDBase("COUNT(gvCode)", "GroupeVehicules", "WHERE gvCode = '" & CheckApos(LignePasEntree(9)) & "'", "INT", False) = 0 Then
                    IdExisteDeja = True
                    Reponse = MsgBox(MLString.ml_string(2573, "Le groupe de véhicule (") & CheckApos(LignePasEntree(9)) & MLString.ml_string(2571, ") inscrit dans la cellule ") & RetLettreSelonChiffre(10).ToString & indLigneExcel.ToString & MLString.ml_string(2282, " du fichier excel est introuvable dans la base de données. Voulez-vous continuer la validation du fichier?"), MsgBoxStyle.YesNo, "Vehicle Fleet Manager").ToString()
                    Select Case Reponse
                        Case MsgBoxResult.No.ToString
                            GoTo reprFTV
                        Case MsgBoxResult.Cancel.ToString
                            GoTo reprFTV
                    End Select
                End If
            End If
            'departement
            If CheckApos(LignePasEntree(10)) <> "" Then
                If RetUneValeurDBase("COUNT(sdeDescription)", "SF_Departement", "WHERE sdeDescription = '" & CheckApos(LignePasEntree(10)) & "'", "INT", False) = 0 Then
                    IdExisteDeja = True
                    Reponse = MsgBox(MLString.ml_string(2574, "Le département (") & CheckApos(LignePasEntree(10)) & MLString.ml_string(2571, ") inscrit dans la cellule ") & RetLettreSelonChiffre(11).ToString & indLigneExcel.ToString & MLString.ml_string(2282, " du fichier excel est introuvable dans la base de données. Voulez-vous continuer la validation du fichier?"), MsgBoxStyle.YesNo, "Vehicle Fleet Manager").ToString()
                    Select Case Reponse
                        Case MsgBoxResult.No.ToString
                            GoTo reprFTV
                        Case MsgBoxResult.Cancel.ToString
                            GoTo reprFTV
                    End Select
                End If
            End If
            'conducteur
            If CheckApos(LignePasEntree(12)) <> "" Then
                ' Drivers are matched on coNumero, so the sheet must carry the driver's number
                ' rather than a name. The import pass looks up coNoSeq with the same filter.
                If RetUneValeurDBase("COUNT(coNoSeq)", "Conducteurs", "WHERE coNumero = '" & CheckApos(LignePasEntree(12)) & "'", "INT", False) = 0 Then
                    IdExisteDeja = True
                    Reponse = MsgBox(MLString.ml_string(2575, "Le numéro de conducteur (") & CheckApos(LignePasEntree(12)) & MLString.ml_string(2571, ") inscrit dans la cellule ") & RetLettreSelonChiffre(13).ToString & indLigneExcel.ToString & MLString.ml_string(2282, " du fichier excel est introuvable dans la base de données. Voulez-vous continuer la validation du fichier?"), MsgBoxStyle.YesNo, "Vehicle Fleet Manager").ToString()
                    Select Case Reponse
                        Case MsgBoxResult.No.ToString
                            GoTo reprFTV
                        Case MsgBoxResult.Cancel.ToString
                            GoTo reprFTV
                    End Select
                End If
            End If

        End While

    ' Reached both when the guard finds the end of the data and when the user answers No. The
    ' reader is closed and the row counter reset to 2, so the import pass reports the same row
    ' numbers as validation did.
    reprFTV:
        ReaderLecture.Close()
        indLigneExcel = 2
        ' A single flagged cell anywhere blocks the whole import, including the valid rows. The
        ' button stays enabled so the sheet can be corrected and validated again.
        If IdExisteDeja = False Then

            ' The sheet is re-read from the top with the same two skipped rows and the same end
            ' guard, so both passes cover the same rows. Because no label follows here, the guard
            ' uses Exit While instead of GoTo.
            Call LectureFBReader(ReaderLecture, "SELECT * FROM [" & ComboBoxTables.Text & "]", oconConnexion)
            ReaderLecture.Read()
            ReaderLecture.Read()
            While ReaderLecture.Read = True

                TypeOf_i = ReaderLecture.GetFieldType(0).ToString

                If TypeOf_i = "System.String" Then
                    If ReaderLecture.GetValue(0) Is DBNull.Value Then
                        Exit While
                    Else
                        If ReaderLecture.GetString(0) = "" Then
                            Exit While
                        End If
                    End If
                Else
                    If TypeOf_i = "System.Double" Then
                        If ReaderLecture.GetValue(0) Is DBNull.Value Then
                            Exit While
                        Else
                            If ReaderLecture.GetValue(0) = 0 Then
                                Exit While
                            End If
                        End If
                    End If
                End If

                indLigneExcel = indLigneExcel + 1
                For i = 0 To 37
                    If ReaderLecture.GetValue(i) Is DBNull.Value Then
                        LignePasEntree(i) = ""
                        TypeOfValue = ReaderLecture.GetFieldType(i).ToString
                        If TypeOfValue = "System.String" Then
                            LignePasEntree(i) = ""
                        ElseIf TypeOfValue = "System.Double" Then
                            LignePasEntree(i) = ""
                        ElseIf TypeOfValue = "System.DateTime" Then
                            LignePasEntree(i) = ""
                        Else
                            LignePasEntree(i) = ""
                        End If
                    Else
                        TypeOfValue = ReaderLecture.GetFieldType(i).ToString

                        If TypeOfValue = "System.String" Then
                            LignePasEntree(i) = ReaderLecture.GetString(i)
                        ElseIf TypeOfValue = "System.Double" Then
                            LignePasEntree(i) = CStr(ReaderLecture.GetValue(i))
                        ElseIf TypeOfValue = "System.DateTime" Then
                            LignePasEntree(i) = CStr(ReaderLecture.GetDateTime(i))
                        Else
                            LignePasEntree(i) = ReaderLecture.GetValue(i)
                        End If
                    End If
                Next
                'selon les checks, si la date ou toute autre st invalide
                For i = 0 To 37
                    'date inscrite au format db
                    If (RetLettreSelonChiffre((i + 1)) = "O" Or RetLettreSelonChiffre((i + 1)) = "R" Or RetLettreSelonChiffre((i + 1)) = "V" Or RetLettreSelonChiffre((i + 1)) = "AA" Or RetLettreSelonChiffre((i + 1)) = "AB" Or RetLettreSelonChiffre((i + 1)) = "AE" Or RetLettreSelonChiffre((i + 1)) = "AF" Or RetLettreSelonChiffre((i + 1)) = "AH" Or RetLettreSelonChiffre((i + 1)) = "AI" Or RetLettreSelonChiffre((i + 1)) = "AK") Then
                        'convertit la date au format db
                        If LignePasEntree(i) <> "" Then
                            ' Date positions go through FormatDateDBase with "d". An empty date
                            ' becomes the unquoted SQL literal NULL, which the quoting loop below
                            ' leaves alone because the position is no longer empty.
                            LigneATraiter(i) = FormatDateDBase(LignePasEntree(i), "d")
                        Else
                            LigneATraiter(i) = "NULL"
                        End If
                    End If
                    If (RetLettreSelonChiffre((i + 1)) = "S" Or RetLettreSelonChiffre((i + 1)) = "U" Or RetLettreSelonChiffre((i + 1)) = "AM") Then
                        ' Indices 18 and 20 get the raw cell text through FormatValMoneyDBase.
                        ' That text can be empty here, because the "0" substitution happened only
                        ' in the validation pass's array.
                        LigneATraiter(i) = FormatValMoneyDBase(LignePasEntree(i))
                    End If
                Next

                'si fournisseur vide, mettre 0 sinon aller chercher no seq
                If CheckApos(LignePasEntree(19)) = "" Then
                    ' Each reference position becomes 0 when its cell is empty. Otherwise it
                    ' becomes a scalar sub-select that the database resolves during the insert,
                    ' with MAX choosing the highest sequence when several rows share the name.
                    ' Example: supplier ABC becomes (SELECT MAX(foNoSeq) FROM Fournisseurs WHERE
                    ' foNom = 'ABC').
                    LigneATraiter(19) = "0"
                Else
                    LigneATraiter(19) = "(SELECT MAX(foNoSeq) FROM Fournisseurs WHERE foNom = '" & CheckApos(LignePasEntree(19)) & "')"
                End If
                'si type de vehicule vide, mettre 0 sinon aller chercher no seq
                If CheckApos(LignePasEntree(6)) = "" Then
                    LigneATraiter(6) = "0"
                Else
                    LigneATraiter(6) = "(SELECT MAX(stvNoSeq) FROM SF_TypeVehicule WHERE STVDESCRIPTION = '" & CheckApos(LignePasEntree(6)) & "')"
                End If
                'si type de carburant vide, mettre 0 sinon aller chercher no seq
                If CheckApos(LignePasEntree(7)) = "" Then
                    LigneATraiter(7) = "0"
                Else
                    LigneATraiter(7) = "(SELECT MAX(scaNoSeq) FROM SF_Carburant WHERE SCADESCRIPTION = '" & CheckApos(LignePasEntree(7)) & "')"
                End If
                'si lecture odometre vide, mettre KM par defaut
                If CheckApos(LignePasEntree(8)) = "" Or UCase(CheckApos(LignePasEntree(8))) = "KM" Then
                    ' Unit codes: empty or KM gives 1; MILES, MILAS or MILLAS gives 2; HRS, HRES
                    ' or HORAS gives 3; anything else falls back to 1. Example: a cell "Hres" is
                    ' uppercased to HRES and stored as 3, even though validation would have
                    ' replaced it with Km in its own copy.
                    LigneATraiter(8) = "1"
                ElseIf UCase(CheckApos(LignePasEntree(8))) = "MILES" Or UCase(CheckApos(LignePasEntree(8))) = "MILAS" Or UCase(CheckApos(LignePasEntree(8))) = "MILLAS" Then
                    LigneATraiter(8) = "2"
                ElseIf UCase(CheckApos(LignePasEntree(8))) = "HRS" Or UCase(CheckApos(LignePasEntree(8))) = "HRES" Or UCase(CheckApos(LignePasEntree(8))) = "HORAS" Then
                    LigneATraiter(8) = "3"
                Else
                    LigneATraiter(8) = "1"
                End If
                'si groupe de vehicule vide, mettre 0 sinon aller chercher no seq
                If CheckApos(LignePasEntree(9)) = "" Then
                    LigneATraiter(9) = "0"
                Else
                    LigneATraiter(9) = "(SELECT MAX(gvNoSeq) FROM GroupeVehicules WHERE gvCode = '" & CheckApos(LignePasEntree(9)) & "')"
                End If
                'si departement vide, mettre 0 sinon aller chercher no seq
                If CheckApos(LignePasEntree(10)) = "" Then
                    LigneATraiter(10) = "0"
                Else
                    LigneATraiter(10) = "(SELECT MAX(sdeNoSeq) FROM SF_Departement WHERE sdeDescription = '" & CheckApos(LignePasEntree(10)) & "')"
                End If
                'si conducteur vide, mettre 0 sinon aller chercher no seq
                If CheckApos(LignePasEntree(12)) = "" Then
                    LigneATraiter(12) = "0"
                Else
                    LigneATraiter(12) = "(SELECT MAX(coNoSeq) FROM Conducteurs WHERE coNumero = '" & CheckApos(LignePasEntree(12)) & "')"
                End If

                For i = 0 To 37
                    ' Positions 6 to 10, 12 and 19 are excluded because they already hold numbers
                    ' or sub-selects. Every other position still empty after the date and number
                    ' steps is wrapped in single quotes. Example: a colour cell blue becomes
                    ' 'blue' and an empty note becomes ''. Formatted dates, NULL and numbers are
                    ' kept because they are not empty.
                    If Not (i = 7) And Not (i = 8) And Not (i = 9) And Not (i = 10) And Not (i = 6) And Not (i = 12) And Not (i = 19) AndAlso (Not (RetLettreSelonChiffre((i + 1)) = "S") Or Not (RetLettreSelonChiffre((i + 1)) = "U") Or Not (RetLettreSelonChiffre((i + 1)) = "AM")) Then
                        If LigneATraiter(i) = "" Then
                            LigneATraiter(i) = "'" & CheckApos(LignePasEntree(i)) & "'"
                        End If
                    End If
                Next

                ' The VALUES list matches the column list position for position, from index 0 to
                ' index 35, with the expressions concatenated straight into the SQL text. Indices
                ' 36 and 37 are not part of this insert and go to the odometer row below. Adding a
                ' column to one list means shifting the other to keep them aligned.
                sReqInsert = "INSERT INTO Vehicules (veNumero2, veFabricant, veModele, veAnneeFabrication, veCouleur, veNoSerie, veNoSF_TypeVehicule, veNoSF_Carburant, veLectureOdometreEn,  veNoGroupeVehicules, veNoSF_Departement, veNote, veNoConducteurs, veImmatriculation, veImmatrDateRenouvellement, veUSER1, veUSER2, veDateAchat, veOdoAchat,veNoFournisseur, veCoutAchat, veDateFinGarantie, veNoteAchat,  veAssureur, veCIEAssurance, veRefAssurance, veDateAssurance, veDateExpireAssurance,veNoteAssurance, veVisiteTechnique, veDateVisiteTechnique, veDateExpireVisiteTechnique, vePermisRef,vePermisDate, vePermisExpire, vePermisNote)  VALUES(" & LigneATraiter(0) & "," & LigneATraiter(1) & "," & LigneATraiter(2) & "," & LigneATraiter(3) & "," & LigneATraiter(4) & "," & LigneATraiter(5) & "," & LigneATraiter(6) & "," & LigneATraiter(7) & "," & LigneATraiter(8) & "," & LigneATraiter(9) & "," & LigneATraiter(10) & "," & LigneATraiter(11) & "," & LigneATraiter(12) & "," & LigneATraiter(13) & "," & LigneATraiter(14) & "," & LigneATraiter(15) & "," & LigneATraiter(16) & "," & LigneATraiter(17) & "," & LigneATraiter(18) & "," & LigneATraiter(19) & "," & LigneATraiter(20) & "," & LigneATraiter(21) & "," & LigneATraiter(22) & "," & LigneATraiter(23) & "," & LigneATraiter(24) & "," & LigneATraiter(25) & "," & LigneATraiter(26) & "," & LigneATraiter(27) & "," & LigneATraiter(28) & "," & LigneATraiter(29) & "," & LigneATraiter(30) & "," & LigneATraiter(31) & "," & LigneATraiter(32) & "," & LigneATraiter(33) & "," & LigneATraiter(34) & "," & LigneATraiter(35) & ")"
                ExecuteQuery(sReqInsert)

                'si on a une date de lecture odo 
                If Not LigneATraiter(36) = "NULL" And Not LigneATraiter(37) = "''" Then
                    'va chercher le id du vehicule
                    derNoID = RetUneValeurDBase("MAX(veNoSeq)", "Vehicules", "", "INT", False)
                    ' A reading is written only when the date at index 36 is not NULL and index 37
                    ' is not the empty quoted literal ''. Index 37 reaches here quoted by the loop
                    ' above. The vehicle is taken as the highest veNoSeq after the insert, so this
                    ' pairing holds as long as the row just inserted carries the highest sequence.
                    sReqInsert = "INSERT INTO ReleveOdometre (roDate, roOdometre, roNoVehicule, roProv) " & _
                    "VALUES(" & LigneATraiter(36) & ", " & LigneATraiter(37) & ", " & derNoID.ToString & ", 'VE')"
                    ExecuteQuery(sReqInsert)
                End If


                ' Both arrays are cleared before the next row. The quoting loop fills only
                ' positions that are still empty, so values left over from this row would
                ' otherwise be inserted again for the next one.
                For i = 0 To 37
                    LignePasEntree(i) = ""
                    LigneATraiter(i) = ""
                Next

                ' Counts vehicle rows only; odometer rows are not included in the final message.
                indEnregistrementEnvoye = indEnregistrementEnvoye + 1
            End While


            ReaderLecture.Close()
            oconConnexion.Close()

            MsgBox(indEnregistrementEnvoye.ToString & MLString.ml_string(2292, " enregistrements ont été importés avec succès! "), MsgBoxStyle.OkOnly, "Vehicle Fleet Manager").ToString()
            ' Disabled after a completed import so a second click cannot insert the same rows
            ' again. Choosing a file again re-enables the button.
            Button2.Enabled = False
        Else
            ' Validation failed: nothing was inserted, the connection is closed, and no summary is
            ' shown beyond the questions already asked.
            oconConnexion.Close()
        End If

    End Sub

    ''' <summary>
    ''' Load handler with an empty body. The form does nothing until a file is chosen.
    ''' </summary>
    Private Sub Frm_ImportExcelCustom_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load


    End Sub

    ''' <summary>
    ''' Driver import using the same two-pass scheme as the vehicle import, applied to the 26
    ''' columns from zero-based index 38 to 63. Validation adds a department lookup to the date and
    ''' numeric checks, and each accepted row becomes one Conducteurs row.
    ''' </summary>
    Private Sub btnImportEmpl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportEmpl.Click

        Dim ReaderLecture As OleDbDataReader = Nothing
        Dim DBNReader As OleDbDataReader = Nothing
        Dim oleReader As OleDbDataReader = Nothing
        Dim oconConnexion As OleDbConnection
        Dim TypeOf_i As String
        Dim TypeOfValue As String
        Dim Reponse As String
        Dim i As Integer

        Dim indLigneExcel As Integer
        Dim indEnregistrementEnvoye As Integer
        Dim IdExisteDeja As Boolean
        ' Column offset for the driver block. Every index below is offset plus a relative
        ' position, so the block starts at index 38, the 39th sheet column (AM).
        Dim indDecalageColonnes As Integer
        indLigneExcel = 2
        indEnregistrementEnvoye = 0
        IdExisteDeja = False
        ' The arrays are sized 0 to 150 and addressed by absolute column index, so only entries
        ' 38..63 are used by this handler.
        Dim LignePasEntree(0 To 150) As String
        Dim LigneATraiter(0 To 150) As String
        Dim sReqInsert As String

        indDecalageColonnes = 38

        oconConnexion = New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & sNomFichierExcel & ";Extended Properties=Excel 8.0")

        Try
            oconConnexion.Open()

        Catch ex As Exception
            MsgBox(MLString.ml_string(2271, "Le fichier excel n'a pas pu être ouvert. S'il est ouvert en mode exclusif, fermez-le et réessayez."), MsgBoxStyle.OkOnly, "Vehicle Fleet Manager").ToString()
            Exit Sub
        End Try
        'VERIFICATIONS SI LA FEUILLE EXCEL EST VALIDE
        Call LectureFBReader(ReaderLecture, "SELECT * FROM [" & ComboBoxTables.Text & "]", oconConnexion)
        ReaderLecture.Read()
        ReaderLecture.Read()
        While ReaderLecture.Read = True

            ' The end guard tests the first column of this block (index 38, coNumero in the
            ' insert) instead of column 0. Each block on the sheet can therefore end at a
            ' different row.
            TypeOf_i = ReaderLecture.GetFieldType(indDecalageColonnes).ToString

            If TypeOf_i = "System.String" Then
                If ReaderLecture.GetValue(indDecalageColonnes) Is DBNull.Value Then
                    GoTo reprFTV
                Else
                    If ReaderLecture.GetString(indDecalageColonnes) = "" Then
                        GoTo reprFTV
                    End If
                End If
            Else
                If TypeOf_i = "System.Double" Then
                    If ReaderLecture.GetValue(indDecalageColonnes) Is DBNull.Value Then
                        GoTo reprFTV
                    Else
                        If ReaderLecture.GetValue(indDecalageColonnes) = 0 Then
                            GoTo reprFTV
                        End If
                    End If
                End If
            End If

            indLigneExcel = indLigneExcel + 1
            ' Cells 38..63 are read into the arrays at their absolute indices, using the same
            ' type-based text conversion as the vehicle import.
            For i = 0 + indDecalageColonnes To 25 + indDecalageColonnes
                If ReaderLecture.GetValue(i) Is DBNull.Value Then
                    LignePasEntree(i) = ""
                    TypeOfValue = ReaderLecture.GetFieldType(i).ToString
                    If TypeOfValue = "System.String" Then
                        LignePasEntree(i) = ""
                    ElseIf TypeOfValue = "System.Double" Then
                        LignePasEntree(i) = ""
                    ElseIf TypeOfValue = "System.DateTime" Then
                        LignePasEntree(i) = ""
                    Else
                        LignePasEntree(i) = ""
                    End If
                Else
                    TypeOfValue = ReaderLecture.GetFieldType(i).ToString

                    If TypeOfValue = "System.String" Then
                        LignePasEntree(i) = ReaderLecture.GetString(i)
                    ElseIf TypeOfValue = "System.Double" Then
                        LignePasEntree(i) = CStr(ReaderLecture.GetValue(i))
                    ElseIf TypeOfValue = "System.DateTime" Then
                        LignePasEntree(i) = CStr(ReaderLecture.GetDateTime(i))
                    Else
                        LignePasEntree(i) = ReaderLecture.GetValue(i)
                    End If
                End If
            Next
            'selon les checks, si la date ou toute autre st invalide
            For i = 0 + indDecalageColonnes To 25 + indDecalageColonnes
                ' AS, AT, AW and AY are indices 44, 45, 48 and 50, that is offset + 6, 7, 10 and
                ' 12. In the INSERT these map to CODATENAISSANCE, CODATEEMBAUCHE,
                ' CODATEEXPIREPERMIS and CODATEEXPIREEXAMENSANTE.
                If (RetLettreSelonChiffre((i + 1)) = "AS" Or RetLettreSelonChiffre((i + 1)) = "AT" Or RetLettreSelonChiffre((i + 1)) = "AW" Or RetLettreSelonChiffre((i + 1)) = "AY") Then
                    'verifie que la date est valide
                    If CheckApos(LignePasEntree(i)) <> "" Then
                        If Not IsDate(LignePasEntree(i)) Or LignePasEntree(i) = "err" Then
                            IdExisteDeja = True
                            Reponse = MsgBox(MLString.ml_string(2283, "La date inscrite dans la cellule ") & RetLettreSelonChiffre(i + 1).ToString & indLigneExcel.ToString & MLString.ml_string(2284, " du fichier excel est invalide. Voulez-vous continuer la validation du fichier?"), MsgBoxStyle.YesNo, "Vehicle Fleet Manager").ToString()
                            Select Case Reponse
                                Case MsgBoxResult.No.ToString
                                    GoTo reprFTV
                                Case MsgBoxResult.Cancel.ToString
                                    GoTo reprFTV
                            End Select
                        End If
                    End If
                End If
                'verifie que le contenu est numerique
                If (RetLettreSelonChiffre((i + 1)) = "AU" Or RetLettreSelonChiffre((i + 1)) = "AN" Or RetLettreSelonChiffre((i + 1)) = "AO") Then
                    ' AU, AN and AO are indices 46, 39 and 40 (offset + 8, 1 and 2), which map to
                    ' COSALCOUTANT, COISCONDUCTEUR and coIsTechnicien. Blanks become "0" before
                    ' the IsNumeric test.
                    If LignePasEntree(i) = "" Then LignePasEntree(i) = "0"
                    If Not IsNumeric(LignePasEntree(i)) Or LignePasEntree(i) = "err" Then
                        IdExisteDeja = True
                        Reponse = MsgBox(MLString.ml_string(2288, "La valeur inscrite dans la cellule ") & RetLettreSelonChiffre(i + 1).ToString & indLigneExcel.ToString & MLString.ml_string(2289, " du fichier excel doit être numérique. Voulez-vous continuer la validation du fichier?"), MsgBoxStyle.YesNo, "Vehicle Fleet Manager").ToString()
                        Select Case Reponse
                            Case MsgBoxResult.No.ToString
                                GoTo reprFTV
                            Case MsgBoxResult.Cancel.ToString
                                GoTo reprFTV
                        End Select
                    End If
                End If
            Next
            'verifie si le departement existe
            If CheckApos(LignePasEntree(indDecalageColonnes + 3)) <> "" Then
                ' The department at offset + 3 (index 41) must match an SF_Departement
                ' description. The message names the cell with number 42, the one-based column,
                ' followed by the row counter.
                If RetUneValeurDBase("COUNT(sdeDescription)", "SF_Departement", "WHERE sdeDescription = '" & CheckApos(LignePasEntree(indDecalageColonnes + 3)) & "'", "INT", False) = 0 Then
                    IdExisteDeja = True
                    Reponse = MsgBox(MLString.ml_string(2574, "Le département (") & CheckApos(LignePasEntree(indDecalageColonnes + 3)) & MLString.ml_string(2571, ") inscrit dans la cellule ") & RetLettreSelonChiffre(indDecalageColonnes + 3 + 1).ToString & indLigneExcel.ToString & MLString.ml_string(2282, " du fichier excel est introuvable dans la base de données. Voulez-vous continuer la validation du fichier?"), MsgBoxStyle.YesNo, "Vehicle Fleet Manager").ToString()
                    Select Case Reponse
                        Case MsgBoxResult.No.ToString
                            GoTo reprFTV
                        Case MsgBoxResult.Cancel.ToString
                            GoTo reprFTV
                    End Select
                End If
            End If
        End While

    ' Same join point as in the vehicle import. The end of data and a No answer both arrive here,
    ' and the reader is closed before the optional second pass.
    reprFTV:
        ReaderLecture.Close()
        indLigneExcel = 2
        If IdExisteDeja = False Then

            ' The second read repeats the two skipped rows and the guard on index 38, so it covers
            ' exactly the rows that were validated.
            Call LectureFBReader(ReaderLecture, "SELECT * FROM [" & ComboBoxTables.Text & "]", oconConnexion)
            ReaderLecture.Read()
            ReaderLecture.Read()
            While ReaderLecture.Read = True

                TypeOf_i = ReaderLecture.GetFieldType(indDecalageColonnes).ToString

                If TypeOf_i = "System.String" Then
                    If ReaderLecture.GetValue(indDecalageColonnes) Is DBNull.Value Then
                        Exit While
                    Else
                        If ReaderLecture.GetString(indDecalageColonnes) = "" Then
                            Exit While
                        End If
                    End If
                Else
                    If TypeOf_i = "System.Double" Then
                        If ReaderLecture.GetValue(indDecalageColonnes) Is DBNull.Value Then
                            Exit While
                        Else
                            If ReaderLecture.GetValue(indDecalageColonnes) = 0 Then
                                Exit While
                            End If
                        End If
                    End If
                End If

                indLigneExcel = indLigneExcel + 1
                For i = 0 + indDecalageColonnes To 25 + indDecalageColonnes
                    If ReaderLecture.GetValue(i) Is DBNull.Value Then
                        LignePasEntree(i) = ""
                        TypeOfValue = ReaderLecture.GetFieldType(i).ToString
                        If TypeOfValue = "System.String" Then
                            LignePasEntree(i) = ""
                        ElseIf TypeOfValue = "System.Double" Then
                            LignePasEntree(i) = ""
                        ElseIf TypeOfValue = "System.DateTime" Then
                            LignePasEntree(i) = ""
                        Else
                            LignePasEntree(i) = ""
                        End If
                    Else
                        TypeOfValue = ReaderLecture.GetFieldType(i).ToString

                        If TypeOfValue = "System.String" Then
                            LignePasEntree(i) = ReaderLecture.GetString(i)
                        ElseIf TypeOfValue = "System.Double" Then
                            LignePasEntree(i) = CStr(ReaderLecture.GetValue(i))
                        ElseIf TypeOfValue = "System.DateTime" Then
                            LignePasEntree(i) = CStr(ReaderLecture.GetDateTime(i))
                        Else
                            LignePasEntree(i) = ReaderLecture.GetValue(i)
                        End If
                    End If
                Next
                'selon les checks, si la date ou toute autre st invalide
                For i = 0 + indDecalageColonnes To 25 + indDecalageColonnes
                    'date inscrite au format db
                    If (RetLettreSelonChiffre((i + 1)) = "AS" Or RetLettreSelonChiffre((i + 1)) = "AT" Or RetLettreSelonChiffre((i + 1)) = "AW" Or RetLettreSelonChiffre((i + 1)) = "AY") Then
                        'convertit la date au format db
                        If LignePasEntree(i) <> "" Then
                            ' Date cells are formatted for the database; an empty one becomes
                            ' NULL.
                            LigneATraiter(i) = FormatDateDBase(LignePasEntree(i), "d")
                        Else
                            LigneATraiter(i) = "NULL"
                        End If
                    End If
                    If (RetLettreSelonChiffre((i + 1)) = "AU" Or RetLettreSelonChiffre((i + 1)) = "AN" Or RetLettreSelonChiffre((i + 1)) = "AO") Then
                        ' The flag and salary positions go through FormatValMoneyDBase first. The
                        ' flags may then be overwritten just below.
                        LigneATraiter(i) = FormatValMoneyDBase(LignePasEntree(i))
                    End If
                Next
                'checkbox conducteur
                If Val(LignePasEntree(indDecalageColonnes + 1)) > 0 Then
                    ' Any flag whose Val is above 0 is stored as "1". Example: 2 or 0.5 both
                    ' become 1. Val stops at the first character it cannot read, so "0,5" gives 0
                    ' and keeps the formatted value from above.
                    LigneATraiter(indDecalageColonnes + 1) = "1"
                End If
                'checkbox technicien
                If Val(LignePasEntree(indDecalageColonnes + 2)) > 0 Then
                    LigneATraiter(indDecalageColonnes + 2) = "1"
                End If
                'si departement vide, mettre 0 sinon aller chercher no seq
                If CheckApos(LignePasEntree(indDecalageColonnes + 3)) = "" Then
                    LigneATraiter(indDecalageColonnes + 3) = "0"
                Else
                    ' An empty department becomes 0; otherwise the department is resolved at
                    ' insert time to the highest sdeNoSeq with that description.
                    LigneATraiter(indDecalageColonnes + 3) = "(SELECT MAX(sdeNoSeq) FROM SF_Departement WHERE sdeDescription = '" & CheckApos(LignePasEntree(indDecalageColonnes + 3)) & "')"
                End If

                For i = 0 + indDecalageColonnes To 25 + indDecalageColonnes
                    ' Only the department position is skipped. Any other position still empty
                    ' after the steps above is sent as quoted text, while dates, NULL and numbers
                    ' are already filled and stay as they are.
                    If Not (i = indDecalageColonnes + 3) AndAlso (Not (RetLettreSelonChiffre((i + 1)) = "AU") Or Not (RetLettreSelonChiffre((i + 1)) = "AN") Or Not (RetLettreSelonChiffre((i + 1)) = "AO")) Then
                        If LigneATraiter(i) = "" Then
                            LigneATraiter(i) = "'" & CheckApos(LignePasEntree(i)) & "'"
                        End If
                    End If
                Next

                ' coInactif is always inserted as the literal 0. The 26 values that follow map in
                ' order to indices 38..63, so the sheet's column order must match the column list
                ' exactly.
                sReqInsert = "INSERT INTO Conducteurs (coInactif, coNumero, COISCONDUCTEUR, coIsTechnicien, CONOSF_DEPARTEMENT,COPRENOM, coNom, CODATENAISSANCE, CODATEEMBAUCHE, COSALCOUTANT, CONOPERMIS, CODATEEXPIREPERMIS, COREFEXAMENSANTE, CODATEEXPIREEXAMENSANTE, COCERTIFICATION, CONOTE, COADRESSE, COVILLE, COETATPROVINCE, COCODEPOSTAL, COPAYS, COTEL1, CODESCRTEL1, COTEL2, CODESCRTEL2, COEMAIL, COINFOCONTACTURGENCE)  VALUES(" & _
                "0, " & _
                LigneATraiter(0 + indDecalageColonnes) & "," & LigneATraiter(1 + indDecalageColonnes) & "," & LigneATraiter(2 + indDecalageColonnes) & "," & LigneATraiter(3 + indDecalageColonnes) & "," & LigneATraiter(4 + indDecalageColonnes) & "," & LigneATraiter(5 + indDecalageColonnes) & "," & LigneATraiter(6 + indDecalageColonnes) & "," & LigneATraiter(7 + indDecalageColonnes) & "," & LigneATraiter(8 + indDecalageColonnes) & "," & LigneATraiter(9 + indDecalageColonnes) & "," & LigneATraiter(10 + indDecalageColonnes) & "," & LigneATraiter(11 + indDecalageColonnes) & "," & LigneATraiter(12 + indDecalageColonnes) & "," & LigneATraiter(13 + indDecalageColonnes) & "," & LigneATraiter(14 + indDecalageColonnes) & "," & LigneATraiter(15 + indDecalageColonnes) & "," & LigneATraiter(16 + indDecalageColonnes) & "," & LigneATraiter(17 + indDecalageColonnes) & "," & LigneATraiter(18 + indDecalageColonnes) & "," & LigneATraiter(19 + indDecalageColonnes) & "," & LigneATraiter(20 + indDecalageColonnes) & "," & LigneATraiter(21 + indDecalageColonnes) & "," & LigneATraiter(22 + indDecalageColonnes) & "," & LigneATraiter(23 + indDecalageColonnes) & "," & LigneATraiter(24 + indDecalageColonnes) & "," & LigneATraiter(25 + indDecalageColonnes) & ")"
                ExecuteQuery(sReqInsert)

                ' Clearing is required for the same reason as in the vehicle import: the quoting
                ' loop fills only empty positions.
                For i = 0 + indDecalageColonnes To 25 + indDecalageColonnes
                    LignePasEntree(i) = ""
                    LigneATraiter(i) = ""
                Next

                indEnregistrementEnvoye = indEnregistrementEnvoye + 1
            End While

            ReaderLecture.Close()
            oconConnexion.Close()

            MsgBox(indEnregistrementEnvoye.ToString & MLString.ml_string(2292, " enregistrements ont été importés avec succès! "), MsgBoxStyle.OkOnly, "Vehicle Fleet Manager").ToString()

            ' Disabled after success so that one file cannot be imported twice; choosing the file
            ' again re-enables the button.
            btnImportEmpl.Enabled = False

        Else
            oconConnexion.Close()
        End If
    End Sub

    ''' <summary>
    ''' Supplier import using the same two-pass scheme, applied to the 18 columns from index 64 to
    ''' 81; each accepted row becomes one Fournisseurs row. Validation only checks that a non-empty
    ''' supplier type at offset + 1 exists in SF_CATEGORIEFOURNISSEUR. There are no date or numeric
    ''' checks.
    ''' </summary>
    Private Sub btnImportFournisseurs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportFournisseurs.Click
        Dim ReaderLecture As OleDbDataReader = Nothing
        Dim DBNReader As OleDbDataReader = Nothing
        Dim oleReader As OleDbDataReader = Nothing
        Dim oconConnexion As OleDbConnection
        Dim TypeOf_i As String
        Dim TypeOfValue As String
        Dim Reponse As String
        Dim i As Integer

        Dim indLigneExcel As Integer
        Dim indEnregistrementEnvoye As Integer
        Dim IdExisteDeja As Boolean
        Dim indDecalageColonnes As Integer
        indLigneExcel = 2
        indEnregistrementEnvoye = 0
        IdExisteDeja = False
        Dim LignePasEntree(0 To 150) As String
        Dim LigneATraiter(0 To 150) As String
        Dim sReqInsert As String

        ' The offset puts the supplier block at index 64, the 65th sheet column (BM), after the
        ' vehicle and driver blocks.
        indDecalageColonnes = 64

        oconConnexion = New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & sNomFichierExcel & ";Extended Properties=Excel 8.0")

        Try
            oconConnexion.Open()

        Catch ex As Exception
            MsgBox(MLString.ml_string(2271, "Le fichier excel n'a pas pu être ouvert. S'il est ouvert en mode exclusif, fermez-le et réessayez."), MsgBoxStyle.OkOnly, "Vehicle Fleet Manager").ToString()
            Exit Sub
        End Try
        'VERIFICATIONS SI LA FEUILLE EXCEL EST VALIDE
        Call LectureFBReader(ReaderLecture, "SELECT * FROM [" & ComboBoxTables.Text & "]", oconConnexion)
        ReaderLecture.Read()
        ReaderLecture.Read()
        While ReaderLecture.Read = True

            ' The end guard tests index 64, which the INSERT sends to FONOM.
            TypeOf_i = ReaderLecture.GetFieldType(indDecalageColonnes).ToString

            If TypeOf_i = "System.String" Then
                If ReaderLecture.GetValue(indDecalageColonnes) Is DBNull.Value Then
                    GoTo reprFTV
                Else
                    If ReaderLecture.GetString(indDecalageColonnes) = "" Then
                        GoTo reprFTV
                    End If
                End If
            Else
                If TypeOf_i = "System.Double" Then
                    If ReaderLecture.GetValue(indDecalageColonnes) Is DBNull.Value Then
                        GoTo reprFTV
                    Else
                        If ReaderLecture.GetValue(indDecalageColonnes) = 0 Then
                            GoTo reprFTV
                        End If
                    End If
                End If
            End If

            indLigneExcel = indLigneExcel + 1
            ' Only cells 64..81 are read. The arrays are indexed absolutely, as in the driver
            ' import.
            For i = 0 + indDecalageColonnes To 17 + indDecalageColonnes
                If ReaderLecture.GetValue(i) Is DBNull.Value Then
                    LignePasEntree(i) = ""
                    TypeOfValue = ReaderLecture.GetFieldType(i).ToString
                    If TypeOfValue = "System.String" Then
                        LignePasEntree(i) = ""
                    ElseIf TypeOfValue = "System.Double" Then
                        LignePasEntree(i) = ""
                    ElseIf TypeOfValue = "System.DateTime" Then
                        LignePasEntree(i) = ""
                    Else
                        LignePasEntree(i) = ""
                    End If
                Else
                    TypeOfValue = ReaderLecture.GetFieldType(i).ToString

                    If TypeOfValue = "System.String" Then
                        LignePasEntree(i) = ReaderLecture.GetString(i)
                    ElseIf TypeOfValue = "System.Double" Then
                        LignePasEntree(i) = CStr(ReaderLecture.GetValue(i))
                    ElseIf TypeOfValue = "System.DateTime" Then
                        LignePasEntree(i) = CStr(ReaderLecture.GetDateTime(i))
                    Else
                        LignePasEntree(i) = ReaderLecture.GetValue(i)
                    End If
                End If
            Next
            'verifie si le type de fournisseur existe
            If CheckApos(LignePasEntree(indDecalageColonnes + 1)) <> "" Then
                ' The type is matched on SCFDESCRIPTION. A count of 0 flags the row, and the
                ' message names the one-based column 66.
                If RetUneValeurDBase("COUNT(SCFDESCRIPTION)", "SF_CATEGORIEFOURNISSEUR", "WHERE SCFDESCRIPTION = '" & CheckApos(LignePasEntree(indDecalageColonnes + 1)) & "'", "INT", False) = 0 Then
                    IdExisteDeja = True
                    Reponse = MsgBox(MLString.ml_string(2576, "Le type de fournisseur (") & CheckApos(LignePasEntree(indDecalageColonnes + 1)) & MLString.ml_string(2571, ") inscrit dans la cellule ") & RetLettreSelonChiffre(indDecalageColonnes + 1 + 1).ToString & indLigneExcel.ToString & MLString.ml_string(2282, " du fichier excel est introuvable dans la base de données. Voulez-vous continuer la validation du fichier?"), MsgBoxStyle.YesNo, "Vehicle Fleet Manager").ToString()
                    Select Case Reponse
                        Case MsgBoxResult.No.ToString
                            GoTo reprFTV
                        Case MsgBoxResult.Cancel.ToString
                            GoTo reprFTV
                    End Select
                End If
            End If
        End While

    ' Join point for the end of data or a No answer. The reader is closed and the counter reset
    ' before the optional insert pass.
    reprFTV:
        ReaderLecture.Close()
        indLigneExcel = 2
        If IdExisteDeja = False Then

            ' The second read repeats the skipped rows and the guard on index 64, so only
            ' validated rows are inserted.
            Call LectureFBReader(ReaderLecture, "SELECT * FROM [" & ComboBoxTables.Text & "]", oconConnexion)
            ReaderLecture.Read()
            ReaderLecture.Read()
            While ReaderLecture.Read = True

                TypeOf_i = ReaderLecture.GetFieldType(indDecalageColonnes).ToString

                If TypeOf_i = "System.String" Then
                    If ReaderLecture.GetValue(indDecalageColonnes) Is DBNull.Value Then
                        Exit While
                    Else
                        If ReaderLecture.GetString(indDecalageColonnes) = "" Then
                            Exit While
                        End If
                    End If
                Else
                    If TypeOf_i = "System.Double" Then
                        If ReaderLecture.GetValue(indDecalageColonnes) Is DBNull.Value Then
                            Exit While
                        Else
                            If ReaderLecture.GetValue(indDecalageColonnes) = 0 Then
                                Exit While
                            End If
                        End If
                    End If
                End If

                indLigneExcel = indLigneExcel + 1
                For i = 0 + indDecalageColonnes To 17 + indDecalageColonnes
                    If ReaderLecture.GetValue(i) Is DBNull.Value Then
                        LignePasEntree(i) = ""
                        TypeOfValue = ReaderLecture.GetFieldType(i).ToString
                        If TypeOfValue = "System.String" Then
                            LignePasEntree(i) = ""
                        ElseIf TypeOfValue = "System.Double" Then
                            LignePasEntree(i) = ""
                        ElseIf TypeOfValue = "System.DateTime" Then
                            LignePasEntree(i) = ""
                        Else
                            LignePasEntree(i) = ""
                        End If
                    Else
                        TypeOfValue = ReaderLecture.GetFieldType(i).ToString

                        If TypeOfValue = "System.String" Then
                            LignePasEntree(i) = ReaderLecture.GetString(i)
                        ElseIf TypeOfValue = "System.Double" Then
                            LignePasEntree(i) = CStr(ReaderLecture.GetValue(i))
                        ElseIf TypeOfValue = "System.DateTime" Then
                            LignePasEntree(i) = CStr(ReaderLecture.GetDateTime(i))
                        Else
                            LignePasEntree(i) = ReaderLecture.GetValue(i)
                        End If
                    End If
                Next
                'si type de fournisseur vide, mettre 0 sinon aller chercher no seq
                If CheckApos(LignePasEntree(indDecalageColonnes + 1)) = "" Then
                    LigneATraiter(indDecalageColonnes + 1) = "0"
                Else
                    ' An empty type becomes 0; otherwise it is resolved at insert time to the
                    ' highest scfNoSeq with that description.
                    LigneATraiter(indDecalageColonnes + 1) = "(SELECT MAX(scfNoSeq) FROM SF_CATEGORIEFOURNISSEUR WHERE SCFDESCRIPTION = '" & CheckApos(LignePasEntree(indDecalageColonnes + 1)) & "')"
                End If

                For i = 0 + indDecalageColonnes To 17 + indDecalageColonnes
                    ' Every other position becomes quoted text, because this table takes no dates
                    ' or numbers from the sheet.
                    If Not i = indDecalageColonnes + 1 Then
                        If LigneATraiter(i) = "" Then
                            LigneATraiter(i) = "'" & CheckApos(LignePasEntree(i)) & "'"
                        End If
                    End If
                Next

                ' The 18 values map in order to FONOM through FONOTE, so the sheet's column order
                ' must follow this list.
                sReqInsert = "INSERT INTO Fournisseurs (FONOM, FOTYPE, FOADRESSE1, FOADRESSE2, FOVILLE, FOPROVETAT, FOPAYS, FOCODEPOSTAL, FOCONTACTER, FOTEL1, FODESCRTEL1, FOTEL2, FODESCRTEL2, FOFAX, FOCOURRIEL, FOSITEWEB, FONOCOMPTE, FONOTE)  VALUES(" & _
                LigneATraiter(0 + indDecalageColonnes) & "," & LigneATraiter(1 + indDecalageColonnes) & "," & LigneATraiter(2 + indDecalageColonnes) & "," & LigneATraiter(3 + indDecalageColonnes) & "," & LigneATraiter(4 + indDecalageColonnes) & "," & LigneATraiter(5 + indDecalageColonnes) & "," & LigneATraiter(6 + indDecalageColonnes) & "," & LigneATraiter(7 + indDecalageColonnes) & "," & LigneATraiter(8 + indDecalageColonnes) & "," & LigneATraiter(9 + indDecalageColonnes) & "," & LigneATraiter(10 + indDecalageColonnes) & "," & LigneATraiter(11 + indDecalageColonnes) & "," & LigneATraiter(12 + indDecalageColonnes) & "," & LigneATraiter(13 + indDecalageColonnes) & "," & LigneATraiter(14 + indDecalageColonnes) & "," & LigneATraiter(15 + indDecalageColonnes) & "," & LigneATraiter(16 + indDecalageColonnes) & "," & LigneATraiter(17 + indDecalageColonnes) & ")"
                ExecuteQuery(sReqInsert)

                ' The cleared arrays let the next row's quoting loop start from empty positions.
                For i = 0 + indDecalageColonnes To 17 + indDecalageColonnes
                    LignePasEntree(i) = ""
                    LigneATraiter(i) = ""
                Next

                indEnregistrementEnvoye = indEnregistrementEnvoye + 1
            End While

            ReaderLecture.Close()
            oconConnexion.Close()

            MsgBox(indEnregistrementEnvoye.ToString & MLString.ml_string(2292, " enregistrements ont été importés avec succès! "), MsgBoxStyle.OkOnly, "Vehicle Fleet Manager").ToString()

            ' Disabled after a successful import; loading a file again re-enables the button.
            btnImportFournisseurs.Enabled = False

        Else
            oconConnexion.Close()
        End If
    End Sub
End Class
