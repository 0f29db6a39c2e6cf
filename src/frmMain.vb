' Mirrors the live and preview shots of a running production application, reached through COM late
' binding, onto eight tally outputs, and keeps the shot-to-output assignments in .tlx files.
' Startup connects with GetObject and caches every shot of layers 1 to 5 in three parallel arrays.
' Timer1 then polls those layers on each tick, collects the live and preview shot IDs, and hands
' them to SetTally. SetTally recolours pgm1 to pgm8 and passes a changed eight-character state
' string to clsPIC18F4550. Assignments live in Selected_TallyID_1 to 8 and are edited through
' frmSelectShots; they are saved as shot names and turned back into IDs by name lookup when a file
' is opened. A lock checkbox, with an optional password, disables the eight assignment buttons.
Imports System.Runtime.InteropServices
Imports System.data.odbc
Imports USB_Communications
Imports System.Threading
Imports System.ComponentModel

Public Class frmMain
    ''' <summary>
    ''' Late-bound COM object for the running application, or Nothing until GetWirecast or a timer
    ''' tick connects; every lookup in this form goes through it.
    ''' </summary>
    Private objWirecast As Object
    ''' <summary>
    ''' myShotID, myShotName and myShotName_Basic are parallel arrays filled by LoadShots, one entry
    ''' per shot, with the same index in each; myShotName carries a "Layer n:" prefix and
    ''' myShotName_Basic holds the bare name.
    ''' </summary>
    Public myShotID() As Integer
    Public myShotName() As String
    Public myShotName_Basic() As String
    ''' <summary>
    ''' Last state string sent to clsPIC18F4550; SetTally sends only when the new string differs,
    ''' and StopTimer resets it to "" so the next tick sends again.
    ''' </summary>
    Private CurrentTallyString As String = ""
    Private TempTallyString As String = ""
    ''' <summary>
    ''' Name of the file last opened or saved, without its folder; shown in the title bar and
    ''' offered again by Save.
    ''' </summary>
    Private CurrentFileName As String = ""
    Private DefaultFormName As String = ""
    Public VersionInfo As String = "v" & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision
    ''' <summary>
    ''' Each Selected_TallyID_n holds the shot IDs, as strings, assigned to output n; Nothing means
    ''' the output is unassigned, and SetTally then reports "0" for it.
    ''' </summary>
    Public Selected_TallyID_1() As String
    Public Selected_TallyName_1 As String
    Public Selected_TallyID_2() As String
    Public Selected_TallyName_2 As String
    Public Selected_TallyID_3() As String
    Public Selected_TallyName_3 As String
    Public Selected_TallyID_4() As String
    Public Selected_TallyName_4 As String
    Public Selected_TallyID_5() As String
    Public Selected_TallyName_5 As String
    Public Selected_TallyID_6() As String
    Public Selected_TallyName_6 As String
    Public Selected_TallyID_7() As String
    Public Selected_TallyName_7 As String
    Public Selected_TallyID_8() As String
    Public Selected_TallyName_8 As String
    Public ShowBlankShot As Boolean = False
    ''' <summary>
    ''' Lock password; "" means none is set, which chkLock_CheckedChanged and the Require Password
    ''' menu both treat as "ask for a new one".
    ''' </summary>
    Dim sPassword As String

    Private Const Debug As Boolean = False

    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The designer title is kept so later title changes can rebuild it from the base text
        ' instead of appending to an already changed one.
        DefaultFormName = Me.Text
        Me.Text = DefaultFormName & VersionInfo
        ' If the application is not running, GetWirecast returns Nothing, the shots are not loaded
        ' and Timer1 is left stopped.
        objWirecast = GetWirecast()

        If Not (objWirecast Is Nothing) Then
            LoadShots()
            Timer1.Enabled = True
            Timer1.Start()
        Else
            MsgBox("ERROR: Unable to Determine if Wirecast is running")
        End If
    End Sub

    ''' <summary>
    ''' The timer is stopped first so no tick runs after the all-off string is sent by TurnoffTally
    ''' and lights the outputs again.
    ''' </summary>
    Private Sub FrmMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Timer1.Stop()
        TurnoffTally()
    End Sub

    ''' <summary>
    ''' Polls layers 1 to 5 of document 1 and builds comma lists of nonzero IDs; with layer 1 live
    ''' 12 and preview 15, and layer 2 live 7 and preview 0, the lists are "12,7" and "15".
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Dim objLayer As Object = Nothing
        Dim LiveShotList As String = ""
        Dim PreviewShotList As String = ""

        Try
            If Not objWirecast Is Nothing Then
                ' A missing layer stops polling altogether, so all five layers must exist in the
                ' document for the timer to keep running.
                For LayerIndex = 1 To 5
                    objLayer = GetLayerByIndex(1, LayerIndex)

                    If Not objLayer Is Nothing Then 'layer exists

                        ' A zero ID means the layer has nothing live, so it is left out of the
                        ' list rather than added as "0".
                        If Not objLayer.LiveShotID = 0 Then
                            If LiveShotList = "" Then
                                LiveShotList = objLayer.LiveShotID
                            Else
                                LiveShotList = LiveShotList & "," & objLayer.LiveShotID
                            End If
                        End If

                        If Not objLayer.PreviewShotID = 0 Then
                            If PreviewShotList = "" Then
                                PreviewShotList = objLayer.PreviewShotID
                            Else
                                PreviewShotList = PreviewShotList & "," & objLayer.PreviewShotID
                            End If
                        End If
                    Else
                        'No Layer exists, exit.
                        StopTimer()
                        Exit For
                    End If
                Next

                ' Runs even when both lists are empty, which turns every assigned output off.
                SetTally(LiveShotList, PreviewShotList)

            Else
                ' When not connected, GetObject throws if the application is still absent; the
                ' Catch below then stops the timer and reports it.
                objWirecast = GetObject(, "Wirecast.Application") 'Try to reconnect
            End If
        Catch ex As Exception
            ' Any COM failure in a tick, such as the application closing, stops polling;
            ' btnRefresh, shown by StopTimer, is the way to restart it.
            StopTimer()
            MsgBox("Error: No Connection to Wirecast.  Is the application running?")
        End Try
    End Sub

    ''' <summary>
    ''' Setting chkLock.Checked from inside this handler fires it again, so a refused unlock that
    ''' sets Checked back to True re-enters the lock branch; sPassword is already set there, so no
    ''' new password is asked for and the buttons are disabled again.
    ''' </summary>
    Private Sub chkLock_CheckedChanged(sender As Object, e As EventArgs) Handles chkLock.CheckedChanged
        Dim ContinueWLogic As Boolean = True
        Dim CreatePWD As Boolean = True
        Dim sPWD As String = ""
        Dim sPWD2 As String = ""

        ' Locking with Require Password checked and no password set asks for a new one twice; both
        ' entries must be non-empty and equal before the lock is kept.
        If chkLock.Checked Then

            'Require a PWD to be entered
            If RequirePasswordToolStripMenuItem.Checked Then

                'If a Password is not set, set it
                If sPassword = "" Then

                    ' A fresh frmPassword is created for each prompt, and its sPWD is read after
                    ' ShowDialog returns; an empty sPWD is treated as a cancel.
                    Dim formPassword As New frmPassword
                    formPassword.sText = "Enter a Password"

                    formPassword.ShowDialog()

                    If Not formPassword.sPWD = "" Then
                        sPWD = formPassword.sPWD
                        formPassword = Nothing
                        formPassword = New frmPassword
                        formPassword.sText = "Re-Enter the Password"

                        formPassword.ShowDialog()
                        If Not formPassword.sPWD = "" Then
                            sPWD2 = formPassword.sPWD

                            If sPWD = sPWD2 Then
                                sPassword = sPWD2
                                CreatePWD = True
                            Else
                                MsgBox("Passwords do not match")
                                CreatePWD = False
                            End If
                        Else
                            CreatePWD = False
                        End If
                    Else
                        'Password was not created, so set the lock back to false
                        CreatePWD = False
                    End If
                End If
            End If

            ' CreatePWD starts True, so a lock without the password option, or one with a password
            ' already set, always succeeds.
            If CreatePWD Then
                btnTally1.Enabled = False
                btnTally2.Enabled = False
                btnTally3.Enabled = False
                btnTally4.Enabled = False
                btnTally5.Enabled = False
                btnTally6.Enabled = False
                btnTally7.Enabled = False
                btnTally8.Enabled = False
            Else
                ' Unchecking here re-enters the handler through the unlock branch; with no
                ' password stored that branch lets it through and only re-enables the buttons.
                chkLock.Checked = False
            End If
        Else
            ' Unlocking needs the stored password only when one is set; a correct entry also
            ' clears it, so the next lock asks for a new password.
            If RequirePasswordToolStripMenuItem.Checked Then
                If Not sPassword = "" Then
                    Dim formPassword As New frmPassword
                    formPassword.sText = "Enter the Password:"
                    formPassword.ShowDialog()
                    If formPassword.sPWD = sPassword Then
                        ContinueWLogic = True
                        sPassword = ""
                    Else
                        MsgBox("Incorrect Password.")
                        ContinueWLogic = False
                    End If
                Else
                    'password check is on.  no password is set so allow to continue
                    ContinueWLogic = True
                End If
            Else
                ContinueWLogic = True
            End If

            If ContinueWLogic Then
                btnTally1.Enabled = True
                btnTally2.Enabled = True
                btnTally3.Enabled = True
                btnTally4.Enabled = True
                btnTally5.Enabled = True
                btnTally6.Enabled = True
                btnTally7.Enabled = True
                btnTally8.Enabled = True
            Else
                ' A wrong password rechecks the lock, and the re-entered handler disables the
                ' buttons again.
                chkLock.Checked = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' The eight click handlers differ only in output number and button; UpdateButton does the
    ''' work.
    ''' </summary>
    Private Sub btnTally1_Click(sender As Object, e As EventArgs) Handles btnTally1.Click
        UpdateButton(1, Selected_TallyName_1, btnTally1)
    End Sub

    Private Sub btnTally2_Click(sender As Object, e As EventArgs) Handles btnTally2.Click
        UpdateButton(2, Selected_TallyName_2, btnTally2)
    End Sub

    Private Sub btnTally3_Click(sender As Object, e As EventArgs) Handles btnTally3.Click
        UpdateButton(3, Selected_TallyName_3, btnTally3)
    End Sub

    Private Sub btnTally4_Click(sender As Object, e As EventArgs) Handles btnTally4.Click
        UpdateButton(4, Selected_TallyName_4, btnTally4)
    End Sub

    Private Sub btnTally5_Click(sender As Object, e As EventArgs) Handles btnTally5.Click
        UpdateButton(5, Selected_TallyName_5, btnTally5)
    End Sub

    Private Sub btnTally6_Click(sender As Object, e As EventArgs) Handles btnTally6.Click
        UpdateButton(6, Selected_TallyName_6, btnTally6)
    End Sub

    Private Sub btnTally7_Click(sender As Object, e As EventArgs) Handles btnTally7.Click
        UpdateButton(7, Selected_TallyName_7, btnTally7)
    End Sub

    Private Sub btnTally8_Click(sender As Object, e As EventArgs) Handles btnTally8.Click
        UpdateButton(8, Selected_TallyName_8, btnTally8)
    End Sub

    ''' <summary>
    ''' Opens frmSelectShots for one output and relabels its button from the count that
    ''' ShowSelectTally returns; with a count of 1 the label uses the TallyName filled in by that
    ''' call.
    ''' </summary>
    Private Sub UpdateButton(ByVal LightNumber As Integer, ByVal Selected_TallyName As String, ByVal btn As Button)
        Dim formSelection As New frmSelectShots
        Dim LightCount As Integer = 0
        Dim TallyName As String = ""

        formSelection.SelectedTally = LightNumber
        ' The shot arrays are reloaded first so the selection form sees the shots as they are now
        ' in the application.
        RefreshShots()
        LightCount = formSelection.ShowSelectTally(LightNumber, TallyName)

        Select Case LightCount
            Case 0
                btn.Text = "Not Assigned"
                btn.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
            Case 1
                btn.Text = "Shot: " & TallyName
                btn.BackColor = Color.LightBlue
            Case Else
                btn.Text = "Multiple Shots Assigned... (click to view)"
                btn.BackColor = Color.LightBlue

        End Select
    End Sub

    ''' <summary>
    ''' Reconnects if needed, then reloads the shot arrays; with no connection the arrays keep their
    ''' previous contents.
    ''' </summary>
    Private Sub RefreshShots()
        If objWirecast Is Nothing Then
            objWirecast = GetWirecast()
        End If

        If Not objWirecast Is Nothing Then
            LoadShots()
        End If
    End Sub

    ''' <summary>
    ''' Fills the parallel shot arrays from layers 1 to 5 of document 1; for layer 1 with shots 5
    ''' "A" and 6 "B", and layer 2 with shot 9 "C", myShotID is {5,6,9}, myShotName is {"Layer
    ''' 1:A","Layer 1:B","Layer 2:C"} and myShotName_Basic is {"A","B","C"}.
    ''' </summary>
    Private Function LoadShots() As Boolean
        Dim objDocument As Object = Nothing
        Dim objLayer As Object = Nothing
        Dim objShot As Object = Nothing
        Dim Layer As Integer = 1
        Dim ShotID As Integer
        Dim ShotName As String
        Dim ShotIndex As Integer = 1
        Dim ItemCount As Integer = 0

        If Not objWirecast Is Nothing Then

            objDocument = GetDocument(1)

            If Not objDocument Is Nothing Then

                For Layer = 1 To 5
                    objLayer = GetLayerByIndex(1, Layer)

                    If Not objLayer Is Nothing Then
                        'Cycle through shots
                        For ShotIndex = 1 To objLayer.shotcount
                            ' ShotIDByIndex is 1-based, running from 1 to the layer's shot count;
                            ' the ID is then resolved to a shot object for its name.
                            ShotID = CInt(objLayer.ShotIDByIndex(ShotIndex))

                            objShot = objDocument.ShotbyShotID(ShotID)
                            ShotName = "Layer " & Layer & ":" & objShot.name

                            ' ReDim Preserve to ItemCount grows all three arrays together by one
                            ' slot, so their indices stay aligned.
                            ReDim Preserve myShotID(ItemCount)
                            ReDim Preserve myShotName(ItemCount)
                            ReDim Preserve myShotName_Basic(ItemCount)

                            myShotID(ItemCount) = ShotID
                            myShotName(ItemCount) = ShotName
                            myShotName_Basic(ItemCount) = objShot.name

                            ItemCount += 1

                        Next

                    Else
                        ' Returns at the first missing layer; entries already added for earlier
                        ' layers stay in the arrays.
                        Return False
                    End If

                Next

                Return True

            Else
                Return False
            End If
        Else
            ' The message is shown only when no connection object exists; a missing document
            ' returns False without a message.
            MsgBox("ERROR: Unable to Determine if Wirecast is running")
            Return False
        End If
    End Function

    ''' <summary>
    ''' Builds one character per lamp, lamps 1 to 8 in order: "0" off, "1" program, "2" preview.
    ''' Example: a shot on air assigned to lamp 1, a shot in preview assigned to lamp 3, and the
    ''' rest idle or unassigned gives "10200000". As a side effect, pgm1 to pgm8 are recoloured to
    ''' match.
    ''' </summary>
    Private Sub SetTally(ProgramShot As String, PreviewShot As String)
        Dim myPGM_Array As String(), myPRV_Array As String()
        Dim myText As String = ""

        ' Split on an empty string gives one empty element, so an empty list matches no assigned
        ' ID.
        myPGM_Array = Split(ProgramShot, ",")
        myPRV_Array = Split(PreviewShot, ",")

        ' Each of the eight blocks appends one character, so the string always has eight
        ' characters, output 1 first.
        If Not Selected_TallyID_1 Is Nothing Then
            myText = myText & checkstate(myPGM_Array, myPRV_Array, Selected_TallyID_1, pgm1)
        Else
            myText = myText & "0"
            pgm1.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
            pgm1.Text = ""
        End If

        If Not Selected_TallyID_2 Is Nothing Then
            myText = myText & checkstate(myPGM_Array, myPRV_Array, Selected_TallyID_2, pgm2)
        Else
            myText = myText & "0"
            pgm2.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
            pgm2.Text = ""
        End If

        If Not Selected_TallyID_3 Is Nothing Then
            myText = myText & checkstate(myPGM_Array, myPRV_Array, Selected_TallyID_3, pgm3)
        Else
            myText = myText & "0"
            pgm3.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
            pgm3.Text = ""
        End If

        If Not Selected_TallyID_4 Is Nothing Then
            myText = myText & checkstate(myPGM_Array, myPRV_Array, Selected_TallyID_4, pgm4)
        Else
            myText = myText & "0"
            pgm4.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
            pgm4.Text = ""
        End If

        If Not Selected_TallyID_5 Is Nothing Then
            myText = myText & checkstate(myPGM_Array, myPRV_Array, Selected_TallyID_5, pgm5)
        Else
            myText = myText & "0"
            pgm5.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
            pgm5.Text = ""
        End If

        If Not Selected_TallyID_6 Is Nothing Then
            myText = myText & checkstate(myPGM_Array, myPRV_Array, Selected_TallyID_6, pgm6)
        Else
            myText = myText & "0"
            pgm6.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
            pgm6.Text = ""
        End If

        If Not Selected_TallyID_7 Is Nothing Then
            myText = myText & checkstate(myPGM_Array, myPRV_Array, Selected_TallyID_7, pgm7)
        Else
            myText = myText & "0"
            pgm7.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
            pgm7.Text = ""
        End If

        If Not Selected_TallyID_8 Is Nothing Then
            myText = myText & checkstate(myPGM_Array, myPRV_Array, Selected_TallyID_8, pgm8)
        Else
            myText = myText & "0"
            pgm8.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
            pgm8.Text = ""
        End If

        ' Sending only on change avoids calling clsPIC18F4550 on every tick when nothing moved.
        If CurrentTallyString <> myText Then
            CurrentTallyString = myText
            ' A new clsPIC18F4550 is made for each send and given the whole state string through
            ' CommandLineArgs before Main is called.
            Dim mypic As New clsPIC18F4550
            mypic.CommandLineArgs = CurrentTallyString
            mypic.Main()
        End If
    End Sub

    ''' <summary>
    ''' Joins the array with commas into the label text, so {"12","15"} gives "12,15"; Nothing gives
    ''' an empty label.
    ''' </summary>
    Private Sub SetLabelInfo(lbl As Label, myArray As String())
        Dim p As Integer
        Dim myText As String = ""

        If Not myArray Is Nothing Then
            For p = 0 To UBound(myArray)
                If Not myText = "" Then
                    myText = myText & ","
                End If

                myText = myText & myArray(p)
            Next
        Else
            myText = ""
        End If

        lbl.Text = myText
    End Sub

    ''' <summary>
    ''' Program wins over preview, because preview is searched only when no assigned shot is live.
    ''' The result comes back as the text "0", "1" or "2" because myState is a String. Matching is
    ''' by exact string, so the assigned IDs and the IDs read from the layers must be written the
    ''' same way.
    ''' </summary>
    Private Function checkstate(pgmArray As String(), prvArray As String(), myArray As String(), pgm As Button) As String
        Dim ShotText As String
        ' Assigning the number 0 stores the text "0", and the comparisons below with 0 rely on the
        ' same conversion.
        Dim myState As String = 0
        If Not myArray Is Nothing And Not myArray.Count = 0 Then

            For Each ShotText In myArray
                ' The first assigned ID found in the program list ends the search, so one live
                ' shot is enough to mark the output.
                If Not pgmArray Is Nothing And Not pgmArray.Count = 0 Then

                    If pgmArray.Contains(ShotText) Then
                        pgm.BackColor = Color.Red
                        pgm.Text = "PROGRAM"
                        myState = 1
                        Exit For
                    End If

                End If
            Next

            ' Preview is checked only while the state is still "0", so an output with one shot
            ' live and another in preview shows PROGRAM.
            If myState = 0 Then
                For Each ShotText In myArray
                    If Not prvArray Is Nothing And Not prvArray.Count = 0 Then

                        If prvArray.Contains(ShotText) Then
                            pgm.BackColor = Color.LimeGreen
                            pgm.Text = "PREVIEW"
                            myState = 2
                            Exit For
                        End If

                    End If
                Next
            End If

            ' No match in either list returns the button to the default control colour with no
            ' text.
            If myState = 0 Then
                pgm.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
                pgm.Text = ""
            End If
        Else
            ' An empty assignment array is treated as unassigned and gives "0".
            pgm.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
            pgm.Text = ""
        End If

        Return myState

    End Function

    ''' <summary>
    ''' Sends all eight outputs off at once, bypassing SetTally and its change check.
    ''' </summary>
    Private Sub TurnoffTally()
        Dim mypic As New clsPIC18F4550
        mypic.CommandLineArgs = "00000000"
        mypic.Main()
    End Sub
    ''' <summary>
    ''' Stops polling, clears every status button, shows btnRefresh so polling can be restarted, and
    ''' sends all-off.
    ''' </summary>
    Private Sub StopTimer()
        Timer1.Enabled = False
        MsgBox("Timer Stopped")
        btnRefresh.Visible = True
        btnRefresh.Enabled = True
        pgm1.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
        pgm1.Text = ""
        pgm2.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
        pgm2.Text = ""
        pgm3.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
        pgm3.Text = ""
        pgm4.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
        pgm4.Text = ""
        pgm5.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
        pgm5.Text = ""
        pgm6.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
        pgm6.Text = ""
        pgm7.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
        pgm7.Text = ""
        pgm8.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
        pgm8.Text = ""
        ' Clearing the last sent string makes the first SetTally after a restart send its result
        ' even if it equals the state before the stop.
        CurrentTallyString = ""
        TurnoffTally()
    End Sub

    ''' <summary>
    ''' GetObject with no path attaches to an already running instance and throws if none is
    ''' registered; the exception becomes Nothing.
    ''' </summary>
    Private Function GetWirecast() As Object
        Try
            Return GetObject(, "Wirecast.Application")
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Returns Nothing when not connected or when the document call throws; a throw also disables
    ''' Timer1.
    ''' </summary>
    Private Function GetDocument(ByVal doc_idx) As Object
        Dim objDocument As Object = Nothing

        Try
            If Not objWirecast Is Nothing Then
                objDocument = objWirecast.DocumentByIndex(doc_idx)
            End If
        Catch ex As Exception
            Timer1.Enabled = False
            MsgBox("ERROR: Unable to Determine if Wirecast is running")
        End Try

        Return objDocument
    End Function
    ''' <summary>
    ''' Looks the document up again on every call, so each timer tick asks for the document once per
    ''' layer.
    ''' </summary>
    Private Function GetLayerByIndex(ByVal doc_idx, ByVal layer_ID) As Object
        Dim objLayer As Object = Nothing
        Dim objDocument As Object = Nothing
        objDocument = GetDocument(doc_idx)

        If Not objDocument Is Nothing Then
            ' A layer index beyond what the document has is left to LayerByIndex; Timer1_Tick and
            ' LoadShots treat a Nothing result as the end of the layers.
            objLayer = objDocument.LayerByIndex(layer_ID)
        End If

        Return objLayer
    End Function

    ''' <summary>
    ''' Returns 0 when not connected or when document 1 cannot be read; ConvertToShotIDs drops such
    ''' results.
    ''' </summary>
    Private Function GetShotIDByName(ByVal ShotName As String) As Integer
        Dim objDocument As Object = Nothing
        Dim ShotID As Integer = 0

        If Not objWirecast Is Nothing Then
            objDocument = GetDocument(1)

            If Not objDocument Is Nothing Then
                ShotID = objDocument.ShotIDByName(ShotName, 0)
            End If

        Else
            MsgBox("ERROR: Unable to Determine if Wirecast is running")
        End If

        Return ShotID
    End Function

    ''' <summary>
    ''' Returns "" when not connected; GetSelectedTallys then writes an empty name into the saved
    ''' line.
    ''' </summary>
    Private Function GetShotNameByID(ByVal ShotID As Integer) As String
        Dim objDocument As Object = Nothing
        Dim objShot As Object = Nothing
        Dim ShotName As String = ""

        If Not objWirecast Is Nothing Then
            objDocument = GetDocument(1)

            If Not objDocument Is Nothing Then
                objShot = objDocument.ShotbyShotID(ShotID)
                ShotName = objShot.name
            End If

        Else
            MsgBox("ERROR: Unable to Determine if Wirecast is running")
        End If

        Return ShotName
    End Function

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' On a cancelled dialog OpenFile returns "", which parsefile treats as a file with no lines to
    ''' apply.
    ''' </summary>
    Private Sub OpenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenToolStripMenuItem.Click
        Dim MyText As String = ""
        MyText = OpenFile()
        parsefile(MyText)
    End Sub

    ''' <summary>
    ''' Save As and Save share the same steps; Save also fills the dialog with the current file
    ''' name.
    ''' </summary>
    Private Sub SaveAsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveAsToolStripMenuItem.Click

        Dim MyText As String = ""
        Dim savedialog As New SaveFileDialog

        ' Refreshing before the duplicate check makes it test the names as they are now in the
        ' application.
        RefreshShots()

        ' Assignments are saved by shot name, so two shots with the same name could not be told
        ' apart when the file is reopened.
        If Not DuplicateShotsExist() Then
            MyText = GetTallySettings()

            savedialog.InitialDirectory = Trim(Application.StartupPath)
            savedialog.Filter = "tlx files (*.tlx)|*.tlx"

            If savedialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' False overwrites any existing file at that path instead of appending to it.
                My.Computer.FileSystem.WriteAllText(savedialog.FileName, MyText, False)

                Dim file As New System.IO.FileInfo(savedialog.FileName)
                ' Only the file name is kept for the title bar, not its folder.
                CurrentFileName = file.Name
                Me.Text = DefaultFormName & VersionInfo & " - " & CurrentFileName
            End If

        Else
            MsgBox("Unable to Save Configuration.  Some Shots in Wirecast currently have the same name.  To correct this, please ensure that all shots are uniquely named in Wirecast")
        End If
    End Sub

    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        Dim formAbout As New frmAbout
        formAbout.ShowDialog()
    End Sub

    Private Sub SaveToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveToolStripMenuItem.Click
        Dim MyText As String = ""
        Dim savedialog As New SaveFileDialog

        RefreshShots()

        If Not DuplicateShotsExist Then
            MyText = GetTallySettings()

            savedialog.InitialDirectory = Trim(Application.StartupPath)
            ' The dialog is still shown; Save only prefills the last name and does not write
            ' silently to the current file.
            savedialog.FileName = CurrentFileName
            savedialog.Filter = "tlx files (*.tlx)|*.tlx"

            If savedialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                My.Computer.FileSystem.WriteAllText(savedialog.FileName, MyText, False)
                Dim file As New System.IO.FileInfo(savedialog.FileName)
                CurrentFileName = file.Name
                Me.Text = DefaultFormName & VersionInfo & " - " & CurrentFileName
            End If
        Else
            MsgBox("Unable to Save Configuration.  Some Shots in wirecast currently have the same name.  To correct this, please ensure that all shots are uniquely named in Wirecast")
        End If
    End Sub

    ''' <summary>
    ''' Returns the whole file text, or "" when the dialog is cancelled; the title and
    ''' CurrentFileName are updated only on a real selection.
    ''' </summary>
    Public Function OpenFile() As String
        Dim opendialog As New OpenFileDialog
        Dim myText As String = ""

        opendialog.InitialDirectory = Trim(Application.StartupPath)
        opendialog.Filter = "tlx files (*.tlx)|*.tlx"
        opendialog.FilterIndex = 1
        opendialog.RestoreDirectory = True

        If Not opendialog.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            Dim file As New System.IO.FileInfo(opendialog.FileName)
            CurrentFileName = file.Name
            myText = My.Computer.FileSystem.ReadAllText(opendialog.FileName)
            Me.Text = DefaultFormName & VersionInfo & " - " & CurrentFileName
        End If

        Return myText
    End Function

    ''' <summary>
    ''' Writes one line per output in the form digit, then "|" and a name for each assigned shot, so
    ''' output 1 with shots "A" and "B" and output 2 unassigned give "1|A|B" and "2|".
    ''' </summary>
    Public Function GetTallySettings() As String
        Dim myText As String = ""
        myText = myText & "1" & GetSelectedTallys(Selected_TallyID_1) & vbNewLine
        myText = myText & "2" & GetSelectedTallys(Selected_TallyID_2) & vbNewLine
        myText = myText & "3" & GetSelectedTallys(Selected_TallyID_3) & vbNewLine
        myText = myText & "4" & GetSelectedTallys(Selected_TallyID_4) & vbNewLine
        myText = myText & "5" & GetSelectedTallys(Selected_TallyID_5) & vbNewLine
        myText = myText & "6" & GetSelectedTallys(Selected_TallyID_6) & vbNewLine
        myText = myText & "7" & GetSelectedTallys(Selected_TallyID_7) & vbNewLine
        myText = myText & "8" & GetSelectedTallys(Selected_TallyID_8) & vbNewLine

        Return myText
    End Function

    ''' <summary>
    ''' Each ID is converted back to its current name through GetShotNameByID, so saving needs a
    ''' live connection for the names to be filled.
    ''' </summary>
    Private Function GetSelectedTallys(myArray As String()) As String
        Dim myText As String = ""
        Dim P As Integer

        If Not myArray Is Nothing Then
            For P = 0 To UBound(myArray)
                myText = myText & "|" & GetShotNameByID(CInt(myArray(P)))
            Next
        Else
            ' An unassigned output yields a single "|", making its saved line exactly two
            ' characters, which parsefile skips.
            myText = "|"
        End If

        Return myText
    End Function

    Private Function DuplicateShotsExist() As Boolean
        Dim P As Integer = 0
        Dim duplicates As Boolean = False
        ' Works on the bare names from the last LoadShots, so RefreshShots has to run first, as
        ' both save handlers do. With no shots loaded yet there is nothing to compare.
        If myShotName_Basic Is Nothing Then Return False
        ' Groups equal names and keeps those seen more than once; {"Cam","Cam","Clear
        ' Layer","Clear Layer"} gives {"Cam","Clear Layer"}.
        Dim repeatedNames = (myShotName_Basic.GroupBy(Function(v) v) _
                  .Where(Function(g) g.Count() > 1) _
                  .Select(Function(g) g.Key)).ToArray()

        For P = 0 To UBound(repeatedNames)

            ' Repeats of "Clear Layer" are ignored, so that list reports no duplicates, while any
            ' other repeated name, such as "Cam" above, does.
            If Not repeatedNames(P) = "Clear Layer" Then
                duplicates = True
                Exit For
            End If
        Next

        Return duplicates
    End Function

    ''' <summary>
    ''' Clears all eight assignments and their buttons; the outputs themselves change on the next
    ''' tick, when SetTally sees the outputs as unassigned and sends the new string.
    ''' </summary>
    Private Sub NewToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NewToolStripMenuItem.Click
        Me.Text = DefaultFormName & VersionInfo

        Selected_TallyID_1 = Nothing
        btnTally1.Text = "Not Assigned"
        btnTally1.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
        pgm1.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
        pgm1.Text = ""

        Selected_TallyID_2 = Nothing
        btnTally2.Text = "Not Assigned"
        btnTally2.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
        pgm2.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
        pgm2.Text = ""

        Selected_TallyID_3 = Nothing
        btnTally3.Text = "Not Assigned"
        btnTally3.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
        pgm3.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
        pgm3.Text = ""

        Selected_TallyID_4 = Nothing
        btnTally4.Text = "Not Assigned"
        btnTally4.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
        pgm4.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
        pgm4.Text = ""

        Selected_TallyID_5 = Nothing
        btnTally5.Text = "Not Assigned"
        btnTally5.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
        pgm5.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
        pgm5.Text = ""

        Selected_TallyID_6 = Nothing
        btnTally6.Text = "Not Assigned"
        btnTally6.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
        pgm6.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
        pgm6.Text = ""

        Selected_TallyID_7 = Nothing
        btnTally7.Text = "Not Assigned"
        btnTally7.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
        pgm7.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
        pgm7.Text = ""

        Selected_TallyID_8 = Nothing
        btnTally8.Text = "Not Assigned"
        btnTally8.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
        pgm8.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
        pgm8.Text = ""
    End Sub


    ''' <summary>
    ''' Applies a saved configuration; for the line "3|Cam A|Cam B" the section is "3|" and the
    ''' value "Cam A|Cam B", which is turned into IDs and assigned to output 3.
    ''' </summary>
    Private Sub parsefile(s As String)
        Dim P As Integer
        Dim Section As String
        Dim LineValue As String = ""
        Dim ShotIDText As String = ""

        Dim myArrayText As String()

        ' Lines are split on CR LF, the same line ending that vbNewLine writes in
        ' GetTallySettings.
        myArrayText = Split(s, vbCrLf)

        For P = 0 To UBound(myArrayText)

            ' Lines of two characters or fewer, such as "4|" for an unassigned output or the empty
            ' text after the last line break, are skipped.
            If Not Len(myArrayText(P)) <= 2 Then
                LineValue = myArrayText(P).Substring(2, Len(myArrayText(P)) - 2)
                Section = myArrayText(P).Substring(0, 2)

                ' A line whose first two characters match none of the cases is ignored.
                Select Case Section
                    Case "1|"

                        ShotIDText = ConvertToShotIDs(LineValue)

                        ' If none of the names resolve to an ID, the output keeps whatever it was
                        ' assigned before the file was opened.
                        If Not ShotIDText = "" Then
                            Selected_TallyID_1 = Split(ShotIDText, "|")
                            ' The button shows the saved names text, so a single shot shows its
                            ' name and several shots show the multiple-shots label.
                            SetButton(Selected_TallyID_1.Length, btnTally1, LineValue)
                        End If
                    Case "2|"

                        ShotIDText = ConvertToShotIDs(LineValue)
                        If Not ShotIDText = "" Then
                            Selected_TallyID_2 = Split(ShotIDText, "|")
                            SetButton(Selected_TallyID_2.Length, btnTally2, LineValue)
                        End If
                    Case "3|"

                        ShotIDText = ConvertToShotIDs(LineValue)
                        If Not ShotIDText = "" Then
                            Selected_TallyID_3 = Split(ShotIDText, "|")
                            SetButton(Selected_TallyID_3.Length, btnTally3, LineValue)
                        End If
                    Case "4|"

                        ShotIDText = ConvertToShotIDs(LineValue)
                        If Not ShotIDText = "" Then
                            Selected_TallyID_4 = Split(ShotIDText, "|")
                            SetButton(Selected_TallyID_4.Length, btnTally4, LineValue)
                        End If
                    Case "5|"

                        ShotIDText = ConvertToShotIDs(LineValue)
                        If Not ShotIDText = "" Then
                            Selected_TallyID_5 = Split(ShotIDText, "|")
                            SetButton(Selected_TallyID_5.Length, btnTally5, LineValue)
                        End If
                    Case "6|"

                        ShotIDText = ConvertToShotIDs(LineValue)
                        If Not ShotIDText = "" Then
                            Selected_TallyID_6 = Split(ShotIDText, "|")
                            SetButton(Selected_TallyID_6.Length, btnTally6, LineValue)
                        End If
                    Case "7|"

                        ShotIDText = ConvertToShotIDs(LineValue)
                        If Not ShotIDText = "" Then
                            Selected_TallyID_7 = Split(ShotIDText, "|")
                            SetButton(Selected_TallyID_7.Length, btnTally7, LineValue)
                        End If
                    Case "8|"

                        ShotIDText = ConvertToShotIDs(LineValue)
                        If Not ShotIDText = "" Then
                            Selected_TallyID_8 = Split(ShotIDText, "|")
                            SetButton(Selected_TallyID_8.Length, btnTally8, LineValue)
                        End If
                End Select
            End If
        Next

    End Sub
    ''' <summary>
    ''' Turns "Cam A|Cam B" into an ID list such as "12|15" by looking up each name in the
    ''' application; names that give an ID of 1 or less are left out, so the result can be shorter
    ''' than the input or "".
    ''' </summary>
    Private Function ConvertToShotIDs(ByVal ShotString As String) As String
        Dim p As Integer
        Dim myArray As String()
        Dim ShotID As Integer
        Dim myString As String = ""

        If Not ShotString = "" Then
            myArray = Split(ShotString, "|")
            For p = 0 To UBound(myArray)
                ShotID = GetShotIDByName(myArray(p))

                If ShotID > 1 Then
                    If Not myString = "" Then
                        myString = myString & "|"
                    End If
                    myString = myString & ShotID
                End If
            Next
        End If

        Return myString
    End Function

    ''' <summary>
    ''' Relabels a button from a shot count using the same three cases as UpdateButton.
    ''' </summary>
    Private Sub SetButton(lightcount As Integer, ByVal btn As Button, ByVal btnString As String)
        Select Case lightcount
            Case 0
                btn.Text = "Not Assigned"
                btn.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
            Case 1
                btn.Text = "Shot: " & btnString
                btn.BackColor = Color.LightBlue
            Case Else
                btn.Text = "Multiple Shots Assigned... (click to view)"
                btn.BackColor = Color.LightBlue

        End Select

    End Sub

    ''' <summary>
    ''' Restarts polling after StopTimer; the next tick reconnects if the connection was lost.
    ''' </summary>
    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        Timer1.Enabled = True
        Timer1.Start()
        btnRefresh.Visible = False
    End Sub

    ''' <summary>
    ''' Reads Checked after the click, so the first branch handles a newly checked item and the
    ''' second a newly unchecked one.
    ''' </summary>
    Private Sub RequirePasswordToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RequirePasswordToolStripMenuItem.Click
        Dim myText As String = ""
        Dim myCheck As String = ""

        ' Turning the option on while already locked asks for a new password straight away; if
        ' none is kept the option is turned off again.
        If RequirePasswordToolStripMenuItem.Checked Then

            'if the menu item is just being checked and the screen is locked, then the user
            'is saying they want to use a password.
            If chkLock.Checked Then
                Dim formPassword As New frmPassword
                formPassword.sText = "Enter a Password"

                formPassword.ShowDialog()

                If Not formPassword.sPWD = "" Then
                    myText = formPassword.sPWD
                    formPassword = Nothing
                    formPassword = New frmPassword
                    formPassword.sText = "Re-Enter the Password"

                    formPassword.ShowDialog()
                    If Not formPassword.sPWD = "" Then
                        myCheck = formPassword.sPWD

                        If myText = myCheck Then
                            sPassword = myCheck
                        Else
                            MsgBox("Passwords do not match")
                        End If
                    End If
                End If

                If sPassword = "" Then
                    RequirePasswordToolStripMenuItem.Checked = False
                End If
            Else
                ' Turning the option on while unlocked only clears any stored password, so the
                ' next lock asks for a new one.
                sPassword = ""
            End If
        Else
            'we need to check if there is an existing password.  if there is, see if they want to remove it.
            'if not, just let it change.
            If Not sPassword = "" Then
                'we have a password, see if they want to remove it.
                Dim formPassword As New frmPassword
                ' Turning the option off while a password is stored needs that password; a wrong
                ' entry puts the check mark back and keeps the password.
                formPassword.sText = "Enter the Password:"
                formPassword.ShowDialog()

                If formPassword.sPWD = sPassword Then
                    sPassword = ""
                    RequirePasswordToolStripMenuItem.Checked = False
                Else
                    'password is wrong.  do not remove and turn off, force the checkbox menu back on.
                    RequirePasswordToolStripMenuItem.Checked = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps the window above other windows while the box is checked.
    ''' </summary>
    Private Sub chkAlwaysOnTop_CheckedChanged(sender As Object, e As EventArgs) Handles chkAlwaysOnTop.CheckedChanged
        If chkAlwaysOnTop.Checked Then
            TopMost = True
        Else
            TopMost = False
        End If
    End Sub
End Class
