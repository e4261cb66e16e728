''' <summary>
''' Memory shared by the main window and its Data Receive window: the bytes received so far and
''' the display mode they were last shown in.
''' </summary>
Module ReceiveModule
    Public pReceive As New ReceiveMemory
    Public Class ReceiveMemory
        Public RbData() As Byte
        Public rOldMode As Integer
    End Class
End Module
