' Shared set-up for the tests: a fresh data folder with an embedded database made from the
' program's schema, through the program's own connection code (Module1.ConnexionDBase).
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module TestDatabase

    ''' <summary>
    ''' Points the program at a new empty data folder (config.cfg slots 2 and 3) and connects,
    ''' which creates GESTIONFLOTTE.FDB there. Returns the data folder.
    ''' </summary>
    Public Function NouvelleBase() As String
        Dim sDossier As String = Path.Combine(Path.GetTempPath(), "vfm-test-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(sDossier)
        ReDim gTablFichier(999)
        For i As Integer = 0 To 999
            gTablFichier(i) = ""
        Next
        gTablFichier(2) = "(local)"
        gTablFichier(3) = sDossier
        sCheminApplicationDataFolder = sDossier
        sCheminData = sDossier
        Assert.True(ConnexionDBase(), gsErreurConnexion)
        Return sDossier
    End Function

    ' A fresh database, the workstation settings at the defaults Frm_Main's Load gives an empty
    ' config.cfg (widths 100, columns and boxes ticked), and the settings folder.
    Public Function NouvelleBaseEtConfig() As String
        NouvelleBaseEtConfig = NouvelleBase()
        Directory.CreateDirectory(Path.Combine(NouvelleBaseEtConfig, "VehicleFleetManager"))
        For Each Champ As System.Reflection.FieldInfo In GetType(Module1).GetFields()
            If Not Champ.FieldType Is GetType(Integer) OrElse Not Champ.Name Like "g#*" Then Continue For
            If Champ.Name Like "g*LargColonne*" Then
                Champ.SetValue(Nothing, 100)
            ElseIf Champ.Name Like "g*LargFenetre*" Or Champ.Name Like "g*HautFenetre*" Then
                Champ.SetValue(Nothing, 700)
            ElseIf Champ.Name Like "g*Colonne*" Or Champ.Name Like "g*[Cc]hk*" Then
                Champ.SetValue(Nothing, 1)
            End If
        Next
    End Function

    ''' <summary>
    ''' Runs Faire inside the next showing of Fenetre, a dialog that the code under test opens, as
    ''' the user's typing and clicks. It waits for VisibleChanged, not Shown: a dialog that the
    ''' program hides rather than disposes raises Shown only once. An exception there closes the
    ''' window and is handed to Erreur.
    ''' </summary>
    Public Sub AuAffichage(ByVal Fenetre As Form, ByVal Faire As System.Action, ByVal Erreur As Action(Of Exception))
        Dim h As EventHandler = Nothing
        h = Sub()
                If Not Fenetre.Visible Then Return
                RemoveHandler Fenetre.VisibleChanged, h
                If Not Fenetre.IsHandleCreated Then Fenetre.Close() : Return
                Fenetre.BeginInvoke(Sub()
                                        Try
                                            Faire.Invoke()
                                        Catch ex As Exception
                                            Erreur(ex)
                                            If Not Fenetre.IsDisposed Then Fenetre.Close()
                                        End Try
                                    End Sub)
            End Sub
        AddHandler Fenetre.VisibleChanged, h
    End Sub

    ''' <summary>
    ''' Runs Faire as a French user would: under the fr-FR culture, put back afterwards.
    ''' </summary>
    Public Sub EnFrancais(ByVal Faire As System.Action)
        Dim Culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("fr-FR")
        Try
            Faire.Invoke()
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = Culture
        End Try
    End Sub

End Module
