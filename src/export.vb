' Exports mileage records to a CSV file on a Windows CE device. On load the form lays out its
' controls for the screen size and reads the records in the file mmd beside the running assembly
' into arr, which the records property also exposes. MenuItem1 asks before overwriting a file,
' then startExporting sorts arr in place by date through ascendDate and writes each record not
' marked "d" as one CSV line before closing the form. The help and browse images swap with pressed
' copies on touch and act on release, opening PegHelp or a save dialog.
Imports System.IO
Imports System.Runtime.InteropServices
Imports Microsoft.WindowsCE.Forms
Public Class export
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Full path of the running assembly; fullAppPath, its directory, is where Load looks for the
    ''' records file mmd.
    ''' </summary>
    Private fullAppName As String = Reflection.Assembly.GetExecutingAssembly().Location
    Private fullAppPath As String = Path.GetDirectoryName(fullAppName)

    ''' <summary>
    ''' Process start from Windows CE's Coredll, used by clicked to launch the help viewer; si is
    ''' passed as a raw byte buffer and pi receives the process details.
    ''' </summary>
    Public Declare Function CreateProcess Lib "Coredll.dll" (ByVal imageName _
           As String, ByVal cmdLine As String, ByVal lpProcessAttributes As IntPtr, _
           ByVal lpThreadAttributes As IntPtr, ByVal boolInheritHandles As Integer, _
           ByVal dwCreationFlags As Integer, ByVal lpEnvironment As IntPtr, _
           ByVal lpCurrentDir As IntPtr, ByVal si() As Byte, _
           ByVal pi As ProcessInfo) As Integer

    ''' <summary>
    ''' Starts PegHelp.exe with the help file anchor #export as its command line, so help opens at
    ''' the export topic.
    ''' </summary>
    Public Function clicked() As Integer
        Dim si(128) As Byte

        Dim pi As New ProcessInfo()

        CreateProcess("\Windows\PegHelp.exe", _
          "MileageManager.htm#export", IntPtr.Zero, _
          IntPtr.Zero, 0, 0, _
          IntPtr.Zero, IntPtr.Zero, _
          si, pi)

    End Function

    Private arr As New ArrayList

    Property records() As ArrayList
        Get
            Return arr
        End Get
        Set(ByVal Value As ArrayList)
            arr = Value
        End Set
    End Property
    ''' <summary>
    ''' Disabling the input panel hides the soft keyboard as the form closes; any exception from it
    ''' is swallowed so closing goes on.
    ''' </summary>
    Private Sub export_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try
            Me.InputPanel1.Enabled = False
        Catch a As Exception
        End Try
    End Sub
    Private Sub export_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Holds fields 0 to 10 of one record. A line with more than 11 fields throws, which the
        ' general Catch reports.
        Dim fields(10) As String
        Dim strmObj As FileStream = Nothing
        ' Controls are placed from the screen width, e.g. on a 240-wide screen the help images sit
        ' at 210, the browse images at 170, and TextBox1 and CheckBox1 are 226 wide.
        help1.Left = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Size.Width - 30
        help2.Left = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Size.Width - 30
        browse1.Left = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Size.Width - 70
        browse2.Left = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Size.Width - 70
        TextBox1.Width = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Size.Width - 14
        CheckBox1.Width = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Size.Width - 14
        ' Screens of 480x640, 640x480 or 480x480 get taller labels and controls moved down;
        ' 320x320 gets a tighter layout; any other size keeps the designer positions.
        If (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Size.Width = 480 And System.Windows.Forms.Screen.PrimaryScreen.Bounds.Size.Height = 640) Or (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Size.Width = 640 And System.Windows.Forms.Screen.PrimaryScreen.Bounds.Size.Height = 480) Or (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Size.Width = 480 And System.Windows.Forms.Screen.PrimaryScreen.Bounds.Size.Height = 480) Then
            Label1.Height = 40
            Label1.Width = 190
            Label2.Height = 40
            Label2.Width = 240
            Label2.Top = 86
            TextBox1.Top = 128
            TextBox1.Height = 40
            browse1.Top = 178
            browse2.Top = 178
            CheckBox1.Top = 230
            CheckBox1.Height = 40
        ElseIf System.Windows.Forms.Screen.PrimaryScreen.Bounds.Size.Width = 320 And System.Windows.Forms.Screen.PrimaryScreen.Bounds.Size.Height = 320 Then
            browse1.Top = 92
            browse2.Top = 92
            CheckBox1.Top = 118
            CheckBox1.Height = 23
        End If
        ' Makes sure the default export folder exists, so the save dialog and the default path
        ' point at a real folder.
        System.IO.Directory.CreateDirectory("\My Documents\MileageManager")
        Try
            SaveFileDialog1.InitialDirectory = "\My Documents\MileageManager"
        Catch ex As Exception
        End Try
        TextBox1.Text = "My Documents\MileageManager\MileageRecords.csv"
        Try
            ' Load clears whatever list was assigned through records and refills it from the file.
            arr.Clear()
            ' Without the records file the form shows a message and stops loading with arr empty;
            ' an export then writes at most the header.
            If IO.File.Exists(fullAppPath + "/mmd") Then
                strmObj = New FileStream(fullAppPath + "/mmd", FileMode.Open, FileAccess.Read)
            Else
                MsgBox("No records found.", MsgBoxStyle.Information)
                Exit Sub
            End If
            Dim strmRead As New StreamReader(strmObj)
            Dim fieldIndex As Integer = 0
            Dim txtline As String
            ' Reading stops at end of stream or at the first empty line, so lines after a blank
            ' line are not loaded.
            While strmRead.Read <> -1
                txtline = strmRead.ReadLine
                If Not txtline = "" Then
                    ' Each segment up to a comma is one field and the last segment ends at a
                    ' semicolon. E.g. "x,5;" gives fields(0) = "x", then fields(1) = "5" and an
                    ' empty remainder that ends the loop. A last segment with no semicolon gives
                    ' Substring a length of -1, which throws ArgumentOutOfRangeException.
                    Do While txtline.Length > 0
                        If txtline.IndexOf(",") = -1 Then
                            fields(fieldIndex) = txtline.Substring(0, txtline.IndexOf(";"))
                            txtline = txtline.Remove(0, txtline.IndexOf(";") + 1)
                        Else
                            fields(fieldIndex) = txtline.Substring(0, txtline.IndexOf(","))
                            If txtline.Length = 0 Then Exit Do
                            txtline = txtline.Remove(0, txtline.IndexOf(",") + 1)
                        End If
                        fieldIndex = fieldIndex + 1
                    Loop
                    ' Field order: 0 mod_char, 1 id, 2 date, 3 amount, 4 description, 5 and 6
                    ' odometer start and finish, 7 type, 9 distance, 10 rate; field 8 is not read.
                    ' Numbers parse with the invariant culture, so the file does not depend on
                    ' device settings. Fields not set by this line keep the previous line's
                    ' values.
                    Dim trip As New exmanager
                    trip.id = CInt(fields(1))
                    trip.mod_char = CChar(fields(0))
                    trip.amount = Double.Parse(fields(3), CultureInfo.InvariantCulture)
                    trip.dates = fields(2)
                    trip.description = FromRecordText(fields(4))
                    trip.oStart = FromRecordText(fields(5))
                    trip.oFinish = FromRecordText(fields(6))
                    trip.type = FromRecordText(fields(7))
                    trip.distance = Double.Parse(fields(9), CultureInfo.InvariantCulture)
                    trip.rate = Double.Parse(fields(10), CultureInfo.InvariantCulture)
                    arr.Add(trip)
                    ' Reset so the next line fills fields from index 0.
                    fieldIndex = 0
                Else
                    Exit While
                End If

            End While
            strmRead.Close()
            strmObj.Close()
        Catch ex As ArgumentOutOfRangeException
            MsgBox(ex.ToString + "")
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ' Closes the file stream even when a parse error skips the closes above.
            If strmObj IsNot Nothing Then strmObj.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Sorting first puts the CSV rows oldest first and leaves arr in that order afterwards.
    ''' </summary>
    Sub startExporting()
        ascendDate()
        ' Create then close empties any existing file; it is reopened for writing only, starting
        ' at offset 0.
        Dim strmObj As FileStream = _
                New FileStream(TextBox1.Text, FileMode.Create)
        strmObj.Close()
        strmObj = New FileStream(TextBox1.Text, FileMode.Open, FileAccess.Write)
        Try
            Dim strmWriter As New StreamWriter(strmObj)
            Dim textline As String
            ' The header names the eight columns written below and is followed by a blank line.
            If CheckBox1.Checked Then
                strmWriter.WriteLine("Type,Date,Trip Purpose,Odometer Start,Odometer Finish,Distance,Reimbursement Rate,Amount")
                strmWriter.WriteLine("")
            End If
            Dim trip As exmanager
            For i As Integer = 0 To arr.Count - 1
                textline = ""
                trip = CType(arr(i), exmanager)
                ' Records with mod_char "d" are left out of the export.
                If Not trip.mod_char = "d" Then
                    ' Rate and amount always get two decimals, e.g. 0.5 -> "0.50" and 12 ->
                    ' "12.00". Distance uses default formatting. A field holding a comma, such as a
                    ' figure in a culture that writes decimals with one, is quoted.
                    textline = CsvField(trip.type) + "," + trip.dates + "," + CsvField(trip.description) + "," + CsvField(trip.oStart) + "," + CsvField(trip.oFinish) + "," + CsvField(trip.distance.ToString) + "," + CsvField(Format(trip.rate, "#0.00")) + "," + CsvField(Format(trip.amount, "#0.00"))
                    strmWriter.WriteLine(textline)
                End If
            Next
            ' Closing the writer flushes the buffered text and also closes strmObj.
            strmWriter.Close()
            MsgBox("Records exported.", MsgBoxStyle.Information)
            ' The form closes only after a successful write; on an exception the message is shown
            ' and the form stays open.
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' help1 and help2 overlap; showing help2 while the stylus is down gives a pressed look, and
    ''' MouseUp restores help1 before launching help.
    ''' </summary>
    Private Sub help1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles help1.MouseDown
        help1.Visible = False
        help2.Visible = True
    End Sub
    Private Sub help1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles help1.MouseUp
        help1.Visible = True
        help2.Visible = False
        clicked()
    End Sub


    ''' <summary>
    ''' Selection sort by CDate of each date string, read in the device's current culture. E.g. Mar
    ''' 5, Jan 2, Feb 9: pass 0 swaps Jan 2 to the front, pass 1 swaps Feb 9 into second place. It
    ''' is not stable: [A 2nd, B 2nd, C 1st] becomes [C, B, A]. A date CDate cannot convert throws
    ''' InvalidCastException, which this Catch does not take, so it reaches MenuItem1_Click's
    ''' handler.
    ''' </summary>
    Sub ascendDate()
        Try
            Dim i As Integer
            Dim j As Integer
            Dim temp As String
            Dim earliest As Integer = 0
            Dim swap As exmanager
            Dim other As exmanager
            Dim current As exmanager
            For i = 0 To arr.Count - 2
                current = CType(arr(i), exmanager)
                temp = current.dates
                earliest = i
                ' Tracks the earliest date from i onward in earliest and temp; the strict > keeps
                ' the first of equal dates.
                For j = i + 1 To arr.Count - 1
                    other = CType(arr(j), exmanager)
                    If CDate(temp) > CDate(other.dates) Then
                        earliest = j
                        temp = other.dates
                    End If
                Next
                swap = CType(arr(i), exmanager)
                arr(i) = arr(earliest)
                arr(earliest) = swap
            Next
        Catch ex As InvalidOperationException
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub browse1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles browse1.MouseDown
        browse1.Visible = False
        browse2.Visible = True
    End Sub

    ''' <summary>
    ''' Seeds the dialog with the current path, and TextBox1 then takes the dialog's FileName
    ''' whatever button closed it.
    ''' </summary>
    Private Sub browse1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles browse1.MouseUp
        browse1.Visible = True
        browse2.Visible = False
        SaveFileDialog1.FileName = TextBox1.Text
        SaveFileDialog1.Filter = "Comma Separated Values File|*.csv"
        SaveFileDialog1.FilterIndex = 1
        SaveFileDialog1.ShowDialog()
        TextBox1.Text = SaveFileDialog1.FileName
    End Sub

    ''' <summary>
    ''' Closes the form without exporting.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Exports to the path in TextBox1, asking first when a file already exists there; errors from
    ''' sorting or writing that escape startExporting are shown here.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Try
            If IO.File.Exists(TextBox1.Text) Then
                Dim ans As Integer
                ans = MessageBox.Show("File Already exists, replace existing?", "MileageManager", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                ' Cancel is the default button, so replacing needs an explicit choice.
                If ans = DialogResult.OK Then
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
    ''' Redoes only the width-based placement from Load, so the controls stay aligned to the right
    ''' edge; the height-specific layout chosen at load is not redone.
    ''' </summary>
    Private Sub export_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        help1.Left = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Size.Width - 30
        help2.Left = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Size.Width - 30
        browse1.Left = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Size.Width - 70
        browse2.Left = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Size.Width - 70
        TextBox1.Width = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Size.Width - 14
        CheckBox1.Width = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Size.Width - 14
    End Sub
End Class
