''' <summary>
''' A form that lists the loaded articles in a grid so that purchase price and first sales price can
''' be edited for many articles at once and saved together. Load fills the grid from the shared
''' article array. CellEndEdit marks each edited cell. The save button reloads that array from the
''' database, matches each article to its grid row by article number, and writes back only the rows
''' whose values differ.
''' </summary>
Public Class FRM_ArtikelMehrfachbearbeitung

    Private Sub btn_schließen_Click(sender As Object, e As EventArgs) Handles btn_schließen.Click

        Label_Status.Visible = False
        ' closes the FRM_ArtikelMehrfachbearbeitung form
        Me.Close()

    End Sub

    Private Sub FRM_ArtikelMehrfachbearbeitung_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim NewArtList As New List(Of CLS_ArtList)

        ' The grid shows only array entries 1 to MaxArtikelAnzahlLoaded - 1. With a value of 5,
        ' entries 1 to 4 are listed.
        mdl_Datenbank.LadeArtikelDatenbank(0, "")

        For i = 1 To mdl_Hauptmodul.MaxArtikelAnzahlLoaded - 1
            ' Descriptions are cut to 40 characters for display only; saving never reads that
            ' column back.
            NewArtList.Add(New CLS_ArtList(Artikelliste(i).Artikelnummer, Strings.Left(Artikelliste(i).Artikelbezeichnung, 40), Artikelliste(i).EK, Artikelliste(i).Preis1, Artikelliste(i).Lager1))
        Next

        DataGridView1.DefaultCellStyle.Font = New Font("Microsoft YaHei UI", 9.75)
        DataGridView1.ColumnHeadersDefaultCellStyle.Font = New Font("Microsoft YaHei UI", 9.75)
        DataGridView1.DataSource = NewArtList
        ' Columns 0, 1 and 4 are locked, which leaves columns 2 and 3 as the only editable ones.
        ' The save handler reads these as EK and price.
        DataGridView1.Columns.Item(0).ReadOnly = True
        DataGridView1.Columns(1).ReadOnly = True
        DataGridView1.Columns.Item(4).ReadOnly = True

    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    Private Sub btn_Speichern_Click(sender As Object, e As EventArgs) Handles btn_Speichern.Click

        ' Both buttons stay disabled while saving, because DoEvents below would otherwise let a
        ' second click start an overlapping save or close the form mid-run.
        btn_Speichern.Enabled = False
        btn_schließen.Enabled = False
        Label_Status.Visible = True
        Label_Status.Text = "Bereite Artikeldatenbank vor ..."
        ' Lets the status label repaint before the blocking database reload.
        Application.DoEvents()

        ' Lädt die Artikeldatenbank für die mehrfachbearbeitung
        mdl_Datenbank.LadeArtikelDatenbank(0, "")

        ' neue EK und Preis Werte
        Dim Art As String
        Dim EK, Preis As Double
        ' Decides at the end whether the form closes.
        Dim anzaenderungen As Integer = 0

        ' Lädt die geänderten Werte aus der Datagridview Tabelle
        For i = 1 To mdl_Hauptmodul.MaxArtikelAnzahlLoaded - 1
            ' The grid row for article i is found by its article number, because the reload
            ' above may return other articles or another order than Load did.
            Dim Zeile As DataGridViewRow = Nothing
            For Each r As DataGridViewRow In DataGridView1.Rows
                If CStr(r.Cells(0).Value) = Artikelliste(i).Artikelnummer Then
                    Zeile = r
                    Exit For
                End If
            Next
            If Zeile Is Nothing Then Continue For
            Art = Zeile.Cells(0).Value
            EK = Zeile.Cells(2).Value
            Preis = Zeile.Cells(3).Value
            'sucht nach änderungen in der DB
            If Artikelliste(i).EK <> EK Or Artikelliste(i).Preis1 <> Preis Then
                anzaenderungen = anzaenderungen + 1
                Label_Status.Text = "Speichere " & Artikelliste(i).Artikelbezeichnung & " ..."
                Application.DoEvents()

                ' Setzt die EK und Preis Werte im Artikelarray
                Artikelliste(i).EK = EK
                Artikelliste(i).Preis1 = Preis

                ' Aktualisiert die Artikeldatenbank mit den neuen Werten
                mdl_Datenbank.AktualisiereArtikelInDatenbank(i)
                mdl_Datenbank.SchreibeAenderungsProtokollEintrag(2, Artikelliste(i).Preis1, BedienerIndex, 0, "Batch EK/VK " & Artikelliste(i).Artikelnummer & " " & Artikelliste(i).Artikelbezeichnung, "", 0L)
            End If
        Next

        btn_Speichern.Enabled = True
        btn_schließen.Enabled = True
        ' With no changes the form stays open. Otherwise it pauses via Warte so the message can be
        ' read, then closes.
        If anzaenderungen = 0 Then
            Label_Status.Text = "Es wurden keine Änderungen vorgenommen!"
        Else
            Label_Status.Text = anzaenderungen.ToString & " Änderung gespeichert!"
            Warte(3.0)
            Label_Status.Visible = False
            Me.Close()
        End If
    End Sub

    Private Sub DataGridView1_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit

        ' Kennzeichnet die Änderungen bei der Eingabe farblich
        DataGridView1.CurrentCell.Style.ForeColor = Color.Red
        DataGridView1.CurrentCell.Style.BackColor = Color.LightYellow
        DataGridView1.CurrentCell.Style.Font = New Font("Microsoft YaHei UI", 9.75, FontStyle.Bold)

    End Sub

End Class
