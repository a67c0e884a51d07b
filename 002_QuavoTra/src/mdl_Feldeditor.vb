Option Compare Text

Imports System.Reflection

''' <summary>
''' Eingabefelder für die öffentlichen Felder einer Struktur (Benutzer, Kunden, Drucker, Rechnungsformulare, ZVT):
''' je Feld eine Beschriftung und ein Eingabefeld, Ja/Nein-Felder als CheckBox. Andere Typen (Datum, Schrift, Bild) bleiben aus.
''' </summary>
Module mdl_Feldeditor

    Public Sub FelderAnlegen(Ziel As TableLayoutPanel, Typ As Type, ParamArray Auslassen() As String)
        If Ziel.Controls.Count > 0 Then Exit Sub ' schon angelegt (das Formular wird wiederverwendet)
        Ziel.ColumnCount = 2
        Ziel.AutoScroll = True
        For Each fi As FieldInfo In Typ.GetFields()
            If Array.IndexOf(Auslassen, fi.Name) >= 0 Then Continue For
            Dim Feld As Control
            Select Case Type.GetTypeCode(fi.FieldType)
                Case TypeCode.Boolean
                    Feld = New CheckBox With {.AutoSize = True}
                Case TypeCode.String, TypeCode.Int32, TypeCode.Int64, TypeCode.Double
                    Feld = New TextBox With {.Width = 220, .Multiline = fi.Name.EndsWith("memo"), .ScrollBars = ScrollBars.Vertical}
                    If fi.Name.EndsWith("memo") Then Feld.Height = 90
                Case Else
                    Continue For
            End Select
            Feld.Name = "Feld_" & fi.Name
            Feld.Tag = fi
            Ziel.Controls.Add(New Label With {.Text = fi.Name, .AutoSize = True, .Anchor = AnchorStyles.Left})
            Ziel.Controls.Add(Feld)
        Next
    End Sub

    Public Sub FelderZeigen(Ziel As Control, Daten As Object)
        For Each Feld As Control In Ziel.Controls
            Dim fi As FieldInfo = TryCast(Feld.Tag, FieldInfo)
            If fi Is Nothing Then Continue For
            Dim Wert As Object = fi.GetValue(Daten)
            If TypeOf Feld Is CheckBox Then
                DirectCast(Feld, CheckBox).Checked = CBool(Wert)
            Else
                Feld.Text = If(Wert Is Nothing, "", Wert.ToString)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Daten ist die geboxte Struktur; sie wird verändert zurückgegeben. Zahlen werden nach der eingestellten Kultur gelesen.
    ''' </summary>
    Public Function FelderLesen(Ziel As Control, Daten As Object) As Object
        ' Als ValueType gehalten, weil Visual Basic eine als Object übergebene Struktur bei jeder Übergabe kopiert.
        Dim Box As ValueType = CType(Daten, ValueType)
        For Each Feld As Control In Ziel.Controls
            Dim fi As FieldInfo = TryCast(Feld.Tag, FieldInfo)
            If fi Is Nothing Then Continue For
            If TypeOf Feld Is CheckBox Then
                fi.SetValue(Box, DirectCast(Feld, CheckBox).Checked)
            ElseIf fi.FieldType Is GetType(String) Then
                fi.SetValue(Box, Feld.Text)
            Else
                fi.SetValue(Box, Convert.ChangeType(If(Trim(Feld.Text) = "", "0", Trim(Feld.Text)), fi.FieldType))
            End If
        Next
        Return Box
    End Function

End Module
