' Turns a string of digit codes into pairs of single-byte commands for a USB device, one pair per
' character position, and can log its progress to a debug file. Main builds the device from the
' fixed vendor and product IDs and searches for it. It then walks the input and sends bytes only
' when the device is attached. Each character's position plus one gives the target number, and its
' digit picks which base offsets are added. WriteStringToFile is called at start, on errors and at
' exit, and writes only while Debug is true.
Imports USB_Communications

Public Class clsPIC18F4550
    ''' <summary>
    ''' Must be assigned before Main runs, because Main reads its Length with no Nothing check; each
    ''' character holds one position's code.
    ''' </summary>
    Public CommandLineArgs As String

    Private theReferenceUsbDevice As usbReferenceDevice
    ''' <summary>
    ''' While False, WriteStringToFile writes nothing, so every log message from Main is dropped.
    ''' </summary>
    Private Debug As Boolean = False
    ''' <summary>
    ''' Vendor and product IDs handed to the usbReferenceDevice constructor to pick the target
    ''' device.
    ''' </summary>
    Private Const VID As Integer = 1240
    Private Const PID As Integer = 62954  '&HF5EA

    Public Sub Main()
        ' Base offsets added to the 1-based position to form the second byte of a command pair;
        ' the black command uses &H20 in the same way.
        Const RedBase As Integer = &HB0
        Const GreenBase As Integer = &HD0
        Dim byteValue As Int32

        Dim elapsedTimer As Stopwatch = Stopwatch.StartNew()
        WriteStringToFile("Program Start")

        ' The device is created and searched for before the input is checked, so this happens even
        ' when no arguments were given.
        theReferenceUsbDevice = New usbReferenceDevice(VID, PID)
        theReferenceUsbDevice.findTargetDevice()

        ' An empty string goes to the error log.
        If CommandLineArgs.Length <> 0 Then
            Dim InputString As String = CommandLineArgs
            ' Only the first 30 cameras are used, which keeps the largest byte,
            ' GreenBase + 30 = &HEE, within Byte range.
            If InputString.Length >= 30 Then
                InputString = InputString.Substring(0, 30)
            End If

            WriteStringToFile("Input String: " & InputString)

            If theReferenceUsbDevice.isDeviceAttached Then
                For thisChar As Integer = 0 To InputString.Length - 1
                    ' Each character is converted to its numeric value; digits 8 and 9 fall into
                    ' the ignored branch below.
                    byteValue = InputString.Substring(thisChar, 1)
                    If (byteValue < 0 Or byteValue > 7) Then
                        'Invalid value or, low priority command ignore
                    Else
                        ' Worked example: for input "01", position 0 holds 0 and sends 1 then
                        ' &H21, and position 1 holds 1 and sends &H22 then &HB2. Value 2 sends the
                        ' bare number then GreenBase plus it, and values 3 through 7 send the same
                        ' pair as value 1.
                        Select Case byteValue
                            Case 0
                                'Black
                                theReferenceUsbDevice.SendCommand(Convert.ToByte(thisChar + 1))
                                theReferenceUsbDevice.SendCommand(Convert.ToByte(&H20 + thisChar + 1))
                            Case 1
                                'Red
                                theReferenceUsbDevice.SendCommand(Convert.ToByte(&H20 + thisChar + 1))
                                theReferenceUsbDevice.SendCommand(Convert.ToByte(RedBase + thisChar + 1))
                            Case 2
                                'Green
                                theReferenceUsbDevice.SendCommand(Convert.ToByte(thisChar + 1))
                                theReferenceUsbDevice.SendCommand(Convert.ToByte(GreenBase + thisChar + 1))
                            Case 3
                                'Yellow
                                theReferenceUsbDevice.SendCommand(Convert.ToByte(&H20 + thisChar + 1))
                                theReferenceUsbDevice.SendCommand(Convert.ToByte(RedBase + thisChar + 1))
                            Case 4
                                'Blue
                                theReferenceUsbDevice.SendCommand(Convert.ToByte(&H20 + thisChar + 1))
                                theReferenceUsbDevice.SendCommand(Convert.ToByte(RedBase + thisChar + 1))
                            Case 5
                                'Purple
                                theReferenceUsbDevice.SendCommand(Convert.ToByte(&H20 + thisChar + 1))
                                theReferenceUsbDevice.SendCommand(Convert.ToByte(RedBase + thisChar + 1))
                            Case 6
                                'Cyan
                                theReferenceUsbDevice.SendCommand(Convert.ToByte(&H20 + thisChar + 1))
                                theReferenceUsbDevice.SendCommand(Convert.ToByte(RedBase + thisChar + 1))
                            Case 7
                                'White
                                theReferenceUsbDevice.SendCommand(Convert.ToByte(&H20 + thisChar + 1))
                                theReferenceUsbDevice.SendCommand(Convert.ToByte(RedBase + thisChar + 1))
                        End Select
                    End If
                Next
            Else
                WriteStringToFile("The USB Device is Not Attached")
            End If
        Else
            WriteStringToFile("Error.  No Command Line Arguments passed to program.")
        End If


        ' The measured time covers the device search and all sends, and it is logged on the error
        ' paths too.
        elapsedTimer.Stop()

        WriteStringToFile("Program Exit. Elapsed time (milliseconds): " & elapsedTimer.ElapsedMilliseconds)

    End Sub

    ''' <summary>
    ''' Appends one line, made of the current time, " -- " and msg, to a fixed debug file, creating
    ''' the file first if it does not exist. Any exception is caught and ignored, so logging never
    ''' stops Main.
    ''' </summary>
    Sub WriteStringToFile(ByVal msg As String)
        Dim filenumber As Integer
        Try
            If Debug Then
                ' FreeFile gives an unused file number, so this handle does not clash with another
                ' open file.
                filenumber = FreeFile() ' Get unused file number.
                If Not IO.File.Exists("C:\Tricaster\Plugins\Tally\Contoso_Controls\Debug.txt") Then
                    FileOpen(filenumber, "C:\Tricaster\Plugins\Tally\Contoso_Controls\Debug.txt", OpenMode.Output) ' Creates new file to write to.
                Else
                    FileOpen(filenumber, "C:\Tricaster\Plugins\Tally\Contoso_Controls\Debug.txt", OpenMode.Append) ' Opens file to append newdata  to.
                End If

                PrintLine(filenumber, Now & " -- " & msg)

                FileClose(filenumber) ' Close file.
            End If
        Catch ex As Exception
        End Try

    End Sub


End Class
