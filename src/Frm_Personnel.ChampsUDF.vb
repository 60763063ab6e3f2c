' Code-behind for the personnel form's filter, print and user-defined field controls. Changes to
' the employee, date, year and month filters call LanceImpression once form loading is finished,
' and the print button calls it with a different second argument. Each of the eight group boxes
' sends its field number and current label through TraitGroupBoxUDF. That method edits the label
' in a shared input dialog, saves it to REGLESCOMPIL, reads it back into the matching glblUDFn_CON
' global and caption, and refreshes the sheet. UpdateCTLUDF relies on those globals to blank the
' sheet labels of unnamed fields.
Imports System.Data.OleDb
Imports TenTec.Windows.iGridLib
Imports MlRuntime
Imports DevExpress.XtraCharts

Partial Public Class Frm_Personnel
    Inherits System.Windows.Forms.Form

    Private Sub radbtnEmplTous_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ListBox1.SelectedIndexChanged, radbtnEmplTous.CheckedChanged, radbtnEmplSel.CheckedChanged, dtpPerFin.ValueChanged, dtpPerDebut.ValueChanged, cmbPerAnnee.SelectedIndexChanged, cmbPerMoisAnnee.SelectedIndexChanged, cmbPerMois.SelectedIndexChanged
        ' Programmatic value changes also raise these events, so the handler returns until
        ' bFormLoadFini is True; values set during load do not rerun LanceImpression.
        If bFormLoadFini = False Then
            Exit Sub
        End If

        Call LanceImpression(False, True)
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
    End Sub

    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPrint.Click

        ' Same call as the filter handler except the second argument is False instead of True.
        Call LanceImpression(False, False)
    End Sub


    Private Sub GroupBoxUDF1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles GroupBoxUDF1.Click
        Call TraitGroupBoxUDF(1, glblUDF1_CON)
    End Sub

    Private Sub GroupBoxUDF2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles GroupBoxUDF2.Click
        Call TraitGroupBoxUDF(2, glblUDF2_CON)
    End Sub

    Private Sub GroupBoxUDF3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles GroupBoxUDF3.Click
        Call TraitGroupBoxUDF(3, glblUDF3_CON)
    End Sub

    Private Sub GroupBoxUDF4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles GroupBoxUDF4.Click
        Call TraitGroupBoxUDF(4, glblUDF4_CON)
    End Sub

    Private Sub GroupBoxUDF5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles GroupBoxUDF5.Click
        Call TraitGroupBoxUDF(5, glblUDF5_CON)
    End Sub

    Private Sub GroupBoxUDF6_Click(ByVal sender As Object, ByVal e As EventArgs) Handles GroupBoxUDF6.Click
        Call TraitGroupBoxUDF(6, glblUDF6_CON)
    End Sub

    Private Sub GroupBoxUDF7_Click(ByVal sender As Object, ByVal e As EventArgs) Handles GroupBoxUDF7.Click
        Call TraitGroupBoxUDF(7, glblUDF7_CON)
    End Sub

    Private Sub GroupBoxUDF8_Click(ByVal sender As Object, ByVal e As EventArgs) Handles GroupBoxUDF8.Click
        Call TraitGroupBoxUDF(8, glblUDF8_CON)
    End Sub

    ''' <summary>
    ''' NoUDF (1 to 8) selects both the column suffix and the group box; sLabelUDFInitial is the
    ''' label currently held in the matching global.
    ''' </summary>
    Public Sub TraitGroupBoxUDF(ByVal NoUDF As Integer, ByVal sLabelUDFInitial As String)
        Dim sSQL As String
        Dim sLabelUDF As String
        Dim sReponseInputBoxSpecial As String

        ' Cleared before the dialog opens, because the code below treats a True value as
        ' confirmation; a True left over from an earlier dialog would otherwise count.
        gbOKPressed = False

        Frm_InputBoxSpecial.lblMessage.Text = MLString.ml_string(3004, "Inscrivez le nom du champs pré-défini :")
        Frm_InputBoxSpecial.Txt_Code.Text = sLabelUDFInitial
        Frm_InputBoxSpecial.ShowDialog()

        ' ShowDialog is modal, so the reply is read from gReponseInputBoxSpecial only after the
        ' dialog closes.
        sReponseInputBoxSpecial = gReponseInputBoxSpecial

        ' Writes only when the text changed and OK was pressed. Example: field 3 renamed from
        ' "Salaire" to "Prime" builds UPDATE REGLESCOMPIL SET rcLabelUDF3_CON = 'Prime'. The
        ' statement has no WHERE clause, so it affects every row of the table.
        If sLabelUDFInitial <> sReponseInputBoxSpecial And gbOKPressed = True Then
            sSQL = "UPDATE REGLESCOMPIL SET rcLabelUDF" + NoUDF.ToString + "_CON = '" + CheckApos(sReponseInputBoxSpecial) + "'"
            ExecuteQuery(sSQL)

        End If

        ' The value is reread from the database whether or not anything was saved, so the global
        ' and caption match the stored value even after a cancel.
        sLabelUDF = RetUneValeurDBase("rcLabelUDF" + NoUDF.ToString + "_CON", "REGLESCOMPIL", "", "String", False)

        ' An empty label shows as "(N/D)". A NoUDF outside 1 to 8 matches no case, so nothing is
        ' updated, but RefreshFeuille still runs.
        Select Case NoUDF
            Case 1
                glblUDF1_CON = sLabelUDF

                If sLabelUDF = "" Then
                    GroupBoxUDF1.Text = "(N/D)"
                Else
                    GroupBoxUDF1.Text = sLabelUDF
                End If
            Case 2
                glblUDF2_CON = sLabelUDF

                If sLabelUDF = "" Then
                    GroupBoxUDF2.Text = "(N/D)"
                Else
                    GroupBoxUDF2.Text = sLabelUDF
                End If
            Case 3
                glblUDF3_CON = sLabelUDF

                If sLabelUDF = "" Then
                    GroupBoxUDF3.Text = "(N/D)"
                Else
                    GroupBoxUDF3.Text = sLabelUDF
                End If
            Case 4
                glblUDF4_CON = sLabelUDF

                If sLabelUDF = "" Then
                    GroupBoxUDF4.Text = "(N/D)"
                Else
                    GroupBoxUDF4.Text = sLabelUDF
                End If
            Case 5
                glblUDF5_CON = sLabelUDF

                If sLabelUDF = "" Then
                    GroupBoxUDF5.Text = "(N/D)"
                Else
                    GroupBoxUDF5.Text = sLabelUDF
                End If
            Case 6
                glblUDF6_CON = sLabelUDF

                If sLabelUDF = "" Then
                    GroupBoxUDF6.Text = "(N/D)"
                Else
                    GroupBoxUDF6.Text = sLabelUDF
                End If
            Case 7
                glblUDF7_CON = sLabelUDF

                If sLabelUDF = "" Then
                    GroupBoxUDF7.Text = "(N/D)"
                Else
                    GroupBoxUDF7.Text = sLabelUDF
                End If
            Case 8
                glblUDF8_CON = sLabelUDF

                If sLabelUDF = "" Then
                    GroupBoxUDF8.Text = "(N/D)"
                Else
                    GroupBoxUDF8.Text = sLabelUDF
                End If

        End Select

        Call RefreshFeuille()
    End Sub

    ''' <summary>
    ''' Field n owns the labels Lbl_Feuille(26+n), (34+n) and (42+n); for example, field 3 maps to
    ''' 29, 37 and 45.
    ''' </summary>
    Public Sub UpdateCTLUDF()
        'si le champs UDF est vide, on ne veut pas l'inclure dans le listbox.

        If glblUDF1_CON = "" Then
            ' This only clears text. Nothing here restores the labels once the field is named
            ' again.
            Lbl_Feuille27.Text = ""
            Lbl_Feuille35.Text = ""
            Lbl_Feuille43.Text = ""

        End If
        If glblUDF2_CON = "" Then
            Lbl_Feuille28.Text = ""
            Lbl_Feuille36.Text = ""
            Lbl_Feuille44.Text = ""
        End If
        If glblUDF3_CON = "" Then
            Lbl_Feuille29.Text = ""
            Lbl_Feuille37.Text = ""
            Lbl_Feuille45.Text = ""
        End If
        If glblUDF4_CON = "" Then
            Lbl_Feuille30.Text = ""
            Lbl_Feuille38.Text = ""
            Lbl_Feuille46.Text = ""
        End If
        If glblUDF5_CON = "" Then
            Lbl_Feuille31.Text = ""
            Lbl_Feuille39.Text = ""
            Lbl_Feuille47.Text = ""
        End If
        If glblUDF6_CON = "" Then
            Lbl_Feuille32.Text = ""
            Lbl_Feuille40.Text = ""
            Lbl_Feuille48.Text = ""
        End If
        If glblUDF7_CON = "" Then
            Lbl_Feuille33.Text = ""
            Lbl_Feuille41.Text = ""
            Lbl_Feuille49.Text = ""
        End If
        If glblUDF8_CON = "" Then
            Lbl_Feuille34.Text = ""
            Lbl_Feuille42.Text = ""
            Lbl_Feuille50.Text = ""
        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call UpdateAlertes(0, NoSeqEnCours, False, False, False)
    End Sub
End Class
