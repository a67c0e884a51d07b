' Lays out and prints a narrow order slip for one Mergeport order. It reads Mergeport_Orders,
' Mergeport_PaymentInfo and Mergeport_Items at the same OrderIndex, and reads DruckerHardware for
' the printer's horizontal offset. A fresh VpeControl is filled top to bottom by advancing a
' running y after each box, printed to the named printer, then closed and disposed. Option Compare
' Text makes the printer-name match ignore case.
Option Compare Text

Imports IDEALSoftware.VpeProfessional

Partial Module mdl_vpe
    ''' <summary>
    ''' OrderIndex must be a valid first index into all three Mergeport arrays; Drucker both chooses
    ''' the horizontal offset and becomes the output device.
    ''' </summary>
    Sub DruckeMergePortBestellZettel(OrderIndex As Integer, Drucker As String)
        Dim x As Double = 0
        Dim y As Double = 0
        Dim VPE1 As New VpeControl

        Dim tz As Integer
        ' Takes XOffsetBerichte from the first of the 256 printer entries whose name matches
        ' Drucker; with no match x stays 0 and everything starts at the left edge.
        For tz = 0 To 255
            If DruckerHardware(tz).Druckername = Drucker Then
                x = x + DruckerHardware(tz).XOffsetBerichte
                Exit For
            End If
        Next tz

        If VPE1.IsOpen Then VPE1.CloseDoc()
        VPE1.ExternalWindow = True
        VPE1.Left = 1
        VPE1.Top = 1
        VPE1.Rulers = False
        VPE1.ToolBar = True
        VPE1.tbMail = True
        VPE1.tbClose = True
        VPE1.tbGrid = False
        VPE1.tbOpen = False
        VPE1.tbPrintSetup = True
        VPE1.tbPrint = True
        VPE1.tbScale = True
        VPE1.tbSave = True
        VPE1.tbHelp = False
        VPE1.tbNavigate = False
        VPE1.tbAbout = False
        VPE1.StatusBar = True
        VPE1.PageScroller = True
        VPE1.GridVisible = False
        VPE1.BorderStyle = BorderStyle.None
        VPE1.Text = "Bestellzettel Lieferservice " & Mergeport_Orders(OrderIndex).UUID
        VPE1.OpenDoc()
        VPE1.SaveFileName = "Bestellzettel Lieferservice.pdf"

        VPE1.DevCopies = 1
        VPE1.PageFormat = PageFormat.UserDefined
        ' Widens the page by the offset on both sides so content shifted right by x keeps its full
        ' 7.2 width; an offset of 0.3 gives a page width of 7.8.
        VPE1.PageWidth = 7.2 + (x * 2)
        VPE1.PageHeight = 297
        VPE1.DevPaperWidth = 7.6
        VPE1.DevPaperHeight = 297

        VPE1.StatusText = ""
        VPE1.PrintOptions = CType(20, PrintOptions)
        VPE1.PerformAutoScale()
        VPE1.Device = Drucker
        VPE1.SetPrintOffset(0, 0)

        VPE1.PenSize = 0
        VPE1.SetFont("Arial", 8)

        VPE1.TextAlignment = TextAlignment.Center
        VPE1.TextBold = True
        ' VFREE lets the box grow to fit its text, and nHeight then holds the height actually
        ' used, which is how every later step advances y.
        VPE1.WriteBox(x, y, 7.0, VpeControl.VFREE, RTFTexteFuerRechnungen(0))
        y = y + VPE1.nHeight + 0.5

        VPE1.SetFont("Arial", 16)
        VPE1.TextBold = True
        VPE1.TextAlignment = TextAlignment.Left
        ' Three layouts: delivery with tableId 0 prints Lieferung and the order ID, delivery with
        ' a table number prints only the table line, and pickup prints Abholung and the order ID.
        If Mergeport_Orders(OrderIndex).WirdGeliefert Then
            If Mergeport_Orders(OrderIndex).tableId = 0 Then
                VPE1.WriteBox(x, y, 7.2, VpeControl.VFREE, "Lieferung")
                y = y + VPE1.nHeight
                VPE1.SetFont("Arial", 10)
                VPE1.TextBold = False
                VPE1.WriteBox(x, y, 7.2, VpeControl.VFREE, Mergeport_Orders(OrderIndex).OrderID)
            Else
                VPE1.WriteBox(x, y, 7.2, VpeControl.VFREE, "Tischbestellung T" & Mergeport_Orders(OrderIndex).tableId.ToString)
            End If

        Else
            VPE1.WriteBox(x, y, 7.2, VpeControl.VFREE, "Abholung")
            y = y + VPE1.nHeight
            VPE1.SetFont("Arial", 10)
            VPE1.TextBold = False
            VPE1.WriteBox(x, y, 7.2, VpeControl.VFREE, Mergeport_Orders(OrderIndex).OrderID)
        End If
        y = y + VPE1.nHeight + 0.5

        VPE1.SetFont("Arial", 9)
        VPE1.TextBold = False
        ' Label at x and value at x + 3.0 share one y; the advance uses nHeight of the value box,
        ' the one written last.
        VPE1.WriteBox(x, y, 19.0, VpeControl.VFREE, "Bestelldatum:")
        VPE1.WriteBox(x + 3.0, y, 19.0, VpeControl.VFREE, Mergeport_Orders(OrderIndex).Bestelldatum.ToString("dd.MM.yyyy HH:mm"))
        y = y + VPE1.nHeight

        VPE1.WriteBox(x, y, 19.0, VpeControl.VFREE, "Gedruckt am:")
        VPE1.WriteBox(x + 3.0, y, 19.0, VpeControl.VFREE, Now.ToString("dd.MM.yyyy HH:mm"))
        y = y + VPE1.nHeight

        VPE1.WriteBox(x, y, 19.0, VpeControl.VFREE, "Plattform:")
        VPE1.WriteBox(x + 3.0, y, 19.0, VpeControl.VFREE, Mergeport_Orders(OrderIndex).providerName)
        y = y + VPE1.nHeight

        If Mergeport_Orders(OrderIndex).WirdGeliefert Then
            VPE1.SetFont("Arial", 9)
            VPE1.WriteBox(x, y, 19.0, VpeControl.VFREE, "Lieferdatum:")
            ' Emphasises a scheduled time more than 30 minutes after the order: ordered 12:00 and
            ' due 12:45 prints bold at 11 pt, while 12:30 does not, because the comparison is
            ' strict.
            If Mergeport_Orders(OrderIndex).Bestelldatum.AddMinutes(30) < Mergeport_Orders(OrderIndex).Lieferdatum Then
                VPE1.TextBold = True
                VPE1.SetFont("Arial", 11)
            End If
            VPE1.WriteBox(x + 3.0, y, 19.0, VpeControl.VFREE, Mergeport_Orders(OrderIndex).Lieferdatum.ToString("dd.MM.yyyy HH:mm"))
        Else
            VPE1.SetFont("Arial", 9)
            VPE1.WriteBox(x, y, 19.0, VpeControl.VFREE, "Abholdatum:")
            If Mergeport_Orders(OrderIndex).Bestelldatum.AddMinutes(30) < Mergeport_Orders(OrderIndex).Abholdatum Then
                VPE1.TextBold = True
                VPE1.SetFont("Arial", 11)
            End If
            VPE1.WriteBox(x + 3.0, y, 19.0, VpeControl.VFREE, Mergeport_Orders(OrderIndex).Abholdatum.ToString("dd.MM.yyyy HH:mm"))
        End If
        y = y + VPE1.nHeight + 0.5

        VPE1.SetFont("Arial", 9)
        VPE1.TextBold = True
        VPE1.WriteBox(x + 3.0, y, 19.0, VpeControl.VFREE, Mergeport_PaymentInfo(OrderIndex).paymentType & " / " & Mergeport_PaymentInfo(OrderIndex).brand)
        y = y + VPE1.nHeight
        If Mergeport_PaymentInfo(OrderIndex).payOnDelivery Then
            VPE1.WriteBox(x + 3.0, y, 19.0, VpeControl.VFREE, "Noch nicht bezahlt:")
        Else
            VPE1.WriteBox(x + 3.0, y, 19.0, VpeControl.VFREE, "Bereits bezahlt:")
        End If
        y = y + VPE1.nHeight + 0.5

        ' TextBold is still True from the payment line, so the total prints bold at 16 pt.
        VPE1.SetFont("Arial", 16)
        VPE1.WriteBox(x + 3.0, y, 19.0, VpeControl.VFREE, "€ " & FormatNumber(Mergeport_Orders(OrderIndex).Zahlsumme, 2))
        y = y + VPE1.nHeight + 0.5

        VPE1.TextBold = False
        VPE1.SetFont("Arial", 9)
        ' The separator spans 0 to 19 regardless of x, unlike the text boxes.
        VPE1.Line(0, y, 19, y)
        y = y + 0.1
        y = y + VPE1.nHeight + 0.5

        ' Contact, name and address appear only when tableId is 0; table orders go straight to the
        ' item list.
        If Mergeport_Orders(OrderIndex).tableId = 0 Then
            VPE1.WriteBox(x, y, 19.0, VpeControl.VFREE, "Telefon:")
            VPE1.WriteBox(x + 2.4, y, 19.0, VpeControl.VFREE, Mergeport_Orders(OrderIndex).Telefon)
            y = y + VPE1.nHeight

            VPE1.WriteBox(x, y, 19.0, VpeControl.VFREE, "Email:")
            VPE1.WriteBox(x + 2.4, y, 19.0, VpeControl.VFREE, Mergeport_Orders(OrderIndex).Email)
            y = y + VPE1.nHeight

            ' Only Nothing skips the comment; an empty string still prints the Kommentar label.
            If Not IsNothing(Mergeport_Orders(OrderIndex).Lieferhinweis) Then
                VPE1.WriteBox(x, y, 19.0, VpeControl.VFREE, "Kommentar:")
                VPE1.WriteBox(x + 2.4, y, 7.2, VpeControl.VFREE, Mergeport_Orders(OrderIndex).Lieferhinweis)
                y = y + VPE1.nHeight
            End If
            y = y + VPE1.nHeight + 0.5

            VPE1.WriteBox(x, y, 19.0, VpeControl.VFREE, "Name:")
            ' Trim strips a leading or trailing space left by an empty part, but an empty middle
            ' part still leaves a doubled space.
            VPE1.WriteBox(x + 2.4, y, 7.2, VpeControl.VFREE, Trim(Mergeport_Orders(OrderIndex).Vorname & " " & Mergeport_Orders(OrderIndex).Nachname & " " & Mergeport_Orders(OrderIndex).Firma))
            y = y + VPE1.nHeight

            If Mergeport_Orders(OrderIndex).WirdGeliefert Then
                VPE1.WriteBox(x, y, 19.0, VpeControl.VFREE, "Adresse:")
                VPE1.WriteBox(x + 2.4, y, 7.2, VpeControl.VFREE, Mergeport_Orders(OrderIndex).Strasse & " " & Mergeport_Orders(OrderIndex).Hausnummer)
                y = y + VPE1.nHeight
                VPE1.WriteBox(x, y, 19.0, VpeControl.VFREE, "")
                VPE1.WriteBox(x + 2.4, y, 7.2, VpeControl.VFREE, Mergeport_Orders(OrderIndex).PLZ & " " & Mergeport_Orders(OrderIndex).Ort)
                y = y + VPE1.nHeight
            End If
            y = y + VPE1.nHeight + 0.5
            VPE1.Line(0, y, 19, y)
            y = y + 0.1
            y = y + VPE1.nHeight + 0.5

        End If

        ' Scans all 500 item slots of the order and skips those with an empty description, so
        ' filled slots need not be contiguous.
        For ct = 0 To 499
            If Not Mergeport_Items(OrderIndex, ct).Artikelbezeichnung = "" Then
                ' Priced items print bold: the quantity sits at x, the line total is right-aligned
                ' in a box running from x + 0.7 to x + 7.9, and the description goes in a narrower
                ' box on the same y. For example, Menge 2 and Einzelpreis 4.5 prints a total of 9
                ' with two decimals. Unpriced items print plain, indented one step further, with
                ' no amount.
                If Not Mergeport_Items(OrderIndex, ct).Einzelpreis = 0 Then
                    VPE1.TextBold = True
                    VPE1.SetFont("Arial", 9)
                    VPE1.WriteBox(x, y, 19.0, VpeControl.VFREE, Mergeport_Items(OrderIndex, ct).Menge.ToString & "x")
                    VPE1.TextAlignment = TextAlignment.Right
                    VPE1.WriteBox(x + 0.7, y, 7.2, VpeControl.VFREE, FormatNumber(Mergeport_Items(OrderIndex, ct).Menge * Mergeport_Items(OrderIndex, ct).Einzelpreis, 2))
                    VPE1.TextAlignment = TextAlignment.Left
                    VPE1.WriteBox(x + 0.7, y, 6.8, VpeControl.VFREE, Mergeport_Items(OrderIndex, ct).Artikelbezeichnung)
                    ' y advances by the description box's height, so a wrapped description pushes
                    ' the next item down.
                    y = y + VPE1.nHeight
                Else
                    VPE1.TextBold = False
                    VPE1.SetFont("Arial", 9)
                    VPE1.WriteBox(x + 0.7, y, 19.0, VpeControl.VFREE, Mergeport_Items(OrderIndex, ct).Menge.ToString & "x")
                    VPE1.TextAlignment = TextAlignment.Left
                    VPE1.WriteBox(x + 1.4, y, 6.8, VpeControl.VFREE, Mergeport_Items(OrderIndex, ct).Artikelbezeichnung)
                    y = y + VPE1.nHeight
                End If
            End If
        Next

        If Not Mergeport_Orders(OrderIndex).Trinkgeld = 0 Then
            VPE1.WriteBox(x, y, 7.2, VpeControl.VFREE, "Trinkgeld: € " & FormatNumber(Mergeport_Orders(OrderIndex).Trinkgeld, 2))
            y = y + VPE1.nHeight
        End If

        ' A gap of one text height plus 0.5 precedes the note, which prints only when Hinweis is
        ' not Nothing.
        If Not IsNothing(Mergeport_Orders(OrderIndex).Hinweis) Then
            y = y + VPE1.nHeight + 0.5
            VPE1.WriteBox(x, y, 7.2, VpeControl.VFREE, Mergeport_Orders(OrderIndex).Hinweis)
        End If

        y = y + VPE1.nHeight + 1


        ' Five rows of bars at x and at a fixed 7, which, unlike x, ignores the printer offset.
        For cy = 1 To 5

            VPE1.WriteBox(x, y, 7.2, VpeControl.VFREE, "|")
            VPE1.WriteBox(7, y, 7.2, VpeControl.VFREE, "|")
            y = y + VPE1.nHeight
        Next

        ' Prints, then closes and disposes the control, since a new VpeControl is created on every
        ' call.
        VPE1.PrintDoc(False)
        VPE1.CloseDoc()
        VPE1.Dispose()

    End Sub

End Module
