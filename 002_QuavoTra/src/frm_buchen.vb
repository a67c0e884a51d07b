' Windows Forms form declaring the state its handlers share: parallel grids of article buttons and
' their active flags, a report control, modifier defaults, and flags that guard button clicks and
' fix the number pad, plus a Dispose override that releases the designer container.
Partial Public Class frm_buchen
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Dim WaagenZusatztext As String = ""
    Dim SpeisenaenderungsKuerzel As String = " - "
    Dim AllergikerArtikelnummer As String = ""
    Private ZuletztGebuchteArtikelMenge As Double = 0.0

    Private BefindetSichInnerhalbButtonClick As Boolean = False
    Private ZahlenBlockFixiert As Boolean = False

    Private Report As New IDEALSoftware.VpeProfessional.VpeControl()

    ''' <summary>
    ''' VB bounds are inclusive, so each grid has 4 rows and MaxTastenProEbene + 2 columns; the flag
    ''' grid below has the same shape, so one index pair addresses both.
    ''' </summary>
    Private btnArrayArtikelButtons(3, MaxTastenProEbene + 1) As Button
    Private AktiveButtonsInBuchenForm(3, MaxTastenProEbene + 1) As Boolean

    'Preisebene des Artikels der als letztes ins Listview geschrieben wurde
    Private AktuellePreisebene As Integer = 0


    Private ListviewFontSize As Integer = 9


    Private EinmalNichtNachUnterTischFragen As Boolean = False


    Private Modifikator_Vorwahl As String = ""

    ''' <summary>
    ''' 1.0 leaves a quantity unchanged until a modifier sets it.
    ''' </summary>
    Private Modifikator_Multiplikator As Double = 1.0

    Private ZeigeAlsNaechstesArtikelInformation As Boolean = False


    Private FlagLinks As Integer = 0
    Private FlagRechts As Integer = 1

    Private ZeigeKompletteTischteilung As Boolean = True

    Private ZielSplittTischNummer As Integer = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base Dispose run even if releasing the components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
