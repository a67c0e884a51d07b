Public Class frm_onlinepruefung


    ''' <summary>
    ''' InitializeComponent must run first; it builds the status labels and panel.
    ''' </summary>
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
    End Sub

End Class
