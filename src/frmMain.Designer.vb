<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblFields = New System.Windows.Forms.Label
        Me.txtEmployeeId = New System.Windows.Forms.TextBox
        Me.txtLastName = New System.Windows.Forms.TextBox
        Me.txtFirstName = New System.Windows.Forms.TextBox
        Me.txtTagID = New System.Windows.Forms.TextBox
        Me.btnTagRecord = New System.Windows.Forms.Button
        Me.lblRecord = New System.Windows.Forms.Label
        Me.btnCheckInOut = New System.Windows.Forms.Button
        Me.btnSelectCamera = New System.Windows.Forms.Button
        Me.btnTakePicture = New System.Windows.Forms.Button
        Me.lblCamera = New System.Windows.Forms.Label
        Me.picCard = New System.Windows.Forms.PictureBox
        CType(Me.picCard, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblFields
        '
        Me.lblFields.Location = New System.Drawing.Point(12, 9)
        Me.lblFields.Size = New System.Drawing.Size(424, 15)
        Me.lblFields.Text = "Employee ID, Last Name, First Name, Tag ID"
        '
        'txtEmployeeId, txtLastName, txtFirstName, txtTagID
        '
        Me.txtEmployeeId.Location = New System.Drawing.Point(12, 27)
        Me.txtLastName.Location = New System.Drawing.Point(118, 27)
        Me.txtFirstName.Location = New System.Drawing.Point(224, 27)
        Me.txtTagID.Location = New System.Drawing.Point(330, 27)
        '
        'btnTagRecord
        '
        Me.btnTagRecord.Location = New System.Drawing.Point(436, 25)
        Me.btnTagRecord.Text = "Tag Record"
        '
        'lblRecord
        '
        Me.lblRecord.Location = New System.Drawing.Point(12, 55)
        Me.lblRecord.Size = New System.Drawing.Size(500, 45)
        '
        'btnCheckInOut
        '
        Me.btnCheckInOut.Location = New System.Drawing.Point(12, 105)
        Me.btnCheckInOut.Size = New System.Drawing.Size(100, 23)
        Me.btnCheckInOut.Text = "Check In/Out"
        '
        'btnSelectCamera
        '
        Me.btnSelectCamera.Location = New System.Drawing.Point(118, 105)
        Me.btnSelectCamera.Size = New System.Drawing.Size(100, 23)
        Me.btnSelectCamera.Text = "Select Camera"
        '
        'btnTakePicture
        '
        Me.btnTakePicture.Location = New System.Drawing.Point(224, 105)
        Me.btnTakePicture.Size = New System.Drawing.Size(100, 23)
        Me.btnTakePicture.Text = "Take Picture"
        '
        'lblCamera
        '
        Me.lblCamera.Location = New System.Drawing.Point(12, 135)
        Me.lblCamera.Size = New System.Drawing.Size(250, 200)
        '
        'picCard
        '
        Me.picCard.Location = New System.Drawing.Point(268, 135)
        Me.picCard.Size = New System.Drawing.Size(244, 200)
        Me.picCard.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        '
        'frmMain
        '
        Me.ClientSize = New System.Drawing.Size(524, 347)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblFields, Me.txtEmployeeId, Me.txtLastName, Me.txtFirstName, Me.txtTagID, Me.btnTagRecord, Me.lblRecord, Me.btnCheckInOut, Me.btnSelectCamera, Me.btnTakePicture, Me.lblCamera, Me.picCard})
        Me.Text = "Badge Station"
        CType(Me.picCard, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents lblFields As System.Windows.Forms.Label
    Friend WithEvents txtEmployeeId As System.Windows.Forms.TextBox
    Friend WithEvents txtLastName As System.Windows.Forms.TextBox
    Friend WithEvents txtFirstName As System.Windows.Forms.TextBox
    Friend WithEvents txtTagID As System.Windows.Forms.TextBox
    Friend WithEvents btnTagRecord As System.Windows.Forms.Button
    Friend WithEvents lblRecord As System.Windows.Forms.Label
    Friend WithEvents btnCheckInOut As System.Windows.Forms.Button
    Friend WithEvents btnSelectCamera As System.Windows.Forms.Button
    Friend WithEvents btnTakePicture As System.Windows.Forms.Button
    Friend WithEvents lblCamera As System.Windows.Forms.Label
    Friend WithEvents picCard As System.Windows.Forms.PictureBox
End Class
