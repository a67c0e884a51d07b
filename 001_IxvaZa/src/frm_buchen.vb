' Declares the designer-side half of a Windows Forms form: its child-control fields, the private
' state the form keeps between events, drawing objects for freehand strokes, and native imports
' from coredll.dll, the Windows CE core library. Dispose releases the designer's component
' container before handing off to the base form. The native functions are declared but not called
' here, so each call site must supply valid window and device-context handles.
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_buchen
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Holds non-control components created by the designer; it stays Nothing if none were added.
    ''' </summary>
    Private components As System.ComponentModel.IContainer


    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only for an explicit Dispose call; on the finalizer path managed
        ' objects may already be finalized, so they are left alone.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Runs on both paths so the base form always releases its window handle and child
        ' controls.
        MyBase.Dispose(disposing)
    End Sub
#End Region

    ''' <summary>
    ''' WithEvents lets Handles clauses attach event handlers to these controls; assigning a new
    ''' control to a field moves its handlers to that control.
    ''' </summary>
    Friend WithEvents Picturebox_xx As System.Windows.Forms.PictureBox
    Friend WithEvents Panel_handschriftlich As System.Windows.Forms.Panel
    Friend WithEvents btn_HandschriftlichAbbrechen As System.Windows.Forms.Button
    Friend WithEvents btn_HandschriftlichSpeichern As System.Windows.Forms.Button
    Friend WithEvents btn_Handschriftlich As System.Windows.Forms.Button
    Friend WithEvents btn_BildschirmLoeschen As System.Windows.Forms.Button
    Friend WithEvents button_SummeZeigen As System.Windows.Forms.Button
    Friend WithEvents lbl_Summe As System.Windows.Forms.Label
    Friend WithEvents lbl_Ebene As System.Windows.Forms.Label
    Friend WithEvents btn_Tastatur As System.Windows.Forms.Button
    Friend WithEvents ListBox_Buchung_Klein As System.Windows.Forms.ListBox
    Friend WithEvents Panel_Allergiker As System.Windows.Forms.Panel
    Friend WithEvents btn_allergikerAbbrechen As System.Windows.Forms.Button
    Friend WithEvents ComboBox_Allergiker2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Allergiker1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ListBox_Allergiker As System.Windows.Forms.ListBox
    Friend WithEvents Panel_Barcode As System.Windows.Forms.Panel
    Friend WithEvents textbox_Barcode As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Button_BarcodeSchliessen As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents TextBox_Artikelsuche As System.Windows.Forms.TextBox
    Friend WithEvents Button_BlaetternHoch As System.Windows.Forms.Button
    Friend WithEvents Button_BlaetternRunter As System.Windows.Forms.Button
    ''' <summary>
    ''' A bare Dim at class level is Private, like the explicit Private fields around it.
    ''' </summary>
    Dim AktuellePDAEbene As Integer
    Private Listenansicht As Boolean
    Private Tischteilungsflag As Integer
    Private AktuelleArtikelnummer As String
    Private AktuelleArtikelbezeichnung As String
    Dim AktuellePreisebene As Integer
    Dim AktiveBuchungsID As Integer
    ''' <summary>
    ''' Both arrays are Nothing until ReDim'd, so indexing them first throws NullReferenceException.
    ''' </summary>
    Dim Sitzplatzbelegt() As Boolean
    Dim GibtUntertische As Boolean
    Dim AlleUnterTischeZeigen As Boolean
    Dim BuchungsID() As Integer
    Dim OldHeigth As Integer, OldWidth As Integer
    Dim EinmalNichtNachUnterTischFragen As Integer
    Dim Modifikator_Vorwahl As String
    Dim Modifikator_Multiplikator As Double
    Dim ZeigeAlsNaechstesArtikelInformation As Boolean
    Dim HandschriftAktiv As Boolean
    Dim SplittMengenVorgabe As Integer
    Dim ArtikelSuchauswahlAktiv As Integer

    ''' <summary>
    ''' Inside this class the bare names Graphics and Pen refer to these fields, not the
    ''' System.Drawing types. Code here must qualify the type names. Graphics is Nothing until
    ''' assigned; Pen draws the handwritten strokes in black.
    ''' </summary>
    Private Graphics As Graphics
    Private Pen As New System.Drawing.Pen(System.Drawing.Color.Black)
    Private points As Point
    ''' <summary>
    ''' Copies a rectangle of pixels from the source device context to the destination one; the
    ''' result is False when the copy fails.
    ''' </summary>
    Public Declare Function BitBlt Lib "coredll.dll" (ByVal hdc As System.IntPtr, ByVal nXDest As Int32, ByVal nYDest As Int32, ByVal nWidth As Int32, ByVal nHeight As Int32, ByVal hdcSrc As System.IntPtr, ByVal nXSrc As Int32, ByVal nYSrc As Int32, ByVal dwRop As Int32) As Boolean
    ''' <summary>
    ''' Raster operation that copies source pixels unchanged to the destination.
    ''' </summary>
    Const SRCCOPY As Int32 = &HCC0020


    ''' <summary>
    ''' Returns the handle of the window holding mouse capture, or IntPtr.Zero when none does.
    ''' </summary>
    <DllImport("Coredll.dll", EntryPoint:="GetCapture")> _
    Private Shared Function GetCapture() As IntPtr
    End Function
    <DllImport("Coredll.dll", EntryPoint:="GetWindowLong")> _
    Private Shared Function GetWindowLong(ByVal hWnd As IntPtr, ByVal nIndex As Integer) As Integer
    End Function
    ''' <summary>
    ''' Returns the previous value, so a read-modify-write (GetWindowLong, OR a bit in,
    ''' SetWindowLong) changes one style flag without losing the others.
    ''' </summary>
    <DllImport("Coredll.dll", EntryPoint:="SetWindowLong")> _
    Private Shared Function SetWindowLong(ByVal hWnd As IntPtr, ByVal nIndex As Integer, ByVal dwNewLong As Integer) As Integer
    End Function
    ''' <summary>
    ''' Index that selects the window style word for GetWindowLong and SetWindowLong.
    ''' </summary>
    Private Const GWL_STYLE As Integer = -16
    ''' <summary>
    ''' Button style bit &amp;H2000 that lets button text wrap over several lines.
    ''' </summary>
    Private Const BS_MULTILINE As Integer = 8192


End Class
