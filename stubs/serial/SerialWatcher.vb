''' <summary>
''' Stand-in for the serial driver under Mono, whose SerialPort never raises DataReceived. While
''' the program runs, this looks at each open SerialPort that the open forms hold; when bytes are
''' waiting that were not there at its last look, it raises that port's own DataReceived (for
''' Chars) from this background thread, as Windows' serial driver would.
''' </summary>
Public Module SerialWatcher
    Private Const Members As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic
    Private watcher As Thread
    Private ReadOnly seen As New Dictionary(Of SerialPort, Integer)

    Public Sub Start()
        If watcher IsNot Nothing Then Exit Sub
        watcher = New Thread(AddressOf Watch) With {.IsBackground = True, .Name = "Serial watcher"}
        watcher.Start()
    End Sub

    Private Sub Watch()
        Dim raise As MethodInfo = GetType(SerialPort).GetMethod("OnDataReceived", BindingFlags.Instance Or BindingFlags.NonPublic,
                                                                 Nothing, {GetType(SerialDataReceivedEventArgs)}, Nothing)
        Dim chars As Object = Activator.CreateInstance(GetType(SerialDataReceivedEventArgs), Members, Nothing, {SerialData.Chars}, Nothing)
        Do
            Thread.Sleep(20)
            For Each port As SerialPort In OpenPorts()
                Dim waiting, last As Integer
                Try
                    waiting = port.BytesToRead
                Catch ex As Exception
                    Continue For ' closed since the look at the forms
                End Try
                seen.TryGetValue(port, last)
                seen(port) = waiting
                If waiting > last Then raise.Invoke(port, {chars})
            Next
        Loop
    End Sub

    Private Function OpenPorts() As List(Of SerialPort)
        Dim ports As New List(Of SerialPort)
        Try
            For Each frm As Form In Application.OpenForms
                For Each fi As FieldInfo In frm.GetType().GetFields(Members)
                    If fi.FieldType Is GetType(SerialPort) Then
                        Dim port As SerialPort = fi.GetValue(frm)
                        If port IsNot Nothing AndAlso port.IsOpen Then ports.Add(port)
                    End If
                Next
            Next
        Catch ex As InvalidOperationException
            ' A form opened or closed during the look: the next look sees it.
        End Try
        Return ports
    End Function
End Module
