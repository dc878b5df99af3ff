''' <summary>
''' Starts the program's form in a process of its own and presses Terminate or File > Exit there,
''' since both end the process they run in. The tests run a copy of this assembly under the
''' program's file name, so that under Mono the process bears the program's name.
''' </summary>
Module Starter
    <STAThread()> Sub Main(ByVal Args() As String)
        Dim Killer As Form = CType(Reflection.Assembly.LoadFrom(Args(0)).CreateInstance("Process_Killer.ProcessKiller"), Form)
        AddHandler Killer.Shown, Sub()
                                     If Args(1) = "Exit" Then
                                         Killer.Menu.MenuItems(0).MenuItems(0).PerformClick()
                                     Else
                                         CType(Killer.Controls(Args(1)), Button).PerformClick()
                                     End If
                                 End Sub
        Application.Run(Killer)
    End Sub
End Module
