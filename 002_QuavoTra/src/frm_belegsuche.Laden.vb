' Handles the form's close, help and load events. Loading pulls the window back onto the primary
' screen and resets search flags and filters. It then fills the operator, printer and
' daily-closing combo boxes, restores saved settings, selects the invoice table and builds the
' first query for the selected calendar day. IstInLaden stays True through most of that setup.
Imports System.ComponentModel

Partial Public Class frm_belegsuche
    Inherits System.Windows.Forms.Form

    Private Sub btn_verlassen_Click(sender As Object, e As EventArgs) Handles btn_verlassen.Click
        Me.Close()
    End Sub

    Private Sub frm_belegsuche_Activated(sender As Object, e As EventArgs) Handles Me.Activated

    End Sub

    ''' <summary>
    ''' Cancelling the event suppresses the default help-cursor mode, and the cursor is then set
    ''' back to the normal arrow.
    ''' </summary>
    Private Sub frm_belegsuche_HelpButtonClicked(sender As Object, e As CancelEventArgs) Handles Me.HelpButtonClicked

        e.Cancel = True
        ZeigeHilfe(Me.Name)

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub frm_belegsuche_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Left and Top are checked separately, so a window at Left -50 only moves to Left 0 and
        ' keeps its vertical position.
        If Me.Left < 0 Or Me.Left > Screen.PrimaryScreen.Bounds.Width Then Me.Left = 0
        If Me.Top < 0 Or Me.Top > Screen.PrimaryScreen.Bounds.Height Then Me.Top = 0

        ' For example, on a 1920-pixel-wide screen, Left 100 with Width 1900 ends at 2000, so the
        ' window moves to Left 0 and shrinks to Width 1920.
        If Me.Width + Me.Left > Screen.PrimaryScreen.Bounds.Width Then
            Me.Left = 0
            Me.Width = Screen.PrimaryScreen.Bounds.Width
        End If

        If Me.Height + Me.Top > Screen.PrimaryScreen.Bounds.Height Then
            Me.Top = 0
            Me.Height = Screen.PrimaryScreen.Bounds.Height
        End If

        IstInBelegDruck = False

        DateTimePicker_DateVon.Enabled = False
        DateTimePicker_DateBis.Enabled = False
        CheckBox_NurGutscheine.Checked = False

        OldSQL = ""
        ' IstInLaden is cleared again only after the combos, dates and initial query are set up.
        IstInLaden = True

        Label_Archiv.Visible = False
        ComboBox_Datenbank.Visible = False

        If GetLastRechNr("Umsaetze.bfp") = 0 Then

        End If

        BefuelleComboMitBediener(ComboBox_bediener)
        BefuelleComboMitDruckern(ComboBox_drucker)
        ComboBox_drucker.Text = My.Settings.TagAbDrucker
        CheckBox_Bondrucker.Checked = My.Settings.BerichtIstBonDrucker

        ' ComboBox_Datenbank is filled only further down, so both daily-closing lists use whatever
        ' text it holds at this point.
        BefuelleComboMitTagesabschluessen(ComboBox_Tagab, ComboBox_Datenbank.Text, False, True)
        BefuelleComboMitTagesabschluessen(ComboBox_TagabBis, ComboBox_Datenbank.Text, False, True)

        btn_TabelleArtikelumsaetze.Font = New Font("Microsoft YaHei UI", 9.75F, FontStyle.Regular)
        ' The bold font marks the active table button, which matches Tabelle = "Rechnungen".
        btn_TabelleRechnungen.Font = New Font("Microsoft YaHei UI", 9.75F, FontStyle.Bold)
        Tabelle = "Rechnungen"

        EigeneSQLAbfrage = ""

        MonthCalendar1.TodayDate = Now()

        StartZeit = " 00:00:00"
        EndZeit = " 23:59:59"

        ' ToShortDateString keeps only the date part in the culture's own format. Starttag and
        ' Endtag span the whole selected day.
        Starttag = Date.Parse(MonthCalendar1.SelectionStart.ToShortDateString & StartZeit)
        Endtag = Date.Parse(MonthCalendar1.SelectionStart.ToShortDateString & EndZeit)

        ComboBox_Jahr.Text = Now.Year.ToString

        SQLAbfrage = ""
        KombiniereSQLundCasteDieAbfrageUmsaetze()

        BefuelleComboMitUmsatzDatenbanken(ComboBox_Datenbank, True)

        IstInLaden = False

        CheckBox_Listmodus.Checked = My.Settings.ListModusFill

        Panel_Druckausgabe.Visible = False

        ' The resize handler is called directly so that the layout is applied while the print
        ' panel is still hidden.
        Call frm_belegsuche_Resize(sender, e)

        CheckBox_RennerPenner.Checked = My.Settings.RennerPenner

    End Sub

End Class
