Imports System.Data.OleDb
''' <summary>
''' Form that maps the columns of one Excel sheet onto the fields of a fuel-fill or parts record,
''' checks each sheet row against the database, and inserts the rows once a check pass finds no
''' error. The grid row index is the contract shared by every method: grid row k,
''' sValChampsPourInsert(k) and sValChampsPourInsertFinal(k) all describe the same target field.
''' Button2 can only be enabled by a clean check-only pass and is disabled again after an import or
''' a new file.
''' </summary>
Public Class Frm_ImportExcel

    ''' <summary>
    ''' Compared against "PE" (fuel fills, 13 grid rows) and "Pieces" (parts, 7 grid rows) in
    ''' RefreshGrid and InsertionDBase; must be set before the first file is loaded because
    ''' RefreshGrid builds the grid from it.
    ''' </summary>
    Public sTypeImportation As String   'Permet de déterminer le type d'objet en cours d'importation (pleins essence ou pièces).

    'Variables liées au fichier en cours:
    Dim sNomFichierExcel As String = ""    'Nom du fichier Excel en cours.
    ''' <summary>
    ''' Sized FieldCount + 1 by RefreshGrid: slots 0 to FieldCount - 1 hold the sheet's column names
    ''' and the last slot holds the localized "N/D" entry, which lets the user leave a grid row
    ''' unmapped.
    ''' </summary>
    Dim sNomChampsExcel() As String         'Array contenant le nom de tous les champs de Excel. (0= champ 1, etc :En diminuant de 1)
    ''' <summary>
    ''' Column count of the selected sheet, without the extra "N/D" slot; RetIndexChampsExcel
    ''' searches only this many entries, so picking "N/D" yields -1.
    ''' </summary>
    Dim NB_ChampsExcelEnCours As Integer = 0    'Nombre de champs du fichier en cours.
    ''' <summary>
    ''' Number of target fields for the current import type (13 or 7); sizes both value arrays and
    ''' bounds every loop over the grid rows.
    ''' </summary>
    Dim NB_LignesEnCours As Integer = 0      'Nombre de lignes de la grille selon le type d'importation (pleins essence/inscription de pièces).

    ''' <summary>
    ''' Shared by several methods, so a method looping on i must not call another method that also
    ''' loops on i inside that loop; FillValChampsPourInsert is only called before its callers start
    ''' their own i loops. RefreshGrid also relies on i's value after its loop ends.
    ''' </summary>
    Dim i As Integer = 0            'Compteur de ligne principal.
    Dim j As Integer = 0            'Compteur de colonne dans la grille.

    ''' <summary>
    ''' Raw text read from the current sheet row, one entry per grid row; "" means unmapped or empty
    ''' text, "err" means an empty numeric or date cell.
    ''' </summary>
    Dim sValChampsPourInsert() As String        'Array contenant la liste des valeurs des champs provenant de la feuille Excel
    ''' <summary>
    ''' Values ready to be pasted into the INSERT statement: numbers formatted for the database,
    ''' text quoted, and lookups written as subqueries that resolve keys at insert time.
    ''' </summary>
    Dim sValChampsPourInsertFinal() As String   'Array contenant la liste des valeurs des champs provenant de la feuille Excel formatés au standard et avec les requêtes.

    ''' <summary>
    ''' Set to True for the duration of ChargerFichier.
    ''' </summary>
    Dim bChargementFichierEnCours As Boolean        'Indique qu'un chargement de fichier est en cours.

    ''' <summary>
    ''' Lists the sheets of the chosen workbook in ComboBoxTables and builds the mapping grid for
    ''' the first one. At least one table must be found, because index 0 is selected without a count
    ''' check.
    ''' </summary>
    Public Sub ChargerFichier()    'Va chercher dans le fichier excel le nom de toutes les tables et les affiche dans la liste des tables.

        bChargementFichierEnCours = True  'Début du chargement du fichier.

        Dim mSQLA As OleDbDataAdapter
        Dim mCMD3
        Dim mConn3 As OleDbConnection
        Dim dt As System.Data.DataTable
        Dim FbReader_FD As OleDbDataReader = Nothing

        ' The path is copied into the field here; InsertionDBase later reuses this field rather
        ' than the text box, so an edit made to the text box after loading has no effect until the
        ' next load.
        sNomFichierExcel = Me.Txt_Feuille2.Text

        ' The ACE OLE DB provider opens the workbook as a database in which each sheet or named
        ' range appears as a table.
        mConn3 = New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;" & _
           "Data Source=" & sNomFichierExcel & ";" & _
           "Extended Properties=Excel 8.0")
        mCMD3 = New OleDbCommand
        mCMD3.connection = mConn3

        mSQLA = New OleDbDataAdapter(mCMD3)

        ' Opening fails when the file is missing or held exclusively; the error is shown with the
        ' provider's message and nothing in the form changes.
        Try
            mConn3.Open()
        Catch ex As Exception
            MsgBox(MLString.ml_string(2271, "Le fichier excel n'a pas pu être ouvert. S'il est ouvert en mode exclusif, fermez-le et réessayez.") & " EXCEPTION : " & ex.Message, , "Vehicle Fleet Manager").ToString()
            Exit Sub
        End Try

        ' The restriction array filters the schema to entries whose TABLE_TYPE is "TABLE", which
        ' is how the provider reports sheets.
        dt = mConn3.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, _
        New Object() {Nothing, Nothing, Nothing, "TABLE"})

        Dim iTable As Integer

        ComboBoxTables.Items.Clear()

        For iTable = 0 To dt.Rows.Count - 1
            ComboBoxTables.Items.Add(dt.Rows(iTable)("TABLE_NAME"))
        Next

        ' Changing the index from -1 to 0 raises SelectedIndexChanged, whose handler calls
        ' RefreshGrid; the grid is then rebuilt once more by the explicit call below.
        ComboBoxTables.SelectedIndex = 0

        ' The connection is closed before RefreshGrid, which opens its own connection to read the
        ' column names.
        mConn3.Close()

        RefreshGrid()

        bChargementFichierEnCours = False

    End Sub

    ''' <summary>
    ''' Reads the column names of the sheet selected in ComboBoxTables and rebuilds the two-column
    ''' grid: column 0 names the target field, column 1 is a combo listing every sheet column plus
    ''' "N/D". Any mapping chosen earlier is lost each time it runs.
    ''' </summary>
    Public Sub RefreshGrid()   'Remet à jour la grille et permet de choisir entre divers champs au freefield. Est relié aux boîtes de choix de tables Excel.

        Dim mConn3 As OleDbConnection
        Dim FbReader_FD As OleDbDataReader = Nothing

        sNomFichierExcel = Me.Txt_Feuille2.Text
        mConn3 = New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;" & _
            "Data Source=" & sNomFichierExcel & ";" & _
            "Extended Properties=Excel 8.0")

        ' The sheet name goes inside brackets after any doubled single quote in it is collapsed to
        ' one.
        LectureFBReader(FbReader_FD, "SELECT * FROM [" & Replace(ComboBoxTables.Text, "''", "'") & "]", mConn3)

        ' Advances to the first data record; the column names below come from GetName, which
        ' describes the result columns.
        FbReader_FD.Read()

        'Stocke le nom de chacun des champs Excel dans un array:
        ReDim sNomChampsExcel(FbReader_FD.FieldCount)

        ' Example: a sheet with headers Unit, Date, Litres gives FieldCount 3, so the array has
        ' slots 0 to 3 and slot 3 receives "N/D".
        NB_ChampsExcelEnCours = FbReader_FD.FieldCount

        For i = 0 To (FbReader_FD.FieldCount - 1)
            sNomChampsExcel(i) = FbReader_FD.GetName(i)
        Next i

        ' After the loop above, i equals FieldCount, so this writes the extra last slot; it
        ' depends on i not being touched between the loop and this line.
        sNomChampsExcel(i) = MLString.ml_string(631, "N/D")

        FbReader_FD.Close()
        mConn3.Close()

        ' Clearing first lets a change of sheet or type rebuild the rows without stacking them
        ' onto old ones.
        DataGridView1.Rows.Clear()

        ' The order of the rows below is the index contract used by InsertionDBase (0 unit number,
        ' 1 date, 2 supplier, 3 driver, 4 quantity, 5 total cost, 6 cost per unit, 7 and 8
        ' odometers, 9 reference, 10 state/province, 11 city, 12 note).
        If sTypeImportation = "PE" Then

            NB_LignesEnCours = 13

            DataGridView1.Rows.Add()
            DataGridView1.Rows(0).Cells(0).Value = MLString.ml_string(2280, "Numéro d'unité (champs obligatoire)")
            DataGridView1.Rows.Add()
            DataGridView1.Rows(1).Cells(0).Value = MLString.ml_string(2279, "Date (champs obligatoire)")
            DataGridView1.Rows.Add()
            DataGridView1.Rows(2).Cells(0).Value = MLString.ml_string(2278, "Nom du fournisseur")
            DataGridView1.Rows.Add()
            DataGridView1.Rows(3).Cells(0).Value = MLString.ml_string(2277, "Numéro de conducteur")
            DataGridView1.Rows.Add()
            DataGridView1.Rows(4).Cells(0).Value = MLString.ml_string(2276, "Qté de carburant")
            DataGridView1.Rows.Add()
            DataGridView1.Rows(5).Cells(0).Value = MLString.ml_string(2275, "Coût total du plein")
            DataGridView1.Rows.Add()
            ' The label ends with the volume unit held in gsUniteVol.
            DataGridView1.Rows(6).Cells(0).Value = MLString.ml_string(2274, "Coût/") & gsUniteVol
            DataGridView1.Rows.Add()
            DataGridView1.Rows(7).Cells(0).Value = MLString.ml_string(1872, "Odo. début")
            DataGridView1.Rows.Add()
            DataGridView1.Rows(8).Cells(0).Value = MLString.ml_string(1871, "Odo. fin")
            DataGridView1.Rows.Add()
            DataGridView1.Rows(9).Cells(0).Value = MLString.ml_string(1612, "# Référence")
            DataGridView1.Rows.Add()
            DataGridView1.Rows(10).Cells(0).Value = MLString.ml_string(2273, "État/province")
            DataGridView1.Rows.Add()
            DataGridView1.Rows(11).Cells(0).Value = MLString.ml_string(2067, "Ville")
            DataGridView1.Rows.Add()
            DataGridView1.Rows(12).Cells(0).Value = MLString.ml_string(1609, "Note")

            ' The mandatory marker is the translated text itself, so every later test must call
            ' ml_string with the same id 2272 to match it.
            DataGridView1.Rows(0).Tag = MLString.ml_string(2272, "obligatoire")
            DataGridView1.Rows(1).Tag = MLString.ml_string(2272, "obligatoire")

            ' Column widths are set only in the fuel branch; the parts branch keeps whatever
            ' widths the grid already has.
            DataGridView1.Columns(0).Width = 220
            DataGridView1.Columns(1).Width = 222

        ElseIf sTypeImportation = "Pieces" Then

            ' Parts row order: 0 quantity, 1 part number, 2 description, 3 unit price, 4 price
            ' update date, 5 supplier, 6 manufacturer.
            NB_LignesEnCours = 7

            DataGridView1.Rows.Add()
            DataGridView1.Rows(0).Cells(0).Value = MLString.ml_string(2320, "Qté")
            DataGridView1.Rows.Add()
            DataGridView1.Rows(1).Cells(0).Value = MLString.ml_string(1683, "Numéro de pièce")
            DataGridView1.Rows.Add()
            DataGridView1.Rows(2).Cells(0).Value = MLString.ml_string(2470, "Description de la pièce")
            DataGridView1.Rows.Add()
            DataGridView1.Rows(3).Cells(0).Value = MLString.ml_string(2479, "Prix unitaire")
            DataGridView1.Rows.Add()
            DataGridView1.Rows(4).Cells(0).Value = MLString.ml_string(2480, "Date de mise à jour du prix unitaire")
            DataGridView1.Rows.Add()
            DataGridView1.Rows(5).Cells(0).Value = MLString.ml_string(1680, "Fournisseur")
            DataGridView1.Rows.Add()
            DataGridView1.Rows(6).Cells(0).Value = MLString.ml_string(1681, "Manufacturier")

            ' In parts mode the part number and the supplier are marked mandatory, so
            ' InsertionDBase refuses to run unless both are mapped.
            DataGridView1.Rows(1).Tag = MLString.ml_string(2272, "obligatoire")
            DataGridView1.Rows(5).Tag = MLString.ml_string(2272, "obligatoire")

        End If

        'Remplissage de la seconde colonne de la grille, de type Combobox.
        For i = 0 To (NB_LignesEnCours - 1)

            Dim oComboEssence As DataGridViewComboBoxCell = Nothing

            ' Rows tagged mandatory are drawn in a red tone so the user sees which fields must be
            ' mapped.
            If DataGridView1.Rows(i).Tag = MLString.ml_string(2272, "obligatoire") Then
                DataGridView1.Rows(i).DefaultCellStyle.ForeColor = System.Drawing.Color.Tomato
            End If

            ' Cell 1 is cast to a combo cell; the grid's second column must therefore be a combo
            ' box column.
            oComboEssence = DataGridView1.Rows(i).Cells(1)

            ' The loop runs to NB_ChampsExcelEnCours inclusive so the "N/D" slot is offered as a
            ' choice after the real column names.
            For j = 0 To NB_ChampsExcelEnCours
                oComboEssence.Items.Add(sNomChampsExcel(j))
                oComboEssence.Items.IndexOf(sNomChampsExcel(j))
            Next j

        Next i

    End Sub

    Private Sub Frm_ImportExcel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    ''' <summary>
    ''' Runs a check-only pass; a clean pass is what enables Button2 for the real import.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        InsertionDBase(True)
    End Sub

    ''' <summary>
    ''' Copies the current reader record into sValChampsPourInsert by following, for each grid row,
    ''' the sheet column chosen in that row's combo. Example: if grid row 1 (date) is mapped to the
    ''' column at index 2, sValChampsPourInsert(1) receives the text of field 2 of this record.
    ''' </summary>
    Public Sub FillValChampsPourInsert(ByVal FBReaderLoc As OleDbDataReader)   'Remplir la variable sValChampsPourInsert depuis l'enregistrement FDReaderLoc

        Dim iIndexChampExcel As Integer = 0
        Dim sChampComboTemp As String

        ' Clearing every slot first keeps a value from the previous sheet row from leaking into a
        ' field whose mapping yields nothing for this row.
        For i = 0 To sValChampsPourInsert.Length - 1
            sValChampsPourInsert(i) = ""        'Réinitialise les valeurs à chaque enregistrement.
        Next i

        For i = 0 To (NB_LignesEnCours - 1)
            sChampComboTemp = CType(DataGridView1.Rows(i).Cells(1).Value, String)    'Champ Excel choisi dans la grille (à droite).

            ' Returns -1 when the combo is empty or set to "N/D", which leaves the slot empty
            ' below.
            iIndexChampExcel = RetIndexChampsExcel(sChampComboTemp)    'Retourne l'index du champ excel choisi.

            If iIndexChampExcel > -1 Then  'Si champ associé il y a:

                'Assigne les valeurs à sValChampsPourInsert:
                If FBReaderLoc.GetValue(iIndexChampExcel) Is System.DBNull.Value Then      'Si c'est vide, assigne une valeur standard.

                    ' Empty cells get a placeholder chosen by the column's type: "err" for numeric
                    ' and date columns, so the later IsNumeric and IsDate checks report them, and
                    ' "" for text and other types.
                    sValChampsPourInsert(i) = ""
                    Select Case FBReaderLoc.GetFieldType(iIndexChampExcel).ToString

                        Case "System.String"
                            sValChampsPourInsert(i) = ""

                        Case "System.Double"
                            sValChampsPourInsert(i) = "err"

                        Case "System.DateTime"
                            sValChampsPourInsert(i) = "err"

                        Case Else
                            sValChampsPourInsert(i) = ""

                    End Select

                Else    'Si le champ du fichier Excel n'est pas vide, on prend la valeur non formatée au standard de Vehicle Fleet Manager:
                    ' Non-empty cells are read by column type and turned into text with no
                    ' formatting; the index is looked up again by name and gives the same value as
                    ' iIndexChampExcel.
                    Select Case FBReaderLoc.GetFieldType(iIndexChampExcel).ToString
                        Case "System.String"
                            sValChampsPourInsert(i) = FBReaderLoc.GetString(RetIndexChampsExcel(sChampComboTemp))

                        Case "System.Double"
                            sValChampsPourInsert(i) = CType(FBReaderLoc.GetValue(RetIndexChampsExcel(sChampComboTemp)), String)

                        Case "System.DateTime"
                            ' The date is turned into text with the current culture's format,
                            ' which IsDate and CType accept again later in InsertionDBase.
                            sValChampsPourInsert(i) = CType(FBReaderLoc.GetDateTime(RetIndexChampsExcel(sChampComboTemp)), String)

                        Case Else
                            sValChampsPourInsert(i) = CType(FBReaderLoc.GetValue(RetIndexChampsExcel(sChampComboTemp)), String)

                    End Select
                End If

            Else        'Si aucun champ associé:
                ' An unmapped field stays empty; text fields then insert as '' and numeric ones
                ' become "0" during checking.
                sValChampsPourInsert(i) = ""
            End If

        Next i

    End Sub

    ''' <summary>
    ''' Makes one pass over every sheet row to check the mapped values and, when
    ''' bValidationFichierSeulement is False and that pass found no error, a second pass that
    ''' inserts each row. Each problem asks the user whether to continue checking; No ends the check
    ''' at FinValidation, while Yes goes on, but any problem still blocks the insert pass.
    ''' </summary>
    Public Sub InsertionDBase(ByVal bValidationFichierSeulement As Boolean)   'Vérifie la validité du fichier, puis insère les données au besoin.

        Dim iNumLigne As Integer
        Dim iNoLigneExcel As Integer
        Dim bDonneesContiennentDesErreurs As Boolean
        Dim iIndexChampExcel As Integer        'Retourne l'index du champ excel choisi
        Dim sMsgBoxReturn As String            'Réponse de l'utilisateur

        Dim mConn3 As OleDbConnection
        Dim FbReader_FD As OleDbDataReader = Nothing
        Dim FbReader_FD2 As OleDbDataReader = Nothing
        Dim FbReader_FD3 As OleDbDataReader = Nothing

        ' Starts at 2 because sheet row 1 holds the header names, so the first data record is
        ' reported as row 2 in messages.
        iNoLigneExcel = 2

        iNumLigne = 0

        iIndexChampExcel = 0

        bDonneesContiennentDesErreurs = False

        ' Both arrays hold one slot per grid row, so index k in them always matches grid row k.
        ReDim sValChampsPourInsert(NB_LignesEnCours - 1)
        ReDim sValChampsPourInsertFinal(NB_LignesEnCours - 1)

        ' Uses the path stored by the last load, not the current contents of the text box.
        mConn3 = New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;" & _
            "Data Source=" & sNomFichierExcel & ";" & _
            "Extended Properties=Excel 8.0")

        Try
            mConn3.Open()
        Catch ex As Exception
            MsgBox(MLString.ml_string(2271, "Le fichier excel n'a pas pu être ouvert. S'il est ouvert en mode exclusif, fermez-le et réessayez."), , "Vehicle Fleet Manager").ToString()
            Exit Sub
        End Try

        LectureFBReader(FbReader_FD, "SELECT * FROM [" & Replace(ComboBoxTables.Text, "''", "'") & "]", mConn3)

        ' First pass: checking only, nothing is written here.
        Do While FbReader_FD.Read

            FillValChampsPourInsert(FbReader_FD)

            ' The mandatory-mapping test is repeated for each record but stops the whole check on
            ' the first record if any mandatory row has no column chosen.
            For i = 0 To (NB_LignesEnCours - 1)

                If DataGridView1.Rows(i).Tag = MLString.ml_string(2272, "obligatoire") Then

                    Dim sChampComboTemp As String
                    sChampComboTemp = CType(DataGridView1.Rows(i).Cells(1).Value, String)    'Champ Excel choisi dans la grille (à droite).
                    iIndexChampExcel = RetIndexChampsExcel(sChampComboTemp)    'Retourne l'index du champ excel choisi.

                    If iIndexChampExcel = -1 Then
                        bDonneesContiennentDesErreurs = True
                        sMsgBoxReturn = MsgBox(MLString.ml_string(2486, "Un ou plusieurs champs obligatoire n'ont pas été assignés. La validation est annulée. "), , "Vehicle Fleet Manager").ToString()
                        ' The jump skips the Button2 enabling step below; since the error flag is
                        ' set, the insert pass is skipped too.
                        GoTo FinValidation
                    End If

                End If

            Next i

            If sTypeImportation = "PE" Then

                Dim sChampComboTemp As String    'Information relative au champ Excel en cours.

                ' Counts vehicles whose number equals the value from grid row 0; a count of 0
                ' means the unit is unknown.
                LectureFBReader2(FbReader_FD2, "SELECT COUNT(veNoSeq) FROM Vehicules WHERE veNumero2 = '" & CheckApos(Me.sValChampsPourInsert(0)) & "'", mConn5)
                FbReader_FD2.Read()

                If FbReader_FD2.GetValue(0) = 0 Then
                    bDonneesContiennentDesErreurs = True
                    sChampComboTemp = CType(DataGridView1.Rows(0).Cells(1).Value, String)
                    iIndexChampExcel = RetIndexChampsExcel(sChampComboTemp)
                    ' The cell reference is built from the 1-based column number and the sheet
                    ' row; for example column index 0 on the first data record gives the arguments
                    ' 1 and 2.
                    sMsgBoxReturn = MsgBox(MLString.ml_string(2281, "Le véhicule inscrit dans la cellule ") & RetLettreSelonChiffre(iIndexChampExcel + 1).ToString & iNoLigneExcel.ToString & MLString.ml_string(2282, " du fichier excel est introuvable dans la base de données. Voulez-vous continuer la validation du fichier?"), MsgBoxStyle.YesNo, "Vehicle Fleet Manager").ToString()
                    Select Case sMsgBoxReturn
                        Case MsgBoxResult.No.ToString
                            GoTo FinValidation

                        Case MsgBoxResult.Cancel.ToString
                            GoTo FinValidation

                    End Select
                End If
                ' On the normal path the reader and mConn5 are closed here; after a jump to
                ' FinValidation they are closed there instead.
                FbReader_FD2.Close()
                mConn5.Close()

                ' Row 1 is always tagged mandatory in fuel mode, so the date is checked on every
                ' record, empty or not; an empty date fails IsDate.
                If CheckApos(Me.sValChampsPourInsert(1)) <> "" OrElse DataGridView1.Rows(1).Tag = MLString.ml_string(2272, "obligatoire") Then
                    If Not IsDate(Me.sValChampsPourInsert(1)) Or Me.sValChampsPourInsert(1) = "err" Then
                        bDonneesContiennentDesErreurs = True
                        sChampComboTemp = CType(DataGridView1.Rows(1).Cells(1).Value, String)
                        iIndexChampExcel = RetIndexChampsExcel(sChampComboTemp)
                        sMsgBoxReturn = MsgBox(MLString.ml_string(2283, "La date inscrite dans la cellule ") & RetLettreSelonChiffre(iIndexChampExcel + 1).ToString & iNoLigneExcel.ToString & MLString.ml_string(2284, " du fichier excel est invalide. Voulez-vous continuer la validation du fichier?"), MsgBoxStyle.YesNo, "Vehicle Fleet Manager").ToString()
                        Select Case sMsgBoxReturn
                            Case MsgBoxResult.No.ToString
                                GoTo FinValidation

                            Case MsgBoxResult.Cancel.ToString
                                GoTo FinValidation

                        End Select
                    End If
                End If

                ' Supplier, driver and state/province are only looked up when a value is present,
                ' since those fields are optional and insert as 0 when empty.
                If CheckApos(Me.sValChampsPourInsert(2)) <> "" Then

                    LectureFBReader2(FbReader_FD2, "SELECT COUNT(foNoSeq) FROM Fournisseurs WHERE foNom = '" & CheckApos(Me.sValChampsPourInsert(2)) & "'", mConn5)
                    FbReader_FD2.Read()

                    If FbReader_FD2.GetValue(0) = 0 Then
                        bDonneesContiennentDesErreurs = True
                        sChampComboTemp = CType(DataGridView1.Rows(2).Cells(1).Value, String)
                        iIndexChampExcel = RetIndexChampsExcel(sChampComboTemp)
                        sMsgBoxReturn = MsgBox(MLString.ml_string(2285, "Le fournisseur inscrit dans la cellule ") & RetLettreSelonChiffre(iIndexChampExcel + 1).ToString & iNoLigneExcel.ToString & MLString.ml_string(2282, " du fichier excel est introuvable dans la base de données. Voulez-vous continuer la validation du fichier?"), MsgBoxStyle.YesNo, "Vehicle Fleet Manager").ToString()
                        Select Case sMsgBoxReturn
                            Case MsgBoxResult.No.ToString
                                GoTo FinValidation

                            Case MsgBoxResult.Cancel.ToString
                                GoTo FinValidation

                        End Select
                    End If
                    FbReader_FD2.Close()
                    mConn5.Close()
                End If

                If CheckApos(Me.sValChampsPourInsert(3)) <> "" Then

                    LectureFBReader2(FbReader_FD2, "SELECT COUNT(coNoSeq) FROM Conducteurs WHERE coNumero = '" & CheckApos(Me.sValChampsPourInsert(3)) & "'", mConn5)
                    FbReader_FD2.Read()

                    If FbReader_FD2.GetValue(0) = 0 Then
                        bDonneesContiennentDesErreurs = True
                        sChampComboTemp = CType(DataGridView1.Rows(3).Cells(1).Value, String)
                        iIndexChampExcel = RetIndexChampsExcel(sChampComboTemp)
                        sMsgBoxReturn = MsgBox(MLString.ml_string(2286, "Le conducteur inscrit dans la cellule ") & RetLettreSelonChiffre(iIndexChampExcel + 1).ToString & iNoLigneExcel.ToString & MLString.ml_string(2282, " du fichier excel est introuvable dans la base de données. Voulez-vous continuer la validation du fichier?"), MsgBoxStyle.YesNo, "Vehicle Fleet Manager").ToString()
                        Select Case sMsgBoxReturn
                            Case MsgBoxResult.No.ToString
                                GoTo FinValidation

                            Case MsgBoxResult.Cancel.ToString
                                GoTo FinValidation

                        End Select
                    End If
                    FbReader_FD2.Close()
                    mConn5.Close()
                End If

                If CheckApos(Me.sValChampsPourInsert(10)) <> "" Then

                    LectureFBReader2(FbReader_FD2, "SELECT COUNT(sepNoSeq) FROM SF_ETATPROV WHERE sepDescription = '" & CheckApos(Me.sValChampsPourInsert(10)) & "'", mConn5)
                    FbReader_FD2.Read()

                    If FbReader_FD2.GetValue(0) = 0 Then
                        bDonneesContiennentDesErreurs = True
                        sChampComboTemp = CType(DataGridView1.Rows(10).Cells(1).Value, String)

                        iIndexChampExcel = RetIndexChampsExcel(sChampComboTemp)
                        sMsgBoxReturn = MsgBox(MLString.ml_string(2287, "L'état/province inscrit dans la cellule ") & RetLettreSelonChiffre(iIndexChampExcel + 1).ToString & iNoLigneExcel.ToString & MLString.ml_string(2282, " du fichier excel est introuvable dans la base de données. Voulez-vous continuer la validation du fichier?"), MsgBoxStyle.YesNo, "Vehicle Fleet Manager").ToString()
                        Select Case sMsgBoxReturn
                            Case MsgBoxResult.No.ToString
                                GoTo FinValidation

                            Case MsgBoxResult.Cancel.ToString
                                GoTo FinValidation

                        End Select
                    End If
                    FbReader_FD2.Close()
                    mConn5.Close()
                End If

                ' Quantity, total cost, cost per unit and both odometers: empty text becomes "0"
                ' and is accepted, while "err" (an empty numeric cell) or any non-numeric text is
                ' reported.
                For i = 4 To 8
                    If sValChampsPourInsert(i) = "" Then
                        sValChampsPourInsert(i) = "0"
                    End If
                    If Not IsNumeric(Me.sValChampsPourInsert(i)) Or Me.sValChampsPourInsert(i) = "err" Then
                        bDonneesContiennentDesErreurs = True
                        sChampComboTemp = CType(DataGridView1.Rows(i).Cells(1).Value, String)
                        iIndexChampExcel = RetIndexChampsExcel(sChampComboTemp)
                        sMsgBoxReturn = MsgBox(MLString.ml_string(2288, "La valeur inscrite dans la cellule ") & RetLettreSelonChiffre(iIndexChampExcel + 1).ToString & iNoLigneExcel.ToString & MLString.ml_string(2289, " du fichier excel doit être numérique. Voulez-vous continuer la validation du fichier?"), MsgBoxStyle.YesNo, "Vehicle Fleet Manager").ToString()
                        Select Case sMsgBoxReturn
                            Case MsgBoxResult.No.ToString
                                GoTo FinValidation

                            Case MsgBoxResult.Cancel.ToString
                                GoTo FinValidation

                        End Select
                    End If
                Next i

            ElseIf sTypeImportation = "Pieces" Then

                Dim sChampComboTemp As String     'Information relative au champ Excel en cours.

                ' The mandatory check above ensures row 1 is mapped in parts mode, so this index
                ' is not -1.
                sChampComboTemp = DataGridView1.Rows(1).Cells(1).Value
                iIndexChampExcel = RetIndexChampsExcel(sChampComboTemp)

                ' The part number column must be typed as text by the provider; a numeric column
                ' is reported even if its value would be usable.
                If FbReader_FD.GetFieldType(iIndexChampExcel).ToString <> "System.String" Then
                    bDonneesContiennentDesErreurs = True
                    sChampComboTemp = CType(DataGridView1.Rows(1).Cells(1).Value, String)
                    iIndexChampExcel = RetIndexChampsExcel(sChampComboTemp)
                    sMsgBoxReturn = MsgBox(MLString.ml_string(2481, "La cellule associé au numéro de pièce doit être au format 'Texte'. Cellule ") & RetLettreSelonChiffre(iIndexChampExcel + 1).ToString & iNoLigneExcel.ToString & MLString.ml_string(2477, ". Voulez-vous continuer la validation du fichier?"), MsgBoxStyle.YesNo, "Vehicle Fleet Manager").ToString()
                    Select Case sMsgBoxReturn
                        Case MsgBoxResult.No.ToString
                            GoTo FinValidation

                        Case MsgBoxResult.Cancel.ToString
                            GoTo FinValidation

                    End Select

                ElseIf sValChampsPourInsert(1) = "" Then
                    bDonneesContiennentDesErreurs = True
                    sChampComboTemp = CType(DataGridView1.Rows(1).Cells(1).Value, String)
                    iIndexChampExcel = RetIndexChampsExcel(sChampComboTemp)

                    sMsgBoxReturn = MsgBox(MLString.ml_string(2482, "Le numéro de pièce dans la cellule ") & RetLettreSelonChiffre(iIndexChampExcel + 1).ToString & iNoLigneExcel.ToString & MLString.ml_string(2483, " est vide. Voulez-vous continuer la validation du fichier?"), MsgBoxStyle.YesNo, "Vehicle Fleet Manager").ToString()
                    Select Case sMsgBoxReturn
                        Case MsgBoxResult.No.ToString
                            GoTo FinValidation

                        Case MsgBoxResult.Cancel.ToString
                            GoTo FinValidation

                    End Select

                Else

                    ' A part number already present in Pieces is a problem here, the reverse of
                    ' the lookups above, because two parts may not share a number.
                    LectureFBReader2(FbReader_FD2, "SELECT COUNT(piNoSeq) FROM Pieces WHERE piNumero = '" & CheckApos(Me.sValChampsPourInsert(1)) & "'", FbConn5)
                    FbReader_FD2.Read()

                    If FbReader_FD2.GetValue(0) > 0 Then
                        bDonneesContiennentDesErreurs = True
                        sChampComboTemp = CType(DataGridView1.Rows(1).Cells(1).Value, String)
                        iIndexChampExcel = RetIndexChampsExcel(sChampComboTemp)
                        sMsgBoxReturn = MsgBox(MLString.ml_string(2484, "Le numéro de pièce inscrit dans la cellule ") & RetLettreSelonChiffre(iIndexChampExcel + 1).ToString & iNoLigneExcel.ToString & MLString.ml_string(2485, " du fichier excel existe déjà dans la base de données. Vous ne pouvez inscrire deux pièces avec le même numéro dans la base de données. Voulez-vous continuer la validation du fichier?"), MsgBoxStyle.YesNo, "Vehicle Fleet Manager").ToString()
                        Select Case sMsgBoxReturn
                            Case MsgBoxResult.No.ToString
                                GoTo FinValidation
                            Case MsgBoxResult.Cancel.ToString
                                GoTo FinValidation
                        End Select
                    End If
                    FbReader_FD2.Close()
                    ' Parts lookups use FbConn5, which is why FinValidation closes FbConn5 rather
                    ' than mConn5 outside fuel mode.
                    FbConn5.Close()

                End If

                ' The price update date is optional; it is checked only when non-empty, and "err"
                ' from an empty date-typed cell is reported.
                If CheckApos(Me.sValChampsPourInsert(4)) <> "" Then
                    If Not IsDate(Me.sValChampsPourInsert(4)) Or Me.sValChampsPourInsert(4) = "err" Then
                        bDonneesContiennentDesErreurs = True
                        sChampComboTemp = CType(DataGridView1.Rows(4).Cells(1).Value, String)
                        iIndexChampExcel = RetIndexChampsExcel(sChampComboTemp)
                        sMsgBoxReturn = MsgBox(MLString.ml_string(2283, "La date inscrite dans la cellule ") & RetLettreSelonChiffre(iIndexChampExcel + 1).ToString & iNoLigneExcel.ToString & MLString.ml_string(2284, " du fichier excel est invalide. Voulez-vous continuer la validation du fichier?"), MsgBoxStyle.YesNo, "Vehicle Fleet Manager").ToString()
                        Select Case sMsgBoxReturn
                            Case MsgBoxResult.No.ToString
                                GoTo FinValidation

                            Case MsgBoxResult.Cancel.ToString
                                GoTo FinValidation

                        End Select
                    End If
                End If

                ' The supplier row is mandatory in mapping only; an empty supplier value is not
                ' looked up and later inserts as 0.
                If CheckApos(Me.sValChampsPourInsert(5)) <> "" Then

                    LectureFBReader2(FbReader_FD2, "SELECT COUNT(foNoSeq) FROM Fournisseurs WHERE foNom = '" & CheckApos(Me.sValChampsPourInsert(5)) & "'", FbConn5)
                    FbReader_FD2.Read()

                    If FbReader_FD2.GetValue(0) = 0 Then
                        bDonneesContiennentDesErreurs = True
                        sChampComboTemp = CType(DataGridView1.Rows(5).Cells(1).Value, String)
                        iIndexChampExcel = RetIndexChampsExcel(sChampComboTemp)
                        sMsgBoxReturn = MsgBox(MLString.ml_string(2285, "Le fournisseur inscrit dans la cellule ") & RetLettreSelonChiffre(iIndexChampExcel + 1).ToString & iNoLigneExcel.ToString & MLString.ml_string(2282, " du fichier excel est introuvable dans la base de données. Voulez-vous continuer la validation du fichier?"), MsgBoxStyle.YesNo, "Vehicle Fleet Manager").ToString()
                        Select Case sMsgBoxReturn
                            Case MsgBoxResult.No.ToString
                                GoTo FinValidation

                            Case MsgBoxResult.Cancel.ToString
                                GoTo FinValidation

                        End Select
                    End If
                    FbReader_FD2.Close()
                    FbConn5.Close()
                End If

                ' Only quantity (0) and unit price (3) are numeric; the other indices pass through
                ' the Select untouched.
                For i = 0 To 3  'Vérifie si les valeurs numériques sont correctes.
                    Select Case i
                        Case 0, 3
                            If sValChampsPourInsert(i) = "" Then
                                sValChampsPourInsert(i) = "0"
                            End If

                            If Not IsNumeric(Me.sValChampsPourInsert(i)) Or Me.sValChampsPourInsert(i) = "err" Then
                                bDonneesContiennentDesErreurs = True
                                sChampComboTemp = CType(DataGridView1.Rows(i).Cells(1).Value, String)
                                iIndexChampExcel = RetIndexChampsExcel(sChampComboTemp)
                                sMsgBoxReturn = MsgBox(MLString.ml_string(2288, "La valeur inscrite dans la cellule ") & RetLettreSelonChiffre(iIndexChampExcel + 1).ToString & iNoLigneExcel.ToString & MLString.ml_string(2289, " du fichier excel doit être numérique. Voulez-vous continuer la validation du fichier?"), MsgBoxStyle.YesNo, "Vehicle Fleet Manager").ToString()
                                Select Case sMsgBoxReturn
                                    Case MsgBoxResult.No.ToString
                                        GoTo FinValidation

                                    Case MsgBoxResult.Cancel.ToString
                                        GoTo FinValidation

                                End Select
                            End If
                    End Select
                Next i

            End If

            ' iNoLigneExcel numbers sheet rows for messages, while iNumLigne counts checked
            ' records for the success message.
            iNoLigneExcel = iNoLigneExcel + 1
            iNumLigne = iNumLigne + 1

        Loop

        ' Button2 is enabled only by a check-only pass with no error; an import call or any
        ' reported problem leaves it disabled.
        If bValidationFichierSeulement And bDonneesContiennentDesErreurs = False Then
            MsgBox(MLString.ml_string(2290, "Les ") & iNumLigne.ToString & MLString.ml_string(2291, " enregistrements du fichier excel en cours ont été validés avec succès! "), , "Vehicle Fleet Manager").ToString()
            Me.Button2.Enabled = True
        Else
            Me.Button2.Enabled = False
        End If

' Reached both after a complete pass and from any GoTo; the second reader is still open only when
' the jump happened between a lookup and its Close.
FinValidation:
        If FbReader_FD2 IsNot Nothing AndAlso Not FbReader_FD2.IsClosed Then
            FbReader_FD2.Close()
            ' Fuel lookups ran on mConn5 and parts lookups on FbConn5, so the matching connection
            ' is closed.
            If sTypeImportation = "PE" Then
                mConn5.Close()
            Else
                FbConn5.Close()
            End If
        End If
        FbReader_FD.Close()
        mConn3.Close()

        ' The insert pass runs only after a full check of this same call found no problem,
        ' whatever the user answered in the dialogs.
        If bValidationFichierSeulement = False And bDonneesContiennentDesErreurs = False Then   'Si importation demandée, et qu'aucune erreur n'est relevée:

            iNumLigne = 0

            Try
                ' The connection closed at FinValidation is reopened and the sheet is read again
                ' from its first record.
                mConn3.Open()
            Catch ex As Exception
                MsgBox(MLString.ml_string(2271, "Le fichier excel n'a pas pu être ouvert. S'il est ouvert en mode exclusif, fermez-le et réessayez."), , "Vehicle Fleet Manager").ToString()
                Exit Sub
            End Try

            LectureFBReader(FbReader_FD, "SELECT * FROM [" & Replace(ComboBoxTables.Text, "''", "'") & "]", mConn3)

            Do While FbReader_FD.Read

                ' Values are read fresh; the "0" substitutions made during checking are not kept,
                ' so empty fields are "" again here.
                FillValChampsPourInsert(FbReader_FD)

                If sTypeImportation = "PE" Then

                    ' Fills one missing value among quantity (4), total cost (5) and cost per unit
                    ' (6) from the other two, using implicit number conversion. Example: total 60
                    ' and unit cost 1.5 with no quantity give 60 / 1.5 = 40; quantity 40 with unit
                    ' cost 1.5 give total 60; total 60 and quantity 40 give unit cost 1.5.
                    ' Quantity is computed first, so the later tests see it.
                    If (sValChampsPourInsert(4) = "0" Or sValChampsPourInsert(4) = "") AndAlso (sValChampsPourInsert(5) <> "0" And sValChampsPourInsert(5) <> "" And sValChampsPourInsert(6) <> "0" And sValChampsPourInsert(6) <> "") Then
                        sValChampsPourInsert(4) = sValChampsPourInsert(5) / sValChampsPourInsert(6)

                    End If

                    If (sValChampsPourInsert(5) = "0" Or sValChampsPourInsert(5) = "") AndAlso (sValChampsPourInsert(4) <> "0" And sValChampsPourInsert(4) <> "" And sValChampsPourInsert(6) <> "0" And sValChampsPourInsert(6) <> "") Then
                        sValChampsPourInsert(5) = sValChampsPourInsert(4) * sValChampsPourInsert(6)

                    End If

                    If (sValChampsPourInsert(6) = "0" Or sValChampsPourInsert(6) = "") AndAlso (sValChampsPourInsert(4) <> "" And sValChampsPourInsert(4) <> "0" And sValChampsPourInsert(5) <> "0" And sValChampsPourInsert(5) <> "") Then
                        sValChampsPourInsert(6) = sValChampsPourInsert(5) / sValChampsPourInsert(4)

                    End If

                    ' Takes the highest key among vehicles sharing the number; the check pass has
                    ' already shown at least one exists unless the user chose to continue.
                    LectureFBReader3(FbReader_FD3, "SELECT MAX(veNoSeq) AS veNoSeq FROM Vehicules WHERE veNumero2 = '" & CheckApos(Me.sValChampsPourInsert(0)) & "'", mConn4)
                    FbReader_FD3.Read()
                    Dim iNoVeh As Integer = FbReader_FD3.GetValue(0)
                    FbReader_FD3.Close()
                    mConn4.Close()

                    sValChampsPourInsertFinal(0) = iNoVeh.ToString
                    ' The date text is parsed back into a Date and formatted by FormatDateDBase
                    ' for the SQL statement.
                    sValChampsPourInsertFinal(1) = FormatDateDBase(CType(sValChampsPourInsert(1), Date), "d")

                    If CheckApos(Me.sValChampsPourInsert(2)) = "" Then
                        sValChampsPourInsertFinal(2) = "0"
                    Else
                        ' The subquery text is inserted as the value itself, so the database
                        ' resolves the supplier key when the INSERT runs; an empty supplier stores
                        ' 0.
                        sValChampsPourInsertFinal(2) = "(SELECT MAX(foNoSeq) AS foNoSeq FROM Fournisseurs WHERE foNom = '" & CheckApos(sValChampsPourInsert(2)) & "')"
                    End If

                    If CheckApos(Me.sValChampsPourInsert(3)) = "" Then
                        sValChampsPourInsertFinal(3) = "0"
                    Else
                        sValChampsPourInsertFinal(3) = "(SELECT MAX(coNoSeq) AS coNoSeq FROM Conducteurs WHERE coNumero = '" & CheckApos(sValChampsPourInsert(3)) & "')"
                    End If

                    If CheckApos(Me.sValChampsPourInsert(10)) = "" Then
                        sValChampsPourInsertFinal(10) = "0"
                    Else
                        sValChampsPourInsertFinal(10) = "(SELECT MAX(sepNoSeq) AS sepNoSeq FROM SF_ETATPROV WHERE sepDescription = '" & CheckApos(sValChampsPourInsert(10)) & "')"
                    End If

                    ' Numeric fields 4 to 8 are formatted for the database; empty values here are
                    ' "" because the check pass's "0" was not kept.
                    For i = 4 To 8
                        sValChampsPourInsertFinal(i) = FormatValMoneyDBase(sValChampsPourInsert(i))
                    Next i

                    ' Reference, city and note are quoted as text; index 10 is skipped because it
                    ' already holds a subquery or 0.
                    For i = 9 To 12
                        Select Case i
                            Case 9, 11, 12
                                sValChampsPourInsertFinal(i) = "'" & CheckApos(sValChampsPourInsert(i)) & "'"
                        End Select
                    Next i

                    ExecuteQuery("INSERT INTO PleinsEssence (peNoVehicule, peDate, PENOFOURNISSEUR, PENOCONDUCTEURS, PEQTE, PECOUT, PECOUTSELONQTE, PEODOMETRE, PEODOMETREFIN, PENOFACTURE, PEPROVETAT, PEVILLE, PENOTE) VALUES(" & sValChampsPourInsertFinal(0) & "," & _
                                sValChampsPourInsertFinal(1) & "," & sValChampsPourInsertFinal(2) & "," & sValChampsPourInsertFinal(3) & "," & sValChampsPourInsertFinal(4) & "," & sValChampsPourInsertFinal(5) & "," & sValChampsPourInsertFinal(6) & "," & _
                                sValChampsPourInsertFinal(7) & "," & sValChampsPourInsertFinal(8) & "," & sValChampsPourInsertFinal(9) & "," & sValChampsPourInsertFinal(10) & "," & sValChampsPourInsertFinal(11) & "," & sValChampsPourInsertFinal(12) & ")")

                    ' The highest key of PleinsEssence is read right after the insert to obtain
                    ' the new fill's key for the odometer reading.
                    LectureFBReader3(FbReader_FD3, "SELECT MAX(peNoSeq) FROM PleinsEssence", mConn4)
                    FbReader_FD3.Read()
                    Dim iNoPleinEnCours As Integer = FbReader_FD3.GetValue(0)
                    FbReader_FD3.Close()
                    mConn4.Close()

                    'MAJ Odo
                    If CLng(ConvertNombreValide(sValChampsPourInsertFinal(8))) > 0 Then
                        UpdateAjoutReleveOdo(gAjout, "PE", iNoPleinEnCours, sValChampsPourInsert(1), ConvertNombreValide(sValChampsPourInsertFinal(8)), iNoVeh)
                    ElseIf Val(sValChampsPourInsert(7)) <> 0 Then
                        UpdateAjoutReleveOdo(gAjout, "PE", iNoPleinEnCours, sValChampsPourInsert(1), ConvertNombreValide(sValChampsPourInsertFinal(7)), iNoVeh)
                    End If

                    iNumLigne = iNumLigne + 1

                ElseIf sTypeImportation = "Pieces" Then

                    ' An empty price update date is stored as NULL; non-empty dates were checked
                    ' in the first pass.
                    If sValChampsPourInsert(4) = "" Then
                        sValChampsPourInsertFinal(4) = "NULL"
                    Else
                        sValChampsPourInsertFinal(4) = FormatDateDBase(CType(sValChampsPourInsert(4), Date), "d")
                    End If

                    If CheckApos(Me.sValChampsPourInsert(5)) = "" Then
                        sValChampsPourInsertFinal(5) = "0"
                    Else
                        ' Same principle as the fuel subqueries: the supplier key is resolved at
                        ' insert time, and an empty supplier stores 0.
                        sValChampsPourInsertFinal(5) = "(SELECT First 1 foNoSeq FROM Fournisseurs WHERE foNom = '" & CheckApos(sValChampsPourInsert(5)) & "')"
                    End If

                    ' Quantity and unit price are formatted as numbers; 4 and 5 were already set
                    ' above.
                    For i = 0 To 3
                        Select Case i
                            Case 0, 3
                                sValChampsPourInsertFinal(i) = FormatValMoneyDBase(sValChampsPourInsert(i))
                        End Select
                    Next i

                    ' Part number, description and manufacturer are quoted as text; the other
                    ' indices in the range keep the values set above.
                    For i = 1 To 6
                        Select Case i
                            Case 1, 2, 6
                                sValChampsPourInsertFinal(i) = "'" & CheckApos(sValChampsPourInsert(i)) & "'"
                        End Select
                    Next i

                    ExecuteQuery("INSERT INTO Pieces (piQteEnMain, piNumero, piDescription, piCout, piDateMAJPrix, piNoFourn, piManufacturier) VALUES(" & sValChampsPourInsertFinal(0) & "," & _
                                sValChampsPourInsertFinal(1) & "," & sValChampsPourInsertFinal(2) & "," & sValChampsPourInsertFinal(3) & "," & sValChampsPourInsertFinal(4) & "," & sValChampsPourInsertFinal(5) & "," & sValChampsPourInsertFinal(6) & ")")

                    iNumLigne = iNumLigne + 1

                End If
            Loop

            FbReader_FD.Close()
            mConn3.Close()

            ' The count covers only rows inserted by this pass.
            MsgBox(iNumLigne.ToString & MLString.ml_string(2292, " enregistrements ont été importés avec succès! "), , "Vehicle Fleet Manager").ToString()
            Me.Button2.Enabled = False

        End If

    End Sub

    ''' <summary>
    ''' Returns the position of the first sheet column whose name equals sNomChamps, or -1 when none
    ''' match. Example: with names Unit, Date, Litres, N/D and a count of 3, "Date" gives 1 while
    ''' "N/D" gives -1 because the extra last slot is outside the search.
    ''' </summary>
    Public Function RetIndexChampsExcel(ByVal sNomChamps As String) As Integer   'Retourne le numéro du champ Excel en cours.

        Dim iIndexChampExcel As Integer = -1
        For i As Integer = 0 To (NB_ChampsExcelEnCours - 1)
            If sNomChampsExcel(i) = sNomChamps Then
                iIndexChampExcel = i
                Exit For
            End If
        Next i

        Return iIndexChampExcel

    End Function

    ''' <summary>
    ''' Runs the check again with import enabled, so the insert pass still requires a clean check;
    ''' the button is then disabled so a further import needs a new check-only pass.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        InsertionDBase(False)
        Me.Button2.Enabled = False
    End Sub

    Private Sub btnSelImage2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelImage2.Click
        Dim sPath As String = ""

        ' Clearing the name first makes a cancelled dialog return "", which stops the load below.
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.ShowDialog()
        sPath = OpenFileDialog1.FileName
        If sPath = "" Then Exit Sub

        Me.Txt_Feuille2.Text = sPath

        ChargerFichier()
        ' A new file must pass a check-only run before it can be imported.
        Me.Button2.Enabled = False

    End Sub

    Private Sub ComboBoxTables_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxTables.SelectedIndexChanged

        ' Selecting another sheet rebuilds the grid and drops every column mapping made so far.
        RefreshGrid()

    End Sub

End Class
