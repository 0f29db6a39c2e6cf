' Stand-in for the USB_Communications library and the tally board behind it, which can't be had
' here. The board is a file named by the environment variable TALLY_USB_DEVICE: each command byte
' sent is appended to it as two upper-case hex digits and a newline.
Namespace USB_Communications

    Public Class usbReferenceDevice
        Private devicePath As String

        Public Sub New(ByVal vid As Integer, ByVal pid As Integer)
        End Sub

        Public Sub findTargetDevice()
            devicePath = Environment.GetEnvironmentVariable("TALLY_USB_DEVICE")
        End Sub

        Public ReadOnly Property isDeviceAttached As Boolean
            Get
                Return Not String.IsNullOrEmpty(devicePath)
            End Get
        End Property

        Public Sub SendCommand(ByVal command As Byte)
            IO.File.AppendAllText(devicePath, command.ToString("X2") & vbLf)
        End Sub
    End Class
End Namespace
