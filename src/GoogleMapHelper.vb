Public Class GoogleMapHelper
    Public Sub New(ByVal w As WebBrowser, ByVal p As Object)
    End Sub
    Public Sub loadMap()
    End Sub
End Class
