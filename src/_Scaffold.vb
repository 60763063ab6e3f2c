' TEMPORARY SCAFFOLD: placeholder declarations so that the build gets past the declaration phase.
' Each helper deletes its entry here when its real file lands. This file must be gone at the end.
Public Class Frm_PrgBar
    Inherits System.Windows.Forms.Form
    Public lblMessage As New Label, ProgressBar1 As New ProgressBar
End Class
Public Class Frm_ProgrammeEntretienListeGlobale
    Inherits System.Windows.Forms.Form
    Public NoSeqEnCoursProgrammeEntretien As Integer, NoSeqVehiculeEnCours As Integer
    Public Sub RefreshDatagridProgrammeEntretien(ByVal a As Object, ParamArray b() As Object)
    End Sub
End Class
Public Class Frm_SelListeEntretien
    Inherits System.Windows.Forms.Form
    Public NoTemplateSelEnCours As Integer
End Class
Public Class Frm_FichiersVehiculesAjoutModif
    Inherits System.Windows.Forms.Form
    Public NoVehiculeEnCours As Integer
End Class
Public Class LoginForm1
    Inherits System.Windows.Forms.Form
End Class
Public Class Frm_GroupeVE_Usagers
    Inherits System.Windows.Forms.Form
End Class
Public Class Frm_AideAchat
    Inherits System.Windows.Forms.Form
End Class
Public Class Frm_Activation
    Inherits System.Windows.Forms.Form
End Class
Public Class SelectLanguage
    Inherits System.Windows.Forms.Form
    Public Sub LoadSettingsAndShow(ByVal f As Boolean)
    End Sub
End Class
Partial Public Class Frm_Main
    Private Sub InitializeComponent()
    End Sub
End Class
