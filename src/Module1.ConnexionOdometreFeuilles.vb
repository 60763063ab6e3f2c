Option Explicit On

Imports System.Data.OleDb
Imports TenTec
Imports System.Text

Imports System.IO 'pour file.move et file.exists
Imports Microsoft.VisualBasic.FileIO 'pour efface de fichier sur disque
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices 'Pour HORIZRES et VERTRES

Imports System.Diagnostics.Process

Partial Module Module1

    'gChampsAModifier est la valeur en majuscule que l'on lui assigne quand il y a soit une requête d'insertion, de modification ou de suppression

#Region "Creation, connexion, fermeture et élimination de la base de donnée"

    'Constante
    Public Const sNomFichierDBase As String = "GESTIONFLOTTE.FDB"
    Public Const sNomFichierSchemaDBase As String = "GESTIONFLOTTE.sql" 'Schéma livré avec le programme, dans son dossier

    'Construit ConnStr selon le serveur (gTablFichier(2), "(local)" par défaut) et le dossier de données (gTablFichier(3))
    'lus de config.cfg, crée les connexions, crée la base de données à partir du schéma si GESTIONFLOTTE.FDB n'existe pas
    'dans le dossier de données (serveur local seulement), puis ouvre les connexions.
    'Retourne gConnexionOK; en cas d'échec, le message est gardé dans gsErreurConnexion.
    Public Function ConnexionDBase() As Boolean
        Dim sFichierDBase As String

        gConnexionOK = False
        gsErreurConnexion = ""

        gs2ServeurDBase = "(local)"
        If gTablFichier IsNot Nothing AndAlso UBound(gTablFichier) >= 2 AndAlso gTablFichier(2) <> "" Then gs2ServeurDBase = gTablFichier(2)
        If gTablFichier IsNot Nothing AndAlso UBound(gTablFichier) >= 3 AndAlso gTablFichier(3) <> "" Then sCheminData = gTablFichier(3)
        If sCheminData = "" Then sCheminData = sCheminApplicationDataFolder & "\VehicleFleetManager"
        gs3CheminData = sCheminData

        If gs2ServeurDBase = "(local)" Or gs2ServeurDBase = ComputerName Then
            'Serveur local : moteur Firebird embarqué, sans serveur (le chemin est passé au moteur tel que le système l'écrit)
            sFichierDBase = Path.Combine(sCheminData, sNomFichierDBase).Replace("\", Path.DirectorySeparatorChar)
            ConnStr = "User=SYSDBA;Password=" & gMotPDBase & ";Database=" & sFichierDBase & ";ServerType=1;ClientLibrary=libfbclient.so.2;Dialect=3;Charset=UTF8"
        Else
            sFichierDBase = ""
            ConnStr = "User=SYSDBA;Password=" & gMotPDBase & ";DataSource=" & gs2ServeurDBase & ";Database=" & sCheminData & "\" & sNomFichierDBase & ";ServerType=0;Dialect=3;Charset=UTF8"
        End If

        FermetureDBase()

        FbConn = New OleDbConnection(ConnStr)
        FbConn2 = New OleDbConnection(ConnStr)
        FbConn3 = New OleDbConnection(ConnStr)
        FbConn4 = New OleDbConnection(ConnStr)
        FbConn5 = New OleDbConnection(ConnStr)
        FbConn6 = New OleDbConnection(ConnStr)
        FbConnResTransacLoc = New OleDbConnection(ConnStr)
        FbConnResUpdateAlertes = New OleDbConnection(ConnStr)
        FbConnResLastOdoReading = New OleDbConnection(ConnStr)
        FbConnResLastDateOdoReading = New OleDbConnection(ConnStr)
        FbConnResRetrieveEtatEntretien = New OleDbConnection(ConnStr)
        FbConnResRetrieveEtatAlertesVehicule = New OleDbConnection(ConnStr)
        FbConnResRetrieveEtatVehicule = New OleDbConnection(ConnStr)
        FbConnResRetUneValDBase = New OleDbConnection(ConnStr)
        SQLConnResRetUneValDBase = New OleDbConnection(ConnStr)

        Try
            If sFichierDBase <> "" AndAlso Not File.Exists(sFichierDBase) Then
                CreationDBase(sFichierDBase)
            End If

            For Each Connexion As OleDbConnection In ListeConnexionsDBase()
                Connexion.Open()
            Next
            gConnexionOK = True
        Catch ex As Exception
            gsErreurConnexion = ex.Message
        End Try

        Return gConnexionOK
    End Function

    'Crée le fichier de base de données, puis ses tables selon le schéma (une instruction par ";")
    Private Sub CreationDBase(ByVal sFichierDBase As String)
        Dim sInstruction As String
        Dim sSchema As String = ""

        For Each sLigne As String In File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, sNomFichierSchemaDBase))
            If Not sLigne.Trim.StartsWith("--") Then sSchema = sSchema & sLigne & vbLf
        Next

        Directory.CreateDirectory(Path.GetDirectoryName(sFichierDBase))
        Global.FirebirdSql.Data.FirebirdClient.FbConnection.CreateDatabase(ConnStr, 8192, True, False)

        Try
            For Each sInstruction In sSchema.Split(";"c)
                If sInstruction.Trim <> "" Then ExecuteQuery(sInstruction)
            Next
        Catch
            'Une base à moitié créée ne doit pas rester : elle serait prise pour bonne au prochain démarrage
            File.Delete(sFichierDBase)
            Throw
        End Try
    End Sub

    Private Function ListeConnexionsDBase() As OleDbConnection()
        Return New OleDbConnection() {FbConn, FbConn2, FbConn3, FbConn4, FbConn5, FbConn6, _
                                      FbConnResTransacLoc, FbConnResUpdateAlertes, FbConnResLastOdoReading, FbConnResLastDateOdoReading, _
                                      FbConnResRetrieveEtatEntretien, FbConnResRetrieveEtatAlertesVehicule, FbConnResRetrieveEtatVehicule, _
                                      FbConnResRetUneValDBase, SQLConnResRetUneValDBase}
    End Function

    'Ferme et élimine les connexions à la base de données (à la fermeture du programme, ou avant de se reconnecter)
    Public Sub FermetureDBase()
        For Each Connexion As OleDbConnection In ListeConnexionsDBase()
            If Connexion IsNot Nothing Then Connexion.Dispose()
        Next
        For Each Connexion As OleDbConnection In New OleDbConnection() {mConn, mConn2, mConn3, mConn4, mConn5, mConn6, mConnResTransacLoc, mConnResTransacLoc2, _
                                                                         mConnResUpdateAlerte, mConnResUpdateAlerte2, mConnResUpdateAlerte3}
            Connexion.Close()
            Connexion.ConnectionString = "" 'LectureFBReader la reprendra de ConnStr
        Next

        FbConn = Nothing : FbConn2 = Nothing : FbConn3 = Nothing : FbConn4 = Nothing : FbConn5 = Nothing : FbConn6 = Nothing
        FbConnResTransacLoc = Nothing : FbConnResUpdateAlertes = Nothing : FbConnResLastOdoReading = Nothing : FbConnResLastDateOdoReading = Nothing
        FbConnResRetrieveEtatEntretien = Nothing : FbConnResRetrieveEtatAlertesVehicule = Nothing : FbConnResRetrieveEtatVehicule = Nothing
        FbConnResRetUneValDBase = Nothing : SQLConnResRetUneValDBase = Nothing
    End Sub

#End Region

#Region "Gestion Odomètre"


    'Revalide l'odomètre de la table reléveOdomètre selon modif dans une table de frais
    'Si seulement le type d'entrée (Plein à l'origine) est modifié (ex.: de plein à revenu ou de plein à entretien), ou si le no sequentiel 
    'est supprimé, on doit mettre en zéro l'ancienne valeur de l'odomètre dans la table des pleins.
    'Si à la fois le type d'entrée est modifié et l'odomètre, alors on obtient directement une MAJ dans le releve odometre
    'selon la nouvelle value du champ Odometre.
    'Si seulement l'odomètre est modifié dans une table quelconque, alors on obtient 2 MAJ: une dans ReleveOdometre et l'ancienne entrée
    'Si la valeur sélectionnée à modifier est une ligne de duplication de livraison, on obtient une MAJ lors d'une modif individuelle ou 2 MAJ lors
    'de la modification groupée, soit une MAJ de l'odomètre dans les 2 enregistrements (Plein origine et duplication du plein livré)
    Public Sub UpdateOdoReleveSelonModifRO(ByVal NoSeqRO As Long, Optional ByVal IsDelete As Boolean = False)

        Dim ReaderFB As OleDbDataReader = Nothing

        'Rechercher la provenance et le no seq de la table de provenance
        LectureFBReader(ReaderFB, "SELECT roProv,roProvNoSeq, roOdometre FROM ReleveOdometre WHERE roNoSeq = " & _
                                      NoSeqRO.ToString, mConn4)
        ' A matching ReleveOdometre row is required. If Read finds none, the GetValue calls below
        ' throw.
        ReaderFB.Read()

        If IsDelete = False Then
            ' The roProv code picks the source table whose odometer is overwritten with the
            ' reading's value. Unknown codes change nothing.
            Select Case ReaderFB.GetValue(0).ToString
                Case "PE"
                    ExecuteQuery("UPDATE PleinsEssence SET peOdometre = " & FormatValMoneyDBase(ReaderFB.GetValue(2).ToString) & _
                                  " WHERE peNoSeq = " & ReaderFB.GetValue(1).ToString)
                Case "RV"
                    ExecuteQuery("UPDATE Revenus SET rvOdometre = " & FormatValMoneyDBase(ReaderFB.GetValue(2).ToString) & _
                                 " WHERE rvNoSeq = " & ReaderFB.GetValue(1).ToString)
                Case "PAN"
                    ExecuteQuery("UPDATE Pannes SET panOdometre = " & FormatValMoneyDBase(ReaderFB.GetValue(2).ToString) & _
                                 " WHERE panNoSeq = " & ReaderFB.GetValue(1).ToString)
                Case "RE"
                    ExecuteQuery("UPDATE Entretiens SET entOdometre = " & FormatValMoneyDBase(ReaderFB.GetValue(2).ToString) & _
                                 " WHERE entNoSeq = " & ReaderFB.GetValue(1).ToString)
                Case "AF"
                    ExecuteQuery("UPDATE AutresFrais SET afOdometre = " & FormatValMoneyDBase(ReaderFB.GetValue(2).ToString) & _
                                 " WHERE afNoSeq = " & ReaderFB.GetValue(1).ToString)
                Case "PA"
                    ExecuteQuery("UPDATE PneusAchat SET paOdometre = " & FormatValMoneyDBase(ReaderFB.GetValue(2).ToString) & _
                                 " WHERE paNoSeq = " & ReaderFB.GetValue(1).ToString)
                Case "WO"
                    ExecuteQuery("UPDATE WorkOrders SET woOdometre = " & FormatValMoneyDBase(ReaderFB.GetValue(2).ToString) & _
                                 " WHERE woNoSeq = " & ReaderFB.GetValue(1).ToString)
                Case Else
            End Select
        Else ' delete
            ' In delete mode the source entry keeps its row, but its odometer is reset to 0.
            Select Case ReaderFB.GetValue(0).ToString
                Case "PE"
                    ExecuteQuery("UPDATE PleinsEssence SET peOdometre = 0 WHERE peNoSeq = " & _
                                 ReaderFB.GetValue(1).ToString)
                Case "RV"
                    ExecuteQuery("UPDATE Revenus SET rvOdometre = 0 WHERE rvNoSeq = " & _
                                 ReaderFB.GetValue(1).ToString)
                Case "PAN"
                    ExecuteQuery("UPDATE Pannes SET panOdometre = 0 WHERE panNoSeq = " & _
                                 ReaderFB.GetValue(1).ToString)
                Case "RE"
                    ExecuteQuery("UPDATE Entretiens SET entOdometre = 0 WHERE entNoSeq = " & _
                                 ReaderFB.GetValue(1).ToString)
                Case "AF"
                    ExecuteQuery("UPDATE AutresFrais SET afOdometre = 0 WHERE afNoSeq = " & _
                                 ReaderFB.GetValue(1).ToString)
                Case "PA"
                    ExecuteQuery("UPDATE PneusAchat SET paOdometre = 0 WHERE paNoSeq = " & _
                                 ReaderFB.GetValue(1).ToString)
                Case "WO"
                    ExecuteQuery("UPDATE WorkOrders SET woOdometre = 0 WHERE woNoSeq = " & _
                                 ReaderFB.GetValue(1).ToString)
                Case Else
            End Select
        End If
        ReaderFB.Close()
        mConn4.Close()

    End Sub

    'Jan2005: met à jour la table ReleveOdometre suite à l'ajout d'une nouvelle inscription dans la table d'origine
    Public Sub UpdateAjoutReleveOdo(ByVal ModeAjoutModif As Integer, _
                                   ByVal sTypeFrais As String, _
                                   ByVal NoSeqTypeFrais As Long, _
                                   Optional ByVal DateRO As Date = Nothing, _
                                   Optional ByVal Odometre As Long = 0, _
                                   Optional ByVal NoVehicule As Integer = 0)

        Dim ReaderFB As OleDbDataReader = Nothing

        'Pour les pleins qui deviennent livrés, on doit aller consulter le plein qui a été dupliqué et faire appel 
        'à une procédure qui actualisera les valeurs de Odomètre incohérent

        If ModeAjoutModif = gModif Then
            'Mode modif

            LectureFBReader(ReaderFB, "SELECT COUNT(*) AS Tot FROM ReleveOdometre WHERE roProv = '" & _
                                sTypeFrais & "' AND roProvNoSeq = " & NoSeqTypeFrais.ToString, mConn3)
            ReaderFB.Read()
            ' For an existing reading, a positive odometer updates it and zero deletes it. A
            ' negative value leaves the reading untouched.
            If CInt(ReaderFB.GetValue(0)) > 0 Then
                'Sauvegarder ici, afin que pour le passage de fact à livré qui efface les
                'données odomètre incohérent,on puisse retrouver l'ancienne entrée de features
                'pour l'enlever car pensez: modif du no. de vehicule!! (cas plein entre 2 modles)
                If Odometre > 0 Then
                    ExecuteQuery("UPDATE ReleveOdometre SET roNoVehicule = " & NoVehicule.ToString & _
                                                          ", roDate = " & FormatDateDBase(DateRO, "d") & _
                                                          ", roOdometre = " & Odometre.ToString & _
                                                          " WHERE roProv = '" & sTypeFrais & "' AND roProvNoSeq = " & NoSeqTypeFrais.ToString)
                ElseIf Odometre = 0 Then
                    ExecuteQuery("DELETE FROM ReleveOdometre WHERE roProv = '" & sTypeFrais & "' AND roProvNoSeq = " & NoSeqTypeFrais.ToString)
                End If
            ElseIf CInt(ReaderFB.GetValue(0)) = 0 Then
                ' No reading yet: a row is created only for a positive odometer, so a zero entry
                ' never leaves an empty reading.
                If Odometre > 0 Then
                    ExecuteQuery("INSERT INTO ReleveOdometre (roNoVehicule, roDate, roOdometre, roProv, roProvNoSeq) VALUES(" & _
                                 NoVehicule.ToString & ", " & FormatDateDBase(DateRO, "d") & ", " & _
                                 Odometre.ToString & ", '" & sTypeFrais & "', " & NoSeqTypeFrais.ToString & ")")
                End If
            End If
            ReaderFB.Close()
            mConn3.Close()
        ElseIf ModeAjoutModif = gAjout Then
            'Mode Ajout
            If Odometre > 0 Then
                ' DateRO defaults to Nothing, which is Date.MinValue, so callers adding a reading
                ' must pass the real date.
                ExecuteQuery("INSERT INTO ReleveOdometre (roNoVehicule, roDate, roOdometre, roProv, roProvNoSeq) VALUES(" & _
                                NoVehicule.ToString & ", " & FormatDateDBase(DateRO, "d") & ", " & _
                                Odometre.ToString & ", '" & sTypeFrais & "', " & NoSeqTypeFrais.ToString & ")")
            End If
        ElseIf ModeAjoutModif = 3 Then
            'Mode Del
            ExecuteQuery("DELETE FROM ReleveOdometre WHERE roProv = '" & sTypeFrais & "' AND roProvNoSeq = " & NoSeqTypeFrais.ToString)
        End If

        'Revalider s'il y avait odomètre incohérent
        'Il ne faut pas se baser sur les Odomètre du releveOdomètre pour savoir s'il y a incohérence de données
        'Car pourrait avoir juste odomètre manquants pour plusieurs pleins. Ceci biaisera cependant les kmPl du plein
        'précédent mais pas trop
        If NoVehicule > 0 Then
            SetValOdometreIncoherent(NoVehicule)
            UpdateAlertes(NoVehicule, 0L, True, False, True)
        End If

    End Sub

#End Region

#Region "Routines pour la gestion des feuilles en général"

    Public Sub SetFocusControle(ByRef ControleParDefault As Control, _
                                ByVal NB_ChampsEditable As Integer, _
                                ByVal sChampsEditable As Array, _
                                ByVal sTypeControleChampsEditable As Array, _
                                ByVal ActionEnCours As Integer, _
                                ByRef CasesTexte As List(Of TextBox), _
                                ByRef DateTimePicks As List(Of DateTimePicker), _
                                ByRef ComboBoxes As List(Of ComboBox))

        Dim CaseTexte As TextBox
        Dim DateTimePick As DateTimePicker
        Dim ComboBox As ComboBox
        Dim i As Integer
        Dim Trouve As Boolean

        ' ActionEnCours 1 focuses the field named in gChampsAModifier, and 2 focuses the default
        ' control. Any other value leaves the focus unchanged.
        If ActionEnCours = gModif Then
            For i = 0 To NB_ChampsEditable - 1

                ' Matching is case-insensitive. Field i pairs with the control whose name ends in
                ' the same index i, such as Txt_Feuille3 for field 3.
                If UCase(sChampsEditable(i)) = UCase(gChampsAModifier) Then
                    Trouve = True
                Else
                    Trouve = False
                End If

                'Recherche dans la liste de TextBox pour retrouver le textebox correspondant au champs à modifier pour le placer
                'en focus
                If sTypeControleChampsEditable(i) = "case_texte" Then
                    For Each CaseTexte In CasesTexte
                        If CaseTexte.Name = "Txt_Feuille" & i.ToString Then
                            If Trouve = True Then
                                ' The whole text is selected so that typing replaces the current
                                ' value.
                                CaseTexte.SelectionLength = CaseTexte.Text.Length
                                CaseTexte.SelectionStart = 0
                                CaseTexte.Focus()
                                Exit For
                            Else
                                Exit For
                            End If
                        End If
                    Next
                End If
                If sTypeControleChampsEditable(i) = "datetime_picker" Then
                    For Each DateTimePick In DateTimePicks
                        If DateTimePick.Name = "DateTimePicker" & i.ToString Then
                            If Trouve = True Then
                                DateTimePick.Focus()
                                Exit For
                            Else
                                Exit For
                            End If
                        End If
                    Next
                End If
                If sTypeControleChampsEditable(i) = "combobox" Then
                    For Each ComboBox In ComboBoxes
                        If ComboBox.Name = "ComboBox" & i.ToString Then
                            If Trouve = True Then
                                ComboBox.Focus()
                                Exit For
                            Else
                                Exit For
                            End If
                        End If
                    Next
                End If
            Next
        ElseIf ActionEnCours = gAjout Then
            ControleParDefault.Focus()
        End If

    End Sub

    Public Sub RemplirTabl_sTablSelectedRows(ByVal FeuilleAppelante As Object, _
                                               ByVal dgv As DataGridView, _
                                               ByVal NB_SelectedRowsEnCours As Integer, _
                                               ByRef sTablSelectedRows As Array, _
                                               Optional ByVal NB_ChampsGrid As Integer = 0, _
                                               Optional ByVal Nom_ChampsGrid As String = "")

        'La variable Nom_ChampsGrid sert juste à rendre clair qu'on ne peut pas demander le nom du champ pour avoir le no sequentiel,
        'mais qu'on doit lui demander le no de son champs dans le Grid

        If NB_ChampsGrid = 0 And Nom_ChampsGrid = "" Then
            MsgBox("Erreur de programmation procédure RemplirTabl_sTablSelectedRows dans module. On ne peut appeler cette procédure en ne spécifiant ni le no du champs, ni le nom du champs", MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        Dim i As Integer
        Dim i2 As Integer

        ' NB_SelectedRowsEnCours is passed ByVal, so this count is never returned to the caller.
        NB_SelectedRowsEnCours = 0

        'Compter les lignes sélectionnées
        For i = 0 To dgv.RowCount - 1
            If dgv.Rows(i).Selected Then
                NB_SelectedRowsEnCours = NB_SelectedRowsEnCours + 1
            End If
        Next

        'Rdimensionner le tableau de sélection de la feuille pour le mettre à la bonne taille
        Dim sSelectedRows(1, NB_SelectedRowsEnCours - 1) As Object
        ' FeuilleAppelante is late-bound and must expose a member named sTablSelectedRows.
        FeuilleAppelante.sTablSelectedRows = sSelectedRows

        'Remplir le tableau selon les lignes sélectionnées
        i2 = 0
        For i = 0 To dgv.RowCount - 1
            If dgv.Rows(i).Selected Then
                ' The rows are written into the ByRef parameter, not into the array just assigned
                ' to the form.
                sTablSelectedRows(0, i2) = i
                ' A column index wins over a column name. Index 0 means "not given", so the first
                ' grid column can only be named.
                If NB_ChampsGrid > 0 Then
                    ' CInt throws if the cell is empty or not numeric, so the chosen column must
                    ' always hold the sequence number.
                    sTablSelectedRows(1, i2) = CInt(dgv.Rows(i).Cells(NB_ChampsGrid).Value) 'Valeur du no seq
                ElseIf Nom_ChampsGrid <> "" Then
                    sTablSelectedRows(1, i2) = CInt(dgv.Rows(i).Cells(Nom_ChampsGrid).Value) 'Valeur du no seq
                End If
                i2 = i2 + 1
            End If
        Next

    End Sub

    ''' <summary>
    ''' Builds a command whose values are passed as OLE DB parameters, in the order of the "?"
    ''' placeholders.
    ''' </summary>
    Public Function RetCommandeParam(ByVal mConn As OleDb.OleDbConnection, ByVal sQuery As String, ByVal ParamArray valeurs() As Object) As OleDb.OleDbCommand
        Dim cmd As New OleDb.OleDbCommand(sQuery, mConn)
        For Each oValeur As Object In valeurs
            cmd.Parameters.AddWithValue("?", oValeur)
        Next
        Return cmd
    End Function

    Public Sub ExecuteQueryParam(ByVal sQuery As String, ByVal ParamArray valeurs() As Object)
        Dim mConn As New OleDb.OleDbConnection(ConnStr)
        Dim cmd As OleDb.OleDbCommand = RetCommandeParam(mConn, sQuery, valeurs)
        mConn.Open()
        Try
            cmd.Transaction = mConn.BeginTransaction
            gsQueryEnCours = sQuery
            cmd.ExecuteNonQuery()
            cmd.Transaction.Commit()
        Catch
            If cmd.Transaction IsNot Nothing Then cmd.Transaction.Rollback()
            Throw
        Finally
            mConn.Close()
        End Try
    End Sub

    'Sous Mono, un dialogue qui s'élimine (Dispose) avant de se fermer laisse désactivées les fenêtres
    'qu'il avait désactivées : dès qu'aucun dialogue n'est ouvert, elles sont réactivées (Application.Idle)
    Public Sub RetablirFenetresApresDialogue(ByVal sender As Object, ByVal e As EventArgs)
        For Each Fenetre As Form In Application.OpenForms
            If Fenetre.Modal Then Exit Sub
        Next
        For Each Fenetre As Form In Application.OpenForms
            If Not Fenetre.Enabled Then Fenetre.Enabled = True
        Next
    End Sub

    'Taille de la fenêtre dans son état normal, même agrandie ou réduite (RestoreBounds n'est valide
    'que hors de l'état normal) : c'est elle qu'on enregistre à la fermeture
    Public Function TailleNormale(ByVal Fenetre As Form) As Size
        If Fenetre.WindowState = FormWindowState.Normal Then Return Fenetre.Size
        Return Fenetre.RestoreBounds.Size
    End Function

    'Sans shell32 (Mono), le fichier est confié à xdg-open, qui l'ouvre avec le programme associé à son
    'type; sans xdg-open, l'échec est ignoré, comme l'est le code d'erreur de ShellExecute
    Public Sub OuvrirAvecXdgOpen(ByVal sCheminFichier As String)
        Try
            Process.Start("xdg-open", """" & sCheminFichier & """")
        Catch ex As System.ComponentModel.Win32Exception
        End Try
    End Sub

    'Adresse web ou mailto : sous Mono, Process.Start ne lui trouve aucun programme (Win32Exception
    '« Cannot find the specified file »); elle est alors confiée à xdg-open
    Public Sub OuvrirAdresse(ByVal sAdresse As String)
        Try
            Process.Start(sAdresse)
        Catch ex As System.ComponentModel.Win32Exception
            OuvrirAvecXdgOpen(sAdresse)
        End Try
    End Sub

    'Mémorise les valeurs des champs de recherche au KeyDown
    Public Sub FormKeyDown(ByVal controls As Control.ControlCollection, _
                          ByVal NB_ChampsRecherche As Integer, _
                          ByRef sMemChampsRecherche As Array)

        'Sub utile pour tout contrôle de changement de données entre un KeyDown et un KeyUp
        'tel que pour contrôle (en cas de changement de valeur au KeyUp) de refresh du grid ou autre

        Dim ctrl As Control
        Dim Control2 As Control
        Dim i As Integer

        For Each Control2 In controls
            ' Only the direct children of the control named GroupBox1 are scanned. Search boxes
            ' placed elsewhere are ignored.
            If Control2.Name = "GroupBox1" Then
                For Each ctrl In Control2.Controls()
                    If ctrl.Name Like "Txt_Rech*" Then
                        For i = 0 To NB_ChampsRecherche - 1
                            If ctrl.Name = "Txt_Rech" & i.ToString Then
                                ' Values are stored by the number in the Txt_Rech name.
                                sMemChampsRecherche(i) = ctrl.Text
                                Exit For
                            End If
                        Next
                    End If
                Next
            End If
        Next
    End Sub

    'Retourne True si un champ de recherche a changé depuis le KeyDown
    Public Function FormKeyUp(ByVal controls As Control.ControlCollection, _
                          ByVal NB_ChampsRecherche As Integer, _
                          ByVal sMemChampsRecherche As Array) As Boolean

        'Sub utile pour tout contrôle de changement de données entre un KeyDown et un KeyUp
        'tel que pour contrôle (en cas de changement de valeur au KeyUp) de refresh du grid ou autre

        Dim ctrl As Control
        Dim Control2 As Control
        Dim i As Integer
        Dim SiChampsModif As Boolean
        SiChampsModif = False

        'Boucle pour savoir si il y a eu changement de données depuis le KeyDown
        For Each Control2 In controls
            If Control2.Name = "GroupBox1" Then
                For Each ctrl In Control2.Controls()
                    If ctrl.Name Like "Txt_Rech*" Then
                        For i = 0 To NB_ChampsRecherche - 1
                            ' Only the focused search box counts as changed. And evaluates every
                            ' part, so the array is read even for boxes that don't match.
                            If ctrl.Name = "Txt_Rech" & i.ToString And ctrl.Focused = True And sMemChampsRecherche(i) <> ctrl.Text Then
                                SiChampsModif = True
                                ' The scan stops at the first changed field, because one change is
                                ' enough to return True.
                                GoTo fin
                            End If
                        Next
                    End If
                Next
            End If
        Next

fin:
        Return SiChampsModif
    End Function

    'Nécessaire pour savoir si l'usager dans CodesUtil est un administrateur ou comptable
    'La vérification se fait selon l'usager en cours (mis en var. globale lors de la connexion.
    Public Function RetrieveSiUsagerAccesTousGroupe() As Boolean

        Dim ReaderFB As OleDbDataReader = Nothing

        ' 0 and 99999999 are never looked up and always give False.
        If gNoUsagerEnCours <> 99999999 And gNoUsagerEnCours <> 0 Then
            LectureFBReader5(ReaderFB, "SELECT usAccesGroupes FROM Usagers WHERE usNoSeq = " & _
                                gNoUsagerEnCours.ToString, mConn5)
            ReaderFB.Read()
            ' A missing user row or a null usAccesGroupes makes the read throw, and the catch
            ' turns that into False.
            Try
                ' Only the stored value 1 grants access to all groups.
                If ReaderFB.GetValue(0) = 1 Then
                    RetrieveSiUsagerAccesTousGroupe = True
                Else
                    RetrieveSiUsagerAccesTousGroupe = False
                End If
            Catch ex As Exception
                RetrieveSiUsagerAccesTousGroupe = False
            End Try
            ReaderFB.Close()

        Else
            RetrieveSiUsagerAccesTousGroupe = False
        End If

    End Function

    Public Sub RefreshGroupBoxPeriode(ByVal FeuilleAppelante As Form, _
                                    ByVal iRadBtnSelected As Integer, _
                                    ByVal DateDebut As Date, _
                                    ByVal DateFin As Date, _
                                    ByRef RadBtnPerAnnee As RadioButton, _
                                    ByRef RadBtnPeriode As RadioButton, _
                                    ByRef RadBtnTous As RadioButton)

        ' 1 selects by year, 2 by custom period and 3 shows all. Other values leave the radio
        ' buttons as they are.
        If iRadBtnSelected = 1 Then
            RadBtnPerAnnee.Checked = True
        ElseIf iRadBtnSelected = 2 Then
            RadBtnPeriode.Checked = True
        ElseIf iRadBtnSelected = 3 Then
            RadBtnTous.Checked = True
        End If

    End Sub


    Public Sub LectureFBReaderResRetUneVal(ByRef ReaderFB As OleDbDataReader, ByVal sRequete As String, _
                                                    Optional ByVal mConn As Data.OleDb.OleDbConnection = Nothing, _
                                                    Optional ByVal bNePasNoterPourBugReport As Boolean = False)
        'bNePasNoterPourBugReport sert lorsque l'on lance une routine de recherche pour voir si un élément existe ou non
        'alors qu'on n'est pas certain qu'on aura ce qui est cherché

        'Il peut y avoir des confusions du genre, lors de l'ajout d'un vendeur si la recherche se fait avant de vérifier si
        ' un get:15 a les bonnes valeurs assignées dans le buffer de modif/ajout, ou lors de la connexion à
        'la base de données où le password et autres sont vérifiés avec des recherches dans la base de données alors
        'qu'encore le get:1 n'a eu les bonnes données de connexion, ...

        If mConn Is Nothing Then mConn = SQLConnResRetUneValDBase

        ' The connection is closed before each use, which ends any reader still open on it. A
        ' connection string left empty is filled from ConnStr before opening.
        mConn.Close()
        If mConn.ConnectionString = "" Then mConn.ConnectionString = ConnStr
        Dim cmdFB As New OleDbCommand

        If mConn.State = ConnectionState.Closed Then
            mConn.Open()
        End If

        cmdFB = mConn.CreateCommand()

        'Utile surtout pour requête d'action pour savoir s'il y a eu des données affectées et pouvoir faire un rollback
        cmdFB.Transaction = mConn.BeginTransaction
        cmdFB.CommandText = sRequete
        'C'est note gsQueryEnCours qui sera envoyé aux développeur en cas de bug
        If bNePasNoterPourBugReport = False Then
            ' Lookups flagged with bNePasNoterPourBugReport leave gsQueryEnCours unchanged, so it
            ' keeps the last query that was noted.
            gsQueryEnCours = sRequete
        End If
        ReaderFB = cmdFB.ExecuteReader()

    End Sub

    'Retrieve Une valeur de la base de données qui est passée dans cette routine
    'Elle part de la donnée avec tous les champs de reherches et retourne une variable
    'Le déclarer comme string et choix de Date si c'est une date recherchée
    Public Function RetUneValeurDBase(ByVal sNomChamps As String, _
                                        ByVal sTable As String, _
                                        Optional ByVal sClauseWhere As String = "", _
                                        Optional ByVal sTypeVal As String = "String", _
                                        Optional ByVal bNePasNoterPourBugReport As Boolean = False) As String

        'bNePasNoterPourBugReport sert lorsque l'on lance une routine de recherche pour voir si un élément existe ou non
        'alors qu'on n'est pas certain qu'on aura ce qui est cherché
        'Il peut y avoir des confusions du genre, lors de l'ajout d'un vendeur si la recherche se fait avant de vérifier si
        ' un get:15 a les bonnes valeurs assignées dans le buffer de modif/ajout, ou lors de la connexion à
        'la base de données où le password et autres sont vérifiés avec des recherches dans la base de données alors
        'qu'encore le get:1 n'a eu les bonnes données de connexion, ...

        Dim ReaderFB As OleDbDataReader = Nothing

        ' The clause is appended as given after the table name, so sClauseWhere must carry its own
        ' WHERE keyword. When it is empty, the first row of the table is read.
        LectureFBReaderResRetUneVal(ReaderFB, "SELECT " & sNomChamps & " FROM " & sTable & " " & sClauseWhere, _
                            SQLConnResRetUneValDBase, bNePasNoterPourBugReport)

        If ReaderFB.Read() Then
            ' sTypeVal is compared case-sensitively here, so only "String" and "Date" reach their
            ' own branches. Any other spelling is read as a number.
            If sTypeVal = "String" Then
                Try
                    ' GetString throws on DBNull or on a non-text column. The catch then returns
                    ' "" for DBNull, or the value converted to String otherwise.
                    RetUneValeurDBase = ReaderFB.GetString(0)
                Catch ex As Exception 'Cas où le champs n'a aucune donnée (tel un champs Note en général)
                    'Ceci enlève btb d'erreur de cast de champs vides taper ""
                    If ReaderFB.GetValue(0) Is DBNull.Value Then
                        RetUneValeurDBase = ""
                    Else
                        RetUneValeurDBase = ReaderFB.GetValue(0)
                    End If
                End Try
            ElseIf sTypeVal = "Date" Then
                If ReaderFB.GetValue(0) Is DBNull.Value Then
                    RetUneValeurDBase = ""
                Else
                    RetUneValeurDBase = ReaderFB.GetValue(0)
                End If
            Else 'Assumons ici un type Money ou integer 
                'On doit rendre String pour que avec une valeur 0.00 on ne rende pas avec 2 chars apres virgule
                'Déjà que cela arrivait dans: Masque Release, fermeture de print soit avec 0 ou 0.90 alors qu'avec un reader
                'getvalue(0) cela passait si l'entrée du champs email n'avait aucun char
                RetUneValeurDBase = ReaderFB.GetValue(0).ToString
                If RetUneValeurDBase = "" Then
                    ' Assigning the number 0 to the String result stores "0", so an empty numeric
                    ' field reads as zero.
                    RetUneValeurDBase = 0
                End If
            End If
        Else

            ' When no row is found, every type except the date spellings returns "0", and a string
            ' or date lookup returns "". Callers can test for "" to learn that nothing matched.
            If sTypeVal <> "String" And sTypeVal <> "date" And sTypeVal <> "Date" And sTypeVal <> "DATE" Then
                RetUneValeurDBase = "0"
            Else
                'Ceci est utilisé en particulier pour valider si certde créance a déjà été inscrit par le passé
                RetUneValeurDBase = ""
            End If

        End If

        ' Only the exact spelling "DATE" gets the 1901-01-01 fallback when the value is missing or
        ' empty. "Date" and "date" return "". A found "DATE" value goes through the numeric
        ' branch, so an empty one becomes "0" and then 1901-01-01.
        If sTypeVal = "DATE" And (RetUneValeurDBase = "0" Or RetUneValeurDBase = "") Then
            RetUneValeurDBase = "1901-01-01"
        End If


        ReaderFB.Close()
        SQLConnResRetUneValDBase.Close()

    End Function


    'sNomChampsDate sert pour la date foreign dans la table liée
    Public Sub TrouverReqPeriode(ByVal sNomChampsDate As String, _
                                    ByRef sReqPeriode As String, _
                                    ByRef sTexteReqPeriode As String, _
                                    ByVal iPerSelectionnee As Integer, _
                                    ByVal DatePerDebut As Date, _
                                    ByVal DatePerFin As Date, _
                                    ByVal iCmbAnnee As Integer, _
                                    ByVal iCmbPerMois As Integer, _
                                    ByVal iCmbPerMoisAnnee As Integer, _
                                    Optional ByVal sNomChampsDateFin As String = "")


        Dim DateFinMoisRech As Date

        Dim DateDebPerRechAnnee As Date
        Dim DateFinPerRechAnnee As Date

        Dim DateDebMoisRech As Date

        Dim iNbJourDansMois As Integer

        ' The year and month are joined into a year-month-01 string and parsed with CDate, so
        ' iCmbPerMois must be 1 to 12 and iCmbPerMoisAnnee a valid year, or CDate throws.
        DateDebMoisRech = CDate(iCmbPerMoisAnnee.ToString & "-" & iCmbPerMois.ToString & "-01")
        iNbJourDansMois = Date.DaysInMonth(DateDebMoisRech.Year, DateDebMoisRech.Month)
        ' DaysInMonth minus the day of the first (always 1) gives the last day of the month: for
        ' February 2024 it is 29 - 1 = 28 days added, so the end is 2024-02-29.
        DateFinMoisRech = DateDebMoisRech.AddDays(iNbJourDansMois - DateDebMoisRech.Day)
        DateDebPerRechAnnee = CDate(iCmbAnnee.ToString & "-01-01")
        DateFinPerRechAnnee = CDate(iCmbAnnee.ToString & "-12-31")

        'Préparer les requêtes SQL selon l'utilisation du bouton Radio RadBtnPerAnnee
        'sNomChampsDateFin sert dans les cas où la fin peut différer du début et que cela ne signifie pas une duplication
        'acc1, acc4,5 et dupliquer plein provienne
        If sNomChampsDateFin = "" Then
            ' The filter starts with " AND ", so the caller's query must already have a WHERE
            ' clause. Codes other than 1, 2 and 3 give a single space, meaning no date filter.
            If iPerSelectionnee = 1 Then
                sReqPeriode = " AND " & sNomChampsDate & " BETWEEN " & FormatDateDBase(DateDebPerRechAnnee, "d") & " AND " & _
                FormatDateDBase(DateFinPerRechAnnee, "d") & " "
                sTexteReqPeriode = MLString.ml_string(2431, "Année : ") & iCmbAnnee.ToString
            ElseIf iPerSelectionnee = 2 Then
                ' Unlike the year and custom filters, this one ends without a trailing space.
                sReqPeriode = " AND " & sNomChampsDate & " BETWEEN " & FormatDateDBase(DateDebMoisRech, "d") & " AND " & _
                FormatDateDBase(DateFinMoisRech, "d") & ""
                sTexteReqPeriode = "Mois : " & Format(DateDebMoisRech, "d").ToString
            ElseIf iPerSelectionnee = 3 Then
                sReqPeriode = " AND " & sNomChampsDate & " BETWEEN " & FormatDateDBase(DatePerDebut, "d") & " AND " & _
                FormatDateDBase(DatePerFin, "d") & " "
                sTexteReqPeriode = MLString.ml_string(2432, "Période : ") & Format(DatePerDebut, "d").ToString & MLString.ml_string(2433, " au ") & Format(DatePerFin, "d").ToString
            Else
                sReqPeriode = " "
                sTexteReqPeriode = MLString.ml_string(2434, "Période : Tous")
            End If
        Else

            ' With an end-date field, a record matches when either its start or its end falls in
            ' the range. A record that starts before the range and ends after it is not matched.
            If iPerSelectionnee = 1 Then
                sReqPeriode = " AND (" & sNomChampsDate & " BETWEEN " & FormatDateDBase(DateDebPerRechAnnee, "d") & " AND " & _
                FormatDateDBase(DateFinPerRechAnnee, "d") & " OR " & sNomChampsDateFin & " BETWEEN " & FormatDateDBase(DateDebPerRechAnnee, "d") & " AND " & _
                FormatDateDBase(DateFinPerRechAnnee, "d") & ") "
                sTexteReqPeriode = MLString.ml_string(2431, "Année : ") & iCmbAnnee.ToString
            ElseIf iPerSelectionnee = 2 Then
                sReqPeriode = " AND (" & sNomChampsDate & " BETWEEN " & FormatDateDBase(DateDebMoisRech, "d") & " AND " & _
                FormatDateDBase(DateFinMoisRech, "d") & " OR " & sNomChampsDateFin & " BETWEEN " & FormatDateDBase(DateDebMoisRech, "d") & " AND " & _
                FormatDateDBase(DateFinMoisRech, "d") & ") "
                sTexteReqPeriode = "Mois : " & Format(DateDebMoisRech, "d").ToString
            ElseIf iPerSelectionnee = 3 Then
                sReqPeriode = " AND (" & sNomChampsDate & " BETWEEN " & FormatDateDBase(DatePerDebut, "d") & " AND " & _
                FormatDateDBase(DatePerFin, "d") & " OR " & sNomChampsDateFin & " BETWEEN " & FormatDateDBase(DatePerDebut, "d") & " AND " & _
                FormatDateDBase(DatePerFin, "d") & ") "
                sTexteReqPeriode = MLString.ml_string(2432, "Période : ") & Format(DatePerDebut, "d").ToString & MLString.ml_string(2433, " au ") & Format(DatePerFin, "d").ToString
            Else
                sReqPeriode = " "
                sTexteReqPeriode = MLString.ml_string(2434, "Période : Tous")
            End If

        End If


    End Sub

#End Region

End Module
