' Stand-in for Outlook's Application (Microsoft.Office.Interop.Outlook), which can't be had here:
' it creates the mail items that are then sent through System.Net.Mail.
Public Class Application

    Public Function CreateItem(ByVal ItemType As OlItemType) As Object
        Return New _MailItem()
    End Function

End Class
