' Stand-in for the web services that tempteller calls and that are gone or out of reach here:
' the site lookup (api.wunderground.com GeoLookupXML), the location lookup (the weather.gov NDFD
' client, LatLonListZipCode) and the radar images (radblast.wunderground.com WUNIDS_map).
' It listens on port 8040 as the HTTP proxy that the program is pointed at, answers the lookups
' from a small table of ZIP codes and radar sites, and draws a plain image in place of the radar.
Public Module WebServices
    ' ZIP code: latitude, longitude.
    ReadOnly Places As New Dictionary(Of String, Double()) From {
        {"32901", {28.08, -80.61}}, {"33602", {27.95, -82.46}}, {"33101", {25.78, -80.2}},
        {"33040", {24.56, -81.78}}, {"32202", {30.33, -81.65}}, {"32301", {30.44, -84.28}},
        {"32501", {30.42, -87.22}}}

    ' The radar sites of the program's site list: latitude, longitude.
    ReadOnly Sites As New Dictionary(Of String, Double()) From {
        {"MLB", {28.11, -80.65}}, {"TBW", {27.71, -82.4}}, {"MIA", {25.61, -80.41}},
        {"BYX", {24.6, -81.7}}, {"JAX", {30.48, -81.7}}, {"THH", {30.4, -84.33}},
        {"EVX", {30.56, -85.92}}}

    Public Sub Main()
        Dim listener As New HttpListener
        listener.Prefixes.Add("http://*:8040/")
        listener.Start()

        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Try
                Answer(context.Request, context.Response)
                context.Response.Close()
            Catch ex As Exception
                ' The program drops an image request when a newer one replaces it.
                Console.Error.WriteLine(ex.Message)
                context.Response.Abort()
            End Try
        Loop
    End Sub

    Private Sub Answer(ByVal request As HttpListenerRequest, ByVal response As HttpListenerResponse)
        Dim path As String = request.Url.AbsolutePath
        Dim zip As String = If(request.QueryString("query"), request.QueryString("listZipCodeList"))
        Dim body As Byte()

        If path.EndsWith("/WUNIDS_map") Then
            response.ContentType = "image/png"
            body = DrawRadar(request.QueryString)
        ElseIf zip Is Nothing OrElse Not Places.ContainsKey(zip) Then
            response.StatusCode = 404
            Return
        ElseIf path.EndsWith("/GeoLookupXML/index.xml") Then
            response.ContentType = "text/xml"
            body = Text.Encoding.UTF8.GetBytes("<location><zip>" & zip & "</zip><radar>ID=" & NearestSite(Places(zip)) & "</radar></location>")
        ElseIf path.EndsWith("/ndfdXMLclient.php") Then
            response.ContentType = "text/xml"
            body = Text.Encoding.UTF8.GetBytes("<dwml><latLonList>" & Number(Places(zip)(0)) & "," & Number(Places(zip)(1)) & "</latLonList></dwml>")
        Else
            response.StatusCode = 404
            Return
        End If

        response.OutputStream.Write(body, 0, body.Length)
    End Sub

    Private Function NearestSite(ByVal place As Double()) As String
        Dim nearest As String = Nothing
        Dim best As Double = Double.MaxValue

        For Each site As KeyValuePair(Of String, Double()) In Sites
            Dim distance As Double = (site.Value(0) - place(0)) ^ 2 + ((site.Value(1) - place(1)) * Math.Cos(place(0) * Math.PI / 180)) ^ 2
            If distance < best Then
                best = distance
                nearest = site.Key
            End If
        Next

        Return nearest
    End Function

    Private Function Number(ByVal value As Double) As String
        Return value.ToString(Globalization.CultureInfo.InvariantCulture)
    End Function

    ' The renderer's place: a 640x480 RGBA PNG that shows what was asked for, with range rings
    ' around the centre whose radius follows the scale, and a "you" mark when lat and lon are given.
    Private Function DrawRadar(ByVal query As Specialized.NameValueCollection) As Byte()
        Dim scale As Double = Double.Parse(query("scale"), Globalization.CultureInfo.InvariantCulture)
        Dim centre As New Point(CInt(query("centerx")), CInt(query("centery")))
        Dim overlays As New List(Of String)
        For Each name As String In {"lightning", "severe", "smooth", "rainsnow"}
            If query(name) = "1" Then overlays.Add(name)
        Next
        If query("noclutter") = "0" Then overlays.Add("clutter")

        Using image As New Bitmap(640, 480, Imaging.PixelFormat.Format32bppArgb), g As Graphics = Graphics.FromImage(image), font As New Font(FontFamily.GenericSansSerif, 10)
            g.Clear(Color.FromArgb(255, 16, 32, 24))
            For ring As Integer = 1 To 4
                Dim radius As Single = CSng(60 * ring / scale)
                g.DrawEllipse(Pens.LimeGreen, centre.X - radius, centre.Y - radius, radius * 2, radius * 2)
            Next
            If query("lat") <> "" AndAlso query("lon") <> "" Then
                g.FillEllipse(Brushes.Red, centre.X - 4, centre.Y - 4, 8, 8)
                g.DrawString(query("label") & " " & query("lat") & "," & query("lon"), font, Brushes.White, centre.X + 6, centre.Y - 6)
            End If
            g.DrawString("Station " & query("station") & "   Product " & query("type") & "   Frames " & query("num") & "   Scale " & query("scale") & "   Storm tracks " & query("showstorms"), font, Brushes.White, 4, 4)
            g.DrawString("Overlays: " & If(overlays.Count = 0, "none", String.Join(", ", overlays)), font, Brushes.White, 4, 22)
            g.DrawString("Centre " & centre.X & "," & centre.Y, font, Brushes.White, 4, 40)

            Using stream As New IO.MemoryStream
                image.Save(stream, Imaging.ImageFormat.Png)
                Return stream.ToArray()
            End Using
        End Using
    End Function
End Module
