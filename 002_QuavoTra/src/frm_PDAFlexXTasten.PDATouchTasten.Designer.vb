Partial Class frm_PDAFlexXTasten
    Inherits System.Windows.Forms.Form

    Friend WithEvents btn1 As Button
    Friend WithEvents btn18 As Button
    Friend WithEvents btn17 As Button
    Friend WithEvents btn16 As Button
    Friend WithEvents btn15 As Button
    Friend WithEvents btn14 As Button
    Friend WithEvents btn13 As Button
    Friend WithEvents btn12 As Button
    Friend WithEvents btn11 As Button
    Friend WithEvents btn10 As Button
    Friend WithEvents btn9 As Button
    Friend WithEvents btn8 As Button
    Friend WithEvents btn7 As Button
    Friend WithEvents btn6 As Button
    Friend WithEvents btn5 As Button
    Friend WithEvents btn4 As Button
    Friend WithEvents btn3 As Button
    Friend WithEvents button_SchnellEbene4 As Button
    Friend WithEvents button_xX As Button
    Friend WithEvents button_Gebuchtes As Button
    Friend WithEvents btn_LinkTasteSpeichern As Button
    Friend WithEvents ComboBox_Ebenenauswahl_Teil As ComboBox
    Friend WithEvents Label_EbeneTeilabrechnung As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents CheckBox_PDAFertig As CheckBox
    Friend WithEvents Button2 As Button
    Friend WithEvents Button_Aenderungen As Button
    Friend WithEvents lbl_ebene As Label
    Friend WithEvents CheckBox_PDAMehrTastenOpfern As CheckBox
    Friend WithEvents CheckBox_PDATastenOpfern As CheckBox
    Friend WithEvents Panel_Hybrid As Panel
    Friend WithEvents Label10 As Label
    Friend WithEvents btn_automatischbefuellen As Button
    Friend WithEvents pic_bonitflexX As PictureBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Farbpanel10 As Panel
    Friend WithEvents Farbpanel12 As Panel
    Friend WithEvents Farbpanel11 As Panel
    Friend WithEvents Farbpanel9 As Panel
End Class
