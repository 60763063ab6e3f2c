''' <summary>
''' Shows a dialog whose picture follows the current culture each time it becomes visible, offers a
''' download prompt when it loads, and closes from its button. If the opt-out box is ticked, the
''' button first saves a flag: it goes into a global and into slot 475 of a shared settings array,
''' and the whole array is then written to a config file under the application data folder.
''' </summary>
Public Class Frm_Explications

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If chkNePasAfficher.Checked = True Then
            g475NePlusAfficherFrm_Explications = "1"
            ' The whole array is rewritten, so slot 475 must mirror the global or the saved file
            ' would lose the flag.
            gTablFichier(475) = g475NePlusAfficherFrm_Explications
            Call WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)
        End If
        Me.Close()
    End Sub

    Private Sub Frm_Explications_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        Dim sTXT As String = ""
        If Me.Visible = True Then

            ' The tag is upper-cased to match the patterns, so "fr-CA" becomes "FR-CA" and matches
            ' "*FR*". French is tested before Spanish, "es-ES" shows the Spanish picture, and any
            ' other tag falls back to English.
            sTXT = UCase(System.Globalization.CultureInfo.CurrentCulture.IetfLanguageTag.ToString())
            If sTXT Like UCase("*fr*") Then
                PictureBoxES.Visible = False
                PictureBoxFR.Visible = True
                PictureBoxEN.Visible = False
            ElseIf sTXT Like UCase("*es*") Then
                PictureBoxES.Visible = True
                PictureBoxFR.Visible = False
                PictureBoxEN.Visible = False
            Else
                PictureBoxES.Visible = False
                PictureBoxFR.Visible = False
                PictureBoxEN.Visible = True
            End If

        End If
    End Sub

    Private Sub Frm_Explications_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim response As MsgBoxResult = MsgBox("4.0 version is now available! Would you like to download it and give it a try?", MsgBoxStyle.YesNo, "Vehicle Fleet Manager")

        If response = MsgBoxResult.Yes Then
            Try
                ' Any failure to start the process is caught and ignored, so the form still
                ' finishes loading.
                Process.Start("https://www.zaltelin.com/download/vfm40.exe")
            Catch ex As Exception

            End Try
        End If
    End Sub
End Class
