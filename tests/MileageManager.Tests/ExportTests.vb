''' <summary>
''' Exercises the two exports reached from the trip list, where MenuItem51 opens the CSV form export
''' and MenuItem52 opens the spreadsheet form exportxl. Each test writes trips to mmd, opens the
''' list, clicks the menu, picks up the new form with OpenForm, sets the target path and presses
''' MenuItem1, then reads the file back. Message boxes are answered by the base class's timer and
''' recorded in Messages, so the tests check both the file and what the user was told.
''' </summary>
Public Class ExportTests
    Inherits ProgramTest

    ''' <summary>
    ''' The trips are stored out of date order and one is marked d. A correct export therefore has
    ''' to sort Shop (3/2) before Client (3/3) and leave out the Gone trip.
    ''' </summary>
    Private Sub WriteThreeTrips()
        WriteTrips("n,0,3/3/2026,10.00,Client,100,120,Business,,20,0.500;",
                   "d,1,3/1/2026,99.00,Gone,120,318,Business,,198,0.500;",
                   "n,2,3/2/2026,5.25,Shop,318,328.5,Personal,,10.5,0.500;")
    End Sub

    <Fact>
    Public Sub Csv_WritesKeptTripsOldestFirst_WithOrWithoutHeaders_AskingBeforeReplacing()
        WriteThreeTrips()
        Dim list = OpenList()
        Dim file = Path.Combine(Folder, "trips.csv")
        ' The file must not exist on this first run, so the export writes it without asking first.
        IO.File.Delete(file)
        list.MenuItem51.PerformClick()
        Dim form = OpenForm(Of export)()
        form.TextBox1.Text = file
        ' With CheckBox1 checked, a header line and a blank line come before the rows.
        form.CheckBox1.Checked = True
        form.MenuItem1.PerformClick()
        ' Rates stored as 0.500 come out as 0.50, and the deleted 99.00 trip is absent.
        Assert.Equal({"Type,Date,Trip Purpose,Odometer Start,Odometer Finish,Distance,Reimbursement Rate,Amount", "",
                      "Personal,3/2/2026,Shop,318,328.5,10.5,0.50,5.25", "Business,3/3/2026,Client,100,120,20,0.50,10.00"},
                     IO.File.ReadAllLines(file))
        ' Only one message was shown, which proves no replace question was asked.
        Assert.Equal({"Records exported."}, Messages)

        list.MenuItem51.PerformClick()
        form = OpenForm(Of export)()
        form.TextBox1.Text = file
        form.CheckBox1.Checked = False
        ' The file now exists and no answer is queued, so the replace question is cancelled and
        ' the old four lines stay.
        form.MenuItem1.PerformClick()
        Assert.Equal(4, IO.File.ReadAllLines(file).Length)
        Answer(Reply(DialogResult.OK))
        form.MenuItem1.PerformClick()
        ' After OK the file is replaced, and without headers only the two trip rows remain.
        Assert.Equal({"Personal,3/2/2026,Shop,318,328.5,10.5,0.50,5.25", "Business,3/3/2026,Client,100,120,20,0.50,10.00"},
                     IO.File.ReadAllLines(file))
    End Sub

    <Fact>
    Public Sub Excel_WritesAWorkbookBetweenTheTemplates_OneRowPerKeptTripOldestFirst()
        WriteThreeTrips()
        Dim file = Path.Combine(Folder, "trips.xml")
        IO.File.Delete(file)
        OpenList().MenuItem52.PerformClick()
        Dim form = OpenForm(Of exportxl)()
        form.TextBox1.Text = file
        form.MenuItem1.PerformClick()
        Dim book As New Xml.XmlDocument
        book.Load(file)
        Dim ns As New Xml.XmlNamespaceManager(book.NameTable)
        ns.AddNamespace("ss", "urn:schemas-microsoft-com:office:spreadsheet")
        Dim rows = book.SelectNodes("/ss:Workbook/ss:Worksheet/ss:Table/ss:Row", ns)
        ' There are three rows: the header plus the two kept trips.
        Assert.Equal(3, rows.Count)
        ' InnerText joins the cells' text with no separator.
        Assert.Equal("TypeDateTrip PurposeOdometer StartOdometer FinishDistanceReimbursement RateAmount", rows(0).InnerText)
        Assert.Equal("Personal3/2/2026Shop318328.510.50.505.25", rows(1).InnerText)
        ' Data cells carry style s22, which must be defined in the Styles section for the workbook
        ' to be valid.
        Assert.Equal("s22", rows(1).SelectSingleNode("ss:Cell/@ss:StyleID", ns).Value)
        Assert.Equal("Business3/3/2026Client100120200.5010.00", rows(2).InnerText)
        Assert.NotNull(book.SelectSingleNode("/ss:Workbook/ss:Styles/ss:Style[@ss:ID='s22']/ss:Interior", ns))
    End Sub

    <Fact>
    Public Sub BothExports_KeepAPurposeWithCommasQuotesAndMarkupWhole()
        ' mmd fields are separated by commas, so the stored purpose carries its comma as &#44; and
        ' its ampersand as &amp;.
        WriteTrips("n,0,3/3/2026,10.00,Fish &amp; chips&#44; ""large"" <2>,100,120,Business,,20,0.500;")
        Dim file = Path.Combine(Folder, "text.csv")
        IO.File.Delete(file)
        OpenList().MenuItem51.PerformClick()
        Dim form = OpenForm(Of export)()
        form.TextBox1.Text = file
        form.CheckBox1.Checked = False
        form.MenuItem1.PerformClick()
        ' The CSV wraps the purpose in quotes and doubles its inner quotes, so the comma and
        ' quotes stay inside one field.
        Assert.Equal("Business,3/3/2026,""Fish & chips, """"large"""" <2>"",100,120,20,0.50,10.00", IO.File.ReadAllText(file).TrimEnd())

        file = Path.Combine(Folder, "text.xml")
        IO.File.Delete(file)
        OpenList().MenuItem52.PerformClick()
        Dim sheet = OpenForm(Of exportxl)()
        sheet.TextBox1.Text = file
        sheet.MenuItem1.PerformClick()
        Dim book As New Xml.XmlDocument
        book.Load(file)
        ' The workbook loads and reads back the plain text, so &, the quotes and < were escaped
        ' when the XML was written.
        Assert.Contains("Fish & chips, ""large"" <2>", book.DocumentElement.InnerText)
    End Sub

    <Fact>
    Public Sub BothExports_SayWhenAStoredTripCannotBeRead()
        ' The list is opened before the bad trip is written, so the unreadable amount "ten" is met
        ' only when each export reads mmd.
        Dim list = OpenList()
        WriteTrips("n,0,3/3/2026,ten,Client,100,120,Business,,20,0.500;")
        list.MenuItem51.PerformClick()
        list.MenuItem52.PerformClick()
        Assert.Equal(2, Messages.Count)
        ' Each menu shows one message beginning with the exception's type name.
        Assert.All(Messages, Sub(m) Assert.StartsWith("System.FormatException", m))
    End Sub
End Class
