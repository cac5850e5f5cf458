' Escapes the five XML special characters, ampersand first so later entities are not escaped
' again; ByRef also changes the caller's string.
Partial Public Class RSSFeedCars
    Inherits System.Web.UI.Page
    Function FormatForXML(ByRef Data As String) As String
        Data = Data.Replace("&", "&amp;")
        Data = Data.Replace("""", "&quot;")
        Data = Data.Replace("'", "&apos;")
        Data = Data.Replace("<", "&lt;")
        Data = Data.Replace(">", "&gt;")
        Return Data
    End Function
End Class
