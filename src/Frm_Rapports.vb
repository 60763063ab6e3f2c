' Declares the state of a designer-marked Windows Forms report window: numeric codes that name
' each report and its grouping, counts and arrays that describe grid columns, entry fields and
' search fields, selected-row tracking, and an OLE DB reader. Only declarations appear here. Each
' array stays Nothing until it is dimensioned.
Imports System.Data.Odbc
Imports Microsoft.Win32
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraCharts
Imports DevExpress.XtraCharts.Printing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_Rapports
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    Friend WithEvents RadBtnPerAnneeCKG As System.Windows.Forms.RadioButton

#Region "Enumération des requêtes possibles"

    ''' <summary>
    ''' Each report selector pairs a report family with a grouping. For example, 4 to 8 share the
    ''' iRappPE prefix and differ only in how rows are grouped. The values skip 14 and 15, so a
    ''' lookup indexed by these codes must allow for gaps.
    ''' </summary>
    Public Const iRappDepenses_GroupeVehicule = 0
    Public Const iRappDepenses_GroupeTypeDepense = 1
    Public Const iRappDepenses_GroupeDepartement = 2
    Public Const iRappDepenses_GroupeGroupe = 3
    Public Const iRappPE_GroupeVehicule = 4
    Public Const iRappPE_GroupeGroupe = 5
    Public Const iRappPE_GroupeConducteur = 6
    Public Const iRappPE_GroupeNoRef = 7
    Public Const iRappPE_NonGroupe = 8
    Public Const iRappENTEff_DetailEtGroupeVehicule = 9
    Public Const iRappENTEff_DetailEtGroupeEntreprise = 10
    Public Const iRappENTEff_DetailEtGroupeTechnicien = 11
    Public Const iRappProgENT_TousEtGroupeVehicule = 12
    Public Const iRappProgENT_DuSeulEtGroupeVehicule = 13
    Public Const iRappDerniereLectureODO = 16
    Public Const iRappConducteurs = 17
    Public Const iRappAccidents_GroupeConducteur = 18
    Public Const iRappAccidents_GroupeVehicule = 19
    Public Const iRappAccidents_GroupeGroupe = 20
    Public Const iRappListeVehicule_GroupeDepartement = 21
    Public Const iRappListeVehicule_GroupeGroupe = 22
    Public Const iRappListeVehicule_NonGroupe = 23
    Public Const iRappFicheDetailVehicule_GroupeDepartement = 24
    Public Const iRappFicheDetailVehicule_GroupeGroupe = 25
    Public Const iRappFicheDetailVehicule_NonGroupe = 26
    Public Const iRappRevenu_GroupeVehicule = 27
    Public Const iRappRevenu_GroupeClient = 28
    Public Const iRappComparatifRevenuDep = 29

#End Region

    Private NB_RO As Int32
    Private CntRO As Int32
    public lNoVehicule As Int32
    Public pNoSeqAPointer As Integer
    Private iPerSelectionnee As Integer


#Region "Initialisation des variable de gestion de la feuille"
    Public sTableComboBox(,) As String
    Public sChampsComboBox(,) As String
    Private Ctl As System.Windows.Forms.Control
    Private ComboBox As ComboBox
#End Region


#Region "Initialisation des variable de la grille - NB_ChampsGrid = Nb de champs dans la grille"
    ''' <summary>
    ''' The count for each region sets how many fields that region describes: 7 grid columns, 50
    ''' entry fields and 12 search fields.
    ''' </summary>
    Private Const NB_ChampsGrid As Integer = 7
    Private sChampsGrid() As String
    Private sTitreChampsGrid() As String
    Private sChampsTriGrid() As String
    Private LargeurColGrid() As Double
    Private sTypeChampsGrid() As String
#End Region

#Region "Initialisation des variable de la Feuille de saisie - NB_ChampsFeuille = Nb de champs dans Feuille"
    Public Const NB_ChampsFeuille As Integer = 50
    Public sChampsFeuille() As String
    Public sTitreChampsFeuille() As String
    Public sTypeChampsFeuille() As String
#End Region

#Region "Initialisation des variable de la Zone de recherche - NB_ChampsRecherche = Nb de champs dans Recherche"
    Public Const NB_ChampsRecherche As Integer = 12
    Private sChampsRecherche() As String
    Private sTitreChampsRecherche() As String
    Private sTypeChampsRecherche() As String
    Private sMemChampsRecherche() As String

#End Region

#Region "Initialisation des variable de la Feuille de saisie - NB_GroupeOptions = Nb de Champs dans Feuille de type Option"
    ''' <summary>
    ''' With NB_GroupeOptions at 0, a loop written For i = 1 To NB_GroupeOptions runs zero times,
    ''' while one starting at 0 runs once.
    ''' </summary>
    Public Const NB_GroupeOptions As Integer = 0
    Private NB_TotalRadioButtonsFeuille As Integer
    Public sListeRadioButtons(,) As String
    Public sListeGroupeOptions(,) As String
#End Region

#Region "Variables de fonctionnement"
    Private NB_SelectedRowsEnCours As Integer
    Private sTablSelectedRows(,) As Integer
    ''' <summary>
    ''' One declaration with a single As clause makes both NoSeqEnCours and ActionEnCours Integer,
    ''' and both start at 0.
    ''' </summary>
    Public NoSeqEnCours, ActionEnCours As Integer
    Public sTxt_Rech() As String
#End Region

    ''' <summary>
    ''' Starts False, as every Boolean field does, until the form sets it.
    ''' </summary>
    Public bPremiereOuverture As Boolean

    ''' <summary>
    ''' Being a Const, this value can only change by recompiling, and any If that tests it is fixed
    ''' at compile time.
    ''' </summary>
    Const bVersionLight As Boolean = False

#Region "Gestion des employés"
    Private TablEmpl(,) As String 'Tableau des employés labourant sur le véhicule
    ''' <summary>
    ''' Held as a field, the reader outlives the method that opens it, so it must be closed
    ''' explicitly before its connection is reused.
    ''' </summary>
    Private FBReader As OleDbDataReader
#End Region

End Class
