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
    ''' <summary>The port that opened each device last.</summary>
    Private Shared ReadOnly Owners As New Dictionary(Of String, SerialPort)

    Public ReadOnly Property IsOpen() As Boolean
        Get
            Return Port IsNot Nothing
        End Get
    End Property

    Public Sub Open()
        Dim Stream As New FileStream(PortName, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite, 1)
        Dim Device As String = PortName
        Dim Reader As New Thread(Sub() Read(Stream, Device))
        Port = Stream
        SyncLock Owners
            Owners(Device) = Me
        End SyncLock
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
    ''' A read still waiting when its stream closed takes the device's next bytes, so each read
    ''' hands them to the port that opened the device last, if it is open: after a reopen they are
    ''' not lost.
    ''' </summary>
    Private Shared Sub Read(ByVal Stream As FileStream, ByVal Device As String)
        Dim Buffer(1023) As Byte
        Dim Count As Integer
        Dim Owner As SerialPort
        Try
            Do
                Count = Stream.Read(Buffer, 0, Buffer.Length)
                If Count = 0 Then Exit Do
                SyncLock Owners
                    Owner = Owners(Device)
                End SyncLock
                If Owner.IsOpen Then Owner.Receive(Text.Encoding.ASCII.GetString(Buffer, 0, Count))
            Loop
        Catch ex As IOException
        Catch ex As ObjectDisposedException
        End Try
    End Sub

    Private Sub Receive(ByVal Data As String)
        SyncLock Received
            Received.Append(Data)
        End SyncLock
        ' The args' constructor is not public.
        RaiseEvent DataReceived(Me, CType(Activator.CreateInstance(GetType(SerialDataReceivedEventArgs), _
            BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, New Object() {SerialData.Chars}, Nothing), SerialDataReceivedEventArgs))
    End Sub
End Class
