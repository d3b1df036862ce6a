Imports System.IO.Ports

''' <summary>
''' The instrument's RS-232C line: 8 data bits, no parity, 1 stop bit, messages ending in CR LF.
''' A query that gets no reply within the read timeout returns False.
''' </summary>
Public Class RS_232C
    Private port As SerialPort
    Private msgbuf As String = ""

    Public Sub New(ByVal portname As String, ByVal speed As Integer)
        port = New SerialPort(portname, speed, Parity.None, 8, StopBits.One)
        port.NewLine = vbCrLf
        port.ReadTimeout = 1000
        port.WriteTimeout = 1000
    End Sub

    Public Function Open() As Boolean
        Try
            port.Open()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' A port that did not open is left as it is, so closing after a failed open does not throw.
    ''' </summary>
    Public Function Close() As Boolean
        If Not port.IsOpen Then Return False
        port.Close()
        Return True
    End Function

    Public Function SendMsg(ByVal msg As String) As Boolean
        Try
            port.WriteLine(msg)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sends a query and keeps its reply, without the line end, for GetMsgBuf.
    ''' </summary>
    Public Function SendQueryMsg(ByVal msg As String) As Boolean
        msgbuf = ""
        Try
            port.DiscardInBuffer()
            port.WriteLine(msg)
            msgbuf = port.ReadLine()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function GetMsgBuf() As String
        Return msgbuf
    End Function
End Class
