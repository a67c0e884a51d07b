' Lays out up to twelve PanelBon controls inside Panel_Bonansicht as a grid of at most six columns
' and one or two rows. PositioniereBonContainer first picks a column width from the panel height,
' then derives the column count from the panel width and stretches the columns to fill that width
' exactly. The results are kept in the class fields, and AnzahlBonsProSeite records how many
' panels the grid holds. It then applies the border and colour settings, hides every panel, and
' shows and initialises only those that fit the grid.
Partial Public Class frm_FerndisplayHauptForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' After positioning, this equals Spalten * Reihen, which is the number of PanelBon controls
    ''' made visible.
    ''' </summary>
    Dim AnzahlBonsProSeite As Integer
    Dim Bonbreite As Integer
    Dim Reihen As Integer
    Dim BonHoehe As Integer
    Dim Spalten As Integer

    Public Sub PositioniereBonContainer()
        ' wir ermitteln die Maximale Bonanzahl

        ' wir ermitteln die Bonbreite
        For i = 6 To 2 Step -1
            ' Divisors are tried from 6 down to 2, and the loop keeps the first width above
            ' MindestBonBreite, which is the narrowest one that qualifies. For example, a height
            ' of 900 gives 150, 180, 225 and 300 for i = 6 to 3. If no divisor qualifies, the
            ' width from i = 2 remains.
            Bonbreite = (Panel_Bonansicht.Height / i)
            If Bonbreite > MindestBonBreite Then
                Exit For
            End If
        Next
        ' Any width under 250 falls back to MindestBonBreite, and this includes the half-height
        ' value left over when the loop found nothing.
        If Bonbreite < 250 Then
            Bonbreite = MindestBonBreite
        End If
        ' With two rows each panel gets half the height, while the one-row setting gives each
        ' panel the full height.
        Reihen = 2
        BonHoehe = Panel_Bonansicht.Height / 2
        If My.Settings.FerndisplayEineBonreihe Then
            Reihen = 1
            BonHoehe = Panel_Bonansicht.Height
        End If


        ' Assigning the division to an Integer rounds to the nearest whole number; for example, a
        ' width of 1920 with Bonbreite 300 gives 6.4, so 6 columns. The count is capped at six
        ' because each row has only six panels.
        Spalten = Panel_Bonansicht.Width / Bonbreite
        If Spalten > 6 Then
            Spalten = 6
        End If
        ' Widens the columns so they fill the width exactly, for example 1920 / 6 = 320. If the
        ' panel is narrower than half a Bonbreite, Spalten rounds to 0 and no panel is shown.
        If Spalten > 0 Then
            Bonbreite = Panel_Bonansicht.Width / Spalten
        End If
        AnzahlBonsProSeite = Spalten * Reihen
        ' Layout is suspended so the many position and size changes below are applied together
        ' when ResumeLayout runs.
        SuspendLayout()

        If My.Settings.FerndisplayKeineRahmen Then
            PanelBon1.BorderStyle = BorderStyle.None
            PanelBon2.BorderStyle = BorderStyle.None
            PanelBon3.BorderStyle = BorderStyle.None
            PanelBon4.BorderStyle = BorderStyle.None
            PanelBon5.BorderStyle = BorderStyle.None
            PanelBon6.BorderStyle = BorderStyle.None
            PanelBon7.BorderStyle = BorderStyle.None
            PanelBon8.BorderStyle = BorderStyle.None
            PanelBon9.BorderStyle = BorderStyle.None
            PanelBon10.BorderStyle = BorderStyle.None
            PanelBon11.BorderStyle = BorderStyle.None
            PanelBon12.BorderStyle = BorderStyle.None
        Else
            PanelBon1.BorderStyle = BorderStyle.FixedSingle
            PanelBon2.BorderStyle = BorderStyle.FixedSingle
            PanelBon3.BorderStyle = BorderStyle.FixedSingle
            PanelBon4.BorderStyle = BorderStyle.FixedSingle
            PanelBon5.BorderStyle = BorderStyle.FixedSingle
            PanelBon6.BorderStyle = BorderStyle.FixedSingle
            PanelBon7.BorderStyle = BorderStyle.FixedSingle
            PanelBon8.BorderStyle = BorderStyle.FixedSingle
            PanelBon9.BorderStyle = BorderStyle.FixedSingle
            PanelBon10.BorderStyle = BorderStyle.FixedSingle
            PanelBon11.BorderStyle = BorderStyle.FixedSingle
            PanelBon12.BorderStyle = BorderStyle.FixedSingle
        End If
        ' All twelve panels are hidden first, so panels from an earlier, larger grid do not stay
        ' visible after the column or row count shrinks.
        PanelBon1.Visible = False
        PanelBon2.Visible = False
        PanelBon3.Visible = False
        PanelBon4.Visible = False
        PanelBon5.Visible = False
        PanelBon6.Visible = False
        PanelBon7.Visible = False
        PanelBon8.Visible = False
        PanelBon9.Visible = False
        PanelBon10.Visible = False
        PanelBon11.Visible = False
        PanelBon12.Visible = False
        PanelBon1.BackColor = My.Settings.FerndisplayFarbe4
        PanelBon2.BackColor = My.Settings.FerndisplayFarbe4
        PanelBon3.BackColor = My.Settings.FerndisplayFarbe4
        PanelBon4.BackColor = My.Settings.FerndisplayFarbe4
        PanelBon5.BackColor = My.Settings.FerndisplayFarbe4
        PanelBon6.BackColor = My.Settings.FerndisplayFarbe4
        PanelBon7.BackColor = My.Settings.FerndisplayFarbe4
        PanelBon8.BackColor = My.Settings.FerndisplayFarbe4
        PanelBon9.BackColor = My.Settings.FerndisplayFarbe4
        PanelBon10.BackColor = My.Settings.FerndisplayFarbe4
        PanelBon11.BackColor = My.Settings.FerndisplayFarbe4
        PanelBon12.BackColor = My.Settings.FerndisplayFarbe4
        ' wir haben 2 Reihen und die Anzahl Spalten
        If Spalten > 0 Then
            ' Each top-row panel sits at its column index times Bonbreite, with 2 pixels taken off
            ' width and height to leave a gap between neighbours. The test Spalten > n shows a
            ' panel only when its column exists.
            PanelBon1.Left = 0 * Bonbreite
            PanelBon1.Top = 1
            PanelBon1.Width = Bonbreite - 2
            PanelBon1.Height = BonHoehe - 2
            PanelBon1.Visible = True
            ListViewInitialisieren(ListView1)
        End If
        If Spalten > 1 Then
            PanelBon2.Left = 1 * Bonbreite
            PanelBon2.Top = 1
            PanelBon2.Width = Bonbreite - 2
            PanelBon2.Height = BonHoehe - 2
            PanelBon2.Visible = True
            ListViewInitialisieren(ListView2)
        End If
        If Spalten > 2 Then
            PanelBon3.Left = 2 * Bonbreite
            PanelBon3.Top = 1
            PanelBon3.Width = Bonbreite - 2
            PanelBon3.Height = BonHoehe - 2
            PanelBon3.Visible = True
            ListViewInitialisieren(ListView3)
        End If
        If Spalten > 3 Then
            PanelBon4.Left = 3 * Bonbreite
            PanelBon4.Top = 1
            PanelBon4.Width = Bonbreite - 2
            PanelBon4.Height = BonHoehe - 2
            PanelBon4.Visible = True
            ListViewInitialisieren(ListView4)
        End If
        If Spalten > 4 Then
            PanelBon5.Left = 4 * Bonbreite
            PanelBon5.Top = 1
            PanelBon5.Width = Bonbreite - 2
            PanelBon5.Height = BonHoehe - 2
            PanelBon5.Visible = True
            ListViewInitialisieren(ListView5)
        End If
        If Spalten > 5 Then
            PanelBon6.Left = 5 * Bonbreite
            PanelBon6.Top = 1
            PanelBon6.Width = Bonbreite - 2
            PanelBon6.Height = BonHoehe - 2
            PanelBon6.Visible = True
            ListViewInitialisieren(ListView6)
        End If

        ' The second row starts at BonHoehe and fills panels 7 to 12 in the same column order, so
        ' panel n + 6 sits directly below panel n.
        If Reihen = 2 Then
            If Spalten > 0 Then
                PanelBon7.Left = 0 * Bonbreite
                PanelBon7.Top = BonHoehe
                PanelBon7.Width = Bonbreite - 2
                PanelBon7.Height = BonHoehe - 2
                PanelBon7.Visible = True
                ListViewInitialisieren(ListView7)
            End If
            If Spalten > 1 Then
                PanelBon8.Left = 1 * Bonbreite
                PanelBon8.Top = BonHoehe
                PanelBon8.Width = Bonbreite - 2
                PanelBon8.Height = BonHoehe - 2
                PanelBon8.Visible = True
                ListViewInitialisieren(ListView8)
            End If
            If Spalten > 2 Then
                PanelBon9.Left = 2 * Bonbreite
                PanelBon9.Top = BonHoehe
                PanelBon9.Width = Bonbreite - 2
                PanelBon9.Height = BonHoehe - 2
                PanelBon9.Visible = True
                ListViewInitialisieren(ListView9)
            End If
            If Spalten > 3 Then
                PanelBon10.Left = 3 * Bonbreite
                PanelBon10.Top = BonHoehe
                PanelBon10.Width = Bonbreite - 2
                PanelBon10.Height = BonHoehe - 2
                PanelBon10.Visible = True
                ListViewInitialisieren(ListView10)
            End If
            If Spalten > 4 Then
                PanelBon11.Left = 4 * Bonbreite
                PanelBon11.Top = BonHoehe
                PanelBon11.Width = Bonbreite - 2
                PanelBon11.Height = BonHoehe - 2
                PanelBon11.Visible = True
                ListViewInitialisieren(ListView11)
            End If
            If Spalten > 5 Then
                PanelBon12.Left = 5 * Bonbreite
                PanelBon12.Top = BonHoehe
                PanelBon12.Width = Bonbreite - 2
                PanelBon12.Height = BonHoehe - 2
                PanelBon12.Visible = True
                ListViewInitialisieren(ListView12)
            End If
        End If
        ResumeLayout()
    End Sub
End Class
