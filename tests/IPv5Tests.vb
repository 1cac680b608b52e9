''' <summary>
''' Checks that IPv5.Parse accepts spaced or zero-padded octets, normalizing them, and throws
''' FormatException for an octet over 255 or blank.
''' </summary>
Public Class IPv5Tests

    <Fact>
    Public Sub ParseReadsTheMaskBoxTextAndRefusesBadOctets()
        Assert.Equal("192.168.1.5", IPv5.Parse("192.168.1  .5  ").ToString)
        Assert.Equal("127.0.0.1", IPv5.Parse("127.000.000.001").ToString)
        Assert.Throws(Of FormatException)(Function() IPv5.Parse("192.168.1.256"))
        Assert.Throws(Of FormatException)(Function() IPv5.Parse("192.168.   .5"))
    End Sub
End Class
