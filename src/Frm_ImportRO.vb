Imports System.Data.OleDb
Imports System.Environment
Imports Microsoft.Win32.Registry


''' <summary>
''' Imports odometer readings from the chosen Excel file's worksheet whose name sorts first into
''' ReleveOdometre, all stamped with the date picked on the form.
''' </summary>
Public Class Frm_ImportRO

    Dim sNomFichierExcel As String = ""
    Dim bChargementFichierEnCours As Boolean
    ''' <summary>
    ''' Filled by ChargerFichier. Button2_Click reads only entry 0, so a file must have been loaded
    ''' first.
    ''' </summary>
    Dim oSheets As New List(Of Object)
    ''' <summary>
    ''' Lists the workbook's worksheets into oSheets, sorted by name (named ranges are left out). If
    ''' the file cannot be opened, it shows a message and returns with oSheets and
    ''' bChargementFichierEnCours unchanged.
    ''' </summary>
    Sub ChargerFichier()
        bChargementFichierEnCours = True
        Dim oCOLConexcel As OleDbConnection
        Dim oadpDonneesxl As OleDbDataAdapter
        Dim oDataTable As DataTable
        Dim oDR As OleDbDataReader = Nothing

        sNomFichierExcel = Txt_Feuille2.Text

        oCOLConexcel = New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & sNomFichierExcel & ";Extended Properties=Excel 8.0")
        Dim selectCMD = New OleDbCommand
        selectCMD.connection = oCOLConexcel

        oadpDonneesxl = New OleDb.OleDbDataAdapter(selectCMD)
        Try
            oCOLConexcel.Open()
        Catch ex As Exception
            MsgBox(ml_string(2271, "Le fichier excel n'a pas pu être ouvert. S'il est ouvert en mode exclusif, fermez-le et réessayez.") & " EXCEPTION : " & ex.Message, MsgBoxStyle.OkOnly, "Vehicle Fleet Manager").ToString()
            Exit Sub
        End Try
        '
        '  Retrieve the list of worksheets in a workbook
        '

        '########################################################

        'Get the schema table. This will contain a listing of all of the worksheets and named ranges
        oDataTable = oCOLConexcel.GetOleDbSchemaTable(OleDb.OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, "TABLE"})


        '########################################################
        oSheets.Clear()
        ' Only worksheets ("Name$" or 'My name$') are kept; they keep the order of the schema table,
        ' which is by name and not the workbook's, and entry 0 is the one imported.
        For i As Integer = 0 To oDataTable.Rows.Count - 1
            If oDataTable.Rows(i).Item("TABLE_NAME").ToString.TrimEnd("'"c).EndsWith("$") Then oSheets.Add(oDataTable.Rows(i).Item("TABLE_NAME"))
        Next

        oCOLConexcel.Close() 'fermer la connection
        bChargementFichierEnCours = False
    End Sub
    Private Sub btnSelImage2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSelImage2.Click
        Dim sNomFichier As String = ""

        OpenFileDialog1.FileName = ""
        OpenFileDialog1.ShowDialog()

        sNomFichier = OpenFileDialog1.FileName

        ' An empty name means the dialog was cancelled, so the current file stays selected.
        If sNomFichier = "" Then

        Else
            Txt_Feuille2.Text = sNomFichier
            ChargerFichier()
            Button2.Enabled = Not bChargementFichierEnCours AndAlso oSheets.Count > 0
        End If
    End Sub
    Private Sub Frm_ImportRO_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DateTimePicker1.Value = Today.Date
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim DR As OleDbDataReader = Nothing
        Dim DR2 As OleDbDataReader = Nothing
        Dim DR3 As OleDbDataReader = Nothing
        ' The database's day.month.year form, whatever the current culture. The result goes into
        ' the SQL as a quoted literal.
        Dim dateReleve As String = Format(DateTimePicker1.Value, "dd.MM.yyyy")
        ' Counts spreadsheet rows, so the first data row is row 2.
        Dim iCompteur As Integer = 2 'La ligne d'entête est ignorée
        Dim idx As Integer = 0

        Dim bFormatColonnesIgnoré As Boolean = False

        Dim valeurFormatee As String

        'Tableau des entêtes dans les colonnes dans les feuilles du fichier excel 
        Dim TabCleEntete(37) As String
        Dim TabUciEntete(37) As String

        Dim oCOLConexcel As OleDbConnection

        oCOLConexcel = New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & sNomFichierExcel & ";Extended Properties=Excel 8.0")
        Try
            oCOLConexcel.Open()
        Catch ex As Exception
            MsgBox(ml_string(2271, "Le fichier excel n'a pas pu être ouvert. S'il est ouvert en mode exclusif, fermez-le et réessayez."), MsgBoxStyle.OkOnly, "Vehicle Fleet Manager").ToString()
            Exit Sub
        End Try
        Try

        LectureFBReader(DR, "SELECT * FROM [" & oSheets(0).ToString & "]", oCOLConexcel)

        While DR.Read

            ' The first row whose column A is empty, or 0 when the column is numeric, ends the
            ' import. Rows after it are never read, and "Importation terminée" is not shown. Other
            ' column types are not checked.
            Select Case DR.GetFieldType(0).ToString
                Case "System.String"
                    If DR.GetValue(0) Is DBNull.Value OrElse DR.GetString(0) = "" Then
                        Exit Sub
                    End If
                Case "System.Double"
                    If DR.GetValue(0) Is DBNull.Value OrElse DR.GetValue(0) = 0 Then
                        Exit Sub
                    End If
            End Select

            iCompteur = iCompteur + 1
            Trace.WriteLine(DR.GetValue(0))
            Trace.WriteLine(DR.GetValue(1))

            ' A duplicate has the same date, vehicle and odometer. Yes inserts it again. No stops
            ' the import, and rows already inserted stay in the database.
            If RetUneValeurDBase("COUNT(roNoSeq)", "ReleveOdometre", "WHERE roDate = '" & dateReleve & "' AND roNoVehicule = (SELECT veNoSeq FROM Vehicules WHERE veNumero2 = '" & Replace(CStr(DR.GetValue(0)), "'", "''") & "') AND roOdometre = " & FormatValMoneyDBase(DR.GetValue(1).ToString), "String", False) > 0 Then
                Select Case MsgBox("La base de données contient déjà un enregistrement identique à celui que vous êtes sur le point d'ajouter. Êtes-vous certain de vouloir continuer? Si vous répondez oui, l'enregistrement sera enregistré en double, si vous répondez non, l'importation se terminera.", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, "Attention!")
                    Case MsgBoxResult.Yes
                    Case MsgBoxResult.No
                        Exit Sub
                End Select
            End If

            ' Unknown vehicle numbers are reported and skipped, and the import continues with the
            ' next row.
            If RetUneValeurDBase("COUNT(veNoSeq)", "Vehicules", "WHERE veNumero2 = '" & Replace(CStr(DR.GetValue(0)), "'", "''") & "'", "String", False) = 0 Then
                MsgBox("Le numéro de véhicule " & CStr(DR.GetValue(0)) & " n'existe pas dans la base de données. Le relevé comportant ce numéro de véhicule sera ignoré.", MsgBoxStyle.Exclamation, "Attention!")
            Else
                ' An empty or non-numeric odometer is stored as 0.
                If DR.GetValue(1) Is DBNull.Value OrElse CStr(DR.GetValue(1)) = "" Then
                    valeurFormatee = 0
                Else
                    If Not IsNumeric(CStr(DR.GetValue(1))) Then
                        valeurFormatee = 0
                    Else
                        valeurFormatee = FormatValMoneyDBase(DR.GetValue(1))
                    End If
                End If
                ' The vehicle key is looked up by veNumero2 in a subquery. Apostrophes are doubled
                ' to keep the literal intact.
                ExecuteQuery("INSERT INTO ReleveOdometre (roDate, roNoVehicule, roOdometre) VALUES('" & dateReleve & "', (SELECT veNoSeq FROM Vehicules WHERE veNumero2 = '" & Replace(CStr(DR.GetValue(0)), "'", "''") & "'), " & valeurFormatee & ")")
            End If
        End While

        MsgBox("Importation terminée!", MsgBoxStyle.Information, "")
        Finally
            If DR IsNot Nothing Then DR.Close()
            oCOLConexcel.Close()
        End Try
    End Sub
End Class
