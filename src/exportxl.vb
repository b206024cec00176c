' Lets the user export stored mileage records to an XML Spreadsheet file on the device.
' exportxl_Load reads the records file "mmd" from the application folder into arr as exmanager
' objects. The Export menu item calls startExporting, which sorts arr by date with ascendDate. It
' then writes the head template "tempp", one row per record, and the tail template "tempe" to the
' path in TextBox1. The browse buttons pick that path, and the help buttons open a help topic.
Imports System.IO
Imports System.Reflection
Imports System.Runtime.InteropServices
Public Class exportxl

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' The executable's folder; "mmd", "tempp" and "tempe" are all read from here.
    ''' </summary>
    Dim fullAppName As String = [Assembly].GetExecutingAssembly().Location
    Dim fullAppPath As String = Path.GetDirectoryName(fullAppName)
    ''' <summary>
    ''' Shared record list: filled by exportxl_Load, reordered in place by ascendDate and read by
    ''' startExporting.
    ''' </summary>
    Dim arr As ArrayList = New ArrayList()

    ''' <summary>
    ''' Windows CE process creation from Coredll.dll, used only to start the help viewer.
    ''' </summary>
    <DllImport("Coredll.dll", EntryPoint:="CreateProcess")> _
    Public Shared Function CreateProcess(ByVal imageName As String, ByVal cmdLine As String, ByVal lpProcessAttributes As IntPtr, ByVal lpThreadAttributes As IntPtr, ByVal boolInheritHandles As Integer, ByVal dwCreationFlags As Integer, ByVal lpEnvironment As IntPtr, ByVal lpCurrentDir As IntPtr, ByVal si As Byte(), ByVal pi As ProcessInfo) As Integer
    End Function

    Public Function clicked() As Integer
        Dim si(128) As Byte
        Dim pi As ProcessInfo = New ProcessInfo
        ' Opens the viewer on the "export" anchor of the help page.
        CreateProcess("\Windows\PegHelp.exe", "MileageManager.htm#export", IntPtr.Zero, _
  IntPtr.Zero, 0, 0, IntPtr.Zero, IntPtr.Zero, si, pi)
    End Function

    ''' <summary>
    ''' exportxl_Load clears and refills this list, so a list assigned here is emptied too, because it
    ''' is the same object.
    ''' </summary>
    Public Property records() As ArrayList
        Get
            Return arr
        End Get
        Set(ByVal Value As ArrayList)
            arr = Value
        End Set
    End Property

    Private Sub exportxl_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try
            ' Any exception here is ignored so that closing the form is never blocked.
            InputPanel1.Enabled = False
        Catch ex As Exception

        End Try
    End Sub

    Private Sub exportxl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim x As Integer
        Dim fields(10) As String
        Dim file As FileStream = Nothing

        ' Places the buttons and text box against the right edge of the screen, not of the form.
        ' For example, a 240-pixel-wide screen puts the help buttons at 210, the browse buttons at
        ' 170 and makes the text box 226 wide.
        help1.Left = Screen.PrimaryScreen.Bounds.Size.Width - 30
        help2.Left = Screen.PrimaryScreen.Bounds.Size.Width - 30
        browse1.Left = Screen.PrimaryScreen.Bounds.Size.Width - 70
        browse2.Left = Screen.PrimaryScreen.Bounds.Size.Width - 70
        TextBox1.Width = Screen.PrimaryScreen.Bounds.Size.Width - 14

        ' 480x640, 640x480 and 480x480 screens get taller labels and text box and lower browse
        ' buttons. A 320x320 screen only moves the browse buttons up to 92. Any other size keeps
        ' the designer layout.
        If (Screen.PrimaryScreen.Bounds.Size.Width = 480 And Screen.PrimaryScreen.Bounds.Size.Height = 640) Or (Screen.PrimaryScreen.Bounds.Size.Width = 640 And Screen.PrimaryScreen.Bounds.Size.Height = 480) Or (Screen.PrimaryScreen.Bounds.Size.Width = 480 And Screen.PrimaryScreen.Bounds.Size.Height = 480) Then
            Label1.Height = 40
            Label1.Width = 190
            Label2.Height = 40
            Label2.Width = 240
            Label2.Top = 86
            TextBox1.Top = 128
            TextBox1.Height = 40
            browse1.Top = 178
            browse2.Top = 178
        ElseIf Screen.PrimaryScreen.Bounds.Size.Width = 320 And Screen.PrimaryScreen.Bounds.Size.Height = 320 Then
            browse1.Top = 92
            browse2.Top = 92
        End If

        ' Creates the export folder if it is missing; an existing folder is left as is.
        Directory.CreateDirectory("\My Documents\MileageManager")

        Try
            SaveFileDialog1.InitialDirectory = "\My Documents\MileageManager"
        Catch ex As Exception

        End Try

        TextBox1.Text = "My Documents\MileageManager\MileageRecords.xml"

        Try
            arr.Clear()
            If System.IO.File.Exists(fullAppPath + "/mmd") Then
                file = New FileStream(fullAppPath + "/mmd", FileMode.Open, FileAccess.Read)
            Else
                MsgBox("No records found.", MsgBoxStyle.Information)
                Exit Sub
            End If
            Dim reader As New StreamReader(file)
            Dim line As String
            ' Stops at the end of the stream or at the first empty line, so any lines after a
            ' blank one are never loaded.
            While reader.Read() <> -1
                line = reader.ReadLine()
                If line = "" Then
                    Exit While
                End If
                ' Fields are comma-separated and the last one ends with ';'. For example, line =
                ' "c,7,3/1/2010,12.5,Lunch,100,142,Trip,x,42,0.5;" fills fields(0) to
                ' fields(10). A final field without ';' makes Substring throw
                ' ArgumentOutOfRangeException, which the handler below reports.
                While line.Length > 0
                    If line.IndexOf(",") = -1 Then
                        fields(x) = line.Substring(0, line.IndexOf(";"))
                        line = line.Remove(0, line.IndexOf(";") + 1)
                    Else
                        fields(x) = line.Substring(0, line.IndexOf(","))
                        If line.Length = 0 Then
                            Exit While
                        End If
                        line = line.Remove(0, line.IndexOf(",") + 1)
                    End If

                    x = x + 1

                End While
                ' Field order: 0 flag, 1 id, 2 date, 3 amount, 4 description, 5 and 6 odometer, 7
                ' type, 9 distance, 10 rate. Field 8 is read but not stored. A conversion failure
                ' or a twelfth field ends loading with a message, and the records already added
                ' stay in arr.
                Dim trip As exmanager = New exmanager
                trip.id = CInt(fields(1))
                ' CChar keeps the first character of the flag; records flagged "d" are loaded but
                ' skipped by startExporting.
                trip.mod_char = CChar(fields(0))
                ' Invariant culture makes "12.5" parse with a dot whatever the device's regional
                ' settings are.
                trip.amount = Double.Parse(fields(3), CultureInfo.InvariantCulture)
                trip.dates = fields(2)
                trip.description = FromRecordText(fields(4))
                trip.oStart = FromRecordText(fields(5))
                trip.oFinish = FromRecordText(fields(6))
                trip.type = FromRecordText(fields(7))
                trip.distance = Double.Parse(fields(9), CultureInfo.InvariantCulture)
                trip.rate = Double.Parse(fields(10), CultureInfo.InvariantCulture)
                arr.Add(trip)
                ' Reset so the next line fills fields from index 0 again.
                x = 0
            End While
            reader.Close()
            file.Close()
        Catch ex As ArgumentOutOfRangeException
            MsgBox(ex.ToString & "")
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            If file IsNot Nothing Then file.Close()
        End Try

    End Sub

    Public Sub startExporting()
        Dim file As FileStream
        Dim template As FileStream
        Dim shadedText As String
        Dim shadedNumber As String
        Dim plainText As String
        Dim plainNumber As String
        Dim cellEnd As String = "</Data></Cell>"
        Dim lastShaded As Boolean = False

        shadedText = "<Cell ss:StyleID=" & """" & "s22" & """" & "><Data ss:Type=" & """" & "String" & """" & ">"
        shadedNumber = "<Cell ss:StyleID=" & """" & "s22" & """" & "><Data ss:Type=" & """" & "Number" & """" & ">"
        plainText = "<Cell><Data ss:Type=" & """" & "String" & """" & ">"
        plainNumber = "<Cell><Data ss:Type=" & """" & "Number" & """" & ">"

        ascendDate()

        ' FileMode.Create makes the file or cuts an existing one to zero length. Without this,
        ' reopening with FileMode.Open would leave old bytes past the end of a shorter export.
        file = New FileStream(TextBox1.Text, FileMode.Create)
        file.Close()

        file = New FileStream(TextBox1.Text, FileMode.Open, FileAccess.Write)
        ' These opens sit outside the Try below. A missing template therefore surfaces in
        ' MenuItem1_Click's handler, not here.
        template = New FileStream(fullAppPath + "/tempp", FileMode.Open, FileAccess.Read)

        Try
            Dim writing As New StreamWriter(file)
            Dim reading As New StreamReader(template)
            Dim row As String

            ' The head template is copied line by line before any rows, and "tempe" is copied
            ' after them. The rows land between the two.
            While reading.Read <> -1
                writing.WriteLine(reading.ReadLine())
            End While

            For i As Integer = 0 To arr.Count - 1
                row = ""
                Dim trip As exmanager = arr.Item(i)
                ' Shading alternates only among written rows. For example, records flagged "d",
                ' "c", "c" produce one shaded row and then one plain row.
                If trip.mod_char <> "d" Then
                    If lastShaded = False Then
                        ' Eight cells per row, in this order: type, date, description, start and
                        ' finish odometer as String, then distance, rate and amount as Number.
                        ' Type and description are HTML-encoded so characters such as & or < keep
                        ' the XML well formed. "#0.00" turns a rate of 0.5 into "0.50".
                        row = "<Row>" + shadedText + Net.WebUtility.HtmlEncode(trip.type) + cellEnd + _
                        shadedText + trip.dates + cellEnd + _
                        shadedText + Net.WebUtility.HtmlEncode(trip.description) + cellEnd + _
                        shadedText + trip.oStart + cellEnd + _
                        shadedText + trip.oFinish + cellEnd + _
                        shadedNumber + trip.distance.ToString + cellEnd + _
                            shadedNumber + Format(trip.rate, "#0.00") + cellEnd + _
                        shadedNumber + Format(trip.amount, "#0.00") + cellEnd + _
                        "</Row>"

                        lastShaded = True
                    Else
                        ' Same cells as the shaded row, without the s22 style attribute.
                        row = "<Row>" + plainText + Net.WebUtility.HtmlEncode(trip.type) + cellEnd + _
                        plainText + trip.dates + cellEnd + _
                        plainText + Net.WebUtility.HtmlEncode(trip.description) + cellEnd + _
                        plainText + trip.oStart + cellEnd + _
                        plainText + trip.oFinish + cellEnd + _
                        plainNumber + trip.distance.ToString + cellEnd + _
                            plainNumber + Format(trip.rate, "#0.00") + cellEnd + _
                        plainNumber + Format(trip.amount, "#0.00") + cellEnd + _
                        "</Row>"

                        lastShaded = False
                    End If
                    writing.WriteLine(row)
                End If
            Next

            reading.Close()
            template.Close()

            template = New FileStream(fullAppPath + "/tempe", FileMode.Open, FileAccess.Read)
            reading = New StreamReader(template)
            While reading.Read <> -1
                writing.WriteLine(reading.ReadLine())
            End While
            reading.Close()

            writing.Close()
            file.Close()
            MsgBox("Records exported.", MsgBoxStyle.Information)
            ' The form closes only after a successful export; on an exception it stays open after
            ' the message.
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Selection sort by date, ascending, done in place on arr. Each pass finds the earliest date
    ''' from x onward and swaps it into position x. For example, 3/5, 1/2 and 2/9 become 1/2, 3/5
    ''' and 2/9 after the first pass, then 1/2, 2/9 and 3/5. Fewer than two records leave arr
    ''' untouched.
    ''' </summary>
    Public Sub ascendDate()
        Dim x As Integer
        Dim y As Integer
        Dim earliest As Integer

        Try
            earliest = 0
            Dim swap As exmanager
            Dim small As String
            For x = 0 To arr.Count - 2
                Dim c As exmanager = arr.Item(x)
                small = c.dates
                earliest = x
                For y = (x + 1) To arr.Count - 1
                    Dim d As exmanager = arr.Item(y)
                    ' CDate parses with the device culture. A date it cannot read raises
                    ' InvalidCastException, which the handler below does not catch, so it passes
                    ' up to the caller.
                    If CDate(small) > CDate(d.dates) Then
                        earliest = y
                        small = d.dates
                    End If
                Next
                swap = arr.Item(x)
                arr.Item(x) = arr.Item(earliest)
                arr.Item(earliest) = swap
            Next
        Catch ex As System.InvalidOperationException
            MsgBox(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' help1 and help2 are swapped while the button is held down, giving a pressed look. Releasing
    ''' it restores help1 and opens help.
    ''' </summary>
    Private Sub help1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles help1.MouseDown
        help1.Visible = False
        help2.Visible = True
    End Sub

    Private Sub help1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles help1.MouseUp
        help1.Visible = True
        help2.Visible = False
        clicked()
    End Sub

    Private Sub browse1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles browse1.MouseDown
        browse1.Visible = False
        browse2.Visible = True
    End Sub

    ''' <summary>
    ''' The dialog starts from the current path. Afterwards the text box takes whatever FileName
    ''' holds, whether or not the user confirmed.
    ''' </summary>
    Private Sub browse1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles browse1.MouseUp
        browse1.Visible = True
        browse2.Visible = False
        SaveFileDialog1.FileName = TextBox1.Text
        SaveFileDialog1.Filter = "XML Spreadsheet|*.xml"
        SaveFileDialog1.FilterIndex = 1
        SaveFileDialog1.ShowDialog()
        TextBox1.Text = SaveFileDialog1.FileName
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Me.Close()
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Try
            ' If the target file exists, the user must confirm before exporting; otherwise the
            ' export starts at once. Exceptions thrown by startExporting outside its own Try are
            ' reported by the handler below.
            If File.Exists(TextBox1.Text) Then
                Dim msgAns As Integer = MessageBox.Show("File Already exists, replace existing?", "MileageManager", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                ' Cancel is the default button, so an accidental Enter does not overwrite the file.
                If msgAns = DialogResult.OK Then
                    startExporting()
                Else
                    Exit Sub
                End If
            Else
                startExporting()
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Repeats the horizontal placement from exportxl_Load; vertical positions are not
    ''' recalculated.
    ''' </summary>
    Private Sub exportxl_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        help1.Left = Screen.PrimaryScreen.Bounds.Size.Width - 30
        help2.Left = Screen.PrimaryScreen.Bounds.Size.Width - 30
        browse1.Left = Screen.PrimaryScreen.Bounds.Size.Width - 70
        browse2.Left = Screen.PrimaryScreen.Bounds.Size.Width - 70
        TextBox1.Width = Screen.PrimaryScreen.Bounds.Size.Width - 14
    End Sub
End Class
