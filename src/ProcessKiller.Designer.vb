Partial Class ProcessKiller
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents LogoPicture As System.Windows.Forms.PictureBox
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents CheckIndividually As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Terminate As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TimerRefresh As System.Windows.Forms.Timer
    Friend WithEvents ListProcesses As System.Windows.Forms.ListBox
    Friend WithEvents RemoveSafe As System.Windows.Forms.Button
    Friend WithEvents AddSafe As System.Windows.Forms.Button
    Friend WithEvents ListSafe As System.Windows.Forms.ListBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.MenuItem5 = New System.Windows.Forms.MenuItem()
        Me.MenuItem6 = New System.Windows.Forms.MenuItem()
        Me.LogoPicture = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ListProcesses = New System.Windows.Forms.ListBox()
        Me.ListSafe = New System.Windows.Forms.ListBox()
        Me.AddSafe = New System.Windows.Forms.Button()
        Me.RemoveSafe = New System.Windows.Forms.Button()
        Me.CheckIndividually = New System.Windows.Forms.CheckBox()
        Me.Terminate = New System.Windows.Forms.Button()
        Me.TimerRefresh = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem3})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem2})
        Me.MenuItem1.Text = "&File"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 0
        Me.MenuItem2.Text = "E&xit"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 1
        Me.MenuItem3.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem4, Me.MenuItem5, Me.MenuItem6})
        Me.MenuItem3.Text = "&Help"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 0
        Me.MenuItem4.Text = "&About"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 1
        Me.MenuItem5.Text = "&FAQ"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 2
        Me.MenuItem6.Text = "&Donate"
        '
        'LogoPicture
        '
        Me.LogoPicture.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LogoPicture.Location = New System.Drawing.Point(8, 8)
        Me.LogoPicture.Name = "LogoPicture"
        Me.LogoPicture.Size = New System.Drawing.Size(384, 48)
        Me.LogoPicture.TabIndex = 0
        Me.LogoPicture.TabStop = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(152, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Running Processes"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(240, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(152, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Protected Processes"
        '
        'ListProcesses
        '
        Me.ListProcesses.Location = New System.Drawing.Point(8, 80)
        Me.ListProcesses.Name = "ListProcesses"
        Me.ListProcesses.Size = New System.Drawing.Size(152, 212)
        Me.ListProcesses.TabIndex = 3
        '
        'ListSafe
        '
        Me.ListSafe.Location = New System.Drawing.Point(240, 80)
        Me.ListSafe.Name = "ListSafe"
        Me.ListSafe.Size = New System.Drawing.Size(152, 212)
        Me.ListSafe.TabIndex = 6
        '
        'AddSafe
        '
        Me.AddSafe.Location = New System.Drawing.Point(168, 144)
        Me.AddSafe.Name = "AddSafe"
        Me.AddSafe.Size = New System.Drawing.Size(64, 24)
        Me.AddSafe.TabIndex = 4
        Me.AddSafe.Text = "Add >>"
        '
        'RemoveSafe
        '
        Me.RemoveSafe.Location = New System.Drawing.Point(168, 176)
        Me.RemoveSafe.Name = "RemoveSafe"
        Me.RemoveSafe.Size = New System.Drawing.Size(64, 24)
        Me.RemoveSafe.TabIndex = 5
        Me.RemoveSafe.Text = "<< Remove"
        '
        'CheckIndividually
        '
        Me.CheckIndividually.Location = New System.Drawing.Point(8, 300)
        Me.CheckIndividually.Name = "CheckIndividually"
        Me.CheckIndividually.Size = New System.Drawing.Size(200, 24)
        Me.CheckIndividually.TabIndex = 7
        Me.CheckIndividually.Text = "Check Individually"
        '
        'Terminate
        '
        Me.Terminate.Location = New System.Drawing.Point(304, 300)
        Me.Terminate.Name = "Terminate"
        Me.Terminate.Size = New System.Drawing.Size(88, 24)
        Me.Terminate.TabIndex = 8
        Me.Terminate.Text = "Terminate"
        '
        'TimerRefresh
        '
        Me.TimerRefresh.Enabled = True
        Me.TimerRefresh.Interval = 1000
        '
        'ProcessKiller
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(400, 332)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Terminate, Me.CheckIndividually, Me.RemoveSafe, Me.AddSafe, Me.ListSafe, Me.ListProcesses, Me.Label2, Me.Label1, Me.LogoPicture})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.Name = "ProcessKiller"
        Me.Text = "Process Killer"
        Me.ResumeLayout(False)

    End Sub

End Class
