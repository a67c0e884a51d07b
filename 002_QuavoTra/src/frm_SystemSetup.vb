' Sets up a system-setup form that shows the data directory, opens context help and fills the
' article-group combo box and list view from the shared article-group array in mdl_Hauptmodul.
' Option Compare Text makes string comparisons here case-insensitive, so the Name checks against
' "" treat text without regard to case. ListeArtikelGruppen rebuilds both controls from scratch on
' each call.
Option Compare Text

Imports System.IO.Ports
Imports System.Data.SqlClient
Imports System.Management
Imports System.Security.Cryptography
Imports Microsoft.Win32
Imports System.Net.Http


Partial Public Class frm_SystemSetup
    Inherits System.Windows.Forms.Form

    Private Sub frm_SystemSetup_Activated(sender As Object, e As EventArgs) Handles Me.Activated

        ' Activated fires whenever the form regains focus, so WarBereitsHier, set at the end,
        ' limits the label update to the first activation.
        If WarBereitsHier = True Then Exit Sub
        '###########################################################################################################################################
        'Terminal-Infos ausgeben
        '###########################################################################################################################################
        lbl_Datenordner.Text = mdl_Hauptmodul.FlexX_Datenverzeichnis
        '###########################################################################################################################################
        WarBereitsHier = True
    End Sub

    Private Sub frm_SystemSetup_HelpButtonClicked(sender As Object, e As System.ComponentModel.CancelEventArgs)
        '###########################################################################################################################################
        'Hilfe anzeigen
        '###########################################################################################################################################
        e.Cancel = True
        mdl_Hauptmodul.ZeigeHilfe(Me.Name)
        Me.Cursor = Cursors.Default
        '###########################################################################################################################################
    End Sub

    Public Sub ListeArtikelGruppen()
        '###########################################################################################################################################
        'Artikeltypen-Combo und Listview füllen
        '###########################################################################################################################################
        ComboBox_Artikelgruppen.Items.Clear()

        With ListView_Artikelgruppen
            ' Clear on a ListView removes columns as well as items, so the five columns must be
            ' added again on every call.
            .Clear()
            .Columns.Add("ID", 40, HorizontalAlignment.Center)
            .Columns.Add("Name", 275, HorizontalAlignment.Left)
            ' Zero width hides this column; it holds the group colour as ARGB integer text, for
            ' example -65536 for opaque red.
            .Columns.Add("Farbe", 0, HorizontalAlignment.Left)                                      'wert für die aktuell gesetzte farbe
            .Columns.Add("Farbe/Touch", 110, HorizontalAlignment.Center)
            .Columns.Add("Bondrucker interne Belege", 220, HorizontalAlignment.Left)
        End With
        ListView_Artikelgruppen.Items.Clear()

        ' The first row is blank, with four empty subitems matching the five columns.
        Dim myListItem = ListView_Artikelgruppen.Items.Add("")
        ' Without this, the per-cell BackColor set further down would be ignored.
        myListItem.UseItemStyleForSubItems = False                                                  'SubItemsDarstellung = ItemDarstellung übernehmen?
        myListItem.SubItems.Add("")
        myListItem.SubItems.Add("")
        myListItem.SubItems.Add("")
        myListItem.SubItems.Add("")

        Dim Counter As Integer
        ' Slots run from 1 to MaxArtikelGruppenEver and each gets a list row, but only named
        ' groups reach the combo box, so combo indexes need not match row positions.
        For Counter = 1 To mdl_Hauptmodul.MaxArtikelGruppenEver
            If mdl_Hauptmodul.Artikelgruppen(Counter).Name <> "" Then
                ComboBox_Artikelgruppen.Items.Add(mdl_Hauptmodul.Artikelgruppen(Counter).Name)
            End If
            myListItem = ListView_Artikelgruppen.Items.Add(Counter.ToString)
            myListItem.UseItemStyleForSubItems = False                                              'SubItemsDarstellung = ItemDarstellung übernehmen?
            myListItem.SubItems.Add(mdl_Hauptmodul.Artikelgruppen(Counter).Name)
            myListItem.SubItems.Add(mdl_Hauptmodul.Artikelgruppen(Counter).Farbe.ToArgb.ToString)   'color.FromArgb('Wert') für die aktuell gesetzte farbe
            If mdl_Hauptmodul.Artikelgruppen(Counter).intouchausblenden = True Then
                myListItem.SubItems.Add("ausblenden")
            Else
                myListItem.SubItems.Add("")
            End If
            myListItem.SubItems.Add(mdl_Hauptmodul.Artikelgruppen(Counter).Bondrucker)
            ' Subitem 3 is the Farbe/Touch cell, so the colour shows as its background behind any
            ' "ausblenden" text.
            myListItem.SubItems(3).BackColor = mdl_Hauptmodul.Artikelgruppen(Counter).Farbe
            myListItem = Nothing
        Next
    End Sub

End Class
