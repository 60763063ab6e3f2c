' Stands in for the Microsoft ACE OLE DB provider's Excel driver ("Provider=Microsoft.ACE.OLEDB.12.0;
' Data Source=<workbook>;Extended Properties=Excel 8.0"), read through ExcelDataReader (.xls and
' .xlsx). As with ACE: each sheet is a table named "Sheet1$" ('My sheet$' when the name holds other
' characters than letters, digits and _), listed by name; row 1 gives the column names (F1, F2…
' where empty, "." read as "#") unless HDR=No; a column's type is that of most of its values
' (Double, DateTime, Boolean or String), the other values converted to it, or null where they
' can't be. Only "SELECT * FROM [Sheet1$]" is understood.
Namespace Global.System.Data.OleDb

    Friend Class OleDbExcelWorkbook

        Friend Chemin As String
        Private ReadOnly mFeuilles As New List(Of DataTable)

        Friend Shared Function Load(ByVal chemin As String, ByVal bEntete As Boolean) As OleDbExcelWorkbook
            Dim classeur As New OleDbExcelWorkbook()
            classeur.Chemin = chemin
            Using flux As Global.System.IO.Stream = Global.System.IO.File.Open(chemin, Global.System.IO.FileMode.Open, Global.System.IO.FileAccess.Read, Global.System.IO.FileShare.ReadWrite)
                Using lecteur As Global.ExcelDataReader.IExcelDataReader = Global.ExcelDataReader.ExcelReaderFactory.CreateReader(flux)
                    Do
                        Dim lignes As New List(Of Object())
                        While lecteur.Read()
                            Dim valeurs(lecteur.FieldCount - 1) As Object
                            For i As Integer = 0 To lecteur.FieldCount - 1
                                valeurs(i) = lecteur.GetValue(i)
                                If TypeOf valeurs(i) Is String AndAlso CStr(valeurs(i)) = "" Then valeurs(i) = Nothing
                            Next
                            lignes.Add(valeurs)
                        End While
                        classeur.mFeuilles.Add(Feuille(lecteur.Name, lignes, bEntete))
                    Loop While lecteur.NextResult()
                End Using
            End Using
            Return classeur
        End Function

        ' The name ACE gives a sheet in the TABLE_NAME column.
        Private Shared Function NomTable(ByVal nomFeuille As String) As String
            If Global.System.Text.RegularExpressions.Regex.IsMatch(nomFeuille, "^[A-Za-z0-9_]+$") Then Return nomFeuille & "$"
            Return "'" & nomFeuille.Replace("'", "''") & "$'"
        End Function

        Private Shared Function Feuille(ByVal nomFeuille As String, ByVal lignes As List(Of Object()), ByVal bEntete As Boolean) As DataTable
            ' Trailing empty rows are not part of the sheet.
            While lignes.Count > 0 AndAlso Array.TrueForAll(lignes(lignes.Count - 1), Function(v) v Is Nothing)
                lignes.RemoveAt(lignes.Count - 1)
            End While
            Dim nbColonnes As Integer = 0
            For Each l As Object() In lignes
                nbColonnes = Math.Max(nbColonnes, l.Length)
            Next
            Dim table As New DataTable(NomTable(nomFeuille))
            Dim premiere As Integer = If(bEntete AndAlso lignes.Count > 0, 1, 0)
            For c As Integer = 0 To nbColonnes - 1
                Dim nom As String = ""
                If premiere = 1 AndAlso c < lignes(0).Length AndAlso lignes(0)(c) IsNot Nothing Then nom = lignes(0)(c).ToString().Replace(".", "#")
                If nom = "" OrElse table.Columns.Contains(nom) Then nom = "F" & (c + 1).ToString()
                ' The type most of the column's values have.
                Dim compte As New Dictionary(Of Type, Integer)
                For r As Integer = premiere To lignes.Count - 1
                    Dim v As Object = If(c < lignes(r).Length, lignes(r)(c), Nothing)
                    If v Is Nothing Then Continue For
                    Dim t As Type = If(TypeOf v Is Double OrElse TypeOf v Is DateTime OrElse TypeOf v Is Boolean, v.GetType(), GetType(String))
                    compte(t) = If(compte.ContainsKey(t), compte(t), 0) + 1
                Next
                Dim typeColonne As Type = GetType(String)
                Dim maxi As Integer = 0
                For Each kv As KeyValuePair(Of Type, Integer) In compte
                    If kv.Value > maxi OrElse (kv.Value = maxi AndAlso kv.Key Is GetType(String)) Then
                        typeColonne = kv.Key
                        maxi = kv.Value
                    End If
                Next
                table.Columns.Add(nom, typeColonne)
            Next
            For r As Integer = premiere To lignes.Count - 1
                Dim ligne As DataRow = table.NewRow()
                For c As Integer = 0 To nbColonnes - 1
                    Dim v As Object = If(c < lignes(r).Length, lignes(r)(c), Nothing)
                    ligne(c) = Convertir(v, table.Columns(c).DataType)
                Next
                table.Rows.Add(ligne)
            Next
            Return table
        End Function

        Private Shared Function Convertir(ByVal v As Object, ByVal t As Type) As Object
            If v Is Nothing Then Return DBNull.Value
            If v.GetType() Is t Then Return v
            If t Is GetType(String) Then
                If TypeOf v Is Double Then Return CDbl(v).ToString(Global.System.Globalization.CultureInfo.InvariantCulture)
                Return v.ToString()
            End If
            Try
                Return Convert.ChangeType(v, t)
            Catch
                Return DBNull.Value
            End Try
        End Function

        ' One row per sheet, sorted by TABLE_NAME, as ACE gives them.
        Friend Function SchemaTables() As DataTable
            Dim t As New DataTable("Tables")
            t.Columns.Add("TABLE_CATALOG", GetType(String))
            t.Columns.Add("TABLE_SCHEMA", GetType(String))
            t.Columns.Add("TABLE_NAME", GetType(String))
            t.Columns.Add("TABLE_TYPE", GetType(String))
            Dim noms As New List(Of String)
            For Each f As DataTable In mFeuilles
                noms.Add(f.TableName)
            Next
            noms.Sort(StringComparer.OrdinalIgnoreCase)
            For Each n As String In noms
                t.Rows.Add(DBNull.Value, DBNull.Value, n, "TABLE")
            Next
            Return t
        End Function

        ' SELECT * FROM [Sheet1$] (or ['My sheet$'], or Sheet1$): a copy of the sheet.
        Friend Function Selectionner(ByVal sRequete As String) As DataTable
            Dim m As Global.System.Text.RegularExpressions.Match = Global.System.Text.RegularExpressions.Regex.Match(sRequete, "^\s*SELECT\s+\*\s+FROM\s+(?:\[(?<n>[^\]]+)\]|(?<n>\S+))\s*;?\s*$", Global.System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            If Not m.Success Then Throw New NotSupportedException("Only SELECT * FROM [Sheet$] is read from an Excel workbook here: " & sRequete)
            Dim nom As String = m.Groups("n").Value
            If nom.Length > 1 AndAlso nom.StartsWith("'") AndAlso nom.EndsWith("'") Then nom = nom.Substring(1, nom.Length - 2).Replace("''", "'")
            If nom.EndsWith("$") Then nom = nom.Substring(0, nom.Length - 1)
            For Each f As DataTable In mFeuilles
                If String.Equals(f.TableName, NomTable(nom), StringComparison.OrdinalIgnoreCase) Then Return f.Copy()
            Next
            Throw New InvalidOperationException("The Microsoft Access database engine could not find the object '" & m.Groups("n").Value & "'.")
        End Function

    End Class

End Namespace
