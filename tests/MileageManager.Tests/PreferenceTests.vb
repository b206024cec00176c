''' <summary>
''' Checks the preferences form opened from the list's Setting menu. MenuItem1 saves to mmp as one
''' line of the Module2 values dc, dp, dr, dt and oFin, updates those values and refreshes the
''' list's currency, while MenuItem2 leaves everything as it was. The figures are written with point
''' decimals in any culture, so Start.StartLoading can read them back.
''' </summary>
Public Class PreferenceTests
    Inherits ProgramTest

    Private Function OpenPreferences(ByVal list As view) As pref
        list.Setting.PerformClick()
        Return OpenForm(Of pref)()
    End Function

    <Fact>
    Public Sub Save_WritesMmp_AndTheListShowsTheNewCurrency_CancelWritesNothing()
        File.WriteAllText(Path.Combine(Folder, "mmp"), " 0,0,0,0,0" & vbCrLf)
        WriteTrips("n,0,3/1/2026,10.00,Client,100,120,Business,,20,0.500;")
        Dim list = OpenList()
        Dim form = OpenPreferences(list)
        form.ComboBox1.SelectedIndex = 2
        form.rateBox.Text = "0.25"
        ' MenuItem2 writes nothing: mmp and the USD total stay unchanged.
        form.MenuItem2.PerformClick()
        Assert.Equal(" 0,0,0,0,0", Stored("mmp").TrimEnd())
        Assert.Equal("Total Amount Owed: 10.00 USD", list.btnsum.Text)

        form = OpenPreferences(list)
        form.ComboBox1.SelectedIndex = 2
        form.rateBox.Text = "0.25"
        form.ComboBox3.SelectedIndex = 1
        form.ComboBox4.SelectedIndex = 1
        form.readingBox.Text = "500"
        form.MenuItem1.PerformClick()
        Assert.Equal(" 2,0.25,1,1,500", Stored("mmp").TrimEnd())
        ' Currency index 2 shows as GBP in the list total straight after saving.
        Assert.Equal("Total Amount Owed: 10.00 GBP", list.btnsum.Text)
        Assert.Equal({2.0, 0.25, 1, 1, 500}, {Module2.dc, Module2.dp, Module2.dr, Module2.dt, Module2.oFin})
    End Sub

    <Fact>
    Public Sub Save_RefusesARateThatIsNotANumber()
        File.WriteAllText(Path.Combine(Folder, "mmp"), " 0,0,0,0,0" & vbCrLf)
        Dim form = OpenPreferences(OpenList())
        form.rateBox.Text = "0.5x"
        form.MenuItem1.PerformClick()
        ' Distinct is used in case the refusal is shown more than once; the form stays open and
        ' mmp is untouched.
        Assert.Equal({"Please enter a valid value for 'Reimbursement Rate'."}, Messages.Distinct())
        Assert.False(form.IsDisposed)
        Assert.Equal(" 0,0,0,0,0", Stored("mmp").TrimEnd())
    End Sub

    <Fact>
    Public Sub AShorterSecondSave_IsReadBackWholeByTheNextStart()
        ' The second rate is shorter than the first, so any characters left over from the first
        ' save would spoil the line that is read back.
        For Each newRate In {"0.585", "0.5"}
            Dim form = OpenPreferences(OpenList())
            form.rateBox.Text = newRate
            form.MenuItem1.PerformClick()
        Next
        ' dp is zeroed so that only a read from mmp can make it 0.5.
        Module2.dp = 0
        Call New Start().StartLoading()
        Assert.Equal(0.5, Module2.dp)
        Assert.Equal(" 0,0.5,0,0,0", Stored("mmp").TrimEnd())
    End Sub

    <Fact>
    Public Sub InACommaCulture_Save_WritesFiguresTheNextStartReads()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Dim form = OpenPreferences(OpenList())
        ' In de-DE the comma is the decimal mark, so these entries mean 0.45 and 12345.5.
        form.rateBox.Text = "0,45"
        form.readingBox.Text = "12345,5"
        form.MenuItem1.PerformClick()
        ' The stored figures use points, because commas already separate the fields.
        Assert.Equal(" 0,0.45,0,0,12345.5", Stored("mmp").TrimEnd())
        Module2.dp = 0 : Module2.oFin = 0
        Call New Start().StartLoading()
        Assert.Equal({0.45, 12345.5}, {Module2.dp, Module2.oFin})
    End Sub

    <Fact>
    Public Sub ClosingTheList_InACommaCulture_WritesThePreferencesAndEndsTheProgram()
        Module2.dc = 4 : Module2.dp = 0.45 : Module2.oFin = 321
        ' Closing calls Application.ExitThread, which ends the message loop of the thread it runs on.
        Dim closer As New Threading.Thread(Sub()
                                               ' A new thread does not share the test's culture, so
                                               ' de-DE is set inside it.
                                               Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
                                               OpenList().Close()
                                           End Sub)
        closer.Start()
        closer.Join()
        Assert.Equal(" 4,0.45,0,0,321", Stored("mmp").TrimEnd())
    End Sub
End Class
