' Handles application-wide events: an unhandled exception asks the user whether to send a failure
' report, then shows it in a dialog and opens a mail message to support. After that handler runs,
' the process ends if the exception is set to close the application. At startup, an idle handler
' is registered and the language selection form is shown and then disposed.
Namespace My

    Partial Friend Class MyApplication
        Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            ' Ce code est exécuté lors de l'apparition d'exceptions non interceptées.
            Dim sDevEmail As String = "support@helpdesk.example"
            Dim MessageBody As String
            Dim Subject As String
            Dim CultureEnCours As String
            Dim VersionEnCours As String
            Dim DateEnCours As String
            Dim strError As String = MLString.ml_string(2221, "Une erreur s'est produite pendant l'exécution de ") & "Vehicle Fleet Manager" & MLString.ml_string(2220, ". Un rapport a été créé. Souhaitez-vous envoyer ce rapport à nos programmeurs afin qu'ils corrigent ce problème le plus rapidement possible?")

            ' Only a Yes answer builds and sends the report; No leaves the handler with nothing
            ' done.
            Select Case MsgBox(strError, MsgBoxStyle.Critical Or MsgBoxStyle.YesNo)
                Case MsgBoxResult.Yes
                    CultureEnCours = Globalization.CultureInfo.CurrentCulture.EnglishName
                    ' The version line joins the globals sVersionEnCours and sOSEnCours.
                    VersionEnCours = sVersionEnCours & ", OS : " & sOSEnCours
                    DateEnCours = DateTime.Now.ToString
                    Subject = MLString.ml_string(2222, "Rapport de défaillance - ") & "Vehicle Fleet Manager"

                    MessageBody = "Culture : " + CultureEnCours + "%0A%0aVersion : " + VersionEnCours + "%0A%0aDate : " + DateEnCours + "%0A%0aMessage : " + e.Exception.Message + "%0A%0aRequete : " + gsQueryEnCours + "%0A%0aSource : " & e.Exception.Source & "%0A%0aTargetSite : " & e.Exception.TargetSite.ToString & "%0A%0aStackTrace : " & e.Exception.StackTrace

                    ' This body is the one that gets shown and mailed; each field sits on its own
                    ' line.
                    MessageBody = "Culture : " + CultureEnCours _
                                + Environment.NewLine + "Version : " + VersionEnCours _
                                + Environment.NewLine + "Date : " + DateEnCours _
                                + Environment.NewLine + "Message : " + e.Exception.Message _
                                + Environment.NewLine + "Query : " + gsQueryEnCours _
                                + Environment.NewLine + "StackTrace : " & e.Exception.StackTrace
                    ' The report appears in a modal dialog first, so the mail message opens only
                    ' after the user closes it.
                    Frm_MessageErreur.txtMessage.Text = MessageBody
                    Frm_MessageErreur.ShowDialog()

                    Try
                        ' EscapeDataString percent-encodes the subject and body so spaces,
                        ' newlines, "&" and "?" cannot break the mailto URI; for example, "Date :
                        ' " becomes "Date%20%3A%20". Any exception from starting the mail program
                        ' is caught, so the handler still finishes.
                        System.Diagnostics.Process.Start("mailto:" + sDevEmail + "?subject=" + Uri.EscapeDataString(Subject) + "&body=" + Uri.EscapeDataString(MessageBody))

                    Catch ex As Exception
                    End Try
                Case MsgBoxResult.No
            End Select
        End Sub

        ''' <summary>
        ''' Once the handler has run and Application.Exit has closed the windows, the process ends:
        ''' under Mono, Application.Exit called inside a dialog ends only the dialog's loop.
        ''' </summary>
        Protected Overrides Function OnUnhandledException(ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) As Boolean
            ' The base call raises UnhandledException, which runs the handler above before
            ' ExitApplication is read.
            OnUnhandledException = MyBase.OnUnhandledException(e)
            If e.ExitApplication Then End
        End Function

        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            ' The Idle handler is added before any form is shown, so it runs each time the message
            ' loop goes idle from startup on.
            AddHandler System.Windows.Forms.Application.Idle, AddressOf RetablirFenetresApresDialogue
            Dim frmSelectLanguage As New SelectLanguage
            frmSelectLanguage.LoadSettingsAndShow(False)
            ' The language form is disposed as soon as the call returns, so no instance is kept
            ' afterwards.
            frmSelectLanguage.Dispose()
            frmSelectLanguage = Nothing
        End Sub

        Private Sub MyApplication_Shutdown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shutdown

        End Sub
    End Class

End Namespace
