' Stand-in for Outlook's Attachments collection (Microsoft.Office.Interop.Outlook): the paths of
' the files that go with a mail item.
Public Class Attachments
    Inherits System.Collections.Generic.List(Of String)

    Public Overloads Sub Add(ByVal Source As Object)
        MyBase.Add(CStr(Source))
    End Sub

End Class
