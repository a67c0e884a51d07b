Option Compare Text

''' <summary>
''' Drucker dieser Station und ihr internes Bonlayout (DruckerHardware, gespeichert mit SpeichereBonLayout).
''' "Drucker hinzufügen" übernimmt den eingegebenen Namen und alle installierten Drucker, die noch fehlen.
''' </summary>
Public Class frm_drucker

    ''' <summary>
    ''' Index into DruckerHardware of the selected list entry, or -1 when nothing is selected;
    ''' ZeigeDrucker resets it, so removing or saving needs a fresh selection after each refresh.
    ''' </summary>
    Private DruckerIndex As Integer = -1

    Private Sub frm_drucker_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The layout is loaded first because ZeigeDrucker reads DruckerHardware.
        LadeBonLayout()
        FelderAnlegen(TableLayoutPanel_Felder, GetType(DruckerHardwareStructure), "Druckername")
        With ListView_Drucker.Columns
            .Clear()
            .Add("Drucker", 310) : .Add("aktiv", 70)
        End With
        TextBox_Druckername.Text = ""
        ZeigeDrucker()
    End Sub

    ''' <summary>
    ''' Lists only slots with a name and keeps the array index in Tag, because emptied slots are
    ''' skipped and list positions then differ from array indexes, e.g. with slot 1 emptied the
    ''' second list item has Tag 2.
    ''' </summary>
    Private Sub ZeigeDrucker()
        ListView_Drucker.Items.Clear()
        DruckerIndex = -1
        For i As Integer = 0 To UBound(DruckerHardware)
            If DruckerHardware(i).Druckername <> "" Then
                With ListView_Drucker.Items.Add(DruckerHardware(i).Druckername)
                    .SubItems.Add(If(DruckerHardware(i).aktiv, "ja", "nein"))
                    .Tag = i
                End With
            End If
        Next
    End Sub

    ''' <summary>
    ''' True, wenn ein installierter Drucker noch kein Bonlayout hat (Hinweis beim Öffnen des Backoffice).
    ''' </summary>
    Public Function PruefeAufNeueDrucker() As Boolean
        ' Returns at the first installed printer with no matching entry; under Option Compare Text
        ' the name comparison ignores case.
        For Each Drucker As String In Printing.PrinterSettings.InstalledPrinters
            If Not DruckerVorhanden(Drucker) Then Return True
        Next
        Return False
    End Function

    Private Function DruckerVorhanden(Drucker As String) As Boolean
        ' With no layout loaded, every printer counts as missing.
        If DruckerHardware Is Nothing Then Return False
        For i As Integer = 0 To UBound(DruckerHardware)
            If DruckerHardware(i).Druckername = Drucker Then Return True
        Next
        Return False
    End Function

    Private Sub ListView_Drucker_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView_Drucker.SelectedIndexChanged
        If ListView_Drucker.SelectedItems.Count = 0 Then Exit Sub
        DruckerIndex = CInt(ListView_Drucker.SelectedItems(0).Tag)
        TextBox_Druckername.Text = DruckerHardware(DruckerIndex).Druckername
        FelderZeigen(TableLayoutPanel_Felder, DruckerHardware(DruckerIndex))
    End Sub

    Private Sub btn_hinzufuegen_Click(sender As Object, e As EventArgs) Handles btn_hinzufuegen.Click
        Dim Namen As New List(Of String)
        ' The typed name comes first, then all installed printers; a name listed twice is added
        ' once, since the entry made for it is found by the later DruckerVorhanden check.
        If Trim(TextBox_Druckername.Text) <> "" Then Namen.Add(Trim(TextBox_Druckername.Text))
        For Each Drucker As String In Printing.PrinterSettings.InstalledPrinters
            Namen.Add(Drucker)
        Next
        For Each Drucker As String In Namen
            If DruckerVorhanden(Drucker) Then Continue For
            ' Freien Platz suchen, sonst das Feld verlängern; Vorgaben wie in LadeBonLayout.
            Dim i As Integer = 0
            ' AndAlso stops before indexing past the end, so the first emptied slot is reused.
            While i <= UBound(DruckerHardware) AndAlso DruckerHardware(i).Druckername <> ""
                i += 1
            End While
            ' Grows the array by exactly one element when no empty slot exists, since i is then
            ' UBound plus one.
            If i > UBound(DruckerHardware) Then ReDim Preserve DruckerHardware(i)
            DruckerHardware(i) = New DruckerHardwareStructure With {.Druckername = Drucker, .Anschluss = Drucker, .aktiv = True, .Kopien = 1, .Skalierung = 100,
                .Artikelpreise = True, .Bedienername = True, .Bondatum = True, .Gastname = True, .GastnameGross = True, .Gesamtsumme = True,
                .Tischnummer = True, .TischnummerGross = True, .Artikelzusatztexte = True, .ArtikelAnzahl = True, .Speisenfolgen = True,
                .SchriftartGross = New Font("Verdana", 14, FontStyle.Bold), .SchriftartKlein = New Font("Verdana", 12, FontStyle.Regular)}
        Next
        SpeichereBonLayout()
        ZeigeDrucker()
    End Sub

    Private Sub btn_entfernen_Click(sender As Object, e As EventArgs) Handles btn_entfernen.Click
        If DruckerIndex < 0 Then Exit Sub
        ' The slot is emptied instead of removed, so the array indexes kept in the list Tags stay
        ' valid and btn_hinzufuegen can reuse the slot.
        DruckerHardware(DruckerIndex) = New DruckerHardwareStructure
        SpeichereBonLayout()
        ZeigeDrucker()
    End Sub

    Private Sub btn_speichern_Click(sender As Object, e As EventArgs) Handles btn_speichern.Click
        If DruckerIndex < 0 Then Exit Sub
        Try
            ' Reading the fields can throw on bad number input; the entry then stays unchanged and
            ' nothing is saved.
            DruckerHardware(DruckerIndex) = CType(FelderLesen(TableLayoutPanel_Felder, DruckerHardware(DruckerIndex)), DruckerHardwareStructure)
        Catch ex As Exception
            MessageboxSelf("Bitte prüfen Sie die Zahlenfelder: " & ex.Message, "Bonlayout", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End Try
        ' Saves first, then refreshes the list, which clears the selection.
        SpeichereBonLayout()
        ZeigeDrucker()
    End Sub

    Private Sub btn_schliessen_Click(sender As Object, e As EventArgs) Handles btn_schliessen.Click
        Close()
    End Sub

End Class
