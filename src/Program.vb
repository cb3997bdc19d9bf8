''' <summary>
''' Entry point that runs the message loop on a single-threaded apartment, with the default Form1
''' instance as the main window.
''' </summary>
Module Program
    <STAThread()> _
    Sub Main()
        Application.Run(Form1)
    End Sub
End Module
