''' <summary>
''' Wraps a WIA camera. GetDevice lets the user pick a video device, copies its descriptive
''' properties into the string properties and stores the device in SelectedDevice. GrabPic then
''' captures from that device, so GetDevice must have set SelectedDevice first. The capture is
''' transferred in the JPEG format whose ID is read from the registry and saved as the next free
''' numbered file under SavePath, and its bytes are kept in CameraMemoryStream for the caller.
''' </summary>
Public Class clsCamera
    Private _SelectedDevice As WIA.Device
    Property SelectedDevice() As WIA.Device
        Get
            Return _SelectedDevice
        End Get
        Set(ByVal value As WIA.Device)
            _SelectedDevice = value
        End Set
    End Property
    Private _SavePath As String
    Property SavePath() As String
        Get
            Return _SavePath
        End Get
        Set(ByVal value As String)
            _SavePath = value
        End Set
    End Property
    Private _DeviceName As String
    Property DeviceName() As String
        Get
            Return _DeviceName
        End Get
        Set(ByVal value As String)
            _DeviceName = value
        End Set
    End Property
    Private _DeviceMfg As String
    Property DeviceMfg() As String
        Get
            Return _DeviceMfg
        End Get
        Set(ByVal value As String)
            _DeviceMfg = value
        End Set
    End Property
    Private _DeviceDesc As String
    Property DeviceDesc() As String
        Get
            Return _DeviceDesc
        End Get
        Set(ByVal value As String)
            _DeviceDesc = value
        End Set
    End Property
    Private _DeviceWIAVersion As String
    Property DeviceWIAVersion() As String
        Get
            Return _DeviceWIAVersion
        End Get
        Set(ByVal value As String)
            _DeviceWIAVersion = value
        End Set
    End Property
    Private _DeviceDriver As String
    Property DeviceDriver() As String
        Get
            Return _DeviceDriver
        End Get
        Set(ByVal value As String)
            _DeviceDriver = value
        End Set
    End Property
    Private _CameraMemoryStream As IO.MemoryStream
    Property CameraMemoryStream() As IO.MemoryStream
        Get
            Return _CameraMemoryStream
        End Get
        Set(ByVal value As IO.MemoryStream)
            _CameraMemoryStream = value
        End Set
    End Property
    ''' <summary>
    ''' Returns True once the picker has returned, whether or not a device was chosen. The Catch
    ''' block assigns no value, so an error returns False. One specific HRESULT message is passed
    ''' over silently, and any other error is shown to the user.
    ''' </summary>
    Public Function GetDevice() As Boolean
        Dim dialog As New WIA.CommonDialog
        Dim selDevice As WIA.Device
        Try
            ' With the third argument True, WIA raises an error instead of returning Nothing when
            ' the user cancels, so a cancel ends in the Catch block.
            selDevice = dialog.ShowSelectDevice(WIA.WiaDeviceType.VideoDeviceType, False, True)
            If (selDevice IsNot Nothing) Then
                ' Only properties with these exact names are copied, and a device lacking one
                ' keeps the earlier value of that property.
                For Each info As WIA.Property In selDevice.Properties
                    Select Case info.Name
                        Case "Manufacturer"
                            Me.DeviceMfg = info.Value.ToString
                        Case "Description"
                            Me.DeviceDesc = info.Value.ToString
                        Case "Name"
                            Me.DeviceName = info.Value.ToString
                        Case "WIA Version"
                            Me.DeviceWIAVersion = info.Value.ToString
                        Case "Driver Version"
                            Me.DeviceDriver = info.Value.ToString
                    End Select
                Next
                Me.SelectedDevice = selDevice
            Else
                ' SelectedDevice is left as it was, so a device picked on an earlier call stays in
                ' place.
                Me.DeviceName = "No WIA Devices Found!"
            End If
            Return True
        Catch ex As Exception
            Select Case ex.Message
                Case "Exception from HRESULT: 0x80210015"
                    'do nothing 
                Case Else
                    MessageBox.Show("Problem! " & ex.Message, "Problem Loading Device", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
            End Select

            Me.DeviceName = "No WIA Devices Found!"
        End Try
    End Function
    ''' <summary>
    ''' Returns True only when the device offers the registry's JPEG format and the image was saved.
    ''' A failed command, including one on a Nothing SelectedDevice, shows a message and returns
    ''' False.
    ''' </summary>
    Public Function GrabPic() As Boolean
        Dim imageItem As WIA.Item
        Try
            imageItem = Me.SelectedDevice.ExecuteCommand("{AF933CAC-ACAD-11D2-A093-00C04F72DC3C}")
        Catch ex As Exception
            MessageBox.Show("Problem Taking Picture. Please make sure that the camera is plugged in and is not in use by another application. " & vbCrLf & "Extra Info:" & ex.Message, "Problem Grabbing Picture", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
            Exit Function
        End Try
        Dim jpegFormatID As String = ""
        Dim optKey As Microsoft.Win32.RegistryKey
        optKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey("CLSID\{D2923B86-15F1-46FF-A19A-DE825F919576}\SupportedExtension\.jpg")
        jpegFormatID = CStr(optKey.GetValue("FormatGUID"))
        optKey.Close()
        ' Only the format whose ID matches the JPEG ID is transferred, and the others are skipped.
        For Each formatID As String In imageItem.Formats
            If formatID = jpegFormatID Then
                Dim imageFile As WIA.ImageFile = imageItem.Transfer(formatID)
                Dim fileName As String = ""
                Dim mycounter As Integer
                mycounter = 1
                Dim searching As Boolean
                searching = True
                ' Tries 1.jpg, 2.jpg and so on in SavePath until a name is free; with 1.jpg and
                ' 2.jpg present, the image is saved as 3.jpg.
                Do While searching
                    fileName = Me.SavePath & mycounter.ToString & ".jpg"
                    If System.IO.File.Exists(fileName) = False Then
                        imageFile.SaveFile(fileName)
                        searching = False
                    End If
                    ' Rebuilt on every pass from the same transferred bytes, so after the loop it
                    ' holds the captured image.
                    _CameraMemoryStream = New IO.MemoryStream(imageFile.FileData.BinaryData)
                    mycounter = mycounter + 1
                    GrabPic = True
                Loop
            End If
        Next
    End Function
    Public Sub New()
        ' The trailing backslash lets GrabPic append numbered file names directly, as in Card
        ' Picture Files\1.jpg.
        Me._SavePath = Application.LocalUserAppDataPath & "\Card Picture Files\"
    End Sub
End Class
