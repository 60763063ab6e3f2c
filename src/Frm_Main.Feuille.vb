' Fills the main window's record sheet with the vehicle row selected in DataGridView1 and adjusts
' the rest of the window around that record. RefreshFeuille first gathers the value labels and
' picture boxes from the form, the tab pages and the group boxes, tags each with the field number
' in its name, then reads the record and formats each field by its type in sTypeChampsFeuille. The
' sequence number left in NoSeqEnCours drives every later step: the purchase or lease display,
' toolbar rights, odometer text, reminder colours and the detail grid of the visible tab. With no
' selected row the fields are cleared and NoSeqEnCours is 0, which disables the record buttons and
' skips those database reads.
Imports TenTec.Windows.iGridLib

Partial Public Class Frm_Main
   Inherits System.Windows.Forms.Form


   ''' <summary>
   ''' Must run after sTypeChampsFeuille, sListeRadioButtons and the grid selection are set, since
   ''' every field's display is chosen from those tables.
   ''' </summary>
   Public Sub RefreshFeuille()
      Dim Ctrl As Control
      ' Only controls named Lbl_Feuille followed by a field number go in here, so caption labels
      ' such as LblAff_Feuille26 are never overwritten or cleared.
      Dim liste_des_Labels_de_la_fiche As New List(Of Label)
      Dim Lbl_TmpFeuille As Label
      Dim PictureBox_Tmp As PictureBox
      Dim liste_des_images_de_la_fiche As New List(Of PictureBox)

      ' Containers are scanned one level deep each, so a label nested inside another panel within
      ' these containers is not found and never refreshed.
      For Each Ctrl In Me.Controls
         If TypeOf Ctrl Is Label And Ctrl.Name Like "Lbl_Feuille*" Then liste_des_Labels_de_la_fiche.Add(Ctrl)
         If TypeOf Ctrl Is PictureBox And Ctrl.Name Like "PictureBox*" Then liste_des_images_de_la_fiche.Add(Ctrl)
      Next
      ' Goes two levels down, through each TabControl and then its pages whose names start with
      ' tp, to reach labels placed on the tabs.
      For Each Ctrl In SplitContainer2.Panel2.Controls
         If Ctrl.Name Like "TabControl*" Then
            For Each Ctrl2 As Control In Ctrl.Controls
               If Ctrl2.Name Like "tp*" Then
                  For Each Ctrl3 As Control In Ctrl2.Controls
                     If TypeOf Ctrl3 Is Label And Ctrl3.Name Like "Lbl_Feuille*" Then liste_des_Labels_de_la_fiche.Add(Ctrl3)
                     If TypeOf Ctrl3 Is PictureBox And Ctrl3.Name Like "PictureBox*" Then liste_des_images_de_la_fiche.Add(Ctrl3)
                  Next
               End If
            Next
         End If
      Next
      For Each Ctrl In GroupBox2.Controls
         If TypeOf Ctrl Is Label And Ctrl.Name Like "Lbl_Feuille*" Then liste_des_Labels_de_la_fiche.Add(Ctrl)
         If TypeOf Ctrl Is PictureBox And Ctrl.Name Like "PictureBox*" Then liste_des_images_de_la_fiche.Add(Ctrl)
      Next
      For Each Ctrl In GroupBox3.Controls
         If TypeOf Ctrl Is Label And Ctrl.Name Like "Lbl_Feuille*" Then liste_des_Labels_de_la_fiche.Add(Ctrl)
         If TypeOf Ctrl Is PictureBox And Ctrl.Name Like "PictureBox*" Then liste_des_images_de_la_fiche.Add(Ctrl)
      Next
      For Each Ctrl In GroupBox4.Controls
         If TypeOf Ctrl Is Label And Ctrl.Name Like "Lbl_Feuille*" Then liste_des_Labels_de_la_fiche.Add(Ctrl)
         If TypeOf Ctrl Is PictureBox And Ctrl.Name Like "PictureBox*" Then liste_des_images_de_la_fiche.Add(Ctrl)
      Next
      For Each Ctrl In GroupBox5.Controls
         If TypeOf Ctrl Is Label And Ctrl.Name Like "Lbl_Feuille*" Then liste_des_Labels_de_la_fiche.Add(Ctrl)
         If TypeOf Ctrl Is PictureBox And Ctrl.Name Like "PictureBox*" Then liste_des_images_de_la_fiche.Add(Ctrl)
      Next
      For Each Ctrl In GroupBox6.Controls
         If TypeOf Ctrl Is Label And Ctrl.Name Like "Lbl_Feuille*" Then liste_des_Labels_de_la_fiche.Add(Ctrl)
         If TypeOf Ctrl Is PictureBox And Ctrl.Name Like "PictureBox*" Then liste_des_images_de_la_fiche.Add(Ctrl)
      Next
      For Each Ctrl In GroupBox7.Controls
         If TypeOf Ctrl Is Label And Ctrl.Name Like "Lbl_Feuille*" Then liste_des_Labels_de_la_fiche.Add(Ctrl)
         If TypeOf Ctrl Is PictureBox And Ctrl.Name Like "PictureBox*" Then liste_des_images_de_la_fiche.Add(Ctrl)
      Next
      For Each Ctrl In GroupBox8.Controls
         If TypeOf Ctrl Is Label And Ctrl.Name Like "Lbl_Feuille*" Then liste_des_Labels_de_la_fiche.Add(Ctrl)
         If TypeOf Ctrl Is PictureBox And Ctrl.Name Like "PictureBox*" Then liste_des_images_de_la_fiche.Add(Ctrl)
      Next

      ' The field number starts right after the 11-character prefix: Lbl_Feuille17 gives 17 and
      ' Lbl_Feuille6 gives 6. The cleared-sheet branch below reads this Tag to look up the field
      ' type, so the tagging must come first.
      For Each Ctrl In liste_des_Labels_de_la_fiche
         Ctrl.Tag = Val(Mid(Ctrl.Name, 12, 2))   'On place le numéro du champ dans la propriété Tag du contrôle
      Next
      For Each Ctrl In liste_des_images_de_la_fiche
         ' Same as for labels, after the 10-character prefix PictureBox: PictureBox3 gives 3.
         Ctrl.Tag = Val(Mid(Ctrl.Name, 11, 2))   'On place le numéro du champ dans la propriété Tag du contrôle
      Next

      '------------------------------------------------------------------------------------
      ' Recherche du premier enregistrement pour garnir la fiche au premier affichage
      '------------------------------------------------------------------------------------
      Dim cpt As Integer = 0
      Dim cpt2 As Integer = 0

      ' Only the first selected row is used; with none selected, the sheet is emptied instead of
      ' read.
      If DataGridView1.SelectedRows.Count > 0 Then

         ' Cell 8 of the grid row is passed as the record's sequence number to build the query
         ' over the sheet's fields, and the single returned row is then read once.
         LectureFBReader(FBReader, RetQuerySelonNoSeq(DataGridView1.SelectedRows(0).Cells(8).Value, NB_ChampsFeuille, sChampsFeuille, sTable, sChampsRef), Nothing)
         FBReader.Read()
         '-----------------------------------------------------
         ' Lecture de la fiche lorsqu'on arrive sur la feuille
         '-----------------------------------------------------
         For cpt = 0 To 54
            ' Fields 0 to 54 are checked against a fixed count; types outside this list, such as
            ' image, get no label update here.
            If sTypeChampsFeuille(cpt) Like "argent*" Or sTypeChampsFeuille(cpt) Like "nombre*" Or sTypeChampsFeuille(cpt) = "texte" Or sTypeChampsFeuille(cpt) = "date" Or sTypeChampsFeuille(cpt) = "heure" Or sTypeChampsFeuille(cpt) Like "option*" Or sTypeChampsFeuille(cpt) = "heure:ss" Or sTypeChampsFeuille(cpt) = "date/heure" Or sTypeChampsFeuille(cpt) = "date/heure:ss" Or sTypeChampsFeuille(cpt) = "chemin_image" Or sTypeChampsFeuille(cpt) = "bool" Then
               For Each Lbl_TmpFeuille In liste_des_Labels_de_la_fiche
                  ' Matching compares text, not the Tag number, so a label named with a leading
                  ' zero, such as Lbl_Feuille06, never matches field 6.
                  If Mid(Lbl_TmpFeuille.Name, 12, 2) = cpt.ToString Then
                     Select Case sTypeChampsFeuille(cpt)
                        Case "texte"
                           Lbl_TmpFeuille.Text = FBReader.GetValue(cpt).ToString
                        Case "date"
                           ' A null date leaves the label empty; the short-date format d follows
                           ' the current culture, which the reminder checks below rely on when
                           ' they parse this text back.
                           If FBReader(cpt) Is DBNull.Value Then
                              Lbl_TmpFeuille.Text = "N/D"
                              Lbl_TmpFeuille.Text = ""
                           Else
                              Lbl_TmpFeuille.Text = Format(FBReader.GetDateTime(cpt), "d")
                           End If

                        Case "heure"
                           ' The time and date-time types differ only in their standard format: t
                           ' short time, T long time with seconds, g short date and time, G with
                           ' seconds; null gives an empty label.
                           Lbl_TmpFeuille.Text = If(FBReader(cpt) Is DBNull.Value, "", Format(FBReader.GetDateTime(cpt), "t"))
                        Case "heure:ss"
                           Lbl_TmpFeuille.Text = If(FBReader(cpt) Is DBNull.Value, "", Format(FBReader.GetDateTime(cpt), "T"))
                        Case "date/heure"
                           Lbl_TmpFeuille.Text = If(FBReader(cpt) Is DBNull.Value, "", Format(FBReader.GetDateTime(cpt), "g"))
                        Case "date/heure:ss"
                           Lbl_TmpFeuille.Text = If(FBReader(cpt) Is DBNull.Value, "", Format(FBReader.GetDateTime(cpt), "G"))
                        Case "chemin_image"
                           Lbl_TmpFeuille.Text = FBReader.GetValue(cpt).ToString
                        Case "bool"
                           ' For bool fields the value only shows or hides the label: 1 shows it,
                           ' 0 hides it, and any other value leaves its visibility unchanged.
                           If CInt(FBReader.GetValue(cpt)) = 1 Then
                              Lbl_TmpFeuille.Visible = True
                           ElseIf CInt(FBReader.GetValue(cpt)) = 0 Then
                              Lbl_TmpFeuille.Visible = False
                           End If
                     End Select
                     If sTypeChampsFeuille(cpt) Like "argent*" Or sTypeChampsFeuille(cpt) Like "nombre*" Then
                        ' The seventh character of the type sets the decimals: argent2 formats as
                        ' c2, currency with two decimals; a bare argent gives plain c.
                        If sTypeChampsFeuille(cpt) Like "argent*" Then Lbl_TmpFeuille.Text = Format(FBReader.GetValue(cpt), "c" & Mid(sTypeChampsFeuille(cpt), 7, 1))
                        If sTypeChampsFeuille(cpt) Like "nombre*" Then
                           ' Same rule for numbers: nombre3 formats as n3. Both money and number
                           ' labels are then right-aligned.
                           Lbl_TmpFeuille.Text = Format(FBReader.GetValue(cpt), "n" & Mid(sTypeChampsFeuille(cpt), 7, 1))
                           ' Field 27 always drops decimals and gets the text of column 24
                           ' appended after a space, overriding the nombre digit; 1234.6 shows as
                           ' 1,235 followed by that text, with separators set by the culture.
                           If cpt = 27 Then Lbl_TmpFeuille.Text = Format(FBReader.GetValue(cpt), "n0") : Lbl_TmpFeuille.Text &= " " & FBReader.GetString(24)
                        End If
                        Lbl_TmpFeuille.TextAlign = ContentAlignment.MiddleRight
                     End If
                     'Remplacement des options
                     If sTypeChampsFeuille(cpt) Like "option*" Then
                        ' sListeRadioButtons rows hold field number, stored value and display
                        ' text; the label takes the display text of the last matching row. With no
                        ' match the label keeps whatever text it already had.
                        For cpt2 = 0 To NB_TotalRadioButtonsFeuille - 1
                           If sListeRadioButtons(cpt2, 0) = cpt.ToString And sListeRadioButtons(cpt2, 1) = FBReader.GetValue(cpt).ToString Then
                              Lbl_TmpFeuille.Text = sListeRadioButtons(cpt2, 2)
                           End If
                        Next
                     End If
                     ' Stops at the first label carrying this number, so a second label with the
                     ' same number is never filled.
                     Exit For
                  End If
               Next
            End If

            'Récupération des images
            If sTypeChampsFeuille(cpt) = "image" Then
               ' Unlike labels, every picture box with the field number is loaded, and each is
               ' made visible again after a previous empty sheet hid it.
               For Each PictureBox_Tmp In liste_des_images_de_la_fiche
                  If Mid(PictureBox_Tmp.Name, 11, 2) = cpt.ToString Then
                     PictureBox_Tmp.Visible = True 'Cachée quand la liste était vide
                     Try
                        ' The column holds a file path; a null value, a missing file or an
                        ' unreadable image all fall into the Catch and leave the box empty.
                        PictureBox_Tmp.Image = Image.FromFile(FBReader.GetString(cpt))
                     Catch
                        PictureBox_Tmp.Image = Nothing
                     End Try
                  End If
               Next
            End If
         Next

         '--------------------------------------------------------------------
         ' Récupération du numéro de séquence de l'enregistrement en cours
         '--------------------------------------------------------------------

         NoSeqEnCours = FBReader.GetValue(NB_ChampsFeuille)
         ' NoSeqEnCours was just read from column NB_ChampsFeuille of the same row. The counter
         ' shows the selected row's 1-based position: the third of ten rows gives 3 and 10 between
         ' the ml_string texts.
         Lbl_RecCnt.Text = ml_string(161, "Enreg. ") & (DataGridView1.SelectedRows(0).Index + 1).ToString & ml_string(162, " de ") & DataGridView1.Rows.Count.ToString

         UpdateNBWO(NoSeqEnCours)
      Else
         '----------------------------------------------------------------------------
         ' Si aucune enreg est disponible dans la table, raz des champs de la feuille
         '----------------------------------------------------------------------------
         For Each Lbl_TmpFeuille In liste_des_Labels_de_la_fiche
            ' The list holds only Lbl_Feuille labels, so the name test always passes; the Tag
            ' field number picks the type, and bool labels are hidden rather than blanked.
            If Lbl_TmpFeuille.Name Like "Lbl_Feuille*" And Not sTypeChampsFeuille(Lbl_TmpFeuille.Tag) = "bool" Then   'Sauf le champ reservé au mode d'ajout ( =BOOL )
               Lbl_TmpFeuille.Text = ""
            ElseIf Lbl_TmpFeuille.Name Like "Lbl_Feuille*" And sTypeChampsFeuille(Lbl_TmpFeuille.Tag) = "bool" Then
               Lbl_TmpFeuille.Visible = False
            End If
         Next

         ' Every picture box is hidden; the image branch above makes them visible again on the
         ' next filled record.
         For Each PictureBox_Tmp In liste_des_images_de_la_fiche
            PictureBox_Tmp.Visible = False
         Next

         ' Zero marks the absence of a record for every step below, which skips the vehicle and
         ' reminder queries and disables the record buttons.
         NoSeqEnCours = 0
         Lbl_RecCnt.Text = ml_string(163, "Aucun")
      End If

      '###################################################################
      ' Traitements spéciaux pour modifier l'affichage si le véhicule 
      '       est acheté ou en location.
      '###################################################################
      If NoSeqEnCours > 0 Then
         Dim mReader As OleDb.OleDbDataReader = Nothing
         Dim mReader2 As OleDb.OleDbDataReader = Nothing

         ' Reads the purchase-or-lease mode, the automatic transaction setting and the purchase
         ' cost for the current vehicle; this reader is closed only at the end of this block.
         LectureFBReader(mReader2, "SELECT veAchatLocation, veAjoutAutoTransactLoc, veCoutAchat FROM Vehicules WHERE veNoSeq = " & NoSeqEnCours.ToString, mConn2)
         mReader2.Read()

         'On cache les zones non requises 
         If CInt(mReader2.GetValue(0)) = 1 Then
            ' Mode 1 shows the paid and remaining amounts; any mode other than 1 or 2 leaves
            ' colours, amounts and enabled states as the previous record left them.
            Lbl_Feuille30.ForeColor = Color.Teal

            'Pour le calcul du montant payé
            LectureFBReader(mReader, "SELECT SUM(loMontant) FROM Locations WHERE loNoVehicule = " & NoSeqEnCours.ToString, mConn)
            ' SUM returns one row even without matching rows, with a null value in that case.
            mReader.Read()
            If mReader.GetValue(0) IsNot DBNull.Value Then
               Lbl_MontantPaye.Text = Format(mReader.GetValue(0), "c")
               ' Remaining is cost minus payments: a cost of 20000 with payments of 7500 shows
               ' 7500 paid and 12500 remaining.
               Lbl_ResteAPayer.Text = Format(CDbl(mReader2.GetValue(2)) - CDbl(mReader.GetValue(0)), "c")
            Else
               Lbl_MontantPaye.Text = Format(0, "c")
               ' With no payment rows, nothing is paid and the whole cost remains.
               Lbl_ResteAPayer.Text = Format(mReader2.GetValue(2), "c")
            End If
            ' The reader is closed before its connection, and only on this branch, which is the
            ' only one that opened it.
            mReader.Close()
            mConn.Close()

            LblAff_Feuille26.Enabled = True
            Label2.Enabled = True
            Label3.Enabled = True
            Lbl_Feuille26.Enabled = True
            Lbl_MontantPaye.Enabled = True
            Lbl_ResteAPayer.Enabled = True
         ElseIf CInt(mReader2.GetValue(0)) = 2 Then
            ' Mode 2 blanks and disables the payment area so no figures from a previous vehicle
            ' remain visible.
            Lbl_Feuille30.ForeColor = Color.Chocolate

            Lbl_Feuille26.Text = ""
            Lbl_MontantPaye.Text = ""
            Lbl_ResteAPayer.Text = ""

            LblAff_Feuille26.Enabled = False
            Label2.Enabled = False
            Label3.Enabled = False
            Lbl_Feuille26.Enabled = False
            Lbl_MontantPaye.Enabled = False
            Lbl_ResteAPayer.Enabled = False
         End If

         '-------------------------------------------------------------
         'Si le coût de location par date d'achat ou de transaction est automatique, on désactive ces champs dans la fiche
         '-------------------------------------------------------------
         If CInt(mReader2.GetValue(1)) = 1 Then
            ' Setting 1 disables fields 31, 33, 34, 36, 37 and 38 with their captions; setting 2
            ' enables them; any other value leaves them as they were.
            LblAff_Feuille31.Enabled = False
            LblAff_Feuille33.Enabled = False
            LblAff_Feuille34.Enabled = False
            LblAff_Feuille36.Enabled = False
            LblAff_Feuille37.Enabled = False
            LblAff_Feuille38.Enabled = False

            Lbl_Feuille31.Enabled = False
            Lbl_Feuille33.Enabled = False
            Lbl_Feuille34.Enabled = False
            Lbl_Feuille36.Enabled = False
            Lbl_Feuille37.Enabled = False
            Lbl_Feuille38.Enabled = False
         ElseIf CInt(mReader2.GetValue(1)) = 2 Then
            LblAff_Feuille31.Enabled = True
            LblAff_Feuille33.Enabled = True
            LblAff_Feuille34.Enabled = True
            LblAff_Feuille36.Enabled = True
            LblAff_Feuille37.Enabled = True
            LblAff_Feuille38.Enabled = True

            Lbl_Feuille31.Enabled = True
            Lbl_Feuille33.Enabled = True
            Lbl_Feuille34.Enabled = True
            Lbl_Feuille36.Enabled = True
            Lbl_Feuille37.Enabled = True
            Lbl_Feuille38.Enabled = True
         End If
         ' Closing here covers both modes, since mReader2 is read up to this point.
         mReader2.Close()
         mConn2.Close()
      End If

      '############################################################################################################################
      ' Gestion de l'affichage de la toolstrip c'est la bout de la fenêtre principale
      '############################################################################################################################
      If NoSeqEnCours = 0 Then
         'Permet de détecter les structures vides et les situations où aucune sécurité n'est accordée ou bien seulement de lecture.
         btnSupprimer.Enabled = False
         ' With no record, every record action is disabled regardless of the user's rights.
         btnModifier.Enabled = False
         LinkLabel1.Enabled = False
         btnImportExcel.Enabled = False
      Else
         'Permet d'attribuer le (de les) droit(s) en fonction du choix de l'administrateur.

         If gNA_VE_General = 3 Then
            ' Only level 3 enables delete and modify; a lower level does not disable them here, so
            ' they keep their current state.
            btnSupprimer.Enabled = True
            btnModifier.Enabled = True
         End If

         ' Same rule for LinkLabel1: level 3 enables it, other levels leave it unchanged.
         If gNA_VE_ProgrammeEntretien = 3 Then
            LinkLabel1.Enabled = True
         End If

         ' The import button relies on the enum order: none and modify disable it, any level above
         ' modify enables it.
         If gNA_CONFIG_ImportationDonnees = enum_CONFIG_ImportationDonnees.aucune Or gNA_CONFIG_ImportationDonnees = enum_CONFIG_ImportationDonnees.modifier Then
            btnImportExcel.Enabled = False
         ElseIf gNA_CONFIG_ImportationDonnees > enum_CONFIG_ImportationDonnees.modifier Then
            btnImportExcel.Enabled = True
         End If

      End If

      '############################################################################################################################

      '************************************************
      '*** Lecture des odomètres
      '************************************************
      If NoSeqEnCours > 0 Then
         ' With no reading date returned, both odometer labels show the no-reading text instead of
         ' a value.
         If LastDateOdometerReading(NoSeqEnCours) = Nothing Then
            'Si aucune lecture
            Lbl_OdometreEnCours.Text = ml_string(2294, "Odomètre en cours : (Aucune lecture d'odomètre)")
            Lbl_DateLectureOdo.Text = ml_string(2295, "Dernière lecture effectuée le :  (Aucune lecture d'odomètre)")
         Else
            ' The reading is shown in kilometres, next to the date of that last reading in the
            ' culture's short-date format.
            Lbl_OdometreEnCours.Text = ml_string(2296, "Odomètre en cours : ") & LastOdometerReading(NoSeqEnCours, enum_kmmi.Kilometres).ToString
            Lbl_DateLectureOdo.Text = ml_string(2297, "Dernière lecture effectuée le : ") & Format(LastDateOdometerReading(NoSeqEnCours), "d").ToString
         End If

         '****************************************************************************
         'Calcul de la date de rappel pour le renouvellement de l'Assurance
         '****************************************************************************
         LectureFBReader(FBReader, "SELECT VENBREJOURRAPPELAssurance, VENBREJOURRAPPELInspection, VENBREJOURRAPPELPERMIS  FROM Vehicules WHERE veNoSeq = " & NoSeqEnCours, Nothing)
         ' Reads the warning windows, in days, for insurance, inspection and licence; FBReader is
         ' reused and closed after the last check.
         FBReader.Read()

         '-----------------------------------------
         'Pour l'assurance
         '-----------------------------------------
         Try
            ' Yellow when today is within the window before the expiry date in field 17, tomato
            ' once past it, transparent otherwise. With a 30-day window, expiry 10 days ahead is
            ' yellow and 40 days ahead is transparent.
            If Today >= CDate(Lbl_Feuille17.Text).AddDays(CInt(FBReader.GetValue(0)) * -1) And DateTime.Today <= CDate(Lbl_Feuille17.Text) Then
               Lbl_Feuille17.BackColor = Color.Yellow
            ElseIf DateTime.Today > CDate(Lbl_Feuille17.Text) Then
               ' Any day after the expiry date is tomato, whatever the window size.
               Lbl_Feuille17.BackColor = Color.Tomato
            Else
               Lbl_Feuille17.BackColor = Color.Transparent
            End If
         Catch ex As Exception
            ' An empty or unparsable date, or a null window, gives no colour instead of an error.
            Lbl_Feuille17.BackColor = Color.Transparent
         End Try

         '-----------------------------------------
         'Pour l'inspection
         '-----------------------------------------
         Try
            ' Same window rule for the inspection date in field 41, using the second column.
            If Today >= CDate(Lbl_Feuille41.Text).AddDays(CInt(FBReader.GetValue(1)) * -1) And DateTime.Today <= CDate(Lbl_Feuille41.Text) Then
               Lbl_Feuille41.BackColor = Color.Yellow
            ElseIf DateTime.Today > CDate(Lbl_Feuille41.Text) Then
               Lbl_Feuille41.BackColor = Color.Tomato
            Else
               Lbl_Feuille41.BackColor = Color.Transparent
            End If
         Catch ex As Exception
            Lbl_Feuille41.BackColor = Color.Transparent
         End Try
         '-----------------------------------------
         'Pour le permis
         '-----------------------------------------
         Try
            ' Same window rule for the licence date in field 49, using the third column.
            If Today >= CDate(Lbl_Feuille49.Text).AddDays(CInt(FBReader.GetValue(2)) * -1) And DateTime.Today <= CDate(Lbl_Feuille49.Text) Then
               Lbl_Feuille49.BackColor = Color.Yellow
            ElseIf DateTime.Today > CDate(Lbl_Feuille49.Text) Then
               Lbl_Feuille49.BackColor = Color.Tomato
            Else
               Lbl_Feuille49.BackColor = Color.Transparent
            End If
         Catch ex As Exception
            Lbl_Feuille49.BackColor = Color.Transparent
         End Try

         '-----------------------------------------
         'Pour la validité de la plaque
         '-----------------------------------------
         Try
            ' The plate date in field 6 has no warning window: it only turns tomato once past.
            If DateTime.Today > CDate(Lbl_Feuille6.Text) Then
               Lbl_Feuille6.BackColor = Color.Tomato
            Else
               Lbl_Feuille6.BackColor = Color.Transparent
            End If
         Catch ex As Exception
            Lbl_Feuille6.BackColor = Color.Transparent
         End Try

         ' Closed only when a record exists, since the reminder query runs only then.
         FBReader.Close()
      End If

      '******************************************************************************************
      ' Rafraichissement du détail sur l'onglet qui est "visible"
      '******************************************************************************************

      Select Case TabControl1.SelectedTab.Name
         ' Only the detail grid of the visible tab is refreshed; each call passes NoSeqEnCours,
         ' which is 0 on an empty sheet, and a tab name not listed here refreshes nothing.
         Case "tpFraisLocation"
            RefreshDatagridPaiements(NoSeqEnCours, False, False, False, True, 0, 0)
            RefreshNoSeqPaiements()

         Case "tpProgrammeEntretien"
            RefreshDatagridProgrammeEntretien(NoSeqEnCours, False, False, False, True, 0, 0)
            RefreshNoSeqProgrammeEntretien()

         Case "tpEntretiensEffectues"
            RefreshDatagridEntretien(NoSeqEnCours, False, False, False, True, 0, 0)
            RefreshNoSeqEntretien()

            ' The maintenance detail is refreshed after the maintenance list and its sequence, and
            ' reads NoSeqEnCoursEntretien at that point rather than the vehicle number.
            RefreshDatagridDetailEntretien(NoSeqEnCoursEntretien, False, False, False, True, 0, 0)
            RefreshNoSeqDetailEntretien()

         Case "tpPieces"
            RefreshDatagridPieces(NoSeqEnCours, False, False, False, True, 0, 0)
            RefreshNoSeqPieces()

         Case "tpRelevesOdometre"
            RefreshDatagridReleveOdometre(NoSeqEnCours, False, False, False, True, 0, 0)
            RefreshNoSeqReleveOdometre()

         Case "tpPleinsEssence"
            RefreshDatagridPleinsEssence(NoSeqEnCours, False, False, False, True, 0, 0)
            RefreshNoSeqPleinsEssence()

         Case "tpAlertes"
            RefreshDatagridAlertes(NoSeqEnCours, False, False, False, True, 0, 0)
            RefreshNoSeqAlertes()

         Case "tpAutresFrais"
            RefreshDatagridAutresFrais(NoSeqEnCours, False, False, False, True, 0, 0)
            RefreshNoSeqAutresFrais()

         Case "tpAccidents"
            RefreshDatagridAccidents(NoSeqEnCours, False, False, False, True, 0, 0)
            RefreshNoSeqAccidents()

         Case "tpPannes"
            RefreshDatagridPannes(NoSeqEnCours, False, False, False, True, 0, 0)
            RefreshNoSeqPannes()

         Case "tpConducteurs"
            RefreshDatagridVehiculesConduits(NoSeqEnCours, False, False, False, True, 0, 0)
            RefreshNoSeqVehiculesConduits()

         Case "tpDocuments"
            RefreshDatagridFichiersVehicules(NoSeqEnCours, False, False, False, True, 0, 0)
            RefreshNoSeqFichiersVehicules()

         Case "tpPneus"
            RefreshDatagridPneus(NoSeqEnCours, False, False, False, True, 0, 0)
            RefreshNoSeqPneus()

         Case "tpRevenus"
            RefreshDatagridRevenus(NoSeqEnCours, False, False, False, True, 0, 0)
            RefreshNoSeqRevenus()

         Case "tpWorkOrders"
            RefreshDatagridWorkOrders(NoSeqEnCours, False, False, False, True, 0, 0)
            RefreshNoSeqWorkOrders()

         ' Every tab follows the same pair of calls: reload the grid for the vehicle, then refresh
         ' that grid's own sequence number.
         Case "tpLivraisons"
            RefreshDatagridLivraisons(NoSeqEnCours, False, False, False, True, 0, 0)
            RefreshNoSeqLivraisons()

      End Select
   End Sub

End Class
