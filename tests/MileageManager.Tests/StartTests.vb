''' <summary>
''' Checks that the splash's StartLoading loads mmp into the Module2 values and writes a zero
''' default mmp when none exists.
''' </summary>
Public Class StartTests
    Inherits ProgramTest

    <Fact>
    Public Sub Loading_ReadsThePreferences_AndWritesDefaultsOnFirstRun()
        File.WriteAllText(Path.Combine(Folder, "mmp"), " 3,0.585,1,1,12345" & vbCrLf)
        Dim splash As New Start
        splash.StartLoading()
        Assert.Equal({3.0, 0.585, 1, 1, 12345}, {Module2.dc, Module2.dp, Module2.dr, Module2.dt, Module2.oFin})
        ' This relative path is resolved against the current directory.
        Assert.True(File.Exists("Windows/Help/MileageManager.lnk"))

        File.Delete(Path.Combine(Folder, "mmp"))
        splash.StartLoading()
        Assert.Equal(" 0,0,0,0,0", Stored("mmp").TrimEnd())
    End Sub
End Class
