' Stand-in for Windows Management Instrumentation (WMI), which Mono does not have: the program
' lists its serial ports through GetObject("winmgmts:...").ExecQuery("Select * from
' Win32_PNPEntity ..."). Compiled into the program only when it is not built on Windows, this
' GetObject shadows Microsoft.VisualBasic's and answers that query with this machine's serial
' ports as items named like "Serial Port (COM7)". Mono's SerialPort opens a port name such as
' COM7 as a path relative to the working folder, so the ports are the COM* entries there (links
' to a tty or pty).
Public Module WmiStandIn
    Public Function GetObject(ByVal PathName As String) As Object
        Return New WmiService()
    End Function
End Module

Public Class WmiService
    Public Function ExecQuery(ByVal query As String) As List(Of SerialPortEntity)
        Dim items As New List(Of SerialPortEntity)
        For Each entry As String In System.IO.Directory.GetFileSystemEntries(".", "COM*")
            items.Add(New SerialPortEntity("Serial Port (" & System.IO.Path.GetFileName(entry) & ")"))
        Next
        items.Sort(Function(a, b) String.CompareOrdinal(a.Name, b.Name))
        Return items
    End Function
End Class

Public Class SerialPortEntity
    Public ReadOnly Name As String

    Public Sub New(ByVal name As String)
        Me.Name = name
    End Sub
End Class
