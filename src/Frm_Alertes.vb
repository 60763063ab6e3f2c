Option Explicit On

Imports System
Imports Microsoft.VisualBasic
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.DirectoryServices
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraReports
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.VisualBasic.FileIO.FileSystem

''' <summary>
''' Form that lists rows of the Alertes table in dgvAlertes, filtered by search text, four filter
''' combo boxes and five check boxes. The user can mark the selected alerts as acknowledged (alLu =
''' 1) or not (alLu = 0), open the record that raised an alert, and print or preview the filtered
''' list. Frm_Alertes_VisibleChanged sets up the filters and loads the grid. Every later reload goes
''' through RefreshDatagridAlertes, which builds the query with RetQueryGrid and RetClauseWHERE. It
''' then rebinds, restores the sort and the selection, and calls RefreshNoSeqAlertes.
''' </summary>
Public Class Frm_Alertes
    ''' <summary>
    ''' Vehicle number of the alert being handled. ModifierEtatAlerte sets it from ServicesVehicules
    ''' for ENTRET alerts and from alProvNoSeq for RELODO alerts, so it keeps the vehicle of the
    ''' last alert handled.
    ''' </summary>
    Public lNoVehicule As Integer
    ''' <summary>
    ''' alProvNoSeq of the selected alert while ModifierEtatAlerte runs. For RELODO it is replaced
    ''' by the incoherent odometer reading's roNoSeq. It is set back to 0 when that method ends.
    ''' </summary>
    Public pNoSeqAPointer As Integer

    Private bDataBindingEnCours As Boolean = False
    ''' <summary>
    ''' Count of selected rows and their table. Row 0 of the table holds grid row indices and row 1
    ''' holds the matching NoSeq values. RemplirTabl_sTablSelectedRows fills both, and the two mark
    ''' methods use them.
    ''' </summary>
    Private NB_SelectedRowsEnCours As Integer
    Private sTablSelectedRows(,) As Integer
    ''' <summary>
    ''' Becomes True only when VisibleChanged has finished loading, and False again on close. The
    ''' check box and combo box handlers reload the grid only while it is True, so setting the
    ''' filters during load does not trigger repeated reloads.
    ''' </summary>
    Private bFormLoadFini As Boolean = False
    ''' <summary>
    ''' Set True at the start of the first VisibleChanged. Until then, DataBindingComplete and
    ''' Sorted skip the cell colouring.
    ''' </summary>
    Private bFormLoadCommence As Boolean = False
    ''' <summary>
    ''' Form-level counter, used as the inner loop variable when VisibleChanged fills the combo
    ''' boxes, because that method declares only i locally.
    ''' </summary>
    Private j As Integer
    ''' <summary>
    ''' Reader used by VisibleChanged to fill the combo boxes. ModifierEtatAlerte declares its own
    ''' local reader with the same name.
    ''' </summary>
    Private FBReader As OleDbDataReader
    ''' <summary>
    ''' Row indices and NoSeq values filled by RemplirTabl_sTablSelectedRowsAlertes.
    ''' RefreshDatagridAlertes uses them to reselect rows by index when bPointeSurEnregModifie is
    ''' True.
    ''' </summary>
    Private NB_SelectedRowsEnCoursAlertes As Integer
    Private sTablSelectedRowsAlertes(,) As Integer
    ''' <summary>
    ''' alNoSeq of the first selected grid row, or 0 when no row is selected. A value of 0 disables
    ''' the action buttons and makes ModifierEtatAlerte do nothing.
    ''' </summary>
    Public NoSeqEnCoursAlertes As Integer
    ''' <summary>
    ''' One search text per search column, sized in VisibleChanged and passed to
    ''' RetClauseWHERESelonRech.
    ''' </summary>
    Public sTxt_Rech() As String
    ''' <summary>
    ''' Number of filter combo boxes described by the two tables below, which VisibleChanged fills.
    ''' </summary>
    Public NB_ComboBox As Integer = 4
    ''' <summary>
    ''' Column 0 holds the source table name. Column 1 holds the number of the ComboBox_Rech control
    ''' to fill, kept as text.
    ''' </summary>
    Public sTableComboBox(,) As String
    ''' <summary>
    ''' Column 0 is a select list with the description first and the key second, which is the order
    ''' the reader loop expects.
    ''' </summary>
    Public sChampsComboBox(,) As String
    ''' <summary>
    ''' Size of the search arrays. It matches the four vehicle columns set in VisibleChanged.
    ''' </summary>
    Public Const NB_ChampsRecherche = 4
    Dim sChampsRecherche() As String
    Dim sTitreChampsRecherche() As String
    Dim sTypeChampsRecherche() As String
    ''' <summary>
    ''' Passed to FormKeyDown and FormKeyUp together with the search field count.
    ''' </summary>
    Dim sMemChampsRecherche() As String
    ''' <summary>
    ''' Passed to RetClauseWHERESelonRech. It stays empty on this form.
    ''' </summary>
    Public sClauseGroupBy As String = ""
    ''' <summary>
    ''' Every ComboBox whose name starts with "ComboBox", collected by FillListeControles.
    ''' </summary>
    Public ComboBoxes As New List(Of ComboBox)
    Private Ctl As Control
    ''' <summary>
    ''' Field used as the loop variable in VisibleChanged. It carries the same name as the ComboBox
    ''' type.
    ''' </summary>
    Private ComboBox As ComboBox

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

    ''' <summary>
    ''' The form is loaded in Frm_Alertes_VisibleChanged each time it becomes visible, not here.
    ''' </summary>
    Private Sub Frm_Alertes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    'Faire que la datagrid avec les alertes affiche l'alerte sélectionnée 
    'après un refresh (après la correction d'une alerte)
    Public Sub RefreshNoSeqAlertes()
        ' After a rebind leaves nothing selected, the first row is selected so there is a current
        ' alert whenever the grid has rows.
        If dgvAlertes.Rows.Count > 0 And dgvAlertes.SelectedRows.Count = 0 Then
            dgvAlertes.Rows(0).Selected = True
        End If

        If dgvAlertes.SelectedRows.Count > 0 Then
            ' "NoSeq" is the name MAJVisuelleDGV gives to column 6, which holds alNoSeq.
            NoSeqEnCoursAlertes = dgvAlertes.SelectedRows(0).Cells("NoSeq").Value
        Else
            NoSeqEnCoursAlertes = 0
        End If
        ' 0 disables all three buttons and an access level of 3 enables them. Any other level
        ' leaves the buttons as they are, for example disabled by VisibleChanged when the level is
        ' 2.
        If NoSeqEnCoursAlertes = 0 Then
            btnShowProvAlerte.Enabled = False
            btnMarquerNonVerifie.Enabled = False
            btnMarquerVerifie.Enabled = False
        ElseIf gNA_VE_Alertes = 3 Then
            btnShowProvAlerte.Enabled = True
            btnMarquerNonVerifie.Enabled = True
            btnMarquerVerifie.Enabled = True
        End If
        ' Shows the position of the selected row in the record counter label.
        RefreshFeuille()
    End Sub

    ''' <summary>
    ''' A double-click opens the alert's source record, the same as btnShowProvAlerte.
    ''' </summary>
    Private Sub dgvAlertes_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvAlertes.CellDoubleClick
        ModifierEtatAlerte()
    End Sub

    ''' <summary>
    ''' After a mouse or keyboard change of selection, updates NoSeqEnCoursAlertes, the buttons and
    ''' the counter.
    ''' </summary>
    Private Sub dgvAlertes_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvAlertes.CellMouseUp
        RefreshNoSeqAlertes()
    End Sub

    Private Sub dgvAlertes_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvAlertes.KeyUp
        RefreshNoSeqAlertes()
    End Sub
    ''' <summary>
    ''' Colours two cells per row. Etat is green when alLu is 1 and red when it is 0. For date-based
    ''' types, alDateRef is yellow inside the reminder window, red once past and white before it.
    ''' ENTRET follows svEtatEntretien (1 yellow, 2 red, else white), and RELODO is always red.
    ''' Example: due date D with 15 reminder days is white before D−15, yellow from D−15 through D,
    ''' and red after D.
    ''' </summary>
    Public Sub UpdDGVEtatAlertes()
        Dim i, NoVehicule, NoConducteur As Integer
        Dim etatEntret As Integer
        Dim dateRef As Date
        Dim iNoJRappel As Integer

        If dgvAlertes.Rows.Count > 0 Then
            For i = 0 To dgvAlertes.Rows.Count - 1
                iNoJRappel = dgvAlertes.Rows(i).Cells("alNbreJourRappel").Value
                If CInt(dgvAlertes.Rows(i).Cells("alLu").Value) = 1 Then
                    dgvAlertes.Rows(i).Cells("Etat").Style.BackColor = Color.LawnGreen
                ElseIf CInt(dgvAlertes.Rows(i).cells("alLu").value) = 0 Then
                    dgvAlertes.Rows(i).Cells("Etat").Style.BackColor = Color.Tomato
                End If


                ' RetQueryGrid returns the raw alDateRef only for types other than ENTRET, so only
                ' those rows can be read as a Date. For ENTRET the column holds text such as "date
                ' ou odo Km", so its colour comes from svEtatEntretien instead.
                If dgvAlertes.Rows(i).Cells("alTypeAlerte").Value.ToString <> "RELODO" And dgvAlertes.Rows(i).Cells("alTypeAlerte").Value.ToString <> "ENTRET" Then
                    dateRef = dgvAlertes.Rows(i).Cells("alDateRef").Value
                    If Today >= dateRef.AddDays(iNoJRappel * -1) And Today <= dateRef Then
                        dgvAlertes.Rows(i).Cells("alDateRef").Style.BackColor = Color.Yellow
                    ElseIf Today > dateRef Then
                        dgvAlertes.Rows(i).Cells("alDateRef").Style.BackColor = Color.Tomato
                    Else
                        dgvAlertes.Rows(i).Cells("alDateRef").Style.BackColor = Color.White
                    End If
                ElseIf dgvAlertes.Rows(i).Cells("alTypeAlerte").Value.ToString = "ENTRET" Then
                    ' svEtatEntretien is the hidden column 11 that RetQueryGrid adds with Replace.
                    etatEntret = dgvAlertes.Rows(i).Cells("svEtatEntretien").Value
                    If etatEntret = 1 Then
                        dgvAlertes.Rows(i).Cells("alDateRef").Style.BackColor = Color.Yellow
                    ElseIf etatEntret = 2 Then
                        dgvAlertes.Rows(i).Cells("alDateRef").Style.BackColor = Color.Tomato
                    Else
                        dgvAlertes.Rows(i).Cells("alDateRef").Style.BackColor = Color.White
                    End If
                ElseIf dgvAlertes.Rows(i).Cells("alTypeAlerte").Value.ToString = "RELODO" Then
                    ' A RELODO alert has no due date to compare, so it is always shown as overdue.
                    dgvAlertes.Rows(i).Cells("alDateRef").Style.BackColor = Color.Tomato
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Saves the widths of visible columns 0 to 5 into globals g120 to g125 and into slots 120 to
    ''' 125 of gTablFichier. MAJVisuelleDGV reapplies them on the next load. Hidden columns are not
    ''' stored.
    ''' </summary>
    Private Sub dgvAlertes_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles dgvAlertes.ColumnWidthChanged
        Select Case e.Column.Index
            Case 0
                g120ColonneAlertes2_0 = e.Column.Width
                gTablFichier(120) = g120ColonneAlertes2_0.ToString
            Case 1
                g121ColonneAlertes2_1 = e.Column.Width
                gTablFichier(121) = g121ColonneAlertes2_1.ToString
            Case 2
                g122ColonneAlertes2_2 = e.Column.Width
                gTablFichier(122) = g122ColonneAlertes2_2.ToString
            Case 3
                g123ColonneAlertes2_3 = e.Column.Width
                gTablFichier(123) = g123ColonneAlertes2_3.ToString
            Case 4
                g124ColonneAlertes2_4 = e.Column.Width
                gTablFichier(124) = g124ColonneAlertes2_4.ToString
            Case 5
                g125ColonneAlertes2_5 = e.Column.Width
                gTablFichier(125) = g125ColonneAlertes2_5.ToString
        End Select
        ' The whole settings array is rewritten to config.cfg in the application data folder on
        ' every width change.
        WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)

    End Sub

    ''' <summary>
    ''' Runs after each rebind and after each sort, so the colours are recomputed for the rows in
    ''' their current order. It waits for bFormLoadCommence.
    ''' </summary>
    Private Sub dgvAlertes_DataBindingComplete(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvAlertes.DataBindingComplete, dgvAlertes.Sorted
        If bFormLoadCommence Then
            UpdDGVEtatAlertes()
        End If
    End Sub

    ''' <summary>
    ''' Two passes over the grid: the first counts the selected rows and the second stores each
    ''' one's index and NoSeq. Example: rows 2 and 5 selected with NoSeq 40 and 77 give (0,0)=2,
    ''' (1,0)=40, (0,1)=5 and (1,1)=77. With no selection the ReDim gives an array with no columns,
    ''' and callers loop zero times.
    ''' </summary>
    Public Sub RemplirTabl_sTablSelectedRows()
        Dim i As Integer, j As Integer
        
        NB_SelectedRowsEnCours = 0
        For i = 0 To dgvAlertes.RowCount - 1
            If dgvAlertes.Rows(i).Selected Then
                NB_SelectedRowsEnCours += 1
            End If
        Next

        ReDim sTablSelectedRows(1, NB_SelectedRowsEnCours - 1)
        j = 0
        For i = 0 To dgvAlertes.RowCount - 1
            If dgvAlertes.Rows(i).Selected Then
                sTablSelectedRows(0, j) = i
                sTablSelectedRows(1, j) = dgvAlertes.Rows(i).Cells("NoSeq").Value
                j += 1
            End If
        Next
    End Sub

    ''' <summary>
    ''' Needs access level 3 or higher. Sets alLu = 1 with one UPDATE per selected alert, then
    ''' reloads. The row at SelectedRows(0) is passed as NoRowAPointer so the selection stays near
    ''' where it was.
    ''' </summary>
    Public Sub MarquerReconnues()
        Dim i As Integer
        If gNA_VE_Alertes < 3 Then
            Exit Sub
        End If
        RemplirTabl_sTablSelectedRows()
        For i = 0 To NB_SelectedRowsEnCours - 1
            ExecuteQuery("UPDATE Alertes SET alLu = 1 WHERE alNoSeq = " & sTablSelectedRows(1, i))
        Next

        ' With a single row, or no selection, index 0 is passed. RefreshDatagridAlertes ignores 0
        ' and RefreshNoSeqAlertes then selects the first row.
        If dgvAlertes.RowCount > 1 AndAlso dgvAlertes.SelectedRows.Count > 0 Then
            RefreshDatagridAlertes(False, False, False, False, dgvAlertes.SelectedRows(0).Index, 0)
        Else
            RefreshDatagridAlertes(False, False, False, False, 0, 0)
        End If
    End Sub

    ''' <summary>
    ''' Same steps as MarquerReconnues, but it writes alLu = 0.
    ''' </summary>
    Public Sub MarquerNonReconnues()
        Dim i As Integer
        If gNA_VE_Alertes < 3 Then
            Exit Sub
        End If

        RemplirTabl_sTablSelectedRows()
        For i = 0 To NB_SelectedRowsEnCours - 1
            ExecuteQuery("UPDATE Alertes SET alLu = 0 WHERE alNoSeq = " & sTablSelectedRows(1, i))
        Next

        If dgvAlertes.RowCount > 1 AndAlso dgvAlertes.SelectedRows.Count > 0 Then
            RefreshDatagridAlertes(False, False, False, False, dgvAlertes.SelectedRows(0).Index, 0)
        Else
            RefreshDatagridAlertes(False, False, False, False, 0, 0)
        End If
    End Sub

    ''' <summary>
    ''' Opens the record behind the selected alert, chosen by alTypeAlerte. For ENTRET it records
    ''' the completed maintenance: it schedules the next one, adds a history row and optionally an
    ''' odometer reading, then updates alerts and reloads. Vehicle, odometer and driver alert types
    ''' open their edit forms in modify mode. It needs access level 3, and NoSeqEnCoursAlertes above
    ''' 0 from RefreshNoSeqAlertes.
    ''' </summary>
    Public Sub ModifierEtatAlerte()
        Dim bReclcOdometreEnCours As Boolean
        Dim FBReader As OleDb.OleDbDataReader = Nothing, dEprv2ProchEntretienPrevue As Date, strEprv2ProchaineDescription As String
        Dim lEprv2ProchKilometrageAFaire, lEprv2ProchHeureAFaire As Long

        If gNA_VE_Alertes < 3 Then
            Exit Sub
        End If
        bReclcOdometreEnCours = False
        If NoSeqEnCoursAlertes > 0 Then
            ' The alert's type code is stored in gChampsAModifier before any dialog opens.
            gChampsAModifier = dgvAlertes.SelectedRows(0).Cells("alTypeAlerte").Value.ToString
            ' The meaning of alProvNoSeq depends on the type. It is the ServicesVehicules svNoSeq
            ' for ENTRET and the vehicle number for RELODO. For the other types it is the record
            ' number handed over as gNoSeqEnCours.
            pNoSeqAPointer = dgvAlertes.SelectedRows(0).Cells("alProvNoSeq").Value
            Select Case dgvAlertes.SelectedRows(0).Cells("alTypeAlerte").Value.ToString
                Case "ENTRET"
                    ' The vehicle is read before the dialog because LastOdometerReading needs it
                    ' when no odometer value is entered.
                    LectureFBReader(FBReader, "SELECT svNoVehicule FROM ServicesVehicules WHERE svNoSeq = " & pNoSeqAPointer.ToString, mConn2)
                    FBReader.Read()
                    lNoVehicule = FBReader.GetValue(0)
                    FBReader.Close()
                    mConn2.Close()
                    ' gbOKPressed is cleared first and bProvFrm_Alertes is True only while the
                    ' dialog is open. Nothing is written unless the dialog sets gbOKPressed.
                    gbOKPressed = False
                    bProvFrm_Alertes = True
                    Frm_EntretienEffectue.ShowDialog()
                    bProvFrm_Alertes = False
                    If gbOKPressed = False Then Exit Sub

                    ' Reader columns are: 0 interval count, 1 interval unit, 2 odometer interval,
                    ' 3 description, 6 vehicle.
                    LectureFBReader(FBReader, "SELECT svFreqNB, svFreqType, svFreqODO, SVDESCRSERVICE, svNextDueDate, svNextDueOdo, svNoVehicule FROM ServicesVehicules WHERE svNoSeq = " & pNoSeqAPointer.ToString, mConn2)
                    FBReader.Read()
                    ' Unit 1 adds days, 2 weeks, 3 months and 4 years to the date entered in the
                    ' dialog. Example: a count of 6 with unit 3 gives the date six months after
                    ' the maintenance. Any other unit leaves the default Date value, which the
                    ' check below rejects.
                    If CInt(FBReader.GetValue(1)) = 1 Then
                        dEprv2ProchEntretienPrevue = DateAdd(DateInterval.Day, FBReader.GetValue(0), Frm_EntretienEffectue.DateEntretien)
                    ElseIf CInt(FBReader.GetValue(1)) = 2 Then
                        dEprv2ProchEntretienPrevue = DateAdd(DateInterval.WeekOfYear, FBReader.GetValue(0), Frm_EntretienEffectue.DateEntretien)
                    ElseIf CInt(FBReader.GetValue(1)) = 3 Then
                        dEprv2ProchEntretienPrevue = DateAdd(DateInterval.Month, FBReader.GetValue(0), Frm_EntretienEffectue.DateEntretien)
                    ElseIf CInt(FBReader.GetValue(1)) = 4 Then
                        dEprv2ProchEntretienPrevue = DateAdd(DateInterval.Year, FBReader.GetValue(0), Frm_EntretienEffectue.DateEntretien)
                    End If
                    ' Next due odometer = odometer interval + the reading entered in the dialog,
                    ' or the vehicle's last reading when none was entered. Example: interval 5000
                    ' with 82000 entered gives 87000.
                    lEprv2ProchKilometrageAFaire = CLng(FBReader.GetValue(2)) + If(Frm_EntretienEffectue.lLectureOdometre > 0, Frm_EntretienEffectue.lLectureOdometre, LastOdometerReading(lNoVehicule, 1))
                    strEprv2ProchaineDescription = FBReader.GetString(3)
                    lNoVehicule = FBReader.GetValue(6)
                    FBReader.Close()
                    mConn2.Close()

                    ' A default date (year 1) falls below the cutoff, so an unknown interval unit
                    ' or an empty maintenance date ends the method without writing anything, even
                    ' though the dialog was confirmed.
                    If dEprv2ProchEntretienPrevue < CDate("1801-01-01") Then Exit Sub
                    If Frm_EntretienEffectue.DateEntretien < CDate("1801-01-01") Then Exit Sub
                    ExecuteQuery("UPDATE ServicesVehicules SET svLastPerformed = " & FormatDateDBase(Frm_EntretienEffectue.DateEntretien, "d") & _
                    ", svNextDueDate = " & FormatDateDBase(dEprv2ProchEntretienPrevue, "d") & _
                      ", svNextDueODO = " & lEprv2ProchKilometrageAFaire.ToString & "  WHERE svNoSeq = " & pNoSeqAPointer.ToString)

                    If Frm_EntretienEffectue.lLectureOdometre > 0 Then
                        bReclcOdometreEnCours = True
                    End If

                    ' Adds the maintenance to the Entretiens history. Text values pass through
                    ' CheckApos, and the odometer is stored as 0 when none was entered.
                    ExecuteQuery("INSERT INTO Entretiens (entNOVEHICULE, entDescription, entDATE, entODOMETRE, entNoTechnicien, ENTNOFOURNISSEUR, entNoFacture) VALUES(" & lNoVehicule.ToString & _
", '" & CheckApos(strEprv2ProchaineDescription) & "', " & FormatDateDBase(Frm_EntretienEffectue.DateEntretien, "d") & _
                     ", " & Frm_EntretienEffectue.lLectureOdometre.ToString & ", " & _
                     Frm_EntretienEffectue.NoTechnicien.ToString & ", " & Frm_EntretienEffectue.NoFournisseur.ToString & _
                     ",'" & CheckApos(Frm_EntretienEffectue.Reference) & "')")

                    If bReclcOdometreEnCours Then
                        ' The reading is stored with provenance 'RE' and linked to the service's
                        ' svNoSeq. SetValOdometreIncoherent is then run for the vehicle.
                        ExecuteQuery("INSERT INTO ReleveOdometre (roNoVehicule, roDate, roOdometre, roProv, roProvNoSeq) VALUES(" & lNoVehicule.ToString & _
                        ", " & FormatDateDBase(Frm_EntretienEffectue.DateEntretien, "d") & ", " & Frm_EntretienEffectue.lLectureOdometre.ToString & ", 'RE', " & pNoSeqAPointer.ToString & ")")
                        SetValOdometreIncoherent(lNoVehicule)
                    End If

                    ' After the service row changes, UpdateAlertes runs for the vehicle and the
                    ' grid reloads. True asks RefreshDatagridAlertes to reselect rows by the
                    ' indices saved in sTablSelectedRowsAlertes.
                    UpdateAlertes(lNoVehicule, 0L, True, False, True)
                    RefreshDatagridAlertes(True, False, False, False, 0, 0)

                ' For vehicle-level alerts, Frm_VehiculesAjoutModif opens in modify mode on the
                ' record number. The grid is not reloaded in this branch.
                Case "ASSURA", "PERMVE", "INSPEC", "PLAQUE"
                    gNoSeqEnCours = pNoSeqAPointer
                    gActionEnCours = gModif
                    If gNoSeqEnCours > 0 Then
                        bProvFrm_Alertes = True
                        Frm_VehiculesAjoutModif.ShowDialog()
                        bProvFrm_Alertes = False
                    End If

                ' For RELODO, alProvNoSeq is the vehicle number. The first reading flagged
                ' roIncoherent = 1 is looked up.
                Case "RELODO"
                    lNoVehicule = pNoSeqAPointer
                    LectureFBReader(FBReader, "SELECT roNoSeq FROM ReleveOdometre WHERE roIncoherent = 1 AND roNoVehicule = " & lNoVehicule.ToString, Nothing)

                    FBReader.Read()
                    ' With no matching row, Read returns False and GetValue throws, so the number
                    ' becomes 0 and the odometer dialog is skipped.
                    Try
                        pNoSeqAPointer = FBReader.GetValue(0)
                    Catch ex As Exception
                        pNoSeqAPointer = 0
                    End Try
                    FBReader.Close()

                    gNoSeqReleveOdometreEnCours = pNoSeqAPointer
                    gActionReleveOdometreEnCours = gModif  'En mode modif d'un odometre incoherent 
                    If gNoSeqReleveOdometreEnCours > 0 Then
                        bProvFrm_Alertes = True
                        Frm_ReleveOdometreAjoutModif.ShowDialog()
                        bProvFrm_Alertes = False
                        ' Runs for the vehicle after the dialog closes, whatever the dialog
                        ' returned.
                        SetValOdometreIncoherent(lNoVehicule)
                    End If

                ' For driver-level alerts, Frm_PersonnelAjoutModif opens in modify mode on the
                ' record number.
                Case "PERMCO", "EXAMSA", "UDF1CO", "UDF2CO", "UDF3CO", "UDF4CO", "UDF5CO", "UDF6CO", "UDF7CO", "UDF8CO"
                    gNoSeqEnCours = pNoSeqAPointer
                    gActionEnCours = gModif
                    If gNoSeqEnCours > 0 Then
                        'Execution du formulaire MAJ PERSONNEL
                        bProvFrm_Alertes = True
                        Frm_PersonnelAjoutModif.ShowDialog()
                        bProvFrm_Alertes = False
                    End If

            End Select
            pNoSeqAPointer = 0

        End If

    End Sub

    Private Sub btnShowProvAlerte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowProvAlerte.Click
        ModifierEtatAlerte()
    End Sub
    ''' <summary>
    ''' Builds the grid's SELECT with columns in a fixed order: 0 alDateCree, 1 Vehicule, 2
    ''' Conducteur, 3 TypeAlerte, 4 alDateRef, 5 Etat, 6 alNoSeq, 7 alProvNoSeq, 8 alNbreJourRappel,
    ''' 9 alTypeAlerte, 10 alLu, 11 svEtatEntretien. MAJVisuelleDGV and the report rely on these
    ''' positions and aliases. The driver shown is the alert's own driver when alNoConducteur is
    ''' above 0, otherwise the vehicle's driver.
    ''' </summary>
    Public Function RetQueryGrid() As String
        Dim strClauseWHERE, SELECTFROM_GRID, UDFDescriptions As String
        ' The UDF type labels come from glblUDF1_CON to glblUDF8_CON, with quotes doubled by
        ' CheckApos. They are spliced between ml_string 2234 and 2235 because the CASE opened in
        ' 2234 continues there.
        UDFDescriptions = " WHEN 'UDF1CO' THEN '" & CheckApos(glblUDF1_CON) & "' WHEN 'UDF2CO' THEN '" & CheckApos(glblUDF2_CON) & "' WHEN 'UDF3CO' THEN '" & CheckApos(glblUDF3_CON) & "' WHEN 'UDF4CO' THEN '" & CheckApos(glblUDF4_CON) & "' WHEN 'UDF5CO' THEN '" & CheckApos(glblUDF5_CON) & "' WHEN 'UDF6CO' THEN '" & CheckApos(glblUDF6_CON) & "' WHEN 'UDF7CO' THEN '" & CheckApos(glblUDF7_CON) & "' WHEN 'UDF8CO' THEN '" & CheckApos(glblUDF8_CON) & "'"
        SELECTFROM_GRID = MLString.ml_string(2234, "SELECT alDateCree, (veNumero2 || ' - ' || veFabricant || '/' || veModele || '/' || veAnneeFabrication || '/' || veImmatriculation) AS Vehicule, " & _
                       "(CASE WHEN alNoConducteur > 0 THEN (Cond1.coNumero || ' - ' || UPPER(Cond1.coNom) || ', ' || Cond1.coPrenom) ELSE (Cond2.coNumero || ' - ' || UPPER(Cond2.coNom) || ', ' || Cond2.coPrenom) END) AS Conducteur, " & _
                       "(CASE alTypeAlerte WHEN 'ASSURA' THEN 'Assurance expirée' WHEN 'PLAQUE' THEN 'Immatriculation/plaque expirée'") & UDFDescriptions & MLString.ml_string(2235, " WHEN 'PERMVE' THEN 'Permis du véhicule expiré' WHEN 'INSPEC' THEN 'Visite technique expirée' WHEN 'ENTRET' THEN 'Entretien en retard : ' || SVDESCRSERVICE ") & _
                        MLString.ml_string(2236, "WHEN 'RELODO' THEN 'Relevé d''odomètre incohérent' WHEN 'PERMCO' THEN 'Permis du conducteur expiré' WHEN 'EXAMSA' THEN 'Examen de santé du conducteur expiré' END) AS TypeAlerte, ") & _
                         MLString.ml_string(2237, " (CASE alTypeAlerte WHEN 'ENTRET' THEN (svNextDueDate || ' ou ' || svNextDueOdo || ' ' || (CASE veLectureOdometreEn WHEN 1 THEN 'Km' WHEN 2 THEN 'Miles' WHEN 3 THEN 'Hres' END)) ELSE alDateRef END) AS alDateRef, ") & _
        MLString.ml_string(2238, "(CASE alLu WHEN 1 THEN 'Reconnue' WHEN 0 THEN 'Non reconnue' END) AS Etat, alNoSeq, alProvNoSeq, alNbreJourRappel, alTypeAlerte, alLu FROM Alertes " & _
                       "LEFT JOIN Vehicules ON veNoSeq = alNoVehicule " & _
                       "LEFT JOIN Conducteurs AS Cond1 ON Cond1.coNoSeq = alNoConducteur " & _
                       "LEFT JOIN Conducteurs AS Cond2 ON Cond2.coNoSeq = veNoConducteurs " & _
                       "LEFT JOIN ServicesVehicules ON svNoSeq = alProvNoSeq AND svNoVehicule = veNoSeq")
        ' Adds svEtatEntretien as the last column. Replace acts only when the text from ml_string
        ' 2238 contains exactly "FROM Alertes LEFT JOIN". Without that column, UpdDGVEtatAlertes
        ' cannot read svEtatEntretien.
        SELECTFROM_GRID = Replace(SELECTFROM_GRID, "FROM Alertes LEFT JOIN", ", svEtatEntretien FROM Alertes LEFT JOIN")

        strClauseWHERE = RetClauseWHERE()

        RetQueryGrid = SELECTFROM_GRID & strClauseWHERE

    End Function
    ' Permet de rettourner la clause WHERE (et le avant) du query exécuté dans RefreshDataGrid
    Public Function RetClauseWHERE() As String

        Dim clauseFROMWHERE As String, txtrech0, clauseWHERERech5 As String
        Dim clauseWHERERech3 As String, clauseWHERERech4 As String, clauseWHERERech6 As String
        Dim clauseWHEREType As String

        ' RetTexteRech gets the form and GroupBox1 before the base clause is built from sTxt_Rech,
        ' the four search columns and sClauseGroupBy.
        RetTexteRech(Me, True, GroupBox1)

        ' Every later piece starts with " AND ", so this result must end where a condition can
        ' follow.
        clauseFROMWHERE = RetClauseWHERESelonRech(sTxt_Rech, NB_ChampsRecherche, sChampsRecherche, sClauseGroupBy)

        ' Each combo's item value 0 is the "*" item and adds no filter. A positive value adds one
        ' equality, in this order: vehicle type, department, vehicle group, driver. Example:
        ' driver 12 adds " AND (veNoConducteurs = 12 OR alNoConducteur = 12)", matching the
        ' vehicle's driver or the alert's.
        If CInt(CType(ComboBox_Rech3.SelectedItem, ValueDescriptionPair).Value) > 0 Then
            clauseWHERERech3 = " AND VENOSF_TYPEVEHICULE = " & CType(ComboBox_Rech3.SelectedItem, ValueDescriptionPair).Value.ToString & " "
        Else
            clauseWHERERech3 = " "
        End If

        If CInt(CType(ComboBox_Rech4.SelectedItem, ValueDescriptionPair).Value) > 0 Then
            clauseWHERERech4 = " AND VENOSF_Departement = " & CType(ComboBox_Rech4.SelectedItem, ValueDescriptionPair).Value.ToString & " "
        Else
            clauseWHERERech4 = " "
        End If

        If CInt(CType(ComboBox_Rech5.SelectedItem, ValueDescriptionPair).Value) > 0 Then
            clauseWHERERech5 = " AND VENOGROUPEVEHICULES = " & CType(ComboBox_Rech5.SelectedItem, ValueDescriptionPair).Value.ToString & " "
        Else
            clauseWHERERech5 = " "
        End If

        If CInt(CType(ComboBox_Rech6.SelectedItem, ValueDescriptionPair).Value) > 0 Then
            clauseWHERERech6 = " AND (veNoConducteurs = " & CType(ComboBox_Rech6.SelectedItem, ValueDescriptionPair).Value.ToString & " OR alNoConducteur = " & CType(ComboBox_Rech6.SelectedItem, ValueDescriptionPair).Value.ToString & ")"
        Else
            clauseWHERERech6 = " "
        End If
        ' The three type check boxes choose among eight explicit code lists. "Autres" covers every
        ' listed code except ENTRET and RELODO. With all three unchecked, the code '999' is used,
        ' which is outside the listed codes.
        If ChkBox_AlertesENTRET.Checked And ChkBox_AlertesRELODO.Checked And ChkBox_AutresAlertes.Checked Then
            clauseWHEREType = " AND (alTypeAlerte = 'ENTRET' OR alTypeAlerte = 'RELODO' OR alTypeAlerte = 'ASSURA' OR alTypeAlerte = 'PERMVE' OR alTypeAlerte = 'INSPEC' OR alTypeAlerte = 'PLAQUE' OR alTypeAlerte = 'PERMCO' OR alTypeAlerte = 'EXAMSA' OR alTypeAlerte = 'UDF1CO' OR alTypeAlerte = 'UDF2CO' OR alTypeAlerte = 'UDF3CO' OR alTypeAlerte = 'UDF4CO' OR alTypeAlerte = 'UDF5CO' OR alTypeAlerte = 'UDF6CO' OR alTypeAlerte = 'UDF7CO' OR alTypeAlerte = 'UDF8CO') "
        ElseIf ChkBox_AlertesENTRET.Checked = False And ChkBox_AlertesRELODO.Checked And ChkBox_AutresAlertes.Checked Then
            clauseWHEREType = " AND (alTypeAlerte = 'RELODO' OR alTypeAlerte = 'ASSURA' OR alTypeAlerte = 'PERMVE' OR alTypeAlerte = 'INSPEC' OR alTypeAlerte = 'PLAQUE' OR alTypeAlerte = 'PERMCO' OR alTypeAlerte = 'EXAMSA' OR alTypeAlerte = 'UDF1CO' OR alTypeAlerte = 'UDF2CO' OR alTypeAlerte = 'UDF3CO' OR alTypeAlerte = 'UDF4CO' OR alTypeAlerte = 'UDF5CO' OR alTypeAlerte = 'UDF6CO' OR alTypeAlerte = 'UDF7CO' OR alTypeAlerte = 'UDF8CO') "
        ElseIf ChkBox_AlertesENTRET.Checked = False And ChkBox_AlertesRELODO.Checked = False And ChkBox_AutresAlertes.Checked Then
            clauseWHEREType = " AND (alTypeAlerte = 'ASSURA' OR alTypeAlerte = 'PERMVE' OR alTypeAlerte = 'INSPEC' OR alTypeAlerte = 'PLAQUE' OR alTypeAlerte = 'PERMCO' OR alTypeAlerte = 'EXAMSA' OR alTypeAlerte = 'UDF1CO' OR alTypeAlerte = 'UDF2CO' OR alTypeAlerte = 'UDF3CO' OR alTypeAlerte = 'UDF4CO' OR alTypeAlerte = 'UDF5CO' OR alTypeAlerte = 'UDF6CO' OR alTypeAlerte = 'UDF7CO' OR alTypeAlerte = 'UDF8CO') "
        ElseIf ChkBox_AlertesENTRET.Checked = False And ChkBox_AlertesRELODO.Checked = False And ChkBox_AutresAlertes.Checked = False Then
            clauseWHEREType = " AND (alTypeAlerte = '999') "
        ElseIf ChkBox_AlertesENTRET.Checked And ChkBox_AlertesRELODO.Checked = False And ChkBox_AutresAlertes.Checked Then
            clauseWHEREType = " AND (alTypeAlerte = 'ENTRET' OR alTypeAlerte = 'ASSURA' OR alTypeAlerte = 'PERMVE' OR alTypeAlerte = 'INSPEC' OR alTypeAlerte = 'PLAQUE' OR alTypeAlerte = 'PERMCO' OR alTypeAlerte = 'EXAMSA' OR alTypeAlerte = 'UDF1CO' OR alTypeAlerte = 'UDF2CO' OR alTypeAlerte = 'UDF3CO' OR alTypeAlerte = 'UDF4CO' OR alTypeAlerte = 'UDF5CO' OR alTypeAlerte = 'UDF6CO' OR alTypeAlerte = 'UDF7CO' OR alTypeAlerte = 'UDF8CO') "
        ElseIf ChkBox_AlertesENTRET.Checked And ChkBox_AlertesRELODO.Checked = False And ChkBox_AutresAlertes.Checked = False Then
            clauseWHEREType = " AND (alTypeAlerte = 'ENTRET') "
        ElseIf ChkBox_AlertesENTRET.Checked And ChkBox_AlertesRELODO.Checked And ChkBox_AutresAlertes.Checked = False Then
            clauseWHEREType = " AND (alTypeAlerte = 'ENTRET' OR alTypeAlerte = 'RELODO') "
        ElseIf ChkBox_AlertesENTRET.Checked = False And ChkBox_AlertesRELODO.Checked = True And ChkBox_AutresAlertes.Checked = False Then
            clauseWHEREType = " AND (alTypeAlerte = 'RELODO') "
        Else
            clauseWHEREType = " AND (alTypeAlerte = '999') "
        End If
        ' Status filter on alLu: unchecked Reconnues drops 1, unchecked NonReconnues drops 0, and
        ' both unchecked gives 999.
        If ChkBox_NonReconnues.Checked = True And ChkBox_Reconnues.Checked = False Then
            txtrech0 = " AND (alLu = 0) "
        ElseIf ChkBox_NonReconnues.Checked = True And ChkBox_Reconnues.Checked = True Then
            txtrech0 = " AND (alLu = 1 OR alLu = 0) "
        ElseIf ChkBox_NonReconnues.Checked = False And ChkBox_Reconnues.Checked = True Then
            txtrech0 = " AND (alLu = 1) "
        ElseIf ChkBox_NonReconnues.Checked = False And ChkBox_Reconnues.Checked = False Then
            txtrech0 = " AND (alLu = 999) "
        Else : txtrech0 = " AND (alLu = 999) "
        End If

        ' Final clause order: search text, status, the four combo filters, alert types.
        clauseFROMWHERE = clauseFROMWHERE & txtrech0 & clauseWHERERech3 & clauseWHERERech4 & clauseWHERERech5 & clauseWHERERech6 & clauseWHEREType & ""

        RetClauseWHERE = clauseFROMWHERE

    End Function
    ''' <summary>
    ''' Shows "Enreg. n de total", where n is the selected row's index plus 1. Example: the third of
    ''' ten rows gives 3 de 10. With no selection it shows "Aucun".
    ''' </summary>
    Public Sub RefreshFeuille()
        If dgvAlertes.SelectedRows.Count > 0 Then
            Lbl_RecCnt.Text = MLString.ml_string(161, "Enreg. ") & (dgvAlertes.SelectedRows(0).Index + 1).ToString & MLString.ml_string(162, " de ") & dgvAlertes.Rows.Count.ToString
        Else
            Lbl_RecCnt.Text = MLString.ml_string(163, "Aucun")
        End If

    End Sub
    ''' <summary>
    ''' Applies translated headers and formatting by column position, so it must match
    ''' RetQueryGrid's column order. Column 6 is renamed NoSeq, which the rest of the form looks up,
    ''' and columns 6 to 11 are hidden. Setting the widths raises ColumnWidthChanged when they
    ''' differ, which stores them back to the settings file.
    ''' </summary>
    Public Sub MAJVisuelleDGV()
        With dgvAlertes
            .Columns(0).HeaderText = MLString.ml_string(2002, "Créée le")
            .Columns(1).HeaderText = MLString.ml_string(2239, "Véhicule (numéro/marque/modèle/année/plaque)")
            .Columns(2).HeaderText = MLString.ml_string(1399, "Conducteur")
            .Columns(3).HeaderText = MLString.ml_string(2000, "Type d'alerte")
            .Columns(4).HeaderText = MLString.ml_string(2001, "Date dù")
            .Columns(5).HeaderText = MLString.ml_string(1999, "État")
            ' "d" shows the creation date in short date format.
            .Columns(0).DefaultCellStyle.Format = "d"
            .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(4).Name = "alDateRef"
            .Columns(5).Name = "Etat"
            .Columns(6).Visible = False
            .Columns(6).Name = "NoSeq"
            .Columns(7).Visible = False
            .Columns(7).Name = "alProvNoSeq"
            .Columns(8).Visible = False
            .Columns(8).Name = "alNbreJourRappel"
            .Columns(9).Visible = False
            .Columns(9).Name = "alTypeAlerte"
            .Columns(10).Visible = False
            .Columns(10).Name = "alLu"
            .Columns(11).Visible = False

            .Columns(0).Width = g120ColonneAlertes2_0
            .Columns(1).Width = g121ColonneAlertes2_1
            .Columns(2).Width = g122ColonneAlertes2_2
            .Columns(3).Width = g123ColonneAlertes2_3
            .Columns(4).Width = g124ColonneAlertes2_4
            .Columns(5).Width = g125ColonneAlertes2_5

        End With

    End Sub
    ''' <summary>
    ''' Reloads the grid and then picks the selection. The options are applied in this order, each
    ''' clearing the selection first, so a later option wins: saved row indices, last row, first
    ''' row, row index, NoSeq. Example: NoRowAPointer 12 with 10 rows selects row 9. NoRowAPointer
    ''' or NoSeqAPointer equal to 0 is ignored.
    ''' </summary>
    Public Sub RefreshDatagridAlertes(Optional bPointeSurEnregModifie As Boolean = False, Optional bPointeSurDernierEnreg As Boolean = False, _
                                        Optional bPointeSurPremierEnreg As Boolean = False, Optional bMiseEnFormeVisuelle As Boolean = False, _
                                        Optional NoRowAPointer As Integer = 0, Optional NoSeqAPointer As Integer = 0)
        Dim intradg2, i As Integer
        Dim strTriSelDGV As String = "", odc As DataGridViewColumn, sodo As SortOrder
        ' The sort column and direction are saved before the DataSource is replaced. "1" means
        ' ascending, "2" descending and "" unsorted.
        odc = dgvAlertes.SortedColumn
        sodo = dgvAlertes.SortOrder
        If sodo = SortOrder.Ascending Then
            strTriSelDGV = "1"
        ElseIf sodo = SortOrder.Descending Then
            strTriSelDGV = "2"
        End If
        Dim dtb8 As New DataTable

        ' ENTRET alerts whose vehicle or service row no longer exists are deleted before reading,
        ' so every ENTRET row can join its service.
        ExecuteQuery("DELETE FROM Alertes WHERE alTypeAlerte = 'ENTRET' AND (SELECT COUNT(veNoSeq) FROM vehicules WHERE veNoSeq = alNoVehicule) = 0")
        ExecuteQuery("DELETE FROM Alertes WHERE alTypeAlerte = 'ENTRET' AND (SELECT COUNT(svNoSeq) FROM ServicesVehicules WHERE svNoSeq = alProvNoSeq) = 0")
        FillDataGrid(dtb8, RetQueryGrid)

        With dgvAlertes
            .DataSource = dtb8
            MAJVisuelleDGV()
            ' The saved column belongs to the old binding, so the column with the same name is
            ' looked up in the new one before sorting.
            If Not odc Is Nothing Then
                For intradg2 = 0 To .ColumnCount - 1
                    If .Columns(intradg2).Name = odc.Name Then
                        odc = .Columns(intradg2)
                        Exit For
                    End If
                Next
                If strTriSelDGV = "1" Then
                    .Sort(odc, System.ComponentModel.ListSortDirection.Ascending)
                ElseIf strTriSelDGV = "2" Then
                    .Sort(odc, System.ComponentModel.ListSortDirection.Descending)
                End If
            End If

            .RefreshEdit()

            ' Reselects by row index, which matches the earlier rows only if the reload kept the
            ' same rows in the same order.
            If bPointeSurEnregModifie Then
                .ClearSelection()
                For i = 0 To NB_SelectedRowsEnCoursAlertes - 1
                    .Rows(sTablSelectedRowsAlertes(0, i)).Selected = True
                Next
            End If

            If bPointeSurDernierEnreg Then
                .ClearSelection()
                If .Rows.Count > 0 Then .Rows(.Rows.Count - 1).Selected = True
            End If

            If bPointeSurPremierEnreg And .Rows.Count > 0 Then
                .ClearSelection()
                .Rows(0).Selected = True
            End If

            If NoRowAPointer > 0 And .RowCount > 0 Then
                .ClearSelection()
                If NoRowAPointer <= .RowCount - 1 Then
                    .Rows(NoRowAPointer).Selected = True
                Else
                    .Rows(.RowCount - 1).Selected = True
                End If

            End If

            If NoSeqAPointer > 0 And .RowCount > 0 Then
                .ClearSelection()
                For i = 0 To .Rows.Count - 1
                    If CInt(.Rows(i).Cells("NoSeq").Value) = NoSeqAPointer Then
                        .Rows(i).Selected = True
                        Exit For
                    End If
                Next i
            End If

            ' Scrolls to the selected row. The empty Catch absorbs the exception raised when no
            ' row is selected.
            Try
                .FirstDisplayedScrollingRowIndex = .SelectedRows(0).Index
            Catch ex As Exception

            End Try

        End With
        ' Sets the current alert, buttons and counter from the new selection.
        RefreshNoSeqAlertes()

    End Sub
    ''' <summary>
    ''' Same two-pass fill as RemplirTabl_sTablSelectedRows, but into the table used by
    ''' bPointeSurEnregModifie. A DBNull NoSeq is stored as 0.
    ''' </summary>
    Public Sub RemplirTabl_sTablSelectedRowsAlertes()
        Dim i As Integer, j As Integer

        NB_SelectedRowsEnCoursAlertes = 0
        For i = 0 To dgvAlertes.RowCount - 1
            If dgvAlertes.Rows(i).Selected Then
                NB_SelectedRowsEnCoursAlertes += 1
            End If
        Next

        ReDim sTablSelectedRowsAlertes(1, NB_SelectedRowsEnCoursAlertes - 1)
        j = 0
        For i = 0 To dgvAlertes.RowCount - 1
            If dgvAlertes.Rows(i).Selected Then
                sTablSelectedRowsAlertes(0, j) = i
                If dgvAlertes.Rows(i).Cells("NoSeq").Value Is DBNull.Value Then
                    sTablSelectedRowsAlertes(1, j) = 0
                Else
                    sTablSelectedRowsAlertes(1, j) = dgvAlertes.Rows(i).Cells("NoSeq").Value
                End If
                j += 1
            End If
        Next
    End Sub

    Private Sub Frm_Alertes_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

    End Sub

    Private Sub Frm_Alertes_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Stops the filter handlers from reloading the grid until the form is shown again.
        bFormLoadFini = False
    End Sub

    ''' <summary>
    ''' Stores the normal-state size, whether the form is maximised (1) or not (0), and the five
    ''' check box states into slots 126 to 133 of gTablFichier. It then writes the settings file
    ''' once. VisibleChanged restores these values on the next show.
    ''' </summary>
    Private Sub Frm_Alertes_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        g131LargFenetreAlertes = TailleNormale(Me).Width
        g132HautFenetreAlertes = TailleNormale(Me).Height

        If Me.WindowState = FormWindowState.Maximized Then
            g133EtatFenetreAlertes = 1
        Else
            g133EtatFenetreAlertes = 0
        End If
        gTablFichier(133) = g133EtatFenetreAlertes.ToString
        gTablFichier(126) = g126FenetreAlertesChkBox_AlertesENTRET.ToString
        gTablFichier(127) = g127FenetreAlertesChkBox_AlertesRELODO.ToString
        gTablFichier(128) = g128FenetreAlertesChkBox_AutresAlertes.ToString
        gTablFichier(129) = g129FenetreAlertesChkBox_Reconnues.ToString
        gTablFichier(130) = g130FenetreAlertesChkBox_NonReconnues.ToString
        gTablFichier(131) = g131LargFenetreAlertes.ToString
        gTablFichier(132) = g132HautFenetreAlertes.ToString

        WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)
    End Sub
    ''' <summary>
    ''' Collects combo boxes named "ComboBox…" that sit directly on the form or in GroupBox1. The
    ''' list is cleared first so repeated shows do not add duplicates.
    ''' </summary>
    Sub FillListeControles()
        ComboBoxes.Clear()
        For Each Ctl In Me.Controls
            If TypeOf Ctl Is ComboBox And Ctl.Name Like "ComboBox*" Then
                ComboBoxes.Add(Ctl)
            End If
        Next

        For Each Ctl In GroupBox1.Controls
            If TypeOf Ctl Is ComboBox And Ctl.Name Like "ComboBox*" Then
                ComboBoxes.Add(Ctl)
            End If
        Next
    End Sub
    ''' <summary>
    ''' The literal 4 equals NB_ChampsRecherche.
    ''' </summary>
    Private Sub FrmLst_Gabarit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        FormKeyDown(Me.Controls, 4, sMemChampsRecherche)
    End Sub
    Private Sub FrmLst_Gabarit_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' The grid reloads only when FormKeyUp returns True.
        If FormKeyUp(Me.Controls, 4, sMemChampsRecherche) Then RefreshDatagridAlertes()
    End Sub

    ''' <summary>
    ''' Runs each time the form becomes visible, in this order: sizes the arrays, deletes orphan
    ''' ENTRET alerts, collects the combos, restores the window size and state, and fills the four
    ''' filter combos. It then preselects the group, sets the search columns and restores the check
    ''' boxes. It reloads the grid once and applies the access level. bFormLoadFini stays False
    ''' throughout, so the change handlers do not reload the grid in between.
    ''' </summary>
    Private Sub Frm_Alertes_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            Me.Cursor = Cursors.WaitCursor
            bFormLoadCommence = True
            bFormLoadFini = False
            Dim i As Integer, sSelectFROMWHERE As String = ""

            ReDim sChampsRecherche(NB_ChampsRecherche - 1)
            ReDim sTitreChampsRecherche(NB_ChampsRecherche - 1)
            ReDim sTypeChampsRecherche(NB_ChampsRecherche - 1)
            ReDim sMemChampsRecherche(NB_ChampsRecherche - 1)
            ReDim sTxt_Rech(NB_ChampsRecherche - 1)

            ReDim sTableComboBox((NB_ComboBox - 1), 1)        'Contient le nom de la table de la table associée au combobox
            ReDim sChampsComboBox((NB_ComboBox - 1), 1)

            ExecuteQuery("DELETE FROM Alertes WHERE alTypeAlerte = 'ENTRET' AND (SELECT COUNT(veNoSeq) FROM vehicules WHERE veNoSeq = alNoVehicule) = 0")
            ExecuteQuery("DELETE FROM Alertes WHERE alTypeAlerte = 'ENTRET' AND (SELECT COUNT(svNoSeq) FROM ServicesVehicules WHERE svNoSeq = alProvNoSeq) = 0")

            FillListeControles()

            If g131LargFenetreAlertes > 0 Then Me.Width = g131LargFenetreAlertes
            If g132HautFenetreAlertes > 0 Then Me.Height = g132HautFenetreAlertes
            If g133EtatFenetreAlertes = 1 Then
                Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
            Else
                Me.WindowState = System.Windows.Forms.FormWindowState.Normal
            End If

            If NB_ComboBox > 0 Then

                sTableComboBox(0, 0) = "SF_TYPEVEHICULE"
                sTableComboBox(0, 1) = "3"

                sTableComboBox(1, 0) = "SF_DEPARTEMENT"
                sTableComboBox(1, 1) = "4"

                sTableComboBox(2, 0) = "GROUPEVEHICULES"
                sTableComboBox(2, 1) = "5"

                sTableComboBox(3, 0) = "Conducteurs"
                sTableComboBox(3, 1) = "6"

                ' Each select list returns the description first and the key second, read back as
                ' GetString(0) and GetValue(1). The driver list builds "number - NAME, first
                ' name".
                sChampsComboBox(0, 0) = "stvDescription, stvNoSeq"
                sChampsComboBox(0, 1) = "3"

                sChampsComboBox(1, 0) = "sdeDescription, sdeNoSeq"
                sChampsComboBox(1, 1) = "4"

                sChampsComboBox(2, 0) = "gvCode, gvNoSeq"
                sChampsComboBox(2, 1) = "5"

                sChampsComboBox(3, 0) = "(coNumero || ' - ' || UPPER(coNom) || ', ' || coPrenom) AS NomComplet, coNoSeq"
                sChampsComboBox(3, 1) = "6"
                ' i runs over the suffixes of ComboBox_Rech3 to ComboBox_Rech6. For each, the
                ' config row whose column 1 equals i supplies the query.
                For i = 3 To 6
                    For Each ComboBox In ComboBoxes

                        If ComboBox.Name = "ComboBox_Rech" & i.ToString Then
                            ComboBox.Items.Clear()
                            For j = 0 To NB_ComboBox - 1
                                If sChampsComboBox(j, 1) = i Then
                                    sSelectFROMWHERE = "SELECT " & sChampsComboBox(j, 0) & " FROM " & sTableComboBox(j, 0)
                                    If sTableComboBox(j, 0) = "Vehicules" Then sSelectFROMWHERE = sSelectFROMWHERE & " WHERE veInactif = 0"
                                    ' Only drivers with coInactif = 0 are listed.
                                    If sTableComboBox(j, 0) = "Conducteurs" Then sSelectFROMWHERE = sSelectFROMWHERE & " WHERE coInactif = 0"
                                    If sTableComboBox(j, 0) = "GROUPEVEHICULES" Then
                                        ' With security active, a current user other than
                                        ' 99999999, and RetrieveSiUsagerAccesTousGroupe False, the
                                        ' group list holds only groups linked to the user in
                                        ' UsagersGroupes, with no "*" item. Index 0 is then a real
                                        ' group, so that group filter always applies.
                                        If bSecuriteActive And Not (gNoUsagerEnCours = 99999999) And Not RetrieveSiUsagerAccesTousGroupe() Then
                                            sSelectFROMWHERE = "SELECT " & sChampsComboBox(2, 0) & " FROM " & sTableComboBox(2, 0) & _
                                            " JOIN UsagersGroupes ON ugNoGroupe = gvNoSeq WHERE ugNoUsager = " & _
                                            gNoUsagerEnCours.ToString
                                        Else
                                            sSelectFROMWHERE = "SELECT " & sChampsComboBox(2, 0) & " FROM " & sTableComboBox(2, 0)
                                            ' For the unrestricted group list, "*" is added here,
                                            ' because the generic "*" below is skipped for combo
                                            ' 5.
                                            ComboBox_Rech5.Items.Add(New ValueDescriptionPair(0, "*"))
                                        End If
                                    End If
                                    sSelectFROMWHERE = sSelectFROMWHERE & AjoutOrderByComboBox(sTableComboBox(j, 0))
                                    Exit For
                                End If
                            Next j

                            If i <> 5 Then ComboBox.Items.Add(New ValueDescriptionPair(0, "*"))

                            LectureFBReader(FBReader, sSelectFROMWHERE, Nothing)
                            While FBReader.Read
                                ComboBox.Items.Add(New ValueDescriptionPair(FBReader.GetValue(1), FBReader.GetString(0)))
                            End While
                            FBReader.Close()

                            ' Selects "*" where it exists. bFormLoadFini is still False, so
                            ' SelectedIndexChanged does not reload the grid.
                            If ComboBox.Items.Count > 0 Then ComboBox.SelectedIndex = 0
                        End If
                    Next
                Next i

            End If
            'Selectionner le groupe
            If gNoGroupeSelFrm_Main <> 0 And gCust_remperf = "1" Then
                ' The group chosen on the main form is preselected when gCust_remperf is "1". If
                ' that group is not in the list, the selection stays at index 0.
                For i = 0 To ComboBox_Rech5.Items.Count - 1
                    If gNoGroupeSelFrm_Main = CType(ComboBox_Rech5.Items(i), ValueDescriptionPair).Value Then ComboBox_Rech5.SelectedIndex = i
                Next
            End If

            ' Vehicle number, make, model and plate are the four search columns, each wrapped in
            ' UPPER.
            sChampsRecherche(0) = "veNumero2"
            sChampsRecherche(1) = "VEFABRICANT"
            sChampsRecherche(2) = "veModele"
            sChampsRecherche(3) = "veImmatriculation"

            For i = 0 To NB_ChampsRecherche - 1
                sChampsRecherche(i) = "UPPER(" & sChampsRecherche(i) & ")"
            Next
            
            sTypeChampsRecherche(0) = "texte"
            sTypeChampsRecherche(1) = "texte"
            sTypeChampsRecherche(2) = "texte"
            sTypeChampsRecherche(3) = "texte"


            'Setter les checkButons
            If g126FenetreAlertesChkBox_AlertesENTRET = 0 Then
                ' Restores the boxes from g126 to g130. A stored value other than 0 or 1 leaves
                ' the box in its designer state.
                ChkBox_AlertesENTRET.Checked = False
            ElseIf g126FenetreAlertesChkBox_AlertesENTRET = 1 Then
                ChkBox_AlertesENTRET.Checked = True
            End If
            If g127FenetreAlertesChkBox_AlertesRELODO = 0 Then
                ChkBox_AlertesRELODO.Checked = False
            ElseIf g127FenetreAlertesChkBox_AlertesRELODO = 1 Then
                ChkBox_AlertesRELODO.Checked = True
            End If
            If g128FenetreAlertesChkBox_AutresAlertes = 0 Then
                ChkBox_AutresAlertes.Checked = False
            ElseIf g128FenetreAlertesChkBox_AutresAlertes = 1 Then
                ChkBox_AutresAlertes.Checked = True
            End If
            If g129FenetreAlertesChkBox_Reconnues = 0 Then
                ChkBox_Reconnues.Checked = False
            ElseIf g129FenetreAlertesChkBox_Reconnues = 1 Then
                ChkBox_Reconnues.Checked = True
            End If
            If g130FenetreAlertesChkBox_NonReconnues = 0 Then
                ChkBox_NonReconnues.Checked = False
            ElseIf g130FenetreAlertesChkBox_NonReconnues = 1 Then
                ChkBox_NonReconnues.Checked = True
            End If

            ' The single grid load for this show, with the sort and selection left at their
            ' defaults.
            RefreshDatagridAlertes(False, False, False, True)

            ' At access level 2 the action buttons are disabled. RefreshNoSeqAlertes only
            ' re-enables them at level 3.
            If gNA_VE_Alertes = 2 Then
                btnShowProvAlerte.Enabled = False
                btnMarquerVerifie.Enabled = False
                btnMarquerNonVerifie.Enabled = False
            End If

            bFormLoadFini = True
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' While the form is visible, copies the box state into g130. FormClosing saves it to the
    ''' settings file.
    ''' </summary>
    Private Sub ChkBox_NonReconnues_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkBox_NonReconnues.CheckStateChanged
        If Me.Visible Then
            If ChkBox_NonReconnues.Checked = True Then
                g130FenetreAlertesChkBox_NonReconnues = 1
            Else
                g130FenetreAlertesChkBox_NonReconnues = 0
            End If
        End If
    End Sub
    ''' <summary>
    ''' Any filter check box change reloads the grid once loading has finished.
    ''' </summary>
    Private Sub ChkBox_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkBox_AutresAlertes.CheckStateChanged, _
    ChkBox_NonReconnues.CheckStateChanged, ChkBox_Reconnues.CheckStateChanged, ChkBox_AlertesENTRET.CheckStateChanged, _
    ChkBox_AlertesRELODO.CheckStateChanged, ChkBox_NonReconnues.CheckStateChanged
        If bFormLoadFini Then RefreshDatagridAlertes()
    End Sub
    ''' <summary>
    ''' While visible, copies the box state into g129 for FormClosing to save.
    ''' </summary>
    Private Sub ChkBox_Reconnues_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkBox_Reconnues.CheckStateChanged
        If Me.Visible Then
            If ChkBox_Reconnues.Checked = True Then
                g129FenetreAlertesChkBox_Reconnues = 1
            Else
                g129FenetreAlertesChkBox_Reconnues = 0
            End If
        End If
    End Sub
    ''' <summary>
    ''' While visible, copies the box state into g126 for FormClosing to save.
    ''' </summary>
    Private Sub ChkBox_AlertesENTRET_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkBox_AlertesENTRET.CheckStateChanged

        If Me.Visible Then
            If ChkBox_AlertesENTRET.Checked = True Then
                g126FenetreAlertesChkBox_AlertesENTRET = 1
            Else
                g126FenetreAlertesChkBox_AlertesENTRET = 0
            End If
        End If
    End Sub
    ''' <summary>
    ''' While visible, copies the box state into g127 for FormClosing to save.
    ''' </summary>
    Private Sub ChkBox_AlertesRELODO_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkBox_AlertesRELODO.CheckStateChanged
        If Me.Visible Then
            If ChkBox_AlertesRELODO.Checked = True Then
                g127FenetreAlertesChkBox_AlertesRELODO = 1
            Else
                g127FenetreAlertesChkBox_AlertesRELODO = 0
            End If
        End If
    End Sub
    ''' <summary>
    ''' While visible, copies the box state into g128 for FormClosing to save.
    ''' </summary>
    Private Sub ChkBox_AutresAlertes_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkBox_AutresAlertes.CheckStateChanged
        If Me.Visible Then
            If ChkBox_AutresAlertes.Checked = True Then
                g128FenetreAlertesChkBox_AutresAlertes = 1
            Else
                g128FenetreAlertesChkBox_AutresAlertes = 0
            End If
        End If
    End Sub
    ''' <summary>
    ''' Any of the four filter combos reloads the grid once loading has finished.
    ''' </summary>
    Private Sub ComboBox_Rech_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox_Rech3.SelectedIndexChanged, ComboBox_Rech4.SelectedIndexChanged, ComboBox_Rech5.SelectedIndexChanged, ComboBox_Rech6.SelectedIndexChanged
        If bFormLoadFini Then RefreshDatagridAlertes()
    End Sub

    Private Sub btnQuitter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuitter.Click
        ' Close raises FormClosing, which saves the settings before Dispose.
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    ''' <summary>
    ''' Asks for confirmation. MsgBox's result is compared as text with "Yes".
    ''' </summary>
    Private Sub btnMarquerVerifie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMarquerVerifie.Click
        Dim sAvertissement As String
        sAvertissement = MsgBox(MLString.ml_string(2240, "Êtes-vous certain de vouloir marquer les alertes sélectionnées comme étant 'Reconnues'?"), MsgBoxStyle.Question + _
       MsgBoxStyle.YesNo + MsgBoxStyle.Critical, MLString.ml_string(1747, "Attention!")).ToString
        Select Case sAvertissement
            Case MsgBoxResult.Yes.ToString
                Call MarquerReconnues()
        End Select
    End Sub

    ''' <summary>
    ''' Same confirmation, then clears alLu on the selected alerts.
    ''' </summary>
    Private Sub btnMarquerNonVerifie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMarquerNonVerifie.Click
        Dim sAvertissement As String
        sAvertissement = MsgBox(MLString.ml_string(2241, "Êtes-vous certain de vouloir marquer les alertes sélectionnées comme étant 'Non reconnues'?"), MsgBoxStyle.Question + _
       MsgBoxStyle.YesNo + MsgBoxStyle.Critical, MLString.ml_string(1747, "Attention!")).ToString
        Select Case sAvertissement
            Case MsgBoxResult.Yes.ToString
                Call MarquerNonReconnues()
        End Select
    End Sub

    ''' <summary>
    ''' The context menu items mark the selection without asking first.
    ''' </summary>
    Private Sub MarquéCommeÉtantVérifiéToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MarquéCommeÉtantVérifiéToolStripMenuItem.Click
        MarquerReconnues()
    End Sub

    Private Sub MarquéLesAvertissementsSélectionnésCommeÉtantNONVÉRIFIÉSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MarquéLesAvertissementsSélectionnésCommeÉtantNONVÉRIFIÉSToolStripMenuItem.Click
        MarquerNonReconnues()
    End Sub

    ''' <summary>
    ''' Mouse-down on the grid is handed to dgvRightClickSel.
    ''' </summary>
    Private Sub dgvAlertes_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvAlertes.MouseDown
        dgvRightClickSel(sender, e, dgvAlertes)
    End Sub

    Private Sub ModifierLétatDeLalerteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModifierLétatDeLalerteToolStripMenuItem.Click
        ModifierEtatAlerte()
    End Sub

    Private Sub btnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShow.Click
        LanceImpression(True)
    End Sub

    ''' <summary>
    ''' Does nothing when the grid is empty. It binds report labels to the query aliases and groups
    ''' by Vehicule. It reruns RetQueryGrid so the current filters apply, ordered by alDateRef or by
    ''' TypeAlerte according to rbTriParDate. bShowOnly chooses preview or print dialog, and
    ''' bAffPreviewFeuilleSeulement True stops once the data is bound.
    ''' </summary>
    Public Sub LanceImpression(ByVal bShowOnly As Boolean, Optional ByVal bAffPreviewFeuilleSeulement As Boolean = False)
        Dim DBReader As OleDbDataReader = Nothing
        Dim sStr, SQueryStrdg2 As String
        Dim rpHeader As String = ""
        Dim rpHeader2 As String = ""
        Dim UDFDescriptions As String

        Dim Groupe As New DevExpress.XtraReports.UI.GroupField
        Dim SELECTQuery, SQueryStr As String
        Dim Dtb7 As New DataTable
        Dim xtra1 As New xrAlertes

        If dgvAlertes.Rows.Count <= 0 Then
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor

        ' The report header and footer show rcCIEName read from ReglesCompil.
        rpHeader = RetUneValeurDBase("rcCIEName", "ReglesCompil", "", "String", False)

        xtra1.lblGroupe.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Vehicule")})
        Groupe.FieldName = "Vehicule"
        xtra1.GroupHeader1.GroupFields.Add(Groupe)
        xtra1.lblConducteur.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Conducteur")})

        xtra1.lblCreeeLe.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "alDateCree")})
        ' "{0:d}" prints the creation and due dates in short date format.
        xtra1.lblCreeeLe.DataBindings(0).FormatString = "{0:d}"
        xtra1.lblDateDu.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "alDateRef")})
        xtra1.lblDateDu.DataBindings(0).FormatString = "{0:d}"
        xtra1.lblEtat.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Etat")})
        xtra1.lblTypeAlerte.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "TypeAlerte")})
        xtra1.lblHeader.Text = rpHeader
        xtra1.lblFooter.Text = rpHeader


        If rbTriParDate.Checked Then
            SELECTQuery = RetQueryGrid() & " ORDER BY alDateRef"
        Else
            SELECTQuery = RetQueryGrid() & " ORDER BY TypeAlerte "
        End If


        FillDataGrid(Dtb7, SELECTQuery)
        xtra1.DataSource = Dtb7
        ' The cursor is restored before the preview or print dialog opens.
        Me.Cursor = Cursors.Default
        If Not bAffPreviewFeuilleSeulement Then
            If bShowOnly = False Then
                xtra1.PrintDialog()
            Else
                xtra1.ShowPreview()
            End If
        End If

    End Sub

    Private Sub dgvAlertes_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvAlertes.CellContentClick

    End Sub

    Private Sub ChkBox_NonReconnues_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkBox_NonReconnues.CheckedChanged

    End Sub

    Private Sub ChkBox_AlertesENTRET_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkBox_AlertesENTRET.CheckedChanged

    End Sub

    Private Sub ChkBox_AutresAlertes_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkBox_AutresAlertes.CheckedChanged

    End Sub

    ''' <summary>
    ''' Print opens the print dialog, while btnShow only previews.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        LanceImpression(False)
    End Sub
End Class
