<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class view
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ContextMenu2 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ok1 As System.Windows.Forms.PictureBox
    Friend WithEvents ok2 As System.Windows.Forms.PictureBox
    Friend WithEvents cancel1 As System.Windows.Forms.PictureBox
    Friend WithEvents cancel2 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cancela1 As System.Windows.Forms.PictureBox
    Friend WithEvents oka1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cancela2 As System.Windows.Forms.PictureBox
    Friend WithEvents oka2 As System.Windows.Forms.PictureBox
    Friend WithEvents txtto As System.Windows.Forms.TextBox
    Friend WithEvents txtfrom As System.Windows.Forms.TextBox
    Friend WithEvents btnsum As System.Windows.Forms.Label
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem37 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem38 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem39 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem40 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem41 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem43 As System.Windows.Forms.MenuItem
    Friend WithEvents InputPanel1 As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents MenuItem46 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem47 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem48 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem49 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem51 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem52 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem50 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem53 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem54 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem55 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem56 As System.Windows.Forms.MenuItem
    Friend WithEvents help1 As System.Windows.Forms.PictureBox
    Friend WithEvents help2 As System.Windows.Forms.PictureBox
    Friend WithEvents dtpfrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpto As System.Windows.Forms.DateTimePicker
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents mnufile As System.Windows.Forms.MenuItem
    Friend WithEvents mnudelete As System.Windows.Forms.MenuItem
    Friend WithEvents mnuedit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuadd As System.Windows.Forms.MenuItem
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents mnutools As System.Windows.Forms.MenuItem
    Friend WithEvents Sort As System.Windows.Forms.MenuItem
    Friend WithEvents Setting As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(view))
        Me.oka2 = New System.Windows.Forms.PictureBox
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.ImageList1 = New System.Windows.Forms.ImageList
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.mnufile = New System.Windows.Forms.MenuItem
        Me.mnuadd = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.mnuedit = New System.Windows.Forms.MenuItem
        Me.mnudelete = New System.Windows.Forms.MenuItem
        Me.MenuItem55 = New System.Windows.Forms.MenuItem
        Me.MenuItem56 = New System.Windows.Forms.MenuItem
        Me.mnutools = New System.Windows.Forms.MenuItem
        Me.Sort = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.MenuItem37 = New System.Windows.Forms.MenuItem
        Me.MenuItem38 = New System.Windows.Forms.MenuItem
        Me.MenuItem39 = New System.Windows.Forms.MenuItem
        Me.MenuItem40 = New System.Windows.Forms.MenuItem
        Me.Setting = New System.Windows.Forms.MenuItem
        Me.MenuItem41 = New System.Windows.Forms.MenuItem
        Me.MenuItem49 = New System.Windows.Forms.MenuItem
        Me.MenuItem51 = New System.Windows.Forms.MenuItem
        Me.MenuItem52 = New System.Windows.Forms.MenuItem
        Me.MenuItem50 = New System.Windows.Forms.MenuItem
        Me.MenuItem53 = New System.Windows.Forms.MenuItem
        Me.MenuItem54 = New System.Windows.Forms.MenuItem
        Me.MenuItem43 = New System.Windows.Forms.MenuItem
        Me.ContextMenu2 = New System.Windows.Forms.ContextMenu
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.MenuItem12 = New System.Windows.Forms.MenuItem
        Me.MenuItem46 = New System.Windows.Forms.MenuItem
        Me.MenuItem47 = New System.Windows.Forms.MenuItem
        Me.MenuItem48 = New System.Windows.Forms.MenuItem
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.dtpto = New System.Windows.Forms.DateTimePicker
        Me.dtpfrom = New System.Windows.Forms.DateTimePicker
        Me.cancel1 = New System.Windows.Forms.PictureBox
        Me.ok1 = New System.Windows.Forms.PictureBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.ok2 = New System.Windows.Forms.PictureBox
        Me.cancel2 = New System.Windows.Forms.PictureBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.txtto = New System.Windows.Forms.TextBox
        Me.txtfrom = New System.Windows.Forms.TextBox
        Me.cancela1 = New System.Windows.Forms.PictureBox
        Me.oka1 = New System.Windows.Forms.PictureBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.cancela2 = New System.Windows.Forms.PictureBox
        Me.btnsum = New System.Windows.Forms.Label
        Me.InputPanel1 = New Microsoft.WindowsCE.Forms.InputPanel
        Me.help1 = New System.Windows.Forms.PictureBox
        Me.help2 = New System.Windows.Forms.PictureBox
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'oka2
        '
        Me.oka2.Image = CType(resources.GetObject("oka2.Image"), System.Drawing.Image)
        Me.oka2.Location = New System.Drawing.Point(18, 79)
        Me.oka2.Name = "oka2"
        Me.oka2.Size = New System.Drawing.Size(55, 21)
        '
        'ListView1
        '
        Me.ListView1.Columns.Add(Me.ColumnHeader1)
        Me.ListView1.Columns.Add(Me.ColumnHeader2)
        Me.ListView1.Columns.Add(Me.ColumnHeader3)
        Me.ListView1.Columns.Add(Me.ColumnHeader4)
        Me.ListView1.Columns.Add(Me.ColumnHeader5)
        Me.ListView1.ContextMenu = Me.ContextMenu1
        Me.ListView1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.ListView1.FullRowSelect = True
        Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView1.Location = New System.Drawing.Point(0, 21)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(240, 225)
        Me.ListView1.SmallImageList = Me.ImageList1
        Me.ListView1.TabIndex = 6
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = ""
        Me.ColumnHeader1.Width = 16
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Date"
        Me.ColumnHeader2.Width = 45
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Amount"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader3.Width = 55
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Trip Purpose"
        Me.ColumnHeader4.Width = 72
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Distance"
        Me.ColumnHeader5.Width = 50
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.Add(Me.MenuItem3)
        Me.ContextMenu1.MenuItems.Add(Me.MenuItem6)
        Me.ContextMenu1.MenuItems.Add(Me.MenuItem2)
        Me.ContextMenu1.MenuItems.Add(Me.MenuItem1)
        '
        'MenuItem3
        '
        Me.MenuItem3.Text = "Add New"
        '
        'MenuItem6
        '
        Me.MenuItem6.Enabled = False
        Me.MenuItem6.Text = "View Details"
        '
        'MenuItem2
        '
        Me.MenuItem2.Enabled = False
        Me.MenuItem2.Text = "Edit"
        '
        'MenuItem1
        '
        Me.MenuItem1.Enabled = False
        Me.MenuItem1.Text = "Delete"
        Me.ImageList1.Images.Clear()
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource1"), System.Drawing.Image))
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.Add(Me.mnufile)
        Me.MainMenu1.MenuItems.Add(Me.mnutools)
        '
        'mnufile
        '
        Me.mnufile.MenuItems.Add(Me.mnuadd)
        Me.mnufile.MenuItems.Add(Me.MenuItem4)
        Me.mnufile.MenuItems.Add(Me.mnuedit)
        Me.mnufile.MenuItems.Add(Me.mnudelete)
        Me.mnufile.MenuItems.Add(Me.MenuItem55)
        Me.mnufile.MenuItems.Add(Me.MenuItem56)
        Me.mnufile.Text = "Mileage"
        '
        'mnuadd
        '
        Me.mnuadd.Text = "Add New"
        '
        'MenuItem4
        '
        Me.MenuItem4.Enabled = False
        Me.MenuItem4.Text = "View Details"
        '
        'mnuedit
        '
        Me.mnuedit.Enabled = False
        Me.mnuedit.Text = "Edit"
        '
        'mnudelete
        '
        Me.mnudelete.Enabled = False
        Me.mnudelete.Text = "Delete"
        '
        'MenuItem55
        '
        Me.MenuItem55.Text = "-"
        '
        'MenuItem56
        '
        Me.MenuItem56.Text = "Generate Report"
        '
        'mnutools
        '
        Me.mnutools.MenuItems.Add(Me.Sort)
        Me.mnutools.MenuItems.Add(Me.MenuItem37)
        Me.mnutools.MenuItems.Add(Me.MenuItem40)
        Me.mnutools.MenuItems.Add(Me.Setting)
        Me.mnutools.MenuItems.Add(Me.MenuItem41)
        Me.mnutools.MenuItems.Add(Me.MenuItem49)
        Me.mnutools.MenuItems.Add(Me.MenuItem50)
        Me.mnutools.MenuItems.Add(Me.MenuItem53)
        Me.mnutools.MenuItems.Add(Me.MenuItem54)
        Me.mnutools.MenuItems.Add(Me.MenuItem43)
        Me.mnutools.Text = "Tools"
        '
        'Sort
        '
        Me.Sort.MenuItems.Add(Me.MenuItem7)
        Me.Sort.MenuItems.Add(Me.MenuItem8)
        Me.Sort.Text = "Sort By Amount"
        '
        'MenuItem7
        '
        Me.MenuItem7.Checked = True
        Me.MenuItem7.Text = "Ascending"
        '
        'MenuItem8
        '
        Me.MenuItem8.Text = "Descending"
        '
        'MenuItem37
        '
        Me.MenuItem37.MenuItems.Add(Me.MenuItem38)
        Me.MenuItem37.MenuItems.Add(Me.MenuItem39)
        Me.MenuItem37.Text = "Sort By Date"
        '
        'MenuItem38
        '
        Me.MenuItem38.Text = "Ascending"
        '
        'MenuItem39
        '
        Me.MenuItem39.Text = "Descending"
        '
        'MenuItem40
        '
        Me.MenuItem40.Text = "-"
        '
        'Setting
        '
        Me.Setting.Text = "Preferences"
        '
        'MenuItem41
        '
        Me.MenuItem41.Text = "-"
        '
        'MenuItem49
        '
        Me.MenuItem49.MenuItems.Add(Me.MenuItem51)
        Me.MenuItem49.MenuItems.Add(Me.MenuItem52)
        Me.MenuItem49.Text = "Export"
        '
        'MenuItem51
        '
        Me.MenuItem51.Text = "CSV"
        '
        'MenuItem52
        '
        Me.MenuItem52.Text = "Excel"
        '
        'MenuItem50
        '
        Me.MenuItem50.Text = "-"
        '
        'MenuItem53
        '
        Me.MenuItem53.Text = "Delete Database"
        '
        'MenuItem54
        '
        Me.MenuItem54.Text = "-"
        '
        'MenuItem43
        '
        Me.MenuItem43.Text = "About"
        '
        'ContextMenu2
        '
        Me.ContextMenu2.MenuItems.Add(Me.MenuItem9)
        Me.ContextMenu2.MenuItems.Add(Me.MenuItem10)
        Me.ContextMenu2.MenuItems.Add(Me.MenuItem12)
        Me.ContextMenu2.MenuItems.Add(Me.MenuItem46)
        '
        'MenuItem9
        '
        Me.MenuItem9.Text = "Show All"
        '
        'MenuItem10
        '
        Me.MenuItem10.Text = "Filter By Amount"
        '
        'MenuItem12
        '
        Me.MenuItem12.Text = "Filter By Date"
        '
        'MenuItem46
        '
        Me.MenuItem46.MenuItems.Add(Me.MenuItem47)
        Me.MenuItem46.MenuItems.Add(Me.MenuItem48)
        Me.MenuItem46.Text = "Filter By Type"
        '
        'MenuItem47
        '
        Me.MenuItem47.Text = "Business"
        '
        'MenuItem48
        '
        Me.MenuItem48.Text = "Personal"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 2)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(18, 16)
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(18, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(200, 19)
        Me.Label1.Text = "Showing: All"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(192, 224, 255)
        Me.Panel1.Controls.Add(Me.dtpto)
        Me.Panel1.Controls.Add(Me.dtpfrom)
        Me.Panel1.Controls.Add(Me.cancel1)
        Me.Panel1.Controls.Add(Me.ok1)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.ok2)
        Me.Panel1.Controls.Add(Me.cancel2)
        Me.Panel1.Location = New System.Drawing.Point(32, 69)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(180, 104)
        Me.Panel1.Visible = False
        '
        'dtpto
        '
        Me.dtpto.CalendarFont = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.dtpto.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.dtpto.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpto.Location = New System.Drawing.Point(45, 51)
        Me.dtpto.Name = "dtpto"
        Me.dtpto.Size = New System.Drawing.Size(126, 20)
        Me.dtpto.TabIndex = 17
        '
        'dtpfrom
        '
        Me.dtpfrom.CalendarFont = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.dtpfrom.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.dtpfrom.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpfrom.Location = New System.Drawing.Point(45, 23)
        Me.dtpfrom.Name = "dtpfrom"
        Me.dtpfrom.Size = New System.Drawing.Size(126, 20)
        Me.dtpfrom.TabIndex = 9
        '
        'cancel1
        '
        Me.cancel1.Image = CType(resources.GetObject("cancel1.Image"), System.Drawing.Image)
        Me.cancel1.Location = New System.Drawing.Point(94, 79)
        Me.cancel1.Name = "cancel1"
        Me.cancel1.Size = New System.Drawing.Size(55, 21)
        '
        'ok1
        '
        Me.ok1.Image = CType(resources.GetObject("ok1.Image"), System.Drawing.Image)
        Me.ok1.Location = New System.Drawing.Point(18, 79)
        Me.ok1.Name = "ok1"
        Me.ok1.Size = New System.Drawing.Size(55, 21)
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.Location = New System.Drawing.Point(3, 52)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 20)
        Me.Label4.Text = "To:"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(3, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 20)
        Me.Label3.Text = "From:"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(3, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(132, 20)
        Me.Label2.Text = "Select Date Range:"
        '
        'ok2
        '
        Me.ok2.Image = CType(resources.GetObject("ok2.Image"), System.Drawing.Image)
        Me.ok2.Location = New System.Drawing.Point(18, 79)
        Me.ok2.Name = "ok2"
        Me.ok2.Size = New System.Drawing.Size(55, 21)
        '
        'cancel2
        '
        Me.cancel2.Image = CType(resources.GetObject("cancel2.Image"), System.Drawing.Image)
        Me.cancel2.Location = New System.Drawing.Point(94, 79)
        Me.cancel2.Name = "cancel2"
        Me.cancel2.Size = New System.Drawing.Size(55, 21)
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(192, 224, 255)
        Me.Panel2.Controls.Add(Me.txtto)
        Me.Panel2.Controls.Add(Me.txtfrom)
        Me.Panel2.Controls.Add(Me.cancela1)
        Me.Panel2.Controls.Add(Me.oka1)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.oka2)
        Me.Panel2.Controls.Add(Me.cancela2)
        Me.Panel2.Location = New System.Drawing.Point(32, 69)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(175, 104)
        Me.Panel2.Visible = False
        '
        'txtto
        '
        Me.txtto.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtto.Location = New System.Drawing.Point(49, 52)
        Me.txtto.Name = "txtto"
        Me.txtto.Size = New System.Drawing.Size(100, 19)
        Me.txtto.TabIndex = 0
        '
        'txtfrom
        '
        Me.txtfrom.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtfrom.Location = New System.Drawing.Point(49, 26)
        Me.txtfrom.Name = "txtfrom"
        Me.txtfrom.Size = New System.Drawing.Size(100, 19)
        Me.txtfrom.TabIndex = 1
        '
        'cancela1
        '
        Me.cancela1.Image = CType(resources.GetObject("cancela1.Image"), System.Drawing.Image)
        Me.cancela1.Location = New System.Drawing.Point(94, 79)
        Me.cancela1.Name = "cancela1"
        Me.cancela1.Size = New System.Drawing.Size(55, 21)
        '
        'oka1
        '
        Me.oka1.Image = CType(resources.GetObject("oka1.Image"), System.Drawing.Image)
        Me.oka1.Location = New System.Drawing.Point(18, 79)
        Me.oka1.Name = "oka1"
        Me.oka1.Size = New System.Drawing.Size(55, 21)
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label7.Location = New System.Drawing.Point(3, 52)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(35, 19)
        Me.Label7.Text = "To:"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label8.Location = New System.Drawing.Point(3, 26)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(38, 19)
        Me.Label8.Text = "From:"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label9.Location = New System.Drawing.Point(3, 3)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(171, 20)
        Me.Label9.Text = "Enter Amount Range:"
        '
        'cancela2
        '
        Me.cancela2.Image = CType(resources.GetObject("cancela2.Image"), System.Drawing.Image)
        Me.cancela2.Location = New System.Drawing.Point(94, 79)
        Me.cancela2.Name = "cancela2"
        Me.cancela2.Size = New System.Drawing.Size(55, 21)
        '
        'btnsum
        '
        Me.btnsum.BackColor = System.Drawing.SystemColors.Control
        Me.btnsum.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.btnsum.Location = New System.Drawing.Point(0, 248)
        Me.btnsum.Name = "btnsum"
        Me.btnsum.Size = New System.Drawing.Size(240, 18)
        Me.btnsum.Text = "Total Amount Owed: 0.00 "
        '
        'help1
        '
        Me.help1.Image = CType(resources.GetObject("help1.Image"), System.Drawing.Image)
        Me.help1.Location = New System.Drawing.Point(218, 0)
        Me.help1.Name = "help1"
        Me.help1.Size = New System.Drawing.Size(22, 21)
        '
        'help2
        '
        Me.help2.Image = CType(resources.GetObject("help2.Image"), System.Drawing.Image)
        Me.help2.Location = New System.Drawing.Point(218, 0)
        Me.help2.Name = "help2"
        Me.help2.Size = New System.Drawing.Size(22, 21)
        '
        'view
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.help1)
        Me.Controls.Add(Me.btnsum)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.help2)
        Me.Controls.Add(Me.Label1)
        Me.KeyPreview = True
        Me.Menu = Me.MainMenu1
        Me.Name = "view"
        Me.Text = "MileageManager"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
