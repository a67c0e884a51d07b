Imports System.Data.OleDb

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frm_Artikelstamm
    Inherits System.Windows.Forms.Form

    'Wird vom Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Dim da As System.Data.OleDb.OleDbDataAdapter
    ''' <summary>
    ''' An unassigned Integer field starts at 0, which is also the first index of any zero-based
    ''' list, so this value alone does not show whether an article has been picked.
    ''' </summary>
    Dim ArtikelIndexInBearbeitung As Integer ' Kann nur zu bestimmtem Zeitpunkt deklariert sein, daher modul

End Class
