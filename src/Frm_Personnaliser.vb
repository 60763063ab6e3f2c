''' <summary>
''' Lets the user switch a set of program options on or off, pick one of three answers for one more
''' setting, and save the choices to the configuration file. On load, the form copies the global
''' integer flags into its checkboxes and radio buttons. Enregistrer does the reverse: it stores 1
''' or 0 for each checkbox and 0, 1 or 2 for the radio group, copies each flag into the shared
''' gTablFichier array, and writes that array to disk. The save button and the Enter key both call
''' Enregistrer, while cancel closes the form without touching the globals or the file.
''' </summary>
Public Class Frm_Personnaliser

#Region "BOUTON ENREGISTRER"
    Private Sub btnEnregistrer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnregistrer.Click
        Call Enregistrer()
    End Sub
#End Region

#Region "METHODE ENREGISTRER"
    ''' <summary>
    ''' Works in three stages that must stay in this order: globals from controls, array slots from
    ''' globals, then the file from the array. Each slot index matches the number in the flag's
    ''' name, so g259OnglPneus goes to slot 259. Adding an option therefore needs a new global, a
    ''' branch here and in the load handler, and a new slot assignment below.
    ''' </summary>
    Sub Enregistrer()
        If Me.chkProgrammeEntretien.Checked = True Then
            g6OnglProgrammeEntretien = 1
        Else
            g6OnglProgrammeEntretien = 0
        End If

        If Me.chkEntretiensEffectues.Checked = True Then
            g7OnglEntretiensEffectues = 1
        Else
            g7OnglEntretiensEffectues = 0
        End If

        If Me.chkPleinsEssence.Checked = True Then
            g8OnglPleinsEssence = 1
        Else
            g8OnglPleinsEssence = 0
        End If

        If Me.chkFraisLocation.Checked = True Then
            g9OnglFraisLocation = 1
        Else
            g9OnglFraisLocation = 0
        End If

        If Me.chkAutresFrais.Checked = True Then
            g10OnglAutresFrais = 1
        Else
            g10OnglAutresFrais = 0
        End If

        If Me.chkPneus.Checked = True Then
            g259OnglPneus = 1
        Else
            g259OnglPneus = 0
        End If

        If Me.chkRevenus.Checked = True Then
            g11OnglRevenus = 1
        Else
            g11OnglRevenus = 0
        End If

        If Me.chkRelevesOdometre.Checked = True Then
            g12OnglRelevesOdometre = 1
        Else
            g12OnglRelevesOdometre = 0
        End If

        If Me.chkConducteurs.Checked = True Then
            g13OnglConducteurs = 1
        Else
            g13OnglConducteurs = 0
        End If

        If Me.chkPieces.Checked = True Then
            g14OnglPieces = 1
        Else
            g14OnglPieces = 0
        End If

        If Me.chkDocuments.Checked = True Then
            g15OnglDocuments = 1
        Else
            g15OnglDocuments = 0
        End If

        If Me.chkAssurancesEtDivers.Checked = True Then
            g16OnglAssurancesEtDivers = 1
        Else
            g16OnglAssurancesEtDivers = 0
        End If

        If Me.chkAccidents.Checked = True Then
            g35OnglAccidents = 1
        Else
            g35OnglAccidents = 0
        End If

        If Me.chkPiecesGarantie.Checked = True Then
            g36OnglPiecesGarantie = 1
        Else
            g36OnglPiecesGarantie = 0
        End If

        If Me.chkPannes.Checked = True Then
            g37OnglPannes = 1
        Else
            g37OnglPannes = 0
        End If

        If Me.chkAlertes.Checked = True Then
            g115OnglAlertes = 1
        Else
            g115OnglAlertes = 0
        End If

        ' Maps the radio group to 1 for Oui, 2 for Non and 0 for Question. If none of the three is
        ' checked, the global keeps its previous value, and that value is saved unchanged.
        If Me.RadioButtonOui.Checked = True Then
            g139NePlusDemanderOdoPE = 1
        ElseIf Me.RadioButtonNon.Checked = True Then
            g139NePlusDemanderOdoPE = 2
        ElseIf Me.RadioButtonQuestion.Checked = True Then
            g139NePlusDemanderOdoPE = 0
        End If

        ' Values go into the array as text, so a checked box becomes "1" and an unchecked one "0".
        gTablFichier(6) = g6OnglProgrammeEntretien.ToString
        gTablFichier(7) = g7OnglEntretiensEffectues.ToString
        gTablFichier(8) = g8OnglPleinsEssence.ToString
        gTablFichier(9) = g9OnglFraisLocation.ToString
        gTablFichier(10) = g10OnglAutresFrais.ToString
        gTablFichier(11) = g11OnglRevenus.ToString
        gTablFichier(12) = g12OnglRelevesOdometre.ToString
        gTablFichier(13) = g13OnglConducteurs.ToString
        gTablFichier(14) = g14OnglPieces.ToString
        gTablFichier(15) = g15OnglDocuments.ToString
        gTablFichier(16) = g16OnglAssurancesEtDivers.ToString
        gTablFichier(35) = g35OnglAccidents.ToString
        gTablFichier(36) = g36OnglPiecesGarantie.ToString
        gTablFichier(37) = g37OnglPannes.ToString
        gTablFichier(115) = g115OnglAlertes.ToString
        gTablFichier(259) = g259OnglPneus.ToString
        gTablFichier(139) = g139NePlusDemanderOdoPE.ToString

        ' The whole gTablFichier array is passed to WriteFile. Slots this form does not set are
        ' therefore written with whatever they hold in memory at this point.
        WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)
        ' The flags are already changed in memory, but the message tells the user that the
        ' software must be restarted before the change takes effect.
        MsgBox(MLString.ml_string(2367, "Vous devrez redémarrer le logiciel pour que les modifications prennent effet."), MsgBoxStyle.Information, "Vehicle Fleet Manager").ToString()
        Me.Close()
        Me.Dispose()
    End Sub
#End Region


#Region "TOUCHE ENTREE"
    ''' <summary>
    ''' Pressing Enter (character 13) saves exactly as the save button does, including closing the
    ''' form.
    ''' </summary>
    Private Sub Frm_KeyPressAjoutModif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(13) Then
            Call Enregistrer()
        End If
    End Sub
#End Region

#Region "FORMULAIRE"
    ''' <summary>
    ''' Any flag value other than 1 leaves its checkbox cleared. A missing or unexpected value
    ''' therefore shows as off, and it is saved back as 0 if the user saves.
    ''' </summary>
    Private Sub Frm_Personnaliser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If g6OnglProgrammeEntretien = 1 Then
            chkProgrammeEntretien.Checked = True
        Else
            chkProgrammeEntretien.Checked = False
        End If

        If g7OnglEntretiensEffectues = 1 Then
            chkEntretiensEffectues.Checked = True
        Else
            chkEntretiensEffectues.Checked = False
        End If

        If g8OnglPleinsEssence = 1 Then
            chkPleinsEssence.Checked = True
        Else
            chkPleinsEssence.Checked = False
        End If

        If g9OnglFraisLocation = 1 Then
            chkFraisLocation.Checked = True
        Else
            chkFraisLocation.Checked = False
        End If

        If g10OnglAutresFrais = 1 Then
            chkAutresFrais.Checked = True
        Else
            chkAutresFrais.Checked = False
        End If

        If g259OnglPneus = 1 Then
            chkPneus.Checked = True
        Else
            chkPneus.Checked = False
        End If

        If g11OnglRevenus = 1 Then
            chkRevenus.Checked = True
        Else
            chkRevenus.Checked = False
        End If

        If g12OnglRelevesOdometre = 1 Then
            chkRelevesOdometre.Checked = True
        Else
            chkRelevesOdometre.Checked = False
        End If

        If g13OnglConducteurs = 1 Then
            chkConducteurs.Checked = True
        Else
            chkConducteurs.Checked = False
        End If

        If g14OnglPieces = 1 Then
            chkPieces.Checked = True
        Else
            chkPieces.Checked = False
        End If

        If g15OnglDocuments = 1 Then
            chkDocuments.Checked = True
        Else
            chkDocuments.Checked = False
        End If

        If g16OnglAssurancesEtDivers = 1 Then
            chkAssurancesEtDivers.Checked = True
        Else
            chkAssurancesEtDivers.Checked = False
        End If

        If g35OnglAccidents = 1 Then
            chkAccidents.Checked = True
        Else
            chkAccidents.Checked = False
        End If

        If g36OnglPiecesGarantie = 1 Then
            chkPiecesGarantie.Checked = True
        Else
            chkPiecesGarantie.Checked = False
        End If

        If g37OnglPannes = 1 Then
            chkPannes.Checked = True
        Else
            chkPannes.Checked = False
        End If

        If g115OnglAlertes = 1 Then
            chkAlertes.Checked = True
        Else
            chkAlertes.Checked = False
        End If

        ' If the stored value is not 0, 1 or 2, this code sets none of the radio buttons. Saving
        ' with none checked then keeps the stored value, as handled in Enregistrer.
        If g139NePlusDemanderOdoPE = 1 Then
            RadioButtonOui.Checked = True
        ElseIf g139NePlusDemanderOdoPE = 2 Then
            RadioButtonNon.Checked = True
        ElseIf g139NePlusDemanderOdoPE = 0 Then
            RadioButtonQuestion.Checked = True
        End If

    End Sub
#End Region

#Region "BOUTON ANNULER"
    ''' <summary>
    ''' Closes without reading the controls, so the globals and the configuration file keep their
    ''' earlier values.
    ''' </summary>
    Private Sub btnAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnuler.Click
        Me.Close()
        Me.Dispose()
    End Sub
#End Region

    Private Sub chkDocuments_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDocuments.CheckedChanged

    End Sub
End Class
