' Keeps trips in memory as exmanager values, stores them one per line in a file named mmd beside
' the executable, and lists them in ListView1 with filters and sorts. view_Load lays out the
' controls for the screen and calls showfile, which reads mmd into records and calls showAll.
' Every listing routine walks records, skips entries marked "d", and rebuilds vertical so that row
' i points at its record; the sort chosen from the menu, kept in sortInd, is then reapplied to
' vertical and the rows are redrawn from it. Each add, edit or delete is followed by save, which
' rewrites the whole of mmd from records.
Imports Microsoft.WindowsCE.Forms
Imports System.Runtime.InteropServices
Imports System.Collections
Imports System.IO
Imports System.Reflection

''' <summary>
''' Main list form. It owns records, the trips, and vertical, the map from list rows to records. The
''' dialogs it opens reach it through frmobject.
''' </summary>
Public Class view
    Inherits System.Windows.Forms.Form

#Region " Member Variables "

    ' The fully-qualified application name.
    Private fullAppName As String = Assembly.GetExecutingAssembly().Location
    ' The local application path.
    Private fullAppPath As String = System.IO.Path.GetDirectoryName(fullAppName)
    ''' <summary>
    ''' Panel2's centered Top, recorded after layout in view_Load and view_Resize;
    ''' InputPanel1_EnabledChanged moves Panel2 back to this value when the soft keyboard closes.
    ''' </summary>
    Private Panel2TopI As Integer
    ''' <summary>
    ''' P/Invoke declaration for CreateProcess in Coredll.dll. clicked passes zero for every pointer
    ''' and flag argument, so the new process gets default attributes and no creation options.
    ''' </summary>
    <DllImport("Coredll.dll", EntryPoint:="CreateProcess")> _
    Public Shared Function CreateProcess(ByVal imageName As String, ByVal cmdLine As String, ByVal lpProcessAttributes As IntPtr, ByVal lpThreadAttributes As IntPtr, ByVal boolInheritHandles As Int32, ByVal dwCreationFlags As Int32, ByVal lpEnvironment As IntPtr, ByVal lpCurrentDir As IntPtr, ByVal si() As Byte, ByVal pi As ProcessInfo) As Int32
    End Function
    ''' <summary>
    ''' Backing list for vertical, holding one verticalindex per visible row.
    ''' </summary>
    Private verindex As New ArrayList
    ''' <summary>
    ''' Backing list for records, holding exmanager values in file order, including those marked
    ''' "d".
    ''' </summary>
    Private arr As New ArrayList
    ''' <summary>
    ''' One trip record as held in records and in mmd. This form acts on mod_char only when it is "d".
    ''' </summary>
    Public Structure exmanager
        Dim mod_char As Char '-addition, e-changed, d-deleted
        ''' <summary>
        ''' id goes through mmd as field 1 and is read back by showfile; this form never uses it to
        ''' find or show a record.
        ''' </summary>
        Dim id As Integer
        Dim description As String
        ''' <summary>
        ''' amount is what SumGenerate adds up and what ascend and descend order by; save writes it
        ''' with two decimals.
        ''' </summary>
        Dim amount As Double
        Dim oStart As String
        Dim oFinish As String
        ''' <summary>
        ''' dates stays text; FilterByDate, ascendDate and descendDate convert it to Date with CType
        ''' each time they compare it.
        ''' </summary>
        Dim dates As String
        ''' <summary>
        ''' type picks the row icon: "Business" gives image 0, "Personal" image 1, and any other
        ''' text leaves the row without an image.
        ''' </summary>
        Dim type As String
        ''' <summary>
        ''' distance is shown in the last list column and written by save with the default invariant
        ''' format.
        ''' </summary>
        Dim distance As Double
        ''' <summary>
        ''' rate is written by save with three decimals, so 0.5 is stored as "0.500".
        ''' </summary>
        Dim rate As Double
        ''' <summary>
        ''' cur is written to and read from field 8 as is, without ToRecordText or FromRecordText.
        ''' </summary>
        Dim cur As String
    End Structure
    ''' <summary>
    ''' A position in records; see vertical.
    ''' </summary>
    Public Structure verticalindex
        ''' <summary>
        ''' index is a position in records, not a row number.
        ''' </summary>
        Dim index As Integer
    End Structure
    ''' <summary>
    ''' 0 is amount ascending, 1 amount descending, 2 date ascending, 3 date descending. Every
    ''' routine that refills the list reapplies the matching sort, and view_Load starts it at 0.
    ''' </summary>
    Private sortInd As Integer
#End Region

#Region " View Show "
    ''' <summary>
    ''' Opens help at an anchor chosen by what is on screen: the sorting page while either filter
    ''' panel is visible, the main contents otherwise. si has 129 elements, because New Byte(128)
    ''' gives the upper bound rather than the count, and is passed as the startup-info buffer.
    ''' </summary>
    Public Function clicked() As Integer    ''Shows help screens
        Dim pi As New ProcessInfo
        Dim si() As Byte = New Byte(128) {}
        If Panel1.Visible Or Panel2.Visible Then
            CreateProcess("\Windows\PegHelp.exe", _
                              "MileageManager.htm#sorting", _
                              IntPtr.Zero, _
                              IntPtr.Zero, _
                              0, _
                              0, _
                              IntPtr.Zero, _
                              IntPtr.Zero, _
                              si, _
                              pi)
        Else
            CreateProcess("\Windows\PegHelp.exe", _
                                      "MileageManager.htm#Main_Contents", _
                                      IntPtr.Zero, _
                                      IntPtr.Zero, _
                                      0, _
                                      0, _
                                      IntPtr.Zero, _
                                      IntPtr.Zero, _
                                      si, _
                                      pi)
        End If
    End Function

    ''' <summary>
    ''' Row i of ListView1 shows records(vertical(i).index). Every routine that fills the list rebuilds
    ''' this map in step with it, and the sorts reorder it in place.
    ''' </summary>
    Public Property vertical() As ArrayList ''gets the array that saves the verticalindex index of each submitted record. used for pointing an item in the listview to the arr arraylist's element
        Get
            ' Hands out the live list rather than a copy of its contents, so any code that Adds to
            ' or Clears it through this property changes the map the list rows use.
            Return verindex
        End Get
        Set(ByVal Value As ArrayList)
            verindex = Value
        End Set
    End Property

    ''' <summary>
    ''' Every trip, with deleted ones still present and marked "d". The Get returns the live list,
    ''' so whatever the dialogs change through frmobject is exactly what save later writes to mmd.
    ''' </summary>
    Public Property records() As ArrayList ''gets the arraylist that contains all the submitted records.
        Get
            Return arr
        End Get
        Set(ByVal Value As ArrayList)
            arr = Value
        End Set
    End Property

    ''' <summary>
    ''' Example: records holding A, B marked "d", and C gives vertical = [0, 2] and two rows, so row
    ''' 1 maps to C at records(2). The rows added in the loop are then cleared and redrawn by the
    ''' sort that follows, so the user sees them in sortInd order.
    ''' </summary>
    Public Sub showAll() ''shows all submitted records
        Dim i As Integer
        Dim r As exmanager
        Dim temp As ListViewItem
        Dim index As verticalindex

        ListView1.Items.Clear()     ''adds new records into listview
        ' Cleared together with the list so both start again from row 0 and stay aligned.
        vertical.Clear()
        For i = 0 To records.Count - 1
            r = CType(records.Item(i), exmanager)
            ' Only "d" is tested; a record with any other mod_char is listed.
            If r.mod_char = "d" Then
                '' do nothing
            Else
                index = New verticalindex
                index.index = i
                vertical.Add(index)
                ' A new ListViewItem already has one empty sub-item for the first, icon column, so
                ' the four Adds fill the date, amount, description and distance columns.
                temp = New ListViewItem()
                temp.SubItems.Add(r.dates)
                ' "#0.00" always shows two decimals and a leading zero: 3.5 becomes "3.50" and .5
                ' becomes "0.50".
                temp.SubItems.Add(Format(r.amount, "#0.00"))
                temp.SubItems.Add(r.description)
                temp.SubItems.Add(r.distance)
                If (r.type = "Business") Then
                    temp.ImageIndex = 0
                End If
                If (r.type = "Personal") Then
                    temp.ImageIndex = 1
                End If
                ListView1.Items.Add(temp)
            End If
        Next i
        Label1.Text = "Showing: All"
        ' SumGenerate reads vertical, so the total has to be computed after the loop has rebuilt
        ' it.
        btnsum.Text = "Total Amount Owed: " + Format(SumGenerate(), "#0.00") + " " + curCodes(dc)

        ' The sort reorders vertical and rebuilds every row from it, while records keeps its
        ' order.
        If (sortInd = 0) Then
            ascend()
        ElseIf (sortInd = 1) Then
            descend()
        ElseIf (sortInd = 2) Then
            ascendDate()
        ElseIf (sortInd = 3) Then
            descendDate()
        End If

        ' With no rows, the view, edit and delete entries are disabled, so their handlers cannot
        ' be reached with an empty list.
        If ListView1.Items.Count = 0 Then
            MenuItem6.Enabled = False
            MenuItem2.Enabled = False
            MenuItem1.Enabled = False
            MenuItem4.Enabled = False
            mnuedit.Enabled = False
            mnudelete.Enabled = False
        Else
            MenuItem6.Enabled = True
            MenuItem2.Enabled = True
            MenuItem1.Enabled = True
            MenuItem4.Enabled = True
            mnuedit.Enabled = True
            mnudelete.Enabled = True

        End If
    End Sub

#End Region

#Region " Main Menu "

    ''' <summary>
    ''' Viewdetail receives this form through frmobject and is shown modally; the selection check
    ''' keeps it from opening when no row is chosen.
    ''' </summary>
    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        If ListView1.SelectedIndices.Count > 0 Then ''view detailed record
            Dim frm As New Viewdetail
            frm.frmobject = Me
            frm.ShowDialog()
        Else
            MsgBox("Please select a record.", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Opens the mileage dialog with modification "n". save runs after the dialog closes, whatever
    ''' the user did there, and rewrites mmd from records.
    ''' </summary>
    Private Sub mnuadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuadd.Click
        Dim frm As New mileage
        frm.modification = "n"  ''new add
        frm.frmobject = Me
        frm.ShowDialog()
        save()
    End Sub

    ''' <summary>
    ''' Same as adding but with modification "e", and only when a row is selected; save again runs
    ''' whether or not the dialog changed anything.
    ''' </summary>
    Private Sub mnuedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuedit.Click
        If ListView1.SelectedIndices.Count > 0 Then
            Dim frm As New mileage
            frm.modification = "e"  ''edit
            frm.frmobject = Me
            frm.ShowDialog()
            save()
        Else
            MsgBox("Please select a record", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Button1 makes Yes the default answer here. After the mark is stored, showAll drops the row
    ''' from the list and from vertical, and save writes the record with its "d", so it stays hidden
    ''' after a restart.
    ''' </summary>
    Private Sub mnudelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnudelete.Click
        If ListView1.SelectedIndices.Count > 0 Then
            Dim Res As Integer
            Res = MessageBox.Show("Are you sure you want to delete the selected record?", "MileageManager", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If Res = DialogResult.Yes Then
                Dim rec As exmanager
                Dim index As verticalindex
                ' A list row maps to records through vertical, not directly, because filters skip
                ' records and sorts reorder rows.
                index = vertical.Item(ListView1.SelectedIndices(0))
                rec = records.Item(index.index)
                ' Trips are never taken out of records or the file here. "d" hides them from every
                ' listing and from the total.
                rec.mod_char = "d" ''marks record modification as deleted
                ' exmanager is a Structure, so rec is a copy and changing mod_char on it leaves
                ' records untouched. Removing and reinserting at the same index stores the changed
                ' copy and keeps every other record at its position, which the indexes in vertical
                ' rely on.
                records.RemoveAt(index.index)    ''dosent remove the record..just for consistancy in showing all the records
                records.Insert(index.index, rec)    ''marked deleted record put back in the arraylist
                ' Until showAll runs, vertical still maps a row to the now-deleted record, so it
                ' must run before vertical is used again.
                showAll()
                save()
            End If
        Else
            MsgBox("Please select a record.", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Loads mmd into records, replacing what it held, and shows it.
    ''' </summary>
    Public Sub showfile() ''loads the storage file into the arraylist. used to load records when program is restarted
        ' i counts the fields of the current line; it starts at 0 and is reset after each record.
        Dim i As Integer
        Dim r As exmanager
        Dim s(10) As String
        Dim fs1 As FileStream = Nothing
        Try

            ' Cleared first, so a reload replaces records instead of adding duplicates.
            records.Clear()
            If System.IO.File.Exists(fullAppPath + "/mmd") Then
                fs1 = New FileStream(fullAppPath + "/mmd", FileMode.Open, FileAccess.Read)
            Else
                ' On first run an empty file is created and the Sub returns before showAll(). The list,
                ' label and the edit menus then keep their designer state, with the edit menus
                ' disabled.
                fs1 = New FileStream(fullAppPath + "/mmd", FileMode.Create)
                fs1.Close()
                Exit Sub
            End If
            ''runs only for the first time the program is executed after installation. creates the empty storage file
            Dim sr1 As New StreamReader(fs1)
            ' The loop ends at end of stream or at the first empty line, so nothing after a blank
            ' line is read.
            While sr1.Read <> -1
                Dim ln As String
                ln = sr1.ReadLine
                If ln = "" Then Exit While
                ' Fields are cut at each comma; once no comma is left, the last field ends at ";".
                ' save writes the commas of the text fields as "&#44;", so a line holds
                ' exactly the 11 fields that s, 0 to 10, takes.
                While (ln.Length > 0)
                    ' Example: ln = "e,7,X,12.50,Lunch,A,B,Business,Y,10,1.250;". Ten passes each
                    ' take the text before a comma, leaving "1.250;". The eleventh finds no comma,
                    ' takes "1.250" up to ";", and removes through ";", which leaves ln empty with
                    ' i = 11.
                    If ln.IndexOf(",") = -1 Then
                        s(i) = ln.Substring(0, ln.IndexOf(";"))
                        ln = ln.Remove(0, ln.IndexOf(";") + 1)
                    Else
                        s(i) = ln.Substring(0, ln.IndexOf(","))
                        If ln.Length = 0 Then Exit While
                        ln = ln.Remove(0, ln.IndexOf(",") + 1)
                    End If
                    i += 1
                End While
                r = New exmanager    ''to add the record in the file into the arraylist
                r.id = CInt(s(1))
                ' Fields map by position in the order listed in save; CChar keeps the first
                ' character of s(0).
                r.mod_char = CChar(s(0))
                ' InvariantCulture matches how save writes numbers, so "12.50" reads as twelve and
                ' a half whatever the device culture is.
                r.amount = Double.Parse(s(3), CultureInfo.InvariantCulture)
                r.dates = s(2)
                ' The four free-text fields go through FromRecordText, and save writes the same
                ' four through ToRecordText; the other fields are taken as written.
                r.description = FromRecordText(s(4))
                r.oStart = FromRecordText(s(5))
                r.oFinish = FromRecordText(s(6))
                r.type = FromRecordText(s(7))
                r.cur = s(8)
                r.distance = Double.Parse(s(9), CultureInfo.InvariantCulture)
                r.rate = Double.Parse(s(10), CultureInfo.InvariantCulture)
                records.Add(r)
                ' Reset for the next line. s keeps its old values, but a line with all 11 fields
                ' overwrites every slot.
                i = 0
            End While
            sr1.Close()
            fs1.Close()
            ' Reached only after the whole file is read, so the first list and total cover every
            ' stored record.
            showAll()
        Catch obj As ArgumentOutOfRangeException
            ' Closed here too, or save could not reopen mmd to write it.
            fs1.Close()
            MsgBox(obj.ToString + "", MsgBoxStyle.OkOnly)
        End Try
    End Sub

    ''' <summary>
    ''' Writes every record, including those marked "d", so a delete is kept as a mark rather than
    ''' as a missing line.
    ''' </summary>
    Public Sub save() ''when a record is added/modified...saves all the records into the storage file
        Dim fs2 As FileStream
        Try
            If System.IO.File.Exists(fullAppPath + "/mmd") Then
                ' Truncate empties the existing file, so no part of a longer previous content is
                ' left after the new lines.
                fs2 = New FileStream(fullAppPath + "/mmd", FileMode.Truncate, FileAccess.Write)
            Else
                ' When mmd is missing it is created, closed and reopened for writing, which leaves
                ' the same state as the Truncate branch.
                fs2 = New FileStream(fullAppPath + "/mmd", FileMode.Create)
                fs2.Close()
                fs2 = New FileStream(fullAppPath + "/mmd", FileMode.Open, FileAccess.Write)
            End If
            ''runs only for the first time the program is executed after installation. creates the empty storage file
            Dim i As Integer
            Dim r As exmanager
            Dim sr2 As New StreamWriter(fs2)
            Dim ln As String
            For i = 0 To records.Count - 1
                r = CType(records.Item(i), exmanager)
                ln = ""
                ' The leading space is the character showfile's sr1.Read swallows. Field order
                ' must match the s() indexes in showfile: 0 mod_char, 1 id, 2 dates, 3 amount, 4
                ' description, 5 oStart, 6 oFinish, 7 type, 8 cur, 9 distance, 10 rate. The
                ' closing ";" ends the last field. Numbers are written with "." whatever the culture,
                ' because "," separates the fields.
                ln = " " + r.mod_char + "," + r.id.ToString + "," + r.dates _
                     + "," + r.amount.ToString("#0.00", CultureInfo.InvariantCulture) + "," + ToRecordText(r.description) _
                     + "," + ToRecordText(r.oStart) + "," + ToRecordText(r.oFinish) _
                     + "," + ToRecordText(r.type) + "," + r.cur + "," + r.distance.ToString(CultureInfo.InvariantCulture) + "," + r.rate.ToString("#0.000", CultureInfo.InvariantCulture) + ";"
                ''preceding space in the above line...totally necessary...dont touch it. reason unknown
                sr2.WriteLine(ln)
            Next
            ' Closing the writer flushes its buffered lines into fs2 and closes the stream;
            ' without it the lines may never reach the file.
            sr2.Close()
        Catch e As System.Exception
            MsgBox(e.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Preferences go to mmp with the same leading space as the records file. FileMode.Create
    ''' writes mmp whole, so no tail of a longer old line is left behind.
    ''' </summary>
    Private Sub view_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim fs3 As New FileStream(fullAppPath + "/mmp", FileMode.Create, FileAccess.Write)
        Dim sr3 As New StreamWriter(fs3)
        Dim ln As String
        ' Five comma-separated values. dp and oFin are formatted with InvariantCulture, so any
        ' decimal point in them is "." and cannot be confused with the "," separators.
        ln = " " + dc.ToString + "," + dp.ToString(CultureInfo.InvariantCulture) + "," + dr.ToString + "," + dt.ToString + "," + oFin.ToString(CultureInfo.InvariantCulture)
        sr3.WriteLine(ln)
        sr3.Close()
        ' ExitThread ends the application's message loop once the preferences are written.
        Application.ExitThread()
    End Sub

    ''' <summary>
    ''' Sizes the list and the overlay panels for the screen, then loads the records. The first test
    ''' matches any screen with a 240 or 800 side, so a 480x800 screen takes that branch before the
    ''' 480 and 640 tests. A screen that matches no branch keeps the designer's sizes for the bars,
    ''' panels and buttons.
    ''' </summary>
    Private Sub view_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ListView1.Width = Screen.PrimaryScreen.Bounds.Size.Width
        ColumnHeader1.Width = 16
        ' Column 1 is the 16-pixel icon column, and the rest share what is left. On a 240-wide
        ' screen, 224 gives 45, 54, 67 and 56 (CInt of 44.8, 53.76, 67.2 and 56.24), which adds up
        ' to 238 with the icon column.
        ColumnHeader2.Width = CInt((Screen.PrimaryScreen.Bounds.Size.Width - 16) * 0.2)
        ColumnHeader3.Width = CInt((Screen.PrimaryScreen.Bounds.Size.Width - 16) * 0.24)
        ColumnHeader4.Width = CInt((Screen.PrimaryScreen.Bounds.Size.Width - 16) * 0.3)
        ColumnHeader5.Width = CInt((Screen.PrimaryScreen.Bounds.Size.Width - 16) * 0.26 - 2)
        If Screen.PrimaryScreen.Bounds.Size.Width = 240 Or Screen.PrimaryScreen.Bounds.Size.Height = 240 Or Screen.PrimaryScreen.Bounds.Size.Width = 800 Or Screen.PrimaryScreen.Bounds.Size.Height = 800 Then
            Label1.Height = 21
            btnsum.Height = 20
            ' The list fills the gap between the label and the bottom bar: its top is 22, and a
            ' height of client minus 42 ends it at client minus 20, where btnsum.Top is set below.
            ' The other two branches follow the same sum with 33 and 65 for 32, and 23 and 45 for
            ' 22.
            ListView1.Height = Me.ClientSize.Height - 42
            ListView1.Top = 22
            Panel1.Height = 104
            Panel2.Height = 104
            Panel1.Width = 180
            Panel2.Width = 180
            ' Each OK image pair and each cancel image pair share one spot, OK at left 18 and
            ' cancel at left 94, so swapping their visibility looks like a single button being
            ' pressed.
            ok1.Top = 79
            ok1.Left = 18
            Oka1.Top = 79
            Oka1.Left = 18
            ok2.Top = 79
            ok2.Left = 18
            Oka2.Top = 79
            Oka2.Left = 18
            cancel1.Top = 79
            cancel1.Left = 94
            Cancela1.Top = 79
            Cancela1.Left = 94
            cancel2.Top = 79
            cancel2.Left = 94
            Cancela2.Top = 79
            Cancela2.Left = 94
        ElseIf (Screen.PrimaryScreen.Bounds.Size.Width = 480 And Screen.PrimaryScreen.Bounds.Size.Height = 640) Or _
                (Screen.PrimaryScreen.Bounds.Size.Width = 640 And Screen.PrimaryScreen.Bounds.Size.Height = 480) Or _
                (Screen.PrimaryScreen.Bounds.Size.Width = 480 And Screen.PrimaryScreen.Bounds.Size.Height = 480) Then
            ' The 480x640, 640x480 and 480x480 screens get taller bars and larger panels, and the
            ' date pickers, amount boxes and their labels inside the panels are enlarged too.
            Label1.Height = 32
            btnsum.Height = 32
            ListView1.Height = Me.ClientSize.Height - 65
            ListView1.Top = 33
            Panel1.Height = 190
            Panel2.Height = 190
            Panel1.Width = 315
            Panel2.Width = 315
            Label9.Width = 315
            Label9.Height = 40
            Label2.Width = 315
            Label2.Height = 40
            Label3.Top = 46
            Label3.Width = 76
            Label3.Height = 40
            Label4.Top = 104
            Label4.Width = 76
            Label4.Height = 40
            DtpFrom.Top = 46
            DtpFrom.Width = 200
            DtpFrom.Height = 38
            DtpFrom.Left = 98
            dtpto.Top = 104
            dtpto.Width = 200
            dtpto.Height = 38
            dtpto.Left = 98
            Label8.Width = 76
            Label8.Height = 38
            Label8.Top = 52
            Label7.Width = 70
            Label7.Height = 38
            Label7.Top = 104
            txtFrom.Top = 52
            txtFrom.Width = 200
            txtFrom.Height = 38
            txtFrom.Left = 98
            txtTo.Top = 104
            txtTo.Width = 200
            txtTo.Height = 38
            txtTo.Left = 98
            ok1.Top = 158
            ok1.Left = 36
            Oka1.Top = 158
            Oka1.Left = 36
            ok2.Top = 158
            ok2.Left = 36
            Oka2.Top = 158
            Oka2.Left = 36
            cancel1.Top = 158
            cancel1.Left = 188
            Cancela1.Top = 158
            Cancela1.Left = 188
            cancel2.Top = 158
            cancel2.Left = 188
            Cancela2.Top = 158
            Cancela2.Left = 188
        ElseIf (Screen.PrimaryScreen.Bounds.Size.Width = 320 And Screen.PrimaryScreen.Bounds.Size.Height = 320) Then
            ' Only 320x320 screens reach this branch.
            Label1.Height = 22
            btnsum.Height = 22
            ListView1.Height = Me.ClientSize.Height - 45
            ListView1.Top = 23
            Panel1.Height = 124
            Panel2.Height = 124
            Panel1.Width = 198
            Panel2.Width = 198
            ok1.Top = 92
            ok1.Left = 18
            Oka1.Top = 92
            Oka1.Left = 18
            ok2.Top = 92
            ok2.Left = 18
            Oka2.Top = 92
            Oka2.Left = 18
            cancel1.Top = 92
            cancel1.Left = 105
            Cancela1.Top = 92
            Cancela1.Left = 105
            cancel2.Top = 92
            cancel2.Left = 105
            Cancela2.Top = 92
            Cancela2.Left = 105
            DtpFrom.Top = 27
            DtpFrom.Width = 126
            DtpFrom.Height = 22
            DtpFrom.Left = 54
            dtpto.Top = 57
            dtpto.Width = 126
            dtpto.Height = 22
            dtpto.Left = 54
            Label3.Top = 27
            Label3.Width = 42
            Label3.Height = 22
            Label4.Top = 57
            Label4.Width = 40
            Label4.Height = 22
            txtFrom.Top = 27
            txtfrom.Left = 55
            txtFrom.Width = 126
            Label7.Top = 57
            txtTo.Top = 57
            txtto.Left = 55
            txtTo.Width = 126
            Label8.Top = 27
            Label8.Width = 41

        End If
        ' From here on the code applies to every screen: the total bar spans the full width at the
        ' bottom, and the help image sits 22 pixels in from the right edge.
        btnsum.Width = Screen.PrimaryScreen.Bounds.Size.Width
        btnsum.Top = Me.ClientSize.Height - btnsum.Height
        help1.Left = Screen.PrimaryScreen.Bounds.Size.Width - 22
        help2.Left = Screen.PrimaryScreen.Bounds.Size.Width - 22
        Label1.Width = Screen.PrimaryScreen.Bounds.Size.Width - 45
        ' The panels are centered. On a 240-wide screen a 180-wide panel gets Left = (240 - 180) /
        ' 2 = 30. Top is based on the working area height, which leaves out the system bars.
        Panel1.Left = (Screen.PrimaryScreen.Bounds.Size.Width - Panel1.Width) / 2
        Panel2.Left = (Screen.PrimaryScreen.Bounds.Size.Width - Panel2.Width) / 2
        Panel1.Top = (Screen.PrimaryScreen.WorkingArea.Size.Height - Panel1.Height) / 2
        Panel2.Top = (Screen.PrimaryScreen.WorkingArea.Size.Height - Panel2.Height) / 2
        Label9.Width = Panel1.Width
        Label2.Width = Panel1.Width
        ' Recorded only after Panel2 is centered, because this is where Panel2 goes back to when
        ' the soft keyboard closes.
        Panel2TopI = Panel2.Top
        ' Set before showfile, so the first showAll sorts by ascending amount.
        sortInd = 0
        ''loads all stored records
        showfile()

    End Sub

#End Region

    ''' <summary>
    ''' Does the same as mnuadd_Click, so a change to one belongs in the other.
    ''' </summary>
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Dim frm As New mileage
        frm.modification = "n"
        frm.frmobject = Me
        frm.ShowDialog()
        save()
    End Sub

    ''' <summary>
    ''' Does the same as mnuedit_Click, except that an ArgumentOutOfRangeException raised inside the
    ''' Try shows the select-a-record message instead of leaving the handler.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        If ListView1.SelectedIndices.Count > 0 Then
            Dim frm As New mileage
            Try
                frm.modification = "e"
                frm.frmobject = Me
                frm.ShowDialog()
                save()
            Catch ex As ArgumentOutOfRangeException
                MsgBox("Please select a record.", MsgBoxStyle.Exclamation)
            End Try
        Else
            MsgBox("Please select a record.", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Same steps as mnudelete_Click, whose comments explain the copy, the remove and the insert.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If ListView1.SelectedIndices.Count > 0 Then
            Dim Res As Integer
            Res = MessageBox.Show("Are you sure you want to delete the selected record?", "MileageManager", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If Res = DialogResult.Yes Then
                Dim rec As exmanager
                Dim index1 As verticalindex
                index1 = vertical.Item(ListView1.SelectedIndices(0))
                rec = records.Item(index1.index)
                rec.mod_char = "d"
                records.RemoveAt(index1.index)
                records.Insert(index1.index, rec)
                showAll()
                save()
            End If
        Else
            MsgBox("Please select a record.", MsgBoxStyle.Exclamation)
        End If
    End Sub

#Region " Sort functions "
    ''' <summary>
    ''' Lists records not marked "d" whose date lies from date1 to date2, both ends included. The
    ''' strings are converted with CType, so they must be in a form the current culture can read.
    ''' When date1 is later than date2, only a message is shown, and the list, vertical and the
    ''' label stay as they were.
    ''' </summary>
    Public Sub FilterByDate(ByVal date1 As String, ByVal date2 As String) ''filters according to date
        Dim i As Integer
        Dim r As exmanager

        Dim temp As ListViewItem
        Dim index As verticalindex

        Try
            Dim d1 As Date
            Dim d2 As Date
            Dim d3 As Date
            d1 = CType(date1, Date)
            d2 = CType(date2, Date)
            If d1.CompareTo(d2) <= 0 Then
                vertical.Clear()
                ListView1.Items.Clear()     ''adds new records into listview
                For i = 0 To records.Count - 1
                    r = CType(records.Item(i), exmanager)
                    d3 = CType(r.dates, Date)
                    ' CompareTo returns 0 for equal dates, so a record dated exactly on either
                    ' bound passes, and a range whose two ends are the same day still shows that
                    ' day's trips.
                    If Not (r.mod_char = "d") And d1.CompareTo(d3) <= 0 And d2.CompareTo(d3) >= 0 Then
                        index = New verticalindex
                        index.index = i
                        vertical.Add(index)
                        temp = New ListViewItem()
                        temp.SubItems.Add(r.dates)
                        temp.SubItems.Add(Format(r.amount, "#0.00"))
                        temp.SubItems.Add(r.description)
                        temp.SubItems.Add(r.distance)
                        If (r.type = "Business") Then
                            temp.ImageIndex = 0
                        End If
                        If (r.type = "Personal") Then
                            temp.ImageIndex = 1
                        End If
                        ListView1.Items.Add(temp)
                    Else
                        '' do nothing
                    End If
                Next i
                ' The label shows the two strings as they were passed in, not the converted dates.
                Label1.Text = "From: " + date1 + " To: " + date2
                ' The total covers only the filtered rows. The sort routine that follows writes
                ' btnsum again with curCodes(dc) appended.
                btnsum.Text = "Total Amount Owed: " + Format(SumGenerate(), "#0.00")

                If (sortInd = 0) Then
                    ascend()
                ElseIf (sortInd = 1) Then
                    descend()
                ElseIf (sortInd = 2) Then
                    ascendDate()
                ElseIf (sortInd = 3) Then
                    descendDate()
                End If

                If ListView1.Items.Count = 0 Then
                    MenuItem6.Enabled = False
                    MenuItem2.Enabled = False
                    MenuItem1.Enabled = False
                    MenuItem4.Enabled = False
                    mnuedit.Enabled = False
                    mnudelete.Enabled = False
                Else
                    MenuItem6.Enabled = True
                    MenuItem2.Enabled = True
                    MenuItem1.Enabled = True
                    MenuItem4.Enabled = True
                    mnuedit.Enabled = True
                    mnudelete.Enabled = True

                End If
            Else
                MsgBox("Invalid range selected.", MsgBoxStyle.Information)
            End If
        Catch ex As ArgumentOutOfRangeException
            MsgBox(ex.ToString, MsgBoxStyle.OkOnly)
        End Try
    End Sub

    ''' <summary>
    ''' Same shape as FilterByDate but on amount, inclusive at both ends: from 10 to 20 lists 10.00,
    ''' 15.00 and 20.00 but not 20.01. The parameters are Double, so text passed by oka1_MouseUp is
    ''' converted at the call, before this body runs.
    ''' </summary>
    Public Sub FilterByAmount(ByVal from As Double, ByVal txtto As Double)
        Dim i As Integer
        Dim r As exmanager

        Dim temp As ListViewItem
        Dim index As verticalindex
        Try
            If from <= txtto Then
                vertical.Clear()
                ListView1.Items.Clear()     ''adds new records into listview
                For i = 0 To records.Count - 1
                    r = CType(records.Item(i), exmanager)
                    If Not (r.mod_char = "d") And from <= r.amount And r.amount <= txtto Then
                        index = New verticalindex
                        index.index = i
                        vertical.Add(index)
                        temp = New ListViewItem()
                        temp.SubItems.Add(r.dates)
                        temp.SubItems.Add(Format(r.amount, "#0.00"))
                        temp.SubItems.Add(r.description)
                        temp.SubItems.Add(r.distance)
                        If (r.type = "Business") Then
                            temp.ImageIndex = 0
                        End If
                        If (r.type = "Personal") Then
                            temp.ImageIndex = 1
                        End If
                        ListView1.Items.Add(temp)
                    Else
                        '' do nothing
                    End If
                Next i
                ' CStr shows whole numbers without decimals, so a range from 10 to 20 appears as
                ' "10 - 20".
                Label1.Text = "Amount between: " + CStr(from) + " - " + CStr(txtto)
                btnsum.Text = "Total Amount Owed: " + Format(SumGenerate(), "#0.00")

                If (sortInd = 0) Then
                    ascend()
                ElseIf (sortInd = 1) Then
                    descend()
                ElseIf (sortInd = 2) Then
                    ascendDate()
                ElseIf (sortInd = 3) Then
                    descendDate()
                End If

                If ListView1.Items.Count = 0 Then
                    MenuItem6.Enabled = False
                    MenuItem2.Enabled = False
                    MenuItem1.Enabled = False
                    MenuItem4.Enabled = False
                    mnuedit.Enabled = False
                    mnudelete.Enabled = False
                Else
                    MenuItem6.Enabled = True
                    MenuItem2.Enabled = True
                    MenuItem1.Enabled = True
                    MenuItem4.Enabled = True
                    mnuedit.Enabled = True
                    mnudelete.Enabled = True

                End If
            Else : MsgBox("Invalid range entered.", MsgBoxStyle.Information)
            End If
        Catch ex As ArgumentOutOfRangeException
            MsgBox(ex.ToString, MsgBoxStyle.OkOnly)
        Catch e As InvalidCastException
        End Try
    End Sub
#End Region


#Region " Bubble Sorting "
    ''' <summary>
    ''' Orders vertical by ascending amount using a selection sort: each pass finds the smallest
    ''' amount from position i onward and swaps that entry into i. Amounts 5, 2, 9 become 2, 5, 9
    ''' after one swap, and the second pass finds 5 already in place. Only vertical moves, so rows
    ''' still map to the right records. Equal amounts can change order: 5a, 5b, 2 becomes 2, 5b, 5a.
    ''' </summary>
    Public Sub ascend()    ''sorts amount in ascending order
        Try
            Dim r As exmanager
            Dim min As Double
            Dim m As Integer
            Dim ver1 As verticalindex
            Dim ver2 As verticalindex
            Dim rec As exmanager
            Dim ver3 As verticalindex
            Dim r2 As exmanager
            Dim temp As ListViewItem

            m = 0
            ' The rows are cleared here and rebuilt below from the sorted vertical.
            ListView1.Items.Clear()
            ' The last i is Count - 2, so with one entry or none the body never runs and the list
            ' is simply redrawn.
            For i As Integer = 0 To vertical.Count - 2
                r = CType(records.Item(CType(vertical.Item(i), verticalindex).index), exmanager)
                min = r.amount
                m = i
                For j As Integer = i + 1 To vertical.Count - 1
                    ver2 = CType(vertical.Item(j), verticalindex)
                    rec = CType(records.Item(ver2.index), exmanager)
                    ' The strict ">" keeps the first of several equal minimums that it finds.
                    If min > rec.amount Then
                        m = j
                        min = rec.amount
                    End If
                Next
                ver1 = CType(vertical.Item(i), verticalindex)
                vertical.Item(i) = vertical.Item(m)
                vertical.Item(m) = ver1
            Next i
            '' load the values in records arraylist in vertical arraylist

            For x As Integer = 0 To vertical.Count - 1
                ' Rows are rebuilt in vertical's new order, so row x maps to vertical(x) once
                ' more.
                ver3 = CType(vertical.Item(x), verticalindex)
                r2 = CType(records.Item(ver3.index), exmanager)
                temp = New ListViewItem()
                temp.SubItems.Add(r2.dates)
                temp.SubItems.Add(Format(r2.amount, "#0.00"))
                temp.SubItems.Add(r2.description)
                temp.SubItems.Add(r2.distance)
                If (r2.type = "Business") Then
                    temp.ImageIndex = 0
                End If
                If (r2.type = "Personal") Then
                    temp.ImageIndex = 1
                End If
                ListView1.Items.Add(temp)
            Next x

            ' Sorting does not change which rows are shown, so the figure is the same as before;
            ' only the text now ends with curCodes(dc).
            btnsum.Text = "Total Amount Owed: " + Format(SumGenerate(), "#0.00") + " " + curCodes(dc)
        Catch ex As InvalidOperationException
            MsgBox(ex.ToString, MsgBoxStyle.OkOnly)
            'nothing to sort
        End Try

    End Sub


    ''' <summary>
    ''' The mirror of ascend, using "&lt;" so each pass moves the largest remaining amount to
    ''' position i. Amounts 5, 2, 9 become 9, 2, 5 and then 9, 5, 2.
    ''' </summary>
    Public Sub descend()    ''sorts amount in descending order
        Try

            Dim r As exmanager
            Dim max As Double
            Dim m As Integer
            Dim ver1 As verticalindex
            Dim ver2 As verticalindex
            Dim rec As exmanager
            Dim ver3 As verticalindex
            Dim r2 As exmanager
            Dim temp As ListViewItem

            m = 0
            ListView1.Items.Clear()
            For i As Integer = 0 To vertical.Count - 2
                r = CType(records.Item(CType(vertical.Item(i), verticalindex).index), exmanager)
                max = r.amount
                m = i
                For j As Integer = i + 1 To vertical.Count - 1
                    ver2 = CType(vertical.Item(j), verticalindex)
                    rec = CType(records.Item(ver2.index), exmanager)
                    If max < rec.amount Then
                        m = j
                        max = rec.amount
                    End If
                Next
                ver1 = CType(vertical.Item(i), verticalindex)
                vertical.Item(i) = vertical.Item(m)
                vertical.Item(m) = ver1
            Next i
            '' load the values in records arraylist in vertical arraylist

            For x As Integer = 0 To vertical.Count - 1
                ver3 = CType(vertical.Item(x), verticalindex)
                r2 = CType(records.Item(ver3.index), exmanager)
                temp = New ListViewItem()
                temp.SubItems.Add(r2.dates)
                temp.SubItems.Add(Format(r2.amount, "#0.00"))
                temp.SubItems.Add(r2.description)
                temp.SubItems.Add(r2.distance)
                If (r2.type = "Business") Then
                    temp.ImageIndex = 0
                End If
                If (r2.type = "Personal") Then
                    temp.ImageIndex = 1
                End If
                ListView1.Items.Add(temp)
            Next x

            btnsum.Text = "Total Amount Owed: " + Format(SumGenerate(), "#0.00") + " " + curCodes(dc)
        Catch ex As InvalidOperationException
            MsgBox(ex.ToString, MsgBoxStyle.OkOnly)
            'nothing to sort
        End Try

    End Sub


    ''' <summary>
    ''' Sorts now and records sortInd 0, so later refills keep this order. The check marks of the
    ''' four sort entries are kept exclusive, here and in the other three handlers.
    ''' </summary>
    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        ascend()
        sortInd = 0 ''asc
        MenuItem7.Checked = True
        MenuItem8.Checked = False
        MenuItem39.Checked = False
        MenuItem38.Checked = False
    End Sub

    ''' <summary>
    ''' Same as MenuItem7_Click, but for descending amounts, with sortInd 1.
    ''' </summary>
    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        descend()
        sortInd = 1
        MenuItem8.Checked = True
        MenuItem7.Checked = False
        MenuItem39.Checked = False
        MenuItem38.Checked = False
    End Sub

#End Region

#Region " Functions "


    ''' <summary>
    ''' Adds the amounts of the records that vertical points at, so the total follows the current
    ''' filter. Rows for 10.00 and 2.50 give 12.5, which the callers show as "12.50"; with vertical
    ''' empty the result is 0.
    ''' </summary>
    Public Function SumGenerate() As Double
        Dim i As Integer
        Dim r As exmanager
        Dim ver2 As verticalindex
        Dim SumTemp As Double

        SumTemp = 0.0
        For i = 0 To vertical.Count - 1
            ver2 = CType(vertical.Item(i), verticalindex)
            r = CType(records.Item(ver2.index), exmanager)
            ' The test also skips any "d" record that vertical holds; the filter routines in this
            ' form never add one.
            If Not (r.mod_char = "d") Then
                SumTemp = SumTemp + r.amount
            End If

        Next
        Return (SumTemp)
    End Function

#End Region

#Region " Pull Down Menu "
    ''' <summary>
    ''' Opens ContextMenu2 at offset (2, 14) from the picture box. While a filter panel is open, a
    ''' tap here does nothing.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        If Panel1.Visible Or Panel2.Visible Then

        Else
            ContextMenu2.Show(PictureBox1, New Point(2, 14))
        End If

    End Sub

    ''' <summary>
    ''' ok1 and ok2 occupy the same spot; swapping their visibility between press and release draws
    ''' the pressed state.
    ''' </summary>
    Private Sub ok1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ok1.MouseDown
        ok1.Visible = False
        ok2.Visible = True
    End Sub

    ''' <summary>
    ''' On release, Panel1 is hidden, the menus that MenuItem12_Click disabled are turned back on,
    ''' and the date range is taken from the text of the two pickers.
    ''' </summary>
    Private Sub ok1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ok1.MouseUp
        ok1.Visible = True
        ok2.Visible = False
        Panel1.Visible = False
        mnufile.Enabled = True
        mnutools.Enabled = True
        FilterByDate(dtpfrom.Text, dtpto.Text)
    End Sub

    Private Sub cancel1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cancel1.MouseDown
        cancel1.Visible = False
        cancel2.Visible = True
    End Sub

    ''' <summary>
    ''' Closes Panel1 and restores the menus without changing the list.
    ''' </summary>
    Private Sub cancel1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cancel1.MouseUp
        cancel1.Visible = True
        cancel2.Visible = False
        Panel1.Visible = False
        mnufile.Enabled = True
        mnutools.Enabled = True
    End Sub

    ''' <summary>
    ''' Opens the date panel with mnufile and mnutools disabled, so the records cannot be changed
    ''' from them while the panel is open.
    ''' </summary>
    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        mnufile.Enabled = False
        mnutools.Enabled = False
        Panel1.Visible = True
    End Sub

    ''' <summary>
    ''' Opens the amount panel with empty boxes. Turning InputPanel1 on raises
    ''' InputPanel1_EnabledChanged, which may lift Panel2 above the keyboard.
    ''' </summary>
    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        mnufile.Enabled = False
        mnutools.Enabled = False
        Panel2.Visible = True
        InputPanel1.Enabled = True
        txtfrom.Text = ""
        txtto.Text = ""
        txtfrom.Focus()
    End Sub

    ''' <summary>
    ''' Clears any filter but keeps the current sort, since showAll reapplies sortInd.
    ''' </summary>
    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        Label1.Text = "Showing: All"
        showAll()
    End Sub

    Private Sub oka1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles oka1.MouseDown
        oka1.Visible = False
        oka2.Visible = True
    End Sub

    ''' <summary>
    ''' Both boxes must hold text. Text such as "1.2.3" passes the key filter but fails to convert
    ''' to Double at the FilterByAmount call; that InvalidCastException is caught here, and the
    ''' panel stays open. When from is larger than to, FilterByAmount shows its own message without
    ''' throwing, so the panel closes.
    ''' </summary>
    Private Sub oka1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles oka1.MouseUp
        oka1.Visible = True
        oka2.Visible = False
        If txtfrom.Text.Length = 0 Or txtto.Text.Length = 0 Then
            MsgBox("Please enter an Amount range.", MsgBoxStyle.Exclamation)
        Else
            Try
                FilterByAmount(txtfrom.Text, txtto.text)
                Panel2.Visible = False
                InputPanel1.Enabled = False
                mnufile.Enabled = True
                mnutools.Enabled = True
            Catch ex As InvalidCastException
                MsgBox("Please enter proper values for Amount range.", MsgBoxStyle.Critical)

            End Try
        End If

    End Sub

    Private Sub cancela1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cancela1.MouseDown
        cancela1.Visible = False
        cancela2.Visible = True
    End Sub

    ''' <summary>
    ''' Turns the keyboard off before hiding Panel2, so the change handler puts Panel2 back at
    ''' Panel2TopI.
    ''' </summary>
    Private Sub cancela1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cancela1.MouseUp
        cancela1.Visible = True
        cancela2.Visible = False
        InputPanel1.Enabled = False
        Panel2.Visible = False
        mnufile.Enabled = True
        mnutools.Enabled = True
    End Sub

    ''' <summary>
    ''' Does the same as MenuItem4_Click.
    ''' </summary>
    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        If ListView1.SelectedIndices.Count > 0 Then
            Dim frm As New Viewdetail
            frm.frmobject = Me
            frm.ShowDialog()
        Else
            MsgBox("Please select a record.", MsgBoxStyle.Exclamation)
        End If
    End Sub

#End Region

#Region " Sorting By Date "

    ''' <summary>
    ''' Same as MenuItem7_Click, but for ascending dates, with sortInd 2.
    ''' </summary>
    Private Sub MenuItem38_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem38.Click
        ascendDate()
        sortInd = 2
        MenuItem38.Checked = True
        MenuItem39.Checked = False
        MenuItem7.Checked = False
        MenuItem8.Checked = False
    End Sub

    ''' <summary>
    ''' The same selection sort as ascend, but each comparison converts both date strings to Date
    ''' with CType, and min holds the text of the earliest date found so far.
    ''' </summary>
    Public Sub ascendDate()    ''sorts date in ascending order
        Try
            Dim r As exmanager
            Dim min As String
            Dim m As Integer
            Dim ver1 As verticalindex
            Dim ver2 As verticalindex
            Dim rec As exmanager
            Dim ver3 As verticalindex
            Dim r2 As exmanager
            Dim temp As ListViewItem

            m = 0
            ListView1.Items.Clear()
            For i As Integer = 0 To vertical.Count - 2
                r = CType(records.Item(CType(vertical.Item(i), verticalindex).index), exmanager)
                min = r.dates
                m = i
                For j As Integer = i + 1 To vertical.Count - 1
                    ver2 = CType(vertical.Item(j), verticalindex)

                    rec = CType(records.Item(ver2.index), exmanager)
                    ' Compare > 0 means the current minimum is later than rec.dates, so rec
                    ' becomes the new minimum.
                    If Date.Compare(CType(min, Date), CType(rec.dates, Date)) > 0 Then
                        m = j
                        min = rec.dates
                    End If
                Next
                ver1 = CType(vertical.Item(i), verticalindex)
                vertical.Item(i) = vertical.Item(m)
                vertical.Item(m) = ver1
            Next i
            '' load the values in records arraylist in vertical arraylist

            For x As Integer = 0 To vertical.Count - 1
                ver3 = CType(vertical.Item(x), verticalindex)
                r2 = CType(records.Item(ver3.index), exmanager)
                temp = New ListViewItem()
                temp.SubItems.Add(r2.dates)
                temp.SubItems.Add(Format(r2.amount, "#0.00"))
                temp.SubItems.Add(r2.description)
                temp.SubItems.Add(r2.distance)
                If (r2.type = "Business") Then
                    temp.ImageIndex = 0
                End If
                If (r2.type = "Personal") Then
                    temp.ImageIndex = 1
                End If
                ListView1.Items.Add(temp)
            Next x

            btnsum.Text = "Total Amount Owed: " + Format(SumGenerate(), "#0.00") + " " + curCodes(dc)
        Catch ex As InvalidOperationException
            MsgBox(ex.ToString, MsgBoxStyle.OkOnly)
            'nothing to sort
        End Try

    End Sub


    ''' <summary>
    ''' The mirror of ascendDate: each pass moves the latest remaining date to position i.
    ''' </summary>
    Public Sub descendDate()    ''sorts date in descending order
        Try

            Dim r As exmanager
            Dim max As String
            Dim m As Integer
            Dim ver1 As verticalindex
            Dim ver2 As verticalindex
            Dim rec As exmanager
            Dim ver3 As verticalindex
            Dim r2 As exmanager
            Dim temp As ListViewItem

            m = 0
            ListView1.Items.Clear()
            For i As Integer = 0 To vertical.Count - 2
                r = CType(records.Item(CType(vertical.Item(i), verticalindex).index), exmanager)
                max = r.dates
                m = i
                For j As Integer = i + 1 To vertical.Count - 1
                    ver2 = CType(vertical.Item(j), verticalindex)
                    rec = CType(records.Item(ver2.index), exmanager)
                    ' Compare < 0 means max is earlier than rec.dates, so rec's date becomes the
                    ' new maximum.
                    If Date.Compare(CType(max, Date), CType(rec.dates, Date)) < 0 Then
                        m = j
                        max = rec.dates
                    End If
                Next
                ver1 = CType(vertical.Item(i), verticalindex)
                vertical.Item(i) = vertical.Item(m)
                vertical.Item(m) = ver1
            Next i
            '' load the values in records arraylist in vertical arraylist

            For x As Integer = 0 To vertical.Count - 1
                ver3 = CType(vertical.Item(x), verticalindex)
                r2 = CType(records.Item(ver3.index), exmanager)
                temp = New ListViewItem()
                temp.SubItems.Add(r2.dates)
                temp.SubItems.Add(Format(r2.amount, "#0.00"))
                temp.SubItems.Add(r2.description)
                temp.SubItems.Add(r2.distance)
                If (r2.type = "Business") Then
                    temp.ImageIndex = 0
                End If
                If (r2.type = "Personal") Then
                    temp.ImageIndex = 1
                End If
                ListView1.Items.Add(temp)
            Next x

            btnsum.Text = "Total Amount Owed: " + Format(SumGenerate(), "#0.00") + " " + curCodes(dc)
        Catch ex As InvalidOperationException
            MsgBox(ex.ToString, MsgBoxStyle.OkOnly)
            'nothing to sort
        End Try

    End Sub

    ''' <summary>
    ''' Same as MenuItem7_Click, but for descending dates, with sortInd 3.
    ''' </summary>
    Private Sub MenuItem39_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem39.Click
        descendDate()
        sortInd = 3
        MenuItem39.Checked = True
        MenuItem38.Checked = False
        MenuItem7.Checked = False
        MenuItem8.Checked = False
    End Sub

#End Region


    ''' <summary>
    ''' pref is shown modeless and reaches this form through frmobject, so this form stays usable
    ''' while pref is open.
    ''' </summary>
    Private Sub Setting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Setting.Click
        Dim frm As New pref
        frm.frmobject = Me
        frm.Show()
    End Sub

    ''' <summary>
    ''' Shows the soft keyboard whenever the box gets focus, including when MenuItem10_Click focuses
    ''' it.
    ''' </summary>
    Private Sub txtfrom_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtfrom.GotFocus
        If InputPanel1.Enabled = True Then

        Else
            InputPanel1.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Lets through only "0" to "9" (codes 48 to 57), backspace (8) and "." (46); setting e.Handled
    ''' drops any other key. More than one "." can still be typed, which the conversion in
    ''' oka1_MouseUp then rejects.
    ''' </summary>
    Private Sub txtfrom_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtfrom.KeyPress
        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Or Asc(e.KeyChar) = 8 Or Asc(e.KeyChar) = 46 Then
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtto_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtto.GotFocus
        If InputPanel1.Enabled = True Then

        Else
            InputPanel1.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The same filter as txtfrom_KeyPress.
    ''' </summary>
    Private Sub txtto_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtto.KeyPress
        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Or Asc(e.KeyChar) = 8 Or Asc(e.KeyChar) = 46 Then
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The label is set after the call because FilterByType does not touch Label1.
    ''' </summary>
    Private Sub MenuItem47_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem47.Click
        FilterByType("Business")
        Label1.Text = "Showing: Business Trips"
    End Sub

    Private Sub MenuItem48_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem48.Click
        FilterByType("Personal")
        Label1.Text = "Showing: Personal Trips"
    End Sub

    ''' <summary>
    ''' Lists records not marked "d" whose type equals the given text exactly. Like the other
    ''' filters, it rebuilds vertical, the total and the menu states, and then reapplies the current
    ''' sort.
    ''' </summary>
    Private Sub FilterByType(ByVal type As String)  ''shows records according to their type
        Try
            Dim i As Integer
            Dim r As exmanager
            Dim index As verticalindex
            Dim temp As ListViewItem

            vertical.Clear()
            ListView1.Items.Clear()     ''adds new records into listview
            For i = 0 To records.Count - 1
                r = CType(records.Item(i), exmanager)
                If Not (r.mod_char = "d") And type = r.type Then
                    index = New verticalindex
                    index.index = i
                    vertical.Add(index)
                    temp = New ListViewItem()
                    temp.SubItems.Add(r.dates)
                    temp.SubItems.Add(Format(r.amount, "#0.00"))
                    temp.SubItems.Add(r.description)
                    temp.SubItems.Add(r.distance)
                    If (r.type = "Business") Then
                        temp.ImageIndex = 0
                    End If
                    If (r.type = "Personal") Then
                        temp.ImageIndex = 1
                    End If
                    ListView1.Items.Add(temp)
                Else
                    '' do nothing
                End If
            Next i
            btnsum.Text = "Total Amount Owed: " + Format(SumGenerate(), "#0.00")

            If (sortInd = 0) Then
                ascend()
            ElseIf (sortInd = 1) Then
                descend()
            ElseIf (sortInd = 2) Then
                ascendDate()
            ElseIf (sortInd = 3) Then
                descendDate()
            End If

            If ListView1.Items.Count = 0 Then
                MenuItem6.Enabled = False
                MenuItem2.Enabled = False
                MenuItem1.Enabled = False
                MenuItem4.Enabled = False
                mnuedit.Enabled = False
                mnudelete.Enabled = False
            Else
                MenuItem6.Enabled = True
                MenuItem2.Enabled = True
                MenuItem1.Enabled = True
                MenuItem4.Enabled = True
                mnuedit.Enabled = True
                mnudelete.Enabled = True

            End If
        Catch ex As ArgumentOutOfRangeException
            MsgBox(ex.ToString, MsgBoxStyle.OkOnly)
        End Try
    End Sub
    ''' <summary>
    ''' Opened modeless, and no frmobject is set here.
    ''' </summary>
    Private Sub MenuItem56_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem56.Click
        Dim frm As New report
        frm.Show()
    End Sub

    ''' <summary>
    ''' Opened modeless, and no frmobject is set here.
    ''' </summary>
    Private Sub MenuItem51_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem51.Click
        Dim frm As New export
        frm.Show()
    End Sub

    ''' <summary>
    ''' Opened modeless, and no frmobject is set here.
    ''' </summary>
    Private Sub MenuItem52_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem52.Click
        Dim frm As New exportxl
        frm.Show()
    End Sub

    ''' <summary>
    ''' Picks the about form by screen: the 480 and 640 sizes first, then any screen with an 800
    ''' side, then the default. view_Load tests 800 first, but no listed size falls into both
    ''' groups, so both orders give the same choice.
    ''' </summary>
    Private Sub MenuItem43_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem43.Click
        If (Screen.PrimaryScreen.Bounds.Size.Width = 480 And Screen.PrimaryScreen.Bounds.Size.Height = 640) Or _
    (Screen.PrimaryScreen.Bounds.Size.Width = 640 And Screen.PrimaryScreen.Bounds.Size.Height = 480) Or _
    (Screen.PrimaryScreen.Bounds.Size.Width = 480 And Screen.PrimaryScreen.Bounds.Size.Height = 480) Then
            Dim frm As New About_Vga
            frm.Show()
        ElseIf (Screen.PrimaryScreen.Bounds.Size.Width = 800 Or Screen.PrimaryScreen.Bounds.Size.Height = 800) Then
            Dim frm As New About_Wvga
            frm.Show()
        Else
            Dim frm As New About
            frm.Show()
        End If

    End Sub

    Private Sub MenuItem53_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem53.Click
        Dim R As Integer
        R = MessageBox.Show("All records will be deleted! Are you sure you want to delete the database?", "MileageManager", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If R = DialogResult.Yes Then
            ' Empties mmd in place; Truncate needs the file to exist. records and the list are cleared
            ' to match, so no save follows. Button2 makes No the default.
            Dim fs4 As New FileStream(fullAppPath + "/mmd", FileMode.Truncate)
            fs4.Close()
            records.Clear()
            ' With records empty, showAll clears the list, shows a total of 0.00 and disables the
            ' view, edit and delete entries.
            showAll()
        End If
    End Sub

    ''' <summary>
    ''' Same pressed-image swap as ok1_MouseDown.
    ''' </summary>
    Private Sub help1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles help1.MouseDown
        help1.Visible = False
        help2.Visible = True
    End Sub

    ''' <summary>
    ''' Help opens on release, after the image has been restored.
    ''' </summary>
    Private Sub help1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles help1.MouseUp
        help1.Visible = True
        help2.Visible = False
        clicked()
    End Sub

    ''' <summary>
    ''' Repeats the size-dependent parts of view_Load: the list height for each screen group, the
    ''' column widths, the bottom bar and the centered panels. Panel2TopI is recorded again, so the
    ''' keyboard handler returns Panel2 to the new centered position.
    ''' </summary>
    Private Sub view_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ListView1.Width = Screen.PrimaryScreen.Bounds.Size.Width
        If Screen.PrimaryScreen.Bounds.Size.Width = 240 Or Screen.PrimaryScreen.Bounds.Size.Height = 240 Or Screen.PrimaryScreen.Bounds.Size.Width = 800 Or Screen.PrimaryScreen.Bounds.Size.Height = 800 Then
            ListView1.Height = Me.ClientSize.Height - 42
        ElseIf (Screen.PrimaryScreen.Bounds.Size.Width = 480 And Screen.PrimaryScreen.Bounds.Size.Height = 640) Or _
                (Screen.PrimaryScreen.Bounds.Size.Width = 640 And Screen.PrimaryScreen.Bounds.Size.Height = 480) Or _
                (Screen.PrimaryScreen.Bounds.Size.Width = 480 And Screen.PrimaryScreen.Bounds.Size.Height = 480) Then
            ListView1.Height = Me.ClientSize.Height - 65
        ElseIf (Screen.PrimaryScreen.Bounds.Size.Width = 320 And Screen.PrimaryScreen.Bounds.Size.Height = 320) Then
            ListView1.Height = Me.ClientSize.Height - 45
        End If
        ColumnHeader1.Width = 16
        ColumnHeader2.Width = CInt((Screen.PrimaryScreen.Bounds.Size.Width - 16) * 0.2)
        ColumnHeader3.Width = CInt((Screen.PrimaryScreen.Bounds.Size.Width - 16) * 0.24)
        ColumnHeader4.Width = CInt((Screen.PrimaryScreen.Bounds.Size.Width - 16) * 0.3)
        ColumnHeader5.Width = CInt((Screen.PrimaryScreen.Bounds.Size.Width - 16) * 0.26 - 2)
        btnsum.Width = Screen.PrimaryScreen.Bounds.Size.Width
        btnsum.Top = Me.ClientSize.Height - btnsum.Height
        help1.Left = Screen.PrimaryScreen.Bounds.Size.Width - 22
        help2.Left = Screen.PrimaryScreen.Bounds.Size.Width - 22
        Label1.Width = Screen.PrimaryScreen.Bounds.Size.Width - 45
        Panel1.Left = (Screen.PrimaryScreen.Bounds.Size.Width - Panel1.Width) / 2
        Panel2.Left = (Screen.PrimaryScreen.Bounds.Size.Width - Panel2.Width) / 2
        Panel1.Top = (Screen.PrimaryScreen.WorkingArea.Size.Height - Panel1.Height) / 2
        Panel2.Top = (Screen.PrimaryScreen.WorkingArea.Size.Height - Panel2.Height) / 2
        Label9.Width = Panel1.Width
        Label2.Width = Panel1.Width
        Panel2TopI = Panel2.Top
    End Sub

#Region " Window Positioning On InputPanel Appearance/Disappearance "

    ''' <summary>
    ''' When the keyboard opens and the gap below Panel2 is no larger than the keyboard's height,
    ''' Panel2 moves up 42. Example: client height 268 with Panel2 from 94 to 198 leaves 70; with a
    ''' keyboard 80 high, 70 &lt;= 80, so Top becomes 52. Closing the keyboard restores Panel2TopI
    ''' rather than adding 42 back.
    ''' </summary>
    Private Sub InputPanel1_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles InputPanel1.EnabledChanged
        If Not InputPanel1.Enabled Then
            Panel2.Top = Panel2TopI
        ElseIf InputPanel1.Enabled Then
            If (Me.ClientSize.Height - (Panel2.Top + Panel2.Height)) <= InputPanel1.Bounds.Height Then
                Panel2.Top = Panel2.Top - 42
            End If
        End If
    End Sub

    ''' <summary>
    ''' While the keyboard is up, leaving txtfrom calls txtto.Focus(); when that succeeds the
    ''' keyboard stays up. The keyboard is turned off only when txtto cannot take the focus.
    ''' </summary>
    Private Sub txtfrom_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtfrom.LostFocus
        If Not InputPanel1.Enabled Then Return
        If txtto.Focus() Then Return
        InputPanel1.Enabled = False
    End Sub

    ''' <summary>
    ''' The mirror of txtfrom_LostFocus, handing focus back to txtfrom.
    ''' </summary>
    Private Sub txtto_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtto.LostFocus
        If Not InputPanel1.Enabled Then Return
        If txtfrom.Focus() Then Return
        InputPanel1.Enabled = False
    End Sub

#End Region

    Private Sub view_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Up Then
        End If
        If e.KeyCode = Keys.Down Then
        End If
        If e.KeyCode = Keys.Left Then
        End If
        If e.KeyCode = Keys.Right Then
        End If
        If e.KeyCode = Keys.Return Then
        End If
    End Sub

    ''' <summary>
    ''' Return on a selected row opens Viewdetail, as MenuItem4_Click does. With nothing selected it
    ''' does nothing and shows no message.
    ''' </summary>
    Private Sub ListView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyDown
        If e.KeyCode = Keys.Return Then
            If ListView1.SelectedIndices.Count > 0 Then
                Dim frm As New Viewdetail
                frm.frmobject = Me
                frm.ShowDialog()
            End If
        End If
    End Sub
End Class
