''' <summary>
''' Covers how the list handles trips: loading mmd while hiding lines marked d, adding and editing
''' through the modal mileage form, deleting by marking, and viewing details. Each queued handler
''' gets the modal form and presses its MenuItem1 to save or finish, or MenuItem2 to cancel. The
''' assertions read both the list and the stored mmd lines.
''' </summary>
Public Class TripTests
    Inherits ProgramTest

    <Fact>
    Public Sub List_ShowsStoredTrips_WithoutDeletedOnes_AndTheTotalInTheCurrency()
        OpenList()
        ' Opening with no mmd creates an empty one.
        Assert.Equal("", Stored("mmd"))
        Module2.dc = 1
        WriteTrips("n,0,3/1/2026,10.00,Client,100,120,Business,EUR,20,0.500;",
                   "d,1,3/2/2026,99.00,Gone,120,318,Business,EUR,198,0.500;",
                   "n,2,3/3/2026,5.50,Shop,318,329,Personal,EUR,11,0.500;")
        Dim list = OpenList()
        Assert.Equal({"3/3/2026 5.50 Shop", "3/1/2026 10.00 Client"}, Rows(list))
        ' The deleted 99.00 trip is left out, so 10.00 + 5.50 = 15.50, shown in EUR because dc is
        ' 1.
        Assert.Equal("Total Amount Owed: 15.50 EUR", list.btnsum.Text)
    End Sub

    <Fact>
    Public Sub AddNew_WorksOutDistanceAndAmount_AndStoresTheTripWithItsCurrency()
        ' The last finish reading of 100 becomes the new trip's start, and the rate of 0.5 fills
        ' its rate box.
        Module2.dc = 1 : Module2.dp = 0.5 : Module2.oFin = 100
        Dim list = OpenList()
        Dim start As String = Nothing
        Answer(Sub(f)
                   Dim trip = CType(f, mileage)
                   start = trip.oStart.Text
                   trip.txtdesc.Text = "Client visit"
                   trip.oFinish.Text = "142.5"
                   trip.MenuItem1.PerformClick()
               End Sub)
        list.mnuadd.PerformClick()
        Assert.Equal("100", start)
        ' 142.5 − 100 = 42.5 miles, and 42.5 × 0.5 = 21.25. The line stores today's date, EUR and
        ' the rate as 0.500.
        Assert.Matches("^ n,0,[0-9/]+,21\.25,Client visit,100,142\.5,Business,EUR,42\.5,0\.500;\s*$", Stored("mmd"))
        Assert.Equal(1, list.ListView1.Items.Count)
        ' A newly opened list reads the currency back from mmd.
        Assert.Equal("EUR", CType(OpenList().records(0), view.exmanager).cur)
    End Sub

    <Fact>
    Public Sub AddNew_InACommaCulture_WithACommaInThePurpose_ReloadsTheWholeTrip()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Module2.dp = 0.5 : Module2.oFin = 100.5
        Dim list = OpenList()
        Answer(Sub(f)
                   Dim trip = CType(f, mileage)
                   trip.txtdesc.Text = "Lunch, client"
                   trip.oFinish.Text = "143"
                   trip.MenuItem1.PerformClick()
               End Sub)
        list.mnuadd.PerformClick()
        Dim r = CType(OpenList().records(0), view.exmanager)
        ' The start of 100.5 is shown and kept as "100,5", and the comma in the purpose survives
        ' the reload.
        Assert.Equal({"Lunch, client", "100,5", "Business"}, {r.description, r.oStart, r.type})
        ' 143 − 100.5 = 42.5, and 42.5 × 0.5 = 21.25.
        Assert.Equal({42.5, 0.5, 21.25}, {r.distance, r.rate, r.amount})
    End Sub

    <Fact>
    Public Sub AddNew_SaveWithAFigureThatIsNotANumber_KeepsTheFormOpenUntilItIsMended()
        Dim list = OpenList()
        Answer(Sub(f)
                   CType(f, mileage).txtamount.Text = "1..2"
                   ' BeginInvoke makes the save click run in the form's own loop after this
                   ' handler returns. Its refusal message is then the next modal window, answered
                   ' by Reply.
                   f.BeginInvoke(New Action(AddressOf CType(f, mileage).MenuItem1.PerformClick))
               End Sub,
               Reply(DialogResult.OK),
               Sub(f)
                   CType(f, mileage).txtamount.Text = "1.2"
                   CType(f, mileage).MenuItem1.PerformClick()
               End Sub)
        list.mnuadd.PerformClick()
        Assert.Equal({"Please enter valid numbers for distance, rate and amount."}, Messages)
        ' The mended amount is stored as entered, not worked out again from distance and rate.
        Assert.Equal(1.2, CType(list.records(0), view.exmanager).amount)
    End Sub

    <Fact>
    Public Sub AddNew_Cancel_StoresNothing_AndEmptyFiguresAreSavedAsZero()
        Dim list = OpenList()
        ' MenuItem3 also opens the mileage form; cancelling it adds no record.
        Answer(Sub(f) CType(f, mileage).MenuItem2.PerformClick())
        list.MenuItem3.PerformClick()
        Assert.Equal(0, list.records.Count)

        Answer(Sub(f)
                   Dim trip = CType(f, mileage)
                   trip.txtdistance.Text = "" : trip.cFactor.Text = "" : trip.txtamount.Text = ""
                   trip.MenuItem1.PerformClick()
               End Sub)
        list.mnuadd.PerformClick()
        Dim r = CType(list.records(0), view.exmanager)
        ' Empty figure boxes are saved as zero instead of being refused.
        Assert.Equal({0.0, 0.0, 0.0}, {r.distance, r.rate, r.amount})
    End Sub

    <Fact>
    Public Sub Edit_ReplacesTheSelectedTripInPlace_AndNeedsASelection()
        WriteTrips("n,0,3/1/2026,10.00,Client,100,120,Business,,20,0.500;",
                   "n,1,3/2/2026,5.00,Shop,120,130,Personal,,10,0.500;")
        Dim list = OpenList()
        list.mnuedit.PerformClick()
        Assert.Equal({"Please select a record"}, Messages)

        ' The list is newest first, so row 1 is the 3/1 Client trip, which is record 0 in mmd.
        list.ListView1.Items(1).Selected = True
        Answer(Sub(f)
                   Dim trip = CType(f, mileage)
                   trip.txtdesc.Text = "Client lunch"
                   trip.oFinish.Text = "140"
                   trip.MenuItem1.PerformClick()
               End Sub)
        list.MenuItem2.PerformClick()
        Dim lines = Stored("mmd").Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
        Assert.Equal(2, lines.Length)
        ' The edited line keeps index 0 and gets mod_char e. Its amount is recomputed as 40 × 0.5
        ' = 20.00, and USD is written because dc is 0.
        Assert.Matches("^ e,0,3/1/2026,20\.00,Client lunch,100,140,Business,USD,40,0\.500;$", lines(0))
        Assert.StartsWith(" n,1,3/2/2026,5.00,Shop", lines(1))
    End Sub

    <Fact>
    Public Sub Delete_AfterYes_HidesTheTripFromListAndTotal_ButKeepsItMarkedInMmd()
        WriteTrips("n,0,3/1/2026,10.00,Client,100,120,Business,,20,0.500;",
                   "n,1,3/2/2026,5.00,Shop,120,130,Personal,,10,0.500;")
        Dim list = OpenList()
        ' Row 0 is the newer Shop trip, stored as record 1.
        list.ListView1.Items(0).Selected = True
        Answer(Reply(DialogResult.No))
        list.mnudelete.PerformClick()
        Assert.Equal(2, list.ListView1.Items.Count)

        Answer(Reply(DialogResult.Yes))
        ' MenuItem1 also deletes; after Yes, the trip leaves the list and the total.
        list.MenuItem1.PerformClick()
        Assert.Equal({"3/1/2026 10.00 Client"}, Rows(list))
        Assert.Equal("Total Amount Owed: 10.00 USD", list.btnsum.Text)
        ' The line stays in mmd and is only marked d.
        Assert.Contains(" d,1,3/2/2026,5.00,Shop", Stored("mmd"))
    End Sub

    <Fact>
    Public Sub ViewDetails_OpensForTheSelectedTrip_AndDoneClosesIt()
        WriteTrips("n,0,3/1/2026,10.00,Client,100,120,Business,EUR,20,0.500;")
        Dim list = OpenList()
        list.MenuItem4.PerformClick()
        ' This wording ends with a period, unlike the edit message.
        Assert.Equal({"Please select a record."}, Messages)

        list.ListView1.Items(0).Selected = True
        Dim shown As Form = Nothing
        Answer(Sub(f)
                   shown = f
                   CType(f, Viewdetail).MenuItem1.PerformClick()
               End Sub)
        list.MenuItem6.PerformClick()
        Assert.IsType(Of Viewdetail)(shown)
        ' Done either disposes the details form or hides it.
        Assert.True(shown.IsDisposed OrElse Not shown.Visible)
    End Sub
End Class
