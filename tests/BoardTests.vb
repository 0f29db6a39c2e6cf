''' <summary>
''' Drives the board controller directly: each test sets a string of camera codes as its command
''' line, runs it, and reads back every byte that the board file has gathered.
''' </summary>
Public Class BoardTests
    Private Shared Function Send(ByVal codes As String) As String()
        Dim pic As New clsPIC18F4550
        pic.CommandLineArgs = codes
        pic.Main()
        Return Board()
    End Function

    <Fact>
    Public Sub EachCameraCodeSendsItsPairOfBytes()
        Run(Sub() Assert.Equal({"01", "21", "22", "B2", "03", "D3", "24", "B4", "25", "B5"}, Send("01275")))
    End Sub

    <Fact>
    Public Sub OnlyTheFirstThirtyCamerasAreSent()
        Run(Sub()
                Dim sent As String() = Send(New String("2"c, 31))
                Assert.Equal(60, sent.Length)
                ' Thirty-one codes give only sixty bytes, so the thirty-first code is dropped; the
                ' last pair starts with 1E, which is thirty.
                Assert.Equal({"1E", "EE"}, sent.Skip(58))
            End Sub)
    End Sub

    <Fact>
    Public Sub NothingIsSentForNoCodesBadCodesOrNoBoard()
        Run(Sub()
                Assert.Empty(Send(""))
                Assert.Equal({"22", "B2"}, Send("819"))
                Environment.SetEnvironmentVariable("TALLY_USB_DEVICE", Nothing)
                Send("1")
                ' Board reads the same file, so with the board unset the length stays at the two
                ' lines left by 819.
                Assert.Equal(2, Board().Length)
            End Sub)
    End Sub
End Class
