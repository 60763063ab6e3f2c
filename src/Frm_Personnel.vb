' Declares the state of the personnel form as one part of a partial class. It holds
' designer-generated label and group-box fields, and for several tabs a row-selection counter and
' selection array. It also holds field-configuration arrays for the grid, the sheet and the
' search, radio-button lists, the current sequence number and the action mode. No logic is here:
' every field starts at its type default, so arrays are Nothing and counters are zero until other
' code of the class sets them. Importing MsgBoxResult brings its members such as Yes and No into
' unqualified scope.
Imports Microsoft.VisualBasic.MsgBoxResult
Imports DevExpress.XtraReports
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_Personnel
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets this class attach handlers with Handles clauses. Assigning a new control to
    ''' one of these fields detaches the handlers from the old control and attaches them to the new
    ''' one. The order of these declarations has no effect on layout or on which container holds a
    ''' control.
    ''' </summary>
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Feuille42 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Feuille34 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    ''' <summary>
    ''' Within each set of labels next to a GroupBoxUDF field, the Lbl_Feuille numbers step by 8,
    ''' for example 49, 41 and 33 beside GroupBoxUDF7.
    ''' </summary>
    Friend WithEvents GroupBoxUDF7 As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Feuille49 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Feuille41 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Feuille33 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxUDF6 As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Feuille48 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Feuille40 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Feuille32 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxUDF5 As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Feuille47 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Feuille39 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Feuille31 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxUDF4 As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Feuille46 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Feuille38 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Feuille30 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxUDF3 As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Feuille45 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Feuille37 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Feuille29 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxUDF2 As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Feuille44 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Feuille36 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Feuille28 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxUDF1 As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Feuille43 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Feuille35 As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Feuille27 As System.Windows.Forms.Label
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox

    ''' <summary>
    ''' Private Integer that reads as 0 until assigned.
    ''' </summary>
    Private iPerSelectionnee As Integer

#Region "Variables pour l'onglet Accidents"

    Private NB_SelectedRowsEnCoursAccidents As Integer
    ''' <summary>
    ''' Two-dimensional and declared without bounds, so it is Nothing until ReDim sizes it. ReDim
    ''' Preserve can only resize the last dimension, so growing the first one would need a new
    ''' array.
    ''' </summary>
    Private sTablSelectedRowsAccidents(,) As Integer
    ''' <summary>
    ''' Public, so code outside the form can read or set the accidents-tab sequence number directly.
    ''' </summary>
    Public NoSeqEnCoursAccidents As Integer

#End Region

#Region "Variables pour l'onglet VehiculesConduits"

    ''' <summary>
    ''' Same counter, selection-array and sequence-number trio as the accidents tab, kept separate
    ''' so a selection on one tab does not overwrite another's.
    ''' </summary>
    Private NB_SelectedRowsEnCoursVehiculesConduits As Integer
    Private sTablSelectedRowsVehiculesConduits(,) As Integer
    Public NoSeqEnCoursVehiculesConduits As Integer

#End Region

#Region "Variables pour le Grid"

    ''' <summary>
    ''' Private constant, so only this class can read the grid field count of 7.
    ''' </summary>
    Private Const NB_ChampsGrid As Integer = 7
    ''' <summary>
    ''' The grid arrays have no bounds here and stay Nothing until sized; LargeurColGrid holds
    ''' Double widths while the others hold strings.
    ''' </summary>
    Private sChampsGrid() As String
    Private sTitreChampsGrid() As String
    Private sChampsTriGrid() As String
    Private LargeurColGrid() As Double
    Private sTypeChampsGrid() As String

#End Region

#Region "Variables pour la Fiche"
    ''' <summary>
    ''' Constants are implicitly Shared, so other code reads this as Frm_Personnel.NB_ChampsFeuille
    ''' without an instance, and its value is compiled into any caller that uses it.
    ''' </summary>
    Public Const NB_ChampsFeuille As Integer = 51
    Public sChampsFeuille() As String
    Public sTitreChampsFeuille() As String
    Public sTypeChampsFeuille() As String

#End Region

#Region "Variables pour la Recherche"

    ''' <summary>
    ''' Public like the sheet count, but the search arrays below are Private, so outside code can
    ''' read the count without reaching the arrays.
    ''' </summary>
    Public Const NB_ChampsRecherche As Integer = 6

    Private sChampsRecherche() As String
    Private sTitreChampsRecherche() As String
    Private sTypeChampsRecherche() As String
    Private sMemChampsRecherche() As String
#End Region

#Region "Variables pour les Listes de Pictures"

    Public Const NB_GroupeOptions As Integer = 0

    ''' <summary>
    ''' Not a constant, unlike NB_GroupeOptions; it starts at 0 and only changes when assigned at
    ''' run time.
    ''' </summary>
    Private NB_TotalRadioButtonsFeuille As Integer

    ''' <summary>
    ''' Public two-dimensional String arrays that are Nothing until sized, so indexing them first
    ''' throws a NullReferenceException.
    ''' </summary>
    Public sListeRadioButtons(,) As String
    Public sListeGroupeOptions(,) As String

#End Region

#Region "Variables pour les Requetes"

#End Region

#Region "Variables pour l'onglet Contraventions (ex-Maintenance 2)"
    ''' <summary>
    ''' Unlike the other tabs, this pair has no matching public sequence-number field.
    ''' </summary>
    Private NB_SelectedRowsEnCours As Integer
    Private sTablSelectedRows(,) As Integer
#End Region

#Region "Variables pour l'onglet FichiersConducteurs"

    Private NB_SelectedRowsEnCoursFichiersConducteurs As Integer
    Private sTablSelectedRowsFichiersConducteurs(,) As Integer
    Public NoSeqEnCoursFichiersConducteurs As Integer

#End Region

#Region "Declarations generales"
    'Variables Générales:--------------------------------------------------------------------------------------
    Public NoSeqEnCours As Integer 'Numéro de la séquence en cours dans le grid (celui qui est en couleur).
    ''' <summary>
    ''' As an Integer field it starts at 0, so before any assignment the form reads as being in the
    ''' search mode listed in the comment.
    ''' </summary>
    Public ActionEnCours As Integer 'Action en cours sur la feuille (0 = Recherche, 1 = Ajout, 2 = Modification, 3 = Lecture)
    '----------------------------------------------------------------------------------------------------------
#End Region

#Region "Tableaux des labels et pictures"

    'Variables pour les Champs de la Recherche
    Public sTxt_Rech() As String
    'Lecture des données dans la base:-------------------------------------------------------------------------
    Private FBReader As System.Data.OleDb.OleDbDataReader  'Reader de la DB
    '----------------------------------------------------------------------------------------------------------

#End Region

End Class
