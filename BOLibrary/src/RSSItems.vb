''' <summary>
''' Two public enums: the first numbers its member from 1, the second from 0.
''' </summary>
Public Enum RSSItems
    YahooTraffic = 1
End Enum

Public Enum NetFlixNR
    Title
    Link
    ItemID
    Description
End Enum
