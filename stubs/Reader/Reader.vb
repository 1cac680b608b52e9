' Stand-in for the card reader, the device at the other end of the RS-232 line or the TCP/IP link.
' socat joins its standard input and output to a pty or a TCP port. A reader that is told its new
' address, "<06>NW" and two digits, answers "T<06>", those digits and "<03><0D><0A>"; other bytes
' get no answer.
Module Reader
    Sub Main()
        Dim Input As IO.Stream = Console.OpenStandardInput()
        Dim Output As IO.Stream = Console.OpenStandardOutput()
        Dim Command As String = ""
        Dim Answer() As Byte
        Dim Value As Integer = Input.ReadByte()
        Do While Value >= 0
            ' The last five bytes read.
            Command = Right(Command & ChrW(Value), 5)
            If Command Like ChrW(6) & "NW##" Then
                Answer = Text.Encoding.ASCII.GetBytes("T" & ChrW(6) & Right(Command, 2) & ChrW(3) & vbCrLf)
                Output.Write(Answer, 0, Answer.Length)
                Output.Flush()
                Command = ""
            End If
            Value = Input.ReadByte()
        Loop
    End Sub
End Module
