' Declares the state of a Windows Forms window: running totals, each paired with an earlier value,
' counters, and fixed-size arrays for booking numbers, display entries, shortcuts and quantity
' lists, plus construction and disposal of the designer's components.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports QuavoTra.mdl_Hauptmodul
Imports QuavoTra.mdl_Monitoring
Imports IDEALSoftware.Vpe

Partial Public Class frm_FerndisplayHauptForm
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each Old field sits beside a current total of the same kind; all start at 0.0.
    ''' </summary>
    Private OldGesPreis As Double = 0.0
    Private OldGesPreis1 As Double = 0.0
    Private OldGesPreis2 As Double = 0.0
    Private OldGesAbruf As Double = 0.0
    Private GesPreis As Double = 0.0
    Private Gespreis1 As Double = 0.0
    Private Gespreis2 As Double = 0.0
    Private GesAbruf As Double = 0.0
    Private ID As Long = 0
    Private Aktualisierungszaehler As Long = 0
    Private AktualisierungszaehlerGlobal As Long = 0
    ''' <summary>
    ''' VB bounds are inclusive, so this holds 1001 entries, indices 0 to 1000.
    ''' </summary>
    Private Buchungsnummern(1000) As String
    Private AktuelleSeite As Integer = 1
    Private LetzteEntfernteBuchungsnummer As String = ""

    ''' <summary>
    ''' Upper bound 1002 gives 1003 slots.
    ''' </summary>
    Private FerndisplayBuchungen(1002) As FerndisplayStructure
    Private MaxFerndisplayBuchungen As Integer = 1
    Private oldMaxFerndisplayBuchungen As Integer = 1
    Private MindestBonBreite As Integer = 250

    Private AnzahlBonContainer As Integer = 0
    Private TastaturShortcut(40) As String
    Private TastaturShortcutIndex As Integer = 1

    ''' <summary>
    ''' Both Public arrays have 201 slots, 0 to 200.
    ''' </summary>
    Public MengenArtikellisteArtikel(200) As String
    Public MengenArtikellisteMenge(200) As Double

    ''' <summary>
    ''' InitializeComponent creates the designer's controls before the form is used.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally ensures the base Form is disposed even if releasing components throws.
        Try
            ' Components are released only when disposing is True and a container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
