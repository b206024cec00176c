' Holds process and thread handles and IDs as four sequential integers for native interop.
Option Explicit On 

''' <summary>
''' Sequential layout follows declaration order, so reordering fields changes the native layout.
''' </summary>
<System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential)> _
Public Class ProcessInfo
    Public hProcess As Integer
    Public hThread As Integer
    Public ProcessID As Integer
    Public ThreadID As Integer
End Class
