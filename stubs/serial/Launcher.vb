''' <summary>
''' Stand-in launcher for the serial device under Mono: starts the watcher, then runs the
''' program's own entry point from the built RS232Communication.exe.
''' </summary>
Module Launcher
    <STAThread>
    Sub Main(args As String())
        SerialWatcher.Start()
        Dim entry As MethodInfo = GetType(RS_232_Communication.frmMultiSection).Assembly.EntryPoint
        entry.Invoke(Nothing, If(entry.GetParameters().Length = 0, Nothing, New Object() {args}))
    End Sub
End Module
