Partial Class frm_hauptform
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button_MergePortMenue As System.Windows.Forms.Button
    Friend WithEvents PictureBox_MergePort As System.Windows.Forms.PictureBox
    Friend WithEvents Button_MergePortBeenden As System.Windows.Forms.Button
    Friend WithEvents ListView_MergePort_Offen As System.Windows.Forms.ListView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button_MergePortRechnung_Karte As System.Windows.Forms.Button
    Friend WithEvents Button_MergePortRechnung_Plattform As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Button_MergePortArchivieren As System.Windows.Forms.Button
    Friend WithEvents Button_MergePortRechnung_Bar As System.Windows.Forms.Button
    Friend WithEvents Button_MergePortBestellzettel As System.Windows.Forms.Button
    Friend WithEvents ListView_MergePort_Bestelluebersicht As System.Windows.Forms.ListView
    Friend WithEvents ListView_MergePort_Bestellung As System.Windows.Forms.ListView
    Friend WithEvents Label_MergePortBestellNummer As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel_Devicer As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ListView_MergePort_Kunde As System.Windows.Forms.ListView
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Button_MergePortAblehnen As System.Windows.Forms.Button
    Friend WithEvents Button_MergePort_Archiv As System.Windows.Forms.Button
    Friend WithEvents Button_MergePort_HeuteOffen As System.Windows.Forms.Button
    Friend WithEvents MonthCalendar1 As System.Windows.Forms.MonthCalendar
    Friend WithEvents Panel_Progressbar As System.Windows.Forms.Panel
    Friend WithEvents Timer_Mergeport As System.Windows.Forms.Timer
    Friend WithEvents Label_MergePortOrderAnzahl As Label
    Friend WithEvents Button_MergePortMehr As Button
    Friend WithEvents ContextMenuStrip_MergePort As ContextMenuStrip
    Friend WithEvents ZeigeRohdatenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Button_MergePortBestellzettel1 As Button
    Friend WithEvents Button_MergePortBestellzettel2 As Button
    Friend WithEvents Button_MergePortVerzoegert As Button
    Friend WithEvents Panel_MergePortLieferPLUS As Panel
    Friend WithEvents Label3 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Button_MergePortResetZeit As Button
    Friend WithEvents Button_MergePortPLUS As Button
    Friend WithEvents Button_MergePortMINUS As Button
    Friend WithEvents PictureBox_MPClosePrice As PictureBox
End Class
