''' <summary>
''' Checks the polling loop against the Wirecast document: lamps follow the live and preview shots,
''' the board is sent a block of command bytes only when a lamp changes, and losing Wirecast stops
''' the timer until Refresh is clicked.
''' </summary>
Public Class TallyTests
    ''' <summary>
    ''' Starts the program with shot 2 assigned to lamp 1, and waits until the lamp shows it live.
    ''' </summary>
    Private Shared Sub StartWithLampOneLive(ByVal layer1 As String)
        Start(layer1)
        Main.Selected_TallyID_1 = {"2"}
        ' Shot 2 must be marked with * in layer1 for this to hold within the five-second pump.
        Assert.True(Pump(Function() Main.pgm1.Text = "PROGRAM"))
    End Sub

    <Fact>
    Public Sub StartAttachesToWirecastAndPolls()
        Run(Sub()
                Assert.Empty(Start("*2=Camera 1,+3=Camera 2,4=Blank Shot"))
                Assert.EndsWith(Main.VersionInfo, Main.Text)
                ' Shot IDs are kept in document order, layer by layer; index 5 is ID 12, named
                ' with its layer.
                Assert.Equal({2, 3, 4, 10, 11, 12, 13, 14}, Main.myShotID)
                Assert.Equal("Layer 3:Logo", Main.myShotName(5))
                Assert.True(Main.Timer1.Enabled)
                ' The first poll sends the sixteen lamp-off bytes.
                Assert.True(Pump(Function() Board().SequenceEqual(LampsOff())))
            End Sub)
    End Sub

    <Fact>
    Public Sub StartWithoutWirecastSaysSo()
        Run(Sub()
                Assert.Equal({"ERROR: Unable to Determine if Wirecast is running"}, Start(Nothing))
                Assert.False(Main.Timer1.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub LampShowsProgramThenPreviewAndSendsOnlyChanges()
        Run(Sub()
                StartWithLampOneLive("*2=Camera 1,+3=Camera 2")
                Assert.Equal(Color.Red, Main.pgm1.BackColor)
                ' After the first sixteen bytes, the next block begins with lamp 1's bytes for
                ' program.
                Assert.Equal({"21", "B1", "02", "22"}, Board().Skip(16).Take(4))

                WriteDocument("*3=Camera 2,+2=Camera 1")
                Assert.True(Pump(Function() Main.pgm1.Text = "PREVIEW"))
                Assert.Equal(Color.LimeGreen, Main.pgm1.BackColor)
                ' The third block starts at byte 32 with lamp 1's preview bytes.
                Assert.Equal({"01", "D1", "02", "22"}, Board().Skip(32).Take(4))

                ' Shot 2 stays in preview with nothing live on its layer: no change, so nothing is sent.
                WriteDocument("+2=Camera 1,3=Camera 2")
                Pump(Function() False, 600)
                Assert.Equal("PREVIEW", Main.pgm1.Text)
                ' Three blocks make 48 bytes, so the unchanged state sent nothing.
                Assert.Equal(48, Board().Length)
                Assert.Equal("", Main.pgm2.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub WirecastGoneStopsAndConnectResumes()
        Run(Sub()
                StartWithLampOneLive("*2=Camera 1")

                WriteDocument(Nothing)
                ' Removing the document gives two messages and shows the Refresh button.
                Assert.Equal({"ERROR: Unable to Determine if Wirecast is running", "Timer Stopped"}, Answer(Sub() Pump(Function() Main.btnRefresh.Visible)))
                Assert.False(Main.Timer1.Enabled)
                Assert.Equal("", Main.pgm1.Text)
                ' The stop switches every lamp off, as the third block.
                Assert.Equal(LampsOff(), Board().Skip(32).Take(16))

                WriteDocument("*2=Camera 1")
                Main.btnRefresh.PerformClick()
                Assert.True(Pump(Function() Main.pgm1.Text = "PROGRAM"))
                Assert.False(Main.btnRefresh.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub ExitSwitchesEveryLampOff()
        Run(Sub()
                StartWithLampOneLive("*2=Camera 1")
                ' Kept in a local because Main, a default instance, would give a new form once
                ' this one is disposed.
                Dim window As frmMain = Main
                window.ExitToolStripMenuItem.PerformClick()
                Assert.True(Pump(Function() window.IsDisposed))
                ' Everything sent after the program block is the sixteen lamp-off bytes.
                Assert.Equal(LampsOff(), Board().Skip(32))
            End Sub)
    End Sub
End Class
