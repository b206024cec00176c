''' <summary>
''' Checks that each form's help picture launches the help viewer with its topic. It does this by
''' pointing the process's standard output at a file through libc descriptor calls, so anything
''' printed is captured, and then comparing the printed command lines in order.
''' </summary>
Public Class HelpTests
    Inherits ProgramTest

    Private Declare Function dup Lib "libc" (ByVal fd As Integer) As Integer
    Private Declare Function dup2 Lib "libc" (ByVal oldFd As Integer, ByVal newFd As Integer) As Integer
    Private Declare Function close Lib "libc" (ByVal fd As Integer) As Integer
    Private Declare Function openFile Lib "libc" Alias "open" (ByVal path As String, ByVal flags As Integer, ByVal mode As Integer) As Integer

    ''' <summary>Runs the action with the process's standard output sent to a file, and returns it.</summary>
    Private Function Printed(ByVal action As Action) As String
        Dim file = Path.Combine(Folder, "stdout.txt")
        ' A duplicate of descriptor 1 is kept so that Finally can put standard output back.
        Dim saved = dup(1)
        Dim target = openFile(file, &H241, &O644)
        ' From here on, everything written to descriptor 1 lands in the file.
        dup2(target, 1)
        Try
            action()
        Finally
            ' Standard output is restored even if the action throws, and then both extra
            ' descriptors are closed.
            dup2(saved, 1)
            close(target)
            close(saved)
        End Try
        Return IO.File.ReadAllText(file)
    End Function

    <Fact>
    Public Sub EachFormsHelpPicture_AsksTheHelpViewerForItsTopic()
        Dim list = OpenList()
        Dim output = Printed(Sub()
                                 Press(list.help1)
                                 ' After the date-filter menu, the same list picture asks for the
                                 ' sorting topic, so the list's topic depends on its state.
                                 list.MenuItem12.PerformClick()
                                 Press(list.help1)
                                 Press(New mileage().help1)
                                 Press(New pref().help1)
                                 Press(New report().help3)
                                 Press(New export().help1)
                                 Press(New exportxl().help1)
                             End Sub)
        ' Seven presses give seven lines; export and exportxl share the export topic.
        Assert.Equal({"\Windows\PegHelp.exe MileageManager.htm#Main_Contents", "\Windows\PegHelp.exe MileageManager.htm#sorting",
                      "\Windows\PegHelp.exe MileageManager.htm#mileage", "\Windows\PegHelp.exe MileageManager.htm#preferences",
                      "\Windows\PegHelp.exe MileageManager.htm#reports", "\Windows\PegHelp.exe MileageManager.htm#export",
                      "\Windows\PegHelp.exe MileageManager.htm#export"}, output.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries))
    End Sub
End Class
