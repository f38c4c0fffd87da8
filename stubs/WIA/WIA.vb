' Stand-in for Windows Image Acquisition (WIA), the COM library of a camera device that this
' machine lacks; it holds only the members that clsCamera calls. Its one camera sees the picture
' file named by the environment variable WIA_CAMERA: where that is unset or the file is missing,
' there is no device.
Namespace WIA

    Public Enum WiaDeviceType
        VideoDeviceType
    End Enum

    Public Class CommonDialog
        Shared Sub New()
            ' A Windows machine registers the FormatGUID of .jpg that clsCamera.GrabPic reads;
            ' Mono keeps the registry in files.
            Microsoft.Win32.Registry.ClassesRoot.CreateSubKey("CLSID\{D2923B86-15F1-46FF-A19A-DE825F919576}\SupportedExtension\.jpg").SetValue("FormatGUID", Item.JpegFormat)
        End Sub

        Public Function ShowSelectDevice(ByVal DeviceType As WiaDeviceType, ByVal AlwaysSelectDevice As Boolean, ByVal CancelError As Boolean) As Device
            Dim picturePath As String = Environment.GetEnvironmentVariable("WIA_CAMERA")
            If String.IsNullOrEmpty(picturePath) OrElse Not IO.File.Exists(picturePath) Then
                ' WIA's "no device" error, as COM interop reports it.
                Throw New Runtime.InteropServices.COMException("Exception from HRESULT: 0x80210015", &H80210015)
            End If
            Return New Device(picturePath)
        End Function
    End Class

    Public Class [Property]
        Public ReadOnly Name As String
        Public ReadOnly Value As Object

        Friend Sub New(ByVal Name As String, ByVal Value As Object)
            Me.Name = Name
            Me.Value = Value
        End Sub
    End Class

    Public Class Device
        Private ReadOnly PicturePath As String
        Public ReadOnly Properties As New List(Of [Property])

        Friend Sub New(ByVal PicturePath As String)
            Me.PicturePath = PicturePath
            Properties.Add(New [Property]("Name", IO.Path.GetFileName(PicturePath)))
            Properties.Add(New [Property]("Manufacturer", "WIA stand-in"))
            Properties.Add(New [Property]("Description", "Camera stand-in that sees " & PicturePath))
            Properties.Add(New [Property]("WIA Version", "stand-in"))
            Properties.Add(New [Property]("Driver Version", "stand-in"))
        End Sub

        ''' <summary>
        ''' Takes a picture: reads the file the camera sees now.
        ''' </summary>
        Public Function ExecuteCommand(ByVal CommandID As String) As Item
            If CommandID <> "{AF933CAC-ACAD-11D2-A093-00C04F72DC3C}" Then
                Throw New ArgumentException("Unknown WIA command " & CommandID)
            End If
            Return New Item(IO.File.ReadAllBytes(PicturePath))
        End Function
    End Class

    Public Class Item
        Friend Const JpegFormat As String = "{B96B3CAE-0728-11D3-9D7B-0000F81EF32E}"
        Private ReadOnly Picture As Byte()
        Public ReadOnly Formats As String() = {"{B96B3CAB-0728-11D3-9D7B-0000F81EF32E}", JpegFormat}

        Friend Sub New(ByVal Picture As Byte())
            Me.Picture = Picture
        End Sub

        ''' <summary>
        ''' Encodes the picture in the format whose GUID is given (the same GUIDs as GDI+'s).
        ''' </summary>
        Public Function Transfer(ByVal FormatID As String) As ImageFile
            Using source As New IO.MemoryStream(Picture), frame As Image = Image.FromStream(source), encoded As New IO.MemoryStream
                frame.Save(encoded, New Imaging.ImageFormat(New Guid(FormatID)))
                Return New ImageFile(New Vector(encoded.ToArray()))
            End Using
        End Function
    End Class

    Public Class ImageFile
        Public ReadOnly FileData As Vector

        Friend Sub New(ByVal FileData As Vector)
            Me.FileData = FileData
        End Sub

        Public Sub SaveFile(ByVal Filename As String)
            Using file As New IO.FileStream(Filename, IO.FileMode.CreateNew)
                file.Write(FileData.BinaryData, 0, FileData.BinaryData.Length)
            End Using
        End Sub
    End Class

    Public Class Vector
        Public ReadOnly BinaryData As Byte()

        Friend Sub New(ByVal BinaryData As Byte())
            Me.BinaryData = BinaryData
        End Sub
    End Class
End Namespace
