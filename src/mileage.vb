''' <summary>
''' Form for entering a new mileage entry or editing an existing one, and for storing it in the list
''' form's records when it closes. Load copies defaults from Module2 and lays the rows out by screen
''' size. It then fills the fields from the selected entry (mode "e") or from defaults (mode "n").
''' While the user types, the TextChanged handlers keep distance = finish − start and amount =
''' distance × rate. Save and Cancel set savePressed and close the form; Closing then builds a
''' view.exmanager, replaces or appends it in frm.records, raises oFin and calls frm.showAll.
''' Callers must set frmobject and modification before showing the form, because Load reads both.
''' </summary>
Public Class mileage

    ''' <summary>
    ''' Default rate, copied from Module2.dp in Load and written into cFactor for new entries.
    ''' </summary>
    Private dp As Double
    ''' <summary>
    ''' dc is the index into curCodes used for every stored entry's currency; dt is the typeCombo
    ''' index preselected for new entries. Both are copied from Module2 in Load.
    ''' </summary>
    Private dc, dt As Integer
    Private curval(20) As String
    ''' <summary>
    ''' A view is created with the form, but frmobject replaces it with the list form that receives
    ''' the entry.
    ''' </summary>
    Private frm As New view
    ''' <summary>
    ''' Id of the entry being edited, taken from trip.id in Load; Closing uses it as the list
    ''' position to replace.
    ''' </summary>
    Private editind As Integer
    Dim savePressed As Boolean
    Private index As Integer
    ''' <summary>
    ''' Backing field for modification: "e" edits the selected entry, "n" starts a new one.
    ''' </summary>
    Dim mode As String
    ''' <summary>
    ''' Native CreateProcess from Coredll.dll; the startup info is passed as a raw byte buffer and
    ''' the process info as a ProcessInfo object.
    ''' </summary>
    Public Declare Function CreateProcess Lib "Coredll.dll" (ByVal imageName As String, ByVal cmdLine As String, ByVal lpProcessAttributes As IntPtr, ByVal lpThreadAttributes As IntPtr, ByVal boolInheritHandles As Integer, ByVal dwCreationFlags As Integer, ByVal lpEnvironment As IntPtr, ByVal lpCurrentDir As IntPtr, ByVal si() As Byte, ByVal pi As ProcessInfo) As Integer
    ''' <summary>
    ''' Opens the help viewer at the "mileage" anchor of MileageManager.htm. CreateProcess's result
    ''' is discarded and nothing is assigned to the function, so callers get 0.
    ''' </summary>
    Public Function clicked() As Integer
        Dim si(128) As Byte
        Dim pi As New ProcessInfo
        CreateProcess("\Windows\PegHelp.exe", "MileageManager.htm#mileage", IntPtr.Zero, IntPtr.Zero, 0, 0, IntPtr.Zero, IntPtr.Zero, si, pi)

    End Function
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' The list form that owns the entries in records and vertical, and whose showAll() is called on close.
    ''' </summary>
    Public Property frmobject() As view
        Get
            Return frm

        End Get
        Set(ByVal Value As view)
            frm = Value
        End Set
    End Property
    Public Property selectind() As Integer
        Get
            Return index
        End Get
        Set(ByVal Value As Integer)
            index = Value
        End Set
    End Property
    ''' <summary>
    ''' Closing runs for every close, including the Me.Close() calls in Save and Cancel, so the
    ''' entry is stored here rather than in the menu handlers.
    ''' </summary>
    Private Sub mileage_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try
            ' Hides the soft keyboard before the form goes; the empty catch ignores any failure to
            ' do so.
            InputPanel2.Enabled = False
        Catch ex As Exception
        End Try
        ' savePressed is set True in Load, and only Cancel sets it False, so any close other than
        ' Cancel stores the entry once its figures are numbers.
        If savePressed = False Then

        Else
            ' A figure that is not a number keeps the form open, so the entry is not lost.
            Try
                ' The sum is only a parse check and its value is never read. The KeyPress filters
                ' let several decimal points through, so text like "1.2.3" reaches this point;
                ' CDbl throws, and the form stays open. oStart and oFinish are not checked here.
                Dim figures As Double = CDbl(txtamount.Text) + CDbl(cFactor.Text) + CDbl(txtdistance.Text)
            Catch e2 As InvalidCastException
                MsgBox("Please enter valid numbers for distance, rate and amount.", MsgBoxStyle.Exclamation)
                e.Cancel = True
                Exit Sub
            End Try
            ' After the parse check, an InvalidCastException in this block is swallowed; nothing
            ' more is stored, and showAll still runs below.
            Try
                ' Edit mode replaces the entry in place: RemoveAt then Insert at editind keeps its
                ' position in frm.records. This relies on the stored id still matching the entry's
                ' index in the list.
                If modification = "e" Then
                    Dim tr As New view.exmanager
                    tr.amount = CDbl(txtamount.Text)
                    ' The date is stored as the picker's display text, and Load parses it back
                    ' with CDate when editing.
                    tr.dates = DateTimePicker1.Text
                    tr.description = txtdesc.Text
                    tr.oStart = oStart.Text
                    tr.id = editind
                    tr.oFinish = oFinish.Text
                    ' CChar keeps only the first character of the mode, so an edited entry is
                    ' marked 'e'.
                    tr.mod_char = CChar(modification)
                    tr.type = typeCombo.Text
                    tr.rate = CDbl(cFactor.Text)
                    tr.distance = CDbl(txtdistance.Text)
                    ' The currency comes from curCodes at the default index dc, in both branches,
                    ' so an edited entry takes the current default, not a value read from the
                    ' entry.
                    tr.cur = curCodes(dc)
                    frm.records.RemoveAt(editind)
                    frm.records.Insert(editind, tr)
                Else

                    Dim tr As New view.exmanager
                    tr.amount = CDbl(txtamount.Text)
                    tr.dates = DateTimePicker1.Text
                    tr.description = txtdesc.Text
                    tr.oStart = oStart.Text
                    tr.oFinish = oFinish.Text
                    tr.type = typeCombo.Text
                    tr.rate = CDbl(cFactor.Text)
                    tr.distance = CDbl(txtdistance.Text)
                    tr.cur = curCodes(dc)
                    ' A new entry's id is the list count before Add, so the id equals its index in
                    ' frm.records. The edit path above depends on that match.
                    tr.id = frm.records.Count
                    ' A new entry is marked with the first character of the mode, 'n' when opened
                    ' in new mode.
                    tr.mod_char = CChar(modification)
                    frm.records.Add(tr)
                End If
                ' oFin keeps the highest finish reading stored so far, and Load copies it into
                ' oStart for the next new entry. Example: oFin 1200 and a saved finish of 1250
                ' give a next start of 1250; a saved finish of 1100 leaves oFin at 1200. An empty
                ' oFinish throws here after the entry was already stored, and the catch leaves
                ' oFin unchanged.
                If oFin < CDbl(oFinish.Text) Then
                    oFin = CDbl(oFinish.Text)
                End If


            Catch e1 As InvalidCastException

            End Try
        End If
        ' Reached on every close unless the parse check above cancelled it, so the list is
        ' refreshed after a save and after a cancel.
        frm.showAll()
    End Sub

    Private Sub mileage_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ind, rowHeight, vspace As Integer
        ind = 2
        vspace = 3
        ' The defaults are read once per Load, so later changes to Module2 do not reach an open
        ' form.
        dc = Module2.dc


        dp = Module2.dp
        dt = Module2.dt


        ' The tab control fills the client height; InputPanel2_EnabledChanged shrinks it while the
        ' soft keyboard is up.
        TabControl1.Height = Me.ClientSize.Height
        TabControl1.Width = Screen.PrimaryScreen.Bounds.Size.Width

        ' Only the exact sizes 480x640, 640x480 and 480x480 count as VGA and get 35-pixel rows.
        ' 320x320 gets 22-pixel rows, and every other size falls to the 20-pixel default.
        If (Screen.PrimaryScreen.Bounds.Size.Width = 480 And Screen.PrimaryScreen.Bounds.Size.Height() = 640) Or (Screen.PrimaryScreen.Bounds.Size.Width = 640 And Screen.PrimaryScreen.Bounds.Size.Height() = 480) Or (Screen.PrimaryScreen.Bounds.Size.Width = 480 And Screen.PrimaryScreen.Bounds.Size.Height() = 480) Then
            'Form is being displayed on a VGA Device           
            rowHeight = 35
            ' help1 and help2 sit at the same spot, so swapping their Visible flags in the mouse
            ' handlers looks like one button being pressed.
            help1.Left = (Screen.PrimaryScreen.Bounds.Size.Width - 50)
            help2.Left = (Screen.PrimaryScreen.Bounds.Size.Width - 50)
            ' On a 480-wide screen each input starts at 208 and is 480 − 237 = 243 wide, ending at
            ' 451. The 205-wide labels end just before the inputs begin.
            typeCombo.Width = (Screen.PrimaryScreen.Bounds.Size.Width - (237))
            DateTimePicker1.Width = (Screen.PrimaryScreen.Bounds.Size.Width - (237))
            txtdesc.Width = (Screen.PrimaryScreen.Bounds.Size.Width - (237))
            oStart.Width = (Screen.PrimaryScreen.Bounds.Size.Width - (237))
            oFinish.Width = (Screen.PrimaryScreen.Bounds.Size.Width - (237))
            txtdistance.Width = (Screen.PrimaryScreen.Bounds.Size.Width - (237))
            cFactor.Width = (Screen.PrimaryScreen.Bounds.Size.Width - (237))
            txtamount.Width = (Screen.PrimaryScreen.Bounds.Size.Width - (237))

            typeCombo.Left = 208
            DateTimePicker1.Left = 208
            txtdesc.Left = 208
            oStart.Left = 208
            oFinish.Left = 208
            txtdistance.Left = 208
            cFactor.Left = 208
            txtamount.Left = 208


            Label7.Width = 205
            Label1.Width = 205
            Label2.Width = 205
            Label8.Width = 205
            Label4.Width = 205
            Label5.Width = 205
            Label9.Width = 205
            Label3.Width = 205


        ElseIf Screen.PrimaryScreen.Bounds.Size.Width = 320 And Screen.PrimaryScreen.Bounds.Size.Height() = 320 Then

            'Form is being displayed on a QVGA Device
            rowHeight = 22
            help1.Left = (Screen.PrimaryScreen.Bounds.Size.Width - 36)
            help2.Left = (Screen.PrimaryScreen.Bounds.Size.Width - 36)
            ' Only widths change here; the inputs keep their designer Left and the labels their
            ' designer width.
            typeCombo.Width = (Screen.PrimaryScreen.Bounds.Size.Width - (123))
            DateTimePicker1.Width = (Screen.PrimaryScreen.Bounds.Size.Width - (123))
            txtdesc.Width = (Screen.PrimaryScreen.Bounds.Size.Width - (123))
            oStart.Width = (Screen.PrimaryScreen.Bounds.Size.Width - (123))
            oFinish.Width = (Screen.PrimaryScreen.Bounds.Size.Width - (123))
            txtdistance.Width = (Screen.PrimaryScreen.Bounds.Size.Width - (123))
            cFactor.Width = (Screen.PrimaryScreen.Bounds.Size.Width - (123))
            txtamount.Width = (Screen.PrimaryScreen.Bounds.Size.Width - (123))

            

        Else
            rowHeight = 20
            help1.Left = (Screen.PrimaryScreen.Bounds.Size.Width - 36)
            help2.Left = (Screen.PrimaryScreen.Bounds.Size.Width - 36)
            typeCombo.Width = (Screen.PrimaryScreen.Bounds.Size.Width - (123))
            DateTimePicker1.Width = (Screen.PrimaryScreen.Bounds.Size.Width - (123))
            txtdesc.Width = (Screen.PrimaryScreen.Bounds.Size.Width - (123))
            oStart.Width = (Screen.PrimaryScreen.Bounds.Size.Width - (123))
            oFinish.Width = (Screen.PrimaryScreen.Bounds.Size.Width - (123))
            txtdistance.Width = (Screen.PrimaryScreen.Bounds.Size.Width - (123))
            cFactor.Width = (Screen.PrimaryScreen.Bounds.Size.Width - (123))
            txtamount.Width = (Screen.PrimaryScreen.Bounds.Size.Width - (123))

          
        End If

        ' Label6 is the header row above the input rows and spans the screen less 40 pixels.
        Label6.Width = (Screen.PrimaryScreen.Bounds.Size.Width - 40)
        Label6.Height = rowHeight
        typeCombo.Height = rowHeight
        DateTimePicker1.Height = rowHeight
        txtdesc.Height = rowHeight
        oStart.Height = rowHeight
        oFinish.Height = rowHeight
        txtdistance.Height = rowHeight
        cFactor.Height = rowHeight
        txtamount.Height = rowHeight
        Label7.Height = rowHeight
        Label1.Height = rowHeight
        Label2.Height = rowHeight
        Label8.Height = rowHeight
        Label4.Height = rowHeight
        Label5.Height = rowHeight
        Label9.Height = rowHeight
        Label3.Height = rowHeight


        ' Rows step by rowHeight + vspace. That is 38 on VGA (tops 2, 40, 78, ...) and 23 in the
        ' default branch (2, 25, 48, ... up to 186 for the amount row).
        Label6.Top = ind
        ind = ind + rowHeight + vspace

        typeCombo.Top = ind
        Label7.Top = ind
        
        ind = ind + rowHeight + vspace

        DateTimePicker1.Top = ind
        Label1.Top = ind
        
        ind = ind + rowHeight + vspace

        txtdesc.Top = ind
        Label2.Top = ind
        
        ind = ind + rowHeight + vspace

        oStart.Top = ind
        Label8.Top = ind
        
        ind = ind + rowHeight + vspace

        oFinish.Top = ind
        Label4.Top = ind
        
        ind = ind + rowHeight + vspace

        txtdistance.Top = ind
        Label5.Top = ind
        
        ind = ind + rowHeight + vspace

        cFactor.Top = ind
        Label9.Top = ind
        
        ind = ind + rowHeight + vspace

        txtamount.Top = ind
        Label3.Top = ind
        
        savePressed = True
        If modification = "e" Then
            Dim trip As view.exmanager
            Dim vind As view.verticalindex
            ' Editing needs a selected ListView row. frm.vertical maps that row to the entry's
            ' index in frm.records, so the row and list positions can differ.
            vind = CType(frm.vertical.Item(frm.ListView1.SelectedIndices(0)), view.verticalindex)
            trip = CType(frm.records.Item(vind.index), view.exmanager)
            ' The amount is shown with two decimals and the rate with three, e.g. a rate of 0.45
            ' shows as "0.450".
            txtamount.Text = Format(trip.amount, "#0.00")
            DateTimePicker1.Value = CDate(trip.dates)
            txtdesc.Text = trip.description
            ' Each of these assignments fires a TextChanged handler. txtdistance is set last, so
            ' when the values parse, txtamount ends as the stored distance × stored rate to two
            ' decimals, replacing the stored amount set above.
            oFinish.Text = trip.oFinish
            oStart.Text = trip.oStart
            ' Closing uses this id as the list position, which is why the id must equal the
            ' entry's index in frm.records.
            editind = trip.id

            typeCombo.Text = trip.type
            cFactor.Text = Format(trip.rate, "#0.000")
            ' The Double converts to text with no format, so a distance of 50 shows as "50".
            txtdistance.Text = trip.distance
        ElseIf modification = "n" Then
            ' The next new entry starts where the highest stored finish reading left off. oFin
            ' converts to text unformatted, and setting txtdistance to "0" fires its handler,
            ' making the amount "0.00" when the rate parses.
            oStart.Text = ""
            typeCombo.SelectedIndex = Me.dt
            cFactor.Text = CStr(Me.dp)
            oStart.Text = oFin
            txtdistance.Text = "0"

        End If
    End Sub
    ''' <summary>
    ''' Any value other than "e" or "n" leaves the fields as designed, and Closing then appends a
    ''' new entry.
    ''' </summary>
    Property modification() As String
        Get
            Return mode
        End Get
        Set(ByVal Value As String)
            mode = Value
        End Set
    End Property

    Private Sub txtamount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtamount.KeyPress
        ' Codes 48–57 are the digits, 8 is backspace and 46 is '.'; pasted or repeated points are
        ' not caught here, which is why Closing parses again.
        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Or Asc(e.KeyChar) = 8 Or Asc(e.KeyChar) = 46 Then
            'If one of 0 - 9, backspace or a decimal point is entered allow the action
        Else
            e.Handled = True ' If any other key is entered disallow the action
        End If
              

    End Sub

    ''' <summary>
    ''' Showing the soft keyboard fires InputPanel2_EnabledChanged, which shrinks the tab control to
    ''' stay above it.
    ''' </summary>
    Private Sub cFactor_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cFactor.GotFocus
        If InputPanel2.Enabled = True Then

        Else
            InputPanel2.Enabled = True
        End If
    End Sub

    Private Sub cFactor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cFactor.KeyPress
        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Or Asc(e.KeyChar) = 8 Or Asc(e.KeyChar) = 46 Then
        Else
            e.Handled = True ' If any other key is entered disallow the action
        End If
    End Sub

    Private Sub oFinish_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles oFinish.KeyPress
        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Or Asc(e.KeyChar) = 8 Or Asc(e.KeyChar) = 46 Then
        Else
            e.Handled = True ' If any other key is entered disallow the action
        End If
    End Sub

    ''' <summary>
    ''' distance = finish − start, then amount = distance × rate, both to two decimals. Example:
    ''' start 1200, finish 1250.5, rate 0.40 gives "50.50" and "20.20". The guard checks cFactor,
    ''' not oStart, so an empty or bad start makes CDbl throw, and the catch keeps the old values.
    ''' Partial finish readings give negative distances until fully typed.
    ''' </summary>
    Private Sub oFinish_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles oFinish.TextChanged
        Try
            If oFinish.Text.Length > 0 And cFactor.Text.Length > 0 Then
                ' Setting txtdistance also fires txtdistance_TextChanged, which computes the same
                ' amount before the next line does.
                txtdistance.Text = Format(CDbl(oFinish.Text) - CDbl(oStart.Text), "#0.00")
                txtamount.Text = Format(CDbl(txtdistance.Text) * CDbl(cFactor.Text), "#0.00")
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' A rate change recomputes only the amount; the distance stays as typed or derived.
    ''' </summary>
    Private Sub cFactor_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cFactor.TextChanged
        Try
            If txtdistance.Text.Length > 0 And cFactor.Text.Length > 0 Then
                txtamount.Text = Format(CDbl(txtdistance.Text) * CDbl(cFactor.Text), "#0.00")
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' While the help button is held, the pressed image help2 shows in its place.
    ''' </summary>
    Private Sub help1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles help1.MouseDown
        help1.Visible = False
        help2.Visible = True
    End Sub

    ''' <summary>
    ''' On release the normal image returns and the help viewer opens.
    ''' </summary>
    Private Sub help1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles help1.MouseUp
        help1.Visible = True
        help2.Visible = False
        clicked()
    End Sub

    ''' <summary>
    ''' Mirrors oFinish_TextChanged, so changing either reading recomputes distance and amount.
    ''' </summary>
    Private Sub oStart_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles oStart.TextChanged
        Try
            If oFinish.Text.Length > 0 And cFactor.Text.Length > 0 Then
                txtdistance.Text = Format(CDbl(oFinish.Text) - CDbl(oStart.Text), "#0.00")
                txtamount.Text = Format(CDbl(txtdistance.Text) * CDbl(cFactor.Text), "#0.00")
            End If
        Catch

        End Try
    End Sub

    Private Sub txtdistance_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdistance.GotFocus
        If InputPanel2.Enabled = True Then

        Else
            InputPanel2.Enabled = True
        End If
    End Sub

    Private Sub txtdistance_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdistance.KeyPress
        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Or Asc(e.KeyChar) = 8 Or Asc(e.KeyChar) = 46 Then
        Else
            e.Handled = True ' If any other key is entered disallow the action
        End If
    End Sub

    ''' <summary>
    ''' A distance typed directly, not derived from the readings, also updates the amount; a bad
    ''' value is ignored by the catch.
    ''' </summary>
    Private Sub txtdistance_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdistance.TextChanged
        Try
            If txtdistance.Text.Length > 0 And cFactor.Text.Length > 0 Then
                txtamount.Text = Format(CDbl(txtdistance.Text) * CDbl(cFactor.Text), "#0.00")
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' savePressed must be cleared before Close, because Closing reads it to decide whether to
    ''' store.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem2.Click

        ' Cancel
        savePressed = False
        frm.showAll()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Empty fields are filled with zeros so the parse check in Closing accepts them; e.g. an empty
    ''' rate becomes "0" and then an amount of "0.00". Each fill fires its TextChanged handler.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem1.Click

        'Save
        If txtdistance.Text.Length = 0 Then
            txtdistance.Text = "0"
        End If
        If cFactor.Text.Length = 0 Then
            cFactor.Text = "0"
        End If
        If txtamount.Text.Length = 0 Then
            txtamount.Text = "0.0"
        End If
        savePressed = True
        ' frm.showAll() runs here and again in Closing, so it runs twice on Save or Cancel.
        frm.showAll()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Repeats Load's layout so a rotation, e.g. from 480x640 to 640x480, reflows the rows. Any
    ''' layout change made in Load must be made here too.
    ''' </summary>
    Private Sub mileage_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        TabControl1.Height = Me.ClientSize.Height
        TabControl1.Width = Screen.PrimaryScreen.Bounds.Size.Width

        Dim ind, rowHeight, vspace As Integer
        ind = 2
        vspace = 3
        If (Screen.PrimaryScreen.Bounds.Size.Width = 480 And Screen.PrimaryScreen.Bounds.Size.Height() = 640) Or (Screen.PrimaryScreen.Bounds.Size.Width = 640 And Screen.PrimaryScreen.Bounds.Size.Height() = 480) Or (Screen.PrimaryScreen.Bounds.Size.Width = 480 And Screen.PrimaryScreen.Bounds.Size.Height() = 480) Then
            'Form is being displayed on a VGA Device           
            rowHeight = 35
            help1.Left = (Screen.PrimaryScreen.Bounds.Size.Width - 50)
            help2.Left = (Screen.PrimaryScreen.Bounds.Size.Width - 50)
            typeCombo.Width = (Screen.PrimaryScreen.Bounds.Size.Width - (237))
            DateTimePicker1.Width = (Screen.PrimaryScreen.Bounds.Size.Width - (237))
            txtdesc.Width = (Screen.PrimaryScreen.Bounds.Size.Width - (237))
            oStart.Width = (Screen.PrimaryScreen.Bounds.Size.Width - (237))
            oFinish.Width = (Screen.PrimaryScreen.Bounds.Size.Width - (237))
            txtdistance.Width = (Screen.PrimaryScreen.Bounds.Size.Width - (237))
            cFactor.Width = (Screen.PrimaryScreen.Bounds.Size.Width - (237))
            txtamount.Width = (Screen.PrimaryScreen.Bounds.Size.Width - (237))

            typeCombo.Left = 208
            DateTimePicker1.Left = 208
            txtdesc.Left = 208
            oStart.Left = 208
            oFinish.Left = 208
            txtdistance.Left = 208
            cFactor.Left = 208
            txtamount.Left = 208


            Label7.Width = 205
            Label1.Width = 205
            Label2.Width = 205
            Label8.Width = 205
            Label4.Width = 205
            Label5.Width = 205
            Label9.Width = 205
            Label3.Width = 205


        ElseIf Screen.PrimaryScreen.Bounds.Size.Width = 320 And Screen.PrimaryScreen.Bounds.Size.Height() = 320 Then

            'Form is being displayed on a QVGA Device
            rowHeight = 22
            help1.Left = (Screen.PrimaryScreen.Bounds.Size.Width - 36)
            help2.Left = (Screen.PrimaryScreen.Bounds.Size.Width - 36)
            typeCombo.Width = (Screen.PrimaryScreen.Bounds.Size.Width - (123))
            DateTimePicker1.Width = (Screen.PrimaryScreen.Bounds.Size.Width - (123))
            txtdesc.Width = (Screen.PrimaryScreen.Bounds.Size.Width - (123))
            oStart.Width = (Screen.PrimaryScreen.Bounds.Size.Width - (123))
            oFinish.Width = (Screen.PrimaryScreen.Bounds.Size.Width - (123))
            txtdistance.Width = (Screen.PrimaryScreen.Bounds.Size.Width - (123))
            cFactor.Width = (Screen.PrimaryScreen.Bounds.Size.Width - (123))
            txtamount.Width = (Screen.PrimaryScreen.Bounds.Size.Width - (123))


        Else
            rowHeight = 20
            help1.Left = (Screen.PrimaryScreen.Bounds.Size.Width - 36)
            help2.Left = (Screen.PrimaryScreen.Bounds.Size.Width - 36)
            typeCombo.Width = (Screen.PrimaryScreen.Bounds.Size.Width - (123))
            DateTimePicker1.Width = (Screen.PrimaryScreen.Bounds.Size.Width - (123))
            txtdesc.Width = (Screen.PrimaryScreen.Bounds.Size.Width - (123))
            oStart.Width = (Screen.PrimaryScreen.Bounds.Size.Width - (123))
            oFinish.Width = (Screen.PrimaryScreen.Bounds.Size.Width - (123))
            txtdistance.Width = (Screen.PrimaryScreen.Bounds.Size.Width - (123))
            cFactor.Width = (Screen.PrimaryScreen.Bounds.Size.Width - (123))
            txtamount.Width = (Screen.PrimaryScreen.Bounds.Size.Width - (123))


        End If
        Label6.Width = (Screen.PrimaryScreen.Bounds.Size.Width - 40)
        Label6.Height = rowHeight
        typeCombo.Height = rowHeight
        DateTimePicker1.Height = rowHeight
        txtdesc.Height = rowHeight
        oStart.Height = rowHeight
        oFinish.Height = rowHeight
        txtdistance.Height = rowHeight
        cFactor.Height = rowHeight
        txtamount.Height = rowHeight

        Label7.Height = rowHeight
        Label1.Height = rowHeight
        Label2.Height = rowHeight
        Label8.Height = rowHeight
        Label4.Height = rowHeight
        Label5.Height = rowHeight
        Label9.Height = rowHeight
        Label3.Height = rowHeight

        
        Label6.Top = ind
        ind = ind + rowHeight + vspace

        typeCombo.Top = ind
        Label7.Top = ind

        ind = ind + rowHeight + vspace

        DateTimePicker1.Top = ind
        Label1.Top = ind

        ind = ind + rowHeight + vspace

        txtdesc.Top = ind
        Label2.Top = ind

        ind = ind + rowHeight + vspace

        oStart.Top = ind
        Label8.Top = ind

        ind = ind + rowHeight + vspace

        oFinish.Top = ind
        Label4.Top = ind

        ind = ind + rowHeight + vspace

        txtdistance.Top = ind
        Label5.Top = ind

        ind = ind + rowHeight + vspace

        cFactor.Top = ind
        Label9.Top = ind

        ind = ind + rowHeight + vspace

        txtamount.Top = ind
        Label3.Top = ind
    End Sub

    ''' <summary>
    ''' Keeps the fields above the soft keyboard by subtracting the panel's height while it is
    ''' shown; layout errors are ignored.
    ''' </summary>
    Private Sub InputPanel2_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles InputPanel2.EnabledChanged
        Try
            If InputPanel2.Enabled = True Then
                TabControl1.Height = Me.ClientSize.Height - InputPanel2.Bounds.Height
            Else
                TabControl1.Height = Me.ClientSize.Height
            End If
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Every text field shows the soft keyboard on focus, and typeCombo and DateTimePicker1 hide
    ''' it.
    ''' </summary>
    Private Sub txtamount_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtamount.GotFocus
        If InputPanel2.Enabled = True Then

        Else
            InputPanel2.Enabled = True
        End If
    End Sub

    Private Sub txtdesc_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdesc.GotFocus
        If InputPanel2.Enabled = True Then

        Else
            Try
                InputPanel2.Enabled = True
            Catch ex As Exception

            End Try

        End If
    End Sub

    Private Sub oStart_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles oStart.GotFocus
        If InputPanel2.Enabled = True Then

        Else
            InputPanel2.Enabled = True
        End If
    End Sub

    Private Sub oFinish_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles oFinish.GotFocus
        If InputPanel2.Enabled = True Then

        Else
            InputPanel2.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The combo and date picker take their input without typing, so the keyboard is hidden and the
    ''' full height is given back.
    ''' </summary>
    Private Sub typeCombo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles typeCombo.GotFocus
        If InputPanel2.Enabled = False Then

        Else
            InputPanel2.Enabled = False
        End If
    End Sub

    Private Sub DateTimePicker1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker1.GotFocus
        If InputPanel2.Enabled = False Then

        Else
            InputPanel2.Enabled = False
        End If
    End Sub
End Class
