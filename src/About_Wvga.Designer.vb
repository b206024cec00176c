Partial Public Class About_Wvga
    Inherits About_Vga

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'About_Wvga
        '
        Me.ClientSize = New System.Drawing.Size(480, 696)
        Me.Name = "About_Wvga"
        Me.ResumeLayout(False)

    End Sub

End Class
