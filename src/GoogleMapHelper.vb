Imports System.IO

Public Class GoogleMapHelper
    Private browser As WebBrowser
    Private points(,) As String

    ' Each row: latitude, longitude, level ("NN.N dBm") and icon file ("NNN.png", the level
    ' scaled to 000..256). Rows left Nothing or with a zero coordinate are no records.
    Public Sub New(ByVal w As WebBrowser, ByVal p(,) As String)
        browser = w
        points = p
    End Sub

    ' Writes map.html (Google Maps JavaScript API, one marker per record titled with its level and
    ' shown with its icon) and the icons it lacks into the working folder, then shows the page.
    Public Sub loadMap()
        Dim page As String = Path.GetFullPath("map.html")
        Dim sw As New StreamWriter(page)
        sw.WriteLine("<!DOCTYPE html>")
        sw.WriteLine("<html><head><meta http-equiv=""X-UA-Compatible"" content=""IE=edge""><meta charset=""utf-8""><title>Log on Maps</title>")
        sw.WriteLine("<style>html, body, #map { height: 100%; margin: 0; }</style>")
        sw.WriteLine("<script src=""https://maps.googleapis.com/maps/api/js""></script>")
        sw.WriteLine("<script>")
        sw.WriteLine("function initialize() {")
        sw.WriteLine("  var map = new google.maps.Map(document.getElementById(""map""), { center: new google.maps.LatLng(0, 0), zoom: 2 });")
        sw.WriteLine("  var bounds = new google.maps.LatLngBounds();")
        Dim records As Integer = 0
        For i = 0 To points.GetUpperBound(0)
            If Val(points(i, 0)) <> 0 And Val(points(i, 1)) <> 0 Then
                sw.WriteLine("  bounds.extend(new google.maps.Marker({ map: map, position: new google.maps.LatLng(" + Trim(Str(Val(points(i, 0)))) + ", " + Trim(Str(Val(points(i, 1)))) + "), title: """ + points(i, 2) + """, icon: """ + points(i, 3) + """ }).getPosition());")
                If Not File.Exists(points(i, 3)) Then drawIcon(points(i, 3))
                records = records + 1
            End If
        Next
        If records > 0 Then sw.WriteLine("  map.fitBounds(bounds);")
        sw.WriteLine("}")
        sw.WriteLine("</script></head>")
        sw.WriteLine("<body onload=""initialize()""><div id=""map""></div></body></html>")
        sw.Close()
        browser.Navigate(New Uri(page))
    End Sub

    ' A round marker coloured from blue (000, the weakest level) to red (256, the strongest).
    Private Sub drawIcon(ByVal name As String)
        Dim level As Integer = Math.Min(Val(name), 255)
        Dim icon As New Bitmap(16, 16)
        Dim g As Graphics = Graphics.FromImage(icon)
        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        g.FillEllipse(New SolidBrush(Color.FromArgb(level, 0, 255 - level)), 1, 1, 13, 13)
        g.DrawEllipse(Pens.Black, 1, 1, 13, 13)
        g.Dispose()
        icon.Save(name, Imaging.ImageFormat.Png)
        icon.Dispose()
    End Sub
End Class
