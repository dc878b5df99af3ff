' Lists running process names and terminates every process whose name is not in a protected list,
' keeping that list between runs in killer.ini. On load, LoadConfig fills ListSafe with fixed core
' names and then merges names read from the file. RefreshProcesses then stores a snapshot in the
' shared Processes array and fills ListProcesses with the distinct lowercased names. Adding or
' removing a protected name rewrites the file at once, and a timer takes a new snapshot when the
' process count changes. Terminate walks the last snapshot, kills each unprotected process and
' ends the program. Option Compare Text makes string comparisons case-insensitive, including the
' Select Case in IsProtected.
Option Compare Text

Imports System.IO

Public Class ProcessKiller
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

    <STAThread()> Public Shared Sub Main()
        System.Windows.Forms.Application.Run(New ProcessKiller)
    End Sub
    'Global Declarations
    Private Processes() As Process

    Private Sub ProcessKiller_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadConfig()
        RefreshProcesses()
    End Sub

#Region " General Subs "
    ''' <summary>
    ''' Takes a fresh snapshot into Processes, which Terminate later walks, and lists each name only
    ''' once: several svchost instances give a single "svchost" entry because of the Contains check
    ''' on the lowercased name.
    ''' </summary>
    Private Sub RefreshProcesses()
        Dim Counter As Integer
        Processes = Process.GetProcesses()
        ListProcesses.Items.Clear()
        For Counter = 0 To Processes.Length - 1
            If Not ListProcesses.Items.Contains(Processes(Counter).ProcessName.ToLower) Then
                ListProcesses.Items.Add(Processes(Counter).ProcessName.ToLower)
            End If
        Next Counter
    End Sub
#End Region
#Region " Loading/Saving Config"
    ''' <summary>
    ''' The built-in names are added before the file is read, so they are present even on first use,
    ''' and AddSafeProcess skips file entries that repeat them.
    ''' </summary>
    Private Sub LoadConfig()
        'Load and configure the ini file for loading
        Dim Source As String
        Dim NewItem As String

        'Read Only The Core Processes
        ListSafe.Items.Clear()
        ListSafe.Items.Add("explorer")
        ListSafe.Items.Add("svchost")
        ListSafe.Items.Add("process killer")
        ListSafe.Items.Add("idle")
        ListSafe.Items.Add("nvsvc32")
        ListSafe.Items.Add("system")
        ListSafe.Items.Add("services")
        ListSafe.Items.Add("csrss")
        ListSafe.Items.Add("lsass")
        ListSafe.Items.Add("winlogon")

        ' The path is relative, so killer.ini is looked up in the current working directory.
        If Not File.Exists("killer.ini") Then Exit Sub 'First Time Use

        'Load Protected Processes List
        Dim reader As New StreamReader(File.Open("killer.ini", FileMode.Open))
        Source = reader.ReadToEnd
        reader.Close()
        ' TagExtract cuts each pair it reads out of Source, so the loop ends once no <PROTECT> tag
        ' remains; a line "<PROTECT>idle</PROTECT>" yields "idle".
        Do While TagFind("<PROTECT>", Source)
            NewItem = TagExtract("<PROTECT>", Source)
            Call AddSafeProcess(NewItem)
        Loop
    End Sub
    ''' <summary>
    ''' Rewrites killer.ini from scratch with every ListSafe entry, built-in names included, one
    ''' &lt;PROTECT&gt; pair per line, which is the format LoadConfig reads back.
    ''' </summary>
    Private Sub SaveConfig()
        Dim Writer As New StreamWriter(File.Open("killer.ini", FileMode.Create))
        Dim Counter As Integer

        For Counter = 0 To ListSafe.Items.Count - 1
            Writer.WriteLine("<PROTECT>" & ListSafe.Items(Counter) & "</PROTECT>")
        Next Counter

        Writer.Close()
    End Sub
#End Region
#Region " Safe List Support Subs "
    ''' <summary>
    ''' Names are stored lowercased so they match the lowercased process names compared in
    ''' RefreshProcesses and Terminate.
    ''' </summary>
    Private Sub AddSafeProcess(ByVal item As String)
        item = item.ToLower
        If Not ListSafe.Items.Contains(item) Then
            ListSafe.Items.Add(item)
        End If
    End Sub
    Private Sub RemoveSafeProcess(ByVal item As String)
        item = item.ToLower
        If Not ListSafe.Items.Contains(item) Then Exit Sub
        ' IndexOf is reached only after Contains succeeded, so it does not return -1 here.
        ListSafe.Items.RemoveAt(ListSafe.Items.IndexOf(item))
    End Sub
    Private Sub AddSafe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddSafe.Click
        If ListProcesses.SelectedIndex = -1 Then Exit Sub
        Call AddSafeProcess(CStr(ListProcesses.Items(ListProcesses.SelectedIndex)))
        ' Saving after each change keeps killer.ini in step with the list shown.
        SaveConfig()
    End Sub
    Private Sub RemoveSafe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveSafe.Click
        If ListSafe.SelectedIndex = -1 Then Exit Sub
        ' The fixed core names are refused here, so they stay in the list and in the saved file.
        If IsProtected(CStr(ListSafe.Items(ListSafe.SelectedIndex))) = True Then
            MsgBox("That is a vital system process, and cannot be removed!")
            Exit Sub
        End If
        Call RemoveSafeProcess(CStr(ListSafe.Items(ListSafe.SelectedIndex)))
        SaveConfig()
    End Sub
    ''' <summary>
    ''' Matches the same ten names that LoadConfig adds; under Option Compare Text, "Explorer" also
    ''' returns True.
    ''' </summary>
    Private Function IsProtected(ByVal item As String) As Boolean
        Select Case item
            Case "explorer"
                Return True
            Case "svchost"
                Return True
            Case "process killer"
                Return True
            Case "idle"
                Return True
            Case "nvsvc32"
                Return True
            Case "lsass"
                Return True
            Case "system"
                Return True
            Case "csrss"
                Return True
            Case "services"
                Return True
            Case "winlogon"
                Return True
            Case Else
                Return False
        End Select
    End Function
#End Region
#Region " Main Menu "
    ''' <summary>
    ''' Kills the unprotected processes from the snapshot, then ends the application with End
    ''' whether or not any kill succeeded.
    ''' </summary>
    Private Sub Terminate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Terminate.Click
        Dim Counter As Integer
        ' Stopping the timer keeps a tick from replacing Processes while the loop is paused on the
        ' confirmation boxes.
        TimerRefresh.Enabled = False
        For Counter = 0 To Processes.Length - 1
            ' Uses the snapshot from the last refresh, so processes started since then are not
            ' considered; a process is skipped when its lowercased name is in ListSafe.
            If Not ListSafe.Items.Contains(Processes(Counter).ProcessName.ToLower) Then
                If CheckIndividually.Checked = True Then
                    MsgBox("Terminating: " & Processes(Counter).ProcessName.ToLower)
                End If
                Try
                    ' Errors such as access denied or a process that has already exited are
                    ' ignored, so the loop moves on to the next entry.
                    Processes(Counter).Kill()
                Catch ex As Exception
                    'Do Nothing On Kill Error
                Finally

                End Try
            End If
        Next Counter
        End
    End Sub
#End Region
#Region " File Menu "
    ''' <summary>
    ''' Exits the program immediately through End.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        End
    End Sub
#End Region
#Region " Help Menu "
    ''' <summary>
    ''' Shows the about box modally and disposes it after it closes.
    ''' </summary>
    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Dim dlgAbout As New AboutPK
        dlgAbout.ShowDialog()
        dlgAbout.Dispose()
    End Sub
    Private Sub TimerRefresh_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerRefresh.Tick
        Dim NewProcesses() As Process
        NewProcesses = Process.GetProcesses
        ' Only the counts are compared: going from 40 to 41 processes triggers a refresh, but if
        ' one process exits as another starts, the list stays as it was.
        If (NewProcesses.Length) <> (Processes.Length) Then RefreshProcesses()
    End Sub
    ''' <summary>
    ''' Opens the page by launching IExplore.exe with the address as its argument.
    ''' </summary>
    Private Sub LogoPicture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogoPicture.Click
        Process.Start("IExplore.exe", "http://www.contoso.example/")
    End Sub
    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Process.Start("IExplore.exe", "http://www.contoso.example/ProcessKiller/FAQ.html")
    End Sub
    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        Process.Start("IExplore.exe", "https://www.paypal.com/xclick/business=donate%40contoso.example&no_shipping=1&cn=Send+me+a+note&item_name=Process%20Killer%20Donation")
    End Sub
#End Region

End Class
