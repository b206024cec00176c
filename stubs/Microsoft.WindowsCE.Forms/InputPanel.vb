' Stand-in for the device's soft keyboard (Microsoft.WindowsCE.Forms.InputPanel): no keyboard is
' drawn; it keeps the Enabled state, raises EnabledChanged and reports where the keyboard would sit.
Public Class InputPanel
    Private Const KeyboardHeight As Integer = 80
    Private isEnabled As Boolean

    Public Event EnabledChanged As EventHandler

    Public Property Enabled() As Boolean
        Get
            Return isEnabled
        End Get
        Set(ByVal Value As Boolean)
            If Value = isEnabled Then Return
            isEnabled = Value
            RaiseEvent EnabledChanged(Me, EventArgs.Empty)
        End Set
    End Property

    ''' <summary>
    ''' The keyboard's rectangle along the bottom of the screen.
    ''' </summary>
    Public ReadOnly Property Bounds() As System.Drawing.Rectangle
        Get
            Dim screen As System.Drawing.Rectangle = System.Windows.Forms.Screen.PrimaryScreen.Bounds
            Return New System.Drawing.Rectangle(0, screen.Height - KeyboardHeight, screen.Width, KeyboardHeight)
        End Get
    End Property
End Class
