' Shows a form that loads mileage records from the mmd file beside the executable, sorts them by
' date, and exports a filtered report as CSV or HTML. Load lays out the controls for the screen
' size, parses each line of the file into an exmanager object in arr, and then calls ascendDate,
' so both save routines walk the list in date order. The radio buttons keep dateSet in step with
' the Date Range choice. MenuItem1_Click reads the two pickers into dt1 and dt2 before calling
' saveCSV or saveHtml, which read those fields. Each save resets grandTotal and adds to it for
' every row it writes, while the help images call clicked, which starts \Windows\PegHelp.exe
' through CreateProcess.
Imports System
Imports System.IO
Imports System.Collections
Imports System.Reflection
Imports System.Runtime.InteropServices

Public Class report
    ''' <summary>
    ''' Holds every record Load reads, including those whose mod_char is "d"; the saves skip those
    ''' instead of the loader dropping them. The records property hands out this same list.
    ''' </summary>
    Private arr As New ArrayList
    ''' <summary>
    ''' True while Date Range is chosen. Load sets it from RadioButton2 and both radio Click
    ''' handlers set it; the saves test it to decide whether rows must fall between dt1 and dt2.
    ''' </summary>
    Private dateSet As Boolean
    ''' <summary>
    ''' Upper end of the report range, read from DateTimePickerTo by MenuItem1_Click before each
    ''' save; the row tests include this end.
    ''' </summary>
    Private dt2 As Date
    ''' <summary>
    ''' Lower end of the report range, read from DateTimePickerFrom by MenuItem1_Click; the row
    ''' tests include this end.
    ''' </summary>
    Private dt1 As Date
    ''' <summary>
    ''' Sum of the amount of every row a save writes; each save sets it back to zero first, so a
    ''' second export does not add to the first.
    ''' </summary>
    Private grandTotal As Double = 0
    ''' <summary>
    ''' Declares CreateProcess in Coredll.dll through platform invoke. clicked calls it with
    ''' IntPtr.Zero for the attribute, environment and directory pointers, and 0 for the inherit and
    ''' creation-flag arguments.
    ''' </summary>
    <DllImportAttribute("Coredll.dll", EntryPoint:="CreateProcess")> _
    Public Shared Function CreateProcess( _
            ByVal imageName As String, _
            ByVal cmdLine As String, _
            ByVal lpProcessAttributes As System.IntPtr, _
            ByVal lpThreadAttributes As System.IntPtr, _
            ByVal boolInheritHandles As Int32, _
            ByVal dwCreationFlags As Int32, _
            ByVal lpEnvironment As System.IntPtr, _
            ByVal lpCurrentDir As System.IntPtr, _
                ByVal si() As Byte, _
            ByVal pi As ProcessInfo _
        ) As Int32
    End Function
    ''' <summary>
    ''' Builds the controls through InitializeComponent; data loading waits for the Load event, so
    ''' the controls exist before report_Load positions them.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Starts \Windows\PegHelp.exe with the reports anchor of the help page as its command line. si
    ''' is a zero-filled buffer of 129 bytes (indices 0 to 128), passed where the startup data goes,
    ''' and pi is the process information object.
    ''' </summary>
    Public Function clicked() As Integer
        Dim si(128) As Byte 'create process struct + initialized, so we won't get an error
        Dim pi As New ProcessInfo 'procees info
        CreateProcess("\Windows\PegHelp.exe", "MileageManager.htm#reports", IntPtr.Zero, IntPtr.Zero, 0, 0, IntPtr.Zero, IntPtr.Zero, si, pi)
    End Function

    ''' <summary>
    ''' Returns arr itself, so items a caller adds or changes show up in the next save, and a list
    ''' assigned here is the one Load clears and refills.
    ''' </summary>
    Public Property records() As ArrayList
        Get
            Return arr
        End Get
        Set(ByVal Value As ArrayList)
            arr = Value
        End Set
    End Property

    ''' <summary>
    ''' Location gives the assembly's file path, and the mmd data file is looked up in its directory.
    ''' Field initializers run before the constructor body, so the path is ready when Load runs.
    ''' </summary>
    Dim fullAppName As String = System.Reflection.Assembly.GetExecutingAssembly.Location
    Dim fullAppPath As String = Path.GetDirectoryName(fullAppName)

    ''' <summary>
    ''' Runs once when the form loads. It places the controls for the screen size, sets defaults,
    ''' reads the mmd file into arr and sorts it. A failure while reading is shown in a message box,
    ''' and the records parsed before it stay in arr, after which ascendDate still runs on them.
    ''' </summary>
    Private Sub report_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Field index within the current line. It starts at 0 and is reset after each record is
        ' built, so each line fills tempArr from index 0.
        Dim t As Integer
        ' This array holds indices 0 to 10, the eleven fields of one record. A record with more
        ' fields raises IndexOutOfRangeException. The last Catch reports it and loading stops
        ' there.
        Dim tempArr(10) As String
        ' Starts as Nothing so Finally can tell whether the file was ever opened.
        Dim evoFile As FileStream = Nothing
        Dim reader As StreamReader
        Dim tempS As String
        Dim tempExp As exmanager
        ' Three layouts keyed on the exact screen size in pixels. The 480x640, 640x480 and 480x480
        ' branch uses about twice the default sizes, for example Label4.Height 38 against 19, and
        ' 320x320 sits between them. Any other size, including unlisted large screens, falls to
        ' the default branch.
        If System.Windows.Forms.Screen.PrimaryScreen.Bounds.Size = New Size(480, 640) Or System.Windows.Forms.Screen.PrimaryScreen.Bounds.Size = New Size(640, 480) Or System.Windows.Forms.Screen.PrimaryScreen.Bounds.Size = New Size(480, 480) Then
            Label4.Top = 1
            Label4.Height = 38
            Label5.Top = 44
            Label5.Height = 36
            Label5.Width = 172
            Label1.Top = 86
            Label1.Height = 36
            Label6.Top = 126
            Label6.Height = 36
            Label6.Width = 102
            Label2.Top = 244
            Label2.Height = 36
            Label8.Top = 1
            Label8.Height = 38
            Label7.Top = 50
            Label7.Height = 36
            Label7.Width = 116
            Label3.Top = 286
            Label3.Height = 36
            PictureBox1.Top = 62
            PictureBox2.Top = 140
            PictureBox3.Top = 64
            RadioButton1.Top = 160
            RadioButton1.Height = 40
            RadioButton2.Top = 202
            RadioButton2.Height = 40
            CheckBox1.Top = 90
            CheckBox1.Height = 40
            CheckBox2.Top = 134
            CheckBox2.Height = 40
            DateTimePickerFrom.Top = 244
            DateTimePickerFrom.Height = 40
            DateTimePickerFrom.Width = 160
            DateTimePickerTo.Top = 286
            DateTimePickerTo.Height = 40
            DateTimePickerTo.Width = 160
            typeCombo.Left = 224
            typeCombo.Top = 82
            typeCombo.Width = 200
            typeCombo.Height = 40
        ElseIf System.Windows.Forms.Screen.PrimaryScreen.Bounds.Size = New Size(320, 320) Then
            Label4.Top = 1
            Label4.Height = 22
            Label5.Top = 26
            Label5.Height = 21
            Label5.Width = 102
            Label1.Top = 52
            Label1.Height = 21
            Label6.Top = 76
            Label6.Height = 21
            Label6.Width = 60
            Label2.Top = 146
            Label2.Height = 21
            Label8.Top = 1
            Label8.Height = 22
            Label7.Top = 30
            Label7.Height = 21
            Label7.Width = 70
            Label3.Top = 172
            Label3.Height = 21
            PictureBox1.Top = 38
            PictureBox2.Top = 84
            PictureBox3.Top = 38
            RadioButton1.Top = 96
            RadioButton1.Height = 24
            RadioButton2.Top = 121
            RadioButton2.Height = 24
            CheckBox1.Top = 54
            CheckBox1.Height = 24
            CheckBox2.Top = 80
            CheckBox2.Height = 24
            DateTimePickerFrom.Top = 146
            DateTimePickerFrom.Height = 24
            DateTimePickerFrom.Width = 132
            DateTimePickerTo.Top = 172
            DateTimePickerTo.Height = 24
            DateTimePickerTo.Width = 132
            typeCombo.Left = 134
            typeCombo.Top = 49
            typeCombo.Width = 120
            typeCombo.Height = 24
        Else
            ' Default layout for every screen size not matched above.
            Label4.Top = 1
            Label4.Height = 19
            Label5.Top = 22
            Label5.Height = 18
            Label5.Width = 85
            Label1.Top = 43
            Label1.Height = 18
            Label6.Top = 63
            Label6.Height = 18
            Label6.Width = 50
            Label2.Top = 122
            Label2.Height = 18
            Label8.Top = 1
            Label8.Height = 19
            Label7.Top = 25
            Label7.Height = 18
            Label7.Width = 58
            Label3.Top = 143
            Label3.Height = 18
            PictureBox1.Top = 31
            PictureBox2.Top = 70
            PictureBox3.Top = 32
            RadioButton1.Top = 80
            RadioButton1.Height = 20
            RadioButton2.Top = 101
            RadioButton2.Height = 20
            CheckBox1.Top = 45
            CheckBox1.Height = 20
            CheckBox2.Top = 67
            CheckBox2.Height = 20
            DateTimePickerFrom.Top = 122
            DateTimePickerFrom.Height = 20
            DateTimePickerFrom.Width = 110
            DateTimePickerTo.Top = 143
            DateTimePickerTo.Height = 20
            DateTimePickerTo.Width = 110
            typeCombo.Left = 112
            typeCombo.Top = 41
            typeCombo.Width = 100
            typeCombo.Height = 20
        End If
        ' Both pickers are shown in every layout; whether they can be used is left to the radio
        ' Click handlers.
        DateTimePickerFrom.Visible = True
        DateTimePickerTo.Visible = True
        typeCombo.SelectedIndex = 0 'by default display all types of expenses
        dateSet = RadioButton2.Checked 'rows follow the range while Date Range is checked
        ' The widths below follow the screen width, not the form width. Resize repeats the same
        ' assignments, so a change here must be made there too.
        TabControl1.Height = Me.ClientSize.Height() 'sets the height of the TabControl upon form resize
        TabControl1.Width = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Size.Width 'sets the width of the TabControl upon form resize
        Label4.Width = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Size.Width - 28 'sets the width of the label upon form resize
        Label8.Width = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Size.Width - 28 'sets the width of the label upon form resize
        ' Each picture box starts 4 pixels right of its label and runs to 5 pixels short of the
        ' screen edge. On a 240-pixel screen with Label5.Width 85, PictureBox1.Left is 89 and its
        ' width is 240 - 94 = 146. The lefts must be set before the widths, which read them.
        PictureBox1.Left = 4 + Label5.Width
        PictureBox2.Left = 4 + Label6.Width
        PictureBox3.Left = 4 + Label7.Width
        PictureBox1.Width = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Size.Width - (PictureBox1.Left + 5) 'sets the width of the picture box upon form resize
        PictureBox2.Width = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Size.Width - (PictureBox2.Left + 5) 'sets the width of the picture box upon form resize
        PictureBox3.Width = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Size.Width - (PictureBox3.Left + 5) 'sets the width of the picture box upon form resize
        CheckBox1.Width = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Size.Width - 6 'sets the width of the check box upon form resize
        CheckBox2.Width = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Size.Width - 6 'sets the width of the check box upon form resize
        RadioButton1.Width = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Size.Width - 12 'sets the width of the radio button upon form resize
        RadioButton2.Width = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Size.Width - 12 'sets the width of the radio button upon form resize
        ' help1 and help3 sit 24 pixels from the right edge. help2 and help4 sit at the same
        ' spots, so the MouseDown handlers can swap one for the other.
        help1.Left = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Size.Width - 24
        help2.Left = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Size.Width - 24
        help3.Left = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Size.Width - 24
        help4.Left = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Size.Width - 24
        'read from evolute file and populate the arraylist
        Try
            ' Cleared first so loading again does not append duplicates to records already in the
            ' list.
            arr.Clear()
            ' Open the existing file for reading
            If File.Exists(fullAppPath & "/mmd") Then
                evoFile = New FileStream(fullAppPath & "/mmd", FileMode.Open, FileAccess.Read)
            Else
                MsgBox("No records found.", MsgBoxStyle.Information)
                Exit Sub
            End If
            reader = New StreamReader(evoFile) 'attach reader to file
            ' Read until the end of file is reached
            While reader.Read() <> -1
                tempS = reader.ReadLine
                ' An empty line ends reading altogether, so any lines after a blank one are never
                ' loaded.
                If tempS = "" Then
                    Exit While
                End If
                'read one line and split into an array
                While tempS.Length > 0
                    If tempS.IndexOf(",") = -1 Then
                        ' Text after the semicolon stays in tempS and becomes further fields of
                        ' the same record.
                        tempArr(t) = tempS.Substring(0, tempS.IndexOf(";"))
                        tempS = tempS.Remove(0, tempS.IndexOf(";") + 1)
                    Else
                        ' A field holding a semicolon is kept whole here, because only the comma
                        ' is looked for while one remains.
                        tempArr(t) = tempS.Substring(0, tempS.IndexOf(","))
                        If (tempS.Length = 0) Then
                            Exit While
                        End If
                        tempS = tempS.Remove(0, tempS.IndexOf(",") + 1)
                    End If
                    t += 1
                End While
                ' arrays created
                tempExp = New exmanager
                ' Field order is: 0 mod_char, 1 id, 2 date, 3 amount, 4 description, 5 and 6
                ' odometer, 7 type, 9 distance, 10 rate. Index 8 is never read. Non-numeric text
                ' in fields 1, 3, 9 or 10 makes the conversion throw, which the last Catch
                ' reports, so only the records added before that line are kept.
                tempExp.id = CInt(tempArr(1))
                ' CChar keeps only the first character of field 0; the saves skip a record whose
                ' character is "d".
                tempExp.mod_char = CChar(tempArr(0))
                ' Amount, distance and rate are parsed with the invariant culture, so the file
                ' must use a period as the decimal separator whatever the device's regional
                ' settings.
                tempExp.amount = Double.Parse(tempArr(3), CultureInfo.InvariantCulture)
                ' The date stays as text; ascendDate and the range filters parse it with CDate
                ' each time they use it.
                tempExp.dates = tempArr(2)
                tempExp.description = FromRecordText(tempArr(4))
                tempExp.oStart = FromRecordText(tempArr(5))
                tempExp.oFinish = FromRecordText(tempArr(6))
                tempExp.type = FromRecordText(tempArr(7))
                tempExp.distance = Double.Parse(tempArr(9), CultureInfo.InvariantCulture)
                tempExp.rate = Double.Parse(tempArr(10), CultureInfo.InvariantCulture)
                arr.Add(tempExp)
                ' Any exception leaves the Try at once, so t only needs resetting after a record
                ' that was fully built.
                t = 0
            End While
            ' Close the stream
            reader.Close()
            evoFile.Close()
        Catch ex As System.ArgumentOutOfRangeException
            MsgBox(ex.ToString & "")
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ' Runs on every exit, including the early Exit Sub; closing a FileStream already
            ' closed at the end of the Try has no further effect.
            If evoFile IsNot Nothing Then evoFile.Close()
        End Try
        ' Sorting after the Try means records loaded before a read error are still ordered. The
        ' saves write rows in arr order, so the report comes out by date.
        ascendDate()
    End Sub

    ''' <summary>
    ''' Choosing all dates disables the pickers and clears dateSet, so the saves include records
    ''' whatever their date.
    ''' </summary>
    Private Sub RadioButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.Click
        If RadioButton1.Checked Then
            DateTimePickerFrom.Enabled = False
            DateTimePickerTo.Enabled = False
        End If
        dateSet = False
    End Sub

    ''' <summary>
    ''' Choosing Date Range enables the pickers and sets dateSet, which makes the saves keep only
    ''' rows dated from dt1 through dt2.
    ''' </summary>
    Private Sub RadioButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.Click
        If RadioButton2.Checked Then
            DateTimePickerFrom.Enabled = True
            DateTimePickerTo.Enabled = True
        End If
        dateSet = True
    End Sub

    ''' <summary>
    ''' Export command: reads the range, checks it, asks for a file name and hands off to the
    ''' matching save.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' Both pickers are parsed on every export, even when no range is in use; the saves print
        ' them only when RadioButton2 is checked.
        dt1 = CDate(DateTimePickerFrom.Text)
        dt2 = CDate(DateTimePickerTo.Text)
        ' The order check applies only with dateSet. A From date later than the To date is refused
        ' before any dialog opens. Equal dates are accepted and keep records whose parsed date
        ' equals them.
        If dateSet AndAlso dt1.CompareTo(dt2) > 0 Then
            MsgBox("Invalid date range selected.", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' CreateDirectory does nothing if the folder already exists, so the dialog can always
        ' start there.
        Directory.CreateDirectory("\My Documents\MileageManager")
        ' Any error while setting the start folder is dropped so the dialog still opens.
        Try
            SaveFileDialog1.InitialDirectory = "\My Documents\MileageManager"
        Catch ex1 As Exception
        End Try
        ' When dr is 0 the dialog proposes a .csv name and saveCSV runs after OK; when it is 1, an
        ' .html name and saveHtml. For any other value the dialog keeps its current settings and
        ' neither save runs.
        If (dr = 0) Then
            SaveFileDialog1.FileName = "Mileage Report.csv"
            SaveFileDialog1.Filter = "Comma Separated Values File|*.csv"
        ElseIf (dr = 1) Then
            SaveFileDialog1.FileName = "Mileage Report.html"
            SaveFileDialog1.Filter = "HTML Document|*.html"
        End If
        SaveFileDialog1.FilterIndex = 1

        Dim Msg As Integer
        ' Only OK leads to a save, and cancelling writes nothing. The chosen name stays in
        ' SaveFileDialog1.FileName, which both saves read.
        Msg = SaveFileDialog1.ShowDialog()
        If Msg = DialogResult.OK Then
            If (dr = 0) Then
                saveCSV()
            ElseIf (dr = 1) Then
                saveHtml()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the report as comma-separated text to the chosen file: a title, an optional From/To
    ''' line, a header whose columns follow the two check boxes, one row per kept record and a Total
    ''' row. A record is kept when its mod_char is not "d" and its type matches typeCombo. With
    ''' dateSet, its date must also lie from dt1 to dt2 inclusive.
    ''' </summary>
    Sub saveCSV()
        Dim t As Integer
        Dim tempString As String = ""
        grandTotal = 0
        Dim evoFile As FileStream
        ' Create makes the file exist with no content. It is then reopened with Open and Write,
        ' which does not truncate, so the earlier step is what stops bytes from a longer old
        ' report being left at the end.
        evoFile = New FileStream(SaveFileDialog1.FileName, FileMode.Create)
        evoFile.Close()
        evoFile = New FileStream(SaveFileDialog1.FileName, FileMode.Open, FileAccess.Write)
        Try
            Dim extemp As exmanager
            Dim Writer As New StreamWriter(evoFile)
            Writer.WriteLine("Mileage Report")
            Writer.WriteLine("")
            ' The From/To line follows RadioButton2.Checked and row filtering below follows
            ' dateSet. Load and the radio Click handlers keep the two in step.
            If RadioButton2.Checked Then
                ' CStr writes dt1 and dt2 in the device's date format, so this line follows the
                ' regional settings.
                Writer.WriteLine("From:," & CStr(dt1) & ",To:," & CStr(dt2))
                Writer.WriteLine("")
            End If

            ' Header columns are Date and Trip Purpose, then two odometer columns when CheckBox2
            ' is checked, distance and rate when CheckBox1 is checked, and finally Amount. The
            ' rows and the Total padding follow the same order and conditions, so a new column
            ' must be added to all three together.
            tempString = "Date,Trip Purpose,"
            If CheckBox2.Checked Then
                tempString = tempString & "Odometer Start,Odometer Finish,"
            End If
            If CheckBox1.Checked Then
                tempString = tempString & "Distance,Reimbursement Rate,"
            End If
            tempString = tempString & "Amount"
            Writer.WriteLine(tempString)
            Writer.WriteLine("")
            tempString = ""

            For t = 0 To arr.Count - 1
                extemp = CType(arr.Item(t), exmanager)
                If extemp.mod_char <> "d" Then 'deleted records are skipped
                    ' typeCombo index 0 keeps every type, 1 keeps type "Business" and 2 keeps type
                    ' "Personal". Any other index writes no rows, and the total stays 0.00.
                    If typeCombo.SelectedIndex = 0 Then
                        If Not dateSet Then
                            ' Text fields pass through CsvField, while the date is written as
                            ' stored. Each row ends with a comma after the amount.
                            tempString = tempString & extemp.dates & "," & CsvField(extemp.description) & ","
                            If CheckBox2.Checked Then
                                tempString = tempString & CsvField(extemp.oStart) & "," & CsvField(extemp.oFinish) & ","
                            End If
                            If CheckBox1.Checked Then
                                ' The rate format #0.000 gives three decimals, so 0.5 becomes
                                ' 0.500; distance uses ToString with no fixed format.
                                tempString = tempString & CsvField(extemp.distance.ToString) & "," & CsvField(Format(extemp.rate, "#0.000")) & ","
                            End If
                            ' The format #0.00 rounds to two places and keeps a leading zero: 12.5
                            ' gives 12.50 and 0.456 gives 0.46.
                            tempString = tempString & CsvField(Format(extemp.amount, "#0.00")) & ","
                            ' Only amounts of written rows are added, so the total matches the
                            ' rows shown.
                            grandTotal = grandTotal + extemp.amount
                            Writer.WriteLine(tempString)
                            tempString = ""
                        Else
                            ' The range test includes both ends, so a record on the same day as
                            ' dt1 or dt2 is kept. A stored date that CDate cannot read throws, and
                            ' the Catch shows the error and closes the file.
                            Dim tempDate As Date
                            tempDate = CDate(extemp.dates)
                            If ((dt1.CompareTo(tempDate) <= 0) And (dt2.CompareTo(tempDate) >= 0)) Then
                                tempString = tempString & extemp.dates & "," & CsvField(extemp.description) & ","
                                If CheckBox2.Checked Then
                                    tempString = tempString & CsvField(extemp.oStart) & "," & CsvField(extemp.oFinish) & ","
                                End If
                                If CheckBox1.Checked Then
                                    tempString = tempString & CsvField(extemp.distance.ToString) & "," & CsvField(Format(extemp.rate, "#0.000")) & ","
                                End If
                                tempString = tempString & CsvField(Format(extemp.amount, "#0.00")) & ","
                                grandTotal = grandTotal + extemp.amount
                                Writer.WriteLine(tempString)
                                tempString = ""
                            End If
                        End If
                    ElseIf typeCombo.SelectedIndex = 1 Then
                        'business
                        If Not dateSet And extemp.type = "Business" Then
                            tempString = tempString & extemp.dates & "," & CsvField(extemp.description) & ","
                            If CheckBox2.Checked Then
                                tempString = tempString & CsvField(extemp.oStart) & "," & CsvField(extemp.oFinish) & ","
                            End If
                            If CheckBox1.Checked Then
                                tempString = tempString & CsvField(extemp.distance.ToString) & "," & CsvField(Format(extemp.rate, "#0.000")) & ","
                            End If
                            tempString = tempString & CsvField(Format(extemp.amount, "#0.00")) & ","
                            grandTotal = grandTotal + extemp.amount
                            Writer.WriteLine(tempString)
                            tempString = ""
                        Else
                            ' Reached when dateSet is on, and also for non-Business records
                            ' without it. In the second case the date is still parsed and the type
                            ' test then rejects the row. And does not short-circuit, so every
                            ' condition is evaluated.
                            Dim tempDate As Date
                            tempDate = CDate(extemp.dates)
                            If ((dt1.CompareTo(tempDate) <= 0) And (dt2.CompareTo(tempDate) >= 0)) And extemp.type = "Business" Then
                                tempString = tempString & extemp.dates & "," & CsvField(extemp.description) & ","
                                If CheckBox2.Checked Then
                                    tempString = tempString & CsvField(extemp.oStart) & "," & CsvField(extemp.oFinish) & ","
                                End If
                                If CheckBox1.Checked Then
                                    tempString = tempString & CsvField(extemp.distance.ToString) & "," & CsvField(Format(extemp.rate, "#0.000")) & ","
                                End If
                                tempString = tempString & CsvField(Format(extemp.amount, "#0.00")) & ","
                                grandTotal = grandTotal + extemp.amount
                                Writer.WriteLine(tempString)
                                tempString = ""
                            End If
                        End If
                    ElseIf typeCombo.SelectedIndex = 2 Then
                        ' Mirrors the Business branch with "Personal". The row-building code is
                        ' repeated in six places here and six in saveHtml, so a change to the row
                        ' format must be made in each.
                        If Not dateSet And extemp.type = "Personal" Then
                            tempString = tempString & extemp.dates & "," & CsvField(extemp.description) & ","
                            If CheckBox2.Checked Then
                                tempString = tempString & CsvField(extemp.oStart) & "," & CsvField(extemp.oFinish) & ","
                            End If
                            If CheckBox1.Checked Then
                                tempString = tempString & CsvField(extemp.distance.ToString) & "," & CsvField(Format(extemp.rate, "#0.000")) & ","
                            End If
                            tempString = tempString & CsvField(Format(extemp.amount, "#0.00")) & ","
                            grandTotal = grandTotal + extemp.amount
                            Writer.WriteLine(tempString)
                            tempString = ""
                        Else
                            Dim tempDate As Date
                            tempDate = CDate(extemp.dates)
                            If ((dt1.CompareTo(tempDate) <= 0) And (dt2.CompareTo(tempDate) >= 0)) And extemp.type = "Personal" Then
                                tempString = tempString & extemp.dates & "," & CsvField(extemp.description) & ","
                                If CheckBox2.Checked Then
                                    tempString = tempString & CsvField(extemp.oStart) & "," & CsvField(extemp.oFinish) & ","
                                End If
                                If CheckBox1.Checked Then
                                    tempString = tempString & CsvField(extemp.distance.ToString) & "," & CsvField(Format(extemp.rate, "#0.000")) & ","
                                End If
                                tempString = tempString & CsvField(Format(extemp.amount, "#0.00")) & ","
                                grandTotal = grandTotal + extemp.amount
                                Writer.WriteLine(tempString)
                                tempString = ""
                            End If
                        End If
                    End If
                End If
            Next
            ' Total and one empty cell fill the Date and Trip Purpose columns, and each checked
            ' box adds two empty cells, so the sum lands under Amount. With both boxes checked the
            ' line is Total,,,,,, followed by the sum in the seventh column.
            Writer.WriteLine("")
            tempString = "Total,,"
            If CheckBox2.Checked Then
                tempString = tempString & ",,"
            End If
            If CheckBox1.Checked Then
                tempString = tempString & ",,"
            End If
            tempString = tempString & CsvField(Format(grandTotal, "#0.00")) & ","
            Writer.WriteLine(tempString)
            Writer.Close()
            evoFile.Close()
            ' Shown only after the writer and file closed without error.
            MsgBox("Mileage Report saved.", MsgBoxStyle.Information)
        Catch ex As Exception
            ' The file is closed and the error is shown instead of the saved message.
            evoFile.Close()
            MsgBox("Exception" & ex.ToString())
        End Try
    End Sub

    ''' <summary>
    ''' Writes the same report as saveCSV, with the same row filter, as an HTML page: a title block
    ''' with an optional From/To row, a table header that follows the check boxes, one table row per
    ''' kept record and a Total row. The description is encoded with WebUtility.HtmlEncode, and the
    ''' other cells are written as stored.
    ''' </summary>
    Sub saveHtml()
        Dim t As Integer
        Dim tempString As String = ""
        grandTotal = 0
        Dim evoFile As FileStream
        ' Same create-then-reopen step as saveCSV, leaving an empty file for the writer.
        evoFile = New FileStream(SaveFileDialog1.FileName, FileMode.Create)
        evoFile.Close()
        evoFile = New FileStream(SaveFileDialog1.FileName, FileMode.Open, FileAccess.Write)
        Try
            Dim extemp As exmanager
            Dim Writer As New StreamWriter(evoFile)
            Writer.WriteLine("<html><head><title>Mileage Report</title></head>")
            Writer.WriteLine("<body style=""font-family: Verdana; font-size: 10pt"">")
            Writer.WriteLine("<p><b>Mileage Report</b><br><hr>")
            Writer.WriteLine("<table border=""0"" cellpadding=""0"" cellspacing=""0"" style=""border-collapse:"" collapse bordercolor=""#111111"" width=""100%"">")
            Writer.WriteLine("<tr><td width=""100%"" colspan=""4"">&nbsp;</td></tr>")
            ' From and To use four cells of 6, 52, 4 and 38 percent, adding to 100, inside the
            ' first table, whose spacer rows span four columns.
            If RadioButton2.Checked Then
                Writer.WriteLine("<tr><td width=""6%""><b><font size=""1"">From:</font></b></td>")
                Writer.WriteLine("<td width=""52%""><font size=""1"">" & CStr(dt1) & "</font></td><td width=""4%""><b><font size=""1"">To:</font></b></td><td width=""38%""><font size=""1"">" & CStr(dt2) & "</font></td></tr>")
            End If
            Writer.WriteLine("<tr><td width=""100%"" colspan=""4"">&nbsp;</td></tr></table><hr color=""#808080"" size=""1"">")
            ' Second table: its rule and spacer rows span seven columns, the most a row can have
            ' with both boxes checked (Date, Trip Purpose, two odometer, distance, rate and
            ' Amount).
            Writer.WriteLine("<table border=""0"" cellpadding=""0"" cellspacing=""0"" style=""border-collapse: collapse; font-family:Verdana; font-size:8pt"" bordercolor=""#808080"" width=""100%"">")
            Writer.WriteLine("<tr><td width=""10%"" align=""center""><b><font size=""1"">Date</font></b></td>")
            Writer.WriteLine("<td width=""23%"" align=""center""><b><font size=""1"">Trip Purpose</font></b></td>")
            If CheckBox2.Checked Then
                Writer.WriteLine("<td width=""13%"" align=""center""><b><font size=""1"">Odometer Start</font></b></td>")
                Writer.WriteLine("<td width=""13%"" align=""center""><b><font size=""1"">Odometer Finish</font></b></td>")
            End If
            If CheckBox1.Checked Then
                Writer.WriteLine("<td width=""14%"" align=""center""><b><font size=""1"">Distance</font></b></td>")
                Writer.WriteLine("<td width=""14%"" align=""center""><b><font size=""1"">Reimbursement Rate</font></b></td>")
            End If
            Writer.WriteLine("<td width=""13%"" align=""center""><b><font size=""1"">Amount</font></b></td>")
            Writer.WriteLine("</tr><tr><td width=""100%"" colspan=""7""><hr color=""#808080"" size=""1""></td></tr>")
            Writer.WriteLine("<tr><td width=""100%"" colspan=""7"">&nbsp;</td></tr>")
            ' Same filter as saveCSV. typeCombo picks all, Business or Personal, dateSet adds the
            ' inclusive dt1 to dt2 test, and records marked "d" are skipped.
            For t = 0 To arr.Count - 1
                extemp = CType(arr.Item(t), exmanager)
                If extemp.mod_char <> "d" Then 'deleted records are skipped
                    If typeCombo.SelectedIndex = 0 Then
                        If Not dateSet Then
                            Writer.WriteLine("<tr>")
                            Writer.WriteLine("<td width=""10%"" align=""right"">" & extemp.dates & "&nbsp;&nbsp;</td>" & "<td width=""23%"">" & Net.WebUtility.HtmlEncode(extemp.description) & "</td>")
                            If CheckBox2.Checked Then
                                Writer.WriteLine("<td width=""13%"" align=""left"">&nbsp;&nbsp;" & extemp.oStart & "</td>")
                                Writer.WriteLine("<td width=""13%"" align=""left"">&nbsp;&nbsp;" & extemp.oFinish & "</td>")
                            End If
                            If CheckBox1.Checked Then
                                Writer.WriteLine("<td width=""14%"" align=""right"">" & extemp.distance.ToString & "</td>")
                                Writer.WriteLine("<td width=""14%"" align=""right"">" & Format(extemp.rate, "#0.000") & " </td>")
                            End If
                            ' The text from curCodes(dc) follows every amount after a space, and
                            ' it also follows the total.
                            Writer.WriteLine("<td width=""13%"" align=""right"">" & Format(extemp.amount, "#0.00") & " " & curCodes(dc) & "</td>")
                            grandTotal = grandTotal + extemp.amount
                            Writer.WriteLine("</tr>")
                        Else
                            Dim tempDate As Date
                            tempDate = CDate(extemp.dates)
                            If ((dt1.CompareTo(tempDate) <= 0) And (dt2.CompareTo(tempDate) >= 0)) Then
                                Writer.WriteLine("<tr>")
                                Writer.WriteLine("<td width=""10%"" align=""right"">" & extemp.dates & "&nbsp;&nbsp;</td>" & "<td width=""23%"">" & Net.WebUtility.HtmlEncode(extemp.description) & "</td>")
                                If CheckBox2.Checked Then
                                    Writer.WriteLine("<td width=""13%"" align=""left"">&nbsp;&nbsp;" & extemp.oStart & "</td>")
                                    Writer.WriteLine("<td width=""13%"" align=""left"">&nbsp;&nbsp;" & extemp.oFinish & "</td>")
                                End If
                                If CheckBox1.Checked Then
                                    Writer.WriteLine("<td width=""14%"" align=""right"">" & extemp.distance.ToString & "</td>")
                                    Writer.WriteLine("<td width=""14%"" align=""right"">" & Format(extemp.rate, "#0.000") & " </td>")
                                End If
                                Writer.WriteLine("<td width=""13%"" align=""right"">" & Format(extemp.amount, "#0.00") & " " & curCodes(dc) & "</td>")
                                grandTotal = grandTotal + extemp.amount
                                Writer.WriteLine("</tr>")
                            End If
                        End If
                    ElseIf typeCombo.SelectedIndex = 1 Then
                        'business
                        If Not dateSet And extemp.type = "Business" Then
                            Writer.WriteLine("<tr>")
                            Writer.WriteLine("<td width=""10%"" align=""right"">" & extemp.dates & "&nbsp;&nbsp;</td>" & "<td width=""23%"">" & Net.WebUtility.HtmlEncode(extemp.description) & "</td>")
                            If CheckBox2.Checked Then
                                Writer.WriteLine("<td width=""13%"" align=""left"">&nbsp;&nbsp;" & extemp.oStart & "</td>")
                                Writer.WriteLine("<td width=""13%"" align=""left"">&nbsp;&nbsp;" & extemp.oFinish & "</td>")
                            End If
                            If CheckBox1.Checked Then
                                Writer.WriteLine("<td width=""14%"" align=""right"">" & extemp.distance.ToString & "</td>")
                                Writer.WriteLine("<td width=""14%"" align=""right"">" & Format(extemp.rate, "#0.000") & " </td>")
                            End If
                            Writer.WriteLine("<td width=""13%"" align=""right"">" & Format(extemp.amount, "#0.00") & " " & curCodes(dc) & "</td>")
                            grandTotal = grandTotal + extemp.amount
                            Writer.WriteLine("</tr>")
                        Else
                            ' As in saveCSV, non-Business records without dateSet land here too;
                            ' their date is parsed and the type test rejects them.
                            Dim tempDate As Date
                            tempDate = CDate(extemp.dates)
                            If ((dt1.CompareTo(tempDate) <= 0) And (dt2.CompareTo(tempDate) >= 0)) And extemp.type = "Business" Then
                                Writer.WriteLine("<tr>")
                                Writer.WriteLine("<td width=""10%"" align=""right"">" & extemp.dates & "&nbsp;&nbsp;</td>" & "<td width=""23%"">" & Net.WebUtility.HtmlEncode(extemp.description) & "</td>")
                                If CheckBox2.Checked Then
                                    Writer.WriteLine("<td width=""13%"" align=""left"">&nbsp;&nbsp;" & extemp.oStart & "</td>")
                                    Writer.WriteLine("<td width=""13%"" align=""left"">&nbsp;&nbsp;" & extemp.oFinish & "</td>")
                                End If
                                If CheckBox1.Checked Then
                                    Writer.WriteLine("<td width=""14%"" align=""right"">" & extemp.distance.ToString & "</td>")
                                    Writer.WriteLine("<td width=""14%"" align=""right"">" & Format(extemp.rate, "#0.000") & " </td>")
                                End If
                                Writer.WriteLine("<td width=""13%"" align=""right"">" & Format(extemp.amount, "#0.00") & " " & curCodes(dc) & "</td>")
                                grandTotal = grandTotal + extemp.amount
                                Writer.WriteLine("</tr>")
                            End If
                        End If
                    ElseIf typeCombo.SelectedIndex = 2 Then
                        If Not dateSet And extemp.type = "Personal" Then
                            Writer.WriteLine("<tr>")
                            Writer.WriteLine("<td width=""10%"" align=""right"">" & extemp.dates & "&nbsp;&nbsp;</td>" & "<td width=""23%"">" & Net.WebUtility.HtmlEncode(extemp.description) & "</td>")
                            If CheckBox2.Checked Then
                                Writer.WriteLine("<td width=""13%"" align=""left"">&nbsp;&nbsp;" & extemp.oStart & "</td>")
                                Writer.WriteLine("<td width=""13%"" align=""left"">&nbsp;&nbsp;" & extemp.oFinish & "</td>")
                            End If
                            If CheckBox1.Checked Then
                                Writer.WriteLine("<td width=""14%"" align=""right"">" & extemp.distance.ToString & "</td>")
                                Writer.WriteLine("<td width=""14%"" align=""right"">" & Format(extemp.rate, "#0.000") & " </td>")
                            End If
                            Writer.WriteLine("<td width=""13%"" align=""right"">" & Format(extemp.amount, "#0.00") & " " & curCodes(dc) & "</td>")
                            grandTotal = grandTotal + extemp.amount
                            Writer.WriteLine("</tr>")
                        Else
                            ' Same fall-through as the Business branch, with "Personal" as the
                            ' type tested.
                            Dim tempDate As Date
                            tempDate = CDate(extemp.dates)
                            If ((dt1.CompareTo(tempDate) <= 0) And (dt2.CompareTo(tempDate) >= 0)) And extemp.type = "Personal" Then
                                Writer.WriteLine("<tr>")
                                Writer.WriteLine("<td width=""10%"" align=""right"">" & extemp.dates & "&nbsp;&nbsp;</td>" & "<td width=""23%"">" & Net.WebUtility.HtmlEncode(extemp.description) & "</td>")
                                If CheckBox2.Checked Then
                                    Writer.WriteLine("<td width=""13%"" align=""left"">&nbsp;&nbsp;" & extemp.oStart & "</td>")
                                    Writer.WriteLine("<td width=""13%"" align=""left"">&nbsp;&nbsp;" & extemp.oFinish & "</td>")
                                End If
                                If CheckBox1.Checked Then
                                    Writer.WriteLine("<td width=""14%"" align=""right"">" & extemp.distance.ToString & "</td>")
                                    Writer.WriteLine("<td width=""14%"" align=""right"">" & Format(extemp.rate, "#0.000") & " </td>")
                                End If
                                Writer.WriteLine("<td width=""13%"" align=""right"">" & Format(extemp.amount, "#0.00") & " " & curCodes(dc) & "</td>")
                                grandTotal = grandTotal + extemp.amount
                                Writer.WriteLine("</tr>")
                            End If
                        End If
                    End If
                End If
            Next
            ' Closing rows span all seven columns whatever columns are shown.
            Writer.WriteLine("<tr><td width=""100%"" colspan=""7"">&nbsp;</td></tr>")
            Writer.WriteLine("<tr><td width=""100%"" colspan=""7""><hr color=""#808080"" size=""1""></td></tr>")
            ' The Total row follows the optional columns. With both boxes checked, blank cells
            ' span 3 and 2 columns, then the label and amount fill the last two of seven. With
            ' only one box, a 3-column blank plus the label and amount make five cells for five
            ' header columns. With neither, the label spans Date and Trip Purpose and the sum sits
            ' under Amount.
            If CheckBox1.Checked And CheckBox2.Checked Then
                Writer.WriteLine("<tr><td width=""46%"" colspan=""3"">&nbsp;</td>")
                Writer.WriteLine("<td width=""27%"" colspan=""2"">&nbsp;</td>")
                Writer.WriteLine("<td width=""14%""><p align=""right""><b>Total: </b></td>")
                Writer.WriteLine("<td width=""13%"" align=""right""><b>" & Format(grandTotal, "#0.00") & " " & curCodes(dc) & "</b></td></tr>")
            ElseIf CheckBox1.Checked And Not CheckBox2.Checked Then
                Writer.WriteLine("<tr><td width=""46%"" colspan=""3"">&nbsp;</td>")
                Writer.WriteLine("<td width=""14%""><p align=""right""><b>Total: </b></td>")
                Writer.WriteLine("<td width=""13%"" align=""right""><b>" & Format(grandTotal, "#0.00") & " " & curCodes(dc) & "</b></td></tr>")
            ElseIf Not CheckBox1.Checked And CheckBox2.Checked Then
                Writer.WriteLine("<tr><td width=""46%"" colspan=""3"">&nbsp;</td>")
                Writer.WriteLine("<td width=""13%""><p align=""right""><b>Total: </b></td>")
                Writer.WriteLine("<td width=""13%"" align=""right""><b>" & Format(grandTotal, "#0.00") & " " & curCodes(dc) & "</b></td></tr>")
            Else
                Writer.WriteLine("<tr><td width=""33%"" colspan=""2""><p align=""right""><b>Total: </b></td>")
                Writer.WriteLine("<td width=""13%"" align=""right""><b>" & Format(grandTotal, "#0.00") & " " & curCodes(dc) & "</b></td>")
                Writer.WriteLine("<td width=""26%"" colspan=""2"">&nbsp;</td></tr>")
            End If
            ' Closes the second table and the page; the From/To table was closed earlier.
            Writer.WriteLine("<tr><td width=""100%"" colspan=""7""><hr color=""#808080"" size=""1""></td></tr></table></body></html>")
            Writer.Close()
            evoFile.Close()
            ' This is reached only when every write succeeded. A failure goes to the catch, which
            ' shows it and closes the partly written file.
            MsgBox("Mileage Report saved.", MsgBoxStyle.Information)
        Catch ex As Exception
            evoFile.Close()
            MsgBox("Exception" & ex.ToString())
        End Try
    End Sub

    ''' <summary>
    ''' Selection sort of arr by ascending date. Each pass picks the earliest remaining date using a
    ''' strict &gt;, so the first of several equal dates is the one moved forward. Dates are stored
    ''' as text and parsed with CDate on every comparison, which means about n*n/2 parses for n
    ''' records. A date CDate cannot parse ends the sort with a message, which leaves the list
    ''' partly sorted.
    ''' </summary>
    Sub ascendDate()
        Dim i, j, earliest As Integer
        Dim temp As String
        Dim nextExp, currentExp, swapExp As exmanager
        Try
            earliest = 0
            ' With zero or one record the outer loop does not run, since arr.Count - 2 is below 0.
            For i = 0 To arr.Count - 2
                currentExp = CType(arr.Item(i), exmanager)
                temp = currentExp.dates
                earliest = i
                ' Positions before i are already in final order, so only later ones are scanned.
                For j = i + 1 To arr.Count - 1
                    nextExp = CType(arr.Item(j), exmanager)
                    If CDate(temp) > CDate(nextExp.dates) Then
                        earliest = j
                        ' temp holds the earliest date text seen so far in this pass, so each
                        ' comparison is against the current minimum, not the item at i.
                        temp = nextExp.dates
                    End If
                Next
                ' When earliest equals i this swaps the item with itself, which leaves the list
                ' unchanged.
                swapExp = CType(arr.Item(i), exmanager)
                arr.Item(i) = arr.Item(earliest)
                arr.Item(earliest) = swapExp
            Next
        Catch ex As System.Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' help1 and help2 share one spot; hiding one and showing the other gives a pressed look while
    ''' the pointer is down.
    ''' </summary>
    Private Sub help1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles help1.MouseDown
        help1.Visible = False : help2.Visible = True
    End Sub

    ''' <summary>
    ''' Release restores the normal image and then opens help at the reports topic through clicked.
    ''' </summary>
    Private Sub help1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles help1.MouseUp
        help1.Visible = True : help2.Visible = False
        clicked()
    End Sub

    ''' <summary>
    ''' Same pressed-image swap for the second help pair, help3 and help4.
    ''' </summary>
    Private Sub help3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles help3.MouseDown
        help3.Visible = False : help4.Visible = True
    End Sub

    ''' <summary>
    ''' Restores help3 and opens the same reports help topic as help1.
    ''' </summary>
    Private Sub help3_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles help3.MouseUp
        help3.Visible = True : help4.Visible = False
        clicked()
    End Sub

    ''' <summary>
    ''' Closes the form without writing anything.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Repeats Load's width and position steps whenever the form is resized. Only
    ''' TabControl1.Height follows the new client height; the other tops and heights that Load chose
    ''' by screen size stay as they were.
    ''' </summary>
    Private Sub report_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        TabControl1.Height = Me.ClientSize.Height() 'sets the height of the TabControl upon form resize
        TabControl1.Width = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Size.Width 'sets the width of the TabControl upon form resize
        Label4.Width = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Size.Width - 28 'sets the width of the label upon form resize
        Label8.Width = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Size.Width - 28 'sets the width of the label upon form resize
        ' Lefts are set before the widths that read them, as in Load.
        PictureBox1.Left = 4 + Label5.Width
        PictureBox2.Left = 4 + Label6.Width
        PictureBox3.Left = 4 + Label7.Width
        PictureBox1.Width = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Size.Width - (PictureBox1.Left + 5) 'sets the width of the picture box upon form resize
        PictureBox2.Width = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Size.Width - (PictureBox2.Left + 5) 'sets the width of the picture box upon form resize
        PictureBox3.Width = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Size.Width - (PictureBox3.Left + 5) 'sets the width of the picture box upon form resize
        CheckBox1.Width = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Size.Width - 6 'sets the width of the check box upon form resize
        CheckBox2.Width = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Size.Width - 6 'sets the width of the check box upon form resize
        RadioButton1.Width = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Size.Width - 12 'sets the width of the radio button upon form resize
        RadioButton2.Width = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Size.Width - 12 'sets the width of the radio button upon form resize
        help1.Left = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Size.Width - 24
        help2.Left = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Size.Width - 24
        help3.Left = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Size.Width - 24
        help4.Left = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Size.Width - 24
    End Sub

End Class
