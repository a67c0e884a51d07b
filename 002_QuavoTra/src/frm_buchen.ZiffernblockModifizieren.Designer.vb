Partial Class frm_buchen
    Inherits System.Windows.Forms.Form

    Friend WithEvents Panel_Bereich0 As Windows.Forms.Panel
    Friend WithEvents Panel_Bereich1 As Windows.Forms.Panel
    Friend WithEvents Panel_Bereich2 As Windows.Forms.Panel
    Friend WithEvents ListView_Buchung As Windows.Forms.ListView
    Friend WithEvents btn_modifizieren As Windows.Forms.Button
    Friend WithEvents btn_zahlenblock As Windows.Forms.Button
    Friend WithEvents btn_focus As Windows.Forms.Button
    Friend WithEvents btn_storno As Windows.Forms.Button
    Friend WithEvents Panel_Ziffernblock As Windows.Forms.Panel
    Friend WithEvents Button2 As Windows.Forms.Button
    Friend WithEvents Button15 As Windows.Forms.Button
    Friend WithEvents Button14 As Windows.Forms.Button
    Friend WithEvents btn_Plus1Stueck As Windows.Forms.Button
    Friend WithEvents Button12 As Windows.Forms.Button
    Friend WithEvents Button11 As Windows.Forms.Button
    Friend WithEvents Button10 As Windows.Forms.Button
    Friend WithEvents Button9 As Windows.Forms.Button
    Friend WithEvents Button8 As Windows.Forms.Button
    Friend WithEvents Button7 As Windows.Forms.Button
    Friend WithEvents Button6 As Windows.Forms.Button
    Friend WithEvents Button5 As Windows.Forms.Button
    Friend WithEvents Button4 As Windows.Forms.Button
    Friend WithEvents Button3 As Windows.Forms.Button
    Friend WithEvents textbox_statusmeldungen As Windows.Forms.TextBox
    Friend WithEvents btn_loeschen As Windows.Forms.Button
    Friend WithEvents Button16 As Windows.Forms.Button
    Friend WithEvents Panel_modifizieren As Windows.Forms.Panel
    Friend WithEvents btn_abbrechen As Windows.Forms.Button
    Friend WithEvents btn_Speisenfolge1 As Windows.Forms.Button
    Friend WithEvents btn_alle As Windows.Forms.Button
    Friend WithEvents btn_Speisenfolge6 As Windows.Forms.Button
    Friend WithEvents btn_Speisenfolge5 As Windows.Forms.Button
    Friend WithEvents btn_Speisenfolge4 As Windows.Forms.Button
    Friend WithEvents btn_Speisenfolge3 As Windows.Forms.Button
    Friend WithEvents btn_Speisenfolge2 As Windows.Forms.Button
    Friend WithEvents ListView_Modifikatoren As Windows.Forms.ListView
    Friend WithEvents lbl_Artikel As Windows.Forms.Label
    Friend WithEvents TextBox_Individuell As Windows.Forms.TextBox
    Friend WithEvents btn_grafisch As Windows.Forms.Button
    Friend WithEvents btn_preisaendern As Windows.Forms.Button
    Friend WithEvents btn_Speisenfolge10 As Windows.Forms.Button
    Friend WithEvents btn_Speisenfolge9 As Windows.Forms.Button
    Friend WithEvents btn_Speisenfolge8 As Windows.Forms.Button
End Class
