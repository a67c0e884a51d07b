' Drives a fingerprint reader for operator login and for enrolling operators' fingers. On load the
' form takes the first reader with a serial number, asks for an activation code unless that
' reader's shortened serial is already saved in the settings, then opens the reader and starts
' asynchronous capture. Each capture arrives on the reader's callback thread in OnCaptured, which
' turns it into an FMD template, stores it in slot LetzterFingerZaehler and hands the image to
' SendMessage on the UI thread. There, FingerPrintWarteAufFinger chooses the mode: 0 matches
' against the Bediener records and logs the operator in, while 1 to 3 collect three captures and
' save them into that finger slot. The shared counter LetzterFingerZaehler cycles 1, 2, 3 across
' captures and links the capture thread to the UI steps.
Option Compare Text

Imports DPUruNet
Imports Newtonsoft.Json.Linq
Imports System.Collections.Generic
Imports System.IO.IsolatedStorage
Imports System.Linq
Imports System.Runtime.InteropServices
Imports System.Threading

Public Class frm_Fingerprint

    ''' <summary>
    ''' Template of the most recent capture; matching and serialization always read this field
    ''' rather than a parameter.
    ''' </summary>
    Public AktuellerFingerDaten As Fmd
    ''' <summary>
    ''' Indices 1 to 3 hold the last three captured templates, written in turn by OnCaptured;
    ''' indices 0 and 4 are not used here.
    ''' </summary>
    Public LetzteFingerDaten(4) As Fmd

    Public _currentReader As Reader
    Public _fmds As Dictionary(Of Short, Fmd) = New Dictionary(Of Short, Fmd)()

    Public Shared fmdList As New List(Of Fmd)
    Public Shared enrolledFmdStr As String
    Public Shared enrolledFMD As DataResult(Of Fmd)

    Public Shared FmdToVerify As New List(Of Fmd)
    Public ReadOnly Property getFmdToVerify As List(Of Fmd)
        Get
            Return FmdToVerify
        End Get
    End Property


    Public Property Fmds() As Dictionary(Of Short, Fmd)
        Get
            Return _fmds
        End Get

        Set(ByVal value As Dictionary(Of Short, Fmd))
            _fmds = value
        End Set
    End Property


    ''' <summary>
    ''' Cooperative priority lets other applications share the reader. Throws rather than returning
    ''' False when _currentReader is Nothing, which frm_Fingerprint_Load catches.
    ''' </summary>
    Public Function OpenReader() As Boolean
        Dim result As Constants.ResultCode = Constants.ResultCode.DP_OPACK_ERR


        result = _currentReader.Open(Constants.CapturePriority.DP_PRIORITY_COOPERATIVE)

        If result <> Constants.ResultCode.DP_SUCCESS Then
            MessageboxSelf("Error:  " & result.ToString(), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        Return True
    End Function


    ''' <summary>
    ''' Each call adds OnCaptured as a handler again, so a second call would deliver every capture
    ''' twice.
    ''' </summary>
    Public Function StartCaptureAsync(ByVal OnCaptured As Reader.CaptureCallback) As Boolean
        'Activate capture handler
        AddHandler _currentReader.On_Captured, OnCaptured

        ' The result is False only if CaptureFingerAsync threw an exception.
        If Not CaptureFingerAsync() Then Return False

        Return True
    End Function

    ''' <summary>
    ''' A busy reader only causes a 50 ms pause, and capture still starts afterwards. A reader that
    ''' needs calibration is calibrated here. Any other state that is not ready is shown to the user
    ''' but does not stop the caller.
    ''' </summary>
    Public Sub GetStatus()
        Dim result As Constants.ResultCode = _currentReader.GetStatus()
        If result <> Constants.ResultCode.DP_SUCCESS Then
            If _currentReader IsNot Nothing Then
                MsgBox("GetStatus: " & result.ToString)
            End If
        End If
        If (_currentReader.Status.Status = Constants.ReaderStatuses.DP_STATUS_BUSY) Then
            System.Threading.Thread.Sleep(50)
        ElseIf (_currentReader.Status.Status = Constants.ReaderStatuses.DP_STATUS_NEED_CALIBRATION) Then
            _currentReader.Calibrate()
        ElseIf (_currentReader.Status.Status <> Constants.ReaderStatuses.DP_STATUS_READY) Then
            MsgBox("Reader Status - " & _currentReader.Status.Status.ToString, MsgBoxStyle.OkOnly)
        End If

    End Sub

    ''' <summary>
    ''' Only missing image data counts as failure. A canceled quality, which occurs when capture is
    ''' stopped, suppresses the quality message box.
    ''' </summary>
    Public Function CheckCaptureResult(ByVal captureResult As CaptureResult) As Boolean
        If (captureResult.Data Is Nothing) Then
            If (captureResult.ResultCode <> Constants.ResultCode.DP_SUCCESS) Then MessageboxSelf("Der Fingerprint-Leser wurde vom Computer getrennt oder ein Fehler ist aufgetreten!" + vbCrLf + "Starten Sie die Anwendung neu!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Warning)


            If (captureResult.Quality <> Constants.CaptureQuality.DP_QUALITY_CANCELED) Then
                MsgBox("Quality - " & captureResult.Quality.ToString, MsgBoxStyle.OkOnly)
            End If

            Return False
        End If

        Return True
    End Function

    Public Function CaptureFingerAsync() As Boolean
        Try
            GetStatus()

            ' Uses the first resolution the reader reports. A non-success code is only shown to
            ' the user; the method still returns True.
            Dim captureResult As Constants.ResultCode = _currentReader.CaptureAsync(Constants.Formats.Fid.ANSI, Constants.CaptureProcessing.DP_IMG_PROC_DEFAULT, _currentReader.Capabilities.Resolutions(0))

            If captureResult <> Constants.ResultCode.DP_SUCCESS Then
                MsgBox("CaptureFingerAsync: " & captureResult.ToString())
            End If

            Return True
        Catch ex As Exception
            MessageboxSelf("Fehler in CaptureFingerAsync:  " & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Expects one grayscale byte per pixel, at least width×height bytes, and repeats each byte
    ''' into the R, G and B channels. Example: width 2 and height 1 with bytes {10, 200} gives
    ''' {10,10,10,200,200,200}.
    ''' </summary>
    Function CreateBitmap(ByVal bytes As Byte(), ByVal width As Integer, ByVal height As Integer) As Bitmap
        Dim rgbBytes As Byte() = New Byte(bytes.Length * 3 - 1) {}

        For i As Integer = 0 To bytes.Length - 1
            rgbBytes(i * 3) = bytes(i)
            rgbBytes(i * 3 + 1) = bytes(i)
            rgbBytes(i * 3 + 2) = bytes(i)
        Next

        Dim bmp As Bitmap = New Bitmap(width, height, System.Drawing.Imaging.PixelFormat.Format24bppRgb)
        Dim data As System.Drawing.Imaging.BitmapData = bmp.LockBits(New Rectangle(0, 0, bmp.Width, bmp.Height), System.Drawing.Imaging.ImageLockMode.WriteOnly, System.Drawing.Imaging.PixelFormat.Format24bppRgb)

        ' Copies row by row because Stride can be wider than width×3. For example, width 357 gives
        ' 1071 bytes of pixels but a stride padded to 1072.
        For i As Integer = 0 To bmp.Height - 1
            Dim location As New IntPtr(data.Scan0.ToInt64() + data.Stride * i)
            Marshal.Copy(rgbBytes, i * bmp.Width * 3, location, bmp.Width * 3)
        Next

        bmp.UnlockBits(data)

        Return bmp
    End Function


    Private Sub frm_Fingerprint_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Disposing the reader ends the asynchronous capture, so no further OnCaptured calls
        ' arrive after the form closes.
        If _currentReader IsNot Nothing Then _currentReader.Dispose()
    End Sub

    Private Sub frm_Fingerprint_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

        ' Takes the first reader whose serial number is non-empty. If there is none,
        ' _currentReader stays Nothing and the NullReferenceException from OpenReader lands in the
        ' Catch below.
        Dim readers As ReaderCollection = ReaderCollection.GetReaders()
        For Each Reader As DPUruNet.Reader In readers
            If Reader.Description.SerialNumber.ToString <> "" Then
                _currentReader = Reader
                FingerPrintReaderSeriennummer = Reader.Description.SerialNumber.ToString
                'Bitte um Aktivierungscode, falls dieser Reader nicht
                'noch nie mit dieser Software verwendet wurde!!!!
                PruefeFPSNakt(FingerPrintReaderSeriennummer)
                Exit For
            End If
        Next

        pbFingerprint.Image = Nothing
        Try
            ' The Return keeps capture from starting on a reader that failed to open.
            If Not OpenReader() Then Close() : Return
            If Not StartCaptureAsync(AddressOf Me.OnCaptured) Then Close()
        Catch
            MessageboxSelf("Es scheint kein Fingerprint-Reader angeschlossen zu sein!" & vbCrLf &
                           "Die Fingerprint-Funktion wird für diese Session deaktiviert.", "Fingerprint Fehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' The parameter is overwritten with the global serial, so any argument passed in is ignored.
    ''' Normalization: {12AB-34CD-5678} becomes 12AB-34CD-5678 after the outer characters are
    ''' removed, then 12345678 after hyphens and A to F are removed, and the last 8 characters are
    ''' kept.
    ''' </summary>
    Public Sub PruefeFPSNakt(TMPReaderSN As String)

        'prüfen ob diese ReaderSeriennummer aktiviert wurde
        TMPReaderSN = UCase(FingerPrintReaderSeriennummer)
        TMPReaderSN = Strings.Left(TMPReaderSN, Len(TMPReaderSN) - 1)
        TMPReaderSN = Strings.Right(TMPReaderSN, Len(TMPReaderSN) - 1)
        TMPReaderSN = Replace(TMPReaderSN, "-", "")
        TMPReaderSN = Replace(TMPReaderSN, "A", "")
        TMPReaderSN = Replace(TMPReaderSN, "B", "")
        TMPReaderSN = Replace(TMPReaderSN, "C", "")
        TMPReaderSN = Replace(TMPReaderSN, "D", "")
        TMPReaderSN = Replace(TMPReaderSN, "E", "")
        TMPReaderSN = Replace(TMPReaderSN, "F", "")
        TMPReaderSN = Strings.Right(TMPReaderSN, 8)

        ' The prompt appears only while the normalized serial differs from the one saved after a
        ' successful activation, so each new reader is asked for once.
        If TMPReaderSN <> My.Settings.FingerPrintReaderSeriennummer Then

            ' Divides by 2138 and rounds with CLng. 12345678/2138 ≈ 5774.4, so the expected input
            ' is 5774. Any remaining letter from G to Z makes the Long conversion throw, and this
            ' method runs outside the Try in the load handler.
            Dim AktivierungsCode As String = CStr(CLng(CType(TMPReaderSN, Long) / 2138))
            Dim CheckCode = InputboxSelf("Bitte geben Sie den Aktivierungscode Ihres Biometrie Lesegerätes ein. Diesen erhalten Sie beim Kauf mitsamt dem Reader:", "(Reader-Seriennummer: " & TMPReaderSN.ToString & ")", "", False)
            If CheckCode.ToString = AktivierungsCode.ToString Then
                ' Saving the serial means later starts skip the prompt for this reader.
                My.Settings.FingerPrintReaderSeriennummer = TMPReaderSN
                My.Settings.Save()

                MessageboxSelf("Aktivierung erfolgreich. Sie können die Fingerprint-Reader Funktionen ab sofort verwenden.", "Erfolgreich", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageboxSelf("Aktivierungscode falsch. Die Fingerprint-Funktionalität wird nicht aktiviert.", "Aktivierung falsch", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Close()
            End If
        End If
    End Sub

    Public ReadOnly Property getEnrolledFmdStr As String
        Get
            Return enrolledFmdStr
        End Get
    End Property

    ''' <summary>
    ''' Runs on the reader's callback thread, not the UI thread. Any exception is reported through
    ''' SendMessage rather than thrown back into the SDK.
    ''' </summary>
    Public Sub OnCaptured(ByVal captureResult As CaptureResult)

        Try
            ' Check capture quality.
            If Not (CheckCaptureResult(captureResult)) Then
                Return
            End If


            ' Pass the CaptureResult.Data to an FMD extractor, using ANSI-INCITS 378-2004
            For Each view As Fid.Fiv In captureResult.Data.Views

                ' The template comes from the whole capture and is stored in slot
                ' LetzterFingerZaehler before the UI step advances that counter. PruefeFingerprint
                ' therefore also compares the new template with its own slot.
                Dim resultConversion As DataResult(Of Fmd) = FeatureExtraction.CreateFmdFromFid(captureResult.Data, Constants.Formats.Fmd.ANSI)

                'Damit die Fingerdaten nicht vergessen werden (nach Dialogwechsel)
                LetzteFingerDaten(LetzterFingerZaehler) = resultConversion.Data
                AktuellerFingerDaten = resultConversion.Data

                'das Bild auf den Screen weitergeben!
                SendMessage(Action.SendBitmap, CreateBitmap(view.RawImage, view.Width, view.Height))

            Next

        Catch ex As Exception
            ' Send error message
            SendMessage(Action.SendMessage, "Error:  " & ex.Message)
        End Try
    End Sub


    Private Delegate Sub SendMessageCallback(ByVal actionType As Action, ByVal payload As Object)

    ''' <summary>
    ''' If called from the capture thread, it re-enters itself on the UI thread through a
    ''' synchronous Invoke. On Error Resume Next makes a failing step, such as a null image or a
    ''' failed lookup, skip to the next statement instead of stopping the sequence.
    ''' </summary>
    Private Sub SendMessage(ByVal actionType As Action, ByVal payload As Object)
        On Error Resume Next
        If pbFingerprint.InvokeRequired Then
            Dim d As New SendMessageCallback(AddressOf SendMessage)
            Me.Invoke(d, {actionType, payload})
        Else
            Select Case actionType
                Case Action.SendBitmap
                    pbFingerprint.Image = CType(payload, Bitmap)

                    pbFingerprint.Refresh()
                    ' Keeps the bitmap in the same slot number as its template, so ZeigeVierFinger
                    ' shows the images in capture order.
                    LetzterFingerPrint(LetzterFingerZaehler) = payload

                    PruefeFingerprint()

                    'WENN wir normal einen Bediener einloggen möchten!
                    If FingerPrintWarteAufFinger = 0 Then
                        ' Login mode: the three small previews are refreshed and the current
                        ' capture is searched among all operators.
                        ZeigeVierFinger()

                        Dim Start As Integer = VergleicheFingerPrintDaten(AktuellerFingerDaten)

                        'Falls Start (=getroffener Index) <> 0 ist, dann fühle ich mich verantwortlich,
                        'die Anmeldung durchzuführen! Kein Extra-Modul mehr zum Auswerten vernötig.
                        If Start <> 0 Then
                            If Handelskassenmodus = 0 Then frm_hauptform.Picture_Fingerprint.Visible = True
                            If Handelskassenmodus = 3 Then frm_HandelHauptschirm.Picture_Fingerprint.Visible = True
                            ' The login reuses the keyboard path: the operator's first login code
                            ' is put in TastaturPuffer and an Enter keystroke is sent to the
                            ' active window, unless NichtAufSchluesselReagieren blocks keystrokes.
                            BedienerIndexInBearbeitung = Start
                            TastaturPuffer.Clear()
                            TastaturPuffer.Append(Bediener(BedienerIndexInBearbeitung).AnmeldeCode1)
                            If NichtAufSchluesselReagieren = False Then SendKeys.SendWait("{ENTER}")

                            If Handelskassenmodus = 0 Then frm_hauptform.Picture_Fingerprint.Visible = True
                            If Handelskassenmodus = 3 Then frm_HandelHauptschirm.Picture_Fingerprint.Visible = True
                        End If
                    Else    'wenn wir einen Bediener einlernen / erweitern möchten
                        ' Enrollment mode: the value 1, 2 or 3 chooses which finger slot on the
                        ' setup form shows the pending icon.
                        Select Case FingerPrintWarteAufFinger
                            Case 1
                                'Hier wird gerade der Bediener upgedatet/erneuert.
                                frm_BenutzerSetup.picture_Fingerprint1.Image = My.Resources.fpquestion
                                frm_BenutzerSetup.picture_Fingerprint1.Refresh()
                            Case 2
                                'Hier wird gerade der Bediener upgedatet/erneuert.
                                frm_BenutzerSetup.picture_Fingerprint2.Image = My.Resources.fpquestion
                                frm_BenutzerSetup.picture_Fingerprint2.Refresh()
                            Case 3
                                frm_BenutzerSetup.picture_Fingerprint3.Image = My.Resources.fpquestion
                                frm_BenutzerSetup.picture_Fingerprint3.Refresh()
                        End Select

                        ' After captures 1 and 2 the label counts down. The third capture triggers
                        ' the decision in UebergebeFingerPrintAnBenutzerEinlernFenster.
                        Select Case LetzterFingerZaehler
                            Case 1
                                frm_BenutzerSetup.lbl_FingerDreiMalAuflegen.Text = "noch 2x auflegen"
                            Case 2
                                frm_BenutzerSetup.lbl_FingerDreiMalAuflegen.Text = "noch 1x auflegen"
                        End Select
                        If LetzterFingerZaehler = 3 Then
                            UebergebeFingerPrintAnBenutzerEinlernFenster()
                        End If
                    End If

                    'Setze auf den nächsten zu speichernden Finger!
                    LetzterFingerZaehler = LetzterFingerZaehler + 1
                    If LetzterFingerZaehler = 4 Then LetzterFingerZaehler = 1
                Case Action.SendMessage
                    MessageboxSelf(CType(payload, String), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Succeeds only when PruefeFingerprint left all three score labels empty, that is, when the
    ''' current template scored 0 against every one of the three stored captures.
    ''' </summary>
    Public Sub UebergebeFingerPrintAnBenutzerEinlernFenster()
        'Prüfen ob die 3 Vergleichsfelder unter den kleinen Fingerbildern alle leer sind, denn das ist die Bedingung dafür,
        'dass wir die gelernten Daten weiterleiten zum weiterverarbeiten und checken!
        If Label1.Text = "" And Label2.Text = "" And Label3.Text = "" Then
            frm_BenutzerSetup.btn_Einlernen1.Text = "lernen"
            frm_BenutzerSetup.btn_Einlernen2.Text = "lernen"
            frm_BenutzerSetup.btn_Einlernen3.Text = "lernen"
            frm_BenutzerSetup.lbl_FingerDreiMalAuflegen.Text = "erfolgreich"
            Select Case FingerPrintWarteAufFinger
                Case 1
                    ' Stores the serialized third capture into the finger slot chosen by
                    ' FingerPrintWarteAufFinger.
                    Bediener(BedienerIndexInBearbeitung).Finger1_memo = FingerPrintDatenInString()
                    frm_BenutzerSetup.picture_Fingerprint1.Image = My.Resources.fpyes
                Case 2
                    Bediener(BedienerIndexInBearbeitung).Finger2_memo = FingerPrintDatenInString()
                    frm_BenutzerSetup.picture_Fingerprint2.Image = My.Resources.fpyes
                Case 3
                    Bediener(BedienerIndexInBearbeitung).Finger3_memo = FingerPrintDatenInString()
                    frm_BenutzerSetup.picture_Fingerprint3.Image = My.Resources.fpyes
            End Select

            ' Returning to 0 sends the next capture to login mode.
            FingerPrintWarteAufFinger = 0
            'Speicherung vornehmen!
            SchreibeBedienerDatenbank(BedienerIndexInBearbeitung, "", TempBedienerStruct)
            LadeBedienerDatenbank("")
            frm_BenutzerSetup.ZeigeBenutzerInListview()
            frm_BenutzerSetup.ZeigeAktuelleBedienerDatenAmFormular()
        Else  'Vorsicht - leider kam ein Finger doppelt!
            FingerAnzeigeZuruecksetzen()
            frm_BenutzerSetup.lbl_FingerDreiMalAuflegen.Text = "Fehler - erneut 3x versuchen!"
            Select Case FingerPrintWarteAufFinger
                Case 1
                    'Hier wird gerade der Bediener erst angelegt.
                    frm_BenutzerSetup.picture_Fingerprint1.Image = My.Resources.fpno
                Case 2
                    frm_BenutzerSetup.picture_Fingerprint2.Image = My.Resources.fpno
                Case 3
                    frm_BenutzerSetup.picture_Fingerprint3.Image = My.Resources.fpno
            End Select
            LetzterFingerZaehler = 0
        End If

    End Sub

    ''' <summary>
    ''' Clears the stored images but not the templates in LetzteFingerDaten; those are overwritten
    ''' slot by slot by later captures.
    ''' </summary>
    Public Sub FingerAnzeigeZuruecksetzen()
        LetzterFingerPrint(1) = Nothing
        LetzterFingerPrint(2) = Nothing
        LetzterFingerPrint(3) = Nothing

        'und den Zähler auch zurücksetzen auf 1
        LetzterFingerZaehler = 1

        FingerInfosFalsch = False
        ZeigeVierFinger()
    End Sub

    Public Sub ZeigeVierFinger()
        PictureBox1.Image = CType(LetzterFingerPrint(1), Bitmap)
        PictureBox1.Refresh()
        PictureBox2.Image = CType(LetzterFingerPrint(2), Bitmap)
        PictureBox2.Refresh()
        PictureBox3.Image = CType(LetzterFingerPrint(3), Bitmap)
        PictureBox3.Refresh()
    End Sub

    ''' <summary>
    ''' Compares the current template with slots 1 to 3. A score of 0 leaves that label empty. Any
    ''' other score is displayed and sets FingerInfosFalsch, which is cleared only by
    ''' FingerAnzeigeZuruecksetzen.
    ''' </summary>
    Public Sub PruefeFingerprint()
        Dim result As CompareResult = Comparison.Compare(AktuellerFingerDaten, 0, LetzteFingerDaten(1), 0)
        If (result.Score = 0) Then
            Label1.Text = ""
        Else
            Label1.Text = result.Score.ToString
            FingerInfosFalsch = True
        End If

        result = Comparison.Compare(AktuellerFingerDaten, 0, LetzteFingerDaten(2), 0)
        If (result.Score = 0) Then
            Label2.Text = ""
        Else
            Label2.Text = result.Score.ToString
            FingerInfosFalsch = True
        End If

        result = Comparison.Compare(AktuellerFingerDaten, 0, LetzteFingerDaten(3), 0)
        If (result.Score = 0) Then
            Label3.Text = ""
        Else
            Label3.Text = result.Score.ToString
            FingerInfosFalsch = True
        End If

    End Sub


    'Aktueller FingerAbdruck wird "eingefroren" um ihn zu speichern
    Public Function FingerPrintDatenInString() As String

        ' Produces the XML text kept in Finger1_memo to Finger3_memo; VergleicheFingerPrintDaten
        ' turns it back into a template with Fmd.DeserializeXml.
        Return Fmd.SerializeXml(AktuellerFingerDaten)
    End Function


    'Sucht den FingerPrint in der Bediener-Datenbank und findet einen übereinstimmenden FingerPrint,
    'dann wird der Index zurückgegeben.
    Public Function VergleicheFingerPrintDaten(ByVal FingerPrint As Fmd) As Integer
        ' Checks the slots Finger1, Finger2 and Finger3 of every operator from 1 to
        ' MaxBedienerAnzahlEver in order, skips empty slots and returns the first operator whose
        ' stored template scores 0 against the current capture. Because index 0 is never checked,
        ' 0 means no match, and a warning tone plays if the setting allows it.
        Dim TempFmd As DPUruNet.Fmd

        'den Schleifenzähler vorlegen und umherschleifen
        For i As Integer = 1 To MaxBedienerAnzahlEver
            'Erster im Array ist immer leer, darum Schleifenbeginn ab 1
            If Bediener(i).Finger1_memo <> "" Then
                TempFmd = Fmd.DeserializeXml(Bediener(i).Finger1_memo)
                If Comparison.Compare(AktuellerFingerDaten, 0, TempFmd, 0).Score = 0 Then
                    If My.Settings.FingerPrintPiepTon Then My.Computer.Audio.Play(My.Resources.Piep, AudioPlayMode.Background)
                    Return i
                End If

                TempFmd = Nothing
            End If        'Finger1_memo <>""

            If Bediener(i).Finger2_memo <> "" Then
                TempFmd = Fmd.DeserializeXml(Bediener(i).Finger2_memo)
                If Comparison.Compare(AktuellerFingerDaten, 0, TempFmd, 0).Score = 0 Then
                    If My.Settings.FingerPrintPiepTon Then My.Computer.Audio.Play(My.Resources.Piep, AudioPlayMode.Background)
                    Return i
                End If
                TempFmd = Nothing
            End If        'Finger2_memo <>""

            If Bediener(i).Finger3_memo <> "" Then
                TempFmd = Fmd.DeserializeXml(Bediener(i).Finger3_memo)
                If Comparison.Compare(AktuellerFingerDaten, 0, TempFmd, 0).Score = 0 Then
                    If My.Settings.FingerPrintPiepTon Then My.Computer.Audio.Play(My.Resources.Piep, AudioPlayMode.Background)
                    Return i
                End If
            End If        'Finger3_memo <>""

        Next i 'Versuchter nächster Finger, falls einer fehlgeschlagen ist.

        If My.Settings.FingerPrintWarnTon Then My.Computer.Audio.Play(My.Resources.warn, AudioPlayMode.Background)
        Return 0

    End Function

    ''' <summary>
    ''' Selects the branch in SendMessage: SendBitmap runs the display and matching steps, and
    ''' SendMessage shows the payload as text.
    ''' </summary>
    Public Enum Action
        SendBitmap
        SendMessage
    End Enum

    Private Sub pbFingerprint_Click(sender As Object, e As EventArgs) Handles pbFingerprint.Click

    End Sub

    Private Sub PictureBox2_Click(sender As Object, e As EventArgs) Handles PictureBox2.Click

    End Sub

End Class
