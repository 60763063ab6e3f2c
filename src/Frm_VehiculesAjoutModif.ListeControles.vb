Imports System.Windows.Forms.CheckBox
Imports System.Windows.Forms.RadioButton



Partial Public Class Frm_VehiculesAjoutModif
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the typed lists from the form's current controls, so InitializeComponent must have
    ''' run first. Each scan reaches only the direct children of the container it walks. Controls
    ''' inside a panel, or inside a group box that is not one of the named ones below, are never
    ''' collected.
    ''' </summary>
    Public Sub FillListeControles()

        ' Clearing first makes a repeated call rebuild the lists instead of adding every control a
        ' second time.
        Me.CasesTexte.Clear()
        Me.CasesACocher.Clear()
        Me.BoitesImage.Clear()
        Me.DateTimePicks.Clear()
        Me.GroupBoxes.Clear()
        Me.BoutonsRadio.Clear()
        Me.ComboBoxes.Clear()


        ' Each list's order follows the scans: top-level controls, then the named group boxes in
        ' the fixed sequence below, then ComboBox29, then the tab pages. Inside one container the
        ' order is that of its Controls collection, not of the names, so ComboBox10 may come
        ' before ComboBox2. Code that reads these lists by index depends on this sequence.
        For Each Ctl In Me.Controls

            ' Est-ce que le contrôle est une case de texte ?
            ' Si oui, il est ajouté à la liste __Cases_Texte__ puis la boucle passe au contrôle suivant
            If TypeOf Ctl Is TextBox And Ctl.Name Like "Txt_Feuille*" Then : Me.CasesTexte.Add(Ctl) : Continue For

                ' Est-ce que contrôle est une case à cocher ?
                ' Si oui, il est ajouté à la liste __Cases_Cocher__ puis la boucle passe au contrôle suivant
            ElseIf TypeOf Ctl Is CheckBox And Ctl.Name Like "ChkBox*" Then : Me.CasesACocher.Add(Ctl) : Continue For

                ' Est-ce que contrôle est une boîte image ?
                ' Si oui, il est ajouté à la liste __Boites_Image__ puis la boucle passe au contrôle suivant
            ElseIf TypeOf Ctl Is PictureBox And Ctl.Name Like "PictureBox*" Then : Me.BoitesImage.Add(Ctl) : Continue For

                ' Est-ce que contrôle est un calendrier ?
                ' Si oui, il est ajouté à la liste __DateTime_Pickers__ puis la boucle passe au contrôle suivant
            ElseIf TypeOf Ctl Is DateTimePicker And Ctl.Name Like "DateTimePicker*" Then : Me.DateTimePicks.Add(Ctl) : Continue For

                ' Est-ce que contrôle est un GroupBox ?
                ' Si oui, il est ajouté à la liste __GoupBoxes__ puis la boucle passe au contrôle suivant
            ElseIf TypeOf Ctl Is GroupBox And Ctl.Name Like "GroupBox*" Then : Me.GroupBoxes.Add(Ctl) : Continue For

            ElseIf TypeOf Ctl Is ComboBox And Ctl.Name Like "ComboBox*" Then : Me.ComboBoxes.Add(Ctl) : Continue For

            End If
        Next

        ' Pour définir les contrôles contenus dans les différents GroupBoxes
        For Each Ctl In Me.GroupBox1.Controls

            ' Adding a Control to a typed list such as List(Of TextBox) relies on an implicit
            ' narrowing conversion, which compiles only with Option Strict Off. The TypeOf test
            ' beforehand keeps that conversion from failing at run time. A control needs both the
            ' right type and the right name prefix; matching only one of them means it is skipped.
            If TypeOf Ctl Is TextBox And Ctl.Name Like "Txt_Feuille*" Then : Me.CasesTexte.Add(Ctl) : Continue For
            ElseIf TypeOf Ctl Is CheckBox And Ctl.Name Like "ChkBox*" Then : Me.CasesACocher.Add(Ctl) : Continue For
            ElseIf TypeOf Ctl Is PictureBox And Ctl.Name Like "PictureBox*" Then : Me.BoitesImage.Add(Ctl) : Continue For
            ElseIf TypeOf Ctl Is DateTimePicker And Ctl.Name Like "DateTimePicker*" Then : Me.DateTimePicks.Add(Ctl) : Continue For
            ElseIf TypeOf Ctl Is GroupBox And Ctl.Name Like "GroupBox*" Then : Me.GroupBoxes.Add(Ctl) : Continue For
            ElseIf TypeOf Ctl Is ComboBox And Ctl.Name Like "ComboBox*" Then : Me.ComboBoxes.Add(Ctl) : Continue For

            End If
        Next

        For Each Ctl In Me.GroupBox2.Controls

            If TypeOf Ctl Is TextBox And Ctl.Name Like "Txt_Feuille*" Then : Me.CasesTexte.Add(Ctl) : Continue For
            ElseIf TypeOf Ctl Is CheckBox And Ctl.Name Like "ChkBox*" Then : Me.CasesACocher.Add(Ctl) : Continue For
            ElseIf TypeOf Ctl Is PictureBox And Ctl.Name Like "PictureBox*" Then : Me.BoitesImage.Add(Ctl) : Continue For
            ElseIf TypeOf Ctl Is DateTimePicker And Ctl.Name Like "DateTimePicker*" Then : Me.DateTimePicks.Add(Ctl) : Continue For
            ElseIf TypeOf Ctl Is GroupBox And Ctl.Name Like "GroupBox*" Then : Me.GroupBoxes.Add(Ctl) : Continue For
            ElseIf TypeOf Ctl Is ComboBox And Ctl.Name Like "ComboBox*" Then : Me.ComboBoxes.Add(Ctl) : Continue For

            End If
        Next

        For Each Ctl In Me.GroupBox3.Controls

            If TypeOf Ctl Is TextBox And Ctl.Name Like "Txt_Feuille*" Then : Me.CasesTexte.Add(Ctl) : Continue For
            ElseIf TypeOf Ctl Is CheckBox And Ctl.Name Like "ChkBox*" Then : Me.CasesACocher.Add(Ctl) : Continue For
            ElseIf TypeOf Ctl Is PictureBox And Ctl.Name Like "PictureBox*" Then : Me.BoitesImage.Add(Ctl) : Continue For
            ElseIf TypeOf Ctl Is DateTimePicker And Ctl.Name Like "DateTimePicker*" Then : Me.DateTimePicks.Add(Ctl) : Continue For
            ElseIf TypeOf Ctl Is GroupBox And Ctl.Name Like "GroupBox*" Then : Me.GroupBoxes.Add(Ctl) : Continue For
            ElseIf TypeOf Ctl Is ComboBox And Ctl.Name Like "ComboBox*" Then : Me.ComboBoxes.Add(Ctl) : Continue For

            End If
        Next

        For Each Ctl In Me.GroupBox4.Controls

            If TypeOf Ctl Is TextBox And Ctl.Name Like "Txt_Feuille*" Then : Me.CasesTexte.Add(Ctl) : Continue For
            ElseIf TypeOf Ctl Is CheckBox And Ctl.Name Like "ChkBox*" Then : Me.CasesACocher.Add(Ctl) : Continue For
            ElseIf TypeOf Ctl Is PictureBox And Ctl.Name Like "PictureBox*" Then : Me.BoitesImage.Add(Ctl) : Continue For
            ElseIf TypeOf Ctl Is DateTimePicker And Ctl.Name Like "DateTimePicker*" Then : Me.DateTimePicks.Add(Ctl) : Continue For
            ElseIf TypeOf Ctl Is GroupBox And Ctl.Name Like "GroupBox*" Then : Me.GroupBoxes.Add(Ctl) : Continue For
            ElseIf TypeOf Ctl Is ComboBox And Ctl.Name Like "ComboBox*" Then : Me.ComboBoxes.Add(Ctl) : Continue For

            End If
        Next

        For Each Ctl In Me.GroupBox5.Controls

            If TypeOf Ctl Is TextBox And Ctl.Name Like "Txt_Feuille*" Then : Me.CasesTexte.Add(Ctl) : Continue For
            ElseIf TypeOf Ctl Is CheckBox And Ctl.Name Like "ChkBox*" Then : Me.CasesACocher.Add(Ctl) : Continue For
            ElseIf TypeOf Ctl Is PictureBox And Ctl.Name Like "PictureBox*" Then : Me.BoitesImage.Add(Ctl) : Continue For
            ElseIf TypeOf Ctl Is DateTimePicker And Ctl.Name Like "DateTimePicker*" Then : Me.DateTimePicks.Add(Ctl) : Continue For
            ElseIf TypeOf Ctl Is GroupBox And Ctl.Name Like "GroupBox*" Then : Me.GroupBoxes.Add(Ctl) : Continue For
            ElseIf TypeOf Ctl Is ComboBox And Ctl.Name Like "ComboBox*" Then : Me.ComboBoxes.Add(Ctl) : Continue For

            End If
        Next

        For Each Ctl In Me.GroupBox6.Controls

            If TypeOf Ctl Is TextBox And Ctl.Name Like "Txt_Feuille*" Then : Me.CasesTexte.Add(Ctl) : Continue For
            ElseIf TypeOf Ctl Is CheckBox And Ctl.Name Like "ChkBox*" Then : Me.CasesACocher.Add(Ctl) : Continue For
            ElseIf TypeOf Ctl Is PictureBox And Ctl.Name Like "PictureBox*" Then : Me.BoitesImage.Add(Ctl) : Continue For
            ElseIf TypeOf Ctl Is DateTimePicker And Ctl.Name Like "DateTimePicker*" Then : Me.DateTimePicks.Add(Ctl) : Continue For
            ElseIf TypeOf Ctl Is GroupBox And Ctl.Name Like "GroupBox*" Then : Me.GroupBoxes.Add(Ctl) : Continue For
            ElseIf TypeOf Ctl Is ComboBox And Ctl.Name Like "ComboBox*" Then : Me.ComboBoxes.Add(Ctl) : Continue For

            End If
        Next

        For Each Ctl In Me.GroupBox7.Controls

            If TypeOf Ctl Is TextBox And Ctl.Name Like "Txt_Feuille*" Then : Me.CasesTexte.Add(Ctl) : Continue For
            ElseIf TypeOf Ctl Is CheckBox And Ctl.Name Like "ChkBox*" Then : Me.CasesACocher.Add(Ctl) : Continue For
            ElseIf TypeOf Ctl Is PictureBox And Ctl.Name Like "PictureBox*" Then : Me.BoitesImage.Add(Ctl) : Continue For
            ElseIf TypeOf Ctl Is DateTimePicker And Ctl.Name Like "DateTimePicker*" Then : Me.DateTimePicks.Add(Ctl) : Continue For
            ElseIf TypeOf Ctl Is GroupBox And Ctl.Name Like "GroupBox*" Then : Me.GroupBoxes.Add(Ctl) : Continue For
            ElseIf TypeOf Ctl Is ComboBox And Ctl.Name Like "ComboBox*" Then : Me.ComboBoxes.Add(Ctl) : Continue For

            End If
        Next

        For Each Ctl In Me.GroupBox30.Controls

            If TypeOf Ctl Is TextBox And Ctl.Name Like "Txt_Feuille*" Then : Me.CasesTexte.Add(Ctl) : Continue For
            ElseIf TypeOf Ctl Is CheckBox And Ctl.Name Like "ChkBox*" Then : Me.CasesACocher.Add(Ctl) : Continue For
            ElseIf TypeOf Ctl Is PictureBox And Ctl.Name Like "PictureBox*" Then : Me.BoitesImage.Add(Ctl) : Continue For
            ElseIf TypeOf Ctl Is DateTimePicker And Ctl.Name Like "DateTimePicker*" Then : Me.DateTimePicks.Add(Ctl) : Continue For
            ElseIf TypeOf Ctl Is GroupBox And Ctl.Name Like "GroupBox*" Then : Me.GroupBoxes.Add(Ctl) : Continue For
            ElseIf TypeOf Ctl Is ComboBox And Ctl.Name Like "ComboBox*" Then : Me.ComboBoxes.Add(Ctl) : Continue For

            End If
        Next

        For Each Ctl In Me.GroupBox32.Controls

            If TypeOf Ctl Is TextBox And Ctl.Name Like "Txt_Feuille*" Then : Me.CasesTexte.Add(Ctl) : Continue For
            ElseIf TypeOf Ctl Is CheckBox And Ctl.Name Like "ChkBox*" Then : Me.CasesACocher.Add(Ctl) : Continue For
            ElseIf TypeOf Ctl Is PictureBox And Ctl.Name Like "PictureBox*" Then : Me.BoitesImage.Add(Ctl) : Continue For
            ElseIf TypeOf Ctl Is DateTimePicker And Ctl.Name Like "DateTimePicker*" Then : Me.DateTimePicks.Add(Ctl) : Continue For
            ElseIf TypeOf Ctl Is GroupBox And Ctl.Name Like "GroupBox*" Then : Me.GroupBoxes.Add(Ctl) : Continue For
            ElseIf TypeOf Ctl Is ComboBox And Ctl.Name Like "ComboBox*" Then : Me.ComboBoxes.Add(Ctl) : Continue For

            End If
        Next

        For Each Ctl In Me.GroupBoxCust.Controls

            If TypeOf Ctl Is TextBox And Ctl.Name Like "Txt_Feuille*" Then : Me.CasesTexte.Add(Ctl) : Continue For
            ElseIf TypeOf Ctl Is CheckBox And Ctl.Name Like "ChkBox*" Then : Me.CasesACocher.Add(Ctl) : Continue For
            ElseIf TypeOf Ctl Is PictureBox And Ctl.Name Like "PictureBox*" Then : Me.BoitesImage.Add(Ctl) : Continue For
            ElseIf TypeOf Ctl Is DateTimePicker And Ctl.Name Like "DateTimePicker*" Then : Me.DateTimePicks.Add(Ctl) : Continue For
            ElseIf TypeOf Ctl Is GroupBox And Ctl.Name Like "GroupBox*" Then : Me.GroupBoxes.Add(Ctl) : Continue For
            ElseIf TypeOf Ctl Is ComboBox And Ctl.Name Like "ComboBox*" Then : Me.ComboBoxes.Add(Ctl) : Continue For
            End If
        Next

        'Add the combobox "position" which is not cloned and therefore needed in the list
        Me.ComboBoxes.Add(Me.ComboBox29)

        ' Tab controls are found by name alone, with no type test, and only among the form's
        ' direct children. A tab control nested in a group box or in another tab page is not
        ' searched.
        Dim CtlOnglets As Control
        Dim CtlPage As Control
        Dim CtlEnfant As Control

        For Each CtlOnglets In Me.Controls

            If CtlOnglets.Name Like "TabControl*" Then

                For Each CtlPage In CtlOnglets.Controls

                    ' Only pages whose name starts with TabPage are scanned. The trailing * also
                    ' matches nothing, so a page named exactly TabPage is included.
                    If CtlPage.Name Like "TabPage*" Then

                        For Each CtlEnfant In CtlPage.Controls

                            ' Est-ce que le contrôle est une case de texte ?
                            ' Si oui, il est ajouté à la liste __Cases_Texte__ puis la boucle passe au contrôle suivant
                            If TypeOf CtlEnfant Is TextBox And CtlEnfant.Name Like "Txt_Feuille*" Then : Me.CasesTexte.Add(CtlEnfant) : Continue For

                                ' Est-ce que contrôle est une case à cocher ?
                                ' Si oui, il est ajouté à la liste __Cases_Cocher__ puis la boucle passe au contrôle suivant
                            ElseIf TypeOf CtlEnfant Is CheckBox And CtlEnfant.Name Like "ChkBox*" Then : Me.CasesACocher.Add(CtlEnfant) : Continue For

                                ' Est-ce que contrôle est une boîte image ?
                                ' Si oui, il est ajouté à la liste __Boites_Image__ puis la boucle passe au contrôle suivant
                            ElseIf TypeOf CtlEnfant Is PictureBox And CtlEnfant.Name Like "PictureBox*" Then : Me.BoitesImage.Add(CtlEnfant) : Continue For

                                ' Est-ce que contrôle est un calendrier ?
                                ' Si oui, il est ajouté à la liste __DateTime_Pickers__ puis la boucle passe au contrôle suivant
                            ElseIf TypeOf CtlEnfant Is DateTimePicker And CtlEnfant.Name Like "DateTimePicker*" Then : Me.DateTimePicks.Add(CtlEnfant) : Continue For

                                ' Est-ce que contrôle est un GroupBox ?
                                ' Si oui, il est ajouté à la liste __GoupBoxes__ puis la boucle passe au contrôle suivant
                            ElseIf TypeOf CtlEnfant Is GroupBox And CtlEnfant.Name Like "GroupBox*" Then : Me.GroupBoxes.Add(CtlEnfant) : Continue For

                            ElseIf TypeOf CtlEnfant Is ComboBox And CtlEnfant.Name Like "ComboBox*" Then : Me.ComboBoxes.Add(CtlEnfant) : Continue For

                            End If
                        Next
                    End If
                Next
            End If
        Next

        'Boutons radio dans les GroupBoxes
        For Each GroupBox In Me.GroupBoxes
            ' This must run after all the earlier scans. Group boxes found inside other group
            ' boxes or on tab pages only reach GroupBoxes once those scans finish. Only radio
            ' buttons whose immediate parent is a listed group box are collected; those placed
            ' directly on the form or on a tab page never are.
            For Each Ctl In GroupBox.Controls

                ' Est-ce que contrôle est un RadioButton ?
                ' Si oui, il est ajouté à la liste __Radio_Buttons__ puis la boucle passe au contrôle suivant
                If TypeOf Ctl Is RadioButton And Ctl.Name Like "RadioButton*" Then : Me.BoutonsRadio.Add(Ctl) : Continue For

                End If
            Next
        Next

    End Sub

End Class
