Imports System.Data.OleDb
Imports System.Printing
Imports System.Data.Odbc
Imports System.Security.Permissions
Imports System.Resources
Imports DevExpress.XtraReports.UI
Imports System.Drawing

Imports DevExpress.XtraPrinting

Partial Module Module1

    Public Sub RemplirTabl_sValEnCoursChampsEditable(ByVal FenetreAppelante As Object)


        '---------- première partie : champs Texte et numériques ainsi que ComboBoxes -------
        ' -- Maintenant, (refonte 2010), c'est ce code qui remplit le tableau anciennement rempli lors de l'exécute des macros Excel -------
        ' -- On utilise les contrôles propres à cette fenêtre et non tout combobox_ et tout_Textbox qu'il pouvait y avoir sur la planète entière (à bas les global.config!)


        Dim iBoucle2 As Integer = 0

        For iBoucle2 = 0 To FenetreAppelante.NB_ChampsEditable - 1
            Select Case FenetreAppelante.sTypeControleChampsEditable(iBoucle2)


                '----------- Traitement des Case Textes ----------
                Case Is = "case_texte" 'auparavant : Like "case_te*" car protexte* incorrect

                    For Each Case_Texte As TextBox In FenetreAppelante.CasesTexte
                        If Case_Texte.Name = "Txt_Feuille" & iBoucle2.ToString Then

                            ' Action sur valeur de format
                            If FenetreAppelante.sTypeChampsEditable(iBoucle2) = "texte" Then   ' avec CheckApos 
                                FenetreAppelante.sValEnCoursChampsEditable(iBoucle2) = "'" & CheckApos(Case_Texte.Text) & "'"
                            ElseIf FenetreAppelante.sTypeChampsEditable(iBoucle2) Like "argent*" Then ' 2 asterisques car heureargent
                                Trace.WriteLine(FormatValMoneyDBase(Case_Texte.Text))
                                FenetreAppelante.sValEnCoursChampsEditable(iBoucle2) = FormatValMoneyDBase(Case_Texte.Text)
                            ElseIf FenetreAppelante.sTypeChampsEditable(iBoucle2) Like "nombre*" Then
                                FenetreAppelante.sValEnCoursChampsEditable(iBoucle2) = FormatValMoneyDBase(Case_Texte.Text)
                            ElseIf FenetreAppelante.sTypeChampsEditable(iBoucle2) Like "chemin_image" Then
                                FenetreAppelante.sValEnCoursChampsEditable(iBoucle2) = "'" & CheckApos(Case_Texte.Text) & "'"    ' avec CheckApos 
                            End If                      ' Action sur valeur de format
                        End If
                    Next

            End Select

            '----------- Traitement des datetimepickers
            Select Case FenetreAppelante.sTypeControleChampsEditable(iBoucle2)
                Case Is = "datetime_picker"

                    For Each DateTimePick As DateTimePicker In FenetreAppelante.DateTimePicks
                        If DateTimePick.Name = "DateTimePicker" & iBoucle2.ToString _
                        Or DateTimePick.Name = "DateTimePicker" & iBoucle2.ToString & "_Time" Then
                            Select Case FenetreAppelante.sTypeChampsEditable(iBoucle2)
                                Case Is = "heure"
                                    FenetreAppelante.sValEnCoursChampsEditable(iBoucle2) = "'" & Format(DateTimePick.Value, "HH:mm") & "'"
                                Case Is = "date"
                                    FenetreAppelante.sValEnCoursChampsEditable(iBoucle2) = FormatDateDBase(DateTimePick.Value, "d")
                                Case Is = "heure:ss"                   '--- Modif 2009 : heure seconde dans base MySQL
                                    FenetreAppelante.sValEnCoursChampsEditable(iBoucle2) = "'" & Format(DateTimePick.Value, "T") & "'"
                            End Select
                            If Not DateTimePick.Checked Then
                                FenetreAppelante.sValEnCoursChampsEditable(iBoucle2) = "NULL"
                            End If
                        End If
                    Next
            End Select

            '------------------- TraitementCases à cocher --------------------
            Select Case FenetreAppelante.sTypeControleChampsEditable(iBoucle2)
                Case Is = "case_a_cocher"
                    For Each CaseACocher As CheckBox In FenetreAppelante.CasesACocher
                        If CaseACocher.Name = "ChkBox" & iBoucle2.ToString Then
                            If CaseACocher.Checked Then
                                FenetreAppelante.sValEnCoursChampsEditable(iBoucle2) = "1"
                            Else
                                FenetreAppelante.sValEnCoursChampsEditable(iBoucle2) = "0"
                            End If
                        End If
                    Next
            End Select

            ' == Traitement des champs socio-pob client en boutons radios, ex : Code de qualification----------
            If FenetreAppelante.sTypeControleChampsEditable(iBoucle2) Like "boutons_radio*" Then

                ' Groupbox commun à 6 Radiobtn.     Attention, Certains GrpBox contiennent 2 rangées de radio boutons
                Dim iBoucleTemp As Integer = iBoucle2
                For Each GroupBox As GroupBox In FenetreAppelante.GroupBoxes
                    If GroupBox.Name = "GroupBox" & iBoucle2.ToString Then

                        For Each RadioBtn As RadioButton In FenetreAppelante.BoutonsRadio
                            If RadioBtn.Checked _
                            And RadioBtn.Name Like "RadioButton" & iBoucle2.ToString & "_*" Then

                                If Val(Mid(RadioBtn.Name, 14, 2)).ToString > 0 Then
                                    FenetreAppelante.sValEnCoursChampsEditable(iBoucle2) = Val(Mid(RadioBtn.Name, 14, 2)).ToString
                                Else
                                    FenetreAppelante.sValEnCoursChampsEditable(iBoucle2) = Val(Mid(RadioBtn.Name, 15, 2)).ToString
                                End If
                            End If
                        Next
                    End If
                Next
            End If

            '----------- Récupèrer le chemin complet pour le stocker en BDD ---
            Select Case FenetreAppelante.sTypeControleChampsEditable(iBoucle2)
                Case Is = "boite_image" 'Pour insérer  une image dont le nom est dans une boite de saisie 
                    If FenetreAppelante.sTypeChampsEditable(iBoucle2) = "image" Then
                        FenetreAppelante.sValEnCoursChampsEditable(iBoucle2) = FenetreAppelante.sChampsEditable(iBoucle2)
                    End If
            End Select

            '----------- ComboBox : Dans cette boucle on met a jour tableau ----------'
            Select Case FenetreAppelante.sTypeControleChampsEditable(iBoucle2)
                Case Is = "combobox"
                    For Each Combo1 As ComboBox In FenetreAppelante.ComboBoxes ' boucle 
                        If Combo1.Name = "ComboBox" & iBoucle2.ToString Then

                            Try
                                FenetreAppelante.sValEnCoursChampsEditable(iBoucle2) = CType(Combo1.SelectedItem, ValueDescriptionPair).Value
                                '----------------------------- Ce bout de code est executé lorsqu'aucun combobox n'est sélectionné
                            Catch ex As Exception
                                FenetreAppelante.sValEnCoursChampsEditable(iBoucle2) = 0
                            End Try
                        End If
                    Next
            End Select


        Next

    End Sub

    '    ' -----------------------------------------------------------
    '    '  Last Price Essence
    '    ' -----------------------------------------------------------
    Public Function LastPrixEssence() As Double

        Try
            LastPrixEssence = RetUneValeurDBase("peCoutSelonQte", "PleinsEssence", "WHERE peDate = (SELECT MAX(peDate) FROM PleinsEssence) AND peCoutSelonQte > 0 ORDER BY peNoSeq DESC", "DOUBLE", False)

        Catch ex As Exception
            LastPrixEssence = 0
        End Try

    End Function


    Public Function LastOdometerReading(ByVal NoVehicule As Integer, Optional iMode As Integer = 1) As Long

        ' iMode vaut 1 si cumulé et 0 sinon (pas d'odomètre cumulé à livrer à chaque année millésime

        Try
            LastOdometerReading = RetUneValeurDBase("roOdometre", "ReleveOdometre", "WHERE roDate = (SELECT MAX(roDate) FROM ReleveOdometre WHERE roNoVehicule = " & NoVehicule.ToString & ") AND roNoVehicule = " & NoVehicule.ToString & " ORDER BY roNoSeq DESC", "INT", False)

        Catch ex As Exception
            LastOdometerReading = 0
        End Try

    End Function


    Public Function LastOdometerReadingAUTO(ByVal NoVehicule As Integer) As Long

        Try
            LastOdometerReadingAUTO = RetUneValeurDBase("roOdometre", "ReleveOdometre", "WHERE roProv = 'AUTO' AND roDate = (SELECT MAX(roDate) FROM ReleveOdometre WHERE roNoVehicule = " & NoVehicule.ToString & ") AND roNoVehicule = " & NoVehicule.ToString & " ORDER BY roNoSeq DESC", "INT", False)

        Catch ex As Exception
            LastOdometerReadingAUTO = 0
        End Try

    End Function

    Public Function LastOdometerReadingNoSeqPE(ByVal NoVehicule As Integer, Optional bAvantDernierPlutotQueDernier As Boolean = False) As Long
        '   Si bAvantDernierPlutotQueDernier = True
        'Elle renvoie alors la valeur d'avant dernier plutot que le dernier ie qui ne correspond pas à l'unique calcul d'odomètre à l'intérieur d'un
        '          ' 2 plein d'essence.  Source : GestionPE frmGestionPleinsEssenceMod frmGestionPleinsEssence.unload()

        Dim LastOdometerReadingTemp As Integer

        If Not bAvantDernierPlutotQueDernier Then
            Try
                LastOdometerReadingNoSeqPE = RetUneValeurDBase("peNoSeq", "PleinsEssence", "WHERE peDate = (SELECT MAX(peDate) FROM PleinsEssence WHERE peNoVehicule = " _
                                                            & NoVehicule.ToString & ") AND peNoVehicule = " _
                                                            & NoVehicule.ToString & " ORDER BY peNoSeq DESC", "INT", False)

            Catch ex As Exception
                LastOdometerReadingNoSeqPE = 0
            End Try

        Else

            ' Elle renvoie alors la valeur d'avant dernier plutot que le dernier
            LastOdometerReadingTemp = LastOdometerReadingNoSeqPE(NoVehicule, False)
            Try
                LastOdometerReadingNoSeqPE = RetUneValeurDBase("peNoSeq", "PleinsEssence", "WHERE peDate = (SELECT MAX(peDate) FROM PleinsEssence WHERE peNoVehicule = " _
                                                            & NoVehicule.ToString & " AND peNoSeq <> " _
                                                            & LastOdometerReadingTemp.ToString & ") AND peNoVehicule = " _
                                                            & NoVehicule.ToString & "  AND peNoSeq <> " _
                                                            & LastOdometerReadingTemp.ToString & " ORDER BY peNoSeq DESC", "INT", False)

            Catch ex As Exception
                LastOdometerReadingNoSeqPE = 0
            End Try
        End If

    End Function


    Public Function LastOdometerReadingPE(ByVal NoVehicule As Integer, Optional bAvantDernierPlutotQueDernier As Boolean = False) As Long

        '   Si bAvantDernierPlutotQueDernier = True
        'Elle renvoie alors la valeur d'avant dernier plutot que le dernier ie qui ne correspond pas à l'unique calcul d'odomètre à l'intérieur d'un
        '          ' 2 plein d'essence.  Source : GestionPE frmGestionPleinsEssenceMod frmGestionPleinsEssence.unload()

        Dim LastOdometerReadingTemp As Integer

        If Not bAvantDernierPlutotQueDernier Then
            Try
                LastOdometerReadingPE = RetUneValeurDBase("peOdometre", "PleinsEssence", "WHERE peDate = (SELECT MAX(peDate) FROM PleinsEssence WHERE peNoVehicule = " _
                                                            & NoVehicule.ToString & ") AND peNoVehicule = " _
                                                            & NoVehicule.ToString & " ORDER BY peNoSeq DESC", "INT", False)

            Catch ex As Exception
                LastOdometerReadingPE = 0
            End Try

        Else

            ' Elle renvoie alors la valeur d'avant dernier plutot que le dernier
            LastOdometerReadingTemp = LastOdometerReadingNoSeqPE(NoVehicule, False)
            Try
                LastOdometerReadingPE = RetUneValeurDBase("peOdometre", "PleinsEssence", "WHERE peDate = (SELECT MAX(peDate) FROM PleinsEssence WHERE peNoVehicule = " _
                                                            & NoVehicule.ToString & " AND peNoSeq <> " _
                                                            & LastOdometerReadingTemp.ToString & ") AND peNoVehicule = " _
                                                            & NoVehicule.ToString & " AND peNoSeq <> " _
                                                            & LastOdometerReadingTemp.ToString & " ORDER BY peNoSeq DESC", "INT", False)

            Catch ex As Exception
                LastOdometerReadingPE = 0
            End Try
        End If

    End Function


End Module
