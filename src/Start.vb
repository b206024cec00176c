' A splash form that sizes a label and progress bar to the primary screen and, when painted,
' starts a background thread to load saved settings. Start_Paint calls startPB, which starts
' StartLoading on a new thread and then spins the progress bar on the UI thread until it reaches
' Maximum. It then shows a view form and hides itself. StartLoading ensures a help shortcut file
' exists, then either reads the settings file next to the executable or creates it with zero
' values.
Imports System.IO

Public Class Start
    ''' <summary>
    ''' Set True on load; startPB's loop runs until this becomes False.
    ''' </summary>
    Dim status As Boolean
    Dim view1 As New view
    Dim fullAppName As String = System.Reflection.Assembly.GetExecutingAssembly.Location
    ''' <summary>
    ''' The settings file path is built from this folder, which holds the running assembly.
    ''' </summary>
    Dim fullAppPath As String = Path.GetDirectoryName(fullAppName)

    Private Sub Start_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        status = True

        Dim width As Integer = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Size.Width
        Dim height As Integer = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Size.Height
        ' And binds tighter than Or, so each width/height pair is tested as a unit; screen sizes
        ' not listed keep the designer heights.
        If width = 240 And height = 320 Or width = 320 And height = 240 Or width = 480 And height = 800 Or width = 800 And height = 480 Or width = 240 And height = 400 Or width = 400 And height = 240 Then
            Label1.Height = 20
            ProgressBar1.Height = 20
        ElseIf width = 480 And height = 640 Or width = 640 And height = 480 Or width = 480 And height = 480 Then
            Label1.Height = 30
            ProgressBar1.Height = 30
        ElseIf width = 240 And height = 240 Then
            Label1.Height = 20
            ProgressBar1.Height = 20
        ElseIf width = 320 And height = 320 Then
            Label1.Height = 22
            ProgressBar1.Height = 22
        End If
        ' For example, a 300-pixel client height with a 20-pixel label gives Label1.Top = 129 and
        ' ProgressBar1.Top = 151, leaving a 2-pixel gap; a 240-wide screen gives both controls a
        ' width of 164.
        Label1.Top = Me.ClientSize.Height / 2 - 1 - Label1.Height
        Label1.Width = Screen.PrimaryScreen.Bounds.Size.Width - 76
        ProgressBar1.Top = Me.ClientSize.Height / 2 + 1
        ProgressBar1.Width = Screen.PrimaryScreen.Bounds.Size.Width - 76
    End Sub
    ''' <summary>
    ''' Runs on the thread started by startPB, not on the UI thread.
    ''' </summary>
    Public Sub StartLoading()
        Dim fs As FileStream
        Dim sr As StreamReader
        Dim str, strbuf As String
        Dim sw As StreamWriter

        ' The shortcut is written only when absent, with a single line holding the help page path.
        If File.Exists("Windows\Help\MileageManager.lnk") Then
        Else
            fs = New FileStream("Windows\Help\MileageManager.lnk", FileMode.Create)
            fs.Close()
            fs = New FileStream("Windows\Help\MileageManager.lnk", FileMode.Open, FileAccess.Write)
            sw = New StreamWriter(fs)
            sw.WriteLine("27#" & "\Windows\MileageManager.htm")
            sw.Close()
            fs.Close()
        End If

        If File.Exists(fullAppPath & "/mmp") Then
            fs = New FileStream(fullAppPath & "/mmp", FileMode.Open, FileAccess.Read)
            sr = New StreamReader(fs)
            ' Each non-empty line overwrites the five values, so the last line read wins; a blank
            ' line ends the read early.
            Do Until sr.Read() = -1
                str = sr.ReadLine
                If str = "" Then
                    Exit Do
                Else
                    ' Each field is cut at the next comma, and Val turns its leading numeric text
                    ' into a number, giving 0 when there is none; the fifth field is the remainder
                    ' after the fourth comma.
                    dc = Val(str.Substring(0, str.IndexOf(",")))
                    str = str.Remove(0, str.IndexOf(",") + 1)
                    dp = Val(str.Substring(0, str.IndexOf(",")))
                    str = str.Remove(0, str.IndexOf(",") + 1)
                    dr = Val(str.Substring(0, str.IndexOf(",")))
                    str = str.Remove(0, str.IndexOf(",") + 1)
                    dt = Val(str.Substring(0, str.IndexOf(",")))
                    str = str.Remove(0, str.IndexOf(",") + 1)
                    oFin = Val(str)
                End If
            Loop
            fs.Close()
        Else
            ' With no settings file yet, a single line of five zeros is written.
            fs = New FileStream(fullAppPath & "/mmp", FileMode.Create)
            fs.Close()
            fs = New FileStream(fullAppPath & "/mmp", FileMode.Open, FileAccess.Write)
            sw = New StreamWriter(fs)
            strbuf = " 0" & "," & "0" & "," & "0" & "," & "0" & "," & "0"
            sw.WriteLine(strbuf)
            sw.Close()
            fs.Close()
        End If
    End Sub
    Public Sub startPB()
        ' Loading starts before the progress loop, so the two run at the same time.
        Dim t As New System.Threading.Thread(AddressOf StartLoading)
        t.Start()
        ProgressBar1.Value = ProgressBar1.Minimum
        While status
            If ProgressBar1.Value < ProgressBar1.Maximum Then
                ProgressBar1.Value += ProgressBar1.Minimum
            ElseIf ProgressBar1.Value = ProgressBar1.Maximum Then
                status = False
            End If
        End While
        ' Runs only once status is cleared, when the bar reaches Maximum.
        view1.Show()
        Me.Hide()
    End Sub
    Private Sub Start_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Label1.Refresh()
        ' Every paint restarts the progress sequence.
        startPB()
    End Sub

    ''' <summary>
    ''' Repeats the layout from Start_Load so the controls stay centred after a resize.
    ''' </summary>
    Private Sub Start_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Dim width As Integer = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Size.Width
        Dim height As Integer = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Size.Height

        If width = 240 And height = 320 Or width = 320 And height = 240 Or width = 480 And height = 800 Or width = 800 And height = 480 Or width = 240 And height = 400 Or width = 400 And height = 240 Then
            Label1.Height = 20
            ProgressBar1.Height = 20
        ElseIf width = 480 And height = 640 Or width = 640 And height = 480 Or width = 480 And height = 480 Then
            Label1.Height = 30
            ProgressBar1.Height = 30
        ElseIf width = 240 And height = 240 Then
            Label1.Height = 20
            ProgressBar1.Height = 20
        ElseIf width = 320 And height = 320 Then
            Label1.Height = 22
            ProgressBar1.Height = 22
        End If
        Label1.Top = Me.ClientSize.Height / 2 - 1 - Label1.Height
        Label1.Width = Screen.PrimaryScreen.Bounds.Size.Width - 76
        ProgressBar1.Top = Me.ClientSize.Height / 2 + 1
        ProgressBar1.Width = Screen.PrimaryScreen.Bounds.Size.Width - 76

    End Sub
End Class
