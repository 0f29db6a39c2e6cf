''' <summary>
''' Drives the main form's dialogs through Answer: the tally buttons open the Shot Selector, the
''' lock and the password menu ask for passwords, and the file menu saves and opens layouts. Each
''' test starts on a fresh Wirecast document from Start, then checks button texts, the
''' Selected_TallyID_ properties and the program lamps that later polls set.
''' </summary>
Public Class DialogTests
    ''' <summary>
    ''' Answers the Shot Selector: ticks Show Blank Shots if asked, notes the shots listed (with "+"
    ''' before a checked one), checks exactly the shots named, and presses OK.
    ''' </summary>
    Private Shared Function Choose(ByVal listed As List(Of String), ByVal showBlank As Boolean, ParamArray names As String()) As Action(Of Form)
        ' Runs from Answer's timer once the selector is shown modal, so it edits the grid before
        ' OK closes it.
        Return Sub(f)
                   Dim dialog As frmSelectShots = f
                   ' The box is ticked before any rows are read, so the grid already lists blank
                   ' and Clear Layer shots, as the second call in the first test expects.
                   If showBlank Then dialog.chkShowBlank.Checked = True
                   listed.Clear()
                   For Each row As DataGridViewRow In dialog.dgShots.Rows
                       ' Column 0 is the check box and column 2 the shot name; a row that is
                       ' already checked comes from the lamp's earlier assignment.
                       listed.Add(If(row.Cells(0).Value = True, "+", "") & row.Cells(2).Value)
                       ' Every row is set, so rows that are not named end up unchecked.
                       row.Cells(0).Value = names.Contains(row.Cells(2).Value)
                   Next
                   dialog.btnOKay.PerformClick()
               End Sub
    End Function

    Private Shared Function Assigned(ByVal lamp As Integer) As String()
        ' Late-bound read of Selected_TallyID_n, so a loop can reach all eight lamps by number.
        Return CallByName(Main, "Selected_TallyID_" & lamp, CallType.Get)
    End Function

    Private Shared Function TallyButtons() As IEnumerable(Of Button)
        Return {Main.btnTally1, Main.btnTally2, Main.btnTally3, Main.btnTally4, Main.btnTally5, Main.btnTally6, Main.btnTally7, Main.btnTally8}
    End Function

    <Fact>
    Public Sub TallyButtonAssignsTheCheckedShots()
        Run(Sub()
                Start("*2=Camera 1,+3=Camera 2,4=Blank Shot")
                Dim listed As New List(Of String)
                Answer(Sub() Main.btnTally2.PerformClick(), Choose(listed, False, "Layer 1:Camera 1"))
                ' Without Show Blank Shots the list leaves out Blank Shot and every Clear Layer
                ' shot; each name carries a layer prefix.
                Assert.Equal({"Layer 1:Camera 1", "Layer 1:Camera 2", "Layer 3:Logo"}, listed)
                Assert.Equal("Shot: Layer 1:Camera 1", Main.btnTally2.Text)
                Assert.Equal({"2"}, Main.Selected_TallyID_2)

                Answer(Sub() Main.btnTally2.PerformClick(), Choose(listed, True, "Layer 1:Camera 1", "Layer 1:Blank Shot"))
                ' Camera 1 comes back checked from the first choice.
                Assert.Equal({"+Layer 1:Camera 1", "Layer 1:Camera 2", "Layer 1:Blank Shot", "Layer 2:Clear Layer", "Layer 3:Clear Layer", "Layer 3:Logo", "Layer 4:Clear Layer", "Layer 5:Clear Layer"}, listed)
                Assert.Equal("Multiple Shots Assigned... (click to view)", Main.btnTally2.Text)
                ' Two checked shots give their IDs in list order and the multiple-shot text.
                Assert.Equal({"2", "4"}, Main.Selected_TallyID_2)

                ' Shot 2 is live, so the lamp lights PROGRAM once a poll runs; clearing the choice
                ' below blanks it after the next poll.
                Assert.True(Pump(Function() Main.pgm2.Text = "PROGRAM"))
                Answer(Sub() Main.btnTally2.PerformClick(), Choose(listed, False))
                Assert.Equal("Not Assigned", Main.btnTally2.Text)
                Assert.Null(Main.Selected_TallyID_2)
                Assert.True(Pump(Function() Main.pgm2.Text = ""))
            End Sub)
    End Sub

    <Fact>
    Public Sub LockDisablesTheButtonsBehindAPassword()
        Run(Sub()
                Start("*2=Camera 1")
                Main.chkLock.Checked = True
                ' With no password set, ticking the lock alone disables all eight buttons.
                Assert.All(TallyButtons(), Sub(b) Assert.False(b.Enabled))
                Main.chkLock.Checked = False
                Assert.All(TallyButtons(), Sub(b) Assert.True(b.Enabled))

                ' Clicked outside Answer with the lock off, so the test expects no dialog here;
                ' the next lock asks for a password twice.
                Main.RequirePasswordToolStripMenuItem.PerformClick()
                ' Mismatched entries give one message and leave the lock off.
                Assert.Equal({"Passwords do not match"}, Answer(Sub() Main.chkLock.Checked = True, Password("a"), Password("b")))
                Assert.False(Main.chkLock.Checked)
                Assert.All(TallyButtons(), Sub(b) Assert.True(b.Enabled))

                Assert.Empty(Answer(Sub() Main.chkLock.Checked = True, Password("a"), Password("a")))
                ' A wrong password leaves the form locked.
                Assert.Equal({"Incorrect Password."}, Answer(Sub() Main.chkLock.Checked = False, Password("b")))
                Assert.True(Main.chkLock.Checked)
                Assert.All(TallyButtons(), Sub(b) Assert.False(b.Enabled))

                Assert.Empty(Answer(Sub() Main.chkLock.Checked = False, Password("a")))
                Assert.All(TallyButtons(), Sub(b) Assert.True(b.Enabled))
            End Sub)
    End Sub

    <Fact>
    Public Sub RequirePasswordAsksForTheOneSet()
        Run(Sub()
                Start("*2=Camera 1")
                Main.chkLock.Checked = True
                Answer(Sub() Main.RequirePasswordToolStripMenuItem.PerformClick(), Password("p"), Password("p"))
                Assert.True(Main.RequirePasswordToolStripMenuItem.Checked)

                ' Turning the requirement off asks once for the password that was set: q leaves it
                ' on, and p turns it off.
                Answer(Sub() Main.RequirePasswordToolStripMenuItem.PerformClick(), Password("q"))
                Assert.True(Main.RequirePasswordToolStripMenuItem.Checked)
                Answer(Sub() Main.RequirePasswordToolStripMenuItem.PerformClick(), Password("p"))
                Assert.False(Main.RequirePasswordToolStripMenuItem.Checked)
            End Sub)
    End Sub

    <Fact>
    Public Sub NewClearsEveryLamp()
        Run(Sub()
                Start("*2=Camera 1")
                For lamp As Integer = 1 To 8
                    ' CallType.Let takes its arguments as an array, so the string array is wrapped
                    ' to arrive as the one value.
                    CallByName(Main, "Selected_TallyID_" & lamp, CallType.Let, New Object() {New String() {"2"}})
                Next
                ' Waits for a poll so that New is seen clearing a lit lamp; the test expects pgm8
                ' to be blank at once, without another poll.
                Assert.True(Pump(Function() Main.pgm8.Text = "PROGRAM"))
                Main.NewToolStripMenuItem.PerformClick()
                Assert.All(Enumerable.Range(1, 8), Sub(lamp) Assert.Null(Assigned(lamp)))
                Assert.All(TallyButtons(), Sub(b) Assert.Equal("Not Assigned", b.Text))
                Assert.Equal("", Main.pgm8.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub SavedLayoutOpensByShotName()
        Run(Sub()
                Start("*2=Camera 1,+3=Camera 2")
                Main.Selected_TallyID_1 = {"2"}
                Main.Selected_TallyID_3 = {"2", "3"}
                Dim layout As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".tlx")
                Assert.Empty(Answer(Sub() Main.SaveAsToolStripMenuItem.PerformClick(), FileName(layout)))
                ' Each lamp is saved as its number and the names of its shots, split by bars, one
                ' CRLF line a lamp; names, not IDs, are stored.
                Assert.Equal({"1|Camera 1", "2|", "3|Camera 1|Camera 2", "4|", "5|", "6|", "7|", "8|", ""}, Split(File.ReadAllText(layout), vbCrLf))
                Assert.EndsWith(" - " & Path.GetFileName(layout), Main.Text)

                Main.NewToolStripMenuItem.PerformClick()
                ' The shots get new IDs and swap names, so opening must map the saved names back
                ' to the new IDs.
                WriteDocument("*21=Camera 2,22=Camera 1")
                Main.Selected_TallyID_2 = {"21"}
                Answer(Sub() Main.OpenToolStripMenuItem.PerformClick(), FileName(layout))
                Assert.Equal({"22"}, Main.Selected_TallyID_1)
                ' Lamp 2 is blank in the file yet keeps the ID set just before, so an empty line
                ' leaves a lamp as it was.
                Assert.Equal({"21"}, Main.Selected_TallyID_2)
                ' Lamp 3 keeps the saved order: Camera 1, then Camera 2.
                Assert.Equal({"22", "21"}, Main.Selected_TallyID_3)
                Assert.Equal("Shot: Camera 1", Main.btnTally1.Text)
                Assert.Equal("Multiple Shots Assigned... (click to view)", Main.btnTally3.Text)

                File.WriteAllText(layout, "1|Gone" & vbCrLf)
                Answer(Sub() Main.OpenToolStripMenuItem.PerformClick(), FileName(layout))
                ' A name that no shot has leaves lamp 1 unchanged.
                Assert.Equal({"22"}, Main.Selected_TallyID_1)
            End Sub)
    End Sub

    <Fact>
    Public Sub SaveIsRefusedWhenTwoShotsShareAName()
        Run(Sub()
                Start("*2=Camera 1,3=Camera 1")
                Dim messages As List(Of String) = Answer(Sub() Main.SaveToolStripMenuItem.PerformClick())
                ' Exactly one message box is expected, and no file dialog is answered.
                Assert.StartsWith("Unable to Save Configuration.", messages.Single())
            End Sub)
    End Sub

    <Fact>
    Public Sub SaveWithoutWirecastWritesTheUnassignedLayout()
        Run(Sub()
                ' Start's error message is discarded, yet the form still saves eight empty lamps.
                Start(Nothing)
                Dim layout As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".tlx")
                Assert.Empty(Answer(Sub() Main.SaveToolStripMenuItem.PerformClick(), FileName(layout)))
                Assert.Equal({"1|", "2|", "3|", "4|", "5|", "6|", "7|", "8|", ""}, Split(File.ReadAllText(layout), vbCrLf))
            End Sub)
    End Sub

    <Fact>
    Public Sub AboutShowsTheYearAndVersion()
        Run(Sub()
                Start("*2=Camera 1")
                Dim copyright As String = "", version As String = ""
                Answer(Sub() Main.AboutToolStripMenuItem.PerformClick(),
                       Sub(f)
                           copyright = CType(f, frmAbout).Label3.Text
                           version = CType(f, frmAbout).Label5.Text
                           f.Close()
                       End Sub)
                Assert.Equal("©" & Date.Now.Year & " Contoso Controls", copyright)
                Assert.Equal("v" & GetType(frmMain).Assembly.GetName().Version.ToString(), version)
            End Sub)
    End Sub

    <Fact>
    Public Sub AlwaysOnTopFollowsTheBox()
        Run(Sub()
                Start("*2=Camera 1")
                Main.chkAlwaysOnTop.Checked = True
                Assert.True(Main.TopMost)
                Main.chkAlwaysOnTop.Checked = False
                Assert.False(Main.TopMost)
            End Sub)
    End Sub
End Class
