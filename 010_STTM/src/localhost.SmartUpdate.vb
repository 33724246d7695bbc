Imports System.Net
Imports System.Xml

Namespace localhost

    ''' <summary>
    ''' Proxy for the SmartUpdate web service at Url. The call is the service's HTTP GET form, which answers with the
    ''' map in a string element.
    ''' </summary>
    Public Class SmartUpdate

        Private mstrUrl As String

        Public Property Url() As String
            Get
                Return mstrUrl
            End Get
            Set(ByVal Value As String)
                mstrUrl = Value
            End Set
        End Property

        Public Function GetFileMap(ByVal AppName As String) As String

            Dim w As New WebClient
            Dim x As New XmlDocument
            x.XmlResolver = Nothing
            x.LoadXml(w.DownloadString(mstrUrl & "/GetFileMap?AppName=" & Uri.EscapeDataString(AppName)))
            Return x.DocumentElement.InnerText

        End Function

    End Class

End Namespace
