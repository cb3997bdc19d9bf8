''' <summary>
''' Shows a radar image built from a URL that combines the chosen site, product, tilt, overlay
''' options, scale and centre point. On load it looks up the radar site and the user's latitude and
''' longitude from Form1.zip, then makes the first request. The buttons, zoom steps, image clicks
''' and check boxes change the shared fields and control states that RequestImage reads each time it
''' builds the URL. The form's only other state is zoomer, the tilt button marked green, imgpnt, lat
''' and lon.
''' </summary>
Public Class Radar
    Public zoomer As Double
    Public lat As String
    Public lon As String
    Public firstrun As Boolean
    Public imgpnt As Point

    Public Sub New()
        InitializeComponent()
        ' Button9 has no Handles clause, so this line is its only connection to the click.
        AddHandler Button9.Click, AddressOf Button9_Click
        zoomer = 1
        firstrun = True
        ' The middle of the 640x480 radar image.
        imgpnt = New Point(320, 240)
    End Sub

    Private Sub Button1_Click() Handles Button1.Click
        ' These handlers keep at most one of Button2 to Button5 green, because RequestImage reads
        ' the tilt from whichever is green.
        Button2.BackColor = Color.Green
        Button3.BackColor = Color.LightGray
        Button4.BackColor = Color.LightGray
        Button5.BackColor = Color.LightGray


        RequestImage(zoomer)


    End Sub

    Private Sub Button2_Click() Handles Button2.Click
        Button2.BackColor = Color.Green
        Button3.BackColor = Color.LightGray
        Button4.BackColor = Color.LightGray
        Button5.BackColor = Color.LightGray


        RequestImage(zoomer)
    End Sub

    Private Sub Button3_Click() Handles Button3.Click
        Button2.BackColor = Color.LightGray
        Button3.BackColor = Color.Green
        Button4.BackColor = Color.LightGray
        Button5.BackColor = Color.LightGray

        RequestImage(zoomer)
    End Sub

    Private Sub Button4_Click() Handles Button4.Click
        Button2.BackColor = Color.LightGray
        Button3.BackColor = Color.LightGray
        Button4.BackColor = Color.Green
        Button5.BackColor = Color.LightGray


        RequestImage(zoomer)
    End Sub

    Private Sub Button5_Click() Handles Button5.Click
        Button2.BackColor = Color.LightGray
        Button3.BackColor = Color.LightGray
        Button4.BackColor = Color.LightGray
        Button5.BackColor = Color.Green


        RequestImage(zoomer)
    End Sub

    Private Sub Button7_Click() Handles Button7.Click
        ' Zoom In lowers zoomer, rounded to one decimal so that repeated 0.1 steps don't drift.
        zoomer = Math.Round(zoomer - 0.1, 1)

        ' Starting from 1, zoom in gives 0.9, 0.8 and so on down to 0.2, where the button is
        ' disabled; that leaves 0.2 as the smallest scale.
        If zoomer < 0.3 Then
            Button7.Enabled = False

        Else
            Button6.Enabled = True

        End If

        RequestImage(zoomer)


    End Sub


    Private Sub Button6_Click() Handles Button6.Click

        zoomer = Math.Round(zoomer + 0.1, 1)

        ' Starting from 0.9, one step gives 1.0, which disables zoom out. The upper limit is
        ' therefore 1.0.
        If zoomer > 0.9 Then

            Button6.Enabled = False

        Else
            Button7.Enabled = True
        End If


        RequestImage(zoomer)
    End Sub

    Private Sub Page_Load() Handles MyBase.Load
        Dim oXml As New Xml.XmlDocument
        oXml.XmlResolver = Nothing

        Try
            oXml.Load("http://api.wunderground.com/auto/wui/geo/GeoLookupXML/index.xml?query=" & Form1.zip)
        Catch ex As Exception
            ' If the site lookup fails, the first image uses the site already in DropDownList1,
            ' and lat and lon stay unset.
            MsgBox("The program could not get your current radar site and will start at default radar site. Error Details: " & ex.Message)

            RequestImage(zoomer)

            Exit Sub
        End Try
        Dim xmlss As String
        xmlss = oXml.InnerXml
        ' The three characters after the last "ID=" in the lookup reply become the site text,
        ' replacing the designer default "Melbourne, FL MLB"; a reply without "ID=" keeps it.
        If xmlss.LastIndexOf("ID=") > -1 Then DropDownList1.Text = xmlss.Substring(xmlss.LastIndexOf("ID=") + 3, 3)

        Try
            oXml.Load("http://www.weather.gov/forecasts/xml/SOAP_server/ndfdXMLclient.php?whichClient=LatLonListZipCode&lat=&lon=&listLatLon=&lat1=&lon1=&lat2=&lon2=&resolutionSub=&listLat1=&listLon1=&listLat2=&listLon2=&resolutionList=&endPoint1Lat=&endPoint1Lon=&endPoint2Lat=&endPoint2Lon=&listEndPoint1Lat=&listEndPoint1Lon=&listEndPoint2Lat=&listEndPoint2Lon=&zipCodeList=&listZipCodeList=" & Form1.zip & "&centerPointLat=&centerPointLon=&distanceLat=&distanceLon=&resolutionSquare=&listCenterPointLat=&listCenterPointLon=&listDistanceLat=&listDistanceLon=&listResolutionSquare=&citiesLevel=&listCitiesLevel=&sector=&gmlListLatLon=&featureType=&requestedTime=&startTime=&endTime=&compType=&propertyName=&product=time-series&begin=2004-01-01T00%3A00%3A00&end=2014-04-01T00%3A00%3A00&maxt=maxt&Submit=Submit")
        Catch ex As Exception
            MsgBox("The program could not get your current location and will center the radar image at the radar site Error Details: " & ex.Message)

            ' If the location lookup fails, lat and lon stay empty and the image centres on the site.
            RequestImage(zoomer)

            Exit Sub
        End Try


        Please_Wait_Loading.ProgressBar1.Value = 25


        Dim character As String
        xmlss = oXml.InnerXml
        ' The 12 added to the index skips the "<latLonList>" tag itself, so the scan starts at the
        ' first character of the coordinate text.
        xmlss = xmlss.Substring(xmlss.LastIndexOf("<latLonList>") + 12)

        Dim afterComma As Boolean = False
        Dim ended As Boolean = False

        Dim y As Integer = -1

        ' The scan reads one character at a time until it finds "<". Characters before the comma
        ' are added to lat, and characters after it are added to lon. For example, "28.1,-80.6<"
        ' gives lat "28.1" and lon "-80.6".
        Do Until ended


            y += 1




            character = xmlss.Substring(y, 1)


            If character = "<" Then

                ended = True


            End If

            If character = "," Then

                ' This skips the comma, so the separator is never added to either coordinate.
                y += 1

                character = xmlss.Substring(y, 1)
                afterComma = True

            End If

            If character <> "," And ended = False And afterComma = False Then

                lat = lat & character

            ElseIf character <> "<" And ended = False And afterComma = True Then

                lon = lon & character

            End If




        Loop


        RequestImage(zoomer)


    End Sub

    ''' <summary>
    ''' Requests the radar image for the chosen site, product, tilt and overlays at the given scale,
    ''' centred on imgpnt and marking the user's place when lat and lon are known.
    ''' </summary>
    Private Sub RequestImage(ByVal zoom As Double)
        ' The product is the last three characters of the selected text. Each "0" in it is
        ' replaced by the number of the green tilt button, 1 to 3. For example, "A0B" with Button4
        ' green becomes "A2B". Button2 leaves the text unchanged.
        Dim type As String = DropDownList12.Text.Substring(DropDownList12.Text.Length - 3)

        If Button3.BackColor = Color.Green Then
            type = type.Replace("0", "1")
        ElseIf Button4.BackColor = Color.Green Then
            type = type.Replace("0", "2")
        ElseIf Button5.BackColor = Color.Green Then
            type = type.Replace("0", "3")
        End If

        Image1.ImageLocation = "http://radblast.wunderground.com/cgi-bin/radar/WUNIDS_map?station=" & DropDownList1.Text.Substring(DropDownList1.Text.Length - 3) & _
            "&type=" & type & "&num=" & DropDownList3.Text & "&showstorms=" & TextBox1.Value & _
            "&lightning=" & If(CheckBox1.Checked, 1, 0) & "&severe=" & If(CheckBox2.Checked, 1, 0) & _
            "&smooth=" & If(CheckBox3.Checked, 1, 0) & "&rainsnow=" & If(CheckBox4.Checked, 1, 0) & _
            "&noclutter=" & If(CheckBox5.Checked, 0, 1) & "&scale=" & zoom & _
            "&centerx=" & imgpnt.X & "&centery=" & imgpnt.Y & "&lat=" & lat & "&lon=" & lon & "&label=you"

        ' Most controls start disabled and are enabled after the first request, so this block runs
        ' only once. Button6 is not included, so it stays as it was.
        If firstrun Then
            Button2.Enabled = True
            Button3.Enabled = True
            Button4.Enabled = True
            Button5.Enabled = True
            Button7.Enabled = True
            Button8.Enabled = True

            firstrun = False
        End If
    End Sub

    Private Sub Image1_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Image1.MouseClick
        ' The click only stores the new centre; the image changes on the next request.
        imgpnt = e.Location
    End Sub

    Private Sub Button9_Click()
        ' This shows the image at half the current scale without changing zoomer. A later zoom
        ' step or refresh therefore goes back to the stored scale.
        RequestImage(zoomer / 2)
    End Sub

    Private Sub Button8_Click() Handles Button8.Click
        RequestImage(zoomer)
    End Sub

    Private Sub CheckBox2_CheckedChanged() Handles CheckBox2.CheckedChanged

        ' This only shows or hides Image2. Whether severe weather is requested is read from
        ' CheckBox2 by RequestImage.
        If CheckBox2.Checked Then
            Image2.Visible = True


        Else

            Image2.Visible = False
        End If

    End Sub
End Class
