''' <summary>
''' Copies the ZIP typed in TextBox1 into the public zip field and then shows Radar. While Radar
''' opens, the loading window stays up; DoEvents lets it paint before Radar.Show runs, and it is
''' closed once Show returns.
''' </summary>
Public Class Form1
    Public zip As String

    Private Sub Button1_Click() Handles Button1.Click
        zip = TextBox1.Text

        Please_Wait_Loading.Show()
        Application.DoEvents()

        Radar.Show()

        Please_Wait_Loading.Close()
    End Sub
End Class
