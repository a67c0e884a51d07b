Partial Class frm_buchen
    Inherits System.Windows.Forms.Form


    Friend WithEvents PictureBox_Stammgast As PictureBox
    Friend WithEvents PictureBox_Kundenkarte As PictureBox
    Friend WithEvents ContextMenuStrip_Buchen As ContextMenuStrip
    Friend WithEvents BuchungslisteGrößeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents KleinToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MittelToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GrossToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BildschirmteilungToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents KleinToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents GrossToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As ToolStripMenuItem
    Friend WithEvents BuchungslisteHöheToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NiedrigToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents HochToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AnsichtAufStandardwerteZurücksetzenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents FunktionAbbrechnenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents btn_spezifisch As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Panel_TrennlinieInModifizieren As Panel
    Friend WithEvents Label4 As Label
    Friend WithEvents Button_SitzplaetzeZusammenfuehren As Button
    Friend WithEvents Panel_Schnellauswahl As Panel
    Friend WithEvents Button_SchnellauswahlAlleFunktionen As Button
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Button_SchnellauswahlAbbrechen As Button
    Friend WithEvents Button_Schnellauswahl_Start As Button
    Friend WithEvents Button_SchnellauswahlRabatt As Button
    Friend WithEvents Label7 As Label
    Friend WithEvents Button_SplittZahlart5 As Button
    Friend WithEvents Button_SplittZahlart4 As Button
    Friend WithEvents Button_SplittZahlart3 As Button
    Friend WithEvents Button_SplittZahlart2 As Button
    Friend WithEvents Button_SplittZahlart1 As Button
    Friend WithEvents Panel_HinterSplitt As Panel
    Friend WithEvents Label3 As Label
    Friend WithEvents Button_SplittAbbruch As Button
    Friend WithEvents ToolStripMenuItem3 As ToolStripMenuItem
    Friend WithEvents ListView_Zahlarten As ListView
    Friend WithEvents Label8 As Label
    Friend WithEvents Button_Zahlartenausfuehren As Button
    Friend WithEvents Label5 As Label
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem5 As ToolStripMenuItem
    Friend WithEvents ListView_Buchungsdetails As ListView
End Class
