Public Class TagAssocRecord
    Public TagID As String
    Public AssocType As Char
    Public AssocID As String

    Public Sub New(ByVal TagID As String, _
                    ByVal AssocType As Char, _
                    ByVal AssocID As String)
        ' Constructor for the tag association record of one badge

        Me.TagID = TagID
        Me.AssocType = AssocType
        Me.AssocID = AssocID

    End Sub
End Class
