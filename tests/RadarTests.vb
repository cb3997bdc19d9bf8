<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' What the Radar window does, run through the program's own forms against the stand-in for the
' web services, which runs in this process as the proxy that every request goes through.
Public Class RadarTests
    Implements IDisposable

    ''' <summary>
    ''' Every image assertion starts with this prefix, which Radar is expected to put in
    ''' Image1.ImageLocation ahead of the query that DrawRadar parses.
    ''' </summary>
    Private Const Address As String = "http://radblast.wunderground.com/cgi-bin/radar/WUNIDS_map?"
    ''' <summary>
    ''' The program's default-instance forms, so Form1, Radar and Please_Wait_Loading here are the
    ''' same objects the program reaches by name.
    ''' </summary>
    Private ReadOnly forms As tempteller.My.MyProject.MyForms = tempteller.My.MyProject.Forms
    ''' <summary>
    ''' Dispose closes each form in this list, so windows don't carry over into the next test.
    ''' </summary>
    Private ReadOnly opened As New List(Of Form)
    ''' <summary>
    ''' Set by the timer in Answering when it closes a modal window; xUnit builds a new instance per
    ''' test, so it starts False each time.
    ''' </summary>
    Private messaged As Boolean
    Private Shared ReadOnly StandIn As New WebProxy("http://127.0.0.1:8040")

    Shared Sub New()
        ' A background thread, so the endless listener loop in WebServices.Main does not keep the
        ' test process alive.
        Dim services As New Threading.Thread(AddressOf stubs.WebServices.Main) With {.IsBackground = True}
        services.Start()
        ' Polls up to 100 times, 50 ms apart (about 5 s), until a connect to port 8040 succeeds,
        ' so no request goes out before the listener is up.
        For tries As Integer = 1 To 100
            Try
                Using New Sockets.TcpClient("127.0.0.1", 8040)
                End Using
                Exit For
            Catch ex As Sockets.SocketException
                Threading.Thread.Sleep(50)
            End Try
        Next
        ' Routes every WebRequest that uses the default proxy, radar and lookup URLs alike,
        ' through the listener on port 8040.
        WebRequest.DefaultWebProxy = StandIn
    End Sub

    ' Runs a step of a window that may stop on a message box: the box is answered, and noted.
    Private Sub Answering(ByVal action As Action)
        ' A Windows Forms timer, so Tick runs on this thread whenever messages are pumped,
        ' including inside a modal window's own loop.
        Dim closer As New Timer With {.Interval = 200}
        AddHandler closer.Tick, Sub()
                                    ' Copies OpenForms first, because closing a form changes that
                                    ' collection while it is being enumerated.
                                    For Each open As Form In New ArrayList(Application.OpenForms)
                                        If open.Modal Then
                                            messaged = True
                                            open.Close()
                                        End If
                                    Next
                                End Sub
        closer.Start()
        ' Runs synchronously; if the action opens a modal window, it returns only after the timer
        ' closes it.
        action()
        ' Stopping here keeps modal windows from later steps from being closed or counted.
        closer.Stop()
    End Sub

    ' Opens Radar for a ZIP typed in the main window, as the program does.
    Private Function Open(ByVal zip As String) As tempteller.Radar
        Dim radar As New tempteller.Radar
        ' Set before Show, just as Button1_Click does before it shows Radar.
        forms.Form1.zip = zip
        opened.Add(radar)
        Answering(AddressOf radar.Show)
        ' Loading only starts the image request, so waiting here keeps the assertions from seeing
        ' the initial image.
        AwaitImage(radar)
        Return radar
    End Function

    ' Presses a button of Radar once the image that it asked for before has come, as a user does.
    Private Sub Press(ByVal radar As tempteller.Radar, ByVal button As Button)
        button.PerformClick()
        AwaitImage(radar)
    End Sub

    ''' <summary>
    ''' Waits up to 200 × 25 ms, about 5 s, pumping messages so the picture box's load can complete;
    ''' on timeout it just returns.
    ''' </summary>
    Private Sub AwaitImage(ByVal radar As tempteller.Radar)
        For waited As Integer = 1 To 200
            ' The picture box shows InitialImage while loading, so any other image means the load
            ' has ended.
            If radar.Image1.Image IsNot radar.Image1.InitialImage Then Exit For
            Application.DoEvents()
            Threading.Thread.Sleep(25)
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' DefaultWebProxy is process-wide, so it is restored in case a test installed
        ' NoLocationLookup.
        WebRequest.DefaultWebProxy = StandIn
        For Each form As Form In opened
            form.Close()
        Next
    End Sub

    <Fact>
    Public Sub OpenRadarTakesTheTypedZipToRadarsLookups()
        opened.Add(forms.Form1)
        forms.Form1.Show()
        forms.Form1.TextBox1.Text = "33602"

        ' Button1_Click shows Radar from inside the click, so Answering covers any message box
        ' that Radar's load raises.
        Answering(AddressOf forms.Form1.Button1.PerformClick)
        ' Added after the click, because Form1's handler is what shows the default Radar.
        opened.Add(forms.Radar)

        Assert.False(messaged)
        Assert.True(forms.Radar.Visible)
        ' 33602 is at 27.95,-82.46; NearestSite scores TBW as 0.24² + (0.06·cos 27.95°)² ≈ 0.06,
        ' the smallest in its table.
        Assert.Equal("TBW", forms.Radar.DropDownList1.Text)
    End Sub

    <Fact>
    Public Sub LoadFindsTheSiteAndPlaceAndShowsTheImageCentredThere()
        Dim radar = Open("32501")

        Assert.False(messaged)
        ' For 32501 (30.42,-87.22), EVX scores 0.14² + (1.30·cos 30.42°)² ≈ 1.28, against about
        ' 6.2 for THH.
        Assert.Equal("EVX", radar.DropDownList1.Text)
        Assert.Equal(25, forms.Please_Wait_Loading.ProgressBar1.Value)
        ' The defaults are expected to be N0R, one frame, scale 1 and centre 320,240 (the middle
        ' of 640×480), with lat and lon taken from the ndfdXMLclient reply.
        Assert.Equal(Address & "station=EVX&type=N0R&num=1&showstorms=0&lightning=0&severe=0&smooth=0&rainsnow=0&noclutter=1" & _
                     "&scale=1&centerx=320&centery=240&lat=30.42&lon=-87.22&label=you", radar.Image1.ImageLocation)

        ' DrawRadar returns a 640×480 PNG, so this size shows the image was actually fetched and
        ' decoded.
        Assert.Equal(New Size(640, 480), radar.Image1.Image.Size)
    End Sub

    <Fact>
    Public Sub UnknownZipSaysSoAndRequestsTheDesignersSite()
        ' 99999 is not in Places, so both lookups get 404.
        Dim radar = Open("99999")

        Assert.True(messaged)
        Assert.Equal("Melbourne, FL MLB", radar.DropDownList1.Text)
        Assert.StartsWith(Address & "station=MLB&", radar.Image1.ImageLocation)
    End Sub

    ' Sends the location lookup to a port where nothing listens, and the rest to the stand-in.
    Private Class NoLocationLookup
        Implements IWebProxy

        Public Property Credentials As ICredentials Implements IWebProxy.Credentials

        Public Function GetProxy(ByVal destination As Uri) As Uri Implements IWebProxy.GetProxy
            Return New Uri(If(destination.Host = "www.weather.gov", "http://127.0.0.1:9", "http://127.0.0.1:8040"))
        End Function

        ''' <summary>
        ''' Returning False sends every host, loopback included, through GetProxy.
        ''' </summary>
        Public Function IsBypassed(ByVal host As Uri) As Boolean Implements IWebProxy.IsBypassed
            Return False
        End Function
    End Class

    <Fact>
    Public Sub FailedLocationLookupSaysSoAndCentresOnTheSite()
        WebRequest.DefaultWebProxy = New NoLocationLookup
        Dim radar = Open("33602")

        Assert.True(messaged)
        Assert.StartsWith(Address & "station=TBW&", radar.Image1.ImageLocation)
        ' With lat and lon empty, DrawRadar draws no red mark.
        Assert.Contains("&lat=&lon=&", radar.Image1.ImageLocation)
    End Sub

    <Fact>
    Public Sub GoResetsTheTiltToHalfADegree()
        Dim radar = Open("33602")
        ' Button5 selects N3R, so a later return to N0R is visible.
        Press(radar, radar.Button5)
        radar.DropDownList1.Text = "Miami, Fl MIA"

        ' Button1 (Go) is expected to request MIA at N0R, turn Button2 green and set Button5 back
        ' to light gray.
        Press(radar, radar.Button1)

        Assert.Equal(Color.Green, radar.Button2.BackColor)
        Assert.Equal(Color.LightGray, radar.Button5.BackColor)
        Assert.StartsWith(Address & "station=MIA&type=N0R&", radar.Image1.ImageLocation)
    End Sub

    <Fact>
    Public Sub TiltPicksTheElevationOfTheProduct()
        Dim radar = Open("33602")

        ' Button2 comes last, to check the return to N0R.
        For Each tilt In {New With {.Button = radar.Button3, .Type = "N1R"}, New With {.Button = radar.Button4, .Type = "N2R"},
                          New With {.Button = radar.Button5, .Type = "N3R"}, New With {.Button = radar.Button2, .Type = "N0R"}}
            Press(radar, tilt.Button)
            Assert.Contains("&type=" & tilt.Type & "&", radar.Image1.ImageLocation)
        Next

        ' With Echo Tops chosen, the tilt button requests NET instead of an elevation code.
        radar.DropDownList12.Text = "Echo Tops NET"
        Press(radar, radar.Button4)
        Assert.Contains("&type=NET&", radar.Image1.ImageLocation)
    End Sub

    <Fact>
    Public Sub ZoomStepsATenthBetweenItsLimitsBothWays()
        Dim radar = Open("33602")
        ' At scale 1 only zooming in (Button7) is enabled; Button6 zooms out.
        Assert.True(radar.Button7.Enabled)
        Assert.False(radar.Button6.Enabled)

        ' One press takes zoomer from 1.0 to 0.9, which goes out as scale=0.9.
        Press(radar, radar.Button7)
        Assert.Contains("&scale=0.9&", radar.Image1.ImageLocation)
        Assert.True(radar.Button6.Enabled)

        Do While radar.Button7.Enabled
            Press(radar, radar.Button7)
        Loop
        ' Assert.Equal on doubles is exact, so zoomer must land exactly on 0.2 when Button7
        ' disables.
        Assert.Equal(0.2, radar.zoomer)

        Do While radar.Button6.Enabled
            Press(radar, radar.Button6)
        Loop
        Assert.Equal(1.0, radar.zoomer)
        Assert.True(radar.Button7.Enabled)
        ' Back at 1, the scale is written as 1, not 1.0.
        Assert.Contains("&scale=1&", radar.Image1.ImageLocation)
    End Sub

    <Fact>
    Public Sub UpdateTakesFramesStormTracksAndOverlays()
        Dim radar = Open("33602")
        ' Frames 3 and storm tracks 5; CheckBox1 to CheckBox4 map to lightning, severe, smooth and
        ' rainsnow, and CheckBox5 turns noclutter to 0.
        radar.DropDownList3.Text = "3"
        radar.TextBox1.Value = 5
        For Each box In {radar.CheckBox1, radar.CheckBox2, radar.CheckBox3, radar.CheckBox4, radar.CheckBox5}
            box.Checked = True
        Next

        Press(radar, radar.Button8)

        Assert.Contains("&num=3&showstorms=5&lightning=1&severe=1&smooth=1&rainsnow=1&noclutter=0&", radar.Image1.ImageLocation)
    End Sub

    <Fact>
    Public Sub ShowWarningsShowsAndHidesTheKey()
        Dim radar = Open("33602")
        ' Image2, the warnings key, is expected to follow CheckBox2 while CheckBox1 stays checked.
        radar.CheckBox1.Checked = True

        radar.CheckBox2.Checked = True
        Assert.True(radar.Image2.Visible)

        radar.CheckBox2.Checked = False
        Assert.False(radar.Image2.Visible)
    End Sub

    <Fact>
    Public Sub GetCloseUpZoomsInOnTheClickedPoint()
        Dim radar = Open("33602")
        ' OnMouseClick is protected, so reflection raises a click on Image1 at 100,50 as a user
        ' would.
        GetType(Control).GetMethod("OnMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
            .Invoke(radar.Image1, {New MouseEventArgs(MouseButtons.Left, 1, 100, 50, 0)})

        Press(radar, radar.Button9)

        ' Button9 is expected to halve the scale to 0.5 and centre the image on the clicked point.
        Assert.Contains("&scale=0.5&centerx=100&centery=50&", radar.Image1.ImageLocation)
    End Sub
End Class
