''' <summary>
''' Base of every test: the program folder starts without mmd and mmp, the preferences start at
''' zero, and modal windows are answered from their own message loop, so no test waits on a person.
''' </summary>
Public MustInherit Class ProgramTest
    Implements IDisposable

    Protected ReadOnly Folder As String = Path.GetDirectoryName(GetType(view).Assembly.Location)
    ''' <summary>The text of every message box shown, in order.</summary>
    Protected ReadOnly Messages As New List(Of String)
    Private ReadOnly answers As New Queue(Of Action(Of Form))
    Private WithEvents pump As New Timer With {.Interval = 50}

    Protected Sub New()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
        File.Delete(Path.Combine(Folder, "mmd"))
        File.Delete(Path.Combine(Folder, "mmp"))
        Module2.dc = 0 : Module2.dp = 0 : Module2.dr = 0 : Module2.dt = 0 : Module2.oFin = 0
        pump.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        pump.Dispose()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
    End Sub

    ''' <summary>
    ''' Queues what to do with each coming modal window. A message box is recorded in Messages; one
    ''' that nothing answers is cancelled.
    ''' </summary>
    Protected Sub Answer(ByVal ParamArray handlers() As Action(Of Form))
        For Each h In handlers
            answers.Enqueue(h)
        Next
    End Sub

    Protected Shared Function Reply(ByVal result As DialogResult) As Action(Of Form)
        Return Sub(f) f.DialogResult = result
    End Function

    ''' <summary>Types a full path into a save dialog and presses its Save button.</summary>
    Protected Shared Function SaveAs(ByVal dialog As FileDialog, ByVal file As String) As Action(Of Form)
        Return Sub(f)
                   Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
                   CType(GetType(FileDialog).GetField("fileNameComboBox", flags).GetValue(dialog), ComboBox).Text = file
                   CType(GetType(FileDialog).GetField("openSaveButton", flags).GetValue(dialog), Button).PerformClick()
               End Sub
    End Function

    Private Sub pump_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles pump.Tick
        Dim modal = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
        If modal Is Nothing Then Return
        Dim text = modal.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        If text IsNot Nothing Then Messages.Add(CStr(text.GetValue(modal)))
        If answers.Count > 0 Then
            answers.Dequeue()(modal)
        Else
            modal.DialogResult = DialogResult.Cancel
        End If
    End Sub

    ''' <summary>Clicks a picture button the way a stylus does: down, then up.</summary>
    Protected Shared Sub Press(ByVal picture As Control)
        Dim args As New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)
        Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        GetType(Control).GetMethod("OnMouseDown", flags).Invoke(picture, {args})
        GetType(Control).GetMethod("OnMouseUp", flags).Invoke(picture, {args})
    End Sub

    ''' <summary>Writes trip lines to mmd as save does, each behind the space that the reader skips.</summary>
    Protected Sub WriteTrips(ByVal ParamArray lines() As String)
        File.WriteAllLines(Path.Combine(Folder, "mmd"), lines.Select(Function(l) " " & l))
    End Sub

    Protected Function Stored(ByVal name As String) As String
        Return File.ReadAllText(Path.Combine(Folder, name))
    End Function

    ''' <summary>Opens the trip list as the splash does.</summary>
    Protected Shared Function OpenList() As view
        Dim list As New view
        list.Show()
        Return list
    End Function

    Protected Shared Function Rows(ByVal list As view) As String()
        Return list.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text & " " & i.SubItems(2).Text & " " & i.SubItems(3).Text).ToArray()
    End Function

    Protected Shared Function OpenForm(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T).Last()
    End Function
End Class
