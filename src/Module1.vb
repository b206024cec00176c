''' <summary>
''' Declares the exmanager record structure for one entry and a module-level ArrayList.
''' </summary>
Module Module1
    ''' <summary>
    ''' Fields declared with Dim in a Structure are Public.
    ''' </summary>
    Public Structure exmanager
        Dim mod_char As Char
        Dim id As Integer
        Dim type As String
        Dim description As String
        Dim rate As Double
        Dim distance As Double
        Dim amount As Double
        Dim oStart As String
        Dim oFinish As String
        Dim dates As String
    End Structure
    ''' <summary>
    ''' Private, so only code inside Module1 can reach this list.
    ''' </summary>
    Private arr As New ArrayList

End Module
