' Stand-in for the MlRuntime localisation runtime's language chooser (SelectLanguage), which
' can't be had here. A small window with the language list and OK/Cancel; the choice is kept in
' langue.cfg under the user's application-data folder (VehicleFleetManager, as config.cfg).
' LoadSettingsAndShow(False) reads the saved choice and asks only when none is saved;
' LoadSettingsAndShow(True) asks. OK saves the choice and raises MlRuntime.LanguageChanged.
' Only French ships.
Namespace Global.MlRuntime

    Public Class SelectLanguage
        Inherits System.Windows.Forms.Form

        ' Codes and names of the languages that ship, in the same order.
        Private ReadOnly sCodesLangues() As String = {"fr"}
        Private ReadOnly sNomsLangues() As String = {"Français"}

        Private lblLangue As New System.Windows.Forms.Label
        Private lstLangues As New System.Windows.Forms.ListBox
        Private btnOK As New System.Windows.Forms.Button
        Private btnAnnuler As New System.Windows.Forms.Button

        Public Sub New()
            Me.Text = ml_string(9100, "Langue")
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            Me.ClientSize = New System.Drawing.Size(260, 170)

            lblLangue.Location = New System.Drawing.Point(12, 12)
            lblLangue.Size = New System.Drawing.Size(236, 20)
            lblLangue.Text = ml_string(9101, "Choisissez la langue du programme :")

            lstLangues.Location = New System.Drawing.Point(12, 35)
            lstLangues.Size = New System.Drawing.Size(236, 82)
            lstLangues.Items.AddRange(sNomsLangues)
            lstLangues.SelectedIndex = 0

            btnOK.Location = New System.Drawing.Point(82, 130)
            btnOK.Size = New System.Drawing.Size(80, 27)
            btnOK.Text = ml_string(9102, "OK")
            btnOK.DialogResult = System.Windows.Forms.DialogResult.OK

            btnAnnuler.Location = New System.Drawing.Point(168, 130)
            btnAnnuler.Size = New System.Drawing.Size(80, 27)
            btnAnnuler.Text = ml_string(9103, "Annuler")
            btnAnnuler.DialogResult = System.Windows.Forms.DialogResult.Cancel

            Me.Controls.Add(lblLangue)
            Me.Controls.Add(lstLangues)
            Me.Controls.Add(btnOK)
            Me.Controls.Add(btnAnnuler)
            Me.AcceptButton = btnOK
            Me.CancelButton = btnAnnuler
        End Sub

        Public Sub LoadSettingsAndShow(ByVal forceShow As Boolean)
            Dim iLangue As Integer = System.Array.IndexOf(sCodesLangues, LireChoixLangue())

            ' A saved choice that is not (or no longer) shipped counts as missing.
            If iLangue >= 0 Then lstLangues.SelectedIndex = iLangue

            If forceShow Or iLangue < 0 Then
                ' Cancel keeps the language in use and saves nothing.
                If Me.ShowDialog() = System.Windows.Forms.DialogResult.OK AndAlso lstLangues.SelectedIndex >= 0 Then
                    EcrireChoixLangue(sCodesLangues(lstLangues.SelectedIndex))
                    MlRuntime.RaiseLanguageChanged()
                End If
            End If
        End Sub

        Private Function CheminFichierLangue() As String
            Return System.IO.Path.Combine(System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData), "VehicleFleetManager", "langue.cfg")
        End Function

        ' Empty when nothing is saved.
        Private Function LireChoixLangue() As String
            If Not System.IO.File.Exists(CheminFichierLangue()) Then Return ""
            Return System.IO.File.ReadAllText(CheminFichierLangue()).Trim()
        End Function

        Private Sub EcrireChoixLangue(ByVal sCodeLangue As String)
            System.IO.Directory.CreateDirectory(System.IO.Path.GetDirectoryName(CheminFichierLangue()))
            System.IO.File.WriteAllText(CheminFichierLangue(), sCodeLangue)
        End Sub

    End Class

End Namespace
