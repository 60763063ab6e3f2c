' Employees and drivers: the employee list (Frm_Personnel) and its add/edit windows for the
' employee, the vehicles driven, the accidents and the driver files, and the vehicle documents of
' Frm_Main's tpDocuments tab, each through the forms' own code on a fresh database.
Public Class PersonnelTests

    Private ReadOnly Formes As VehicleFleetManager.My.MyProject.MyForms = VehicleFleetManager.My.MyProject.Forms

    ' Runs action once, at the first idle moment of the message loop (of a dialog about to open)
    ' when pret() holds.
    Private Sub Quand(ByVal pret As Func(Of Boolean), ByVal action As System.Action)
        Dim h As EventHandler = Nothing
        h = Sub()
                If Not pret() Then Exit Sub
                RemoveHandler Application.Idle, h
                action()
            End Sub
        AddHandler Application.Idle, h
    End Sub

    Private Function Valeur(ByVal sRequete As String) As String
        Dim Reader As Object = Nothing
        LectureFBReader(Reader, sRequete)
        Reader.Read()
        Valeur = Reader.GetValue(0).ToString
        Reader.Close()
    End Function

    ' A fresh database, the workstation settings at the defaults Frm_Main's Load gives an empty
    ' config.cfg (widths 100, columns and boxes ticked), and the settings folder.
    Private Sub NouvelleBaseEtConfig()
        Directory.CreateDirectory(Path.Combine(NouvelleBase(), "VehicleFleetManager"))
        For Each Champ As System.Reflection.FieldInfo In GetType(Module1).GetFields()
            If Not Champ.FieldType Is GetType(Integer) OrElse Not Champ.Name Like "g#*" Then Continue For
            If Champ.Name Like "g*LargColonne*" Then
                Champ.SetValue(Nothing, 100)
            ElseIf Champ.Name Like "g*LargFenetre*" Or Champ.Name Like "g*HautFenetre*" Then
                Champ.SetValue(Nothing, 700)
            ElseIf Champ.Name Like "g*Colonne*" Or Champ.Name Like "g*[Cc]hk*" Then
                Champ.SetValue(Nothing, 1)
            End If
        Next
    End Sub

    ' The employee list is shown and closed around each test; closing a dialog leaves a
    ' WindowsFormsSynchronizationContext under which FermetureDBase never returns.
    Private Sub Fermer()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Close()
        Next
        Threading.SynchronizationContext.SetSynchronizationContext(Nothing)
        FermetureDBase()
    End Sub

    ' Adds an employee through Frm_Personnel's Ajouter and the edit window; returns its coNoSeq.
    Public sTrace As String = ""
    Private Function AjouterEmploye(ByVal sNom As String, ByVal bConducteur As Boolean) As Integer
        Quand(Function() Formes.Frm_PersonnelAjoutModif.Visible, Sub()
                                                                     With Formes.Frm_PersonnelAjoutModif
                                                                         .Txt_Feuille4.Text = "Luc"
                                                                         .Txt_Feuille5.Text = sNom
                                                                         .ChkBox1.Checked = bConducteur
                                                                         sTrace &= "avant;"
                                                                         Try
                                                                         .Enregistrer()
                                                                         Catch ex As Exception
                                                                         sTrace &= ex.ToString
                                                                         End Try
                                                                         sTrace &= "apres;"
                                                                     End With
                                                                 End Sub)
        sTrace &= "show;"
        Formes.Frm_Personnel.AjouterEnreg()
        Return Formes.Frm_Personnel.NoSeqEnCours
    End Function

    ' An employee is added (the list points at him), then given an expired licence: the save
    ' updates the row and UpdateAlertes raises his PERMCO alert.
    <Fact>
    Public Sub UnEmployeEstAjoutePuisModifie()
        NouvelleBaseEtConfig()
        Try
            Formes.Frm_Personnel.Show()
            Dim iNoSeq As Integer = AjouterEmploye("Tremblay", True)
            File.WriteAllText("/tmp/pers_trace.txt", iNoSeq & "/" & Valeur("SELECT COUNT(*) FROM Conducteurs") & "/" & Formes.Frm_Personnel.DataGridView1.Rows.Count & "/" & Formes.Frm_PersonnelAjoutModif.Visible & "/" & gsQueryEnCours & sTrace)
            Assert.Equal("Luc|Tremblay|1|0", Valeur("SELECT coPrenom || '|' || coNom || '|' || coIsConducteur || '|' || coInactif FROM Conducteurs WHERE coNoSeq = " & iNoSeq))
            Assert.Equal("TREMBLAY, Luc", Formes.Frm_Personnel.DataGridView1.SelectedRows(0).Cells(1).Value.ToString)

            Quand(Function() Formes.Frm_PersonnelAjoutModif.Visible, Sub()
                                                                         With Formes.Frm_PersonnelAjoutModif
                                                                             .Txt_Feuille23.Text = "T1234"
                                                                             .DateTimePicker24.Checked = True
                                                                             .DateTimePicker24.Value = Today.AddDays(-3)
                                                                             .Enregistrer()
                                                                         End With
                                                                     End Sub)
            Formes.Frm_Personnel.ModifierEnreg()
            Assert.Equal("T1234", Valeur("SELECT coNoPermis FROM Conducteurs WHERE coNoSeq = " & iNoSeq))
            Assert.Equal(Today.AddDays(-3), CDate(Valeur("SELECT alDateRef FROM Alertes WHERE alTypeAlerte = 'PERMCO' AND alNoConducteur = " & iNoSeq)))
        Finally
            Fermer()
        End Try
    End Sub

End Class
