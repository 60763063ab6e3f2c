Partial Class Frm_Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnModifierEtatAlerte As System.Windows.Forms.Button
    Friend WithEvents cmsGridPleinsEssence As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnModifierAutresFrais As System.Windows.Forms.Button
    Friend WithEvents btnSupprimerAutresFrais As System.Windows.Forms.Button
    Friend WithEvents btnAjouterAutresFrais As System.Windows.Forms.Button
    Friend WithEvents dgvAutresFrais As System.Windows.Forms.DataGridView
    Friend WithEvents cmsAutresFrais As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnModifierAccidents As System.Windows.Forms.Button
    Friend WithEvents btnSupprimerAccidents As System.Windows.Forms.Button
    Friend WithEvents btnAjouterAccidents As System.Windows.Forms.Button
    Friend WithEvents dgvAccidents As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents cmsAccidents As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents btnModifierPannes As System.Windows.Forms.Button
    Friend WithEvents btnSupprimerPannes As System.Windows.Forms.Button
    Friend WithEvents btnAjouterPannes As System.Windows.Forms.Button
    Friend WithEvents dgvDetailPannes As System.Windows.Forms.DataGridView
    Friend WithEvents btnModifierDetailPannes As System.Windows.Forms.Button
    Friend WithEvents btnSupprimerDetailPannes As System.Windows.Forms.Button
    Friend WithEvents btnAjouterDetailPannes As System.Windows.Forms.Button
    Friend WithEvents dgvPannes As System.Windows.Forms.DataGridView
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents cmsPannes As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnModifierVehiculesConduits As System.Windows.Forms.Button
    Friend WithEvents btnSupprimerVehiculesConduits As System.Windows.Forms.Button
    Friend WithEvents btnAjouterVehiculesConduits As System.Windows.Forms.Button
    Friend WithEvents dgvVehiculesConduits As System.Windows.Forms.DataGridView
    Friend WithEvents cmsVehiculesConduits As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnModifierFichiersVehicules As System.Windows.Forms.Button
    Friend WithEvents btnSupprimerFichiersVehicules As System.Windows.Forms.Button
    Friend WithEvents btnAjouterFichiersVehicules As System.Windows.Forms.Button
End Class
