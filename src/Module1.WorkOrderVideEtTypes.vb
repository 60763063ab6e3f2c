' Builds and then prints or previews the sheet for a single work order, and declares small shared
' types. PrintEmptyWorkOders binds report labels to column names, nests a vehicle group over a
' work order group, and fills one DataTable from a single query. That query returns one row per
' detail line, with the work order and vehicle columns repeated on each row. The remaining
' declarations are a value/description pair for list display, Win32-style interop structures,
' numeric locale codes and a form context structure.
Option Strict Off
Option Explicit On
Imports DevExpress.Utils
Imports System.Data.OleDb
Imports System.Web.Mail
Imports System.io
Imports DevExpress.XtraCharts
Imports System.Runtime.InteropServices
Partial Module Module1

    ''' <summary>
    ''' NoWO picks the one work order to load, and bShowOnly chooses between previewing the report
    ''' and printing it through a dialog.
    ''' </summary>
    Public Sub PrintEmptyWorkOders(ByVal NoWO As Integer, ByVal bShowOnly As Boolean, _
        Optional ByVal bAffPreviewFeuilleSeulement As Boolean = False)

        ' Each group field and binding refers to a column alias produced by the query below, so a
        ' renamed alias there must be renamed here too.
        Dim lgpUsagers As New DevExpress.XtraReports.UI.GroupField, _
        lgpEnt As New DevExpress.XtraReports.UI.GroupField, xrWOARemplir As New VehicleFleetManager.xrWOARemplir, _
        lsSQL As String, sTitre As String, sOrderBy As String, dtWO As New DataTable, sInfoFact As String = ""

        Dim lsTempInfoFact As String = ""
        Dim lsTempMarFact As String = ""

        ' The same title is placed in lblHeader here and again after the work order bindings are
        ' set up.
        sTitre = RetUneValeurDBase("RCCIENAME", "ReglesCompil", "", "String", False)

        ' The Vehicule column is one concatenated string, so the group key is something like "12 -
        ' Ford/F150/2015/ABC123" and not a vehicle id.
        lgpUsagers.FieldName = "Vehicule"
        xrWOARemplir.lblGroupe.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() _
                    {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Vehicule")})
        xrWOARemplir.lblAffNomGroupe.Text = MLString.ml_string(1691, "Véhicule :")
        xrWOARemplir.lblHeader.Text = sTitre
        xrWOARemplir.lblDemandeParENT.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() _
            {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "DemandePar")})
        xrWOARemplir.lblEntrepriseENT.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() _
            {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Entreprise")})
        xrWOARemplir.lblTechnicienENT.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() _
            {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Technicien")})

        xrWOARemplir.lblAffEntreprise.Text = MLString.ml_string(1584, "Entreprise en charge :")
        xrWOARemplir.lblAffTechnicien.Text = MLString.ml_string(1583, "Technicien en charge :")

        ' The vehicle group sits outside the work order group. Because the query is filtered to
        ' one woNoSeq, there is at most one group of each kind.
        xrWOARemplir.GroupHeaderVE.GroupFields.Add(lgpUsagers)

        'Ajout du header de la fiche par WO.

        lgpEnt.FieldName = "woNoSeq"
        xrWOARemplir.GroupHeaderENT.GroupFields.Add(lgpEnt)

        xrWOARemplir.lblDateENT.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() _
            {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "woDateDemande")})
        ' "{0:d}" renders the due date in the current culture's short date pattern, with no time
        ' part.
        xrWOARemplir.lblDateENT.DataBindings(0).FormatString = "{0:d}"

        xrWOARemplir.lblDateDueENT.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() _
            {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "woDateDue")})
        xrWOARemplir.lblDateDueENT.DataBindings(0).FormatString = "{0:d}"

        xrWOARemplir.lblDescriptionENT.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() _
            {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "woDescription")})
        xrWOARemplir.lblRefENT.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() _
            {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "woNoReference")})
        xrWOARemplir.lblEtatENT.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() _
            {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Etat")})

        xrWOARemplir.lblOdometreENT.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() _
            {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "woOdometre")})
        ' "{0:n0}" rounds to a whole number with group separators, so an odometer of 123456.7
        ' shows as "123,457" under en-US.
        xrWOARemplir.lblOdometreENT.DataBindings(0).FormatString = "{0:n0}"
        'Ajout du Header principal des WO (Nom et Addresse du client et logo).
        xrWOARemplir.lblHeader.Text = sTitre


        dtWO = New Data.DataTable

        sOrderBy = " woDateDue DESC"
        ' Sorting by the same expression used for the Vehicule alias keeps each vehicle's rows
        ' together, with later due dates first inside a vehicle.
        sOrderBy = "(veNumero2 || ' - ' || veFabricant || '/' || veModele || '/' || veAnneeFabrication || '/' || veImmatriculation), woDateDue DESC"

        ' State labels have their single quotes doubled so they embed safely as SQL literals. A
        ' requester, technician or supplier id of 0 shows as 'N/D'. The LEFT JOIN keeps only
        ' detail lines with deLieAUnWorkOrder = 1, and a work order with no such lines still
        ' returns one row whose detail columns are null. CoutEnt sums every DetailEntretiens line
        ' for the order whatever its deLieAUnWorkOrder value, while CoutTot is per line, for
        ' example 3 x 12.50 = 37.50. DescrFrais shows the part for types 1 and 4, the technician
        ' for type 2, and otherwise the free text.
        FillDataGrid(dtWO, "SELECT woDescription, woDateDue, (CASE woEtat WHEN 1 THEN '" & Replace(gsEn_Attente, "'", "''") & "' WHEN 2 THEN '" & Replace(gsEn_Cours, "'", "''") & "' WHEN 3 THEN '" & Replace(gsFerme, "'", "''") & "' END) AS Etat, (CASE WHEN woDemandePar = 0 THEN 'N/D' ELSE CondDemandePar.coNumero || ' - ' || UPPER(CondDemandePar.coNom) || ', ' || CondDemandePar.coPrenom END) AS DemandePar, (veNumero2 || ' - ' || veFabricant || '/' || veModele || '/' || veAnneeFabrication || '/' || veImmatriculation) AS Vehicule, veNoSeq, woDateDemande, (CASE WHEN woNoTechnicien = 0 THEN 'N/D' ELSE CondEnt.coNumero || ' - ' || UPPER(CondEnt.coNom) || ', ' || CondEnt.coPrenom END) AS Technicien, (CASE WHEN woNoFournisseur = 0 THEN 'N/D' ELSE foNom END) AS Entreprise, (SELECT SUM(deCoutUn * deQte) FROM DetailEntretiens WHERE deNoEntretien = woNoSeq) AS CoutEnt, woNoReference, woOdometre,woNote, woNoSeq, " & MLString.ml_string(2405, "deTypeFrais, (CASE WHEN deTypeFrais = 1 THEN 'Pièce' WHEN deTypeFrais = 2 THEN 'Main d''oeuvre' WHEN deTypeFrais = 3 THEN 'Autres' WHEN deTypeFrais = 4 THEN 'Matériel' END) AS TypeFrais, ") & " (CASE WHEN deTypeFrais = 1 THEN PINUMERO || ' - ' || piDescription WHEN deTypeFrais = 4 THEN PINUMERO || ' - ' || piDescription WHEN deTypeFrais = 2 THEN CondDescrFrais.coNumero || ' - ' || UPPER(CondDescrFrais.coNom) || ', ' || CondDescrFrais.coPrenom ELSE deDescrAutres END) AS DescrFrais, deQte, deCoutUn, (deQte * deCoutUn) AS CoutTot, deNoSeq FROM WorkOrders JOIN Vehicules ON veNoSeq = woNoVehicule LEFT JOIN Conducteurs AS CondEnt ON CondEnt.coNoSeq = woNoTechnicien LEFT JOIN Fournisseurs ON foNoSeq = woNoFournisseur LEFT JOIN DetailEntretiens ON deNoEntretien = woNoSeq AND deLieAUnWorkOrder = 1 LEFT JOIN Conducteurs AS CondDescrFrais ON CondDescrFrais.coNoSeq = DENOTECHNICIEN LEFT JOIN Conducteurs AS CondDemandePar ON CondDemandePar.coNoSeq = woDemandePar LEFT JOIN Pieces ON deNoPiece = piNoSeq WHERE woNoSeq = " & NoWO.ToString & " ORDER BY " & sOrderBy)

        xrWOARemplir.DataSource = dtWO
        ' False opens the print dialog first, and True only shows the on-screen preview.
        If bShowOnly = False Then
            xrWOARemplir.PrintDialog()
        Else
            xrWOARemplir.ShowPreview()
        End If

    End Sub

    ''' <summary>
    ''' Pairs a stored key with display text. List controls call ToString, so they show Description
    ''' while Value carries the key.
    ''' </summary>
    Public Class ValueDescriptionPair
        Public Value As Object
        Public Description As String

        Public Sub New(ByVal NewValue As Object, ByVal NewDescription As String)
            Value = NewValue
            Description = NewDescription
        End Sub

        Public Overrides Function ToString() As String
            Return Description
        End Function
    End Class

    ''' <summary>
    ''' Sequential layout keeps the fields in their declared order when marshaled. Reordering them
    ''' or changing their types would break the native layout, and TRUSTEE is embedded inline as the
    ''' last member.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Auto)> _
    Public Structure EXPLICIT_ACCESS
        Public grfAccessPermissions As Integer
        Public grfAccessMode As Integer
        Public grfInheritance As Integer
        Public Trustee As Module1.TRUSTEE
    End Structure

    ''' <summary>
    ''' Each member is a numeric code whose value carries its meaning, so values must not be
    ''' renumbered. Most run consecutively from 1 to 79, and a few are hex values from &amp;H1001
    ''' upward.
    ''' </summary>
    Public Enum GetLocaleInfoFlags As Integer
        LOCALE_ILANGUAGE = 1
        LOCALE_SLANGUAGE = 2
        LOCALE_SENGLANGUAGE = &H1001
        LOCALE_SABBREVLANGNAME = 3
        LOCALE_SNATIVELANGNAME = 4
        LOCALE_ICOUNTRY = 5
        LOCALE_SCOUNTRY = 6
        LOCALE_SENGCOUNTRY = &H1002
        LOCALE_SABBREVCTRYNAME = 7
        LOCALE_SNATIVECTRYNAME = 8
        LOCALE_IDEFAULTLANGUAGE = 9
        LOCALE_IDEFAULTCOUNTRY = 10
        LOCALE_IDEFAULTCODEPAGE = 11
        LOCALE_SLIST = 12
        LOCALE_IMEASURE = 13
        LOCALE_SDECIMAL = 14
        LOCALE_STHOUSAND = 15
        LOCALE_SGROUPING = 16
        LOCALE_IDIGITS = 17
        LOCALE_ILZERO = 18
        LOCALE_SNATIVEDIGITS = 19
        LOCALE_SCURRENCY = 20
        LOCALE_SINTLSYMBOL = 21
        LOCALE_SMONDECIMALSEP = 22
        LOCALE_SMONTHOUSANDSEP = 23
        LOCALE_SMONGROUPING = 24
        LOCALE_ICURRDIGITS = 25
        LOCALE_IINTLCURRDIGITS = 26
        LOCALE_ICURRENCY = 27
        LOCALE_INEGCURR = 28
        LOCALE_SDATE = 29
        LOCALE_STIME = 30
        LOCALE_SSHORTDATE = 31
        LOCALE_SLONGDATE = 32
        LOCALE_STIMEFORMAT = &H1003
        LOCALE_IDATE = 33
        LOCALE_ILDATE = 34
        LOCALE_ITIME = 35
        LOCALE_ICENTURY = 36
        LOCALE_ITLZERO = 37
        LOCALE_IDAYLZERO = 38
        LOCALE_IMONLZERO = 39
        LOCALE_S1159 = 40
        LOCALE_S2359 = 41
        LOCALE_SDAYNAME1 = 42
        LOCALE_SDAYNAME2 = 43
        LOCALE_SDAYNAME3 = 44
        LOCALE_SDAYNAME4 = 45
        LOCALE_SDAYNAME5 = 46
        LOCALE_SDAYNAME6 = 47
        LOCALE_SDAYNAME7 = 48
        LOCALE_SABBREVDAYNAME1 = 49
        LOCALE_SABBREVDAYNAME2 = 50
        LOCALE_SABBREVDAYNAME3 = 51
        LOCALE_SABBREVDAYNAME4 = 52
        LOCALE_SABBREVDAYNAME5 = 53
        LOCALE_SABBREVDAYNAME6 = 54
        LOCALE_SABBREVDAYNAME7 = 55
        LOCALE_SMONTHNAME1 = 56
        LOCALE_SMONTHNAME2 = 57
        LOCALE_SMONTHNAME3 = 58
        LOCALE_SMONTHNAME4 = 59
        LOCALE_SMONTHNAME5 = 60
        LOCALE_SMONTHNAME6 = 61
        LOCALE_SMONTHNAME7 = 62
        LOCALE_SMONTHNAME8 = 63
        LOCALE_SMONTHNAME9 = 64
        LOCALE_SMONTHNAME10 = 65
        LOCALE_SMONTHNAME11 = 66
        LOCALE_SMONTHNAME12 = 67
        LOCALE_SABBREVMONTHNAME1 = 68
        LOCALE_SABBREVMONTHNAME2 = 69
        LOCALE_SABBREVMONTHNAME3 = 70
        LOCALE_SABBREVMONTHNAME4 = 71
        LOCALE_SABBREVMONTHNAME5 = 72
        LOCALE_SABBREVMONTHNAME6 = 73
        LOCALE_SABBREVMONTHNAME7 = 74
        LOCALE_SABBREVMONTHNAME8 = 75
        LOCALE_SABBREVMONTHNAME9 = 76
        LOCALE_SABBREVMONTHNAME10 = 77
        LOCALE_SABBREVMONTHNAME11 = 78
        LOCALE_SABBREVMONTHNAME12 = 79
        LOCALE_SABBREVMONTHNAME13 = &H100F
    End Enum

    ''' <summary>
    ''' Carries a list form, the sequence number of the current record and an integer action code
    ''' together as one value.
    ''' </summary>
    Public Structure ParamAjoutModif
        Public FeuilleLst As System.Windows.Forms.Form
        Public NoSeqEnCours As Long
        Public ActionEnCours As Integer
    End Structure

    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Auto)> _
    Public Structure TRUSTEE
        Public pMultipleTrustee As IntPtr
        Public MultipleTrusteeOperation As Integer
        Public TrusteeForm As Integer
        Public TrusteeType As Integer
        Public ptstrName As String
    End Structure

    ''' <summary>
    ''' VB structures default to sequential layout, and the MarshalAs attribute makes sv100_name a
    ''' pointer to a wide, null-terminated string when marshaled.
    ''' </summary>
    Public Structure _SERVER_INFO_100
        Friend sv100_platform_id As Integer
        <MarshalAs(UnmanagedType.LPWStr)> _
        Friend sv100_name As String
    End Structure
End Module
