''' <summary>
''' Drives the trip list's sort menus, its amount, date and type filters, show-all, the keyboard
''' panel, deleting the whole database, and About. ListOfThree stores three kept trips with distinct
''' dates and amounts, and Rows reads the date, amount and purpose columns so each order can be
''' compared.
''' </summary>
Public Class ListTests
    Inherits ProgramTest

    ''' <summary>
    ''' With these figures, newest-date-first matches smallest-amount-first, so every sort yields
    ''' one of two row orders.
    ''' </summary>
    Private Function ListOfThree() As view
        WriteTrips("n,0,3/2/2026,10.00,Client,100,120,Business,,20,0.500;",
                   "n,1,3/1/2026,30.00,Fair,120,180,Business,,60,0.500;",
                   "n,2,3/3/2026,5.00,Shop,180,190,Personal,,10,0.500;")
        Return OpenList()
    End Function

    <Fact>
    Public Sub Sorts_ByAmountAndByDate_BothWays_WithTheCheckedItemFollowing()
        Dim list = ListOfThree()
        ' On opening, the list shows Shop, Client, Fair.
        Assert.Equal({"3/3/2026 5.00 Shop", "3/2/2026 10.00 Client", "3/1/2026 30.00 Fair"}, Rows(list))
        list.MenuItem8.PerformClick()
        Assert.Equal({"3/1/2026 30.00 Fair", "3/2/2026 10.00 Client", "3/3/2026 5.00 Shop"}, Rows(list))
        list.MenuItem38.PerformClick()
        Assert.Equal({"3/1/2026 30.00 Fair", "3/2/2026 10.00 Client", "3/3/2026 5.00 Shop"}, Rows(list))
        list.MenuItem39.PerformClick()
        Assert.Equal({"3/3/2026 5.00 Shop", "3/2/2026 10.00 Client", "3/1/2026 30.00 Fair"}, Rows(list))
        ' Only the last sort item clicked stays checked.
        Assert.Equal({False, False, False, True}, {list.MenuItem7.Checked, list.MenuItem8.Checked, list.MenuItem38.Checked, list.MenuItem39.Checked})
        list.MenuItem7.PerformClick()
        Assert.Equal({"3/3/2026 5.00 Shop", "3/2/2026 10.00 Client", "3/1/2026 30.00 Fair"}, Rows(list))
        Assert.Equal({True, False, False, False}, {list.MenuItem7.Checked, list.MenuItem8.Checked, list.MenuItem38.Checked, list.MenuItem39.Checked})
        ' The row map follows the sort, so the first row still deletes the trip it shows.
        list.ListView1.Items(0).Selected = True
        Answer(Reply(DialogResult.Yes))
        list.mnudelete.PerformClick()
        ' Row 0 shows Shop, which is the third trip in mmd, so records(2) is the one marked d.
        Assert.Equal("d", CType(list.records(2), view.exmanager).mod_char)
    End Sub

    <Fact>
    Public Sub Filters_ByAmountDateAndType_AndShowAll_WithTheTotalFollowing()
        Dim list = ListOfThree()
        list.MenuItem10.PerformClick()
        list.txtfrom.Text = "6" : list.txtto.Text = "30"
        ' The range 6 to 30 keeps 10 and 30 but drops 5, giving a total of 10 + 30 = 40.00 in the
        ' default currency.
        Press(list.oka1)
        Assert.False(list.Panel2.Visible)
        Assert.Equal({"3/2/2026 10.00 Client", "3/1/2026 30.00 Fair"}, Rows(list))
        Assert.Equal("Total Amount Owed: 40.00 USD", list.btnsum.Text)

        list.MenuItem12.PerformClick()
        list.dtpfrom.Value = #3/2/2026# : list.dtpto.Value = #3/3/2026#
        Press(list.ok1)
        ' Shop reappears even though the amount filter had dropped it, so the date filter starts
        ' again from all trips.
        Assert.Equal({"3/3/2026 5.00 Shop", "3/2/2026 10.00 Client"}, Rows(list))
        Assert.Equal("From: 3/2/2026 To: 3/3/2026", list.Label1.Text)

        list.MenuItem48.PerformClick()
        Assert.Equal({"3/3/2026 5.00 Shop"}, Rows(list))
        ' Only Shop is Personal, so the total falls to 5.00.
        Assert.Equal("Total Amount Owed: 5.00 USD", list.btnsum.Text)

        list.MenuItem9.PerformClick()
        Assert.Equal(3, list.ListView1.Items.Count)
        ' Show all restores the sum 5 + 10 + 30 = 45.00.
        Assert.Equal("Total Amount Owed: 45.00 USD", list.btnsum.Text)
    End Sub

    <Fact>
    Public Sub Filters_RefuseAnEmptyAmountBox_AndReversedRangesLeaveTheList()
        Dim list = ListOfThree()
        ' MenuItem47 leaves only the Business trips, and every refused filter below keeps that
        ' list.
        list.MenuItem47.PerformClick()
        list.MenuItem10.PerformClick()
        list.txtfrom.Text = "5"
        ' With only the from box filled, the filter is refused and the panel stays open.
        Press(list.oka1)
        Assert.True(list.Panel2.Visible)
        list.txtfrom.Text = "20" : list.txtto.Text = "6"
        Press(list.oka1)
        list.MenuItem12.PerformClick()
        list.dtpfrom.Value = #3/3/2026# : list.dtpto.Value = #3/1/2026#
        Press(list.ok1)
        ' There is one message for each refusal: the empty box, the reversed amounts (20 to 6) and
        ' the reversed dates.
        Assert.Equal({"Please enter an Amount range.", "Invalid range entered.", "Invalid range selected."}, Messages)
        Assert.Equal({"3/2/2026 10.00 Client", "3/1/2026 30.00 Fair"}, Rows(list))
    End Sub

    <Fact>
    Public Sub AmountFilter_RaisesTheKeyboard_MovingThePanelUpAndBack()
        Dim list = ListOfThree()
        Dim top = list.Panel2.Top
        list.MenuItem10.PerformClick()
        Assert.True(list.InputPanel1.Enabled)
        ' Raising the keyboard lifts the panel 42 px so it stays visible; cancelling drops it
        ' back.
        Assert.Equal(top - 42, list.Panel2.Top)
        Press(list.cancela1)
        Assert.False(list.InputPanel1.Enabled)
        Assert.Equal(top, list.Panel2.Top)
    End Sub

    <Fact>
    Public Sub DeleteDatabase_AfterYes_EmptiesMmdAndTheList()
        Dim list = ListOfThree()
        list.MenuItem53.PerformClick()
        ' No answer is queued, so the confirmation is cancelled and nothing is deleted.
        Assert.Equal(3, list.ListView1.Items.Count)
        Answer(Reply(DialogResult.Yes))
        list.MenuItem53.PerformClick()
        Assert.Equal(0, list.ListView1.Items.Count)
        ' After Yes, mmd is left empty rather than removed.
        Assert.Equal("", Stored("mmd"))
    End Sub

    <Fact>
    Public Sub About_OpensTheFormForA240By320Screen_AndDoneClosesIt()
        Dim list = OpenList()
        list.MenuItem43.PerformClick()
        Dim box = OpenForm(Of About)()
        ' IsType checks the exact type, so the larger-screen About forms would fail here.
        Assert.IsType(Of About)(box)
        Assert.StartsWith("Version ", box.Label2.Text)
        box.MenuItem1.PerformClick()
        Assert.True(box.IsDisposed)
    End Sub
End Class
