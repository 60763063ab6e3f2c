''' <summary>
''' Add or edit window for one FichiersVehicules row, opened from the tpDocuments tab of Frm_Main.
''' gActionFichiersVehiculesEnCours selects the mode: 1 edits the row gNoSeqFichiersVehiculesEnCours
''' and 2 adds a row for NoVehiculeEnCours.
''' </summary>
Public Class Frm_FichiersVehiculesAjoutModif

    Public NoVehiculeEnCours As Integer = 0 ' Renseigné par Frm_Main avant l'appel de cette feuille
    ''' <summary>
    ''' Only set after an insert, and then passed to Frm_Main so it can locate the new row.
    ''' </summary>
    Private NouvNoSeq As Integer = 0

    ''' <summary>
    ''' Field index i binds to Txt_Feuille{i}: 0 fvID, 1 fvTitre, 2 fvChemin (set by the browse
    ''' button), 3 fvNote.
    ''' </summary>
    Public Const NB_ChampsEditable As Integer = 4
    Public sChampsEditable() As String
    Public sTypeControleChampsEditable() As String

    Public sTable As String = "FichiersVehicules"
    Public sChampsRef As String = "fvNoSeq"

    Public CasesTexte As New List(Of TextBox)
    Public DateTimePicks As New List(Of DateTimePicker)
    Public ComboBoxes As New List(Of ComboBox)

    Private Sub Frm_ME_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        SetFocusControle(Txt_Feuille0, NB_ChampsEditable, sChampsEditable, sTypeControleChampsEditable, gActionFichiersVehiculesEnCours, CasesTexte, DateTimePicks, ComboBoxes)
    End Sub

    Public Sub FillListeControles()
        CasesTexte.Clear()
        For Each Ctl As Control In Me.Controls
            If TypeOf (Ctl) Is TextBox And Ctl.Name Like "Txt_Feuille*" Then CasesTexte.Add(Ctl)
        Next
    End Sub

    ''' <summary>
    ''' The values for ExecuteQueryParam, an empty text stored as NULL.
    ''' </summary>
    Private Function ValeursVideANull(ByVal ParamArray valeurs() As Object) As Object()
        For i As Integer = 0 To valeurs.Length - 1
            If TypeOf valeurs(i) Is String AndAlso valeurs(i) = "" Then valeurs(i) = DBNull.Value
        Next
        Return valeurs
    End Function

    ''' <summary>
    ''' Mode 1 fills the boxes from the stored row, mode 2 empties them.
    ''' </summary>
    Public Sub LoadDataFeuille()
        Dim i As Integer
        If gActionFichiersVehiculesEnCours = gModif Then
            Dim mConn As New OleDb.OleDbConnection(ConnStr)
            Dim cmd As OleDb.OleDbCommand = RetCommandeParam(mConn, "SELECT " & String.Join(", ", sChampsEditable) & " FROM " & sTable & " WHERE " & sChampsRef & " = ?", CInt(gNoSeqFichiersVehiculesEnCours))
            mConn.Open()
            Dim FBReader As OleDb.OleDbDataReader = cmd.ExecuteReader()
            If FBReader.Read() Then
                For i = 0 To NB_ChampsEditable - 1
                    For Each Txt As TextBox In CasesTexte
                        If Txt.Name = "Txt_Feuille" & i.ToString Then
                            Txt.Text = FBReader.GetValue(i).ToString
                            Exit For
                        End If
                    Next
                Next i
            End If
            FBReader.Close()
            mConn.Close()
        ElseIf gActionFichiersVehiculesEnCours = gAjout Then
            For Each Txt As TextBox In CasesTexte
                Txt.Text = ""
            Next
        End If
    End Sub

    Public Sub Enregistrer()
        If gActionFichiersVehiculesEnCours = gAjout Then
            ExecuteQueryParam("INSERT INTO " & sTable & " (fvNoVehicule, " & String.Join(", ", sChampsEditable) & ") VALUES(?, ?, ?, ?, ?)", _
                              ValeursVideANull(NoVehiculeEnCours, Txt_Feuille0.Text, Txt_Feuille1.Text, Txt_Feuille2.Text, Txt_Feuille3.Text))
            ' The sequence of the new row is taken as the highest fvNoSeq in the table.
            Dim FBReader As OleDb.OleDbDataReader = Nothing
            LectureFBReader(FBReader, "SELECT MAX(" & sChampsRef & ") FROM " & sTable, Nothing)
            FBReader.Read()
            NouvNoSeq = CInt(FBReader.GetValue(0))
            FBReader.Close()
            If bProvFrm_Main = True Then
                Frm_Main.RefreshDatagridFichiersVehicules(NoVehiculeEnCours, False, False, False, False, 0, NouvNoSeq)
            End If
        ElseIf gActionFichiersVehiculesEnCours = gModif Then
            ExecuteQueryParam("UPDATE " & sTable & " SET " & String.Join(" = ?, ", sChampsEditable) & " = ? WHERE " & sChampsRef & " = ?", _
                              ValeursVideANull(Txt_Feuille0.Text, Txt_Feuille1.Text, Txt_Feuille2.Text, Txt_Feuille3.Text, CInt(gNoSeqFichiersVehiculesEnCours)))
            If bProvFrm_Main = True Then
                Frm_Main.RefreshDatagridFichiersVehicules(NoVehiculeEnCours, True, False, False, False, 0, 0)
            End If
        End If

        ' Closed before disposed: under Mono a dialog disposed first leaves its owner disabled.
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Frm_FichiersVehiculesAjoutModif_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            ReDim sChampsEditable(NB_ChampsEditable - 1)
            ReDim sTypeControleChampsEditable(NB_ChampsEditable - 1)

            FillListeControles()

            sChampsEditable(0) = "fvID"
            sChampsEditable(1) = "fvTitre"
            sChampsEditable(2) = "fvChemin"
            sChampsEditable(3) = "fvNote"

            sTypeControleChampsEditable(0) = "case_texte" ' # Référence
            sTypeControleChampsEditable(1) = "case_texte" ' Titre
            sTypeControleChampsEditable(2) = "case_texte" ' Fichier
            sTypeControleChampsEditable(3) = "case_texte" ' Note

            LoadDataFeuille()
        End If
    End Sub

    Private Sub Frm_KeyPressAjoutModif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' KeyPreview is set on the form, so Enter in any field saves.
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            Enregistrer()
        End If
    End Sub

    Private Sub btnEnregistrer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnregistrer.Click
        Enregistrer()
    End Sub

    Private Sub btnAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnuler.Click
        ' Closed before disposed: under Mono a dialog disposed first leaves its owner disabled.
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub btnSelImage2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelImage2.Click
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            Txt_Feuille2.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub Txt_Feuille0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_Feuille3.Enter, Txt_Feuille2.Enter, Txt_Feuille0.Enter, Txt_Feuille1.Enter
        sender.backcolor = Color.LightGoldenrodYellow
    End Sub

    Private Sub Txt_Feuille0_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_Feuille3.Leave, Txt_Feuille2.Leave, Txt_Feuille0.Leave, Txt_Feuille1.Leave
        sender.backcolor = Color.White
    End Sub

End Class
