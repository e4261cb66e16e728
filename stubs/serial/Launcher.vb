''' <summary>
''' Stand-in launcher for the serial device under Mono: runs the built RS232Communication.exe as
''' itself, in an application domain of its own whose entry assembly and settings file are the
''' program's, with the watcher started in that domain first.
''' </summary>
Module Launcher
    <STAThread>
    Sub Main(args As String())
        Dim program As String = GetType(RS_232_Communication.frmMultiSection).Assembly.Location
        Dim setup As New AppDomainSetup With {.ApplicationBase = IO.Path.GetDirectoryName(program), .ConfigurationFile = program & ".config"}
        Dim domain As AppDomain = AppDomain.CreateDomain("RS232Communication", Nothing, setup)
        domain.DoCallBack(AddressOf SerialWatcher.Start)
        domain.ExecuteAssembly(program, args)
    End Sub
End Module
