''' <summary>
''' The About box of About_Vga, sized for screens with an 800 px side.
''' </summary>
Partial Public Class About_Wvga

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
End Class
