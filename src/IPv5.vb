''' <summary>
''' The address typed into the TCP/IP tab's mask box (Mask "099.099.099.099"), which names this
''' class as its ValidatingType.
''' </summary>
Public Class IPv5
    Private ReadOnly Address As String

    ''' <summary>
    ''' The value for failed input. It holds no address, so a Connect after a failed validation
    ''' fails with a message and reaches no host.
    ''' </summary>
    Public Shared ReadOnly InvalidIPv5 As New IPv5(Nothing)

    Private Sub New(ByVal Address As String)
        Me.Address = Address
    End Sub

    ''' <summary>
    ''' Reads the box's text with its literals. Unfilled places may be spaces and octets may have
    ''' leading zeros: "192.168.1  .5  " and "127.000.000.001" both parse.
    ''' </summary>
    Public Shared Function Parse(ByVal s As String) As IPv5
        Dim Octets() As String = s.Split("."c)
        Dim Value As Integer
        If Octets.Length <> 4 Then
            Throw New FormatException("An IP address has four numbers.")
        End If
        For i As Integer = 0 To 3
            If Not Integer.TryParse(Octets(i).Trim(), Globalization.NumberStyles.None, Nothing, Value) OrElse Value > 255 Then
                Throw New FormatException("Each number of an IP address must be 0 to 255.")
            End If
            Octets(i) = Value.ToString
        Next
        Return New IPv5(String.Join(".", Octets))
    End Function

    Public Overrides Function ToString() As String
        Return Address
    End Function
End Class
