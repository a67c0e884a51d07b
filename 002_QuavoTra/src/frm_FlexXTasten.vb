Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports Microsoft.Win32
Imports Microsoft.Win32.Registry
Imports System.Security.AccessControl
Imports System.Management
Imports System.IO.File
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports System.Net.Http
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_FlexXTasten
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.

    Friend WithEvents TextBox_Artikelnummer As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Friend WithEvents lets event handlers in other parts of this partial class attach through
    ''' Handles clauses, and it also makes each control reachable from any code in the same
    ''' assembly.
    ''' </summary>
    Friend WithEvents btn_ResetSchriftarten As System.Windows.Forms.Button
    ''' <summary>
    ''' OpenFileDialog1 is a component rather than a visible control, so it shows nothing until
    ''' ShowDialog is called on it.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents PictureBox_Preview As System.Windows.Forms.PictureBox
    Friend WithEvents btn_AlleTastenLoeschen As System.Windows.Forms.Button
    Friend WithEvents Panel_TempFarbPanel As Panel
    Friend WithEvents btn_Standardschriftart As Button
    Friend WithEvents btn_automatischbefuellen As Button
    ''' <summary>
    ''' A ContextMenuStrip appears only after it is assigned to a control's ContextMenuStrip
    ''' property or is opened with Show.
    ''' </summary>
    Friend WithEvents ContextMenuEbene As ContextMenuStrip
    ''' <summary>
    ''' Several menu item names contain umlauts such as ü and ö, so any reference to them, including
    ''' Handles clauses, must use exactly the same characters.
    ''' </summary>
    Friend WithEvents StandardStartebenenZurücksetzenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DieseEbeneAlsStartebeneFürDenBereich1FestlegenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ListeDruckenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ListeAlsCSVSpeichernToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Label8 As Label
    Friend WithEvents Label_TasteBearbeiten As Label
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Label17 As Label
    Friend WithEvents Panel8 As Panel
    Friend WithEvents Farbpanel9 As Panel
    Friend WithEvents Farbpanel7 As Panel
    Friend WithEvents Farbpanel8 As Panel
    Friend WithEvents Label_EbeneInBearbeitung As Label
    Friend WithEvents lbl_Bereich As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents PictureBox_ArtNrDuplizieren As PictureBox
    Friend WithEvents Panel_BildEinfuegen As Panel
    Friend WithEvents Label10 As Label
    Friend WithEvents PictureBox_Touchtaste As PictureBox
    Friend WithEvents Label12 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents PictureBox_Original As PictureBox
    Friend WithEvents Button_BildUebernehmen As Button
    Friend WithEvents Button_NeuesBildvonDatei As Button
    Friend WithEvents Button_StandardArtikelbild As Button
    Friend WithEvents Button_BildVerwerfen As Button
    Friend WithEvents pic_bonitflexX As PictureBox
    Friend WithEvents Panel_weiss As Panel
    Friend WithEvents Label_BildAbmessungen As Label
    ''' <summary>
    ''' ContextMenuStrip_CopyPaste groups the copy, paste, delete and cut items declared below,
    ''' apart from ContextMenuEbene.
    ''' </summary>
    Friend WithEvents ContextMenuStrip_CopyPaste As ContextMenuStrip
    Friend WithEvents TasteKopierenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TasteEinfügenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TasteLöschenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TasteAusschneidenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DieTasteZuerstMitLinksklickAktivierenToolStripMenuItem As ToolStripMenuItem
    ''' <summary>
    ''' A ToolStripSeparator only draws a dividing line between menu items and raises no command of
    ''' its own.
    ''' </summary>
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator

    ''' <summary>
    ''' In VB.NET this line makes both Tastennummer and Bereich Integer, and each starts at 0 until
    ''' assigned.
    ''' </summary>
    Dim Tastennummer, Bereich As Integer
    ''' <summary>
    ''' The Integer fields from here on start at 0, and the Boolean flags start as False.
    ''' </summary>
    Dim AktuelleEbene As Integer
    ''' <summary>
    ''' A Dim at class level declares a Private field, so IstInBefuellen and the fields after it can
    ''' be seen only inside frm_FlexXTasten, across all of its partial parts.
    ''' </summary>
    Dim IstInBefuellen As Boolean
    ''' <summary>
    ''' Because Quelltaste and Zieltaste are plain Integers, their default of 0 looks the same as a
    ''' value deliberately set to 0.
    ''' </summary>
    Dim Quelltaste As Integer
    Dim Zieltaste As Integer
    ''' <summary>
    ''' Any size computed from BtnHoeheGlobal or BtnBreiteGlobal before they are assigned uses 0.
    ''' </summary>
    Dim BtnHoeheGlobal As Integer
    Dim BtnBreiteGlobal As Integer
    Dim TastenFokusTaste As Integer

End Class
