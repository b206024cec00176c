''' <summary>
''' Drives the report form opened by the list's MenuItem56 and saves it through SaveAs, which fills
''' in and confirms the save dialog. Module2.dr set to 1 switches the output from CSV to HTML, and
''' Module2.dc picks the currency shown. The fixed trips include one marked d and one dated before
''' March, so filters and ranges can be seen in the output.
''' </summary>
Public Class ReportTests
    Inherits ProgramTest

    Private Function OpenReport() As report
        WriteTrips("n,0,3/3/2026,10.00,Client,100,120,Business,,20,0.500;",
                   "d,1,3/1/2026,99.00,Gone,120,318,Business,,198,0.500;",
                   "n,2,3/2/2026,5.25,Shop,318,328.5,Personal,,10.5,0.500;",
                   "n,3,2/20/2026,7.50,Fair,328.5,343.5,Business,,15,0.500;")
        OpenList().MenuItem56.PerformClick()
        Return OpenForm(Of report)()
    End Function

    Private Function Save(ByVal form As report, ByVal name As String) As String
        Dim file = Path.Combine(Folder, name)
        IO.File.Delete(file)
        ' The timer fills in the path in the modal save dialog that MenuItem1 opens and presses
        ' its Save button.
        Answer(SaveAs(form.SaveFileDialog1, file))
        form.MenuItem1.PerformClick()
        Return IO.File.ReadAllText(file)
    End Function

    <Fact>
    Public Sub Report_WritesCsvOrHtmlAsThePreferenceSays_WithTypeFilterColumnsAndGrandTotal()
        Dim form = OpenReport()
        ' RadioButton1 lets the 2/20 trip in, which the default date range would exclude.
        form.RadioButton1.PerformClick()
        form.typeCombo.SelectedIndex = 1
        form.CheckBox1.Checked = True
        form.CheckBox2.Checked = True
        Dim csv = Save(form, "report.csv")
        ' Business only, oldest first, gives Fair 7.50 and Client 10.00, so the total is 17.50.
        ' Rates keep three decimals, and the comparison stops after eight lines.
        Assert.Equal({"Mileage Report", "", "Date,Trip Purpose,Odometer Start,Odometer Finish,Distance,Reimbursement Rate,Amount", "",
                      "2/20/2026,Fair,328.5,343.5,15,0.500,7.50,", "3/3/2026,Client,100,120,20,0.500,10.00,", "", "Total,,,,,,17.50,"},
                     csv.Split({vbCrLf, vbLf}, StringSplitOptions.None).Take(8))
        Assert.Equal("Mileage Report saved.", Messages.Last())

        Module2.dr = 1 : Module2.dc = 1
        ' Index 2 leaves only the Personal Shop trip, shown in EUR because dc is 1.
        form.typeCombo.SelectedIndex = 2
        form.CheckBox1.Checked = False
        form.CheckBox2.Checked = False
        Dim html = Save(form, "report.html")
        Assert.Contains("<td width=""23%"">Shop</td>", html)
        Assert.DoesNotContain("Client", html)
        Assert.DoesNotContain("Odometer Start", html)
        Assert.Contains("<b>5.25 EUR</b>", html)
    End Sub

    <Fact>
    Public Sub Report_SavedWithTheDefaultDateRange_LeavesOutTripsOutsideIt()
        Dim form = OpenReport()
        ' The date range is chosen by default when the form opens.
        Assert.True(form.RadioButton2.Checked)
        form.DateTimePickerFrom.Value = #3/1/2026#
        form.DateTimePickerTo.Value = #3/31/2026#
        Dim csv = Save(form, "range.csv")
        Assert.Contains("From:,3/1/2026,To:,3/31/2026", csv)
        Assert.DoesNotContain("Fair", csv)
        ' March leaves Client 10.00 and Shop 5.25, so the total is 15.25; Fair is dated 2/20 and
        ' Gone is marked deleted.
        Assert.Contains("Total,,,,,,15.25,", csv)

        Module2.dr = 1
        Dim html = Save(form, "range.html")
        Assert.DoesNotContain("Fair", html)
        Assert.Contains("<b>15.25 USD</b>", html)
    End Sub

    <Fact>
    Public Sub Report_KeepsAPurposeWithACommaOrMarkupWhole()
        WriteTrips("n,0,3/3/2026,10.00,Fish &amp; chips&#44; <2>,100,120,Business,,20,0.500;")
        OpenList().MenuItem56.PerformClick()
        Dim form = OpenForm(Of report)()
        form.RadioButton1.PerformClick()
        Assert.Contains("3/3/2026,""Fish & chips, <2>"",", Save(form, "text.csv"))
        Module2.dr = 1
        ' The same purpose is quoted in CSV but re-escaped as &amp; and &lt; in HTML.
        Assert.Contains("<td width=""23%"">Fish &amp; chips, &lt;2&gt;</td>", Save(form, "text.html"))
    End Sub

    <Fact>
    Public Sub Report_OpensWithAMessage_WhenAStoredDateCannotBeRead()
        Dim list = OpenList()
        WriteTrips("n,0,someday,10.00,Client,100,120,Business,,20,0.500;",
                   "n,1,3/2/2026,5.25,Shop,318,328.5,Personal,,10.5,0.500;")
        list.MenuItem56.PerformClick()
        ' The unreadable date "someday" yields exactly one message, naming InvalidCastException.
        Assert.StartsWith("System.InvalidCastException", Assert.Single(Messages))
    End Sub
End Class
