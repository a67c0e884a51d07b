Option Compare Text

Imports System.Net
Imports System.Data.OleDb
Imports System.IO
Imports System.Text
Imports System.Management
Imports System.Drawing.Printing
Imports System.Web

Module MDL_HTTPProcessing



  ''' <summary>
  ''' Central request handler that turns the raw template for the requested file into the page to
  ''' send back. First it decides whether the request may be served at all: port range, local versus
  ''' remote origin, one IP per port, active user, and three-hour inactivity. Only then does it bind
  ''' the caller's IP, refresh the access time and fill the markers for that file. Every refusal
  ''' returns a finished page early, so later steps can assume the slot in LAST_Port belongs to the
  ''' caller.
  ''' </summary>
  Function ReagiereUndModifiziereHTML(ByVal htmlstring As String, ByVal dateiname As String, ByVal querystring As System.Collections.Specialized.NameValueCollection, ByVal Portnummer As Integer, ByVal URL As String, ByVal Endpoint As String) As String

    Dim ipfindex As Integer = InStr(Endpoint, ":") - 1
    Dim ipf = ""
    ' A length of four or less, including -1 when there is no colon, leaves the address empty, so
    ' it is replaced by "localhost".
    If ipfindex > 4 Then
      ipf = Left(Endpoint, ipfindex)
    End If

    If ipf = "" Then ipf = "localhost"

    Dim neueUrl = ""

    Dim backurl = URL.Replace("http://", "")
    Dim trennerPort As Integer = InStr(backurl, ":")

    If trennerPort = 0 Then
      neueUrl = URL
    Else
      neueUrl = "http://" & Left(backurl, trennerPort - 1)
    End If

    ' Requests below port 9089 never reach the user slots and get the start page instead.
    If Portnummer < 9089 Or LAST_Port > 9099 Then
      Return StartHTMLSeite(URL)
    End If

    ' Each port maps to one user slot: 9089 is slot 0, 9090 slot 1 and 9091 slot 2. LAST_Port is
    ' shared module state, and every step below uses it as the slot index.
    LAST_Port = Portnummer - 9089
    htmlstring = SetMETAundFontSize(LAST_Port, htmlstring)

    ' Display mode 4 keeps the block between the two markers. Every other mode turns the markers
    ' into an HTML comment, which hides that block.
    If SmartBenutzer(LAST_Port).Anzeige <> 4 Then
      htmlstring = htmlstring.Replace("#NOLOCAL#", "<!--")
      htmlstring = htmlstring.Replace("#NOLOCAL1#", "-->")
    Else
      htmlstring = htmlstring.Replace("#NOLOCAL#", "")
      htmlstring = htmlstring.Replace("#NOLOCAL1#", "")
    End If


    If URL.ToUpper.Contains("LOCALHOST") Or URL.ToUpper.Contains("127.0.0.1") Then
      If Portnummer <> 9089 Then
        htmlstring = My.Computer.FileSystem.ReadAllText("c:/quavotra/smartWSRV/lokal.html")
        ErrorLog(Portnummer.ToString & ": REJECTED USER REQUEST FROM IP:" & ipf, False)
        Return htmlstring
      End If
    Else
      If Portnummer = 9089 Then
        htmlstring = My.Computer.FileSystem.ReadAllText("c:/quavotra/SmartWSRV/lokal.html")
        ErrorLog(Portnummer.ToString & ": REJECTED USER REQUEST FROM IP:" & ipf, False)
        Return htmlstring
      End If
    End If




    ' A slot already bound to a different IP is refused. An empty VonIP means the slot is free, so
    ' the first device passes and is bound further down.
    If SmartBenutzer(LAST_Port).VonIP <> ipf And SmartBenutzer(LAST_Port).VonIP <> "" Then
      htmlstring = My.Computer.FileSystem.ReadAllText("c:/quavotra/smartWSRV/login.html")
      htmlstring = htmlstring.Replace("#TITLE#", "NUR 1 BENUTZER PRO PORT MÖGLICH")
      htmlstring = htmlstring.Replace("#SUBTITLE#", "Pro Portnummer darf nur ein Gerät (eine IP) zugreifen. Konfigurieren Sie auf den Endgeräten eine fixe IP-Adresse")
      htmlstring = htmlstring.Replace("#USERNAME#", "")
      htmlstring = htmlstring.Replace("#URL#", neueUrl)
      htmlstring = htmlstring.Replace("#REFRESH#", "20000")
      ErrorLog(Portnummer.ToString & ": USER COLLISION: OLD:" & SmartBenutzer(LAST_Port).VonIP & " NEW:" & ipf, False)
      Return htmlstring
    End If

    ' The local port refreshes slot 0 on every request, so the three-hour check below does not
    ' expire it.
    If Portnummer = 9089 Then SmartBenutzer(0).LetzterZugriff = Now

    ' An inactive slot is released by clearing VonIP, and the request flag for the slot is set
    ' before the login page is returned.
    If SmartBenutzer(LAST_Port).Aktiv = False Then
      htmlstring = My.Computer.FileSystem.ReadAllText("c:/quavotra/smartWSRV/login.html")
      htmlstring = htmlstring.Replace("#TITLE#", "BENUTZER NICHT VERFÜGBAR")
      htmlstring = htmlstring.Replace("#SUBTITLE#", "Benutzer am TorleVia Smart Sync in den Einstellungen lizenzieren und aktivieren!")
      htmlstring = htmlstring.Replace("#USERNAME#", SmartBenutzer(LAST_Port).Name)
      htmlstring = htmlstring.Replace("#URL#", neueUrl)
      htmlstring = htmlstring.Replace("#REFRESH#", "20000")
      ErrorLog(Portnummer.ToString & ": REJECTED USER REQUEST FROM IP:" & ipf, False)
      SmartBenutzer(LAST_Port).VonIP = ""
      Global_Nutzeranfrage(LAST_Port) = True
      Return htmlstring
    End If

    ' More than three hours since the last accepted request forces a new release, and this page
    ' refreshes with 5 instead of 20000. The logout branch below relies on this check by setting
    ' the access time a day back.
    If SmartBenutzer(LAST_Port).LetzterZugriff.AddHours(3) < Now Then
      htmlstring = My.Computer.FileSystem.ReadAllText("c:/quavotra/smartWSRV/login.html")
      htmlstring = htmlstring.Replace("#TITLE#", "FREIGABE NOTWENDIG")
      htmlstring = htmlstring.Replace("#SUBTITLE#", "Wegen längerer Inaktivität ist ein erneutes Anmelden am TorleVia Smart Sync erforderlich!")
      htmlstring = htmlstring.Replace("#USERNAME#", SmartBenutzer(LAST_Port).Name)
      htmlstring = htmlstring.Replace("#URL#", neueUrl)
      htmlstring = htmlstring.Replace("#REFRESH#", "5")
      ErrorLog(Portnummer.ToString & ": REJECTED USER REQUEST FROM IP:" & ipf, False)
      Global_Nutzeranfrage(LAST_Port) = True
      SmartBenutzer(LAST_Port).VonIP = ""
      Return htmlstring
    End If




        ' The access time is refreshed only after every check has passed, so refused requests do
        ' not extend the session.
        SmartBenutzer(LAST_Port).LetzterZugriff = Now


        ' Binds the slot to the first IP that gets this far. The collision check above then
        ' refuses any other IP until logout, deactivation or timeout clears the binding.
        If SmartBenutzer(LAST_Port).VonIP = "" Then
            SmartBenutzer(LAST_Port).VonIP = ipf
            ErrorLog(Portnummer.ToString & ": NEW IP = " & ipf, False)
        End If

    ' File names are compared in upper case, so "Funktionen.html" and "FUNKTIONEN.HTML" take the
    ' same branch.
    Select Case dateiname.ToUpper

            Case "FUNKTIONEN.HTML"



                ' Logout replaces the template with the StartHTMLSeite result for the start page
                ' and clears the IP binding and the table. It sets the last access a day back so
                ' the next request lands on the inactivity page, and it lowers the request flag.
                If querystring("ACTION") = "LOGOUT" Then
                    htmlstring = htmlstring.Replace("Rechnungsnachdrucke:", "Logout:")
                    htmlstring = StartHTMLSeite(Serveradresse & "/start.html")
                    ErrorLog(Portnummer.ToString & " LOGOUT", False)

                    SmartBenutzer(LAST_Port).VonIP = ""
                    SmartBenutzer(LAST_Port).LetzterZugriff = Now.AddDays(-1)
                    SmartBenutzer(LAST_Port).LetzterTisch = 0
                    SmartBenutzer(LAST_Port).LetzteAktion = "getrennt"
                    Global_Nutzeranfrage(LAST_Port) = False
                    Return htmlstring
                End If

                If querystring("ACTION") = "UMSETZEN" Then
                    ' Prefixing "0" makes a missing parameter convert to 0, and "7" becomes "07",
                    ' which is 7. A non-numeric value makes the Integer conversion throw.
                    Dim Q As Integer = 0 & querystring("QUELLTISCH")
                    Dim Z As Integer = 0 & querystring("ZIELTISCH")
                    SmartBenutzer(LAST_Port).LetzteAktion = "UMS" & Q.ToString & ">" & Z.ToString
                    ' The function page is built before the move is attempted. Because ACTION is
                    ' non-empty here, the invoice list is not loaded for this page.
                    htmlstring = ErstelleSmartFunktionen(LAST_Port, htmlstring, querystring("ACTION"))
                    If TischUmsetzen(LAST_Port, Q, Z) Then
                        htmlstring = htmlstring.Replace("Tisch umsetzen", "Tisch umsetzen " & Q.ToString & ">" & Z.ToString & " erfolgreich!")
                        htmlstring = htmlstring.Replace("#UMSETZENERGEBNIS#", "FertigButton")
                    Else
                        htmlstring = htmlstring.Replace("Tisch umsetzen", "Tisch umsetzen " & Q.ToString & ">" & Z.ToString & " nicht möglich!")
                        htmlstring = htmlstring.Replace("#UMSETZENERGEBNIS#", "AbbruchButton")
                    End If
                    ' In retail mode the caption is renamed after the result text was appended.
                    ' Only the leading words are matched, so the appended result stays.
                    If My.Settings.Handelskassenmodus = 1 Then
                        htmlstring = htmlstring.Replace("Tisch umsetzen", "Kunde transferieren")
                    End If
                    ErrorLog(Portnummer.ToString & " TISCH UMSETEN " & Q.ToString & ">" & Z.ToString, False)
                Else
                    ' Any other action, including none, shows the plain function page. With an
                    ' empty ACTION, ErstelleSmartFunktionen also loads the recent invoice list.
                    SmartBenutzer(LAST_Port).LetzteAktion = "Funktion"
                    htmlstring = ErstelleSmartFunktionen(LAST_Port, htmlstring, querystring("ACTION"))
                    htmlstring = htmlstring.Replace("#UMSETZENERGEBNIS#", "BTNBLACK")
                    ErrorLog(Portnummer.ToString & " FUNKTIONEN", False)
                End If


            Case "DRUCK.HTML"
                SmartBenutzer(LAST_Port).LetzteAktion = "Druck"
                ' The invoice number is stored per slot before rendering, and the print call reads
                ' it back from that array.
                ID_RECHNUNGSDRUCKNUMMER(LAST_Port) = querystring("RECNR")
                htmlstring = DruckeHTMLRechnung(LAST_Port, ID_RECHNUNGSDRUCKNUMMER(LAST_Port), htmlstring)
                ' Only PRINTLOCAL adds an onload handler that opens the browser's print dialog.
                ' Every other action just removes the marker.
                If querystring("ACTION") = "PRINTLOCAL" Then htmlstring = htmlstring.Replace("#ONPRINTLOAD#", "onload=""window.print();""") Else If querystring("ACTION") = "PRINT" Then htmlstring = htmlstring.Replace("#ONPRINTLOAD#", "") Else htmlstring = htmlstring.Replace("#ONPRINTLOAD#", "")
                htmlstring = htmlstring.Replace("#NOLOCAL2#", "") : htmlstring = htmlstring.Replace("#NOLOCAL3#", "")


            Case "TISCHEHEADER.HTML"
                htmlstring = htmlstring.Replace("#USERNAME#", SmartBenutzer(LAST_Port).Name)


            Case "TISCHWAHL.HTML"
                SmartBenutzer(LAST_Port).LetzteAktion = "Tischwahl"
                htmlstring = Funktion_Tischwahl(htmlstring)


            Case "BUCHEN.HTML"
                ' The chosen table is kept per slot and gates the article and menu pages below.
                ' Table 0 means none is chosen, so the table overview is returned instead.
                SmartBenutzer(LAST_Port).LetzterTisch = querystring("TABLE")
                SmartBenutzer(LAST_Port).LetzteAktion = ""

                If SmartBenutzer(LAST_Port).LetzterTisch = 0 Then
                    htmlstring = System.IO.File.ReadAllText("c:/quavotra/smartWSRV/tische.html", System.Text.Encoding.UTF8)
                    Return htmlstring
                End If
                ErrorLog(Portnummer.ToString & ": OPEN TABLE " & SmartBenutzer(LAST_Port).LetzterTisch.ToString, False)

            ' These two files get only the shared replacements already done above.
            Case "GEBUCHTEARTIKEL.HTML", "TISCHE.HTML"


            Case "ARTIKEL.HTML"

                ' Without a chosen table the article list is not built, and the table overview is
                ' returned instead.
                If SmartBenutzer(LAST_Port).LetzterTisch = 0 Then
                    htmlstring = System.IO.File.ReadAllText("c:/quavotra/smartWSRV/tische.html", System.Text.Encoding.UTF8)
                    Return htmlstring
                End If

                ' Group 0 is treated as group 1, so a missing group still shows the first hundred
                ' articles.
                ID_GROUP(LAST_Port) = querystring("GROUP")
                If ID_GROUP(LAST_Port) = 0 Then ID_GROUP(LAST_Port) = 1
                htmlstring = Funktion_ArtikelListe(htmlstring, ID_GROUP(LAST_Port))


            Case "MENUE.HTML"

                If SmartBenutzer(LAST_Port).LetzterTisch = 0 Then
                    htmlstring = System.IO.File.ReadAllText("c:/quavotra/smartWSRV/tische.html", System.Text.Encoding.UTF8)
                    Return htmlstring
                End If

                ' Fills the six group buttons from entries 1 to 6 of the group array; entry 0 is
                ' not used here.
                htmlstring = htmlstring.Replace("#COL1#", SmartArtikelgruppen(1).Farbe)
                htmlstring = htmlstring.Replace("#COL2#", SmartArtikelgruppen(2).Farbe)
                htmlstring = htmlstring.Replace("#COL3#", SmartArtikelgruppen(3).Farbe)
                htmlstring = htmlstring.Replace("#COL4#", SmartArtikelgruppen(4).Farbe)
                htmlstring = htmlstring.Replace("#COL5#", SmartArtikelgruppen(5).Farbe)
                htmlstring = htmlstring.Replace("#COL6#", SmartArtikelgruppen(6).Farbe)
                htmlstring = htmlstring.Replace("#GROUP1#", SmartArtikelgruppen(1).Name)
                htmlstring = htmlstring.Replace("#GROUP2#", SmartArtikelgruppen(2).Name)
                htmlstring = htmlstring.Replace("#GROUP3#", SmartArtikelgruppen(3).Name)
                htmlstring = htmlstring.Replace("#GROUP4#", SmartArtikelgruppen(4).Name)
                htmlstring = htmlstring.Replace("#GROUP5#", SmartArtikelgruppen(5).Name)
                htmlstring = htmlstring.Replace("#GROUP6#", SmartArtikelgruppen(6).Name)

        End Select


    Return htmlstring

  End Function

  ''' <summary>
  ''' Applies the per-user display mode. Modes 1 to 4 set a viewport scale and cell font sizes,
  ''' modes 3 and 4 also add an onload jump to the #ENDE anchor, and any other value gets a viewport
  ''' without a fixed width. The #ONLOAD# marker is replaced only in modes 3 and 4.
  ''' </summary>
  Public Function SetMETAundFontSize(ByVal user As Integer, ByVal htmlstring As String) As String
    Select Case SmartBenutzer(user).Anzeige
      Case 1
        htmlstring = htmlstring.Replace("#META#", "<meta name = 'viewport' content = 'width = 320, initial-scale = 0.35, user-scalable = no'>")
        htmlstring = htmlstring.Replace("#TDFONTSIZE#", "30")
        htmlstring = htmlstring.Replace("#TDFONTSIZE_1#", "30")
      Case 2
        htmlstring = htmlstring.Replace("#META#", "<meta name = 'viewport' content = 'width = 320, initial-scale = 0.50, user-scalable = no'>")
        htmlstring = htmlstring.Replace("#TDFONTSIZE#", "30")
        htmlstring = htmlstring.Replace("#TDFONTSIZE_1#", "30")

      Case 3
        htmlstring = htmlstring.Replace("#META#", "<meta name = 'viewport' content = 'width = 320, initial-scale = 0.40, user-scalable = no'>")
        htmlstring = htmlstring.Replace("#TDFONTSIZE#", "40")
        htmlstring = htmlstring.Replace("#TDFONTSIZE_1#", "48")
        htmlstring = htmlstring.Replace("#ONLOAD#", "onload=""window.location='#ENDE';""")
      Case 4
        htmlstring = htmlstring.Replace("#META#", "<meta name = 'viewport' content = 'width = 320, initial-scale = 0.37, user-scalable = no'>")
        htmlstring = htmlstring.Replace("#TDFONTSIZE#", "40")
        htmlstring = htmlstring.Replace("#TDFONTSIZE_1#", "48")
        htmlstring = htmlstring.Replace("#ONLOAD#", "onload=""window.location='#ENDE';""")
      Case Else
        htmlstring = htmlstring.Replace("#META#", "<meta name = 'viewport' content = 'user-scalable = no'>")
        htmlstring = htmlstring.Replace("#TDFONTSIZE#", "30")
        htmlstring = htmlstring.Replace("#TDFONTSIZE_1#", "30")
    End Select
    Return htmlstring
  End Function


  ''' <summary>
  ''' Builds the article grid for one group of 100 articles, two per table row, and puts it in place
  ''' of #ARTIKELLISTE#. Group n covers articles (n-1)*100+1 to n*100, so group 3 gives 201 to 300
  ''' in 50 rows.
  ''' </summary>
  Public Function Funktion_ArtikelListe(ByVal htmlstring As String, ByVal Artikelgruppe As Integer) As String

    If Artikelgruppe = 0 Then Artikelgruppe = 1
    Dim ArtikelListe As String = ""

    Dim startartikelnummer As Integer = (Artikelgruppe * 100) - 100

    Dim erstartikelnummer As Integer = startartikelnummer + 1
    Dim letztartikelnummer As Integer = startartikelnummer + 100

    ' Step 2 takes the left cell from i and the right cell from i+1, giving pairs 201/202, 203/204
    ' and so on.
    For i As Integer = erstartikelnummer To letztartikelnummer Step 2

      ArtikelListe &= "<tr>"

      ' Articles whose FlexXArtikelNummer is empty are drawn as buttons without a link. The link
      ' wrapper is cut out before the quote swap, because the match text uses single quotes.
      If SmartArtikel(i).FlexXArtikelNummer = "" Then
        ArtikelListe &= HTML_Artikel_BUTTON.Replace("<a href='gebuchteartikel.html?ART=#ARTNR##ENDE' target='gebuchteartikel'>", "").Replace("</a>", "").Replace("#COLOR#", SmartArtikel(i).Farbe).Replace("'", """").Replace("#ARTNR#", i.ToString).Replace("#ARTNAME#", SmartArtikel(i).Tastenbezeichnung)
      Else
        ' The colour is inserted before single quotes become double quotes, and the number and
        ' name after it, so apostrophes in a button name are left intact.
        ArtikelListe &= HTML_Artikel_BUTTON.Replace("#COLOR#", SmartArtikel(i).Farbe).Replace("'", """").Replace("#ARTNR#", i.ToString).Replace("#ARTNAME#", SmartArtikel(i).Tastenbezeichnung)
      End If

      ' An empty right-hand label is set to a non-breaking space in the shared article array
      ' itself, so the cell is never empty. The change persists for later calls.
      If SmartArtikel(i + 1).Tastenbezeichnung = "" Then
        SmartArtikel(i + 1).Tastenbezeichnung = "&nbsp;"
      End If

      If SmartArtikel(i + 1).FlexXArtikelNummer = "" Then
        ArtikelListe &= HTML_Artikel_BUTTON.Replace("<a href='gebuchteartikel.html?ART=#ARTNR#' target='gebuchteartikel'>", "").Replace("</a>", "").Replace("#COLOR#", SmartArtikel(i + 1).Farbe).Replace("'", """").Replace("#ARTNR#", (i + 1).ToString).Replace("#ARTNAME#", SmartArtikel(i + 1).Tastenbezeichnung)
      Else
        ArtikelListe &= HTML_Artikel_BUTTON.Replace("#COLOR#", SmartArtikel(i + 1).Farbe).Replace("'", """").Replace("#ARTNR#", (i + 1).ToString).Replace("#ARTNAME#", SmartArtikel(i + 1).Tastenbezeichnung)
      End If

      ArtikelListe &= "</tr>"
    Next

    htmlstring = htmlstring.Replace("#ARTIKELLISTE#", ArtikelListe)

    Return htmlstring

  End Function

  ''' <summary>
  ''' Builds the table selection grid for tables 1 to 200, two per row, and puts it in place of
  ''' #TABLELIST#. Status 0 uses the green cell, status 1 gold and status 2 red; any other status
  ''' adds no cell. In retail mode the labels read "KUNDE" instead of "TISCH".
  ''' </summary>
  Public Function Funktion_Tischwahl(ByVal htmlstring As String) As String
    Dim TischListe As String = ""
    Dim RS As String
    Dim vorgabe As String = "TISCH "
    If My.Settings.Handelskassenmodus = 1 Then vorgabe = "KUNDE "

    For i As Integer = 1 To 200 Step 2

      RS = ""
      TischListe &= "<tr>"

      Select Case SmartTischliste(i).Status
        Case 0
          TischListe &= HTML_TableListTD_GREEN.Replace("#TABLE#", i.ToString).Replace("'", """").Replace("#TABLELABEL#", vorgabe & i.ToString)
        Case 1
          ' For an occupied table with a non-zero sum, the formatted amount is appended. Table 5
          ' with a sum of 12.5 becomes "TISCH 5 | 12.50", using the current culture's separators.
          If mdl_Hauptmodul.Tischliste(i).Summe <> 0 Then RS = " | " & FormatNumber(mdl_Hauptmodul.Tischliste(i).Summe, 2)
          TischListe &= HTML_TableListTD_GOLD.Replace("#TABLE#", i.ToString).Replace("'", """").Replace("#TABLELABEL#", vorgabe & i.ToString & RS)

        Case 2
          If mdl_Hauptmodul.Tischliste(i).Summe <> 0 Then RS = " | " & FormatNumber(mdl_Hauptmodul.Tischliste(i).Summe, 2)
          TischListe &= HTML_TableListTD_RED.Replace("#TABLE#", i.ToString).Replace("'", """").Replace("#TABLELABEL#", vorgabe & i.ToString & RS)

      End Select

      ' Reset here so the left table's sum does not appear on the right table's label.
      RS = ""


      Select Case SmartTischliste(i + 1).Status
        Case 0
          TischListe &= HTML_TableListTD_GREEN.Replace("#TABLE#", (i + 1).ToString).Replace("'", """").Replace("#TABLELABEL#", vorgabe & (i + 1).ToString & RS)
        Case 1
          If mdl_Hauptmodul.Tischliste(i + 1).Summe <> 0 Then RS = " | " & FormatNumber(mdl_Hauptmodul.Tischliste(i + 1).Summe, 2)
          TischListe &= HTML_TableListTD_GOLD.Replace("#TABLE#", (i + 1).ToString).Replace("'", """").Replace("#TABLELABEL#", vorgabe & (i + 1).ToString & RS)
        Case 2
          If mdl_Hauptmodul.Tischliste(i + 1).Summe <> 0 Then RS = " | " & FormatNumber(mdl_Hauptmodul.Tischliste(i + 1).Summe, 2)
          TischListe &= HTML_TableListTD_RED.Replace("#TABLE#", (i + 1).ToString).Replace("'", """").Replace("#TABLELABEL#", vorgabe & (i + 1).ToString & RS)
      End Select

      TischListe &= "</tr>"

    Next

    htmlstring = htmlstring.Replace("#TABLELIST#", TischListe)
    Return htmlstring

  End Function


  Function TischUmsetzen(ByVal user As Integer, ByVal QuellTisch As Integer, ByVal Zieltisch As Integer) As Boolean

    ' The move is refused if source and target are the same, or if either lies outside 1 to 200.
    If QuellTisch = Zieltisch Or QuellTisch < 1 Or QuellTisch > 200 Or Zieltisch < 1 Or Zieltisch > 200 Then
      Return False
    End If


    Return False

  End Function

  ''' <summary>
  ''' Fills the function page. With an empty ACTION it reloads the latest invoices and renders them
  ''' as rows linking to druck.html. In every case it then clears the list marker and sets the user
  ''' name.
  ''' </summary>
  Function ErstelleSmartFunktionen(ByVal user As Integer, ByVal htmlstring As String, ByVal ACTION As String) As String
    Dim ListTemplate As String = "<tr bgcolor='#BGCOLOR#'><td><a href='druck.html?RECNR=#RECHNUNGSNUMMER#'>#RECHNUNGSNUMMER# | </a></td><td style='text-align: left;'><a href='druck.html?RECNR=#RECHNUNGSNUMMER#'>#RECHNUNGSDATUM#</a></td><td style='text-align: right;'><a href='druck.html?RECNR=#RECHNUNGSNUMMER#'>#RECHNUNGSSUMME#</a></td></tr>"
    Dim ListTemplateHeader As String = "<tr bgcolor='#BGCOLOR#'><td>#RECHNUNGSNUMMER# | </td><td style='text-align: left;'>#RECHNUNGSDATUM#</td><td style='text-align: right;'>#RECHNUNGSSUMME#</td></tr>"

    Dim ListTemplateOUT As String = ""

    Dim BGColor As String = "#000"

    If ACTION = "" Then
      HoleListeMitRechnungen()

      ' The header row reuses the linked template with green captions and takes the starting
      ' background colour.
      ListTemplateOUT &= ListTemplate.Replace("#RECHNUNGSNUMMER#", "<font color=#0f0>Rechn</font>").Replace("#RECHNUNGSDATUM#", "<font color=#0f0>Tisch</font> | <font color=#0f0>Datum</font>").Replace("#RECHNUNGSSUMME#", "<font color=#0f0>Summe</font>").Replace("#BGCOLOR#", BGColor)

      ' Scans slots 1 to 99 and skips empty ones, where the invoice number is 0. The background
      ' alternates between #000 and #333 for each listed row, and numbers are padded to five
      ' digits, so 42 shows as 00042.
      For i As Integer = 1 To 99
        If SmartRechnungsNachdruck(i).Rechnungsnummer <> 0 Then
          If BGColor = "#000" Then BGColor = "#333" Else BGColor = "#000"
          ListTemplateOUT &= ListTemplate.Replace("#RECHNUNGSNUMMER#", SmartRechnungsNachdruck(i).Rechnungsnummer.ToString("00000")).Replace("#RECHNUNGSDATUM#", "T" & SmartRechnungsNachdruck(i).Tisch.ToString & " | " & SmartRechnungsNachdruck(i).Datum).Replace("#RECHNUNGSSUMME#", FormatNumber(SmartRechnungsNachdruck(i).RechnungsSumme, 2)).Replace("#BGCOLOR#", BGColor)
        End If
      Next

      htmlstring = htmlstring.Replace("#RECHNUNGSNACHDRUCKE#", ListTemplateOUT)
      htmlstring = htmlstring.Replace("Rechnungsnachdrucke:", "Rechnungsnachdrucke:<br><br>")
    End If
    ' When ACTION is set, the marker is still present and is removed here. After the list has been
    ' inserted, this replace finds nothing.
    htmlstring = htmlstring.Replace("#RECHNUNGSNACHDRUCKE#", "")
    htmlstring = htmlstring.Replace("#BENUTZER#", SmartBenutzer(user).Name)


    Return htmlstring
  End Function


    ''' <summary>
    ''' Loads the 20 newest invoices, highest number first, into the reprint array starting at slot
    ''' 1. Slots beyond the rows read keep whatever they held before.
    ''' </summary>
    Sub HoleListeMitRechnungen()
        Dim SK(100)
        Dim ZK As Integer = 1

        Dim Con As OleDbConnection
        ' The database folder and password come from shared variables, and the file is opened
        ' through the Jet OLE DB provider.
        Con = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & FlexX_Datenverzeichnis & "Umsaetze.bfp; Jet OLEDB:Database Password=" & DatenbankPasswort & ";")
        Dim objCommand As OleDbCommand
        objCommand = New OleDbCommand
        objCommand.Connection = Con
        objCommand.CommandText = "SELECT TOP 20 * FROM Rechnungen ORDER by Rechnungsnummer DESC"

        Con.Open()
        Dim rs As OleDbDataReader = Nothing
        Try
        rs = objCommand.ExecuteReader

        While rs.Read = True
            SmartRechnungsNachdruck(ZK).Rechnungsnummer = rs.Item("Rechnungsnummer")
            SmartRechnungsNachdruck(ZK).Tisch = rs.Item("Tisch")
            ' The listed sum is the cash plus the non-cash amount. The date becomes
            ' day.month.two-digit year followed by hours and minutes.
            SmartRechnungsNachdruck(ZK).RechnungsSumme = CDbl(rs.Item("SummeBar")) + CDbl(rs.Item("SummeUnBar"))
            SmartRechnungsNachdruck(ZK).Zahlart = rs.Item("Zahlart").ToString
            SmartRechnungsNachdruck(ZK).Datum = CDate(rs.Item("Datum")).ToString("dd.MM.yy HH:mm")
            ZK += 1
        End While
        rs.Close()
        Finally
        If rs IsNot Nothing Then rs.Close()
        Con.Close()
        End Try
    End Sub

  ''' <summary>
  ''' Renders one invoice as HTML. It reads the invoice header, loads the line items into the shared
  ''' RechnungsStackForHTML array, and fills the header, item rows, total, tax lines and footer. If
  ''' the fiscal option is on, it also writes a QR code image for the slot.
  ''' </summary>
  Function DruckeHTMLRechnung(ByVal user As Integer, ByVal Rechnungsnummer As Long, ByVal htmlstring As String) As String

    Dim ZK As Integer = 1
    Dim FIX As String = ""
    Dim QR As String = ""
    Dim ZAHLART As String = ""
    Dim UserNummer As Integer = 0
    Dim UserName As String = ""

    ' The array is recreated on each call, so no line from a previously printed invoice survives;
    ' indices 1 to 200 are used below.
    ReDim RechnungsStackForHTML(201)

    Dim Con As OleDbConnection
    Con = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & FlexX_Datenverzeichnis & "Umsaetze.bfp; Jet OLEDB:Database Password=" & DatenbankPasswort & ";")
    Dim objCommand As OleDbCommand
    objCommand = New OleDbCommand
    objCommand.Connection = Con
    objCommand.CommandText = "SELECT * FROM Rechnungen WHERE Rechnungsnummer=" & Rechnungsnummer.ToString
    Con.Open()

    Dim rs As OleDbDataReader = Nothing
    Try
    rs = objCommand.ExecuteReader

    ' If several rows match, the last row's values win; with no match, the fields stay empty or 0.
    While rs.Read = True
      ' The fiscal text and the QR content are both taken from the same checksum column.
      FIX = rs.Item("Pruefsumme").ToString
      QR = rs.Item("Pruefsumme").ToString
      ZAHLART = rs.Item("Zahlart").ToString
      UserNummer = rs.Item("BedienerNummer")
      UserName = rs.Item("BedienerName").ToString
    End While
    rs.Close()

    objCommand.Connection = Con
    objCommand.CommandText = "SELECT * FROM Umsaetze WHERE Rechnungsnummer=" & Rechnungsnummer.ToString
    rs = objCommand.ExecuteReader

    'import
    Dim XK As Integer = 1

    ' Items fill slots from 1 in reader order. Each line gets the header's user, payment type and
    ' checksum, and IsChild is set to False, so the child-line branches below are not taken for
    ' data loaded here.
    Do While rs.Read = True
      RechnungsStackForHTML(XK).ID = rs.Item("ID").ToString
      RechnungsStackForHTML(XK).User = UserNummer
      RechnungsStackForHTML(XK).Zahlart = ZAHLART
      RechnungsStackForHTML(XK).Rechnungsnummer = Rechnungsnummer : RechnungsStackForHTML(XK).Datum = rs.Item("Datum") : RechnungsStackForHTML(XK).Menge = rs.Item("Menge") : RechnungsStackForHTML(XK).Artikelnummer = rs.Item("PLU") : RechnungsStackForHTML(XK).Artikelbezeichnung = rs.Item("Bezeichnung").ToString : RechnungsStackForHTML(XK).Preis = rs.Item("Verkaufspreis") : RechnungsStackForHTML(XK).SteuerDesArtikels = rs.Item("Steuer") : RechnungsStackForHTML(XK).Tisch = rs.Item("Tisch") : RechnungsStackForHTML(XK).FiskalQRCode = QR : RechnungsStackForHTML(XK).FiskalText = FIX : RechnungsStackForHTML(XK).IsChild = False : XK += 1
    Loop
    rs.Close()
    Finally
    If rs IsNot Nothing Then rs.Close()
    Con.Close()
    End Try

    htmlstring = htmlstring.Replace("#KOPFTEXT#", RTFTexteFuerRechnungen(0).Replace(vbNewLine, "<br>"))
    htmlstring = htmlstring.Replace("#RECHNUNGSBEZEICHNUNG#", ZAHLART)
    htmlstring = htmlstring.Replace("#RECHNUNGSNUMMER#", Rechnungsnummer.ToString)
    ' The table number and the date come from the first item line.
    htmlstring = htmlstring.Replace("#TISCHNUMMER#", " " & RechnungsStackForHTML(1).Tisch.ToString)
    ' In retail mode every "Tisch" in the page becomes "Kunde", not only the label.
    If My.Settings.Handelskassenmodus = 1 Then htmlstring = htmlstring.Replace("Tisch", "Kunde")
    htmlstring = htmlstring.Replace("#RECHNUNGSDATUM#", RechnungsStackForHTML(1).Datum.ToString("dd.MM.yy HH:mm:ss"))
    If RechnungsStackForHTML(1).Empfaenger <> "" Then htmlstring = htmlstring.Replace("#RECHNUNGSEMPFAENGER#", "Rechnungsempfänger:<br>" & RechnungsStackForHTML(1).Empfaenger.Replace(vbNewLine, "<br>")) Else htmlstring = htmlstring.Replace("#RECHNUNGSEMPFAENGER#", "")

    Dim TEMPLATE As String = "<tr><td width='70%' align='left'>#B##PRODUKT##BB#</td><td align='left' style='text-align:right'>#PREIS##STEUERFLAG#</td></tr>"
    Dim ARTIKEL As String = ""
    Dim GG As Double = 0

    Dim STEUERGES(7) As Double

    ' Slots with an empty ID are skipped, and GG adds quantity times gross price for every listed
    ' line.
    For Pos As Integer = 1 To 200
      If RechnungsStackForHTML(Pos).ID <> "" Then
        GG += RechnungsStackForHTML(Pos).Menge * RechnungsStackForHTML(Pos).Preis
        Dim TMP As String = ""
        If RechnungsStackForHTML(Pos).IsChild = True Then
          If RechnungsStackForHTML(Pos).Menge < 0 Then
            TMP = TEMPLATE.Replace("#PRODUKT#", "&boxur;&nbsp;" & RechnungsStackForHTML(Pos).Menge.ToString & " " & RechnungsStackForHTML(Pos).Artikelbezeichnung).Replace("#PREIS#", FormatNumber(RechnungsStackForHTML(Pos).Menge * RechnungsStackForHTML(Pos).Preis, 2)).Replace("#B#", "").Replace("#BB#", "")

          Else
            TMP = TEMPLATE.Replace("#PRODUKT#", "&boxur;&nbsp;" & RechnungsStackForHTML(Pos).Menge.ToString & " " & RechnungsStackForHTML(Pos).Artikelbezeichnung).Replace("#PREIS#", FormatNumber(RechnungsStackForHTML(Pos).Menge * RechnungsStackForHTML(Pos).Preis, 2)).Replace("#B#", "").Replace("#BB#", "")

          End If
        Else
          TMP = TEMPLATE.Replace("#PRODUKT#", RechnungsStackForHTML(Pos).Menge.ToString & " " & RechnungsStackForHTML(Pos).Artikelbezeichnung).Replace("#PREIS#", FormatNumber(RechnungsStackForHTML(Pos).Menge * RechnungsStackForHTML(Pos).Preis, 2)).Replace("#B#", "<b>").Replace("#BB#", "</b>")
        End If

        ' Each line is flagged A to D by matching its tax rate against the four configured rates.
        Select Case RechnungsStackForHTML(Pos).SteuerDesArtikels

          Case Steuersatz(1)
            TMP = TMP.Replace("#STEUERFLAG#", "&nbsp;A")
            ' Collects quantity times price divided by (100 + rate). Multiplying by the rate later
            ' gives the tax contained in the gross price: a price of 12 at 20 gives 12/120 = 0.1,
            ' and 0.1 × 20 = 2.00.
            STEUERGES(1) += RechnungsStackForHTML(Pos).Menge * (RechnungsStackForHTML(Pos).Preis / (100 + RechnungsStackForHTML(Pos).SteuerDesArtikels))
          Case Steuersatz(2)
            TMP = TMP.Replace("#STEUERFLAG#", "&nbsp;B")
            STEUERGES(2) += RechnungsStackForHTML(Pos).Menge * (RechnungsStackForHTML(Pos).Preis / (100 + RechnungsStackForHTML(Pos).SteuerDesArtikels))
          Case Steuersatz(3)
            TMP = TMP.Replace("#STEUERFLAG#", "&nbsp;C")
            STEUERGES(3) += RechnungsStackForHTML(Pos).Menge * (RechnungsStackForHTML(Pos).Preis / (100 + RechnungsStackForHTML(Pos).SteuerDesArtikels))
          Case Steuersatz(4)
            TMP = TMP.Replace("#STEUERFLAG#", "&nbsp;D")
            STEUERGES(4) += RechnungsStackForHTML(Pos).Menge * (RechnungsStackForHTML(Pos).Preis / (100 + RechnungsStackForHTML(Pos).SteuerDesArtikels))
          Case Else
            TMP = TMP.Replace("#STEUERFLAG#", "&nbsp;*")
            STEUERGES(6) += RechnungsStackForHTML(Pos).Menge * (RechnungsStackForHTML(Pos).Preis / (100 + RechnungsStackForHTML(Pos).SteuerDesArtikels))
        End Select
        ARTIKEL &= TMP
      End If
    Next

    htmlstring = htmlstring.Replace("#ARTIKEL#", ARTIKEL)

    htmlstring = htmlstring.Replace("#ENDBETRAEGE#", "Gesamtbetrag:")

    ' In demo mode the word DEMO replaces the total.
    If DemoModus Then htmlstring = htmlstring.Replace("#ENDBETRAEGESUMM#", "DEMO") Else htmlstring = htmlstring.Replace("#ENDBETRAEGESUMM#", "&euro;&nbsp;" & FormatNumber(GG, 2))

    Dim SteuernTitel As String = ""
    Dim SteuernItems As String = ""

    ' Only rates with a non-zero collected amount get both a title and a value line, so the two
    ' columns stay aligned line by line.
    If STEUERGES(1) <> 0 Then SteuernTitel &= "A: " & Steuersatz(1).ToString & "% Steuer:<br>" : SteuernItems &= FormatNumber(STEUERGES(1) * Steuersatz(1), 2) & "<br>"
    If STEUERGES(2) <> 0 Then SteuernTitel &= "B: " & Steuersatz(2).ToString & "% Steuer:<br>" : SteuernItems &= FormatNumber(STEUERGES(2) * Steuersatz(2), 2) & "<br>"
    If STEUERGES(3) <> 0 Then SteuernTitel &= "C: " & Steuersatz(3).ToString & "% Steuer:<br>" : SteuernItems &= FormatNumber(STEUERGES(3) * Steuersatz(3), 2) & "<br>"
    If STEUERGES(4) <> 0 Then SteuernTitel &= "D: " & Steuersatz(4).ToString & "% Steuer:<br>" : SteuernItems &= FormatNumber(STEUERGES(4) * Steuersatz(4), 2) & "<br>"

    htmlstring = htmlstring.Replace("#STEUER#", SteuernTitel)
    htmlstring = htmlstring.Replace("#STEUERSUMM#", SteuernItems)

    ' The footer options are read from form entry 1, since ZK is still 1. With the flag set, the
    ' operator name from the invoice header precedes the closing text.
    If DruckFormular(ZK).EsBedienteSie Then
      htmlstring = htmlstring.Replace("#SCHLUSSTEXT#", "Es bediente Sie " & UserName & ".<br>" & RTFTexteFuerRechnungen(0).Replace(vbNewLine, "<br>"))
    Else
      htmlstring = htmlstring.Replace("#SCHLUSSTEXT#", RTFTexteFuerRechnungen(0).Replace(vbNewLine, "<br>"))
    End If

    ' With the fiscal option on, the QR image is written as "<slot>.png". Devices on different
    ' ports each get their own file, and a new print on the same port overwrites it.
    If My.Settings.EFSTA_active Then
      Dim OUT As String = Path.Combine("c:/quavotra/SmartWSRV", user.ToString & ".png")
      ErstelleSmartQRCode("https://www." & QR, OUT)
      htmlstring = htmlstring.Replace("#QRCODE#", "<img src='" & user.ToString & ".png' width=60%> ")
      htmlstring = htmlstring.Replace("#FISKALTEXT#", FIX)
    Else
      htmlstring = htmlstring.Replace("#QRCODE#", "")
      htmlstring = htmlstring.Replace("#FISKALTEXT#", "")
    End If
    Return htmlstring
  End Function


End Module
