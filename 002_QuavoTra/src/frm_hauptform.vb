' Part of the main form class, with layout fields, a ListView message constant and a user32
' PostMessage import that can send such messages.
Imports System.Drawing.Printing
Imports DPUruNet
Imports IDEALSoftware.VpeProfessional
Imports Newtonsoft.Json.Linq


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frm_hauptform
    Inherits System.Windows.Forms.Form

    Private BreiteNachErstelleTischbuttons, HoeheNachErstelleTischbuttons As Integer
    Private AktuellerTischplan As Integer

    ''' <summary>
    ''' Win32 ListView message that sets icon spacing; its lParam carries the width in the low word
    ''' and the height in the high word.
    ''' </summary>
    Private Const LVM_SETICONSPACING As Integer = &H1035

    Private components As System.ComponentModel.IContainer

    Public Declare Ansi Function PostMessage Lib "user32" Alias "PostMessageA" (ByVal hwnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As Integer

End Class
