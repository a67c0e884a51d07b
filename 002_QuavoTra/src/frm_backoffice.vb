' Declares the back-office window as a Windows Forms form that holds its controls as fields:
' labels, a panel, buttons, a picture box, separators, tool-strip menu items and a context menu.
' Because every control field is Friend WithEvents, handlers in this partial class can attach
' through Handles clauses, and other code in the assembly can reach the controls. Two private
' fields hold a report control and a 64-bit number.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_backoffice
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' As an IContainer this can collect non-visual components so they are disposed together with
    ''' the form. It stays Nothing until something assigns it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lbl_firmenuebersichttitel As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label_AuswertungsErloes As System.Windows.Forms.Label
    Friend WithEvents Label_AuswertungsUmsatz As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button_MehrAuswertungen As System.Windows.Forms.Button
    Friend WithEvents Label_NochNichtsGebucht As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GeplantePreiseEinspielenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InternesLogfileEreignisprotokollToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A ContextMenuStrip appears only when it is assigned to a control's ContextMenuStrip property
    ''' or opened in code. Declaring it here does not display it.
    ''' </summary>
    Friend WithEvents ContextMenuStrip_Tastatur As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents OnScreenTastaturStartenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button_Zeiterfassungauswertung As System.Windows.Forms.Button
    Friend WithEvents Button_Zahlartbericht As System.Windows.Forms.Button
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MonatsKontrolllisteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KassenbuchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZahlarrberichtToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZahlenMitCodeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GutscheinauswertungToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LieferservicesmjamLieferserviceatToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LizenzverlängerungSofortAbholenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FernwartungRESETneueAnydeskIDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents USBGeräteInformationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OnlineToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This type is written without the System.Windows.Forms prefix, so the line compiles only
    ''' while that namespace is imported.
    ''' </summary>
    Friend WithEvents DEELSTERMeldungToolStripMenuItem As ToolStripMenuItem

    ''' <summary>
    ''' Dim at class level makes this field Private. Because it has no WithEvents, it cannot be used
    ''' in Handles clauses.
    ''' </summary>
    Dim Report As IDEALSoftware.VpeProfessional.VpeControl
    ''' <summary>
    ''' Long is a 64-bit integer that starts at 0 until assigned.
    ''' </summary>
    Dim SpeicherMenge As Long

End Class
