' Stand-in for Microsoft.WindowsCE.Forms (the soft input panel of a Windows CE device, which a desktop has not):
' keeps Enabled and reports the change; Bounds is the empty area the panel would cover.
Namespace Global.Microsoft.WindowsCE.Forms
    Public Class InputPanel
        Inherits System.ComponentModel.Component
        Private _Enabled As Boolean
        Public Event EnabledChanged As System.EventHandler
        Public ReadOnly Property Bounds() As System.Drawing.Rectangle
            Get
                Return System.Drawing.Rectangle.Empty
            End Get
        End Property
        Public Property Enabled() As Boolean
            Get
                Return _Enabled
            End Get
            Set(ByVal value As Boolean)
                If value = _Enabled Then Exit Property
                _Enabled = value
                RaiseEvent EnabledChanged(Me, System.EventArgs.Empty)
            End Set
        End Property
    End Class
End Namespace
