' The EmployeeIDType setting, WIA_CAMERA and the open forms are shared by the whole process: no test runs beside another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class frmMainTests
    <Fact>
    Public Sub CheckInOutButtonOpensTheCheckInOutForm()
        Using form As New frmMain
            form.Show()
            form.btnCheckInOut.PerformClick()
            ' SingleOrDefault throws if two are open, so closing it below keeps later tests
            ' working.
            Dim opened As Form = Application.OpenForms.OfType(Of CheckInOut).SingleOrDefault()
            Assert.NotNull(opened)
            opened.Close()
        End Using
    End Sub

    <Fact>
    Public Sub TagRecordButtonShowsTheRecordWithTheTagIdUnderRfid()
        Using form As New frmMain
            form.Show()
            form.txtEmployeeId.Text = "0042"
            form.txtLastName.Text = "Doe"
            form.txtFirstName.Text = "Jane"
            form.txtTagID.Text = "7731"
            form.btnTagRecord.PerformClick()
            ' This expects the RFID setting, which the barcode test restores. 7731 becomes the tag
            ' ID, E is the type, and the employee ID is the associated ID.
            Assert.Equal("{ 0042, Doe, Jane }" & vbCrLf & "Doe, Jane" & vbCrLf & "7731, E, 0042", form.lblRecord.Text)
        End Using
    End Sub

    <Fact>
    Public Sub BarcodeSettingMakesTheEmployeeIdTheBadgeValue()
        ' With BARCODE, the employee ID replaces the typed tag ID 7731.
        R2211__DorriNix.My.Settings("EmployeeIDType") = "BARCODE"
        Try
            Dim tag As TagAssocRecord = New EmployeeRecord("0042", "Doe", "Jane", "7731").GetTagAssocRec()
            Assert.Equal("0042", tag.TagID)
            Assert.Equal("E"c, tag.AssocType)
            Assert.Equal("0042", tag.AssocID)
        Finally
            ' Finally restores the shared setting even when an assertion fails.
            R2211__DorriNix.My.Settings("EmployeeIDType") = "RFID"
        End Try
    End Sub
End Class
