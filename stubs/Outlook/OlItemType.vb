' Stand-in for Outlook's OlItemType enumeration (Microsoft.Office.Interop.Outlook): the item kind
' that Application.CreateItem makes.
Public Enum OlItemType
    olMailItem = 0
End Enum
