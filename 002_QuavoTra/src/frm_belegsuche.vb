' Declares the controls and the per-instance state of a Windows Forms form, as one part of a
' partial class whose other parts can use every field here. The controls are Friend WithEvents
' fields. Any method in the class that names one of them in a Handles clause is attached when a
' control is assigned to that field, and detached when the field is reassigned. The plain Dim
' fields are private to the class and shared by all its parts. Nothing here assigns them, so each
' starts at its type's default.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports IDEALSoftware.VpeProfessional
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.Management

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_belegsuche
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Being Friend, these controls can be reached from any code in the same assembly, not only
    ''' from this form. Renaming one breaks every Handles clause that refers to it.
    ''' </summary>
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btn_TagabLeerenbis As System.Windows.Forms.Button
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_TagabBis As System.Windows.Forms.ComboBox
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AngezeigteDatenAlsCSVDateiExportierenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DatenexportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AktuelleTabellenansicht11DruckenteilweiseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OnScreenTastaturStartenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ArchivoptionAktivierenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents PictureBox_Logo As System.Windows.Forms.PictureBox
    Friend WithEvents Panel_Drucker As System.Windows.Forms.Panel
    Friend WithEvents Button_SucheEinblenden As System.Windows.Forms.Button
    Friend WithEvents EigeneSQLAbfrageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckBox_NurGutscheine As System.Windows.Forms.CheckBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Button_Berichterstellen As System.Windows.Forms.Button
    Friend WithEvents Label_Statusmeldung As System.Windows.Forms.Label
    Friend WithEvents Panel_Druckausgabe As System.Windows.Forms.Panel
    Friend WithEvents TextBox_BelegsucheTitel As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Button_CloseDetails As System.Windows.Forms.Button
    Friend WithEvents pic_bonitflexX As System.Windows.Forms.PictureBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Button_Abbrechen As System.Windows.Forms.Button
    Friend WithEvents btn_drucken As System.Windows.Forms.Button
    Friend WithEvents ComboBox_drucker As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox_Bondrucker As CheckBox
    Friend WithEvents CheckBox_Stundenauswertung As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_storni As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Tischstatistik As System.Windows.Forms.CheckBox
    Friend WithEvents btn_PDFBerichtErstellen As System.Windows.Forms.Button
    Friend WithEvents CheckBox_Artikeldetails As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Artikelgruppenstatistik As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Bedienersummen As System.Windows.Forms.CheckBox
    Friend WithEvents Button_Mailen As System.Windows.Forms.Button
    Friend WithEvents CheckBox_RennerPenner As System.Windows.Forms.CheckBox
    Friend WithEvents Button_BelegsucheAbbrechen As System.Windows.Forms.Button

    ''' <summary>
    ''' Report holds a VpeControl from the VpeProfessional library and starts as Nothing, so an
    ''' instance must be assigned before any of its members are used.
    ''' </summary>
    Dim Report As VpeControl
    ''' <summary>
    ''' Starttag and Endtag are Date values, which can never be Nothing. Until assigned they hold
    ''' the Date default.
    ''' </summary>
    Dim Starttag As Date
    Dim Endtag As Date
    ''' <summary>
    ''' StartZeit and EndZeit are strings and stay Nothing until assigned.
    ''' </summary>
    Dim StartZeit As String
    Dim EndZeit As String
    Dim SQLAbfrage As String
    Dim OldSQL As String
    ''' <summary>
    ''' Starts as False until code sets it.
    ''' </summary>
    Dim IstInLaden As Boolean
    Dim Tabelle As String
    Dim EigeneSQLAbfrage As String
    ''' <summary>
    ''' Point is a structure, so this field holds its own copy. Changing it does not move any
    ''' control, and moving a control does not change it.
    ''' </summary>
    Dim PanelPos As Point
    Dim BerichtPerEmailVersenden As Boolean
    ''' <summary>
    ''' Unlike the other state fields this one is Public, so code outside the class can read and
    ''' write it. It starts at 0.
    ''' </summary>
    Public AnzahlDatensaetzeErweiterteBelegsuche As Integer
    ''' <summary>
    ''' Starts as False, like IstInLaden.
    ''' </summary>
    Dim IstInBelegDruck As Boolean
End Class
