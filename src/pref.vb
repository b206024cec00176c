' A preferences form: three list choices plus a rate and an odometer reading are kept in Module2
' and saved as one comma-separated line in the file mmp, next to the executable. On Load, the form
' lays out its controls for the screen size, creates mmp with all-zero values if it is missing,
' and fills the controls from Module2 when the file exists. Closing saves only while savePressed
' is True. Load sets it True, MenuItem2 clears it, and MenuItem1 validates both numbers before
' setting it and closing. After a save, the shared view in frm is refreshed through showAll.
Imports System.IO.File
Imports System.Runtime.InteropServices
Imports System.Reflection.Assembly
Imports System.IO.Path
Imports System.IO.FileAccess

Public Class pref

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Win32-style CreateProcess imported from the Windows CE core library. The unused attribute,
    ''' environment and directory arguments are passed as IntPtr.Zero, and the startup info is a
    ''' plain byte buffer.
    ''' </summary>
    Declare Function CreateProcess Lib "Coredll.dll" (ByVal imageName As String, _
   ByVal cmdLine As String, ByVal lpProcessAttributes As IntPtr, _
   ByVal lpThreadAttributes As IntPtr, ByVal boolInheritHandles As Integer, _
   ByVal dwCreationFlags As Integer, ByVal lpEnvironment As IntPtr, _
   ByVal lpCurrentDir As IntPtr, ByVal si() As Byte, ByVal pi As ProcessInfo) As Integer


    ''' <summary>
    ''' Local copies of the five settings. Load sets them to zero and then copies them from Module2
    ''' only when mmp exists, so they always hold what the controls are seeded with.
    ''' </summary>
    Private dc As Integer
    Private dp As Double
    Private dr As Integer
    Private dt As Integer
    Private oFin As Double
    ''' <summary>
    ''' Location gives the assembly's file path; the settings file "mmp" lives in its directory.
    ''' </summary>
    Private fullAppName As String = GetExecutingAssembly().Location
    ''' <summary>
    ''' Directory part of the assembly location; every read and write of mmp builds its path from
    ''' it.
    ''' </summary>
    Private fullAppPath As String = GetDirectoryName(fullAppName)
    ''' <summary>
    ''' Decides whether Closing writes the settings. Load sets it True, so any close that does not
    ''' go through MenuItem2 saves.
    ''' </summary>
    Dim savePressed As Boolean
    ''' <summary>
    ''' Unless frmobject replaces it, showAll() goes to a view created just for this form.
    ''' </summary>
    Dim frm As New view

    ''' <summary>
    ''' Starts the help viewer at the preferences topic. The result of CreateProcess is ignored, and
    ''' the function returns its default of 0.
    ''' </summary>
    Function clicked() As Integer

        ' Dim si(128) allocates 129 bytes (indices 0 to 128), handed to CreateProcess as the
        ' startup-info buffer.
        Dim si(128) As Byte
        Dim pi As New ProcessInfo

        ' The second argument is the command line: a help file name with an anchor that picks the
        ' preferences section.
        CreateProcess("\Windows\PegHelp.exe", "MileageManager.htm#preferences", IntPtr.Zero, _
       IntPtr.Zero, 0, 0, IntPtr.Zero, IntPtr.Zero, si, pi)


    End Function

    ''' <summary>
    ''' Lets the caller hand in the view to refresh. It must be set before a save or MenuItem click,
    ''' or showAll goes to the form's own private view.
    ''' </summary>
    Public Property frmobject() As view
        Get
            Return frm
        End Get
        Set(ByVal Value As view)
            frm = Value
        End Set
    End Property

    ''' <summary>
    ''' Runs on every close. Only saved closes copy the controls into Module2, rewrite mmp and
    ''' refresh the view.
    ''' </summary>
    Private Sub pref_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        Try
            ' Any exception from hiding the input panel is swallowed, so it cannot block the save
            ' below.
            InputPanel1.Enabled = False
        Catch Exc As Exception

        End Try

        ' MenuItem2 sets savePressed to False, and that close leaves Module2 and mmp untouched.
        If savePressed = False Then

        Else

            ' An empty box is turned into "0" so CDbl gets a number; the visible text changes as
            ' well.
            If rateBox.Text.Length = 0 Then
                rateBox.Text = "0"
            End If

            If readingBox.Text.Length = 0 Then
                readingBox.Text = "0"
            End If


            ' Module2.dc is assigned before the numbers are parsed. If a parse below fails, this
            ' value has already changed, but mmp is not rewritten.
            Module2.dc = ComboBox1.SelectedIndex
            Try
                ' CDbl follows the current culture, so with "." as the decimal separator "0.45"
                ' gives 0.45. A failure shows a message and returns, and e.Cancel is left as it
                ' was.
                Module2.dp = CDbl(rateBox.Text)
            Catch Exc As Exception
                MsgBox("Please enter a valid value for 'Reimbursement Rate'.", MsgBoxStyle.Exclamation)
                Exit Sub
            End Try

            ' Both list indices are stored before the odometer text is parsed. A bad reading
            ' therefore leaves dc, dp, dr and dt updated in Module2, while oFin and the file keep
            ' their old values.
            Module2.dr = ComboBox3.SelectedIndex
            Module2.dt = ComboBox4.SelectedIndex
            Try
                Module2.oFin = CDbl(readingBox.Text)
            Catch Exc As Exception
                MsgBox("Please enter a valid value for 'Current Odometer Reading'.", MsgBoxStyle.Exclamation)
                Exit Sub
            End Try

            ' FileMode.Create writes the file whole, so no tail of a longer old line is left
            ' behind.
            Dim fileStrm As New System.IO.FileStream(fullAppPath & "/mmp", System.IO.FileMode.Create, System.IO.FileAccess.Write)
            Dim streamWrite As New System.IO.StreamWriter(fileStrm)
            ' Record layout is a leading space, then currency index, rate, report format index,
            ' default type index and odometer reading, comma separated, e.g. " 0,0.45,1,0,12345".
            ' The numbers are written with "." whatever the culture, as Val in Start reads them.
            ' The default line in pref_Load uses the same five fields, so both must change
            ' together.
            Dim s As String = " " & ComboBox1.SelectedIndex.ToString & "," & Module2.dp.ToString(CultureInfo.InvariantCulture) & "," & ComboBox3.SelectedIndex.ToString & "," & ComboBox4.SelectedIndex.ToString & "," & Module2.oFin.ToString(CultureInfo.InvariantCulture)

            streamWrite.WriteLine(s)
            ' Closing the StreamWriter also closes the FileStream beneath it and flushes the line
            ' to disk.
            streamWrite.Close()

            ' When MenuItem1 started the close, this is the second showAll call, so the view is
            ' refreshed again after the file is written.
            frm.showAll()


        End If
    End Sub

    ''' <summary>
    ''' Repeats the layout done in pref_Load. Any position or size change must be made in both
    ''' places, or the form will jump when it is resized.
    ''' </summary>
    Private Sub pref_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize


        ' The tab control always spans the full screen width and the current client height. The
        ' input panel handler later reduces that height.
        TabControl1.Width = Screen.PrimaryScreen.Bounds.Size.Width
        TabControl1.Height = Me.ClientSize.Height

        ' And binds tighter than Or, so this matches exactly three sizes: 480x640, 640x480 and
        ' 480x480. Each gets the large layout with 35-pixel rows.
        If Screen.PrimaryScreen.Bounds.Size.Width = 480 And Screen.PrimaryScreen.Bounds.Size.Height = 640 Or Screen.PrimaryScreen.Bounds.Size.Width = 640 And Screen.PrimaryScreen.Bounds.Size.Height = 480 Or Screen.PrimaryScreen.Bounds.Size.Width = 480 And Screen.PrimaryScreen.Bounds.Size.Height = 480 Then

            ' The help images sit 50 pixels from the right edge; at width 480 that is Left = 430.
            help1.Left = Screen.PrimaryScreen.Bounds.Size.Width - 50
            help2.Left = Screen.PrimaryScreen.Bounds.Size.Width - 50

            Label1.Width = 200
            Label1.Height = 35

            ComboBox1.Top = 38
            ComboBox1.Left = 181
            ComboBox1.Height = 35
            Label2.Top = 38
            Label2.Width = 170
            Label2.Height = 35
            Label5.Top = 80
            Label5.Width = 170
            Label5.Height = 35
            ComboBox4.Top = 80
            ComboBox4.Left = 181
            ComboBox4.Height = 35

            ComboBox3.Top = 122
            ComboBox3.Left = 181
            ComboBox3.Height = 35
            Label4.Top = 122
            Label4.Width = 170
            Label4.Height = 35

            rateBox.Top = 172
            rateBox.Left = 272
            rateBox.Height = 35
            Label3.Top = 172
            Label3.Width = 260
            Label3.Height = 35

            readingBox.Top = 211
            readingBox.Left = 272
            readingBox.Height = 35
            Label6.Top = 211
            Label6.Width = 260
            Label6.Height = 35

            ' Widths are derived from the screen width. At 480, the lists get 480 - 209 = 271 and
            ' the text boxes 480 - 300 = 180, which fills the space right of their fixed Left
            ' values of 181 and 272.
            ComboBox1.Width = Screen.PrimaryScreen.Bounds.Size.Width - 209
            ComboBox3.Width = Screen.PrimaryScreen.Bounds.Size.Width - 209
            ComboBox4.Width = Screen.PrimaryScreen.Bounds.Size.Width - 209
            rateBox.Width = Screen.PrimaryScreen.Bounds.Size.Width - 300
            readingBox.Width = Screen.PrimaryScreen.Bounds.Size.Width - 300
        Else

            ' A square 320x320 screen gets the small layout, with 20-pixel rows and the lists at
            ' Top 38, 65 and 92.
            If Screen.PrimaryScreen.Bounds.Size.Width = 320 And Screen.PrimaryScreen.Bounds.Size.Height = 320 Then

                ' Compact layouts keep help 36 pixels from the right edge, so at 320 that is Left
                ' 284.
                help1.Left = Screen.PrimaryScreen.Bounds.Size.Width - 36
                help2.Left = Screen.PrimaryScreen.Bounds.Size.Width - 36


                ComboBox1.Top = 38
                ComboBox3.Top = 92
                ComboBox4.Top = 65

                ComboBox1.Left = 108
                ComboBox3.Left = 108
                ComboBox4.Left = 108

                rateBox.Top = 128
                rateBox.Left = 145
                rateBox.Height = 20

                readingBox.Top = 154
                readingBox.Left = 145
                readingBox.Height = 20

                Label1.Width = 130
                Label2.Width = 100
                Label3.Width = 140
                Label4.Width = 100
                Label5.Width = 100
                Label6.Top = 154
                Label6.Width = 140


                ComboBox1.Height = 20
                ComboBox3.Height = 20
                ComboBox4.Height = 20

                Label1.Height = 20
                Label2.Height = 20
                Label3.Height = 20
                Label4.Height = 20
                Label5.Height = 20
                Label6.Height = 20

                ' At width 320, the lists become 197 wide and the text boxes 160 wide, ending 15
                ' pixels short of the screen edge.
                ComboBox1.Width = Screen.PrimaryScreen.Bounds.Size.Width - 123
                ComboBox3.Width = Screen.PrimaryScreen.Bounds.Size.Width - 123
                ComboBox4.Width = Screen.PrimaryScreen.Bounds.Size.Width - 123
                rateBox.Width = Screen.PrimaryScreen.Bounds.Size.Width - 160
                readingBox.Width = Screen.PrimaryScreen.Bounds.Size.Width - 160
            Else

                ' Every other screen size falls here. This layout places the controls two pixels
                ' higher than the 320x320 one, and Label6 keeps its designer Top.
                help1.Left = Screen.PrimaryScreen.Bounds.Size.Width - 36
                help2.Left = Screen.PrimaryScreen.Bounds.Size.Width - 36

                ' ComboBox4 sits above ComboBox3 (63 against 90) in every layout, matching the
                ' order of their labels.
                ComboBox1.Top = 36
                ComboBox3.Top = 90
                ComboBox4.Top = 63

                rateBox.Top = 118
                readingBox.Top = 145

                ComboBox1.Left = 108
                ComboBox3.Left = 108
                ComboBox4.Left = 108

                rateBox.Left = 145
                readingBox.Left = 145

                Label1.Width = 130
                Label2.Width = 100
                Label3.Width = 140
                Label4.Width = 100
                Label5.Width = 100
                Label6.Width = 140


                ComboBox1.Height = 20
                ComboBox3.Height = 20
                ComboBox4.Height = 20

                rateBox.Height = 20
                readingBox.Height = 20


                Label1.Height = 20
                Label2.Height = 20
                Label3.Height = 20
                Label4.Height = 20
                Label5.Height = 20
                Label6.Height = 20

                ComboBox1.Width = Screen.PrimaryScreen.Bounds.Size.Width - 123
                ComboBox3.Width = Screen.PrimaryScreen.Bounds.Size.Width - 123
                ComboBox4.Width = Screen.PrimaryScreen.Bounds.Size.Width - 123
                rateBox.Width = Screen.PrimaryScreen.Bounds.Size.Width - 160
                readingBox.Width = Screen.PrimaryScreen.Bounds.Size.Width - 160

            End If

        End If
    End Sub

    ''' <summary>
    ''' Keeps the tab control clear of the soft keyboard. For example, a client height of 268 with
    ''' an 80-pixel panel gives a height of 188. Exceptions from reading the panel are ignored.
    ''' </summary>
    Private Sub InputPanel1_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles InputPanel1.EnabledChanged

        Try
            If InputPanel1.Enabled Then
                ' Bounds.Height is the height of the soft input panel currently shown.
                TabControl1.Height = Me.ClientSize.Height - InputPanel1.Bounds.Height
            Else
                TabControl1.Height = Me.ClientSize.Height
            End If
        Catch Exc As Exception
        End Try

    End Sub


    ''' <summary>
    ''' The text boxes need typed input, so they bring up the soft keyboard. The list boxes below
    ''' hide it again.
    ''' </summary>
    Private Sub rateBox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles rateBox.GotFocus
        If InputPanel1.Enabled Then

        Else
            InputPanel1.Enabled = True
        End If
    End Sub

    Private Sub readingBox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles readingBox.GotFocus
        If InputPanel1.Enabled Then

        Else
            InputPanel1.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The lists need no typing, so focusing any of them hides the input panel and, through
    ''' EnabledChanged, restores the full tab height.
    ''' </summary>
    Private Sub ComboBox1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.GotFocus
        If InputPanel1.Enabled = False Then

        Else
            InputPanel1.Enabled = False
        End If
    End Sub

    Private Sub ComboBox3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox3.GotFocus
        If InputPanel1.Enabled = False Then

        Else
            InputPanel1.Enabled = False
        End If
    End Sub

    Private Sub ComboBox4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox4.GotFocus
        If InputPanel1.Enabled = False Then

        Else
            InputPanel1.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Checks the rate on each keystroke. Text such as "1a" shows the warning but is kept, so the
    ''' final check happens again in MenuItem1 and Closing. Empty text is allowed while typing.
    ''' </summary>
    Private Sub rateBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rateBox.TextChanged
        If rateBox.Text.Length = 0 Then

        Else
            Try
                ' The parsed value is thrown away; only the exception matters here.
                Dim rate As Double = CDbl(rateBox.Text)
            Catch Exc As Exception
                MsgBox("Please enter a valid value for 'Reimbursement Rate'.", MsgBoxStyle.Exclamation)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same per-keystroke check for the odometer box. Setting readingBox.Text in Load also triggers
    ''' it.
    ''' </summary>
    Private Sub readingBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles readingBox.TextChanged
        If readingBox.Text.Length = 0 Then

        Else
            Try
                Dim reading As Double = CDbl(readingBox.Text)
            Catch Exc As Exception
                MsgBox("Please enter a valid value for 'Current Odometer Reading'.", MsgBoxStyle.Exclamation)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Sets layout and save state, makes sure mmp exists, and then fills the controls.
    ''' </summary>
    Private Sub pref_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Makes every close save by default, unless MenuItem2 clears the flag.
        savePressed = True

        TabControl1.Width = Screen.PrimaryScreen.Bounds.Size.Width
        TabControl1.Height = Me.ClientSize.Height

        ' Identical to the size test in pref_Resize; the two must stay in step.
        If Screen.PrimaryScreen.Bounds.Size.Width = 480 And Screen.PrimaryScreen.Bounds.Size.Height = 640 Or Screen.PrimaryScreen.Bounds.Size.Width = 640 And Screen.PrimaryScreen.Bounds.Size.Height = 480 Or Screen.PrimaryScreen.Bounds.Size.Width = 480 And Screen.PrimaryScreen.Bounds.Size.Height = 480 Then

            help1.Left = Screen.PrimaryScreen.Bounds.Size.Width - 50
            help2.Left = Screen.PrimaryScreen.Bounds.Size.Width - 50

            Label1.Width = 200
            Label1.Height = 35

            ComboBox1.Top = 38
            ComboBox1.Left = 181
            ComboBox1.Height = 35
            Label2.Top = 38
            Label2.Width = 170
            Label2.Height = 35
            Label5.Top = 80
            Label5.Width = 170
            Label5.Height = 35
            ComboBox4.Top = 80
            ComboBox4.Left = 181
            ComboBox4.Height = 35

            ComboBox3.Top = 122
            ComboBox3.Left = 181
            ComboBox3.Height = 35
            Label4.Top = 122
            Label4.Width = 170
            Label4.Height = 35

            rateBox.Top = 172
            rateBox.Left = 272
            rateBox.Height = 35
            Label3.Top = 172
            Label3.Width = 260
            Label3.Height = 35

            readingBox.Top = 211
            readingBox.Left = 272
            readingBox.Height = 35
            Label6.Top = 211
            Label6.Width = 260
            Label6.Height = 35

            ComboBox1.Width = Screen.PrimaryScreen.Bounds.Size.Width - 209
            ComboBox3.Width = Screen.PrimaryScreen.Bounds.Size.Width - 209
            ComboBox4.Width = Screen.PrimaryScreen.Bounds.Size.Width - 209
            rateBox.Width = Screen.PrimaryScreen.Bounds.Size.Width - 300
            readingBox.Width = Screen.PrimaryScreen.Bounds.Size.Width - 300
        Else

            If Screen.PrimaryScreen.Bounds.Size.Width = 320 And Screen.PrimaryScreen.Bounds.Size.Height = 320 Then

                help1.Left = Screen.PrimaryScreen.Bounds.Size.Width - 36
                help2.Left = Screen.PrimaryScreen.Bounds.Size.Width - 36


                ComboBox1.Top = 38
                ComboBox3.Top = 92
                ComboBox4.Top = 65

                ComboBox1.Left = 108
                ComboBox3.Left = 108
                ComboBox4.Left = 108

                rateBox.Top = 128
                rateBox.Left = 145
                rateBox.Height = 20

                readingBox.Top = 154
                readingBox.Left = 145
                readingBox.Height = 20

                Label1.Width = 130
                Label2.Width = 100
                Label3.Width = 140
                Label4.Width = 100
                Label5.Width = 100
                Label6.Top = 154
                Label6.Width = 140


                ComboBox1.Height = 20
                ComboBox3.Height = 20
                ComboBox4.Height = 20

                Label1.Height = 20
                Label2.Height = 20
                Label3.Height = 20
                Label4.Height = 20
                Label5.Height = 20
                Label6.Height = 20

                ComboBox1.Width = Screen.PrimaryScreen.Bounds.Size.Width - 123
                ComboBox3.Width = Screen.PrimaryScreen.Bounds.Size.Width - 123
                ComboBox4.Width = Screen.PrimaryScreen.Bounds.Size.Width - 123
                rateBox.Width = Screen.PrimaryScreen.Bounds.Size.Width - 160
                readingBox.Width = Screen.PrimaryScreen.Bounds.Size.Width - 160
            Else

                help1.Left = Screen.PrimaryScreen.Bounds.Size.Width - 36
                help2.Left = Screen.PrimaryScreen.Bounds.Size.Width - 36

                ComboBox1.Top = 36
                ComboBox3.Top = 90
                ComboBox4.Top = 63

                rateBox.Top = 118
                readingBox.Top = 145

                ComboBox1.Left = 108
                ComboBox3.Left = 108
                ComboBox4.Left = 108

                rateBox.Left = 145
                readingBox.Left = 145

                Label1.Width = 130
                Label2.Width = 100
                Label3.Width = 140
                Label4.Width = 100
                Label5.Width = 100
                Label6.Width = 140


                ComboBox1.Height = 20
                ComboBox3.Height = 20
                ComboBox4.Height = 20

                rateBox.Height = 20
                readingBox.Height = 20


                Label1.Height = 20
                Label2.Height = 20
                Label3.Height = 20
                Label4.Height = 20
                Label5.Height = 20
                Label6.Height = 20

                ComboBox1.Width = Screen.PrimaryScreen.Bounds.Size.Width - 123
                ComboBox3.Width = Screen.PrimaryScreen.Bounds.Size.Width - 123
                ComboBox4.Width = Screen.PrimaryScreen.Bounds.Size.Width - 123
                rateBox.Width = Screen.PrimaryScreen.Bounds.Size.Width - 160
                readingBox.Width = Screen.PrimaryScreen.Bounds.Size.Width - 160

            End If
        End If


        ' The zero defaults are what the controls show when mmp is absent.
        dc = 0
        dp = 0.0
        dr = 0
        dt = 0
        oFin = 0.0

        ' When the file exists, the values come from Module2, not from reading mmp here.
        If System.IO.File.Exists(fullAppPath & "/mmp") = True Then
            dc = Module2.dc
            dp = Module2.dp
            dr = Module2.dr
            dt = Module2.dt
            oFin = Module2.oFin

        Else
            ' FileMode.Open below needs an existing file, so this first creates an empty one and
            ' closes it at once.
            Dim fileStrmT As New System.IO.FileStream(fullAppPath & "/mmp", System.IO.FileMode.Create)
            fileStrmT.Close()
            Dim fileStrm As New System.IO.FileStream(fullAppPath & "/mmp", System.IO.FileMode.Open, System.IO.FileAccess.Write)
            Dim streamWrite As New System.IO.StreamWriter(fileStrm)
            ' Five zero fields in the same layout Closing writes, without the culture-specific
            ' formatting.
            Dim s As String = " 0,0,0,0,0"

            streamWrite.WriteLine(s)
            streamWrite.Close()
            fileStrm.Close()

        End If

        ' The stored indices select list items directly. An index outside a list's item range
        ' would make the SelectedIndex assignment throw, and index 0 needs each list to hold at
        ' least one item.
        ComboBox1.SelectedIndex = dc
        ' CStr follows the current culture, the same culture that CDbl uses when these boxes are
        ' read back.
        rateBox.Text = CStr(dp)
        ComboBox3.SelectedIndex = dr
        ComboBox4.SelectedIndex = dt
        readingBox.Text = CStr(oFin)

    End Sub


    ''' <summary>
    ''' Swaps the two help images while the stylus is down, to give a pressed look.
    ''' </summary>
    Private Sub help1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles help1.MouseDown

        help1.Visible = False
        help2.Visible = True
    End Sub


    ''' <summary>
    ''' Restores the normal image and then starts the help viewer through clicked.
    ''' </summary>
    Private Sub help1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles help1.MouseUp

        help1.Visible = True
        help2.Visible = False
        clicked()

    End Sub


    ''' <summary>
    ''' Clears savePressed before closing so that Closing skips the save. The view is still
    ''' refreshed before the form closes.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click

        savePressed = False
        frm.showAll()
        Me.Close()

    End Sub

    ''' <summary>
    ''' Checks both numbers before closing. On a failure the form stays open, with a message naming
    ''' the bad field.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click

        ' Empty boxes become "0" first, so an empty field is saved as zero instead of being
        ' rejected.
        If rateBox.Text.Length = 0 Then
            rateBox.Text = "0"
        End If

        If readingBox.Text.Length = 0 Then
            readingBox.Text = "0"
        End If


        ' The parsed values are used only as a check; Closing parses the text again and stores the
        ' result.
        Dim rate As Double
        Dim reading As Double
        Try
            rate = CDbl(rateBox.Text)
        Catch Exc As Exception
            MsgBox("Please enter a valid value for 'Reimbursement Rate'.", MsgBoxStyle.Exclamation)
            Exit Sub
        End Try

        Try
            reading = CDbl(readingBox.Text)
        Catch Exc As Exception
            MsgBox("Please enter a valid value for 'Current Odometer Reading'.", MsgBoxStyle.Exclamation)
            Exit Sub
        End Try

        ' Set again in case it changed. Close then raises Closing, which does the actual save.
        savePressed = True
        frm.showAll()
        Me.Close()

    End Sub

End Class
