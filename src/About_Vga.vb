''' <summary>
''' The About box sized for 480x640, 640x480 and 480x480 screens.
''' </summary>
Partial Public Class About_Vga

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
End Class
