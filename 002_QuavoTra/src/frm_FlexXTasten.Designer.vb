Partial Class frm_FlexXTasten
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Dim btnArrayArtikelButtons(mdl_Hauptmodul.MaxTastenProEbene + 1) As System.Windows.Forms.Button
    Dim btnArrayNormalLinks(mdl_Hauptmodul.MaxTastenProEbene + 1) As Integer
    Dim btnArrayNormalOben(mdl_Hauptmodul.MaxTastenProEbene + 1) As Integer

    Dim AktiveButtonsInBuchenForm(mdl_Hauptmodul.MaxTastenProEbene + 1) As Boolean

    Dim IstNichtInBereichWechseln As Boolean = False

    Dim LetzteTastenKundennummer As String = ""

    Dim TastenVerschiebenMitFinger As Integer = 0
    Dim TastenVerschiebenMitFingerJetzt As Boolean = False
    Dim TastenVerschiebenAuchGeschoben As Boolean = False
    Dim AnfangsFingerPositionX As Integer = 0
    Dim AnfangsFingerPositionY As Integer = 0

    Dim TasteInZwischenablage As Integer = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then components.Dispose()
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
