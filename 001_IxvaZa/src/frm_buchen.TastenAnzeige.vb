' Lays out the booking form's touchscreen key page and the views that switch to or from it.
' ZeigeTouchScreenTasten fills the tagged buttons in Panel_Touchtasten from an 18-entry slice of
' PDAFlexXTasten for the requested page. The menu, start and article-list handlers call it or swap
' visibility between the key panel and the list boxes, and collapse Panel_menue by setting its
' height to 0. The last two methods add a multiline window style to button controls through their
' native handles.
Imports Microsoft.WindowsCE.Forms

Partial Public Class frm_buchen
   Inherits System.Windows.Forms.Form


#Region " Code vom Forms Designer generiert "

#End Region

    ' Aktuelle PDA-Ebene

#Region "TouchscreenTastenMonoItems"


Public Sub ZeigeTouchScreenTasten(ByVal Ebene As Integer)
    Dim offset, i As Integer

    Dim TheColor As System.Drawing.Color
    Dim pictureCaptureMenu As Boolean

    ' Page 0 leaves the current page untouched, so callers may pass an unset navigation entry.
    If Ebene = 0 Then
        Exit Sub
    End If
    lbl_Ebene.Text = Ebene.ToString
    btn_modifikation.Text = "Änderung " + AktuelleArtikelbezeichnung
    btn_Modif.Text = "Änderung " + AktuelleArtikelnummer
    ' Aktuelle Ebene wird angezeigt!
    AktuellePDAEbene = Ebene
    Panel_Touchtasten.Top = Panel_titel.Height
    Panel_Touchtasten.Left = 0
    Panel_Touchtasten.Width = Global_Width
    Panel_Touchtasten.Height = Global_Height - Panel_Touchtasten.Top
    Panel_Touchtasten.Visible = True


    ' Each page owns 18 entries. Only controls whose Tag is non-empty and contains no "T" take an
    ' entry, counting i down from 18. For page 2 the offset is 18, so the first matching control
    ' gets entry 36 and the eighteenth gets entry 19.
    offset = (Ebene - 1) * 18
    i = 18
    Dim tasten As Control
    For Each tasten In Panel_Touchtasten.Controls

        If (Not tasten.Tag = "") And (InStr(tasten.Tag, "T") = 0) Then
            ' Size is reset first so that buttons hidden or enlarged on an earlier page come back
            ' at normal size.
            tasten.Height = OldHeigth
            tasten.Width = OldWidth
            tasten.Text = PDAFlexXTasten(offset + i).Tastenbeschriftung
            ' TheColor is never assigned, so it holds the default Color. An entry without a colour
            ' is shown white.
            If PDAFlexXTasten(offset + i).Farbe = TheColor Then
                tasten.BackColor = System.Drawing.Color.White
            Else
                tasten.BackColor = PDAFlexXTasten(offset + i).Farbe
            End If
            If Not PDAFlexXTasten(offset + i).nurManager Then
                pictureCaptureMenu = True
            Else
                pictureCaptureMenu = False
            End If
            ' A key is enabled when it is not manager-only or when the operator has manager
            ' rights.
            If PDABediener.ManagerRecht = True Then pictureCaptureMenu = True
            ' Taste ist mit dem Manager-Recht zu sehen
            If PDAFlexXTasten(offset + i).DoppeltGrosseTasten Then
                tasten.Font = New System.Drawing.Font("Tahoma", 12, Drawing.FontStyle.Regular)
                tasten.Height = (OldHeigth * 2) - 4
            Else
                tasten.Font = New System.Drawing.Font("Tahoma", 8, Drawing.FontStyle.Regular)
                ' The i > 2 guard keeps offset + i - 2 inside this page. A key gets zero height
                ' when the entry two positions lower is double height, leaving room for that
                ' taller key.
                If i > 2 Then
                    If PDAFlexXTasten(offset + i - 2).DoppeltGrosseTasten Then
                        tasten.Height = 0
                    Else
                        tasten.Height = OldHeigth
                    End If
                End If
            End If

            If PDAFlexXTasten(offset + i).Funktionsunterart = "Textfeld" Then
                tasten.Font = New System.Drawing.Font("Tahoma", 12, Drawing.FontStyle.Bold)
                tasten.Width = (OldWidth * 2) - 2
                tasten.Update()
                tasten.Refresh()
            End If

            ' A key whose next-lower entry is a text field gets zero width, because that text
            ' field is drawn at double width.
            If (i > 1) Then
                If PDAFlexXTasten(offset + i - 1).Funktionsunterart = "Textfeld" Then
                    tasten.Width = 0
                End If
            End If
            tasten.Enabled = pictureCaptureMenu
            i = i - 1
        End If
    Next
End Sub


Private Sub btn_Ebene1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Ebene1.Click
    TextBox_Artikelsuche.Visible = False
    ' MenueEbenen maps the menu button number to the page that is shown.
    ZeigeTouchScreenTasten(MenueEbenen(1))
    Panel_menue.Height = 0
End Sub

Private Sub btn_Ebene2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Ebene2.Click
    TextBox_Artikelsuche.Visible = False
    ZeigeTouchScreenTasten(MenueEbenen(2))
    Panel_menue.Height = 0
End Sub

Private Sub btn_Ebene3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Ebene3.Click
    TextBox_Artikelsuche.Visible = False
    ZeigeTouchScreenTasten(MenueEbenen(3))
    Panel_menue.Height = 0
End Sub
Private Sub btn_Ebene4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Ebene4.Click
    TextBox_Artikelsuche.Visible = False
    ZeigeTouchScreenTasten(MenueEbenen(4))
    Panel_menue.Height = 0
End Sub

Private Sub btn_Artikelliste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Artikelliste.Click
    'Artikelliste soll angezeigt werden!
    TextBox_Artikelsuche.Visible = True
    Panel_menue.Height = 0
    ListBox_Artikel.Top = Panel_titel.Height
    ' A width two pixels wider than the screen at Left -1 pushes the list borders just off both
    ' edges.
    ListBox_Artikel.Width = Global_Width + 2
    ListBox_Artikel.Left = -1
    ' This reduces to btn_Tastenansicht.Top - Top + 5. With Top 30 and the button at 250, the
    ' height is 225.
    ListBox_Artikel.Height = Global_Height - ListBox_Artikel.Top - (Global_Height - btn_Tastenansicht.Top) + 5
    ListBox_Artikel.Visible = True
    ListBox_Buchung.Visible = False
    Panel_Touchtasten.Visible = False
End Sub

Private Sub btn_Buchungsuebersicht_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Modifikationen.Click
    ' Only the flag is set here; the title prompts the user to tap an article key next.
    ZeigeAlsNaechstesArtikelInformation = True
    lbl_Titel.Text = "Artikeltaste für weitere" & vbNewLine & "Informationen anklicken!"
    Panel_menue.Height = 0
    TextBox_Artikelsuche.Visible = False
End Sub

Private Sub btn_Start_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Start.Click
    If ProgrammSettings.AlternativeNavigation Then
        ' NavigationsSeiten works as a stack of visited pages indexed by NavigationsTiefe. Going
        ' back clears the current slot, steps down one level and shows the page stored there.
        If NavigationsTiefe > 0 Then
            NavigationsSeiten(NavigationsTiefe) = 0
            NavigationsTiefe = NavigationsTiefe - 1
            ZeigeTouchScreenTasten(NavigationsSeiten(NavigationsTiefe))
        End If
        ' At depth 0 the stack is reallocated with 501 slots and page 1 becomes its root. This
        ' also runs when the depth was already 0, in which case no page is redrawn.
        If NavigationsTiefe = 0 Then
            ReDim NavigationsSeiten(0 To 500)
            NavigationsSeiten(0) = 1
        End If
    Else
        ZeigeTouchScreenTasten(1)
        Panel_menue.Height = 0
    End If

    ' Both navigation modes end in the key view, with the lists and the search box hidden.
    Listenansicht = False
    ListBox_Buchung.Visible = False
    Panel_Touchtasten.Visible = True
    ListBox_Artikel.Visible = False
    TextBox_Artikelsuche.Visible = False
End Sub

#End Region

#Region "BeschriftungMultiline"
    ' <System.Runtime.InteropServices.DllImport("Coredll.dll")> _
    ' Private Shared Function GetCapture() As IntPtr
    ' End Function
    ' <System.Runtime.InteropServices.DllImport("Coredll.dll")> _
    ' Private Shared Function GetWindowLong(ByVal hWnd As IntPtr, ByVal nIndex As Integer) As Integer
    ' End Function
    ' <System.Runtime.InteropServices.DllImport("Coredll.dll")> _
    ' Private Shared Function SetWindowLong(ByVal hWnd As IntPtr, ByVal nIndex As Integer, ByVal dwNewLong As Integer) As Integer
    ' End Function


    ' Private Const GWL_STYLE As Integer = (-16)
    ' Private Const BS_MULTILINE As Integer = &H2000

    Public Sub TastenMultiLine(ByVal Element As Control)
        ' Briefly giving each child the mouse capture lets GetCapture return that child's window
        ' handle. The capture is released straight away so that mouse input is not left routed to
        ' it. BS_MULTILINE is then OR-ed into the child's existing GWL_STYLE bits.
        Dim childHandle As IntPtr
        Dim existingStyle As Integer
        Dim child As Control
        For Each child In Element.Controls
            child.Capture = True
            childHandle = GetCapture()
            child.Capture = False

            existingStyle = GetWindowLong(childHandle, GWL_STYLE)
            SetWindowLong(childHandle, GWL_STYLE, _
               existingStyle Or BS_MULTILINE)

        Next child
    End Sub
    ''' <summary>
    ''' Applies the same capture-and-style steps to one control instead of to its children.
    ''' </summary>
    Public Sub EinzelnesControlMultiline(ByVal Element As Control)
        Dim childHandle As IntPtr
        Dim existingStyle As Integer
        Element.Capture = True
        childHandle = GetCapture()
        Element.Capture = False

        existingStyle = GetWindowLong(childHandle, GWL_STYLE)
        SetWindowLong(childHandle, GWL_STYLE, _
           existingStyle Or BS_MULTILINE)

    End Sub
#End Region
End Class
