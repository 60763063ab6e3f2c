' Drives the period selector, the fuel consumption chart and the "other reports" tab (the supplier
' list and the part lists). Grid clicks, period radio buttons and tab changes all lead to
' LanceImpression variants and RefreshGraphConsommation, and most handlers return early until
' bFormLoadFini is set. The chart gets one scatter-line series per selected vehicle. Each series
' is filled either from odometer readings (mode 1) or from per-fill-up odometer differences (mode
' 2), and both data builders advance the shared CntRO counter on a progress bar whose maximum,
' NB_RO, is computed first. The reports bind DevExpress labels to column names of a DataTable
' loaded by SQL, then print it, preview it or render it into an embedded print control.
Imports TenTec.Windows.iGridLib
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraCharts
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting.Control
Imports VehicleFleetManager.Module1
Partial Public Class Frm_Rapports
    Inherits System.Windows.Forms.Form

    Public Const iRappListePiece_GroupeVehicule As Integer = 14
    Public Const iRappListePiece_GroupeFournisseur As Integer = 15


    ''' <summary>
    ''' Enables only the inputs that belong to the checked period option: the year combo for a year,
    ''' the month and month-year combos for a month, both date pickers for a range, and none for
    ''' "all". If no option is checked, the enabled states are left unchanged.
    ''' </summary>
    Public Sub RefreshGroupBoxPeriode()
        If RadBtnPerAnnee.Checked = True Then
            cmbPerAnnee.Enabled = True
            dtpPerDebut.Enabled = False
            dtpPerFin.Enabled = False
            cmbPerMois.Enabled = False
            cmbPerMoisAnnee.Enabled = False
        ElseIf RadBtnPerMois.Checked = True Then
            cmbPerAnnee.Enabled = False
            dtpPerDebut.Enabled = False
            dtpPerFin.Enabled = False
            cmbPerMois.Enabled = True
            cmbPerMoisAnnee.Enabled = True
        ElseIf RadBtnPerPeriode.Checked = True Then
            cmbPerAnnee.Enabled = False
            dtpPerDebut.Enabled = True
            dtpPerFin.Enabled = True
            cmbPerMois.Enabled = False
            cmbPerMoisAnnee.Enabled = False
        ElseIf RadBtnPerTous.Checked = True Then
            cmbPerAnnee.Enabled = False
            dtpPerDebut.Enabled = False
            dtpPerFin.Enabled = False
            cmbPerMois.Enabled = False
            cmbPerMoisAnnee.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' In a group of radio buttons, both the button being unchecked and the one being checked raise
    ''' CheckedChanged, so one switch runs this body twice.
    ''' </summary>
    Private Sub RadBtnPer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles RadBtnPerMois.CheckedChanged, RadBtnPerTous.CheckedChanged, _
    RadBtnPerPeriode.CheckedChanged, RadBtnPerAnnee.CheckedChanged
        ' Skipped while the form loads, so that setting initial values does not trigger queries.
        If bFormLoadFini = False Then Exit Sub
        RefreshGroupBoxPeriode()
        LanceImpression(False, True)
        RefreshGraphConsommation()
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ListBox1.SelectedIndexChanged
        If bFormLoadFini = False Then Exit Sub
        RefreshGroupBoxDivers()
    End Sub

    Private Sub DataGridView_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) _
    Handles DataGridView1.MouseDown
        dgvRightClickSel(sender, e, DataGridView1)
    End Sub

    Private Sub DataGridView1_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) _
    Handles DataGridView1.CellMouseUp
        ' RefreshFeuille runs before the load check, so it also runs during loading. The active
        ' tab then decides which report is rebuilt: the cost-per-km and cost-per-kg reports are
        ' keyed by NoSeqEnCours, and every other tab refreshes the general report and the chart.
        RefreshFeuille()
        If bFormLoadFini = False Then Exit Sub
        If TabControl1.SelectedTab Is TabControl1.TabPages.Item("tpCoutKm") = True Then
            LanceImpressionCK(NoSeqEnCours, False, True)
        ElseIf TabControl1.SelectedTab Is TabControl1.TabPages.Item("tpCoutKg") = True Then
            LanceImpressionCKG(NoSeqEnCours, False, True)
        Else
            LanceImpression(False, True)
            RefreshGraphConsommation()
        End If
    End Sub

    Private Sub btnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnShow.Click
        ' The button passes (True, False), while the selection handlers pass (False, True).
        LanceImpression(True, False)
    End Sub

    '*************************************************************************************************
    '   INITIALISATION DU GRAPHIQUE DES CONSOMMATIONS
    '*************************************************************************************************
    Public Sub RefreshGraphConsommation()
        ' Exits when the grid is empty or another tab is shown. Because this check comes before
        ' SeriesColl.Clear, the series from the previous run stay on the chart in that case.
        Dim SeriesColl As SeriesCollection
        Dim i As Integer
        Dim dtEcartOdo As DataTable
        Dim rsDerniersReleves As OleDb.OleDbDataReader = Nothing
        Dim dtChart As DataTable

        dtChart = New DataTable

        SeriesColl = Me.ChartControl1.Series

        If DataGridView1.Rows.Count <= 0 Or TabControl1.SelectedTab.Name <> "tpConsommation" Then Exit Sub


        ' On initialise les variables qui serviront pour la barre de progression.
        CntRO = 0
        ' NB_RO becomes the progress bar maximum, and the data builders below increment CntRO once
        ' per processed row.
        NB_RO = 0
        SeriesColl.Clear()

        ' The sReqItem produced here is appended to the WHERE clauses below, so only the vehicles
        ' picked in the grid are charted.
        TrouverReqListeItem("veNoSeq", MLString.ml_string(2400, "Véhicule(s)"), DataGridView1, 7, 1, False, sReqItem, sTexteReqItem)

        ' Remplit la variable dtChart
        FillDataGrid(dtChart, "SELECT (veNumero2 || ' - ' || veFabricant || '/' || veModele || '/' || veAnneeFabrication) AS Vehicule, sloDescription, veNoSeq FROM PleinsEssence JOIN Vehicules ON veNoSeq = peNoVehicule LEFT JOIN SF_LectureOdometreEn ON veLectureOdometreEn = sloNoSeq WHERE peNoVehicule = peNoVehicule " & sReqItem & " GROUP BY (veNumero2 || ' - ' || veFabricant || '/' || veModele || '/' || veAnneeFabrication), veNoSeq, sloDescription")


        ' The collection was cleared above, so series i corresponds to row i. Each name carries
        ' its unit: type 1 shows distance per volume and type 2 shows volume per 100 distance
        ' units.
        For i = 0 To dtChart.Rows.Count - 1
            If RadBtn_TypeConsommation1.Checked = True Then
                SeriesColl.Add(dtChart.Rows(i).Item("Vehicule").ToString & " (" & dtChart.Rows(i).Item("sloDescription").ToString & "/" & gsUniteVol & ")", ViewType.ScatterLine)
            ElseIf RadBtn_TypeConsommation2.Checked Then
                SeriesColl.Add(dtChart.Rows(i).Item("Vehicule").ToString & " (" & gsUniteVol & "/100" & dtChart.Rows(i).Item("sloDescription").ToString & ")", ViewType.ScatterLine)
            End If
            ' The veNoSeq stored in Tag is later used to fetch that vehicle's data.
            SeriesColl(i).Tag = dtChart.Rows(i).Item("veNoSeq")

            ' In mode 1 the progress maximum counts odometer readings, because
            ' CreateChartDataPE_ModeCalcul1 ticks once per reading.
            If RadBtn_ModeCalculConsomm1.Checked = True Then NB_RO = NB_RO + RetUneValeurDBase("COUNT(roDate)", "ReleveOdometre", " WHERE roNoVehicule = " & SeriesColl(i).Tag.ToString, "Int", False)
        Next

        ' In mode 2 it counts the fill-ups of all selected vehicles, matching one tick per fill-up
        ' row in CreateChartDataPE_ModeCalcul2.
        If RadBtn_ModeCalculConsomm2.Checked = True Then NB_RO = RetUneValeurDBase("COUNT(peNoSeq)", "PleinsEssence JOIN Vehicules ON veNoSeq = peNoVehicule LEFT JOIN SF_LectureOdometreEn ON veLectureOdometreEn = sloNoSeq", " WHERE peNoVehicule = peNoVehicule " & sReqItem, "Int", False)

        pgbGraphConsomm.Visible = True
        pgbGraphConsomm.Maximum = NB_RO
        pgbGraphConsomm.Minimum = 0
        pgbGraphConsomm.Value = 0

        For i = 0 To SeriesColl.Count - 1
            If RadBtn_ModeCalculConsomm1.Checked = True Then
                SeriesColl(i).DataSource = CreateChartDataPE_ModeCalcul1(SeriesColl(i).Tag)
            ElseIf RadBtn_ModeCalculConsomm2.Checked = True Then
                dtEcartOdo = New DataTable
                ' For each fill-up, the query computes distance, distance per quantity and
                ' quantity per 100 distance. These are NULL when an odometer value or the quantity
                ' is missing. Example: odometer 10000 to 10500 with quantity 40 gives Consommation
                ' 12.5 and Consommation2 8.
                FillDataGrid(dtEcartOdo, "SELECT peDate, (CASE WHEN peOdometreFin > 0 AND peOdometre> 0 THEN (peOdometreFin - peOdometre) ELSE NULL END) AS DistParcourue,(CASE WHEN peOdometreFin > 0 AND peOdometre > 0 AND peQte > 0 THEN (CASE WHEN peQte > 0 THEN (peOdometreFin - peOdometre)/peQte ELSE 0 END) ELSE NULL END) AS Consommation,(CASE WHEN peOdometreFin > 0 AND peOdometre> 0 AND peQte > 0 THEN (CASE WHEN (peOdometreFin - peOdometre) > 0 THEN (peQte * 100) / (peOdometreFin - peOdometre) ELSE 0 END) ELSE NULL END) AS Consommation2 FROM PleinsEssence JOIN Vehicules ON veNoSeq = peNoVehicule WHERE peNoVehicule = " & SeriesColl(i).Tag & " ORDER BY peDate")
                SeriesColl(i).DataSource = CreateChartDataPE_ModeCalcul2(dtEcartOdo)
            End If

            ' Both builders return "Date" and "Value" columns, which is what these data members
            ' name.
            SeriesColl(i).ArgumentScaleType = DevExpress.XtraCharts.ScaleType.DateTime
            SeriesColl(i).ArgumentDataMember = "Date"
            SeriesColl(i).ValueScaleType = DevExpress.XtraCharts.ScaleType.Numerical
            SeriesColl(i).ValueDataMembers.AddRange(New String() {"Value"})
        Next
        pgbGraphConsomm.Value = 0
        pgbGraphConsomm.Visible = False
    End Sub

    ''' <summary>
    ''' Walks a vehicle's odometer readings in ascending date order. For each one it finds the
    ''' latest strictly earlier reading and adds a point dated at the later reading, with the
    ''' consumption over that interval from CalculConsomm. The result is assigned first, so an early
    ''' exit returns the empty two-column table.
    ''' </summary>
    Private Function CreateChartDataPE_ModeCalcul1(ByVal NoSeqVE As Integer) As DataTable
        Dim rsRO As OleDb.OleDbDataReader = Nothing
        Dim rsDateReleveAnterieur As OleDb.OleDbDataReader = Nothing

        Dim OdoDebut, OdoFin, NbRO As Integer
        Dim datDebut, datFin As Date
        Dim DistanceParc As Double
        Dim dtTable As New DataTable

        CreateChartDataPE_ModeCalcul1 = dtTable

        dtTable.Columns.Add("Date", GetType(Date))
        dtTable.Columns.Add("Value", GetType(Double))
        ' With no readings, a warning is shown and the series gets no points.
        NbRO = RetUneValeurDBase("COUNT(roDate)", "ReleveOdometre", " WHERE roNoVehicule = " & NoSeqVE.ToString, "Int", False)
        If NbRO = 0 Then
            MsgBox(MLString.ml_string(2417, "Il n'existe aucun relevé d'odomètre pour les critères sélectionnés!  Impossible d'afficher un graphique."), MsgBoxStyle.Exclamation, MLString.ml_string(1747, "Attention!"))
            Exit Function
        End If
        LectureFBReader(rsRO, "SELECT roDate, roOdometre FROM ReleveOdometre WHERE roNoVehicule = " & NoSeqVE.ToString & " ORDER BY roDate ASC", Nothing)

        Do While rsRO.Read
            ' Value is set before CntRO is incremented, so it stays between 0 and NB_RO - 1.
            pgbGraphConsomm.Value = CntRO
            CntRO = CntRO + 1
            datFin = rsRO.GetValue(0)
            OdoFin = rsRO.GetValue(1)

            ' On doit préalablement aller chercher la date du relevé antérieur celui en cours.
            LectureFBReader2(rsDateReleveAnterieur, "SELECT roDate, roOdometre FROM ReleveOdometre WHERE roNoVehicule = " & NoSeqVE.ToString & " AND roDate < " & FormatDateDBase(datFin, "d") & " ORDER BY roDate DESC", mConn6)
            rsDateReleveAnterieur.Read()
            ' The first reading has no earlier one, so Read returns False and GetValue throws. The
            ' Catch closes the reader and no point is added. Example: three readings give at most
            ' two points.
            Try
                datDebut = rsDateReleveAnterieur.GetValue(0)
                OdoDebut = rsDateReleveAnterieur.GetValue(1)
                rsDateReleveAnterieur.Close()
                If RadBtn_TypeConsommation1.Checked = True Then
                    DistanceParc = CalculConsomm(NoSeqVE, datDebut, datFin, OdoDebut, OdoFin, 1)
                ElseIf RadBtn_TypeConsommation2.Checked = True Then
                    ' EN L/100km
                    DistanceParc = CalculConsomm(NoSeqVE, datDebut, datFin, OdoDebut, OdoFin, 2)
                End If
                ' Format "n" rounds the value to two decimals as text, which the Double column
                ' converts back.
                dtTable.Rows.Add(CDate(rsRO.GetValue(0)), Format(DistanceParc, "n"))
            Catch ex As Exception
                ' Closing here lets the next iteration reopen the reader on mConn6, which stays
                ' open until after the loop.
                rsDateReleveAnterieur.Close()
            End Try
        Loop
        rsRO.Close()

        mConn6.Close()
        Exit Function
    End Function

    ''' <summary>
    ''' The fuel is the sum of peQte for fill-ups after Date1 up to and including Date2, and the
    ''' distance is Odo2 - Odo1. Type 1 returns distance/fuel and type 2 returns fuel*100/distance.
    ''' A zero divisor or any other type gives 0. Example: odometer 1000 to 1500 with 40 units gives
    ''' 12.5 for type 1 and 8 for type 2.
    ''' </summary>
    Public Function CalculConsomm(ByVal NoVehicule As Long, ByVal Date1 As Date, ByVal Date2 As Date, ByVal Odo1 As Long, ByVal Odo2 As Long, ByVal iTypeConsomm As Integer) As Double
        ' Vérifier si des pleins d'essence ont été effectués entre les dates ci-dessus.
        ' Si oui, calculer la consommation. Sinon, mettre la consommation à 0. 

        Dim rsPE As OleDb.OleDbDataReader = Nothing
        Dim dblConsomm As Double = 0
        Dim Val1 As Object
        Dim Val2 As Int64

        ' Intervalle DATE1, DATE2 BETWEEN donc on ajoute au Date1 un jour pour avoir du JJ + 1, DATE2 INCLUSIVEMENT.
        Val1 = RetUneValeurDBase("SUM(peQte)", "PleinsEssence", " WHERE peNoVehicule = " & NoVehicule.ToString & " AND peDate BETWEEN " & FormatDateDBase(Date1.AddDays(1), "d") & " AND " & FormatDateDBase(Date2, "d"), "Int", False)
        Val2 = Odo2 - Odo1

        If iTypeConsomm = 1 Then
            ' En Kmpl
            If Val1 = 0 Then
                dblConsomm = 0
            Else
                dblConsomm = Val2 / Val1
            End If
        ElseIf iTypeConsomm = 2 Then
            ' En L/100km
            If Val2 = 0 Then
                dblConsomm = 0
            Else
                dblConsomm = (Val1 * 100) / Val2
            End If
        End If
        Return (dblConsomm)
    End Function

    ''' <summary>
    ''' Converts the mode-2 fill-up rows into date/value points and drops rows whose Consommation is
    ''' DBNull. That test also covers Consommation2, because the query nulls both columns under the
    ''' same conditions.
    ''' </summary>
    Private Function CreateChartDataPE_ModeCalcul2(ByVal TableData As DataTable) As DataTable
        Dim i As Integer
        Dim dtTable As New DataTable("Table1")

        dtTable.Columns.Add("Date", GetType(Date))
        dtTable.Columns.Add("Value", GetType(Double))
        For i = 0 To TableData.Rows.Count - 1
            ' One tick per row, skipped rows included, which matches the fill-up count used for
            ' NB_RO in mode 2.
            pgbGraphConsomm.Value = CntRO
            CntRO = CntRO + 1
            If RadBtn_TypeConsommation1.Checked = True Then
                If TableData.Rows(i).Item("Consommation") IsNot DBNull.Value Then dtTable.Rows.Add(CDate(TableData.Rows(i).Item("peDate")), Format(TableData.Rows(i).Item("Consommation"), "n"))
            ElseIf RadBtn_TypeConsommation2.Checked = True Then
                If TableData.Rows(i).Item("Consommation") IsNot DBNull.Value Then dtTable.Rows.Add(CDate(TableData.Rows(i).Item("peDate")), Format(TableData.Rows(i).Item("Consommation2"), "n"))
            End If
        Next
        CreateChartDataPE_ModeCalcul2 = dtTable
    End Function

    ''' <summary>
    ''' Only the first button of each pair is wired. When a pair shares a container, switching to
    ''' the second button unchecks the first, which raises this event as well.
    ''' </summary>
    Private Sub RadBtn_TypeConsommation1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles RadBtn_TypeConsommation1.CheckedChanged, RadBtn_ModeCalculConsomm1.CheckedChanged
        If bFormLoadFini = False Then Exit Sub
        RefreshGraphConsommation()
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles TabControl1.SelectedIndexChanged
        ' The chart is only rebuilt when its own tab becomes visible after loading.
        If TabControl1.SelectedTab.Name = "tpConsommation" And bFormLoadFini = True Then RefreshGraphConsommation()
    End Sub

    Private Sub ChartControl1_CustomDrawSeriesPoint(ByVal sender As System.Object, ByVal e As DevExpress.XtraCharts.CustomDrawSeriesPointEventArgs) _
     Handles ChartControl1.CustomDrawSeriesPoint
        ' Blanking the label text hides the point labels without removing the points. The checkbox
        ' handler below refreshes the chart so this rule is applied again.
        If Me.chkAffLabels.Checked = False Then e.LabelText = ""
    End Sub

    Private Sub chkAffLabels_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles chkAffLabels.CheckedChanged
        Me.ChartControl1.Refresh()
    End Sub


    ''' <summary>
    ''' Builds the report picked in ListBoxAutresRapports. Index 0 gives the supplier list grouped
    ''' by category, and indexes 1 to 3 give the part list grouped by supplier, grouped by
    ''' manufacturer, or not grouped. The first Select sets up the grouping and the second binds the
    ''' detail fields, loads the data and outputs it. bAffPreviewFeuilleSeulement renders into the
    ''' embedded control, and otherwise bShowOnly chooses between preview and the print dialog.
    ''' </summary>
    Sub LanceImpressionAutresRapports(ByVal bShowOnly As Boolean, Optional ByVal bAffPreviewFeuilleSeulement As Boolean = False)
        Dim RSImpression As OleDb.OleDbDataReader
        Dim gf As GroupField

        Dim NomRapport As String = ""
        Dim CIEName As String = ""
        ' A single GroupField is shared, and it is only added to the report that is actually used.
        gf = New GroupField
        RSImpression = Nothing ' Réinitialize la variable pour ouverture
        Dim dt As New DataTable   'Table principale du rapport
        Dim dt2, dt3, dt4, dt5 As DataTable
        Dim dtAdresseTel As New DataTable 'Table contenant les différentes adresses et numéro de téléphone 
        Dim NomReferencePiece As String = ""

        Dim CodePosition As Object = ""
        Dim dtTresGrand As New DataTable
        Dim dtPositions As New DataTable
        Dim dtTitre As New DataTable
        Dim dtCodeInventaire As New DataTable
        Dim dtUnites As New DataTable
        Dim Rpt As New xrFournisseurs
        Dim Rpt2 As New xrListePieces


        ' Returns before the wait cursor is set when nothing is selected or another tab is active.
        If ListBoxAutresRapports.SelectedIndex = -1 Or TabControl1.SelectedTab.Name <> "tpAutresRapports" Then Exit Sub

        Me.Cursor = Cursors.WaitCursor

        CIEName = RetUneValeurDBase("rcCIEName", "ReglesCompil", "", "String", False)

        Select Case ListBoxAutresRapports.SelectedIndex
            Case 0
                ' The header shows the category description, while the grouping uses the FOTYPE
                ' key.
                Rpt.lblGroupe.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SCFDESCRIPTION")})
                gf.FieldName = "FOTYPE"
                Rpt.lblAffNomGroupe.Text = MLString.ml_string(1534, "Catégorie :")
                Rpt.GroupHeader1.GroupFields.Add(gf)
            Case 1
                ' Grouping on foNoSeq keeps suppliers that share a name apart. The detail column
                ' then shows the manufacturer, and case 2 swaps these two roles.
                rpt2.lblGroupe.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "foNom")})
                gf.FieldName = "foNoSeq"
                rpt2.lblAffNomGroupe.Text = MLString.ml_string(1535, "Fournisseur :")
                rpt2.GroupHeader1.GroupFields.Add(gf)
                rpt2.lblAffManufacturierOuFournisseur.Text = MLString.ml_string(1681, "Manufacturier")
                rpt2.lblManufacturierOuFournisseur.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "piManufacturier")})
            Case 2
                rpt2.lblGroupe.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "piManufacturier")})
                gf.FieldName = "piManufacturier"
                rpt2.lblAffNomGroupe.Text = MLString.ml_string(1662, "Manufacturier :")
                rpt2.GroupHeader1.GroupFields.Add(gf)
                rpt2.lblAffManufacturierOuFournisseur.Text = MLString.ml_string(1680, "Fournisseur")
                rpt2.lblManufacturierOuFournisseur.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "foNom")})
            ' No group field is added here; the group labels are hidden instead.
            Case 3
                rpt2.lblAffManufacturierOuFournisseur.Text = MLString.ml_string(1680, "Fournisseur")
                rpt2.lblManufacturierOuFournisseur.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "foNom")})
                rpt2.lblAffNomGroupe.Visible = False
                rpt2.lblGroupe.Visible = False
        End Select


        Select Case ListBoxAutresRapports.SelectedIndex
            Case 0 'FOURNISSEURS
                Rpt.lblAdresse.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "FOADRESSE1")})
                Rpt.lblContact.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "FOCONTACTER")})
                Rpt.lblFournisseur.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "foNom")})
                Rpt.lblPays.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "foPays")})
                Rpt.lblProvEtat.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "foProvEtat")})
                Rpt.lblTel1.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "foTel1")})
                Rpt.lblVille.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "foVille")})
                Rpt.lblHeader.Text = CIEName
                Rpt.lblFooter.Text = CIEName

                ' The LEFT JOIN keeps suppliers that have no category, and those show an empty
                ' group description.
                FillDataGrid(dt, "SELECT FOADRESSE1, FOCONTACTER,foNom,foPays,foProvEtat,foTel1,foVille,foType,SCFDESCRIPTION FROM Fournisseurs LEFT JOIN SF_CATEGORIEFOURNISSEUR ON scfNoSeq = foType ORDER BY foNom")

                Rpt.DataSource = dt

                Me.Cursor = Cursors.Default

                If bAffPreviewFeuilleSeulement = False Then
                    If bShowOnly = False Then Rpt.PrintDialog() Else Rpt.ShowPreview()
                Else
                    ' TEST DEB
                    Me.PrintControlAutresRapports.PrintingSystem = Rpt.PrintingSystem
                    Rpt.CreateDocument()
                    Me.PrintControlAutresRapports.ExecCommand(PrintingSystemCommand.Zoom)

                End If

            Case 1, 2, 3 ' Liste des pièces groupée par fournisseur
                rpt2.lblCoutUn.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "piCout")})
                ' The unit cost is shown as currency and the quantity on hand as a number.
                rpt2.lblCoutUn.DataBindings(0).FormatString = "{0:c}"
                rpt2.lblNumeroDescription.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "NumeroDescription")})
                rpt2.lblQteEnMain.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "piQteEnMain")})
                rpt2.lblQteEnMain.DataBindings(0).FormatString = "{0:n}"
                rpt2.lblType.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "TypePiece")})
                rpt2.lblHeader.Text = CIEName
                rpt2.lblFooter.Text = CIEName
                ' The SELECT head goes through ml_string with key 2418, so the type labels can be
                ' localized. The LEFT JOIN keeps parts that have no supplier, and rows are sorted
                ' by the part number and description joined with a backslash.
                FillDataGrid(dt, MLString.ml_string(2418, "SELECT PIQTEENMAIN, (CASE WHEN piTypePiece = 1 THEN 'Pièce' WHEN piTypePiece = 2 THEN 'Matériel' END) AS TypePiece,") & _
                "(PINUMERO || '\' || piDescription) AS NumeroDescription,piCout,piManufacturier,foNom, foNoSeq" & _
           " FROM Pieces LEFT JOIN Fournisseurs ON foNoSeq = piNoFourn ORDER BY (PINUMERO || '\' || piDescription)")

                rpt2.DataSource = dt

                Me.Cursor = Cursors.Default

                If bAffPreviewFeuilleSeulement = False Then
                    If bShowOnly = False Then rpt2.PrintDialog() Else rpt2.ShowPreview()
                Else
                    ' TEST DEB
                    Me.PrintControlAutresRapports.PrintingSystem = rpt2.PrintingSystem
                    rpt2.CreateDocument()
                    Me.PrintControlAutresRapports.ExecCommand(PrintingSystemCommand.Zoom)

                End If

            ' Any other index does nothing.
            Case Else
        End Select

    End Sub


End Class
