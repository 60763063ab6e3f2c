' Lets the user switch fifteen columns on or off, each column backed by one shared integer flag
' where 1 means checked and anything else means unchecked. On load the flags are copied into the
' fifteen checkboxes. The save button or the Enter key runs Enregistrer, which writes the checkbox
' states back into the flags, copies them as text into slots 379 to 393 of the shared gTablFichier
' array, and writes that whole array to config.cfg. Cancel closes the form without touching the
' flags or the file.
Imports System.Windows.Forms

Public Class Frm_GestionColonnesPneusListeGlobale

    ''' <summary>
    ''' The order of the steps matters. Each flag is set first, then copied into the array, and only
    ''' then is the file written, so a flag set after the write would not be saved. For example, if
    ''' chkColonne3 is checked, g382ColonnePneusGlobal3 becomes 1 and gTablFichier(382) becomes "1".
    ''' </summary>
    Public Sub Enregistrer()

        If chkColonne0.Checked Then
            g379ColonnePneusGlobal0 = 1
        Else
            g379ColonnePneusGlobal0 = 0
        End If

        If chkColonne1.Checked Then
            g380ColonnePneusGlobal1 = 1
        Else
            g380ColonnePneusGlobal1 = 0
        End If

        If chkColonne2.Checked Then
            g381ColonnePneusGlobal2 = 1
        Else
            g381ColonnePneusGlobal2 = 0
        End If

        If chkColonne3.Checked Then
            g382ColonnePneusGlobal3 = 1
        Else
            g382ColonnePneusGlobal3 = 0
        End If

        If chkColonne4.Checked Then
            g383ColonnePneusGlobal4 = 1
        Else
            g383ColonnePneusGlobal4 = 0
        End If

        If chkColonne5.Checked Then
            g384ColonnePneusGlobal5 = 1
        Else
            g384ColonnePneusGlobal5 = 0
        End If

        If chkColonne6.Checked Then
            g385ColonnePneusGlobal6 = 1
        Else
            g385ColonnePneusGlobal6 = 0
        End If

        If chkColonne7.Checked Then
            g386ColonnePneusGlobal7 = 1
        Else
            g386ColonnePneusGlobal7 = 0
        End If

        If chkColonne8.Checked Then
            g387ColonnePneusGlobal8 = 1
        Else
            g387ColonnePneusGlobal8 = 0
        End If

        If chkColonne9.Checked Then
            g388ColonnePneusGlobal9 = 1
        Else
            g388ColonnePneusGlobal9 = 0
        End If

        If chkColonne10.Checked Then
            g389ColonnePneusGlobal10 = 1
        Else
            g389ColonnePneusGlobal10 = 0
        End If

        If chkColonne11.Checked Then
            g390ColonnePneusGlobal11 = 1
        Else
            g390ColonnePneusGlobal11 = 0
        End If

        If chkColonne12.Checked Then
            g391ColonnePneusGlobal12 = 1
        Else
            g391ColonnePneusGlobal12 = 0
        End If

        If chkColonne13.Checked Then
            g392ColonnePneusGlobal13 = 1
        Else
            g392ColonnePneusGlobal13 = 0
        End If

        If chkColonne14.Checked Then
            g393ColonnePneusGlobal14 = 1
        Else
            g393ColonnePneusGlobal14 = 0
        End If


        ' Each array index equals the numeric prefix of its flag, from 379 for column 0 to 393 for
        ' column 14. Changing an index would overwrite a different setting in the same array.
        gTablFichier(379) = g379ColonnePneusGlobal0.ToString
        gTablFichier(380) = g380ColonnePneusGlobal1.ToString
        gTablFichier(381) = g381ColonnePneusGlobal2.ToString
        gTablFichier(382) = g382ColonnePneusGlobal3.ToString
        gTablFichier(383) = g383ColonnePneusGlobal4.ToString
        gTablFichier(384) = g384ColonnePneusGlobal5.ToString
        gTablFichier(385) = g385ColonnePneusGlobal6.ToString
        gTablFichier(386) = g386ColonnePneusGlobal7.ToString
        gTablFichier(387) = g387ColonnePneusGlobal8.ToString
        gTablFichier(388) = g388ColonnePneusGlobal9.ToString
        gTablFichier(389) = g389ColonnePneusGlobal10.ToString
        gTablFichier(390) = g390ColonnePneusGlobal11.ToString
        gTablFichier(391) = g391ColonnePneusGlobal12.ToString
        gTablFichier(392) = g392ColonnePneusGlobal13.ToString
        gTablFichier(393) = g393ColonnePneusGlobal14.ToString
        ' The entire gTablFichier array is written, not just these fifteen slots. Every other slot
        ' is saved with whatever value it currently holds in memory.
        WriteFile(sCheminApplicationDataFolder & "\VehicleFleetManager\config.cfg", gTablFichier)
        ' After Dispose this form instance cannot be shown again, so each new edit needs a fresh
        ' instance of the form.
        Me.Close()
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' This handler and the Enter key handler below share one save path, so both give the same
    ''' result.
    ''' </summary>
    Private Sub btnEnregistrer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnregistrer.Click

        Enregistrer()

    End Sub

    ''' <summary>
    ''' Keys.Enter is compared as a character, ChrW(13), so only a carriage-return key press starts
    ''' the save.
    ''' </summary>
    Private Sub Frm_KeyPressAjoutModif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress

        'si ENTER est enfoncee, enregistrement
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            Enregistrer()
        End If

    End Sub


    ''' <summary>
    ''' This is the reverse of the mapping in Enregistrer. A flag value of exactly 1 checks its box,
    ''' and any other value, such as 0 or 2, leaves it unchecked. Saving afterwards therefore
    ''' rewrites such a value as 0.
    ''' </summary>
    Private Sub Frm_Personnaliser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If g379ColonnePneusGlobal0 = 1 Then
            chkColonne0.Checked = True
        Else
            chkColonne0.Checked = False
        End If

        If g380ColonnePneusGlobal1 = 1 Then
            chkColonne1.Checked = True
        Else
            chkColonne1.Checked = False
        End If

        If g381ColonnePneusGlobal2 = 1 Then
            chkColonne2.Checked = True
        Else
            chkColonne2.Checked = False
        End If

        If g382ColonnePneusGlobal3 = 1 Then
            chkColonne3.Checked = True
        Else
            chkColonne3.Checked = False
        End If

        If g383ColonnePneusGlobal4 = 1 Then
            chkColonne4.Checked = True
        Else
            chkColonne4.Checked = False
        End If

        If g384ColonnePneusGlobal5 = 1 Then
            chkColonne5.Checked = True
        Else
            chkColonne5.Checked = False
        End If

        If g385ColonnePneusGlobal6 = 1 Then
            chkColonne6.Checked = True
        Else
            chkColonne6.Checked = False
        End If

        If g386ColonnePneusGlobal7 = 1 Then
            chkColonne7.Checked = True
        Else
            chkColonne7.Checked = False
        End If

        If g387ColonnePneusGlobal8 = 1 Then
            chkColonne8.Checked = True
        Else
            chkColonne8.Checked = False
        End If

        If g388ColonnePneusGlobal9 = 1 Then
            chkColonne9.Checked = True
        Else
            chkColonne9.Checked = False
        End If

        If g389ColonnePneusGlobal10 = 1 Then
            chkColonne10.Checked = True
        Else
            chkColonne10.Checked = False
        End If

        If g390ColonnePneusGlobal11 = 1 Then
            chkColonne11.Checked = True
        Else
            chkColonne11.Checked = False
        End If

        If g391ColonnePneusGlobal12 = 1 Then
            chkColonne12.Checked = True
        Else
            chkColonne12.Checked = False
        End If

        If g392ColonnePneusGlobal13 = 1 Then
            chkColonne13.Checked = True
        Else
            chkColonne13.Checked = False
        End If

        If g393ColonnePneusGlobal14 = 1 Then
            chkColonne14.Checked = True
        Else
            chkColonne14.Checked = False
        End If

    End Sub

    ''' <summary>
    ''' The flags are only changed inside Enregistrer, so closing here drops every checkbox change
    ''' and leaves both the flags and config.cfg as they were.
    ''' </summary>
    Private Sub btnAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnuler.Click
        Close()
        Dispose()
    End Sub
End Class
