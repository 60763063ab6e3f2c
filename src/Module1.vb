' Declares the application's process-wide state: startup settings, layout values for many grids
' and windows, current selections and add-or-modify markers, shared OLE DB connections, and Win32
' entry points for shell launch, key polling, locale lookup, file ACLs and server enumeration.
' Nearly every member is Public. That means one copy exists per process, and any form reads or
' writes it directly, with no locking or change notice. Value fields hold their type default (0,
' False, Nothing) until some routine assigns them. The file-ACL functions work as a chain:
' GetNamedSecurityInfo, BuildExplicitAccessWithName, SetEntriesInAcl, then SetNamedSecurityInfo.
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports System.Reflection
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

Imports DevExpress.XtraReports.UI
Imports System.DirectoryServices
Imports System.Web
Imports DevExpress.Utils

Partial Module Module1

    ' Déclarations générales
    Public gNoGroupeSelFrm_Main As Integer
    ''' <summary>
    ''' Eight String slots with the _CON suffix, numbered 1 to 8 and declared one by one rather than
    ''' as an array. Code that handles all of them has to name each field.
    ''' </summary>
    Public glblUDF1_CON As String
    Public glblUDF2_CON As String
    Public glblUDF3_CON As String
    Public glblUDF4_CON As String
    Public glblUDF5_CON As String
    Public glblUDF6_CON As String
    Public glblUDF7_CON As String
    Public glblUDF8_CON As String

    ''' <summary>
    ''' This is a separate OleDbConnection field from FbConnResRetUneValDBase further down. The two
    ''' names differ only in their prefix, so check which one a routine opens or closes before
    ''' changing either.
    ''' </summary>
    Public SQLConnResRetUneValDBase As System.Data.OleDb.OleDbConnection


    ''' <summary>
    ''' Compile-time constant. Changing it needs a rebuild, and any loop or array sized from it
    ''' changes with it.
    ''' </summary>
    Public Const NBColFrm_Clients As Integer = 3
    Public bSelectedText As Boolean
    ''' <summary>
    ''' String fields such as these are Nothing until first assigned. Calling a String instance
    ''' method on one before that raises NullReferenceException.
    ''' </summary>
    Public gReponseInputBoxSpecial As String
    Public gsQueryEnCours As String

    Public sVersionEnCours As String
    Public sOSEnCours As String

    Public MinutesTimerTransactionsLocation As Integer

    Public gsLabelUserFieldVE1 As String
    Public gsLabelUserFieldVE2 As String

    Public gsUniteVol As String
    Public gsUniteVolNom As String

    Public gNbreJourParDefautAvantRappel As Integer

    Public gbTrierVENumeriquement As Boolean


    ''' <summary>
    ''' Two tax rates as Double, with their labels and an Integer mode. The gFA...EnCours trio near
    ''' the end uses the same three value types as separate fields, so writing one set leaves the
    ''' other unchanged.
    ''' </summary>
    Public gTaxe1 As Double
    Public gTaxe2 As Double
    Public gLabelTaxe1 As String
    Public gLabelTaxe2 As String
    Public gModeCalculTaxe As Integer

    Public gLabelEtatFacture1 As String
    Public gLabelEtatFacture2 As String
    Public gLabelEtatFacture3 As String
    Public gLabelEtatFacture4 As String
    Public gLabelEtatFacture5 As String


    Public sChampsCoutEnreg As String
    Public sChampsCoutEnreg2 As String
    Public sChampsProjet As String
    Public sChampsProjet2 As String
    Public sChampsProjet3 As String

    Public sSeparateurMillier As String
    Public sSymboleMonetaire As String
    ''' <summary>
    ''' This Short is independent of sSymboleMonetaire; nothing in this module ties them together.
    ''' Whoever sets the symbol must also set this length, e.g. a one-character symbol gives 1.
    ''' </summary>
    Public lenSymboleMonetaire As Short

    Public VersionEssaiXJrs As String
    Public Version_Pro_Home As String
    Public Version_ProEdition_HomeEdition As String

    ''' <summary>
    ''' Compile-time constant String, fixed in every use at build time.
    ''' </summary>
    Public Const sAppTitle As String = "Vehicle Fleet Manager"

    Public sCheminApp As String
    ''' <summary>
    ''' Declared without bounds, so it stays Nothing until a ReDim or an array assignment. Indexing
    ''' it before that raises NullReferenceException.
    ''' </summary>
    Public gTablFichier() As String
    ''' <summary>
    ''' The numbered fields below carry prefixes from 1 (gs1NomUsagerEnCours) up to 631
    ''' (g631ColonneVEConducteur). This count of 632 is therefore one more than the highest prefix.
    ''' Adding a field numbered 632 breaks that relation, so if this count sizes storage for those
    ''' fields, change the two together.
    ''' </summary>
    Public Const NB_ElementConfigPoste As Integer = 632

    Public sCheminData As String
    Public sCheminApplicationDataFolder As String

    ''' <summary>
    ''' The first three numbered fields are Strings with a gs prefix. From 4 onward they are
    ''' g-prefixed Integers, so code that walks them by number has to treat 1 to 3 as text and the
    ''' rest as numbers.
    ''' </summary>
    Public gs1NomUsagerEnCours As String
    Public gs2ServeurDBase As String
    Public gs3CheminData As String

    Public g4PasAfficherFenetreTutoriels As Integer
    Public g5DureeTimerAvantVerouillageParDefaut As Integer

    ''' <summary>
    ''' Eleven Ongl Integer fields, prefixes 6 to 16. The Ongl series continues at g35 to g37, g115
    ''' and g259. The field g566nglWorkOrders also sits with it, and a search by the text "Ongl"
    ''' does not find that one.
    ''' </summary>
    Public g6OnglProgrammeEntretien As Integer
    Public g7OnglEntretiensEffectues As Integer
    Public g8OnglPleinsEssence As Integer
    Public g9OnglFraisLocation As Integer
    Public g10OnglAutresFrais As Integer
    Public g11OnglRevenus As Integer
    Public g12OnglRelevesOdometre As Integer
    Public g13OnglConducteurs As Integer
    Public g14OnglPieces As Integer
    Public g15OnglDocuments As Integer
    Public g16OnglAssurancesEtDivers As Integer

    ''' <summary>
    ''' Six column Integers, prefixes 17 to 22. Their suffixes match, in the same order, the six
    ''' Larg fields 23 to 28, so prefix n here pairs with prefix n+6 there; e.g. g19ColonneVEModele
    ''' pairs with g25LargColonneVEModele. The VEConducteur pair for the same series is declared
    ''' much later as g630/g631.
    ''' </summary>
    Public g17ColonneVENumero As Integer
    Public g18ColonneVETypeDeVehicule As Integer
    Public g19ColonneVEModele As Integer
    Public g20ColonneVEImmatriculation As Integer
    Public g21ColonneVEDepartement As Integer
    Public g22ColonneVEGroupe As Integer

    Public g23LargColonneVENumero As Integer
    Public g24LargColonneVETypeDeVehicule As Integer
    Public g25LargColonneVEModele As Integer
    Public g26LargColonneVEImmatriculation As Integer
    Public g27LargColonneVEDepartement As Integer
    Public g28LargColonneVEGroupe As Integer

    Public g29SplitContainer2_SplitterDistance As Integer

    Public g30LargColonnePAIE0 As Integer
    Public g31LargColonnePAIE1 As Integer
    Public g32LargColonnePAIE2 As Integer
    Public g33LargColonnePAIE3 As Integer
    Public g34LargColonnePAIE4 As Integer

    Public g35OnglAccidents As Integer
    Public g36OnglPiecesGarantie As Integer
    Public g37OnglPannes As Integer

    ''' <summary>
    ''' Personnel block: widths for indices 0 to 4 (prefixes 38 to 42), the window size, then four
    ''' checkbox fields. The matching ColonnePersonnel0 to 4 are g254 to g258, so index n sits at
    ''' prefixes 38+n and 254+n; e.g. index 2 is g40 and g256.
    ''' </summary>
    Public g38LargColonnePersonnel0 As Integer
    Public g39LargColonnePersonnel1 As Integer
    Public g40LargColonnePersonnel2 As Integer
    Public g41LargColonnePersonnel3 As Integer
    Public g42LargColonnePersonnel4 As Integer
    Public g43LargFenetrePersonnel As Integer
    Public g44HautFenetrePersonnel As Integer
    ''' <summary>
    ''' These checkbox settings are Integers, not Booleans, so nothing here limits them to 0 and 1.
    ''' A reader that treats any non-zero value as checked and a reader that tests for exactly 1
    ''' disagree on values such as -1 or 2.
    ''' </summary>
    Public g45FenetrePersonnelChkBox_Conducteurs As Integer
    Public g46FenetrePersonnelChkBox_Techniciens As Integer
    Public g47FenetrePersonnelChkBox_Actifs As Integer
    Public g48FenetrePersonnelChkBox_Inactifs As Integer

    Public g49LargColonneFournisseur0 As Integer
    Public g50LargColonneFournisseur1 As Integer
    Public g51LargColonneFournisseur2 As Integer
    Public g52LargColonneFournisseur3 As Integer
    Public g53LargFenetreFournisseur As Integer
    Public g54HautFenetreFournisseur As Integer

    Public g55LargColonneEntretiens0 As Integer
    Public g56LargColonneEntretiens1 As Integer
    Public g57LargColonneEntretiens2 As Integer
    Public g58LargFenetreEntretiens As Integer
    Public g59HautFenetreEntretiens As Integer

    Public g60LargColonneProgrammeEntretien0 As Integer
    Public g61LargColonneProgrammeEntretien1 As Integer
    Public g62LargColonneProgrammeEntretien2 As Integer
    Public g63LargColonneProgrammeEntretien3 As Integer

    ''' <summary>
    ''' Nine widths (prefixes 64 to 72) and nine column values (73 to 81) share indices 0 to 8.
    ''' Index n sits at 64+n and 73+n; e.g. index 5 is g69 and g78. In this block the widths come
    ''' before the columns.
    ''' </summary>
    Public g64LargColonneEntretien0 As Integer
    Public g65LargColonneEntretien1 As Integer
    Public g66LargColonneEntretien2 As Integer
    Public g67LargColonneEntretien3 As Integer
    Public g68LargColonneEntretien4 As Integer
    Public g69LargColonneEntretien5 As Integer
    Public g70LargColonneEntretien6 As Integer
    Public g71LargColonneEntretien7 As Integer
    Public g72LargColonneEntretien8 As Integer
    Public g73ColonneEntretien0 As Integer
    Public g74ColonneEntretien1 As Integer
    Public g75ColonneEntretien2 As Integer
    Public g76ColonneEntretien3 As Integer
    Public g77ColonneEntretien4 As Integer
    Public g78ColonneEntretien5 As Integer
    Public g79ColonneEntretien6 As Integer
    Public g80ColonneEntretien7 As Integer
    Public g81ColonneEntretien8 As Integer


    Public g82LargColonneDetailEntretien0 As Integer
    Public g83LargColonneDetailEntretien1 As Integer
    Public g84LargColonneDetailEntretien2 As Integer
    Public g85LargColonneDetailEntretien3 As Integer
    Public g86LargColonneDetailEntretien4 As Integer

    Public g87LargColonnePieces0 As Integer
    Public g88LargColonnePieces1 As Integer
    Public g89LargColonnePieces2 As Integer
    Public g90LargColonnePieces3 As Integer
    Public g91LargColonnePieces4 As Integer
    Public g92LargColonnePieces5 As Integer
    Public g93LargColonnePieces6 As Integer
    Public g94LargColonnePieces7 As Integer
    Public g95LargFenetrePieces As Integer
    Public g96HautFenetrePieces As Integer

    Public g97LargColonnePiecesUtilisees0 As Integer
    Public g98LargColonnePiecesUtilisees1 As Integer
    Public g99LargColonnePiecesUtilisees2 As Integer
    Public g100LargColonnePiecesUtilisees3 As Integer
    Public g101LargColonnePiecesUtilisees4 As Integer
    Public g102LargColonnePiecesUtilisees5 As Integer
    Public g103LargColonnePiecesUtilisees6 As Integer


    ''' <summary>
    ''' These seven reuse the exact base name ColonneEntretien of g73 to g79, and only the numeric
    ''' prefix tells them apart. For example, g73ColonneEntretien0 and g104ColonneEntretien0 are
    ''' different fields, so search by the full name, prefix included, before editing either set.
    ''' </summary>
    Public g104ColonneEntretien0 As Integer
    Public g105ColonneEntretien1 As Integer
    Public g106ColonneEntretien2 As Integer
    Public g107ColonneEntretien3 As Integer
    Public g108ColonneEntretien4 As Integer
    Public g109ColonneEntretien5 As Integer
    Public g110ColonneEntretien6 As Integer


    ''' <summary>
    ''' This series covers indices 0 to 3. Index 4 and its width are declared near the end as g629
    ''' and g628, with the width declared first there.
    ''' </summary>
    Public g111ColonneReleveOdometre0 As Integer
    Public g112ColonneReleveOdometre1 As Integer
    Public g113ColonneReleveOdometre2 As Integer
    Public g114ColonneReleveOdometre3 As Integer

    Public g115OnglAlertes As Integer

    ''' <summary>
    ''' Alerts use two column series: ColonneAlertes0 to 3 (116 to 119) and ColonneAlertes2_0 to 2_5
    ''' (120 to 125). Five checkbox Integers and the window size follow.
    ''' </summary>
    Public g116ColonneAlertes0 As Integer
    Public g117ColonneAlertes1 As Integer
    Public g118ColonneAlertes2 As Integer
    Public g119ColonneAlertes3 As Integer

    Public g120ColonneAlertes2_0 As Integer
    Public g121ColonneAlertes2_1 As Integer
    Public g122ColonneAlertes2_2 As Integer
    Public g123ColonneAlertes2_3 As Integer
    Public g124ColonneAlertes2_4 As Integer
    Public g125ColonneAlertes2_5 As Integer
    Public g126FenetreAlertesChkBox_AlertesENTRET As Integer
    Public g127FenetreAlertesChkBox_AlertesRELODO As Integer
    Public g128FenetreAlertesChkBox_AutresAlertes As Integer
    Public g129FenetreAlertesChkBox_Reconnues As Integer
    Public g130FenetreAlertesChkBox_NonReconnues As Integer

    Public g131LargFenetreAlertes As Integer
    Public g132HautFenetreAlertes As Integer

    ''' <summary>
    ''' Four Etat Integers for separate windows. Each global window declared later has its own Etat
    ''' field inside its block: g329, g378, g411, g440, g443, g456, g512 and g599.
    ''' </summary>
    Public g133EtatFenetreAlertes As Integer
    Public g134EtatFenetreEntretiens As Integer
    Public g135EtatFenetreFournisseurs As Integer
    Public g136EtatFenetrePersonnel As Integer

    ''' <summary>
    ''' Three more Integer flags. Like the checkbox fields, they accept any Integer value.
    ''' </summary>
    Public g137SelFournStationEssenceSeulementPourPE As Integer
    Public g138SelConducteurSeulementPourPE As Integer
    Public g139NePlusDemanderOdoPE As Integer


    ''' <summary>
    ''' Six SelVehicule widths (indices 0 to 5), then 13 PleinsEssence columns (146 to 158) and 13
    ''' widths (159 to 171) on indices 0 to 12. Index n is 146+n and 159+n; e.g. index 12 is g158
    ''' and g171. The SelVehicule window size comes after that block, as g172/g173.
    ''' </summary>
    Public g140LargColonneSelVehicule0 As Integer
    Public g141LargColonneSelVehicule1 As Integer
    Public g142LargColonneSelVehicule2 As Integer
    Public g143LargColonneSelVehicule3 As Integer
    Public g144LargColonneSelVehicule4 As Integer
    Public g145LargColonneSelVehicule5 As Integer
    Public g146ColonnePleinsEssence0 As Integer
    Public g147ColonnePleinsEssence1 As Integer
    Public g148ColonnePleinsEssence2 As Integer
    Public g149ColonnePleinsEssence3 As Integer
    Public g150ColonnePleinsEssence4 As Integer
    Public g151ColonnePleinsEssence5 As Integer
    Public g152ColonnePleinsEssence6 As Integer
    Public g153ColonnePleinsEssence7 As Integer
    Public g154ColonnePleinsEssence8 As Integer
    Public g155ColonnePleinsEssence9 As Integer
    Public g156ColonnePleinsEssence10 As Integer
    Public g157ColonnePleinsEssence11 As Integer
    Public g158ColonnePleinsEssence12 As Integer
    Public g159LargColonnePleinsEssence0 As Integer
    Public g160LargColonnePleinsEssence1 As Integer
    Public g161LargColonnePleinsEssence2 As Integer
    Public g162LargColonnePleinsEssence3 As Integer
    Public g163LargColonnePleinsEssence4 As Integer
    Public g164LargColonnePleinsEssence5 As Integer
    Public g165LargColonnePleinsEssence6 As Integer
    Public g166LargColonnePleinsEssence7 As Integer
    Public g167LargColonnePleinsEssence8 As Integer
    Public g168LargColonnePleinsEssence9 As Integer
    Public g169LargColonnePleinsEssence10 As Integer
    Public g170LargColonnePleinsEssence11 As Integer
    Public g171LargColonnePleinsEssence12 As Integer
    Public g172LargFenetreSelVehicule As Integer
    Public g173HautFenetreSelVehicule As Integer

    ''' <summary>
    ''' Widths come first here (174 to 181) and columns after (182 to 189), so don't assume a
    ''' block's order from its neighbour. Index n is 174+n and 182+n; e.g. index 7 is g181 and g189.
    ''' </summary>
    Public g174LargColonneAutresFrais0 As Integer
    Public g175LargColonneAutresFrais1 As Integer
    Public g176LargColonneAutresFrais2 As Integer
    Public g177LargColonneAutresFrais3 As Integer
    Public g178LargColonneAutresFrais4 As Integer
    Public g179LargColonneAutresFrais5 As Integer
    Public g180LargColonneAutresFrais6 As Integer
    Public g181LargColonneAutresFrais7 As Integer
    Public g182ColonneAutresFrais0 As Integer
    Public g183ColonneAutresFrais1 As Integer
    Public g184ColonneAutresFrais2 As Integer
    Public g185ColonneAutresFrais3 As Integer
    Public g186ColonneAutresFrais4 As Integer
    Public g187ColonneAutresFrais5 As Integer
    Public g188ColonneAutresFrais6 As Integer
    Public g189ColonneAutresFrais7 As Integer

    ''' <summary>
    ''' Accidents: widths 190 to 193, then columns 194 to 197, indices 0 to 3.
    ''' </summary>
    Public g190LargColonneAccidents0 As Integer
    Public g191LargColonneAccidents1 As Integer
    Public g192LargColonneAccidents2 As Integer
    Public g193LargColonneAccidents3 As Integer
    Public g194ColonneAccidents0 As Integer
    Public g195ColonneAccidents1 As Integer
    Public g196ColonneAccidents2 As Integer
    Public g197ColonneAccidents3 As Integer

    ''' <summary>
    ''' Pannes lists columns first (198 to 205), then widths (206 to 213), on indices 0 to 7, so
    ''' index n is 198+n and 206+n. VehiculesConduits follows with columns 214 to 217 and widths 218
    ''' to 221.
    ''' </summary>
    Public g198ColonnePannes0 As Integer
    Public g199ColonnePannes1 As Integer
    Public g200ColonnePannes2 As Integer
    Public g201ColonnePannes3 As Integer
    Public g202ColonnePannes4 As Integer
    Public g203ColonnePannes5 As Integer
    Public g204ColonnePannes6 As Integer
    Public g205ColonnePannes7 As Integer
    Public g206LargColonnePannes0 As Integer
    Public g207LargColonnePannes1 As Integer
    Public g208LargColonnePannes2 As Integer
    Public g209LargColonnePannes3 As Integer
    Public g210LargColonnePannes4 As Integer
    Public g211LargColonnePannes5 As Integer
    Public g212LargColonnePannes6 As Integer
    Public g213LargColonnePannes7 As Integer
    Public g214ColonneVehiculesConduits0 As Integer
    Public g215ColonneVehiculesConduits1 As Integer
    Public g216ColonneVehiculesConduits2 As Integer
    Public g217ColonneVehiculesConduits3 As Integer
    Public g218LargColonneVehiculesConduits0 As Integer
    Public g219LargColonneVehiculesConduits1 As Integer
    Public g220LargColonneVehiculesConduits2 As Integer
    Public g221LargColonneVehiculesConduits3 As Integer

    ''' <summary>
    ''' FichiersVehicules, FichiersConducteurs and AccidentsPersonnel each declare four widths
    ''' before four columns. VehiculesConduitsPersonnel reverses that order: columns 246 to 249,
    ''' then widths 250 to 253.
    ''' </summary>
    Public g222LargColonneFichiersVehicules0 As Integer
    Public g223LargColonneFichiersVehicules1 As Integer
    Public g224LargColonneFichiersVehicules2 As Integer
    Public g225LargColonneFichiersVehicules3 As Integer
    Public g226ColonneFichiersVehicules0 As Integer
    Public g227ColonneFichiersVehicules1 As Integer
    Public g228ColonneFichiersVehicules2 As Integer
    Public g229ColonneFichiersVehicules3 As Integer

    Public g230LargColonneFichiersConducteurs0 As Integer
    Public g231LargColonneFichiersConducteurs1 As Integer
    Public g232LargColonneFichiersConducteurs2 As Integer
    Public g233LargColonneFichiersConducteurs3 As Integer
    Public g234ColonneFichiersConducteurs0 As Integer
    Public g235ColonneFichiersConducteurs1 As Integer
    Public g236ColonneFichiersConducteurs2 As Integer
    Public g237ColonneFichiersConducteurs3 As Integer

    Public g238LargColonneAccidentsPersonnel0 As Integer
    Public g239LargColonneAccidentsPersonnel1 As Integer
    Public g240LargColonneAccidentsPersonnel2 As Integer
    Public g241LargColonneAccidentsPersonnel3 As Integer
    Public g242ColonneAccidentsPersonnel0 As Integer
    Public g243ColonneAccidentsPersonnel1 As Integer
    Public g244ColonneAccidentsPersonnel2 As Integer
    Public g245ColonneAccidentsPersonnel3 As Integer

    Public g246ColonneVehiculesConduitsPersonnel0 As Integer
    Public g247ColonneVehiculesConduitsPersonnel1 As Integer
    Public g248ColonneVehiculesConduitsPersonnel2 As Integer
    Public g249ColonneVehiculesConduitsPersonnel3 As Integer
    Public g250LargColonneVehiculesConduitsPersonnel0 As Integer
    Public g251LargColonneVehiculesConduitsPersonnel1 As Integer
    Public g252LargColonneVehiculesConduitsPersonnel2 As Integer
    Public g253LargColonneVehiculesConduitsPersonnel3 As Integer

    Public g254ColonnePersonnel0 As Integer
    Public g255ColonnePersonnel1 As Integer
    Public g256ColonnePersonnel2 As Integer
    Public g257ColonnePersonnel3 As Integer
    Public g258ColonnePersonnel4 As Integer

    ''' <summary>
    ''' Pneus starts with the Ongl field g259. Ten columns (260 to 269) and ten widths (270 to 279)
    ''' follow on indices 0 to 9, so index n is 260+n and 270+n.
    ''' </summary>
    Public g259OnglPneus As Integer
    Public g260ColonnePneus0 As Integer
    Public g261ColonnePneus1 As Integer
    Public g262ColonnePneus2 As Integer
    Public g263ColonnePneus3 As Integer
    Public g264ColonnePneus4 As Integer
    Public g265ColonnePneus5 As Integer
    Public g266ColonnePneus6 As Integer
    Public g267ColonnePneus7 As Integer
    Public g268ColonnePneus8 As Integer
    Public g269ColonnePneus9 As Integer
    Public g270LargColonnePneus0 As Integer
    Public g271LargColonnePneus1 As Integer
    Public g272LargColonnePneus2 As Integer
    Public g273LargColonnePneus3 As Integer
    Public g274LargColonnePneus4 As Integer
    Public g275LargColonnePneus5 As Integer
    Public g276LargColonnePneus6 As Integer
    Public g277LargColonnePneus7 As Integer
    Public g278LargColonnePneus8 As Integer
    Public g279LargColonnePneus9 As Integer


    'FenetreProgrammeEntretienGlobal
    Public g280ColonneProgrammeEntretienGlobal0 As Integer
    ''' <summary>
    ''' Nine columns (280 to 288, starting with g280 just before) and nine widths (289 to 297) for
    ''' indices 0 to 8, then three checkbox Integers. This window's width, height and Etat are
    ''' declared apart, as g441 to g443, under a second comment with the same name.
    ''' </summary>
    Public g281ColonneProgrammeEntretienGlobal1 As Integer
    Public g282ColonneProgrammeEntretienGlobal2 As Integer
    Public g283ColonneProgrammeEntretienGlobal3 As Integer
    Public g284ColonneProgrammeEntretienGlobal4 As Integer
    Public g285ColonneProgrammeEntretienGlobal5 As Integer
    Public g286ColonneProgrammeEntretienGlobal6 As Integer
    Public g287ColonneProgrammeEntretienGlobal7 As Integer
    Public g288ColonneProgrammeEntretienGlobal8 As Integer
    Public g289LargColonneProgrammeEntretienGlobal0 As Integer
    Public g290LargColonneProgrammeEntretienGlobal1 As Integer
    Public g291LargColonneProgrammeEntretienGlobal2 As Integer
    Public g292LargColonneProgrammeEntretienGlobal3 As Integer
    Public g293LargColonneProgrammeEntretienGlobal4 As Integer
    Public g294LargColonneProgrammeEntretienGlobal5 As Integer
    Public g295LargColonneProgrammeEntretienGlobal6 As Integer
    Public g296LargColonneProgrammeEntretienGlobal7 As Integer
    Public g297LargColonneProgrammeEntretienGlobal8 As Integer
    Public g298FenetreProgrammeEntretienGlobalChkBox_NonEchus As Integer
    Public g299FenetreProgrammeEntretienGlobalChkBox_PresqueEchus As Integer
    Public g300FenetreProgrammeEntretienGlobalChkBox_Echus As Integer


    'FenetreEntretiensGlobal
    Public g301ColonneEntretiensGlobal0 As Integer
    ''' <summary>
    ''' Thirteen columns (301 to 313) and thirteen widths (314 to 326) on indices 0 to 12, so index
    ''' n is 301+n and 314+n; e.g. index 10 is g311 and g324. The window width, height and Etat
    ''' follow as 327 to 329.
    ''' </summary>
    Public g302ColonneEntretiensGlobal1 As Integer
    Public g303ColonneEntretiensGlobal2 As Integer
    Public g304ColonneEntretiensGlobal3 As Integer
    Public g305ColonneEntretiensGlobal4 As Integer
    Public g306ColonneEntretiensGlobal5 As Integer
    Public g307ColonneEntretiensGlobal6 As Integer
    Public g308ColonneEntretiensGlobal7 As Integer
    Public g309ColonneEntretiensGlobal8 As Integer
    Public g310ColonneEntretiensGlobal9 As Integer
    Public g311ColonneEntretiensGlobal10 As Integer
    Public g312ColonneEntretiensGlobal11 As Integer
    Public g313ColonneEntretiensGlobal12 As Integer
    Public g314LargColonneEntretiensGlobal0 As Integer
    Public g315LargColonneEntretiensGlobal1 As Integer
    Public g316LargColonneEntretiensGlobal2 As Integer
    Public g317LargColonneEntretiensGlobal3 As Integer
    Public g318LargColonneEntretiensGlobal4 As Integer
    Public g319LargColonneEntretiensGlobal5 As Integer
    Public g320LargColonneEntretiensGlobal6 As Integer
    Public g321LargColonneEntretiensGlobal7 As Integer
    Public g322LargColonneEntretiensGlobal8 As Integer
    Public g323LargColonneEntretiensGlobal9 As Integer
    Public g324LargColonneEntretiensGlobal10 As Integer
    Public g325LargColonneEntretiensGlobal11 As Integer
    Public g326LargColonneEntretiensGlobal12 As Integer

    Public g327LargFenetreEntretiensGlobal As Integer
    Public g328HautFenetreEntretiensGlobal As Integer
    Public g329EtatFenetreEntretiensGlobal As Integer

    'FenetreDetailEntretiensGlobal
    Public g330ColonneDetailEntretiensGlobal0 As Integer
    ''' <summary>
    ''' Five columns (330 to 334, starting with g330 just before) and five widths (335 to 339),
    ''' indices 0 to 4.
    ''' </summary>
    Public g331ColonneDetailEntretiensGlobal1 As Integer
    Public g332ColonneDetailEntretiensGlobal2 As Integer
    Public g333ColonneDetailEntretiensGlobal3 As Integer
    Public g334ColonneDetailEntretiensGlobal4 As Integer
    Public g335LargColonneDetailEntretiensGlobal0 As Integer
    Public g336LargColonneDetailEntretiensGlobal1 As Integer
    Public g337LargColonneDetailEntretiensGlobal2 As Integer
    Public g338LargColonneDetailEntretiensGlobal3 As Integer
    Public g339LargColonneDetailEntretiensGlobal4 As Integer


    'FenetrePleinsEssenceGlobal
    Public g340ColonnePleinsEssenceGlobal0 As Integer
    ''' <summary>
    ''' Eighteen columns (340 to 357) and eighteen widths (358 to 375) on indices 0 to 17, so index
    ''' n is 340+n and 358+n; e.g. index 17 is g357 and g375. The window fields follow as 376 to
    ''' 378.
    ''' </summary>
    Public g341ColonnePleinsEssenceGlobal1 As Integer
    Public g342ColonnePleinsEssenceGlobal2 As Integer
    Public g343ColonnePleinsEssenceGlobal3 As Integer
    Public g344ColonnePleinsEssenceGlobal4 As Integer
    Public g345ColonnePleinsEssenceGlobal5 As Integer
    Public g346ColonnePleinsEssenceGlobal6 As Integer
    Public g347ColonnePleinsEssenceGlobal7 As Integer
    Public g348ColonnePleinsEssenceGlobal8 As Integer
    Public g349ColonnePleinsEssenceGlobal9 As Integer
    Public g350ColonnePleinsEssenceGlobal10 As Integer
    Public g351ColonnePleinsEssenceGlobal11 As Integer
    Public g352ColonnePleinsEssenceGlobal12 As Integer
    Public g353ColonnePleinsEssenceGlobal13 As Integer
    Public g354ColonnePleinsEssenceGlobal14 As Integer
    Public g355ColonnePleinsEssenceGlobal15 As Integer
    Public g356ColonnePleinsEssenceGlobal16 As Integer
    Public g357ColonnePleinsEssenceGlobal17 As Integer
    Public g358LargColonnePleinsEssenceGlobal0 As Integer
    Public g359LargColonnePleinsEssenceGlobal1 As Integer
    Public g360LargColonnePleinsEssenceGlobal2 As Integer
    Public g361LargColonnePleinsEssenceGlobal3 As Integer
    Public g362LargColonnePleinsEssenceGlobal4 As Integer
    Public g363LargColonnePleinsEssenceGlobal5 As Integer
    Public g364LargColonnePleinsEssenceGlobal6 As Integer
    Public g365LargColonnePleinsEssenceGlobal7 As Integer
    Public g366LargColonnePleinsEssenceGlobal8 As Integer
    Public g367LargColonnePleinsEssenceGlobal9 As Integer
    Public g368LargColonnePleinsEssenceGlobal10 As Integer
    Public g369LargColonnePleinsEssenceGlobal11 As Integer
    Public g370LargColonnePleinsEssenceGlobal12 As Integer
    Public g371LargColonnePleinsEssenceGlobal13 As Integer
    Public g372LargColonnePleinsEssenceGlobal14 As Integer
    Public g373LargColonnePleinsEssenceGlobal15 As Integer
    Public g374LargColonnePleinsEssenceGlobal16 As Integer
    Public g375LargColonnePleinsEssenceGlobal17 As Integer
    Public g376LargFenetrePleinsEssenceGlobal As Integer
    Public g377HautFenetrePleinsEssenceGlobal As Integer
    Public g378EtatFenetrePleinsEssenceGlobal As Integer


    'FenetrePneusGlobal
    Public g379ColonnePneusGlobal0 As Integer
    ''' <summary>
    ''' Fifteen columns (379 to 393) and fifteen widths (394 to 408) on indices 0 to 14, so index 14
    ''' is g393 and g408. The window fields follow as 409 to 411.
    ''' </summary>
    Public g380ColonnePneusGlobal1 As Integer
    Public g381ColonnePneusGlobal2 As Integer
    Public g382ColonnePneusGlobal3 As Integer
    Public g383ColonnePneusGlobal4 As Integer
    Public g384ColonnePneusGlobal5 As Integer
    Public g385ColonnePneusGlobal6 As Integer
    Public g386ColonnePneusGlobal7 As Integer
    Public g387ColonnePneusGlobal8 As Integer
    Public g388ColonnePneusGlobal9 As Integer
    Public g389ColonnePneusGlobal10 As Integer
    Public g390ColonnePneusGlobal11 As Integer
    Public g391ColonnePneusGlobal12 As Integer
    Public g392ColonnePneusGlobal13 As Integer
    Public g393ColonnePneusGlobal14 As Integer
    Public g394LargColonnePneusGlobal0 As Integer
    Public g395LargColonnePneusGlobal1 As Integer
    Public g396LargColonnePneusGlobal2 As Integer
    Public g397LargColonnePneusGlobal3 As Integer
    Public g398LargColonnePneusGlobal4 As Integer
    Public g399LargColonnePneusGlobal5 As Integer
    Public g400LargColonnePneusGlobal6 As Integer
    Public g401LargColonnePneusGlobal7 As Integer
    Public g402LargColonnePneusGlobal8 As Integer
    Public g403LargColonnePneusGlobal9 As Integer
    Public g404LargColonnePneusGlobal10 As Integer
    Public g405LargColonnePneusGlobal11 As Integer
    Public g406LargColonnePneusGlobal12 As Integer
    Public g407LargColonnePneusGlobal13 As Integer
    Public g408LargColonnePneusGlobal14 As Integer
    Public g409LargFenetrePneusGlobal As Integer
    Public g410HautFenetrePneusGlobal As Integer
    Public g411EtatFenetrePneusGlobal As Integer


    'FenetreAutresFraisGlobal
    Public g412ColonneAutresFraisGlobal0 As Integer
    ''' <summary>
    ''' Thirteen columns (412 to 424) and, after a gap, thirteen widths (425 to 437) on indices 0 to
    ''' 12, so index 12 is g424 and g437. The window fields follow as 438 to 440.
    ''' </summary>
    Public g413ColonneAutresFraisGlobal1 As Integer
    Public g414ColonneAutresFraisGlobal2 As Integer
    Public g415ColonneAutresFraisGlobal3 As Integer
    Public g416ColonneAutresFraisGlobal4 As Integer
    Public g417ColonneAutresFraisGlobal5 As Integer
    Public g418ColonneAutresFraisGlobal6 As Integer
    Public g419ColonneAutresFraisGlobal7 As Integer
    Public g420ColonneAutresFraisGlobal8 As Integer
    Public g421ColonneAutresFraisGlobal9 As Integer
    Public g422ColonneAutresFraisGlobal10 As Integer
    Public g423ColonneAutresFraisGlobal11 As Integer
    Public g424ColonneAutresFraisGlobal12 As Integer

    Public g425LargColonneAutresFraisGlobal0 As Integer
    Public g426LargColonneAutresFraisGlobal1 As Integer
    Public g427LargColonneAutresFraisGlobal2 As Integer
    Public g428LargColonneAutresFraisGlobal3 As Integer
    Public g429LargColonneAutresFraisGlobal4 As Integer
    Public g430LargColonneAutresFraisGlobal5 As Integer
    Public g431LargColonneAutresFraisGlobal6 As Integer
    Public g432LargColonneAutresFraisGlobal7 As Integer
    Public g433LargColonneAutresFraisGlobal8 As Integer
    Public g434LargColonneAutresFraisGlobal9 As Integer
    Public g435LargColonneAutresFraisGlobal10 As Integer
    Public g436LargColonneAutresFraisGlobal11 As Integer
    Public g437LargColonneAutresFraisGlobal12 As Integer

    Public g438LargFenetreAutresFraisGlobal As Integer
    Public g439HautFenetreAutresFraisGlobal As Integer
    Public g440EtatFenetreAutresFraisGlobal As Integer


    'FenetreProgrammeEntretienGlobal
    Public g441LargFenetreProgrammeEntretienGlobal As Integer
    ''' <summary>
    ''' Width, height and Etat, 441 to 443, for the window whose columns, widths and checkboxes are
    ''' 280 to 300.
    ''' </summary>
    Public g442HautFenetreProgrammeEntretienGlobal As Integer
    Public g443EtatFenetreProgrammeEntretienGlobal As Integer

    ''' <summary>
    ''' g444 and g446 are the same kind of inactive-vehicle checkbox value for two different forms,
    ''' with the splitter distances 445 and 447 between them. g29 is a third splitter distance, near
    ''' the top.
    ''' </summary>
    Public g444CaseACocherVehiculeInactifFrm_Main As Integer
    Public g445SplitContainerPersonnel_SplitterDistance As Integer
    Public g446CaseACocherVehiculeInactifFrm_Rapports As Integer
    Public g447SplitContainerRapports_SplitterDistance As Integer

    ''' <summary>
    ''' Rapports: widths for indices 0 to 5 (448 to 453), then the window width, height and Etat as
    ''' 454 to 456.
    ''' </summary>
    Public g448LargColonneRapports0 As Integer
    Public g449LargColonneRapports1 As Integer
    Public g450LargColonneRapports2 As Integer
    Public g451LargColonneRapports3 As Integer
    Public g452LargColonneRapports4 As Integer
    Public g453LargColonneRapports5 As Integer
    Public g454LargFenetreRapports As Integer
    Public g455HautFenetreRapports As Integer
    Public g456EtatFenetreRapports As Integer

    ''' <summary>
    ''' Report and graph option Integers 457 to 475, grouped by name: chkTD_ is 461 to 466, chkIE_
    ''' is 467 to 470, and GraphConsomm_ is 472 to 474.
    ''' </summary>
    Public g457RappPerSelPersonnel As Integer
    Public g458RappEmplSelPersonnel As Integer
    Public g459RappPerSelRapports As Integer
    Public g460RappEmplSelRapports As Integer
    Public g461Rapports_chkTD_PV As Integer
    Public g462Rapports_chkTD_ENT As Integer
    Public g463Rapports_chkTD_PE As Integer
    Public g464Rapports_chkTD_PA As Integer
    Public g465Rapports_chkTD_AF As Integer
    Public g466Rapports_chkTD_PAN As Integer
    Public g467Rapports_chkIE_PI As Integer
    Public g468Rapports_chkIE_MAT As Integer
    Public g469Rapports_chkIE_MDO As Integer
    Public g470Rapports_chkIE_AUTRES As Integer
    Public g471Rapports_chkAffDetailTD As Integer
    Public g472GraphConsomm_TypeConsomm As Integer
    Public g473GraphConsomm_ModeCalculConsomm As Integer
    Public g474GraphConsomm_AffLabels As Integer
    Public g475NePlusAfficherFrm_Explications As Integer

    ''' <summary>
    ''' Seventeen columns (476 to 492) and seventeen widths (493 to 509) on indices 0 to 16, so
    ''' index 16 is g492 and g509. The window fields follow as 510 to 512.
    ''' </summary>
    Public g476ColonneRevenusGlobal0 As Integer
    Public g477ColonneRevenusGlobal1 As Integer
    Public g478ColonneRevenusGlobal2 As Integer
    Public g479ColonneRevenusGlobal3 As Integer
    Public g480ColonneRevenusGlobal4 As Integer
    Public g481ColonneRevenusGlobal5 As Integer
    Public g482ColonneRevenusGlobal6 As Integer
    Public g483ColonneRevenusGlobal7 As Integer
    Public g484ColonneRevenusGlobal8 As Integer
    Public g485ColonneRevenusGlobal9 As Integer
    Public g486ColonneRevenusGlobal10 As Integer
    Public g487ColonneRevenusGlobal11 As Integer
    Public g488ColonneRevenusGlobal12 As Integer
    Public g489ColonneRevenusGlobal13 As Integer
    Public g490ColonneRevenusGlobal14 As Integer
    Public g491ColonneRevenusGlobal15 As Integer
    Public g492ColonneRevenusGlobal16 As Integer
    Public g493LargColonneRevenusGlobal0 As Integer
    Public g494LargColonneRevenusGlobal1 As Integer
    Public g495LargColonneRevenusGlobal2 As Integer
    Public g496LargColonneRevenusGlobal3 As Integer
    Public g497LargColonneRevenusGlobal4 As Integer
    Public g498LargColonneRevenusGlobal5 As Integer
    Public g499LargColonneRevenusGlobal6 As Integer
    Public g500LargColonneRevenusGlobal7 As Integer
    Public g501LargColonneRevenusGlobal8 As Integer
    Public g502LargColonneRevenusGlobal9 As Integer
    Public g503LargColonneRevenusGlobal10 As Integer
    Public g504LargColonneRevenusGlobal11 As Integer
    Public g505LargColonneRevenusGlobal12 As Integer
    Public g506LargColonneRevenusGlobal13 As Integer
    Public g507LargColonneRevenusGlobal14 As Integer
    Public g508LargColonneRevenusGlobal15 As Integer
    Public g509LargColonneRevenusGlobal16 As Integer

    Public g510LargFenetreRevenusGlobal As Integer
    Public g511HautFenetreRevenusGlobal As Integer
    Public g512EtatFenetreRevenusGlobal As Integer

    ''' <summary>
    ''' Thirteen columns (513 to 525) and thirteen widths (526 to 538) on indices 0 to 12, so index
    ''' n is 513+n and 526+n.
    ''' </summary>
    Public g513ColonneRevenus0 As Integer
    Public g514ColonneRevenus1 As Integer
    Public g515ColonneRevenus2 As Integer
    Public g516ColonneRevenus3 As Integer
    Public g517ColonneRevenus4 As Integer
    Public g518ColonneRevenus5 As Integer
    Public g519ColonneRevenus6 As Integer
    Public g520ColonneRevenus7 As Integer
    Public g521ColonneRevenus8 As Integer
    Public g522ColonneRevenus9 As Integer
    Public g523ColonneRevenus10 As Integer
    Public g524ColonneRevenus11 As Integer
    Public g525ColonneRevenus12 As Integer

    Public g526LargColonneRevenus0 As Integer
    Public g527LargColonneRevenus1 As Integer
    Public g528LargColonneRevenus2 As Integer
    Public g529LargColonneRevenus3 As Integer
    Public g530LargColonneRevenus4 As Integer
    Public g531LargColonneRevenus5 As Integer
    Public g532LargColonneRevenus6 As Integer
    Public g533LargColonneRevenus7 As Integer
    Public g534LargColonneRevenus8 As Integer
    Public g535LargColonneRevenus9 As Integer
    Public g536LargColonneRevenus10 As Integer
    Public g537LargColonneRevenus11 As Integer
    Public g538LargColonneRevenus12 As Integer


    ''' <summary>
    ''' Eleven columns (539 to 549) and eleven widths (550 to 560), indices 0 to 10. The
    ''' DetailWorkOrders widths, 561 to 565, follow.
    ''' </summary>
    Public g539ColonneWorkOrders0 As Integer
    Public g540ColonneWorkOrders1 As Integer
    Public g541ColonneWorkOrders2 As Integer
    Public g542ColonneWorkOrders3 As Integer
    Public g543ColonneWorkOrders4 As Integer
    Public g544ColonneWorkOrders5 As Integer
    Public g545ColonneWorkOrders6 As Integer
    Public g546ColonneWorkOrders7 As Integer
    Public g547ColonneWorkOrders8 As Integer
    Public g548ColonneWorkOrders9 As Integer
    Public g549ColonneWorkOrders10 As Integer

    Public g550LargColonneWorkOrders0 As Integer
    Public g551LargColonneWorkOrders1 As Integer
    Public g552LargColonneWorkOrders2 As Integer
    Public g553LargColonneWorkOrders3 As Integer
    Public g554LargColonneWorkOrders4 As Integer
    Public g555LargColonneWorkOrders5 As Integer
    Public g556LargColonneWorkOrders6 As Integer
    Public g557LargColonneWorkOrders7 As Integer
    Public g558LargColonneWorkOrders8 As Integer
    Public g559LargColonneWorkOrders9 As Integer
    Public g560LargColonneWorkOrders10 As Integer

    Public g561LargColonneDetailWorkOrders0 As Integer
    Public g562LargColonneDetailWorkOrders1 As Integer
    Public g563LargColonneDetailWorkOrders2 As Integer
    Public g564LargColonneDetailWorkOrders3 As Integer
    Public g565LargColonneDetailWorkOrders4 As Integer

    Public g566nglWorkOrders As Integer

    ''' <summary>
    ''' Columns for indices 0 to 14 (567 to 581) and widths (582 to 596), then window fields 597 to
    ''' 599. Index 15 is declared later as g610/g611, so the series is not contiguous in number.
    ''' </summary>
    Public g567ColonneWorkOrdersGlobal0 As Integer
    Public g568ColonneWorkOrdersGlobal1 As Integer
    Public g569ColonneWorkOrdersGlobal2 As Integer
    Public g570ColonneWorkOrdersGlobal3 As Integer
    Public g571ColonneWorkOrdersGlobal4 As Integer
    Public g572ColonneWorkOrdersGlobal5 As Integer
    Public g573ColonneWorkOrdersGlobal6 As Integer
    Public g574ColonneWorkOrdersGlobal7 As Integer
    Public g575ColonneWorkOrdersGlobal8 As Integer
    Public g576ColonneWorkOrdersGlobal9 As Integer
    Public g577ColonneWorkOrdersGlobal10 As Integer
    Public g578ColonneWorkOrdersGlobal11 As Integer
    Public g579ColonneWorkOrdersGlobal12 As Integer
    Public g580ColonneWorkOrdersGlobal13 As Integer
    Public g581ColonneWorkOrdersGlobal14 As Integer

    Public g582LargColonneWorkOrdersGlobal0 As Integer
    Public g583LargColonneWorkOrdersGlobal1 As Integer
    Public g584LargColonneWorkOrdersGlobal2 As Integer
    Public g585LargColonneWorkOrdersGlobal3 As Integer
    Public g586LargColonneWorkOrdersGlobal4 As Integer
    Public g587LargColonneWorkOrdersGlobal5 As Integer
    Public g588LargColonneWorkOrdersGlobal6 As Integer
    Public g589LargColonneWorkOrdersGlobal7 As Integer
    Public g590LargColonneWorkOrdersGlobal8 As Integer
    Public g591LargColonneWorkOrdersGlobal9 As Integer
    Public g592LargColonneWorkOrdersGlobal10 As Integer
    Public g593LargColonneWorkOrdersGlobal11 As Integer
    Public g594LargColonneWorkOrdersGlobal12 As Integer
    Public g595LargColonneWorkOrdersGlobal13 As Integer
    Public g596LargColonneWorkOrdersGlobal14 As Integer

    Public g597LargFenetreWorkOrdersGlobal As Integer
    Public g598HautFenetreWorkOrdersGlobal As Integer
    Public g599EtatFenetreWorkOrdersGlobal As Integer

    'FenetreDetailWorksOrdersGlobal
    Public g600ColonneDetailWorkOrdersGlobal0 As Integer
    ''' <summary>
    ''' Detail block: five columns (600 to 604, starting with g600 just before) and five widths (605
    ''' to 609).
    ''' </summary>
    Public g601ColonneDetailWorkOrdersGlobal1 As Integer
    Public g602ColonneDetailWorkOrdersGlobal2 As Integer
    Public g603ColonneDetailWorkOrdersGlobal3 As Integer
    Public g604ColonneDetailWorkOrdersGlobal4 As Integer
    Public g605LargColonneDetailWorkOrdersGlobal0 As Integer
    Public g606LargColonneDetailWorkOrdersGlobal1 As Integer
    Public g607LargColonneDetailWorkOrdersGlobal2 As Integer
    Public g608LargColonneDetailWorkOrdersGlobal3 As Integer
    Public g609LargColonneDetailWorkOrdersGlobal4 As Integer

    ''' <summary>
    ''' Index 15 of the WorkOrdersGlobal series. Index 14 is g581/g596, and index 15 is g610 for the
    ''' column and g611 for the width.
    ''' </summary>
    Public g610ColonneWorkOrdersGlobal15 As Integer
    Public g611LargColonneWorkOrdersGlobal15 As Integer

    ''' <summary>
    ''' Four checkbox Integers, 612 to 615, one for each status name.
    ''' </summary>
    Public g612FenetreWorkOrdersChkEnAttente As Integer
    Public g613FenetreWorkOrdersChkEnCours As Integer
    Public g614FenetreWorkOrdersChkFerme As Integer
    Public g615FenetreWorkOrdersChkEnRetard As Integer

    ''' <summary>
    ''' Twelve widths on indices 0 to 11 (616 to 627), so index n is 616+n. This module declares no
    ''' column or window fields for this name.
    ''' </summary>
    Public g616LargColonneLivraisonsGlobal0 As Integer
    Public g617LargColonneLivraisonsGlobal1 As Integer
    Public g618LargColonneLivraisonsGlobal2 As Integer
    Public g619LargColonneLivraisonsGlobal3 As Integer
    Public g620LargColonneLivraisonsGlobal4 As Integer
    Public g621LargColonneLivraisonsGlobal5 As Integer
    Public g622LargColonneLivraisonsGlobal6 As Integer
    Public g623LargColonneLivraisonsGlobal7 As Integer
    Public g624LargColonneLivraisonsGlobal8 As Integer
    Public g625LargColonneLivraisonsGlobal9 As Integer
    Public g626LargColonneLivraisonsGlobal10 As Integer
    Public g627LargColonneLivraisonsGlobal11 As Integer

    Public g628LargColonneReleveOdometre4 As Integer
    Public g629ColonneReleveOdometre4 As Integer

    ''' <summary>
    ''' The VEConducteur width and column, declared width first like g628/g629 just above. They
    ''' extend the VE column and width fields 17 to 28.
    ''' </summary>
    Public g630LargColonneVEConducteur As Integer
    Public g631ColonneVEConducteur As Integer

    ''' <summary>
    ''' The gNA_ fields are all Integer except gNA_Description and gNA_Note, which are String. Code
    ''' that loops over them as numbers has to skip those two.
    ''' </summary>
    Public gNA_GroupesVE As Integer
    Public gNA_Fournisseurs As Integer
    Public gNA_Conducteurs As Integer
    Public gNA_Entretiens As Integer
    Public gNA_Pieces As Integer
    Public gNA_Description As String
    Public gNA_Note As String
    Public gNA_Employes As Integer
    Public gNA_Facturation As Integer
    Public gNA_Clients As Integer
    Public gNA_Quarts As Integer
    Public gNA_TypeProjets As Integer
    Public gNA_Projets As Integer
    Public gNA_Departements As Integer
    Public gNA_ArchiveProjets As Integer
    Public gNA_Couts As Integer
    Public gNA_NiveauxAcces As Integer
    Public gNA_GestionUsagers As Integer
    Public gNA_Rapports As Integer
    Public gNA_FeuilleTemps As Integer
    Public gNA_GeneralSettings As Integer
    Public gNA_Postes As Integer
    Public gNA_Personalize As Integer
    Public gNA_SecurityOptions As Integer

    Public gNA_Avertissements As Integer
    Public gNA_Messagerie As Integer

    ''' <summary>
    ''' g_TempsVerrouil and g_TempsVerifCle are Long (64-bit), while the numbered settings are
    ''' Integer. Converting one of these to Integer with VB's default overflow checks throws
    ''' OverflowException above 2,147,483,647.
    ''' </summary>
    Public g_TempsVerrouil As Long
    ''' <summary>
    ''' Point is a structure, so assigning g_PositionSourisEnCours to g_MemPositionSouris copies X
    ''' and Y. Moving one afterward leaves the other as it was, and both start at (0, 0).
    ''' </summary>
    Public g_PositionSourisEnCours As Point
    Public g_MemPositionSouris As Point
    Public g_TempsVerifCle As Long

    'numéro de l'usager en cours
    Public gNoUsagerEnCours As Long


    Public bProvMenuSecurite As Boolean

    'Champs utilisés pour sélectionner des champs
    Public gsNoUsagerMultiSelEnCours As String
    ''' <summary>
    ''' Single selections are held as Long numbers. The MultiSel fields for users and vehicles are
    ''' Strings, and nothing in this module keeps a multi-selection and its Long counterpart in
    ''' step.
    ''' </summary>
    Public gNoUsagerSelEnCours As Long
    Public gsNoVehiculeMultiSelEnCours As String
    Public gNoVehiculeSelEnCours As Long
    Public gNoClientSelEnCours As Long
    Public gNoConducteurSelEnCours As Long
    Public gNoEntretienSelEnCours As Long
    Public gNoPieceSelEnCours As Long
    Public gNoFournisseurSelEnCours As Long
    Public gNoPosteSelEnCours As Long
    Public gNoDepartementSelEnCours As Long

    Public gNoQuartSelEnCours As Long
    Public gNoAJSelEnCours As Long

    Public gNoReleveOdometreEnCours As Long
    Public gNoAutresFraisEnCours As Long


    Public ParamAction As ParamAjoutModif
    ''' <summary>
    ''' While set, this field holds a reference to a Form. That reference keeps the form object
    ''' reachable, even after the form is closed, until the field is cleared or reassigned.
    ''' </summary>
    Public FeuilleLstEnCours As System.Windows.Forms.Form
    'Numéro d'action en cours

    Public gActionEnCours As Integer
    ''' <summary>
    ''' Values of the action codes: gModif/Action.Modifier = 1, gAjout/Action.Ajouter = 2.
    ''' </summary>
    Public Enum Action As Integer
        Modifier = 1
        Ajouter = 2
    End Enum
    ''' <summary>
    ''' Declared from the enum members, so changing Action.Modifier or Action.Ajouter changes these
    ''' too. Both values are non-zero, so an action field still at its default of 0 matches neither.
    ''' </summary>
    Public Const gModif As Integer = Action.Modifier
    Public Const gAjout As Integer = Action.Ajouter
    ''' <summary>
    ''' No member has the value 0, but a field of this enum type defaults to 0. That default is none
    ''' of aucune, modifier or complet, and a Select Case over the three members matches nothing for
    ''' it.
    ''' </summary>
    Public Enum enum_CONFIG_ImportationDonnees As Integer
        aucune = 1
        modifier = 2
        complet = 3
    End Enum
    ''' <summary>
    ''' Kilometres = 1 is the only member. A field of this type defaults to 0, which is not that
    ''' member.
    ''' </summary>
    Public Enum enum_kmmi As Integer
        Kilometres = 1
    End Enum
    ''' <summary>
    ''' gNoSeqEnCours sits beside gActionEnCours. Each gAction...EnCours Integer below is declared
    ''' next to a gNoSeq...EnCours Long with the same suffix, and nothing here stops several pairs
    ''' from holding values at once.
    ''' </summary>
    Public gNoSeqEnCours As Long

    Public gActionPersonnelEnCours As Integer
    Public gNoSeqPersonnelEnCours As Long
    Public gActionImagesEnCours As Integer
    Public gNoSeqImagesEnCours As Long

    Public gActionAutresFraisEnCours As Integer
    Public gNoSeqAutresFraisEnCours As Long

    Public gActionPneusEnCours As Integer
    Public gNoSeqPneusEnCours As Long

    Public gActionAccidentsEnCours As Integer
    Public gNoSeqAccidentsEnCours As Long

    Public gActionVehiculesConduitsEnCours As Integer
    Public gNoSeqVehiculesConduitsEnCours As Long

    Public gActionFichiersVehiculesEnCours As Integer
    Public gNoSeqFichiersVehiculesEnCours As Long

    Public gActionFichiersConducteursEnCours As Integer
    Public gNoSeqFichiersConducteursEnCours As Long

    Public gActionPaiementEnCours As Integer
    Public gNoSeqPaiementEnCours As Long

    Public gActionAlertesEnCours As Integer
    Public gNoSeqAlertesEnCours As Long

    Public gActionReleveOdometreEnCours As Integer
    Public gNoSeqReleveOdometreEnCours As Long

    Public gActionPleinsEssenceEnCours As Integer
    Public gNoSeqPleinsEssenceEnCours As Long

    Public gActionRevenusEnCours As Integer
    Public gNoSeqRevenusEnCours As Long

    Public gActionLivraisonsEnCours As Integer
    Public gNoSeqLivraisonsEnCours As Long

    Public gActionPiecesEnCours As Integer
    Public gNoSeqPiecesEnCours As Long
    Public gActionProgrammeEntretienEnCours As Integer
    Public gNoSeqProgrammeEntretienEnCours As Long

    Public gActionEntretienEnCours As Integer
    Public gNoSeqEntretienEnCours As Long

    Public gActionDetailEntretienEnCours As Integer
    Public gNoSeqDetailEntretienEnCours As Long

    Public gActionDetailWorkOrdersEnCours As Integer
    Public gNoSeqDetailWorkOrdersEnCours As Long


    Public gActionAJEnCours As Integer
    Public gNoSeqAJEnCours As Long

    Public gActionMessEmplEnCours As Integer
    Public gNoSeqMessEmplEnCours As Long

    Public gActionREVEnCours As Integer
    Public gNoSeqREVEnCours As Long

    Public gActionDEPEnCours As Integer
    Public gNoSeqDEPEnCours As Long

    Public gActionPannesEnCours As Integer
    Public gNoSeqPannesEnCours As Long

    Public gActionWorkOrdersEnCours As Integer
    Public gNoSeqWorkOrdersEnCours As Long
    Public gChampsAModifier As String
    'Action permettant de Contôler le numéro de Tab du Form en cours

    Public gTabEnCours As Integer
    Public gNoProjetEnCours As Integer

    Public gModeInsertionTempsFT As Integer

    ''' <summary>
    ''' Each connection is Nothing until ConnexionDBase (Module1.ConnexionOdometreFeuilles.vb) creates and opens it, with
    ''' the FbConnRes* fields below; FermetureDBase closes and disposes them.
    ''' </summary>
    Public FbConn As OleDbConnection
    ''' <summary>
    ''' Six independent connections. As module fields they are shared by all code in the process, so
    ''' closing or reassigning one affects every routine using it, including one with a reader still
    ''' open on it.
    ''' </summary>
    Public FbConn2 As OleDbConnection
    Public FbConn3 As OleDbConnection
    Public FbConn4 As OleDbConnection
    Public FbConn5 As OleDbConnection
    Public FbConn6 As OleDbConnection

    ''' <summary>
    ''' Eight FbConnRes connections, one per name. Each is its own OleDbConnection, so work on one
    ''' does not share a transaction or an open reader with another.
    ''' </summary>
    Public FbConnResTransacLoc As OleDbConnection
    Public FbConnResUpdateAlertes As OleDbConnection
    Public FbConnResLastOdoReading As OleDbConnection
    Public FbConnResLastDateOdoReading As OleDbConnection
    Public FbConnResRetrieveEtatEntretien As OleDbConnection
    Public FbConnResRetrieveEtatAlertesVehicule As OleDbConnection
    Public FbConnResRetrieveEtatVehicule As OleDbConnection
    Public FbConnResRetUneValDBase As OleDbConnection

    'Declaration des constantes de la fonction ShelExecute

    Public Const SW_SHOW As Short = 5
    ''' <summary>
    ''' nShowCmd values for the ShellExecute declaration that follows: 5 shows the window at its
    ''' current size and position, and 3 shows it maximized. ShellExecute returns a value above 32
    ''' on success and 32 or less on error. Through the ShellExecuteA alias, strings are passed as
    ''' ANSI text in the current code page.
    ''' </summary>
    Public Const SW_SHOWMAXIMIZED As Short = 3

    'Fonction de lancement de Windows

    Public Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hwnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer

    ''' <summary>
    ''' A Declare without an access modifier is Public in a module. The Short result has its high
    ''' bit set, so it is negative, while the key with virtual-key code vKey is down at the moment
    ''' of the call.
    ''' </summary>
    Declare Function GetAsyncKeyState Lib "User32" (ByVal vKey As Integer) As Short

    ''' <summary>
    ''' ANSI entry point that writes into strRetour, so that string must already hold at least
    ''' intLongueurRetour characters, e.g. Space(10) with 10. The result counts the characters
    ''' written including the terminating null, e.g. 4 for three visible characters, or 0 on
    ''' failure. With intLongueurRetour 0, it returns the size needed instead.
    ''' </summary>
    Private Declare Function GetLocaleInfoA Lib "kernel32" _
        (ByVal intLocale As Integer, _
        ByVal intType As Integer, _
        ByVal strRetour As String, _
        ByVal intLongueurRetour As Integer) As Integer

    ''' <summary>
    ''' Win32 values for the ACL calls below. SE_FILE_OBJECT says the object name is a file or
    ''' folder path, DACL_SECURITY_INFORMATION limits the get or set to the DACL, and SET_ACCESS
    ''' replaces any existing access for the trustee.
    ''' </summary>
    Private Const SE_FILE_OBJECT As Integer = 1
    Private Const DACL_SECURITY_INFORMATION As Integer = 4
    Private Const SET_ACCESS As Integer = 2
    ''' <summary>
    ''' Access-right bits, combined with Or; e.g. READ_CONTROL Or WRITE_DAC gives &amp;H60000.
    ''' STANDARD_RIGHTS_READ and STANDARD_RIGHTS_WRITE equal READ_CONTROL, so adding them changes
    ''' nothing. ALL_ACCESS (&amp;H1F01FF) already contains SYNCHRONIZE, WRITE_OWNER, WRITE_DAC,
    ''' READ_CONTROL, DELETE and DELETE_CHILD.
    ''' </summary>
    Private Const SYNCHRONIZE As Integer = &H100000
    Private Const READ_CONTROL As Integer = &H20000
    Private Const WRITE_DAC As Integer = &H40000
    Private Const WRITE_OWNER As Integer = &H80000
    Private Const STANDARD_RIGHTS_READ As Integer = &H20000
    Private Const STANDARD_RIGHTS_WRITE As Integer = &H20000
    Private Const DELETE As Integer = &H10000
    Private Const DELETE_CHILD As Integer = 64
    Private Const ALL_ACCESS As Integer = &H1F01FF

    ''' <summary>
    ''' As an Integer literal, &amp;H80000000 is the sign bit, so GENERIC_READ reads as -2147483648,
    ''' and a test such as GENERIC_READ &gt; 0 is False. CONTAINER_INHERIT_ACE Or OBJECT_INHERIT_ACE
    ''' gives 3, which makes an entry on a folder apply to both its subfolders and its files.
    ''' </summary>
    Private Const GENERIC_ALL As Integer = &H10000000
    Private Const GENERIC_EXECUTE As Integer = &H20000000
    Private Const GENERIC_READ As Integer = &H80000000
    Private Const GENERIC_WRITE As Integer = &H40000000
    Private Const CONTAINER_INHERIT_ACE As Integer = &H2
    Private Const OBJECT_INHERIT_ACE As Integer = &H1
    ''' <summary>
    ''' The same values under the enum names that SetPermissions uses.
    ''' </summary>
    Private Enum SE_OBJECT_TYPE : SE_FILE_OBJECT = Module1.SE_FILE_OBJECT : End Enum
    ''' <summary>
    ''' Each enum has one member equal to the constant of the same name. Converting a member to
    ''' Integer for the Integer-typed Declare parameters gives back exactly that constant.
    ''' </summary>
    Private Enum SECURITY_INFORMATION : DACL_SECURITY_INFORMATION = Module1.DACL_SECURITY_INFORMATION : End Enum
    Private Enum ACCESS_MODE : SET_ACCESS = Module1.SET_ACCESS : End Enum
    Private Enum ACEINHERITANCE : CONTAINER_INHERIT_ACE = Module1.CONTAINER_INHERIT_ACE : OBJECT_INHERIT_ACE = Module1.OBJECT_INHERIT_ACE : End Enum

    ''' <summary>
    ''' Auto selects the Unicode entry points on NT-based Windows, so names pass as UTF-16. This
    ''' call only fills the EXPLICIT_ACCESS passed ByRef; nothing changes on disk until
    ''' SetNamedSecurityInfo runs.
    ''' </summary>
    Public Declare Auto Sub BuildExplicitAccessWithName Lib "AdvAPI32.DLL" (ByRef pExplicitAccess As EXPLICIT_ACCESS, ByVal pTrusteeName As String, ByVal AccessPermissions As Integer, ByVal AccessMode As Integer, ByVal Inheritance As Integer)
    ''' <summary>
    ''' Merges the entries into OldAcl, the DACL from GetNamedSecurityInfo, and returns a newly
    ''' allocated ACL in NewAcl. It returns 0 on success. The caller frees NewAcl with LocalFree
    ''' once SetNamedSecurityInfo has used it.
    ''' </summary>
    Public Declare Auto Function SetEntriesInAcl Lib "AdvAPI32.DLL" (ByVal cCountOfExplicitEntries As Integer, ByRef pListOfExplicitEntries As EXPLICIT_ACCESS, ByVal OldAcl As IntPtr, ByRef NewAcl As IntPtr) As Integer
    ''' <summary>
    ''' ppDacl points inside the block returned in ppSecurityDescriptor. That block must stay
    ''' allocated until SetEntriesInAcl has read the DACL, and then it is freed with LocalFree. The
    ''' function returns 0 on success or a Win32 error code otherwise.
    ''' </summary>
    Public Declare Auto Function GetNamedSecurityInfo Lib "AdvAPI32.DLL" (ByVal pObjectName As String, ByVal ObjectType As Integer, ByVal SecurityInfo As Integer, ByRef ppsidOwner As IntPtr, ByRef ppsidGroup As IntPtr, ByRef ppDacl As IntPtr, ByRef ppSacl As IntPtr, ByRef ppSecurityDescriptor As IntPtr) As Integer
    ''' <summary>
    ''' When only DACL_SECURITY_INFORMATION is passed, owner, group and SACL take IntPtr.Zero, and
    ''' the object's owner and group stay as they are. The caller needs WRITE_DAC on the object; the
    ''' function returns 0 on success.
    ''' </summary>
    Public Declare Auto Function SetNamedSecurityInfo Lib "AdvAPI32.DLL" (ByVal pObjectName As String, ByVal ObjectType As Integer, ByVal SecurityInfo As Integer, ByVal psidOwner As IntPtr, ByVal psidGroup As IntPtr, ByVal pDacl As IntPtr, ByVal pSacl As IntPtr) As Integer


    ''' <summary>
    ''' The system allocates bufptr, and it must be released with NetApiBufferFree after reading
    ''' entriesread records, including when the call returns ERROR_MORE_DATA (234). PrefMaxLen -1
    ''' asks for every entry in one buffer. IntPtr.Zero for Servername and Domain means the local
    ''' computer and its primary domain.
    ''' </summary>
    Private Declare Unicode Function NetServerEnum Lib "netapi32" (ByVal Servername As IntPtr, ByVal Level As Integer, ByRef bufptr As IntPtr, ByVal PrefMaxLen As Integer, ByRef entriesread As Integer, ByRef TotalEntries As Integer, ByVal serverType As Integer, ByVal Domain As IntPtr, ByVal ResumeHandle As IntPtr) As Integer
    Public Declare Unicode Function NetApiBufferFree Lib "netapi32.dll" _
        (ByVal buffer As IntPtr) As Long


    ''' <summary>
    ''' Same types as gModeCalculTaxe, gTaxe1 and gTaxe2 near the top. Values move between the two
    ''' sets only by explicit assignment, so changing the top set after a copy leaves these as they
    ''' were.
    ''' </summary>
    Public gFAModeCalculTaxeEnCours As Integer
    Public gFATaxe1EnCours As Double
    Public gFATaxe2EnCours As Double

    ''' <summary>
    ''' In VB.NET a single As clause applies to every name before it, so ResW and ResH are both
    ''' String. Any arithmetic on them first converts the text back to a number.
    ''' </summary>
    Public ResW, ResH As String  ' Global Variables For The Screen Resolution

    Public gbAnnulationModif As Boolean
    ''' <summary>
    ''' These dialog results are Strings, not DialogResult values. Comparing them is a text
    ''' comparison governed by the file's Option Compare setting.
    ''' </summary>
    Public gDialogResult As String
    Public gDialogResult1 As String
    Public gDialogResult2 As String

    ''' <summary>
    ''' Compile-time constant True. An If on it is resolved at build time, so its False branch never
    ''' runs until this value is changed and the code rebuilt.
    ''' </summary>
    Public Const bImpressionAvecBoiteDialogue As Boolean = True
End Module
