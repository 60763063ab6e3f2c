Partial Public Class Frm_Main
    Inherits System.Windows.Forms.Form

#Region " Onglets Work Orders "

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click

        Frm_Entretiens.ShowDialog()

    End Sub


    Private Sub TimerWOGridFlash_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerWOGridFlash.Tick

        If TabControl1.SelectedTab.Name = "tpWorkOrders" Then
            If dgvWorkOrders.Rows.Count > 0 Then
                Dim i As Integer
                For i = 0 To dgvWorkOrders.Rows.Count - 1
                    Dim iNbDueWO As Integer = RetUneValeurDBase("COUNT(*)", "WorkOrders JOIN Vehicules ON woNoVehicule = veNoSeq", "WHERE veInactif = 0 AND (woEtat = 1 OR woEtat = 2) AND woNoSeq = " & CInt(dgvWorkOrders.Rows(i).Cells("NoSeq").Value) & " AND woDateDue < " & FormatDateDBase(Date.Now, "d"), "INT", False)
                    If iNbDueWO = 1 Then
                        If dgvWorkOrders.Rows(i).DefaultCellStyle.BackColor = Color.Tomato Then
                            If CInt(dgvWorkOrders.Rows(i).Cells("woEtat").Value) = 1 Then
                                dgvWorkOrders.Rows(i).DefaultCellStyle.BackColor() = Color.Yellow
                            ElseIf CInt(dgvWorkOrders.Rows(i).Cells("woEtat").Value) = 2 Then
                                dgvWorkOrders.Rows(i).DefaultCellStyle.BackColor() = Color.LightSteelBlue
                            ElseIf CInt(dgvWorkOrders.Rows(i).Cells("woEtat").Value) = 3 Then
                                dgvWorkOrders.Rows(i).DefaultCellStyle.BackColor() = Color.LawnGreen
                            End If
                        Else
                            dgvWorkOrders.Rows(i).DefaultCellStyle.BackColor() = Color.Tomato
                        End If
                    End If
                Next
            End If
        End If

    End Sub

    Public Sub UpdDGVEtatWO()

        If dgvWorkOrders.Rows.Count > 0 Then
            Dim i As Integer
            For i = 0 To dgvWorkOrders.Rows.Count - 1
                If CInt(dgvWorkOrders.Rows(i).Cells("woEtat").Value) = 1 Then
                    dgvWorkOrders.Rows(i).DefaultCellStyle.BackColor() = Color.Yellow
                ElseIf CInt(dgvWorkOrders.Rows(i).Cells("woEtat").Value) = 2 Then
                    dgvWorkOrders.Rows(i).DefaultCellStyle.BackColor() = Color.LightSteelBlue
                ElseIf CInt(dgvWorkOrders.Rows(i).Cells("woEtat").Value) = 3 Then
                    dgvWorkOrders.Rows(i).DefaultCellStyle.BackColor() = Color.LawnGreen
                End If
            Next
        End If

    End Sub

    Private Sub btnConvertEntretienEffectue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConvertEntretienEffectue.Click

        If gPasSuppressionEtEditionPourCeNA Then
            MsgBox(ml_string(2702, "Votre niveau d'accès ne permet pas la suppression."), MsgBoxStyle.Exclamation, "Vehicle Fleet Manager")
            Exit Sub
        End If

        If DataGridView1.SelectedRows.Item(0).Cells("veInactif").Value = 1 Then
            Dim msg As String = MsgBox(ml_string(2299, "Ce véhicule est inactif! Cette action est annulée."), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, ml_string(1747, "Attention!")).ToString
            Exit Sub
        End If

        RemplirTabl_sTablSelectedRowsWorkOrders()

        Dim nIndex As Integer
        Dim nNoSeqEntretienCree As Integer
        Dim dDateEntretien As Date
        Dim lOdometreNouvEntretien As Integer

        If NB_SelectedRowsEnCoursWorkOrders > 0 Then

            Dim msg As MsgBoxResult = MsgBox(ml_string(2984, "Êtes-vous certain de vouloir convertir l'ordre de travail en cours en entretien? Si vous répondez oui l'ordre de travail sera supprimé et un entretien sera créé."), MsgBoxStyle.YesNo, "Vehicle Fleet Manager")
            Dim sResult1 As String = msg.ToString
            Select Case sResult1

                Case MsgBoxResult.No.ToString
                    Exit Sub

                Case MsgBoxResult.Cancel.ToString
                    Exit Sub

            End Select

        End If

        For nIndex = 0 To NB_SelectedRowsEnCoursWorkOrders - 1

            ExecuteQuery("INSERT INTO Entretiens (entNoFournisseur, entNoVehicule, entNoTechnicien, entNoFacture, entDate, entDescription, entNote, entOdometre) SELECT woNoFournisseur, woNoVehicule, woNoTechnicien, woNoReference, woDateDemande, woDescription, woNote, woOdometre FROM WorkOrders WHERE woNoSeq = " & sTablSelectedRowsWorkOrders(1, nIndex))

            nNoSeqEntretienCree = RetUneValeurDBase("MAX(entNoSeq)", "Entretiens", "", "INT", False)
            dDateEntretien = RetUneValeurDBase("entDate", "Entretiens", "WHERE entNoSeq = " & nNoSeqEntretienCree.ToString, "DATE", False)
            lOdometreNouvEntretien = RetUneValeurDBase("entOdometre", "Entretiens", "WHERE entNoSeq = " & nNoSeqEntretienCree.ToString, "INT", False)

            ExecuteQuery("DELETE FROM WorkOrders WHERE woNoSeq = " & sTablSelectedRowsWorkOrders(1, nIndex))

            ExecuteQuery("UPDATE DetailEntretiens SET deLieAUnWorkOrder = 0, deNoEntretien = " & nNoSeqEntretienCree.ToString & " WHERE deLieAUnWorkOrder = 1 AND deNoEntretien = " & sTablSelectedRowsWorkOrders(1, nIndex))

            UpdateAjoutReleveOdo(3, "WO", sTablSelectedRowsWorkOrders(1, nIndex), Nothing, Nothing, NoSeqEnCours)
            UpdateAjoutReleveOdo(2, "RE", nNoSeqEntretienCree, dDateEntretien, lOdometreNouvEntretien, NoSeqEnCours)

        Next

        RefreshDatagridWorkOrders(NoSeqEnCours, False, False, True, False, 0, 0)
        RefreshNoSeqWorkOrders()
        RefreshNoSeqDetailWorkOrders()

        UpdateAlertes(NoSeqEnCours, 0, True, True, False)

    End Sub


    Private Sub dgvWorkOrders_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvWorkOrders.CellContentClick

    End Sub

#End Region

    Private Sub Frm_Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

#Region " Importation relevés "
    Private Sub ImportationRelevéDodomètresToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportationRelevéDodomètresToolStripMenuItem.Click
        Frm_ImportRO.ShowDialog()
    End Sub
#End Region


#Region " Codes PrintWorkOrders "

    Private Sub ToolStripMenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem15.Click

        If dgvWorkOrders.SelectedRows.Count > 1 Then
            RemplirTabl_sTablSelectedRowsWorkOrders()
            Dim i As Integer
            If NB_SelectedRowsEnCoursWorkOrders > 0 Then
                Dim msg As MsgBoxResult = MsgBox(ml_string(2980, "Êtes-vous certain de vouloir afficher tous les ordres de travail sélectionnés?"), MsgBoxStyle.YesNo, "Vehicle Fleet Manager")
                Dim sResult As String = msg.ToString
                Select Case sResult
                    Case MsgBoxResult.No.ToString
                        Exit Sub
                    Case MsgBoxResult.Cancel.ToString
                        Exit Sub
                End Select
            End If

            For i = 0 To NB_SelectedRowsEnCoursWorkOrders - 1
                PrintWorkOders(CInt(sTablSelectedRowsWorkOrders(1, i)), True, False)
            Next

        ElseIf dgvWorkOrders.SelectedRows.Count = 1 Then

            PrintWorkOders(CInt(dgvWorkOrders.SelectedRows(0).Cells("NoSeq").Value), True, False)

        End If

    End Sub

    Private Sub ToolStripMenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem14.Click

        If dgvWorkOrders.SelectedRows.Count > 1 Then
            RemplirTabl_sTablSelectedRowsWorkOrders()
            Dim i As Integer
            If NB_SelectedRowsEnCoursWorkOrders > 0 Then
                Dim msg As MsgBoxResult = MsgBox(ml_string(2979, "Êtes-vous certain de vouloir imprimer tous les ordres de travail sélectionnés?"), MsgBoxStyle.YesNo, "Vehicle Fleet Manager")
                Dim sResult As String = msg.ToString
                Select Case sResult
                    Case MsgBoxResult.No.ToString
                        Exit Sub
                    Case MsgBoxResult.Cancel.ToString
                        Exit Sub
                End Select
            End If

            For i = 0 To NB_SelectedRowsEnCoursWorkOrders - 1
                PrintWorkOders(CInt(sTablSelectedRowsWorkOrders(1, i)), False, False)
            Next

        ElseIf dgvWorkOrders.SelectedRows.Count = 1 Then

            PrintWorkOders(CInt(dgvWorkOrders.SelectedRows(0).Cells("NoSeq").Value), False, False)

        End If

    End Sub

    Private Sub cmsPannes_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmsPannes.Opening

        If cmsPannes.SourceControl Is dgvPannes Then
            ToolStripMenuItem15.Visible = False
            ToolStripMenuItem14.Visible = False
            ToolStripSeparator11.Visible = False
        ElseIf cmsPannes.SourceControl Is dgvWorkOrders Then
            ToolStripMenuItem15.Visible = True
            ToolStripMenuItem14.Visible = True
            ToolStripSeparator11.Visible = True
        End If

    End Sub

#End Region

#Region " MAJ Alertes "
    Private Sub timVerifMAJMatin_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timVerifMAJMatin.Tick

        If gCust_evtevik = "1" And Now.Hour >= 1 Then
            If MAJQuotidienneAlertes(True) = 1 Then
            End If
        End If

    End Sub
#End Region

End Class
