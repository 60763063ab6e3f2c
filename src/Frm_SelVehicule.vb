#Region " Imports "

Imports VB = Microsoft.VisualBasic   ' Espace de nom pour certaines fonctions de base de VB
Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Drawing
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting

#End Region

''' <summary>
''' Selection dialog over the Vehicules table and its joins. The grid lists six fields plus a hidden
''' sequence-number column, and labels named Lbl_Feuille&lt;n&gt; show the details of the selected
''' row. On OK the result goes into globals rather than a return value: gNoVehiculeSelEnCours for a
''' single pick, gsNoVehiculeMultiSelEnCours when bAllowMultiSelect is set.
''' </summary>
Public Class Frm_SelVehicule

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' -----    Déclaration de TOUTES les variables propres à cette feuille ainsi que les constantes utilisées  -----  '
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

    ' Cette feuille peut être ouverte non seulement pour faire une sélection, mais aussi comme simple consultation
    Public lNoVehicule As Long
    Public pNoSeqAPointer As Integer
    Public bAsFenetreSelection As Boolean
    Public bAllowMultiSelect As Boolean

    ' Déclaration des constantes GRILLE
    Const NB_ChampsGrid As Integer = 6
    ''' <summary>
    ''' These arrays stay Nothing until the form becomes visible, because they are only dimensioned
    ''' in the VisibleChanged handler.
    ''' </summary>
    Dim sChampsGrid() As String               ' Tableau qui contiendra jusqu'à NB_ChampsGrid champs
    Dim sTitreChampsGrid() As String          ' Tableau qui contiendra jusqu'à NB_ChampsGrid titres
    Dim sChampsTriGrid() As String            ' Tableau qui contiendra jusqu'à NB_ChampsGrid noms de champs de tri incrémental
    Dim LargeurColGrid() As Double             ' Tableau qui contiendra les largeurs de colonnes pour la grille
    Dim sTypeChampsGrid() As String           ' Tableau qui contiendra les types de champs

    ' Déclaration des constantes FEUILLE
    Public Const NB_ChampsFeuille As Integer = 50
    ''' <summary>
    ''' Detail labels are matched by the one or two digits after "Lbl_Feuille", so this count must
    ''' stay at or below 100 and equal the number of sChampsFeuille entries.
    ''' </summary>
    Public sChampsFeuille() As String               ' Tableau qui contiendra jusqu'à NB_ChampsFeuille champs
    Public sTitreChampsFeuille() As String          ' Tableau qui contiendra jusqu'à NB_ChampsFeuille titres
    Public sTypeChampsFeuille() As String           ' Tableau qui contiendra les types de champs

    ' Déclaration des constantes RECHERCHE
    Public Const NB_ChampsRecherche As Integer = 12
    Dim sChampsRecherche() As String          ' Tableau qui contiendra jusqu'à NB_ChampsRecherche champs
    Dim sTitreChampsRecherche() As String     ' Tableau qui contiendra jusqu'à NB_ChampsRecherche titres
    Dim sTypeChampsRecherche() As String      ' Tableau qui contiendra les types de champs
    Dim sMemChampsRecherche() As String       ' Tableau en mémoire qui contiendra jusqu'à NB_ChampsRecherche champs

    ' Déclaration des constantes GROUPES OPTION
    Public Const NB_GroupeOptions As Integer = 0
    Private NB_TotalRadioButtonsFeuille As Integer
    Public sListeRadioButtons(,) As String
    Public sListeGroupeOptions(,) As String

    ' Déclaration des variables pour SQL
    Public sTable As String = "Vehicules LEFT JOIN SF_Carburant ON veNoSF_Carburant = scaNoSeq LEFT JOIN SF_TypeVehicule ON veNoSF_TypeVehicule = stvNoSeq LEFT JOIN SF_Departement ON veNoSF_Departement = sdeNoSeq LEFT JOIN SF_LectureOdometreEn ON veLectureOdometreEn = sloNoSeq LEFT JOIN Fournisseurs ON veNoFournisseur = foNoSeq LEFT JOIN GroupeVehicules ON gvNoSeq = veNoGroupeVehicules LEFT JOIN Conducteurs ON coNoSeq = veNoConducteurs"
    Public sTableSeule As String = "Vehicules"
    Public sChampsRef As String = "veNoSeq"
    Public sClauseGroupBy As String = ""

    ' Déclaration des variables pour la gestion de la liste à plusieurs lignes sélectionnées
    Private NB_SelectedRowsEnCours As Integer
    ''' <summary>
    ''' Row 0 holds grid row indexes and row 1 the matching sequence numbers, one column per
    ''' selected row.
    ''' </summary>
    Private sTablSelectedRows(,) As Integer

    ' Déclaration des variables utilisées par TOUTES les feuilles et dépendant de l'action qui vient d'être faite (supprimer, modif, ajout, ouv feuille...)
    Public NoSeqEnCours As Integer                              ' Utilisé pour aller pointer sur le Noseq voulu, soit juste cliqué, soit celui après un ajout ou modification
    Public ActionEnCours As Integer                             ' Utilise les constantes modActionUtilisateur
    Public sTxt_Rech() As String

    ' Déclaration d'une variable qui nous indiquera si le FORM_LOAD est toujours en progression
    Private bFormLoadFini As Boolean = False
    Public bPremiereOuverture As Boolean

    ' Déclaration de la constante de globale bVersionLight, laquelle si elle est activée désactive certains menus non désirés sur certaines versions light
    Const bVersionLight As Boolean = False

    ' Déclaration d'un tableau TablEmpl qui contiendra les IDs et les titres pour les listes
    Private TablEmpl(,) As String

    ' Déclaration du lecteur et de la commande pour la base de données
    Private FBReader As OleDbDataReader
    Private FbComm As New OleDbCommand

#Region " Déclaration des constantes "

#End Region

    ''''''''''''''''''''''''''''''''''''''''''''''''''
    ' -----    Fonctions relatives à la feuille  -----  '
    ''''''''''''''''''''''''''''''''''''''''''''''''''

#Region " Redimensionnement"


    ''' <summary>
    ''' Window size goes into config slots 172 and 173, and the whole gTablFichier array is written
    ''' back to the config file on every close.
    ''' </summary>
    Private Sub Frm_Fournisseurs_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Largeur & Hauteur
        g172LargFenetreSelVehicule = TailleNormale(Me).Width
        g173HautFenetreSelVehicule = TailleNormale(Me).Height

        ' Largeur RCH Vehicule
        gTablFichier(172) = g172LargFenetreSelVehicule.ToString
        gTablFichier(173) = g173HautFenetreSelVehicule.ToString

        ' Enregistrement du Fichier
        WriteFile(sCheminApplicationDataFolder + "\VehicleFleetManager\config.cfg", gTablFichier)

    End Sub

#End Region

#Region " DataGridView "

    Private Sub DataGridView_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseDown
        dgvRightClickSel(sender, e, DataGridView1)
    End Sub

    ''' <summary>
    ''' Setting a column's Width in code raises this event too, so RefreshGrid's formatting pass
    ''' also rewrites the config file. Columns past index 5, such as the hidden key column, are not
    ''' saved.
    ''' </summary>
    Private Sub DataGridView1_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles DataGridView1.ColumnWidthChanged

        ' Si l'event est provoqué par l'action de la souris, alors e.Column suffit
        Select Case e.Column.Index
            ' Slots 140 to 145 hold the widths of grid columns 0 to 5, in that order.
            Case 0
                g140LargColonneSelVehicule0 = e.Column.Width
                gTablFichier(140) = g140LargColonneSelVehicule0.ToString
            Case 1
                g141LargColonneSelVehicule1 = e.Column.Width
                gTablFichier(141) = g141LargColonneSelVehicule1.ToString
            Case 2
                g142LargColonneSelVehicule2 = e.Column.Width
                gTablFichier(142) = g142LargColonneSelVehicule2.ToString
            Case 3
                g143LargColonneSelVehicule3 = e.Column.Width
                gTablFichier(143) = g143LargColonneSelVehicule3.ToString
            Case 4
                g144LargColonneSelVehicule4 = e.Column.Width
                gTablFichier(144) = g144LargColonneSelVehicule4.ToString
            Case 5
                g145LargColonneSelVehicule5 = e.Column.Width
                gTablFichier(145) = g145LargColonneSelVehicule5.ToString
        End Select

        ' Enregistrement du Fichier
        WriteFile(sCheminApplicationDataFolder + "\VehicleFleetManager\config.cfg", gTablFichier)

    End Sub

#End Region

#Region " Modification des touches dans la feuille (DOIT garder le nom de FormKeyDown & FormKeyUp pour FormKeyDown & FormKeyUp dans le module) "

    Private Sub FrmLst_Gabarit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        FormKeyDown(Me.Controls, NB_ChampsRecherche, sMemChampsRecherche)
    End Sub


    Private Sub FrmLst_Gabarit_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' The grid is queried again only when FormKeyUp returns True. The same sMemChampsRecherche
        ' array is passed to both key handlers.
        If FormKeyUp(Me.Controls, NB_ChampsRecherche, sMemChampsRecherche) Then RefreshGrid()
    End Sub

#End Region

#Region " Fonctions pour la grille "

    ''' <summary>
    ''' The grid query is the select part followed directly by the WHERE text, so the two pieces are
    ''' joined with no separator added here.
    ''' </summary>
    Function RetQueryGrid() As String
        Dim sQueryGrid As String = RetQueryGridSelonRech(NB_ChampsGrid, sChampsGrid, sTable, sChampsRef)

        ' Ajout du reste de la requete sans oublier que si le txt de recherche est une string nulle on rajoute un wildcard
        sQueryGrid = sQueryGrid & RetClauseWHERE()
        Return sQueryGrid
    End Function


    Function RetClauseWHERE() As String
        ' This fills sTxt_Rech from the search boxes, so it must run before the WHERE text is
        ' built from sTxt_Rech.
        RetTexteRech(Me, True, GroupBox1)

        ' Ajout de la condition "visiteur"
        Dim ssCondVisiteur As String = ""
        ' In this mode only vehicles with group 0 are listed.
        If bProvFrm_GestionGroupesVE Then ssCondVisiteur = " AND veNoGroupeVehicules = 0"

        ' Inactive vehicles are always excluded. Because the extra conditions start with AND, the
        ' text from RetClauseWHERESelonRech must end in a condition.
        Return RetClauseWHERESelonRech(sTxt_Rech, NB_ChampsRecherche, sChampsRecherche, sClauseGroupBy) & " AND veInactif = 0 " & ssCondVisiteur
    End Function


    ''' <summary>
    ''' Later pointing options win over earlier ones, because each one clears the selection first.
    ''' The order of precedence is: modified rows, last row, first row, NoRowAPointer,
    ''' NoSeqAPointer. A value of 0 for NoRowAPointer or NoSeqAPointer means "not set".
    ''' </summary>
    Sub RefreshGrid( _
    Optional ByVal bMiseEnFormeVisuelle As Boolean = False, _
    Optional ByVal bPointeSurEnregModifie As Boolean = False, _
    Optional ByVal bPointeSurDernierEnreg As Boolean = False, _
    Optional ByVal bPointeSurPremierEnreg As Boolean = False, _
    Optional ByVal NoRowAPointer As Integer = 0, _
    Optional ByVal NoSeqAPointer As Integer = 0)

        Dim bidon As Integer
        Dim dt As DataTable, SortColumn As DataGridViewColumn, SortDirection As SortOrder
        Dim sSensTri As String = ""

        ' The sort is read before DataSource is replaced. After rebinding, the column is looked up
        ' again by name in the new column set so the same sort can be reapplied. Direction is kept
        ' as "1" for ascending or "2" for descending; with no sort, nothing is reapplied.
        SortColumn = DataGridView1.SortedColumn
        SortDirection = DataGridView1.SortOrder

        ' Sauvegarde du sens du tri
        If SortDirection = SortOrder.Ascending Then
            sSensTri = "1"   ' C'est la méthode que j'ai trouvé pour enregistrer avec la méthode de SaveGridProperties
        ElseIf SortDirection = SortOrder.Descending Then
            sSensTri = "2"
        End If

        ' Sauvegarde du No Seq avant le Refresh grid
        bidon = NoSeqEnCours

        ' Chargement des données dans le DATAGRIDVIEW en appliquant le filtre
        dt = New DataTable()
        ' A new DataTable is bound on every refresh, so the grid holds only rows matching the
        ' current search.
        FillDataGrid(dt, RetQueryGrid())
        Dim gridView As DataGridView = DataGridView1
        gridView.DataSource = dt   ' On le fait avec la méthode dt pour le tri instantané pour informations complémentaires http://www.dreamincode.net/forums/showtopic86692.htm

        ' On va recréer sur le dataview (vue dynamique) la même tri sur nom de colonne et sens que l'ancien datagridview
        If Not SortColumn Is Nothing Then
            ' If no column with the saved name exists, SortColumn still refers to the old column
            ' object.
            Dim i As Integer
            For i = 0 To gridView.ColumnCount - 1
                If gridView.Columns(i).Name = SortColumn.Name Then
                    SortColumn = gridView.Columns(i)
                    Exit For
                End If
            Next
            If sSensTri = "1" Then
                gridView.Sort(SortColumn, ListSortDirection.Ascending)
            ElseIf sSensTri = "2" Then
                gridView.Sort(SortColumn, ListSortDirection.Descending)
            End If
        End If

        ' Mise en forme de l'entête des colonnes dans le DataGridView
        If MiseEnFormeAAppliquer(gridView, bMiseEnFormeVisuelle) Then

            ' Formatting applies to the six visible columns only, and must run after the arrays
            ' are filled in VisibleChanged. Widths come from LargeurColGrid, which holds saved
            ' values once the form has been shown.
            For bidon = 0 To NB_ChampsGrid - 1

                ' Les titres
                gridView.Columns(bidon).HeaderText = sTitreChampsGrid(bidon)

                ' Pour la mise en forme des nombres/argents
                If sTypeChampsGrid(bidon) Like "argent*" Or sTypeChampsGrid(bidon) Like "nombre*" Then
                    ' The seventh character of the type gives the decimal count: "argent2" becomes
                    ' format "c2" and "nombre0" becomes "n0".
                    If sTypeChampsGrid(bidon) Like "argent*" Then
                        gridView.Columns(bidon).DefaultCellStyle.Format = "c" & Mid(sTypeChampsGrid(bidon), 7, 1)
                        gridView.Columns(bidon).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If
                    If sTypeChampsGrid(bidon) Like "nombre*" Then
                        gridView.Columns(bidon).DefaultCellStyle.Format = "n" & Mid(sTypeChampsGrid(bidon), 7, 1)
                        gridView.Columns(bidon).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If
                End If

                ' Mise en forme dates & heures
                Select Case sTypeChampsGrid(bidon)
                    Case "date"
                        gridView.Columns(bidon).DefaultCellStyle.Format = "d"
                        gridView.Columns(bidon).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    Case "heure"
                        gridView.Columns(bidon).DefaultCellStyle.Format = "t"
                        gridView.Columns(bidon).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    Case "heure:ss"
                        gridView.Columns(bidon).DefaultCellStyle.Format = "T"
                        gridView.Columns(bidon).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End Select

                ' Les largeurs de colonne
                gridView.Columns(bidon).Width = LargeurColGrid(bidon)

            Next

            ' Column NB_ChampsGrid (index 6) holds the record's sequence number. It is hidden, but
            ' it is read for selection, detail lookup and the returned numbers.
            gridView.Columns(NB_ChampsGrid).Visible = False
        End If

        ' Mise à jour du DataGridView
        gridView.RefreshEdit()

        ' On pointe sur l'enregistrement modifié et on le rend visible si nécessaire
        If bPointeSurEnregModifie = True Then
            ' Rows are reselected by the positions stored in sTablSelectedRows by
            ' RemplirTabl_sTablSelectedRows, not by sequence number, so that method must have run
            ' beforehand.
            gridView.ClearSelection()
            For bidon = 0 To NB_SelectedRowsEnCours - 1
                gridView.Rows(sTablSelectedRows(0, bidon)).Selected = True
            Next
        End If

        ' On pointe le dernier enregistrement
        If bPointeSurDernierEnreg = True Then
            gridView.ClearSelection()
            If gridView.Rows.Count > 0 Then gridView.Rows(gridView.Rows.Count - 1).Selected = True
        End If

        ' On pointe le premier enregistrement
        If bPointeSurPremierEnreg = True And gridView.Rows.Count > 0 Then
            gridView.ClearSelection()
            gridView.Rows(0).Selected = True
        End If

        ' On pointe le NoRow voulu si initialisé
        If NoRowAPointer > 0 And gridView.RowCount > 0 Then
            ' Row 0 cannot be targeted this way because 0 means "not set". An index past the end
            ' falls back to the last row, e.g. 15 with 10 rows selects row 9.
            gridView.ClearSelection()
            If NoRowAPointer <= gridView.RowCount - 1 Then
                gridView.Rows(NoRowAPointer).Selected = True
            Else
                gridView.Rows(gridView.RowCount - 1).Selected = True
            End If
        End If

        ' On pointe le NoSeq voulu si initialisé
        If NoSeqAPointer > 0 And gridView.RowCount > 0 Then
            ' Only the first row whose hidden key equals NoSeqAPointer is selected. If none
            ' matches, the grid is left with no selection.
            gridView.ClearSelection()
            For bidon = 0 To gridView.Rows.Count - 1
                If CInt(gridView.Rows(bidon).Cells(NB_ChampsGrid).Value) = NoSeqAPointer Then
                    gridView.Rows(bidon).Selected = True
                    Exit For
                End If
            Next
        End If

        ' Rends visible au besoin la première rangée sélectionnée
        Try
            ' SelectedRows(0) throws when nothing is selected, such as on an empty result, and
            ' that case is ignored.
            gridView.FirstDisplayedScrollingRowIndex = gridView.SelectedRows(0).Index
        Catch ex As Exception
        End Try

        ' Libération de la mémoire
        gridView = Nothing

        ' Refresh la feuille
        RefreshFeuille()

    End Sub

    ''' <summary>
    ''' Shows the details of SelectedRows(0), or clears them and sets NoSeqEnCours to 0 when nothing
    ''' is selected. OK refuses to close while NoSeqEnCours is 0.
    ''' </summary>
    Sub RefreshFeuille()

        Dim bidon As Integer, Boucle As Integer
        Dim collectionControl As System.Windows.Forms.Control
        Dim collectionLabel As New List(Of Label)
        Dim collectionPictureBox As New List(Of PictureBox)
        Dim lab As Label
        Dim pic As PictureBox

        ' Création d'un tableau dynamique (sans format pré-défini) contenant TOUS les champs dont le nom commencent par Lbl_Feuille
        For Each collectionControl In Me.Controls

            ' Only direct children of the form are scanned. Labels or picture boxes placed inside
            ' GroupBox1 or another container are not filled.
            If TypeOf collectionControl Is Label And collectionControl.Name Like "Lbl_Feuille*" Then
                collectionLabel.Add(collectionControl)

            ElseIf TypeOf collectionControl Is PictureBox And collectionControl.Name Like "PictureBox*" Then
                collectionPictureBox.Add(collectionControl)
            End If
        Next

        ' Initialisation de bidon pour la gestion du nombre d'enregistrements
        bidon = 0
        Boucle = 0

        ' Si les données existent dans le datagridview alors
        If DataGridView1.SelectedRows.Count > 0 Then

            ' Lecture des champs SQL dans le reader et transfert des données du reader dans chaque champ de la feuille
            LectureFBReader(FBReader, RetQuerySelonNoSeq(CType(DataGridView1.SelectedRows(0).Cells(NB_ChampsGrid).Value, Long), NB_ChampsFeuille, sChampsFeuille, sTable, sChampsRef), Nothing)
            ' One row is read for the selected sequence number. Columns follow the sChampsFeuille
            ' order, and the sequence number sits right after them at index NB_ChampsFeuille; it
            ' becomes NoSeqEnCours below.
            FBReader.Read()

            ' Lecture séquentielle de tous les champs dans la feuille afin de les remplir
            For Boucle = 0 To NB_ChampsFeuille - 1

                ' Test pour voir si le type de cellulle est textuelle (dont option group), numérique, date... que l'on peut assigner directement
                If sTypeChampsFeuille(Boucle) Like "argent*" Or sTypeChampsFeuille(Boucle) Like "nombre*" Or _
                sTypeChampsFeuille(Boucle) = "texte" Or sTypeChampsFeuille(Boucle) = "date" Or sTypeChampsFeuille(Boucle) = "heure" Or sTypeChampsFeuille(Boucle) Like "option*" Or _
                sTypeChampsFeuille(Boucle) = "heure:ss" Or sTypeChampsFeuille(Boucle) = "date/heure" Or sTypeChampsFeuille(Boucle) = "date/heure:ss" Or _
                sTypeChampsFeuille(Boucle) = "chemin_image" Or sTypeChampsFeuille(Boucle) = "bool" Then

                    For Each lab In collectionLabel

                        ' On parcours toute la grille afin de valider si le champ inscrit en fin de nom est != du no séquentiel de boucle
                        If Mid(lab.Name, 12, 2) = Boucle.ToString Then

                            ' Pour la gestion des différents types de valeurs
                            Select Case sTypeChampsFeuille(Boucle)

                                Case "texte"
                                    lab.Text = FBReader.GetValue(Boucle).ToString


                                Case "date"
                                    lab.Text = If(FBReader(Boucle) Is DBNull.Value, "", Format(FBReader.GetDateTime(Boucle), "d"))


                                Case "heure"
                                    lab.Text = Format(FBReader.GetDateTime(Boucle), "t")


                                Case "heure:ss"
                                    lab.Text = Format(FBReader.GetDateTime(Boucle), "T")

                                Case "chemin_image"
                                    lab.Text = FBReader.GetValue(Boucle).ToString

                                Case "bool"
                                    ' A bool field toggles the label's visibility instead of its
                                    ' text. Any value other than 0 or 1 leaves visibility as it
                                    ' was.
                                    If FBReader.GetInt32(Boucle) = 1 Then
                                        lab.Visible = True
                                    ElseIf FBReader.GetInt32(Boucle) = 0 Then
                                        lab.Visible = False
                                    End If

                            End Select

                            ' Pour la mise en forme des nombres/argents
                            If sTypeChampsFeuille(Boucle) Like "argent*" Or sTypeChampsFeuille(Boucle) Like "nombre*" Then
                                If sTypeChampsFeuille(Boucle) Like "argent*" Then lab.Text = Format(FBReader.GetValue(Boucle), "c" & Mid(sTypeChampsFeuille(Boucle), 7, 1))
                                If sTypeChampsFeuille(Boucle) Like "nombre*" Then lab.Text = Format(FBReader.GetValue(Boucle), "n" & Mid(sTypeChampsFeuille(Boucle), 7, 1))
                                lab.TextAlign = ContentAlignment.MiddleRight
                            End If

                            ' Pour la mise en forme des options boutons
                            If sTypeChampsFeuille(Boucle) Like "option*" Then
                                For bidon = 0 To NB_TotalRadioButtonsFeuille - 1
                                    If sListeRadioButtons(bidon, 0) = Boucle.ToString And sListeRadioButtons(bidon, 1) = FBReader.GetValue(Boucle).ToString Then
                                        lab.Text = sListeRadioButtons(bidon, 2)
                                    End If
                                Next
                            End If
                            ' Only the first label carrying this index is filled.
                            Exit For
                        End If
                    Next

                End If

                ' Pour la gestion des images (dont le nom du contrôle est Picturebox*)
                If sTypeChampsFeuille(Boucle) = MLString.ml_string(160, "image") Then
                    For Each pic In collectionPictureBox
                        ' "PictureBox" is 10 characters, so characters 11 and 12 are the field
                        ' index, e.g. "PictureBox19" gives "19".
                        If Mid(pic.Name, 11, 2) = Boucle.ToString Then
                            Try
                                ' Any failure reading the path or loading the file leaves the
                                ' picture empty instead of stopping the refresh.
                                pic.Image = System.Drawing.Image.FromFile(FBReader.GetString(Boucle))
                            Catch
                                pic.Image = Nothing
                            End Try
                        End If
                    Next
                End If
            Next


            ' Récupération du NoSeq se trouvant au bout du tout dernier enregistrement SELECT
            NoSeqEnCours = CType(FBReader.GetValue(NB_ChampsFeuille), Integer)

            ' Affichage du no d'enregistrement courant et du total d'enregistrement
            Lbl_RecCnt.Text = MLString.ml_string(161, "Enreg. ") & (DataGridView1.SelectedRows.Item(0).Index + 1).ToString & MLString.ml_string(162, " de ") & (DataGridView1.Rows.Count).ToString

            ' Sinon si il n'y a pas de données à afficher
        Else
            ' Pour TOUS les labels commançant par Lbl_Feuille effacer toutes les données
            For Boucle = 0 To NB_ChampsFeuille - 1
                For Each collectionControl In Me.Controls
                    ' Bool labels are skipped here, so with no selection they keep the visibility
                    ' set by the last record shown.
                    If collectionControl.Name = "Lbl_Feuille" & Boucle.ToString And Not sTypeChampsFeuille(Boucle) = "bool" Then
                        collectionControl.Text = ""
                        Exit For
                    End If
                Next
            Next

            ' Remise à 0 du No Seq au cas où il y aurait eu un délete pendant la dernière action de form_load
            NoSeqEnCours = 0

            ' Effacement du No d'enregistrement courant et total d'enregistrement
            Lbl_RecCnt.Text = MLString.ml_string(163, "Aucun")

        End If

    End Sub

    ''' <summary>
    ''' Two passes: first count the selected rows, then fill the array in ascending row order. With
    ''' no selection the array is dimensioned with an upper bound of -1 in its second dimension,
    ''' which makes it empty.
    ''' </summary>
    Sub RemplirTabl_sTablSelectedRows()

        Dim bidon As Integer, Boucle As Integer

        ' On va d'abord calculer combien de lignes ont été sélectionnées
        NB_SelectedRowsEnCours = 0
        For bidon = 0 To DataGridView1.RowCount - 1
            If DataGridView1.Rows.Item(bidon).Selected Then NB_SelectedRowsEnCours = NB_SelectedRowsEnCours + 1
        Next

        ' Dimensionnement du tableau en fonction du nombre de lignes sélectionnées
        ReDim sTablSelectedRows(1, NB_SelectedRowsEnCours - 1)

        ' On va ensuite mettre dans le tableau les numéros de lignes sélectionnées et les NoSeq opur chaque
        Boucle = 0
        For bidon = 0 To DataGridView1.RowCount - 1
            If DataGridView1.Rows.Item(bidon).Selected Then
                sTablSelectedRows(0, Boucle) = bidon
                sTablSelectedRows(1, Boucle) = CType(DataGridView1.Rows(bidon).Cells(NB_ChampsGrid).Value, Integer)
                Boucle = Boucle + 1
            End If
        Next

    End Sub

    ''' <summary>
    ''' OK works from NoSeqEnCours, the record shown in the details, not from the clicked cell.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        OK()
    End Sub

    ''' <summary>
    ''' Clicking or moving with the arrow keys changes the selection, so the details are reloaded
    ''' after the mouse button or key is released.
    ''' </summary>
    Private Sub DataGridView1_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseUp
        RefreshFeuille()
    End Sub

    Private Sub DataGridView1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyUp
        RefreshFeuille()
    End Sub

#End Region

#Region " Touche sur les boutons "

    ' Recrutement du bouton OK et Annuler
    Private Sub btnAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnuler.Click
        ' The selection globals are left untouched, so the caller keeps whatever values they
        ' already held.
        Close()
        Dispose()
    End Sub

#End Region

#Region " Mise à jour des contrôles lors du changement de la langue (pas implémenté car pas besoin dans ce form) "

    Private Sub ml_UpdateControls()


    End Sub

#End Region


    '''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' -----    Code relatif à la feuille comme tel  -----  '
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''

    Public Sub New()

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Pour le multi langue
        ' Connect to the LanguageChanged Event
        AddHandler MlRuntime.MlRuntime.LanguageChanged, AddressOf ml_UpdateControls

    End Sub

    Private Sub Frm_SelVehicule_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        RemoveHandler MlRuntime.MlRuntime.LanguageChanged, AddressOf ml_UpdateControls
    End Sub

    ''' <summary>
    ''' Confirms only when NoSeqEnCours is above 0, meaning a record is currently shown. Otherwise
    ''' it warns and the form stays open.
    ''' </summary>
    Sub OK()

        ' Si le numéro séquentiel de SQL est > 0 alors on doit avoir une valeur valide et VALIDE à passer au prochain form/listbox
        If NoSeqEnCours > 0 Then

            ' Each selected key is appended with a leading comma to whatever the global already
            ' holds. For example, selecting 12 then 40 adds ",12,40" in SelectedRows order. The
            ' caller must clear the global beforehand and drop the first comma.
            If bAllowMultiSelect Then
                ' Sauvegarde du ou des SEQ numéros sélectionnés dans le DataGridview
                Dim bidon As Integer

                For bidon = 0 To DataGridView1.SelectedRows.Count - 1
                    gsNoVehiculeMultiSelEnCours += "," & DataGridView1.SelectedRows(bidon).Cells(NB_ChampsGrid).Value.ToString
                Next
            Else
                'Sauvegarde du seul no du véhicule sélectionné.
                gNoVehiculeSelEnCours = NoSeqEnCours
            End If
            Me.Close()
            Me.Dispose()

        Else
            MsgBox(MLString.ml_string(2224, "Vous devez sélectionner un véhicule!"), MsgBoxStyle.Exclamation, MLString.ml_string(571, "Attention"))
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        OK()
    End Sub
    ''' <summary>
    ''' Initialisation happens every time the form becomes visible, not in Load. Each show therefore
    ''' rebuilds every array and reloads the grid.
    ''' </summary>
    Private Sub Frm_Fournisseurs_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged

        ' Si le form est visible, le charger
        If Me.Visible = True Then

            ' Initialisation booléenne que Form_Load est à venir...
            bFormLoadFini = False

            ' ReDim discards earlier contents. Every array below must be filled before the final
            ' RefreshGrid call, which formats columns and selects the first row.
            ReDim sChampsGrid(NB_ChampsGrid - 1), sTitreChampsGrid(NB_ChampsGrid - 1), sChampsTriGrid(NB_ChampsGrid - 1), sTypeChampsGrid(NB_ChampsGrid - 1), LargeurColGrid(NB_ChampsGrid - 1)
            ReDim sChampsFeuille(NB_ChampsFeuille - 1), sTitreChampsFeuille(NB_ChampsFeuille - 1), sTypeChampsFeuille(NB_ChampsFeuille - 1)
            ReDim sChampsRecherche(NB_ChampsRecherche - 1), sTitreChampsRecherche(NB_ChampsRecherche - 1), sTypeChampsRecherche(NB_ChampsRecherche - 1), sMemChampsRecherche(NB_ChampsRecherche - 1)
            ReDim sTxt_Rech(NB_ChampsRecherche - 1)
            ' Annexe des champs qui seront affichés dans le DataGridView (ici on prend les champs qui sont déjà dans la feuille)
            ' Explication : le nom de champs utilisé sera par défaut un AS soulignant
            ' la position du champ dans SQL
            sChampsGrid(0) = "veNumero2"
            sChampsGrid(1) = "stvDescription"
            ' Three fields are combined into one grid column aliased Vehicule, so the grid shows
            ' them as a single value.
            sChampsGrid(2) = "(veFabricant || '/' || veModele || '/' || veAnneeFabrication) AS Vehicule"
            sChampsGrid(3) = "veImmatriculation"
            sChampsGrid(4) = "sdeDescription"
            sChampsGrid(5) = "gvCode"

            sTitreChampsGrid(0) = MLString.ml_string(2088, "# d'unité")
            sTitreChampsGrid(1) = MLString.ml_string(1469, "Type de véhicule")
            sTitreChampsGrid(2) = MLString.ml_string(2089, "Marque/Modèle/Année")
            sTitreChampsGrid(3) = MLString.ml_string(2087, "Plaque")
            sTitreChampsGrid(4) = MLString.ml_string(2384, "Departement")
            sTitreChampsGrid(5) = MLString.ml_string(1466, "Groupe")

            ' Définition des types de champs afin de déterminer la largeur de colonne voulue (voir plus bas)
            ' Explication : le nom de champs sera par défaut le nom de la var APRÈS "sChampsGrid(?) = "
            If gbTrierVENumeriquement Then sTypeChampsGrid(0) = "nombre0" Else sTypeChampsGrid(0) = "texte"

            ' Type "nombre0" for column 0, when gbTrierVENumeriquement is set, gives whole-number
            ' formatting and right alignment.
            sTypeChampsGrid(1) = "texte"

            sTypeChampsGrid(2) = "texte"

            sTypeChampsGrid(3) = "texte"

            sTypeChampsGrid(4) = "texte"

            sTypeChampsGrid(5) = "texte"


            ' Définition de la largeur de chaque colonne, laquelle dépend du type spécifié lors de la création de champs
            ' qui se fait un peu plus bas lors de la lecture des options de base
            ' Si les options ont déjà été sauvegardée cela riscque de changer après
            Dim Boucle As Integer
            For Boucle = 0 To NB_ChampsGrid - 1
                If sTypeChampsGrid(Boucle) = "texte" Then LargeurColGrid(Boucle) = 100
                If sTypeChampsGrid(Boucle) = "date" Then LargeurColGrid(Boucle) = 80
                If sTypeChampsGrid(Boucle) = "heure" Then LargeurColGrid(Boucle) = 45
                If sTypeChampsGrid(Boucle) = "heure:ss" Then LargeurColGrid(Boucle) = 60
                If sTypeChampsGrid(Boucle) Like "argent*" Then LargeurColGrid(Boucle) = 80
                If sTypeChampsGrid(Boucle) Like "nombre*" Then LargeurColGrid(Boucle) = 80
                If sTypeChampsGrid(Boucle) = "chemin_image" Then LargeurColGrid(Boucle) = 200
            Next

            ' MàJ de la largeur des colonnes dans la grille
            LargeurColGrid(0) = g140LargColonneSelVehicule0
            ' Saved widths from config slots 140 to 145 replace the type-based defaults for all
            ' six columns.
            LargeurColGrid(1) = g141LargColonneSelVehicule1
            LargeurColGrid(2) = g142LargColonneSelVehicule2
            LargeurColGrid(3) = g143LargColonneSelVehicule3
            LargeurColGrid(4) = g144LargColonneSelVehicule4
            LargeurColGrid(5) = g145LargColonneSelVehicule5

            ' Redimensionnement du Form
            If g172LargFenetreSelVehicule > 0 Then Me.Width = g172LargFenetreSelVehicule
            ' The size saved by FormClosing in slots 172 and 173 is restored here.
            If g173HautFenetreSelVehicule > 0 Then Me.Height = g173HautFenetreSelVehicule


            ' Annexe des champs qui seront affichés dans la feuille
            ' Explication : le nom de champs utilisé sera par défaut un AS soulignant la position du champ dans SQL
            '                 De plus il n'y a pas de limite de champ pour la feuille, sauf que c'est indiquer dans la constante NB_ChampsFeuille
            sChampsFeuille(0) = "veNumero2"
            sChampsFeuille(1) = "stvDescription"
            sChampsFeuille(2) = "veFabricant"
            sChampsFeuille(3) = "veModele"
            sChampsFeuille(4) = "veAnneeFabrication"
            sChampsFeuille(5) = "veImmatriculation"
            sChampsFeuille(6) = "veImmatrDateRenouvellement"
            sChampsFeuille(7) = "veNoSerie"
            sChampsFeuille(8) = "veCouleur"
            sChampsFeuille(9) = "veUSER1"
            sChampsFeuille(10) = "veUSER2"
            sChampsFeuille(11) = "sdeDescription"
            sChampsFeuille(12) = "veAssureur"
            sChampsFeuille(13) = "veCIEAssurance"
            sChampsFeuille(14) = "veRefAssurance"
            sChampsFeuille(15) = "veNoteAssurance"
            sChampsFeuille(16) = "veDateAssurance"
            sChampsFeuille(17) = "veDateExpireAssurance"
            sChampsFeuille(18) = "scaDescription"
            sChampsFeuille(19) = "vePhoto1"
            sChampsFeuille(20) = "veNoteAchat"
            sChampsFeuille(21) = "veNote"
            sChampsFeuille(22) = "veInactif"
            sChampsFeuille(23) = "veTauxHoraireFacturation"
            sChampsFeuille(24) = "sloDescription"
            sChampsFeuille(25) = "veDateAchat"
            sChampsFeuille(26) = "veCoutAchat"
            sChampsFeuille(27) = "veOdoAchat"
            sChampsFeuille(28) = "veDateFinGarantie"
            sChampsFeuille(29) = "foNom"
            sChampsFeuille(30) = MLString.ml_string(2354, "(CASE veAchatLocation WHEN 1 THEN 'Véhicule acheté' WHEN 2 THEN 'Véhicule en location' END) AS AchatLocation")
            sChampsFeuille(31) = "veNbreJoursEntreTransactLoc"
            sChampsFeuille(32) = MLString.ml_string(2355, "(CASE veAjoutAutoTransactLoc WHEN 1 THEN 'Les paiements sont ajoutés manuellement' WHEN 2 THEN 'Les paiements sont ajoutés automatiquement' END) AS AjoutAutoTransactLoc")
            sChampsFeuille(33) = "veTransactLocAPartirDe"
            sChampsFeuille(34) = "veTransactLocJusqua"
            sChampsFeuille(35) = "veTransactLocIndefiniement"
            sChampsFeuille(36) = "veTransactLocMontantDefaut"
            sChampsFeuille(37) = "veTransactLocRefDefaut"
            sChampsFeuille(38) = "veTransactLocNoteDefaut"
            sChampsFeuille(39) = "veVisiteTechnique"
            sChampsFeuille(40) = "veDateVisiteTechnique"
            sChampsFeuille(41) = "veDateExpireVisiteTechnique"
            sChampsFeuille(42) = "(UPPER(coNom) || ', ' || coPrenom) AS Conducteurs"
            sChampsFeuille(43) = "gvCode"
            sChampsFeuille(44) = "coNumero"
            sChampsFeuille(45) = "coTel1"
            sChampsFeuille(46) = "vePermisRef"
            sChampsFeuille(47) = "vePermisNote"
            sChampsFeuille(48) = "vePermisDate"
            sChampsFeuille(49) = "vePermisExpire"


            ' Définition des types de champs afin de déterminer la largeur de colonne voulue (voir plus bas)
            ' Explication : le nom de champs sera par défaut le nom de la var APRÈS "sChampsGrid(?) = "
            sTypeChampsFeuille(0) = "texte"
            sTypeChampsFeuille(1) = "texte"
            sTypeChampsFeuille(2) = "texte"
            sTypeChampsFeuille(3) = "texte"
            sTypeChampsFeuille(4) = "texte"
            sTypeChampsFeuille(5) = "texte"
            sTypeChampsFeuille(6) = "date"
            sTypeChampsFeuille(7) = "texte"
            sTypeChampsFeuille(8) = "texte"
            sTypeChampsFeuille(9) = "texte"
            sTypeChampsFeuille(10) = "texte"
            sTypeChampsFeuille(11) = "texte"
            sTypeChampsFeuille(12) = "texte"
            sTypeChampsFeuille(13) = "texte"
            sTypeChampsFeuille(14) = "texte"
            sTypeChampsFeuille(15) = "texte"
            sTypeChampsFeuille(16) = "date"
            sTypeChampsFeuille(17) = "date"
            sTypeChampsFeuille(18) = "texte"
            sTypeChampsFeuille(19) = "image"
            sTypeChampsFeuille(20) = "texte"
            sTypeChampsFeuille(21) = "texte"
            sTypeChampsFeuille(22) = "bool"
            sTypeChampsFeuille(23) = "argent2"
            sTypeChampsFeuille(24) = "texte"
            sTypeChampsFeuille(25) = "date"
            sTypeChampsFeuille(26) = "argent2"
            sTypeChampsFeuille(27) = "nombre2"
            sTypeChampsFeuille(28) = "date"
            sTypeChampsFeuille(29) = "texte"
            sTypeChampsFeuille(30) = "texte"
            sTypeChampsFeuille(31) = "texte"
            sTypeChampsFeuille(32) = "texte"
            sTypeChampsFeuille(33) = "date"
            sTypeChampsFeuille(34) = "date"
            sTypeChampsFeuille(35) = "argent2"
            sTypeChampsFeuille(36) = "argent2"
            sTypeChampsFeuille(37) = "texte"
            sTypeChampsFeuille(38) = "texte"
            sTypeChampsFeuille(39) = "texte"
            sTypeChampsFeuille(40) = "date"
            sTypeChampsFeuille(41) = "date"
            sTypeChampsFeuille(42) = "texte"
            sTypeChampsFeuille(43) = "texte"
            sTypeChampsFeuille(44) = "texte"
            sTypeChampsFeuille(45) = "texte"
            sTypeChampsFeuille(46) = "texte"
            sTypeChampsFeuille(47) = "texte"
            sTypeChampsFeuille(48) = "date"
            sTypeChampsFeuille(49) = "date"

            ' Détermine le ou les champs à placer à la recherche (dont le premier DOIT être le seul à avoir sChampsRef comme nom - ex: la première clef primaire)
            sChampsRecherche(0) = "veNumero2"
            ' Search fields are indexed 0 to 11, in the same order as the Txt_Rech0 to Txt_Rech11
            ' boxes and their captions.
            sChampsRecherche(1) = "stvDescription"
            sChampsRecherche(2) = "veFabricant"
            sChampsRecherche(3) = "veModele"
            sChampsRecherche(4) = "veAnneeFabrication"
            sChampsRecherche(5) = "veImmatriculation"
            sChampsRecherche(6) = "sdeDescription"
            sChampsRecherche(7) = "gvCode"
            sChampsRecherche(8) = "veNoSerie"
            sChampsRecherche(9) = "(UPPER(coNom) || ', ' || coPrenom)"
            sChampsRecherche(10) = "veUser1"
            sChampsRecherche(11) = "veUser2"

            ' Tous les champs du tableau ci-haut doivent être en majuscule pour le like (avec UPPER($VALEUR))
            Dim bidon As Integer
            ' Each expression is wrapped in UPPER, e.g. "veFabricant" becomes
            ' "UPPER(veFabricant)".
            For bidon = 0 To NB_ChampsRecherche - 1
                sChampsRecherche(bidon) = "UPPER(" & sChampsRecherche(bidon) & ")"
            Next

            ' On va donner au champs de recherche le nom de champs que l'utilisateur a imposé
            LblAff_Rech10.Text = gsLabelUserFieldVE1 & " :"
            ' Search fields 10 and 11 are veUser1 and veUser2, and their captions come from the
            ' user's field names.
            LblAff_Rech11.Text = gsLabelUserFieldVE2 & " :"

            ' Annexe des types des différents champs
            sTypeChampsRecherche(0) = "texte"
            sTypeChampsRecherche(1) = "texte"
            sTypeChampsRecherche(2) = "texte"
            sTypeChampsRecherche(3) = "texte"
            sTypeChampsRecherche(4) = "texte"
            sTypeChampsRecherche(5) = "texte"
            sTypeChampsRecherche(6) = "texte"
            sTypeChampsRecherche(7) = "texte"
            sTypeChampsRecherche(8) = "texte"
            sTypeChampsRecherche(9) = "texte"
            sTypeChampsRecherche(10) = "texte"
            sTypeChampsRecherche(11) = "texte"


            ' Rafraîchissement du datagridview & de la feuille
            RefreshGrid(True, False, False, True, 0, 0)

            ' Initialisation qui indique que Form_Load est terminé
            bFormLoadFini = True
        End If
    End Sub

#Region "Gestion avec la touche ENTER"

    ''' <summary>
    ''' With KeyPreview on, Enter pressed in any control, search boxes included, confirms the
    ''' selection.
    ''' </summary>
    Private Sub Frm_KeyPressAjoutModif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(13) Then
            OK()
        End If
    End Sub
#End Region

    Private Sub Frm_SelVehicule_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub
End Class
