Public Class EmployeeRecord
    Public Enum EmployeeBadgeType
        RFID
        BARCODE
    End Enum

    Public EmployeeId As String
    ' NIMS FacID
    Public LastName As String
    Public FirstName As String
    ' Last Name and First Name must be given together!
    Public TagID As String
    ' For RFID cards, the number on the back which is not printed, just written by RF;
    ' for Barcode cards, the same number which is printed on the back as the barcode.

    Public Sub New()
        ' Default constructor (No arguments)

    End Sub

    Public Sub New(ByVal EmployeeId As String, _
                    ByVal LastName As String, _
                    ByVal FirstName As String, _
                    ByVal TagID As String)
        ' Constructor for a record of one existing employee

        Me.EmployeeId = EmployeeId
        Me.LastName = LastName
        Me.FirstName = FirstName
        Me.TagID = TagID


    End Sub

    ''' <summary>
    ''' Builds the tag association record for this employee with type 'E'. In BARCODE mode the badge
    ''' value is the employee ID itself, so TagID is ignored; any other setting uses TagID.
    ''' </summary>
    Public Function GetTagAssocRec() As TagAssocRecord

        If My.Settings.EmployeeIDType = "BARCODE" Then
            Return New TagAssocRecord(EmployeeId, "E"c, EmployeeId)
        Else
            Return New TagAssocRecord(TagID, "E"c, EmployeeId)
            ' For RFID, the Tag ID is the number on the back; for Barcode, it is the same as EmployeeID, including the leading Zeros
        End If

    End Function

    Public ReadOnly Property Name() As String
        Get
            Return Me.LastName & ", " & Me.FirstName
        End Get
    End Property

    ''' <summary>
    ''' Always three entries, in the order ID, last name, first name; TagID is left out.
    ''' </summary>
    Public ReadOnly Property Items() As String()
        Get
            Dim aryRet(2) As String

            aryRet(0) = EmployeeId
            aryRet(1) = LastName
            aryRet(2) = FirstName

            Return aryRet
        End Get
    End Property
    ''' <summary>
    ''' Wraps Items in braces, as "{ id, last, first }".
    ''' </summary>
    Public Overrides Function ToString() As String

        Return ("{ " & String.Join(", ", Items) & " }")

    End Function


End Class
