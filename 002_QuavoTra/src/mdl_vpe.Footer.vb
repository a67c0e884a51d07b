' Draws the page footer onto a VPE report for an A4 layout and an A5 landscape layout. Both
' routines reset the shared vertical cursor RenderHoehe to a fixed start near the page bottom.
' They print the page number in the footer font two points smaller and advance the shared counter
' Seitenzaehler once per call. They then stack the enabled info and footer texts upward,
' subtracting each box's rendered height from the cursor. IstLetzteSeite must be set before the
' call, because it decides whether the next-page label is printed.
#Region "Imports"
Imports System.Reflection
Imports System.Windows.Forms.ListView
Imports IDEALSoftware.VpeProfessional
#End Region

Partial Module mdl_vpe

#Region "DeclarationsAndMain"

#End Region

#Region "Footer"
    Sub SchreibeA4Footer(ByVal rep As VpeControl, ByVal df As Integer, ByVal Rechnungsdaten As DruckStructure)

        '----------------------------------------------------------------------------------
        RenderHoehe = 27.0
        '-------------Infobereich in kleinerer Schrift----------------------------
        Dim fnt As Font
        fnt = DruckFormular(df).SchriftartFuss

        ' CInt rounds before the two points are subtracted, so a 9.75 pt footer font gives 10 - 2
        ' = 8 pt.
        rep.SetFont(fnt.Name, CInt(fnt.Size) - 2)
        rep.TextBold = fnt.Bold
        rep.TextItalic = fnt.Italic
        fnt = Nothing

        rep.TextAlignment = TextAlignment.Left
        ' The number is printed before the increment, so with Seitenzaehler = 3 the left box shows
        ' "Seite 3" and the right box shows "Seite 4 >>".
        rep.WriteBox(2.0, RenderHoehe, 20.0, VpeControl.VFREE, "Seite " & Seitenzaehler.ToString)
        Seitenzaehler = Seitenzaehler + 1

        If Not IstLetzteSeite Then
            rep.TextAlignment = TextAlignment.Right
            ' Uses the same top and width as the left box, so the two labels share one line at
            ' opposite edges.
            rep.WriteBox(2.0, RenderHoehe, 20.0, VpeControl.VFREE, "Seite " & Seitenzaehler.ToString & " >>")
        End If

        ' rep.nHeight is the height of the last box written, and one height covers both labels on
        ' the shared line; lowering the cursor places the next box above this one.
        RenderHoehe = RenderHoehe - rep.nHeight

        '-------------Infobereich in großer Schrift----------------------------
        fnt = DruckFormular(df).SchriftartFuss

        rep.SetFont(fnt.Name, CInt(fnt.Size))
        rep.TextBold = fnt.Bold
        rep.TextItalic = fnt.Italic
        fnt = Nothing
        rep.TextAlignment = TextAlignment.Center
        If DruckFormular(df).Infotext1 Then
            ' Line feeds become spaces so the text flows as one paragraph within the 2.0 to 20.0
            ' box; the cursor moves only when a text is printed, which leaves no gap for disabled
            ' texts.
            rep.WriteBox(2.0, RenderHoehe, 20.0, VpeControl.VFREE, RTFTexteFuerRechnungen(CInt(eRTFTextfelder.Infotext1)).Replace(vbLf, " "))
            RenderHoehe = RenderHoehe - rep.nHeight
        End If

        If DruckFormular(df).Infotext2 Then
            rep.WriteBox(2.0, RenderHoehe, 20.0, VpeControl.VFREE, RTFTexteFuerRechnungen(CInt(eRTFTextfelder.Infotext2)).Replace(vbLf, " "))
            RenderHoehe = RenderHoehe - rep.nHeight
        End If

        If DruckFormular(df).Fusstext Then
            rep.WriteBox(2.0, RenderHoehe, 20.0, VpeControl.VFREE, RTFTexteFuerRechnungen(CInt(eRTFTextfelder.Fusstext)).Replace(vbLf, " "))
            RenderHoehe = RenderHoehe - rep.nHeight
        End If


        ' Short strokes at the left edge at fixed heights, drawn independently of the text cursor;
        ' the A5 routine draws none.
        rep.Line(0.4, 10.5, 0.7, 10.5)

        rep.Line(0.4, 15.0, 0.6, 15.0)

        rep.Line(0.4, 21.0, 0.7, 21.0)

    End Sub

    ''' <summary>
    ''' Darstellung A5 quer
    ''' </summary>
    ''' <param name="rep"></param>
    ''' <param name="df"></param>
    ''' <param name="Rechnungsdaten"></param>
    Sub SchreibeA5Footer(ByVal rep As VpeControl, ByVal df As Integer, ByVal Rechnungsdaten As DruckStructure)

        '----------------------------------------------------------------------------------
        RenderHoehe = 18.5
        '-------------Infobereich in kleinerer Schrift----------------------------
        Dim fnt As Font
        fnt = DruckFormular(df).SchriftartFuss

        ' Same scheme as the A4 footer, but it starts at 18.5 and the boxes end at 13.5 to fit the
        ' smaller page.
        rep.SetFont(fnt.Name, CInt(fnt.Size) - 2)
        rep.TextBold = fnt.Bold
        rep.TextItalic = fnt.Italic
        fnt = Nothing

        rep.TextAlignment = TextAlignment.Left
        rep.WriteBox(2.0, RenderHoehe, 13.5, VpeControl.VFREE, "Seite " & Seitenzaehler.ToString)
        Seitenzaehler = Seitenzaehler + 1

        If Not IstLetzteSeite Then
            rep.TextAlignment = TextAlignment.Right
            rep.WriteBox(2.0, RenderHoehe, 13.5, VpeControl.VFREE, "Seite " & Seitenzaehler.ToString & " >>")
        End If

        RenderHoehe = RenderHoehe - rep.nHeight

        '-------------Infobereich in großer Schrift----------------------------
        fnt = DruckFormular(df).SchriftartFuss

        rep.SetFont(fnt.Name, CInt(fnt.Size))
        rep.TextBold = fnt.Bold
        rep.TextItalic = fnt.Italic
        fnt = Nothing
        rep.TextAlignment = TextAlignment.Center
        If DruckFormular(df).Infotext1 Then
            rep.WriteBox(2.0, RenderHoehe, 13.5, VpeControl.VFREE, RTFTexteFuerRechnungen(CInt(eRTFTextfelder.Infotext1)).Replace(vbLf, " "))
            RenderHoehe = RenderHoehe - rep.nHeight
        End If

        If DruckFormular(df).Infotext2 Then
            rep.WriteBox(2.0, RenderHoehe, 13.5, VpeControl.VFREE, RTFTexteFuerRechnungen(CInt(eRTFTextfelder.Infotext2)).Replace(vbLf, " "))
            RenderHoehe = RenderHoehe - rep.nHeight
        End If

        If DruckFormular(df).Fusstext Then
            rep.WriteBox(2.0, RenderHoehe, 13.5, VpeControl.VFREE, RTFTexteFuerRechnungen(CInt(eRTFTextfelder.Fusstext)).Replace(vbLf, " "))
            RenderHoehe = RenderHoehe - rep.nHeight
        End If

    End Sub

#End Region

End Module
