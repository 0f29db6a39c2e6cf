Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

''' <summary>
''' Test helper. The program's forms and its default form instances belong to one thread, so every
''' test body runs on this module's thread, with fresh files for the Wirecast document and the
''' tally board; Pump lets that thread's timers tick, and Answer closes the dialogs that an action
''' opens.
''' </summary>
Friend Module Ui
    Private ReadOnly work As New BlockingCollection(Of Action)
    Friend DocumentFile, BoardFile As String

    Sub New()
        Dim worker As New Thread(Sub()
                                     For Each job As Action In work.GetConsumingEnumerable()
                                         job()
                                     Next
                                 End Sub)
        worker.IsBackground = True
        worker.SetApartmentState(ApartmentState.STA)
        worker.Start()
    End Sub

    ''' <summary>Runs a test body on the forms' thread and closes the forms that it leaves open.</summary>
    Sub Run(ByVal body As Action)
        Dim failure As ExceptionDispatchInfo = Nothing
        Using done As New ManualResetEventSlim
            work.Add(Sub()
                         Try
                             DocumentFile = Path.GetTempFileName()
                             BoardFile = Path.GetTempFileName()
                             Environment.SetEnvironmentVariable("WIRECAST_DOCUMENT", DocumentFile)
                             Environment.SetEnvironmentVariable("TALLY_USB_DEVICE", BoardFile)
                             body()
                         Catch ex As Exception
                             failure = ExceptionDispatchInfo.Capture(ex)
                         Finally
                             For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                 f.Close()
                             Next
                             done.Set()
                         End Try
                     End Sub)
            done.Wait()
        End Using
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    ''' <summary>The main form, the default instance that the program itself uses.</summary>
    ReadOnly Property Main As frmMain
        Get
            Return Global.Wirecast_TallyController.My.MyProject.Forms.frmMain
        End Get
    End Property

    ''' <summary>
    ''' Writes the Wirecast document: layer 1 as given, then four layers with only a live Clear
    ''' Layer shot. Nothing removes the document, as when Wirecast is not running.
    ''' </summary>
    Sub WriteDocument(ByVal layer1 As String)
        If layer1 Is Nothing Then
            File.Delete(DocumentFile)
        Else
            File.WriteAllText(DocumentFile, layer1 & vbLf & "*10=Clear Layer" & vbLf & "*11=Clear Layer,12=Logo" & vbLf & "*13=Clear Layer" & vbLf & "*14=Clear Layer" & vbLf)
        End If
    End Sub

    ''' <summary>
    ''' Starts the program on a document, waits for its first poll when Wirecast is running, and
    ''' returns what its message boxes said.
    ''' </summary>
    Function Start(ByVal layer1 As String) As List(Of String)
        WriteDocument(layer1)
        Return Answer(Sub()
                          Main.Show()
                          If layer1 IsNot Nothing Then Pump(Function() Board().Length > 0)
                      End Sub)
    End Function

    ''' <summary>The command bytes that the board has been sent, one a line.</summary>
    Function Board() As String()
        Return File.ReadAllLines(BoardFile)
    End Function

    ''' <summary>The sixteen command bytes that switch lamps 1 to 8 off.</summary>
    Function LampsOff() As String()
        Return Enumerable.Range(1, 8).SelectMany(Function(n) {n.ToString("X2"), (&H20 + n).ToString("X2")}).ToArray()
    End Function

    ''' <summary>Pumps messages until the condition holds, for at most the time given.</summary>
    Function Pump(ByVal condition As Func(Of Boolean), Optional ByVal milliseconds As Integer = 5000) As Boolean
        Dim clock As Stopwatch = Stopwatch.StartNew()
        Do Until condition()
            If clock.ElapsedMilliseconds > milliseconds Then Return False
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
        Return True
    End Function

    ''' <summary>
    ''' Runs an action; each dialog that it opens is handed in turn to the next answer, which fills
    ''' it in and presses its button. Message boxes are closed, and their texts, which Mono's message
    ''' box keeps in msgbox_text, returned.
    ''' </summary>
    Function Answer(ByVal action As Action, ParamArray answers As Action(Of Form)()) As List(Of String)
        Dim messages As New List(Of String)
        Dim pending As New Queue(Of Action(Of Form))(answers)
        Dim seen As New HashSet(Of Form)
        Using poll As New Windows.Forms.Timer With {.Interval = 50}
            AddHandler poll.Tick,
                Sub()
                    For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                        If Not (f.Modal AndAlso f.Visible AndAlso seen.Add(f)) Then Continue For
                        Dim text As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                        If text IsNot Nothing Then
                            messages.Add(text.GetValue(f))
                            f.Close()
                        ElseIf pending.Count > 0 Then
                            pending.Dequeue()(f)
                        Else
                            f.Close()
                        End If
                    Next
                End Sub
            poll.Start()
            action()
        End Using
        Assert.Empty(pending)
        Return messages
    End Function

    ''' <summary>Answers frmPassword with a password.</summary>
    Function Password(ByVal text As String) As Action(Of Form)
        Return Sub(f)
                   Dim dialog As frmPassword = f
                   dialog.txtPassword.Text = text
                   dialog.btnOkay.PerformClick()
               End Sub
    End Function

    ''' <summary>Answers a file dialog with a file's full path.</summary>
    Function FileName(ByVal fullPath As String) As Action(Of Form)
        Return Sub(f)
                   f.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = fullPath
                   f.Controls.OfType(Of Button).First(Function(b) b.Text = "Save" OrElse b.Text = "Open").PerformClick()
               End Sub
    End Function
End Module
