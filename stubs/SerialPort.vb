' Stand-in, compiled off Windows only, for System.IO.Ports.SerialPort, whose Mono version throws
' from the ReceivedBytesThreshold setter and cannot open a pty. It has only the members that
' frmMain calls. Open opens the device that PortName names (a real /dev/ttyS* or the reader
' stand-in's pty) and a background thread raises DataReceived whenever bytes arrive. The line
' settings are kept but not applied to the device. Text is ASCII, as the framework's default.
Imports System.IO
Imports System.IO.Ports
Imports System.Reflection
Imports System.Threading

Public Class SerialPort
    Public PortName As String
    Public BaudRate As Integer
    Public Parity As Parity
    Public DataBits As Integer
    Public StopBits As StopBits
    Public Handshake As Handshake
    Public ReceivedBytesThreshold As Integer
    Public ReadTimeout As Integer
    Public Event DataReceived As SerialDataReceivedEventHandler

    Private Port As FileStream
    Private ReadOnly Received As New Text.StringBuilder

    Public ReadOnly Property IsOpen() As Boolean
        Get
            Return Port IsNot Nothing
        End Get
    End Property

    Public Sub Open()
        Dim Stream As New FileStream(PortName, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite, 1)
        Dim Reader As New Thread(Sub() Read(Stream))
        Port = Stream
        Reader.IsBackground = True
        Reader.Start()
    End Sub

    Public Sub Close()
        If Port IsNot Nothing Then Port.Close()
        Port = Nothing
    End Sub

    Public Sub Write(ByVal Data As String)
        If Port Is Nothing Then Throw New InvalidOperationException("The port is closed.")
        Dim Bytes() As Byte = Text.Encoding.ASCII.GetBytes(Data)
        Port.Write(Bytes, 0, Bytes.Length)
        Port.Flush()
    End Sub

    Public Function ReadExisting() As String
        SyncLock Received
            ReadExisting = Received.ToString
            Received.Length = 0
        End SyncLock
    End Function

    ''' <summary>
    ''' A read still waiting when its stream closed takes the device's next bytes, so it hands them
    ''' to the port as it is then: once reopened, they are not lost.
    ''' </summary>
    Private Sub Read(ByVal Stream As FileStream)
        Dim Buffer(1023) As Byte
        Dim Count As Integer
        Try
            Do
                Count = Stream.Read(Buffer, 0, Buffer.Length)
                If Count = 0 Or Not IsOpen Then Exit Do
                SyncLock Received
                    Received.Append(Text.Encoding.ASCII.GetString(Buffer, 0, Count))
                End SyncLock
                ' The args' constructor is not public.
                RaiseEvent DataReceived(Me, CType(Activator.CreateInstance(GetType(SerialDataReceivedEventArgs), _
                    BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, New Object() {SerialData.Chars}, Nothing), SerialDataReceivedEventArgs))
            Loop While Stream Is Port
        Catch ex As IOException
        Catch ex As ObjectDisposedException
        End Try
    End Sub
End Class
