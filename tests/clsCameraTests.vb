''' <summary>
''' Tests clsCamera against the WIA classes, whose one camera sees the picture file named by
''' WIA_CAMERA. xUnit builds a new instance for each test, so each test gets its own random temp
''' folder. That folder holds an 8×6 PNG that WIA_CAMERA points at, and the camera saves its
''' pictures there. Dispose clears the variable and deletes the folder.
''' </summary>
Public Class clsCameraTests
    Implements IDisposable

    ''' <summary>
    ''' The trailing separator lets paths be built as Folder &amp; name.
    ''' </summary>
    Private ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName()) & IO.Path.DirectorySeparatorChar
    Private ReadOnly Camera As New clsCamera With {.SavePath = Folder}

    Public Sub New()
        IO.Directory.CreateDirectory(Folder)
        Using frame As New Bitmap(8, 6)
            frame.Save(Folder & "card.png", Imaging.ImageFormat.Png)
        End Using
        Environment.SetEnvironmentVariable("WIA_CAMERA", Folder & "card.png")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.SetEnvironmentVariable("WIA_CAMERA", Nothing)
        IO.Directory.Delete(Folder, True)
    End Sub

    <Fact>
    Public Sub GetDeviceFindsTheCameraOnlyWhenThereIsOne()
        Assert.True(Camera.GetDevice())
        Assert.Equal("card.png", Camera.DeviceName)

        Environment.SetEnvironmentVariable("WIA_CAMERA", Nothing)
        Assert.False(Camera.GetDevice())
        Assert.Equal("No WIA Devices Found!", Camera.DeviceName)
    End Sub

    <Fact>
    Public Sub GrabPicSavesEachFrameAsTheFirstFreeNumberedJpeg()
        ' A file already taken as 1.jpg must be skipped, so the two grabs land in 2.jpg and 3.jpg.
        IO.File.WriteAllText(Folder & "1.jpg", "taken")
        Camera.GetDevice()

        Assert.True(Camera.GrabPic())
        Assert.True(Camera.GrabPic())

        Assert.Equal("taken", IO.File.ReadAllText(Folder & "1.jpg"))
        For Each name As String In {"2.jpg", "3.jpg"}
            Dim saved As Byte() = IO.File.ReadAllBytes(Folder & name)
            ' FF D8 starts every JPEG, so the PNG frame was re-encoded.
            Assert.Equal(New Byte() {&HFF, &HD8}, saved.Take(2))
        Next
        ' The stream keeps only the newest frame.
        Assert.Equal(IO.File.ReadAllBytes(Folder & "3.jpg"), Camera.CameraMemoryStream.ToArray())
    End Sub
End Class
