' Stand-in for the commercial Infragistics application styling engine: Load reads the named
' style library file as XML, so a missing or unreadable file fails, and applies no styling.
Namespace Infragistics.Win.AppStyling

    Public Class StyleManager

        Public Shared Sub Load(fileName As String)
            Dim library As New Xml.XmlDocument
            library.Load(fileName)
        End Sub
    End Class
End Namespace
