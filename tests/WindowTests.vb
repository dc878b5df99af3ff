''' <summary>
''' The jobs of the main window, run in the test's process. Terminate and File > Exit end the
''' process they run in and are never pressed here: see EndingTests.
''' </summary>
Public Class WindowTests
    Inherits InOwnFolder

    ''' <summary>
    ''' The names the window lists first in ListSafe, in this order; the tests compare ListSafe with
    ''' Vital followed by the saved names, so the order matters.
    ''' </summary>
    Private Shared ReadOnly Vital() As String = {"explorer", "svchost", "process killer", "idle", "nvsvc32", "system", "services", "csrss", "lsass", "winlogon"}

    Private Shared Function Open() As ProcessKiller
        Dim Killer As New ProcessKiller
        Killer.Show()
        ' Pumping the queued messages lets the window's load work run, so that both lists are
        ' filled before any assertion reads them.
        Application.DoEvents()
        Return Killer
    End Function

    Private Shared Function Names(ByVal Killer As Form, ByVal List As String) As String()
        ' Cast throws if any item is not a String, so this also checks that the lists hold plain
        ' names.
        Return CType(Killer.Controls(List), ListBox).Items.Cast(Of String).ToArray()
    End Function

    Private Shared Sub Pick(ByVal Killer As Form, ByVal List As String, ByVal Name As String)
        Dim Box As ListBox = Killer.Controls(List)
        ' IndexOf gives -1 for a name that is not listed, and a SelectedIndex of -1 clears the
        ' selection rather than failing.
        Box.SelectedIndex = Box.Items.IndexOf(Name)
    End Sub

    Private Shared Sub Press(ByVal Killer As Form, ByVal Name As String)
        CType(Killer.Controls(Name), Button).PerformClick()
    End Sub

    ''' <summary>
    ''' Pumps the window's messages, so that its timer ticks, until Done holds or ten seconds pass.
    ''' </summary>
    Private Shared Function PumpUntil(ByVal Done As Func(Of Boolean)) As Boolean
        Dim Limit As Date = Now.AddSeconds(10)
        ' Sleeping between pumps keeps the loop from spinning, while DoEvents lets timer ticks and
        ' dialogs run.
        Do Until Done() OrElse Now > Limit
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
        ' Done is checked once more after the loop, so the caller sees the final state even when
        ' the ten seconds ran out.
        Return Done()
    End Function

    ''' <summary>
    ''' Hands the next dialog that opens over the window to Handle, which must close it.
    ''' </summary>
    Private Shared Sub WhenDialogOpens(ByVal Handle As Action(Of Form))
        ' This timer ticks only while messages are pumped, and a modal dialog pumps its own loop,
        ' so the tick arrives while the dialog is open.
        Dim Watch As New Timer With {.Interval = 200}
        AddHandler Watch.Tick, Sub()
                                   ' A snapshot is taken because Handle closes forms, which
                                   ' changes OpenForms while the loop walks it.
                                   For Each Dialog As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                       If Not TypeOf Dialog Is ProcessKiller Then
                                           Watch.Dispose()
                                           Handle(Dialog)
                                       End If
                                   Next
                               End Sub
        Watch.Start()
    End Sub

    ''' <summary>
    ''' Starts a copy of sleep under Name, from the test's folder.
    ''' </summary>
    Private Shared Function StartProbe(ByVal Name As String) As Process
        ' Under its copied file name the process runs with that name, and skipping an existing
        ' copy lets the same name be started twice.
        If Not File.Exists(Name) Then File.Copy("/bin/sleep", Name)
        Return Process.Start(Path.GetFullPath(Name), "60")
    End Function

    <Fact>
    Public Sub StartListsEveryRunningNameOnceAndTheProtectedNames()
        File.WriteAllText("killer.ini", "<PROTECT>tail</PROTECT>")
        ' Two processes run under one name, so the test can check that the list shows it only
        ' once.
        Using First As Process = StartProbe("PKStartProbe"), Second As Process = StartProbe("PKStartProbe")
            Try
                Using Killer As ProcessKiller = Open()
                    Dim Running() As String = Names(Killer, "ListProcesses")
                    Assert.Equal("Process Killer", Killer.Text)
                    ' A list that equals its own Distinct has no repeated names.
                    Assert.Equal(Running.Distinct(), Running)
                    Assert.All(Running, Sub(Name) Assert.Equal(Name.ToLower, Name))
                    Assert.Single(Running, "pkstartprobe")
                    Assert.Contains(Process.GetCurrentProcess().ProcessName.ToLower, Running)
                    ' Protected names from killer.ini come after the vital ones.
                    Assert.Equal(Vital.Concat({"tail"}), Names(Killer, "ListSafe"))
                End Using
            Finally
                First.Kill()
                Second.Kill()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub LoadReadsEveryProtectPairWhateverTheCaseOfItsTagsAndAnUnclosedLastOne()
        ' Text outside the tags is ignored, tag case varies, and a line break splits the pairs;
        ' the names are listed in lower case, so Alpha becomes alpha.
        File.WriteAllText("killer.ini", "notes <PROTECT>Alpha</PROTECT> between <protect>beta</Protect>" & vbCrLf & "<PROTECT>gamma</PROTECT> end")
        Using Killer As ProcessKiller = Open()
            Assert.Equal(Vital.Concat({"alpha", "beta", "gamma"}), Names(Killer, "ListSafe"))
        End Using
        ' The last pair has no closing tag, yet its name "ye" is still read.
        File.WriteAllText("killer.ini", "<PROTECT>tail</PROTECT>" & vbCrLf & "<PROTECT>ye")
        Using Killer As ProcessKiller = Open()
            Assert.Equal(Vital.Concat({"tail", "ye"}), Names(Killer, "ListSafe"))
        End Using
    End Sub

    <Fact>
    Public Sub AddSafeProtectsTheSelectedNameOnceAndSavesIt()
        Dim Name As String
        Using Killer As ProcessKiller = Open()
            ' With nothing selected, the press adds nothing and writes no file.
            Press(Killer, "AddSafe")
            Assert.Equal(Vital, Names(Killer, "ListSafe"))
            Assert.False(File.Exists("killer.ini"))

            ' A vital name is already protected, so the test picks the first running name outside
            ' Vital.
            Name = Names(Killer, "ListProcesses").First(Function(Running) Not Vital.Contains(Running))
            Pick(Killer, "ListProcesses", Name)
            Press(Killer, "AddSafe")
            ' A second press with the same selection must not add the name twice.
            Press(Killer, "AddSafe")
            Assert.Equal(Vital.Concat({Name}), Names(Killer, "ListSafe"))
            ' The whole safe list is saved, one tagged name per line, including the vital names.
            Assert.Equal(Vital.Concat({Name}).Select(Function(Safe) "<PROTECT>" & Safe & "</PROTECT>"), File.ReadAllLines("killer.ini"))
        End Using
        ' A new window must read the saved file back to the same list.
        Using Again As ProcessKiller = Open()
            Assert.Equal(Vital.Concat({Name}), Names(Again, "ListSafe"))
        End Using
    End Sub

    <Fact>
    Public Sub RemoveSafeUnprotectsASavedNameButKeepsAVitalOne()
        File.WriteAllText("killer.ini", "<PROTECT>tail</PROTECT>")
        Using Killer As ProcessKiller = Open()
            ' With nothing selected, RemoveSafe leaves the list as it was.
            Press(Killer, "RemoveSafe")
            Assert.Equal(Vital.Concat({"tail"}), Names(Killer, "ListSafe"))

            Pick(Killer, "ListSafe", "tail")
            Press(Killer, "RemoveSafe")
            Assert.Equal(Vital, Names(Killer, "ListSafe"))
            Assert.Equal(Vital.Select(Function(Safe) "<PROTECT>" & Safe & "</PROTECT>"), File.ReadAllLines("killer.ini"))

            Dim Message As String = Nothing
            WhenDialogOpens(Sub(Dialog)
                                ' The dialog's text is read from its non-public msgbox_text field,
                                ' then the dialog is closed so that RemoveSafe can return.
                                Message = CStr(Dialog.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Dialog))
                                Dialog.Close()
                            End Sub)
            ' "process killer" is in Vital, so its removal is refused with a message and the list
            ' stays the same.
            Pick(Killer, "ListSafe", "process killer")
            Press(Killer, "RemoveSafe")
            Assert.Equal("That is a vital system process, and cannot be removed!", Message)
            Assert.Equal(Vital, Names(Killer, "ListSafe"))
        End Using
    End Sub

    <Fact>
    Public Sub TimerRefreshListsAProcessStartedAfterLoad()
        Using Killer As ProcessKiller = Open()
            ' A tick first takes in what ended since the load, as only a change in count refreshes.
            Dim Settled As Date = Now.AddSeconds(1.5)
            PumpUntil(Function() Now > Settled)
            Using Probe As Process = StartProbe("pkrefreshprobe")
                Try
                    ' No tick has run since the probe started, so the name must not be listed yet.
                    Assert.DoesNotContain("pkrefreshprobe", Names(Killer, "ListProcesses"))
                    Assert.True(PumpUntil(Function() Names(Killer, "ListProcesses").Contains("pkrefreshprobe")))
                Finally
                    Probe.Kill()
                End Try
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub AboutShowsItsNotesAndItsCloseButtonClosesIt()
        Using Killer As ProcessKiller = Open()
            Dim About As Form = Nothing
            Dim Notes As String = Nothing
            WhenDialogOpens(Sub(Dialog)
                                About = Dialog
                                Notes = String.Join("|", Dialog.Controls.Cast(Of Control).Select(Function(Shown) Shown.Text))
                                CType(Dialog.Controls("ButtonClose"), Button).PerformClick()
                            End Sub)
            ' The first item of the second menu opens AboutPK; the handler reads its controls'
            ' text and presses ButtonClose.
            Killer.Menu.MenuItems(1).MenuItems(0).PerformClick()
            Assert.IsType(Of AboutPK)(About)
            ' After ButtonClose the dialog is no longer visible.
            Assert.False(About.Visible)
            Assert.Contains("Version", Notes)
            Assert.Contains("Copyright", Notes)
            Assert.Contains("warranty", Notes)
        End Using
    End Sub

    <Fact>
    Public Sub FaqHandsItsAddressToTheBrowser()
        Using Killer As ProcessKiller = Open()
            ' The second item of the second menu must hand the FAQ address on; the test waits for
            ' it to show up in browser.log in the test's folder.
            Killer.Menu.MenuItems(1).MenuItems(1).PerformClick()
            Assert.True(PumpUntil(Function() File.Exists("browser.log") AndAlso File.ReadAllText("browser.log").Contains("http://www.contoso.example/ProcessKiller/FAQ.html")))
        End Using
    End Sub
End Class
