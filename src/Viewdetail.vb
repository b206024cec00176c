Partial Public Class Viewdetail

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call
    End Sub

    Dim frm As New view
    Public Property frmobject() As view
        Get
            Return frm
        End Get
        Set(ByVal v As view)
            frm = v
        End Set
    End Property

    Private Sub Viewdetail_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        WebBrowser1.Width = Screen.PrimaryScreen.WorkingArea.Size.Width
        WebBrowser1.Height = Me.ClientSize.Height
        ' Needs frmobject set to the list form with one row selected there, since
        ' SelectedIndices(0) fails when nothing is selected. The selected row maps through
        ' vertical to an index into records.
        Dim index As view.verticalindex = CType(frm.vertical(frm.ListView1.SelectedIndices(0)), view.verticalindex)
        Dim data As view.exmanager = CType(frm.records(index.index), view.exmanager)
        ' Rate shows three decimals and amount two, so 0.5 becomes "0.500" and 12 becomes "12.00".
        WebBrowser1.DocumentText = "<b>Mileage Details:</b><hr><p><b>Type:</b> " & Net.WebUtility.HtmlEncode(data.type) & "<p><b>Date:</b> " & data.dates & "<p><b>Reimbursement Rate:</b> " & Format(data.rate, "#0.000") & " " & data.cur & "<p><b>Distance:</b> " & data.distance & "<p><b>Amount:</b> " & Format(data.amount, "#0.00") & "<p><b>Odometer Start:</b> " & data.oStart & "<p><b>Odometer Finish:</b> " & data.oFinish & "<p><b>Description:</b> " & Net.WebUtility.HtmlEncode(data.description)
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Me.Close()
    End Sub

    Private Sub Viewdetail_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Repeats the Load sizing so the browser keeps filling the screen after every resize.
        WebBrowser1.Width = Screen.PrimaryScreen.WorkingArea.Size.Width
        WebBrowser1.Height = Me.ClientSize.Height
    End Sub
End Class
