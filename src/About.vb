''' <summary>
''' About box for a 240-wide screen: the program's name and its version. About_Vga and About_Wvga
''' are the same form sized for larger screens.
''' </summary>
Partial Public Class About

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Label2.Text = "Version " & System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Me.Close()
    End Sub
End Class
