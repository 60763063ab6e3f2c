Partial Class Frm_Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents AffichercacherDesOngletsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Feuille49 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Feuille46 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Feuille48 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Feuille47 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnSupprimerPieces As System.Windows.Forms.Button
    Friend WithEvents btnAjouterPieces As System.Windows.Forms.Button
    Friend WithEvents dgvPieces As System.Windows.Forms.DataGridView
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents btnModifierPieces As System.Windows.Forms.Button
    Friend WithEvents btnAccesEntretien As System.Windows.Forms.Button
    Friend WithEvents cmsGridPieces As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmiAfficherColonnes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnModifierReleveOdometre As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents btnSupprimerReleveOdometre As System.Windows.Forms.Button
    Friend WithEvents btnAjouterReleveOdometre As System.Windows.Forms.Button
    Friend WithEvents dgvReleveOdometre As System.Windows.Forms.DataGridView
    Friend WithEvents btnShowProvRO As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents tpAlertes As System.Windows.Forms.TabPage
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents dgvAlertes As System.Windows.Forms.DataGridView
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents btnShowProvAlerte As System.Windows.Forms.Button
    Friend WithEvents btnModifierAlertes As System.Windows.Forms.Button
    Friend WithEvents ToolStripButton8 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnModifierPleinsEssence As System.Windows.Forms.Button
    Friend WithEvents btnSupprimerPleinsEssence As System.Windows.Forms.Button
    Friend WithEvents btnAjouterPleinsEssence As System.Windows.Forms.Button
    Friend WithEvents dgvPleinsEssence As System.Windows.Forms.DataGridView
    Friend WithEvents btnMarquerNonVerifie As System.Windows.Forms.Button
    Friend WithEvents btnMarquerVerifie As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MarquéCommeÉtantVérifiéToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MarquéLesAvertissementsSélectionnésCommeÉtantNONVÉRIFIÉSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ModifierLétatDeLalerteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem


End Class
