Public Class ImportTests

    Private Shared Function Classeur(ByVal sNom As String) As String
        Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data", sNom)
    End Function

    ' Fuel menu: a workbook of three fill-ups whose third vehicle is unknown. The validation
    ' reports its cell and leaves the import button off; the sheet without that row validates and
    ' imports the two good fill-ups, each with its odometer reading.
    <Fact>
    Public Sub ImportPleinsEssence()
        NouvelleBase()
        ExecuteQuery("INSERT INTO Vehicules (veNumero2) VALUES ('V-100')")
        ExecuteQuery("INSERT INTO Vehicules (veNumero2) VALUES ('V-200')")
        ExecuteQuery("INSERT INTO Fournisseurs (foNom) VALUES ('Station Nord')")

        Using frm As New Frm_ImportExcel, repondeur As New RepondeurMessages(DialogResult.No, Classeur("pleins.xls"))
            frm.sTypeImportation = "PE"
            frm.Show()
            frm.btnSelImage2.PerformClick()

            frm.ComboBoxTables.SelectedItem = "Pleins$"
            AssocierColonnes(frm, "Unite", "Date", "Fournisseur", Nothing, "Litres", "Cout", Nothing, Nothing, "OdoFin")
            frm.Button1.PerformClick()
            Assert.Single(repondeur.Messages)
            Assert.Contains("cellule A4 ", repondeur.Messages(0))
            Assert.False(frm.Button2.Enabled)

            frm.ComboBoxTables.SelectedItem = "Corrige$"
            AssocierColonnes(frm, "Unite", "Date", "Fournisseur", Nothing, "Litres", "Cout", Nothing, Nothing, "OdoFin")
            frm.Button1.PerformClick()
            Assert.True(frm.Button2.Enabled, String.Join(" | ", repondeur.Messages))
            frm.Button2.PerformClick()
        End Using

        Assert.Equal(2, CInt(RetUneValeurDBase("COUNT(*)", "PleinsEssence", "", "Int", False)))
        Dim sNoV100 As String = RetUneValeurDBase("veNoSeq", "Vehicules", "WHERE veNumero2 = 'V-100'", "String", False)
        Assert.Equal(1.5, CDbl(RetUneValeurDBase("peCoutSelonQte", "PleinsEssence", "WHERE peNoVehicule = " & sNoV100, "String", False)), 3)
        Assert.Equal(10400, CInt(RetUneValeurDBase("roOdometre", "ReleveOdometre", "WHERE roProv = 'PE' AND roNoVehicule = " & sNoV100, "String", False)))
    End Sub

    ' Fuel menu: dates written as text, the second one left empty. The validation reports that
    ' cell and leaves the import button off.
    <Fact>
    Public Sub ImportPleinsEssenceSansDateEstRefuse()
        NouvelleBase()
        ExecuteQuery("INSERT INTO Vehicules (veNumero2) VALUES ('V-100')")
        ExecuteQuery("INSERT INTO Vehicules (veNumero2) VALUES ('V-200')")

        Using frm As New Frm_ImportExcel, repondeur As New RepondeurMessages(DialogResult.No, Classeur("pleins-dates-texte.xlsx"))
            frm.sTypeImportation = "PE"
            frm.Show()
            frm.btnSelImage2.PerformClick()
            AssocierColonnes(frm, "Unite", "Date", Nothing, Nothing, "Litres", "Cout")
            frm.Button1.PerformClick()
            Assert.Single(repondeur.Messages)
            Assert.Contains("cellule B3 ", repondeur.Messages(0))
            Assert.False(frm.Button2.Enabled)
        End Using
    End Sub

    ' Parts window's import: two parts of a known supplier are validated, then imported.
    <Fact>
    Public Sub ImportPieces()
        NouvelleBase()
        ExecuteQuery("INSERT INTO Fournisseurs (foNom) VALUES ('Station Nord')")

        Using frm As New Frm_ImportExcel, repondeur As New RepondeurMessages(DialogResult.No, Classeur("pieces.xls"))
            frm.sTypeImportation = "Pieces"
            frm.Show()
            frm.btnSelImage2.PerformClick()
            AssocierColonnes(frm, "Qte", "Numero", "Description", "Prix", Nothing, "Fournisseur")
            frm.Button1.PerformClick()
            Assert.True(frm.Button2.Enabled, String.Join(" | ", repondeur.Messages))
            frm.Button2.PerformClick()
        End Using

        Assert.Equal(2, CInt(RetUneValeurDBase("COUNT(*)", "Pieces", "", "Int", False)))
        Assert.Equal(RetUneValeurDBase("foNoSeq", "Fournisseurs", "", "String", False), RetUneValeurDBase("piNoFourn", "Pieces", "WHERE piNumero = 'P-100'", "String", False))
        Assert.Equal(12.5, CDbl(RetUneValeurDBase("piCout", "Pieces", "WHERE piNumero = 'P-100'", "String", False)), 3)
    End Sub

    ' Custom import: one sheet, vehicles (with their first odometer reading), employees and
    ' suppliers side by side, two of each, imported by the three buttons. The vehicles' alerts are
    ' then computed, as the daily update at start does, from the reminder counts the import leaves out.
    <Fact>
    Public Sub ImportPersonnalise()
        NouvelleBase()

        Using frm As New Frm_ImportExcelCustom, repondeur As New RepondeurMessages(DialogResult.No, Classeur("custom.xls"))
            frm.Show()
            frm.btnSelImage2.PerformClick()
            frm.Button2.PerformClick()
            frm.btnImportEmpl.PerformClick()
            frm.btnImportFournisseurs.PerformClick()
            Assert.Equal(3, repondeur.Messages.Count)
            Assert.All(repondeur.Messages, Sub(s) Assert.StartsWith("2 enregistrements", s))
        End Using

        Assert.Equal(2, CInt(RetUneValeurDBase("COUNT(*)", "Vehicules", "", "Int", False)))
        Assert.Equal(New Date(2026, 6, 30), CDate(RetUneValeurDBase("veDateExpireAssurance", "Vehicules", "WHERE veNumero2 = 'V-300'", "String", False)))
        Assert.Equal(12000, CInt(RetUneValeurDBase("roOdometre", "ReleveOdometre", "WHERE roNoVehicule = (SELECT veNoSeq FROM Vehicules WHERE veNumero2 = 'V-300')", "String", False)))
        Assert.Equal(2, CInt(RetUneValeurDBase("COUNT(*)", "Conducteurs", "WHERE coIsConducteur = 1", "Int", False)))
        Assert.Equal("Lyon", RetUneValeurDBase("foVille", "Fournisseurs", "WHERE foNom = 'Garage Sud'", "String", False))
        UpdateAlertes(CInt(RetUneValeurDBase("veNoSeq", "Vehicules", "WHERE veNumero2 = 'V-300'", "Int", False)))
        Assert.Equal(1, CInt(RetUneValeurDBase("COUNT(*)", "Alertes", "WHERE alTypeAlerte = 'ASSURA'", "Int", False)))
    End Sub

    ' Custom import of a vehicle whose odometer unit is written out ("Kilomètres"): it is
    ' imported, read in km.
    <Fact>
    Public Sub ImportPersonnaliseDUneUniteDOdometreEnToutesLettres()
        NouvelleBase()

        Using frm As New Frm_ImportExcelCustom, repondeur As New RepondeurMessages(DialogResult.No, Classeur("custom-unite.xlsx"))
            frm.Show()
            frm.btnSelImage2.PerformClick()
            frm.Button2.PerformClick()
            Assert.Equal({"1 enregistrements ont été importés avec succès! "}, repondeur.Messages)
        End Using

        Assert.Equal(1, CInt(RetUneValeurDBase("veLectureOdometreEn", "Vehicules", "WHERE veNumero2 = 'V-500'", "Int", False)))
    End Sub

    ' Odometer readings menu: column A the vehicle, column B the reading, stamped with the date
    ' picked; the first row under the header row is imported too.
    <Fact>
    Public Sub ImportRelevesOdometre()
        NouvelleBase()
        ExecuteQuery("INSERT INTO Vehicules (veNumero2) VALUES ('V-100')")
        ExecuteQuery("INSERT INTO Vehicules (veNumero2) VALUES ('V-200')")

        ImporterReleves("releves.xls", New Date(2025, 3, 10))
        Assert.Equal(10500, CInt(RetUneValeurDBase("roOdometre", "ReleveOdometre", "WHERE roDate = '2025-03-10' AND roNoVehicule = (SELECT veNoSeq FROM Vehicules WHERE veNumero2 = 'V-100')", "String", False)))
        Assert.Equal(20500, CInt(RetUneValeurDBase("roOdometre", "ReleveOdometre", "WHERE roDate = '2025-03-10' AND roNoVehicule = (SELECT veNoSeq FROM Vehicules WHERE veNumero2 = 'V-200')", "String", False)))

        ' A workbook whose second vehicle has an empty reading cell: it is stored as 0 and the
        ' import goes on to its end.
        ImporterReleves("releves-vide.xlsx", New Date(2025, 3, 11))
        Assert.Equal(0, CInt(RetUneValeurDBase("roOdometre", "ReleveOdometre", "WHERE roDate = '2025-03-11' AND roNoVehicule = (SELECT veNoSeq FROM Vehicules WHERE veNumero2 = 'V-200')", "String", False)))

        ' Picked under the French culture with a day above 12: the readings keep that date.
        EnFrancais(Sub() ImporterReleves("releves.xls", New Date(2025, 3, 17)))
        Assert.Equal(10500, CInt(RetUneValeurDBase("roOdometre", "ReleveOdometre", "WHERE roDate = '2025-03-17' AND roNoVehicule = (SELECT veNoSeq FROM Vehicules WHERE veNumero2 = 'V-100')", "String", False)))
    End Sub

    ' Runs the odometer import of one workbook, stamped with dReleve; it ends with its one message.
    Private Shared Sub ImporterReleves(ByVal sClasseur As String, ByVal dReleve As Date)
        Using frm As New Frm_ImportRO, repondeur As New RepondeurMessages(DialogResult.No, Classeur(sClasseur))
            frm.Show()
            frm.btnSelImage2.PerformClick()
            frm.DateTimePicker1.Value = dReleve
            frm.Button2.PerformClick()
            Assert.Equal({"Importation terminée!"}, repondeur.Messages)
        End Using
    End Sub

    ' Sets the Excel column picked for each target field, row by row of the form's grid.
    Private Shared Sub AssocierColonnes(ByVal frm As Frm_ImportExcel, ByVal ParamArray colonnes() As String)
        For i As Integer = 0 To colonnes.Length - 1
            If colonnes(i) IsNot Nothing Then frm.DataGridView1.Rows(i).Cells(1).Value = colonnes(i)
        Next
    End Sub

End Class

''' <summary>
''' Answers the dialogs that a form opens while a test drives it: a message box is read (its text
''' kept in Messages) and closed with the answer given; a file dialog opens the workbook given.
''' </summary>
Friend Class RepondeurMessages
    Implements IDisposable

    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly mReponse As DialogResult
    Private ReadOnly msFichier As String
    Private WithEvents mTimer As New Timer With {.Interval = 50}

    Public Sub New(ByVal reponse As DialogResult, Optional ByVal sFichier As String = Nothing)
        mReponse = reponse
        msFichier = sFichier
        mTimer.Start()
    End Sub

    Private Sub mTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles mTimer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Visible OrElse f.DialogResult <> DialogResult.None Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                Messages.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                f.DialogResult = mReponse
            ElseIf f.GetType().Name = "DialogForm" AndAlso msFichier IsNot Nothing Then
                ' The file name box is the one that can be typed in (the other lists the filters).
                Descendants(f).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle <> ComboBoxStyle.DropDownList).Text = msFichier
                CType(f.AcceptButton, Button).PerformClick()
            End If
        Next
    End Sub

    Private Shared Iterator Function Descendants(ByVal parent As Control) As IEnumerable(Of Control)
        For Each c As Control In parent.Controls
            Yield c
            For Each d As Control In Descendants(c)
                Yield d
            Next
        Next
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        mTimer.Dispose()
    End Sub

End Class
