''' <summary>
''' The program's start: opens Check In/Out, builds an employee's tag record and drives the camera.
''' </summary>
Public Class frmMain
    ''' <summary>
    ''' One instance serves every click, so the device found by Select Camera is the one Take
    ''' Picture grabs from.
    ''' </summary>
    Private ReadOnly Camera As New clsCamera

    Private Sub btnCheckInOut_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCheckInOut.Click
        My.Forms.CheckInOut.Show()
    End Sub

    Private Sub btnTagRecord_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnTagRecord.Click
        Dim employee As New EmployeeRecord(txtEmployeeId.Text, txtLastName.Text, txtFirstName.Text, txtTagID.Text)
        Dim tag As TagAssocRecord = employee.GetTagAssocRec()
        ' The label shows three lines. With the RFID setting, "0042", "Doe", "Jane" and "7731"
        ' give "{ 0042, Doe, Jane }", then "Doe, Jane", then "7731, E, 0042".
        lblRecord.Text = employee.ToString & vbCrLf & employee.Name & vbCrLf & tag.TagID & ", " & tag.AssocType & ", " & tag.AssocID
    End Sub

    Private Sub btnSelectCamera_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSelectCamera.Click
        Camera.GetDevice()
        ' The result of GetDevice is ignored. When no device is found, DeviceName reads "No WIA
        ' Devices Found!", so the label still shows that.
        lblCamera.Text = String.Join(vbCrLf, Camera.DeviceName, Camera.DeviceMfg, Camera.DeviceDesc, Camera.DeviceWIAVersion, Camera.DeviceDriver)
    End Sub

    Private Sub btnTakePicture_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnTakePicture.Click
        ' clsCamera's constructor leaves the folder to its caller.
        IO.Directory.CreateDirectory(Camera.SavePath)
        ' A failed grab leaves the previous picture in place. After a successful grab,
        ' CameraMemoryStream holds the bytes of the JPEG just saved.
        If Camera.GrabPic() Then picCard.Image = Image.FromStream(Camera.CameraMemoryStream)
    End Sub
End Class
