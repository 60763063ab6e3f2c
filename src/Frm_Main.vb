' Declares state for the main form of a vehicle fleet application. The class is a designer-marked
' partial class and holds only fields. Each data section has three fields: a count of selected
' rows, a two-dimensional integer array for those rows, and a public current sequence number.
' Maintenance, breakdowns and work orders add a second set of three for detail rows. Column
' descriptions for the grid, the sheet and the search are each paired with a constant that gives
' their field count. The OleDb import supplies the type of the data reader held at the end.
Imports System.Data.OleDb

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_Main
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Private sCouleurFlashWO As String

    ''' <summary>
    ''' Declared WithEvents so that its Tick handler can attach through a Handles clause.
    ''' </summary>
    Friend WithEvents timVerifMAJMatin As System.Windows.Forms.Timer
    Friend WithEvents ImportationRelevéDodomètresToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    Public lNoVehicule As Integer
    Public pNoSeqAPointer As Integer

    ''' <summary>
    ''' Both combo-box tables are two-dimensional string arrays without bounds, so they stay Nothing
    ''' until a ReDim sizes them, and indexing them earlier throws a NullReferenceException.
    ''' </summary>
    Public sTableComboBox(,) As String
    Public sChampsComboBox(,) As String
    ''' <summary>
    ''' Two fields share one declaration, and the field named ComboBox has the same name as its
    ''' type.
    ''' </summary>
    Private Ctl As Control, ComboBox As ComboBox

    '---------------------------------------
    'Variables pour les Paiements de locations
    Private NB_SelectedRowsEnCoursPaiements As Integer
    ''' <summary>
    ''' This array has no bounds and is Nothing until it is sized. The count on the line above is a
    ''' separate field, so any code that refills the array must also update that count to keep the
    ''' two in step.
    ''' </summary>
    Private sTablSelectedRowsPaiements(,) As Integer
    ''' <summary>
    ''' Public, so code outside this form can read or set the current row.
    ''' </summary>
    Public NoSeqEnCoursPaiement As Integer
    '---------------------------------------
    'Variables pour le Programme Entretien
    Private NB_SelectedRowsEnCoursProgrammeEntretien As Integer
    Private sTablSelectedRowsProgrammeEntretien(,) As Integer
    Public NoSeqEnCoursProgrammeEntretien As Integer
    '---------------------------------------
    'Variables pour les Pièces
    Private NB_SelectedRowsEnCoursPieces As Integer
    Private sTablSelectedRowsPieces(,) As Integer

    Public NoSeqEnCoursPieces As Integer
    Public piNoSeqEnCoursPieces As Integer
    ''' <summary>
    ''' Holds the Date default, midnight on 1 January of year 1, until it is assigned.
    ''' </summary>
    Public DateDernUtilisationPiece As Date

    '---------------------------------------
    'Variables pour les Relevés d'Odomètre
    Private NB_SelectedRowsEnCoursReleveOdometre As Integer
    Private sTablSelectedRowsReleveOdometre(,) As Integer
    Public NoSeqEnCoursReleveOdometre As Integer
    '---------------------------------------
    'Variables pour les Autres Frais
    Private NB_SelectedRowsEnCoursAutresFrais As Integer
    Private sTablSelectedRowsAutresFrais(,) As Integer
    Public NoSeqEnCoursAutresFrais As Integer
    '---------------------------------------
    'Variables pour les Pneus
    Private NB_SelectedRowsEnCoursPneus As Integer
    Private sTablSelectedRowsPneus(,) As Integer
    Public NoSeqEnCoursPneus As Integer

    '---------------------------------------
    'Variables pour les Accidents 
    Private NB_SelectedRowsEnCoursAccidents As Integer
    Private sTablSelectedRowsAccidents(,) As Integer
    Public NoSeqEnCoursAccidents As Integer
    '---------------------------------------
    'Variables pour les Véhicules Conduits
    Private NB_SelectedRowsEnCoursVehiculesConduits As Integer
    Private sTablSelectedRowsVehiculesConduits(,) As Integer
    Public NoSeqEnCoursVehiculesConduits As Integer
    '---------------------------------------
    'Variables pour les Pleins d'essence
    Private NB_SelectedRowsEnCoursPleinsEssence As Integer
    Private sTablSelectedRowsPleinsEssence(,) As Integer
    Public NoSeqEnCoursPleinsEssence As Integer
    '---------------------------------------
    'Variables pour les Revenus
    Private NB_SelectedRowsEnCoursRevenus As Integer
    Private sTablSelectedRowsRevenus(,) As Integer
    Public NoSeqEnCoursRevenus As Integer
    '---------------------------------------
    'Variables pour les Livraisons
    Private NB_SelectedRowsEnCoursLivraisons As Integer
    Private sTablSelectedRowsLivraisons(,) As Integer
    Public NoSeqEnCoursLivraisons As Integer
    '---------------------------------------
    'Variables pour les Alertes
    Private NB_SelectedRowsEnCoursAlertes As Integer
    Private sTablSelectedRowsAlertes(,) As Integer
    Public NoSeqEnCoursAlertes As Integer
    '---------------------------------------
    'Variables pour la section Entretien
    Private NB_SelectedRowsEnCoursEntretien As Integer
    Private sTablSelectedRowsEntretien(,) As Integer
    Public NoSeqEnCoursEntretien As Integer
    Private NB_SelectedRowsEnCoursDetailEntretien As Integer
    ''' <summary>
    ''' The maintenance section keeps this second count, array and number for detail rows, apart
    ''' from the ones above.
    ''' </summary>
    Private sTablSelectedRowsDetailEntretien(,) As Integer
    Public NoSeqEnCoursDetailEntretien As Integer
    '---------------------------------------
    'Variables pour les Pannes
    Private NB_SelectedRowsEnCoursPannes As Integer
    Private sTablSelectedRowsPannes(,) As Integer
    Public NoSeqEnCoursPannes As Integer
    Private NB_SelectedRowsEnCoursDetailPannes As Integer
    Private sTablSelectedRowsDetailPannes(,) As Integer
    Public NoSeqEnCoursDetailPannes As Integer
    '---------------------------------------
    'Variables pour les WorkOrders
    Private NB_SelectedRowsEnCoursWorkOrders As Integer
    Private sTablSelectedRowsWorkOrders(,) As Integer
    Public NoSeqEnCoursWorkOrders As Integer
    Private NB_SelectedRowsEnCoursDetailWorkOrders As Integer
    Private sTablSelectedRowsDetailWorkOrders(,) As Integer
    Public NoSeqEnCoursDetailWorkOrders As Integer
    '---------------------------------------
    'Variables pour les Fichiers joints aux véhicules
    Private NB_SelectedRowsEnCoursFichiersVehicules As Integer
    Private sTablSelectedRowsFichiersVehicules(,) As Integer
    Public NoSeqEnCoursFichiersVehicules As Integer

    '---------------------------------------
    Private Const NB_ChampsGrid As Integer = 8
    ''' <summary>
    ''' These unsized arrays describe grid columns by name, title, sort field, width (as Double) and
    ''' type, and they go with the constant count of 8.
    ''' </summary>
    Private sChampsGrid() As String
    Private sTitreChampsGrid() As String
    Private sChampsTriGrid() As String
    Private LargeurColGrid() As Double
    Private sTypeChampsGrid() As String

    '-------------------------------------------
    Public Const NB_ChampsFeuille As Integer = 55
    ''' <summary>
    ''' The sheet arrays are public, as is their count of 55, so other code can read the field
    ''' definitions.
    ''' </summary>
    Public sChampsFeuille() As String
    Public sTitreChampsFeuille() As String
    Public sTypeChampsFeuille() As String

    Public Const NB_ChampsRecherche As Integer = 16
    ''' <summary>
    ''' The count of 16 is public while these search arrays are private, so outside code sees only
    ''' the size.
    ''' </summary>
    Private sChampsRecherche() As String
    Private sTitreChampsRecherche() As String
    Private sTypeChampsRecherche() As String
    Private sMemChampsRecherche() As String

    '-------------------------------------------
    Public Const NB_GroupeOptions As Integer = 0
    Private NB_TotalRadioButtonsFeuille As Integer

    ''' <summary>
    ''' In Visual Basic an array's upper bound is inclusive. An array dimensioned with
    ''' NB_GroupeOptions (0) as its upper bound therefore has one slot, at index 0.
    ''' </summary>
    Public sListeRadioButtons(,) As String
    Public sListeGroupeOptions(,) As String

    '-------------------------------------------

    Private NB_SelectedRowsEnCours As Integer
    ''' <summary>
    ''' These have no section suffix, unlike the per-section sets above.
    ''' </summary>
    Private sTablSelectedRows(,) As Integer
    Public NoSeqEnCours As Integer
    Public ActionEnCours As Integer
    Public sTxt_Rech() As String

    ''' <summary>
    ''' A Boolean field starts as False until it is set.
    ''' </summary>
    Public bPremiereOuverture As Boolean
    '--------------------------------------------------------------------------
    Const bVersionLight As Boolean = False
    '--------------------------------------------------------------------------
    Private TablEmpl(,) As String   'Table pour la création d'un employé
    ''' <summary>
    ''' While an OleDbDataReader is open it keeps its connection busy. Another command on that
    ''' connection fails until this reader is closed.
    ''' </summary>
    Private FBReader As OleDbDataReader 'Sert à rechercher des données de la BD

End Class
