Imports System.Data.OleDb

Public Class Frm_About
    ''' <summary>
    ''' Activation code read from the first ReglesCompil column; it is displayed only when the
    ''' edition is not the trial "D".
    ''' </summary>
    Dim CodeActivation As String
    Dim FBReader As OleDbDataReader
    Private Sub Frm_About_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Récupérer la version du logiciel
        UpdateDataEdition()
        lblVersion.Text = Application.ProductVersion
        lblCopyright.Text = MLString.ml_string(792, "Copyright ") & System.DateTime.Now.Year & MLString.ml_string(2223, " - Torvotia Soft - Tous droits réservés")
    End Sub

    Private Sub btnEnregistrer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnregistrer.Click
        ' ShowDialog blocks until the activation form closes, so the refresh on the next line sees
        ' its result.
        Frm_Activation.ShowDialog()
        UpdateDataEdition()
    End Sub

    Public Sub UpdateDataEdition()
        LectureFBReader(FBReader, "SELECT rcCodeActivation, rcTorvotiaSoftID FROM ReglesCompil", Nothing)
        ' Only the first row returned is used, and both columns are read as strings.
        FBReader.Read()
        CodeActivation = FBReader.GetString(0)
        lblCodeIdentification.Text = FBReader.GetString(1)
        FBReader.Close()

        ' Codes are compared exactly, so "PRO50N" gives "Pro 50 Network Edition" and any unlisted
        ' code leaves lblEdition as it was.
        If Version_Pro_Home = "D" Then
            lblEdition.Text = "Trial Edition"
        End If
        If Version_Pro_Home = "H" Then
            lblEdition.Text = "Home Edition"
        End If
        If Version_Pro_Home = "P" Then
            lblEdition.Text = "Pro Manager Edition"
        End If
        If Version_Pro_Home = "PN" Then
            lblEdition.Text = "Pro Manager Network Edition"
        End If
        If Version_Pro_Home = "PRO15" Then
            lblEdition.Text = "Pro 15 Edition"
        End If
        If Version_Pro_Home = "PRO15N" Then
            lblEdition.Text = "Pro 15 Network Edition"
        End If
        If Version_Pro_Home = "PRO50" Then
            lblEdition.Text = "Pro 50 Edition"
        End If
        If Version_Pro_Home = "PRO50N" Then
            lblEdition.Text = "Pro 50 Network Edition"
        End If
        If Version_Pro_Home = "PRO200" Then
            lblEdition.Text = "Pro 200 Edition"
        End If
        If Version_Pro_Home = "PRO200N" Then
            lblEdition.Text = "Pro 200 Network Edition"
        End If


        ' A trial shows the localized "not activated" text instead of the stored code.
        If Version_Pro_Home = "D" Then
            lblCodeActivation.Text = MLString.ml_string(788, "Non activée!")
        Else
            lblCodeActivation.Text = CodeActivation
        End If

    End Sub

End Class
