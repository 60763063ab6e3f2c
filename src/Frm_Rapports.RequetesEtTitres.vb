' Holds the shared state of the report form: SQL fragment strings for each record category, the
' vehicle FROM clause with its lookup joins, the base table and key column, a list of combo boxes,
' and the translated report titles. Every field gets its value as the form instance is built. The
' constructor builds the designer controls, and Dispose releases the designer's component
' container before the base form's cleanup.
Imports DevExpress.XtraReports.UI

Imports System.Data.SqlClient

Imports System.Data.OleDb

Partial Public Class Frm_Rapports
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each query fragment starts as an empty string rather than Nothing, so an unset filter or
    ''' period is the empty string.
    ''' </summary>
    Public sReqVehicules As String = ""
    Public sReqPE As String = ""
    Public sReqPA As String = ""
    Public sReqENT As String = ""
    Public sReqAF As String = ""
    Public sReqPAN As String = ""
    Public sReqPV As String = ""
    ''' <summary>
    ''' These two are private, unlike the public per-category period fragments below.
    ''' </summary>
    Private sTexteReqPeriode As String = ""
    Private sReqPeriode As String = ""
    Public sReqPeriodePE As String = ""
    Public sReqPeriodePV As String = ""
    Public sReqPeriodeAF As String = ""
    Public sReqPeriodeENT As String = ""
    Public sReqPeriodePA As String = ""
    Public sReqPeriodePAN As String = ""
    Public sReqPeriodeRV As String = ""

    Public sReqItem As String = ""
    Private sTexteReqItem As String = ""

    ''' <summary>
    ''' Starts False when the form is constructed.
    ''' </summary>
    Private bFormLoadFini As Boolean = False

    ''' <summary>
    ''' The count starts at 3 while the list starts empty, so the two values are not tied together
    ''' at construction.
    ''' </summary>
    Public NB_ComboBox As Integer = 3
    Public ComboBoxes As New List(Of ComboBox)

    ''' <summary>
    ''' Every join is a LEFT JOIN, so a vehicle with no matching fuel, type, department, odometer
    ''' unit, supplier, group or driver row is still returned, with nulls in that table's columns.
    ''' Each string piece ends with a space, so the joined clauses stay separated when concatenated.
    ''' </summary>
    Public sTable As String = "Vehicules LEFT JOIN SF_Carburant ON veNoSF_Carburant = scaNoSeq LEFT JOIN SF_TypeVehicule ON veNoSF_TypeVehicule = stvNoSeq " & _
            "LEFT JOIN SF_Departement ON veNoSF_Departement = sdeNoSeq LEFT JOIN SF_LectureOdometreEn ON veLectureOdometreEn = sloNoSeq LEFT JOIN Fournisseurs ON veNoFournisseur = foNoSeq " & _
            "LEFT JOIN GroupeVehicules ON gvNoSeq = veNoGroupeVehicules LEFT JOIN Conducteurs ON coNoSeq = veNoConducteurs"
    ''' <summary>
    ''' The bare table name, with none of the joins that sTable adds.
    ''' </summary>
    Public sTableSeule As String = "Vehicules"
    ''' <summary>
    ''' Name of the Vehicules key column.
    ''' </summary>
    Public sChampsRef As String = "veNoSeq"
    ''' <summary>
    ''' Empty by default, meaning no GROUP BY clause.
    ''' </summary>
    Public sClauseGroupBy As String = ""


#Region "Variables globales de formes"


    ''' <summary>
    ''' Field initializers run before the constructor body, so every title is fetched from
    ''' MLString.ml_string, with its numeric key and French text, before InitializeComponent runs.
    ''' </summary>
    Private sTitreRappDepenses_GroupeVehicule As String = MLString.ml_string(1935, "Dépenses (groupé par véhicule)")
    Private sTitreRappDepenses_GroupeTypeDepense As String = MLString.ml_string(1936, "Dépenses (groupé par type de dépense)")
    Private sTitreRappDepenses_GroupeDepartement As String = MLString.ml_string(1937, "Dépenses (groupé par département)")
    Private sTitreRappDepenses_GroupeGroupe As String = MLString.ml_string(1938, "Dépenses (groupé par groupe)")

    Private sTitreRappPE_GroupeVehicule As String = MLString.ml_string(3024, "Pleins d'essence (groupé par véhicule)")
    Private sTitreRappPE_GroupeGroupe As String = MLString.ml_string(3023, "Pleins d'essence (groupé par groupe)")
    Private sTitreRappPE_GroupeConducteur As String = MLString.ml_string(3025, "Pleins d'essence (groupé par conducteur)")
    Private sTitreRappPE_GroupeNoRef As String = MLString.ml_string(1942, "Pleins d'essence (groupé par # de référence)")
    Private sTitreRappPE_NonGroupe As String = MLString.ml_string(1940, "Pleins d'essence (non groupé)")

    Private sTitreRappENTEff_DetailEtGroupeVehicule As String = MLString.ml_string(1941, "Entretiens effectués (détaillés et groupé par véhicule)")
    Private sTitreRappENTEff_DetailEtGroupeEntreprise As String = MLString.ml_string(3026, "Entretiens effectués (détaillés et groupé par entreprise en charge)")
    Private sTitreRappENTEff_DetailEtGroupeTechnicien As String = MLString.ml_string(1943, "Entretiens effectués (détaillés et groupé par technicien en charge)")

    Private sTitreRappProgENT_TousEtGroupeVehicule As String = MLString.ml_string(1944, "Programme d'entretien (tous les entretiens, groupé par véhicule)")
    Private sTitreRappProgENT_DuSeulEtGroupeVehicule As String = MLString.ml_string(1945, "Programme d'entretien (entretiens dù seul., groupé par véhicule)")

    Private sTitreRappListePiece_GroupeVehicule As String = MLString.ml_string(1946, "Liste de pièces utilisées (groupé par véhicule)")
    Private sTitreRappListePiece_GroupeFournisseur As String = MLString.ml_string(2691, "Liste de pièces utilisées (groupé par fournisseur)")

    Private sTitreRappDerniereLectureODO As String = MLString.ml_string(1947, "Dernière lecture d'odomètre")

    Private sTitreRappConducteurs As String = MLString.ml_string(937, "Conducteurs")
    Private sTitreRappAccidents_GroupeConducteur As String = MLString.ml_string(1912, "Accidents (groupé par conducteurs)")
    Private sTitreRappAccidents_GroupeVehicule As String = MLString.ml_string(1913, "Accidents (groupé par véhicules)")
    Private sTitreRappAccidents_GroupeGroupe As String = MLString.ml_string(3027, "Accidents (groupé par groupe)")

    Private sTitreRappListeVehicule_GroupeDepartement As String = MLString.ml_string(1949, "Liste des véhicules (groupé par département)")
    Private sTitreRappListeVehicule_GroupeGroupe As String = MLString.ml_string(1950, "Liste des véhicules (groupé par groupe)")
    Private sTitreRappListeVehicule_NonGroupe As String = MLString.ml_string(1951, "Liste des véhicules (non groupé)")

    Private sTitreRappFicheDetailVehicule_GroupeDepartement As String = MLString.ml_string(1952, "Fiche détaillée véhicule (groupé par département)")
    Private sTitreRappFicheDetailVehicule_GroupeGroupe As String = MLString.ml_string(1953, "Fiche détaillée véhicule (groupé par groupe)")
    Private sTitreRappFicheDetailVehicule_NonGroupe As String = MLString.ml_string(2690, "Fiche détaillée véhicule (non groupé)")

    Private sTitreRappRevenu_GroupeVehicule As String = MLString.ml_string(2637, "Revenus (groupé par véhicule)")
    Private sTitreRappRevenu_GroupeClient As String = MLString.ml_string(2695, "Revenus (groupé par client)")

    Private sTitreRappComparatifRevenuDep As String = MLString.ml_string(2638, "Comparatif revenus/dépenses")


#End Region

    ''' <summary>
    ''' A single OleDbCommand is created for each form instance.
    ''' </summary>
    Private FbComm As New OleDbCommand

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The Try/Finally makes MyBase.Dispose run even if disposing the components throws. The
    ''' container is released only when disposing is True and it exists.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
