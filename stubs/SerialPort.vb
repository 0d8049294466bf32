' Replacement for the DesktopSerialIO library: hands on to System.IO.Ports.
Namespace Global.DesktopSerialIO.SerialIO
    Public Class SerialPort
        Inherits System.IO.Ports.SerialPort
        Public CommPort As Integer

        Public WriteOnly Property PortOpen As Boolean
            Set(value As Boolean)
                If value Then PortName = "COM" & CommPort : Open() Else Close()
            End Set
        End Property

        Public Sub Output(text As String)
            Write(text)
        End Sub
    End Class
End Namespace
