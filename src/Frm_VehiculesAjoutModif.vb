Imports System.Data.OleDb
Imports System.Collections.Generic

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_VehiculesAjoutModif
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run before any code touches the controls, since they are Nothing
    ''' until it creates them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base Dispose run even if components.Dispose throws.
        Try
            ' disposing is False when the call comes from the finalizer, and then managed objects
            ' must not be touched. components stays Nothing if the designer added no components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Txt_Feuille57 As System.Windows.Forms.TextBox
    Friend WithEvents LblAff_Feuille57 As System.Windows.Forms.Label

    ''' <summary>
    ''' NoConducteurInit is Int64 and NouvNoSeq is Integer, so they have different ranges.
    ''' </summary>
    Public NoConducteurInit As Int64 = 0
    Private NouvNoSeq As Integer = 0
    ''' <summary>
    ''' 58 is one more than the highest suffix in the control names, Txt_Feuille57. The arrays below
    ''' have no bounds here, so they stay Nothing until sized.
    ''' </summary>
    Public Const NB_ChampsEditable As Integer = 58
    Public sChampsEditable() As String
    Public sTypeChampsEditable() As String
    Public sTypeControleChampsEditable() As String
    Public sValEnCoursChampsEditable() As String
    Public sValAjoutParDefautChampsEditable() As String
    'Liste des champs spéciaux
    Public Const NB_ChampsSpeciaux As Integer = 0
    ''' <summary>
    ''' With NB_ChampsSpeciaux at 0, these arrays may hold no entries, so code reading them has to
    ''' allow for an empty list.
    ''' </summary>
    Public sNomChampsSpeciaux() As String
    Public sValChampsSpeciaux() As String
    Public sTypeChampsSpeciaux() As String

    ''' <summary>
    ''' Not a Const, so other code can change it. The count of seven matches the ComboBoxes declared
    ''' on this form: 1, 11, 18, 24, 29, 41 and 42.
    ''' </summary>
    Public NB_ComboBox As Integer = 7
    ''' <summary>
    ''' The first dimension holds one row per combo box. The second has two columns, as the comment
    ''' below describes.
    ''' </summary>
    Public sTableComboBox(,) As String
    'sTableComboBox(x,0) nom de la combobox windows;sTableComboBox(x,1) nom de la table de la base de données
    Public sChampsComboBox(,) As String
    'sChampsComboBox(x,0) nom du champs de la table;sChampsComboBox(x,1) nom complet du champs de la table pour les requetes SQL

    Public Const NB_GroupeOptions As Integer = 2
    Private NB_TotalRadioButtonsFeuille As Integer
    ''' <summary>
    ''' The form shows two option groups, 30 and 32, and each has buttons _1 and _2. That matches
    ''' NB_GroupeOptions = 2.
    ''' </summary>
    Public sListeRadioButtons(,) As String
    Public sListeGroupeOptions(,) As String
    ''' <summary>
    ''' sTable and sTableSeule are separate fields with the same value. Changing one does not change
    ''' the other.
    ''' </summary>
    Public sTable As String = "Vehicules"
    Public sTableSeule As String = "Vehicules"
    ''' <summary>
    ''' This is the key column name used with sTable.
    ''' </summary>
    Public sChampsRef As String = "veNoSeq"
    ''' <summary>
    ''' One reader and one command are kept for the whole form. With ADO.NET, an open data reader
    ''' keeps its connection busy, so it must be closed before the command is run again on that
    ''' connection.
    ''' </summary>
    Private FBReader As OleDb.OleDbDataReader
    Private FbComm As New OleDb.OleDbCommand

    ''' <summary>
    ''' These lists are empty at construction. Nothing in this class fills them, so any code that
    ''' walks them sees zero items until they are filled elsewhere.
    ''' </summary>
    Public CasesTexte As New List(Of TextBox)
    Public CasesACocher As New List(Of CheckBox)
    Public BoitesImage As New List(Of PictureBox)
    Public DateTimePicks As New List(Of DateTimePicker)
    Public BoutonsRadio As New List(Of RadioButton)
    Public GroupBoxes As New List(Of GroupBox)
    Public GroupBoxes2 As New List(Of GroupBox)
    Public GroupBoxes3 As New List(Of GroupBox)
    Public ComboBoxes As New List(Of ComboBox)
    ''' <summary>
    ''' These form-level slots keep the last control assigned to them between calls. They are not
    ''' local to any one method.
    ''' </summary>
    Private Ctl As Control
    Private Txt As TextBox
    Private Chk As CheckBox
    Private PicBox As PictureBox
    Private DateTimePick As DateTimePicker
    Private RadButt As RadioButton
    Private GroupBox As GroupBox
    Private ComboBox As ComboBox

End Class
