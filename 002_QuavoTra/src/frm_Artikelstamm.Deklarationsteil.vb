' Holds the form's construction, disposal and shared fields: the constructor builds the designer
' controls, Dispose releases the designer's component container, and the fields keep a table,
' dataset, binding source and two flags for the rest of the class.
Imports System.ComponentModel
Imports System.Data.SqlClient



Partial Public Class frm_Artikelstamm

    Inherits System.Windows.Forms.Form

#Region "Deklarationsteil"

#Region "  Form-Designer"

    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base form is disposed even when releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

#End Region

#Region "DatGri DataGrid Tabelle"
    Private dt As DataTable = New DataTable
    Private ds As DataSet = New DataSet
    Private bs As BindingSource = New BindingSource
#End Region


    Dim ArtikeldatenWurdenGeaendert As Boolean = False                                  'Merker ob botnVerwerfen geklickt wurde.

    Dim ActivateSchonAufgerufen As Boolean = False

#End Region

End Class
