''' <summary>
''' Menu form of assistant functions where every button first checks a permission flag on the
''' current operator, Bediener(BedienerIndex). If the flag is missing, it shows a "no permission"
''' message and closes; otherwise it opens a modal dialog and closes itself after that dialog
''' returns. The unlock button clears the lock on every locked table, then writes a change-log and
''' an error-log entry. The load handler sets that button's caption according to whether
''' frm_HandelHauptschirm is visible.
''' </summary>
Public Class FRM_AssistentenMenue

    Private Sub Button_Tischentsperren_Click(sender As Object, e As EventArgs) Handles Button_Tischentsperren.Click
        If Bediener(BedienerIndex).TischrueckholungsRecht Then
            ' Answering No exits before Me.Close, so only this path leaves the menu open.
            If MessageboxSelf("Diese Funktion darf nur verwendet werden, wenn Sie aus eine Buchung nicht 'normal' ausgestiegen sind. Beispielsweise Kasse ausgeschaltet, Stromausfall, etc..." & vbNewLine & vbNewLine & "Bei Handheld-Betrieb oder bei Verwendung von mehreren Kassenterminals stellen Sie vorher sicher, dass der Tisch nicht auf einer anderen Station geöffnet und deshalb gesperrt ist. Andernfalls riskiren Sie Doppelbuchungen oder Datenverlußt." & vbNewLine & vbNewLine & "Möchten Sie diese Funktion wirklich aufrufen?", "Tische/Buchungen entsperren", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = vbNo Then Exit Sub
            LadeTischDatenbank(0)
            ' The loop covers indexes 1 through MaxTischAnzahlEver inclusive, so index 0 of
            ' Tischliste is never touched here.
            For I = 1 To MaxTischAnzahlEver
                ' Only tables flagged Gesperrt are passed to SperreTischNummer, with False and an
                ' empty string.
                If Tischliste(I).Gesperrt = True Then SperreTischNummer(I, False, "")
            Next
            SchreibeAenderungsProtokollEintrag(0, 0, BedienerIndex, 0, "Tische entsperrt", "", 0)
            ErrorLog("Tische entsperrt von " & Bediener(BedienerIndex).Name, False)
        Else
            MessageboxSelf("Sie haben keine Berechtigung Buchungen zu entsperren", "Keine Berechtigung", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End If
        ' Reached after a successful unlock and after the permission refusal alike.
        Me.Close()
    End Sub


    Private Sub FRM_AssistentenMenue_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If frm_HandelHauptschirm.Visible = True Then
            Button_Tischentsperren.Text = " Buchungen entsperren"
        Else
            Button_Tischentsperren.Text = " Tische entsperren"
        End If
    End Sub

    Private Sub Button_Touchtasten_Click(sender As Object, e As EventArgs) Handles Button_Touchtasten.Click
        If Bediener(BedienerIndex).ArtikelAenderungsRecht = False Then
            MessageboxSelf("Sie haben keine Berechtigung für diese Funktion", "Keine Berechtigung", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Me.Close()
        Else
' NochmalStart is reset before each showing; if the dialog sets it True, the dialog opens again,
' and the menu closes only after a run that leaves it False.
NochmalL:
            NochmalStart = False
            frm_FlexXTasten.ShowDialog()
            If NochmalStart Then GoTo NochmalL
            Me.Close()
        End If
    End Sub

    Private Sub Button_Artikelstamm_Click(sender As Object, e As EventArgs) Handles Button_Artikelstamm.Click
        If Not Bediener(BedienerIndex).ArtikelAenderungsRecht Then
            MessageboxSelf("Sie haben keine Berechtigung für diese Funktion", "Keine Berechtigung", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Me.Close()
            Exit Sub
        End If
        ' The wait cursor stays on this form while the modal dialog is open and is restored once
        ' it returns.
        Me.Cursor = Cursors.WaitCursor
        frm_Artikelstamm.Width = 1024
        frm_Artikelstamm.Height = 768
        frm_Artikelstamm.ShowDialog()
        Me.Cursor = Cursors.Default
        Me.Close()
        Exit Sub

    End Sub

    Private Sub Button_Lagerzugang_Click(sender As Object, e As EventArgs) Handles Button_Lagerzugang.Click
        If Bediener(BedienerIndex).LagerzugangsRecht = False Then
            MessageboxSelf("Sie haben keine Berechtigung für diese Funktion", "Keine Berechtigung", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Me.Close()
        Else
            frm_Lagerzugang.ShowDialog()
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' The stock list is gated by the same LagerzugangsRecht flag as stock receipt.
    ''' </summary>
    Private Sub Button_Lagerliste_Click(sender As Object, e As EventArgs) Handles Button_Lagerliste.Click
        If Bediener(BedienerIndex).LagerzugangsRecht = False Then
            MessageboxSelf("Sie haben keine Berechtigung für diese Funktion", "Keine Berechtigung", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Me.Close()
        Else
            frm_LagerStandListe.ShowDialog()
            Me.Close()
        End If
    End Sub
End Class
