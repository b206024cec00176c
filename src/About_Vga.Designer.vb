Partial Public Class About_Vga
    Inherits About

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(20, 40)
        Me.Label1.Size = New System.Drawing.Size(440, 44)
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Regular)
        Me.Label2.Location = New System.Drawing.Point(20, 96)
        Me.Label2.Size = New System.Drawing.Size(440, 40)
        '
        'About_Vga
        '
        Me.ClientSize = New System.Drawing.Size(480, 536)
        Me.Name = "About_Vga"
        Me.ResumeLayout(False)

    End Sub

End Class
