''' <summary>
''' Loading window that Form1 shows while Radar opens; its class body declares no members.
''' </summary>
Public Class Please_Wait_Loading

End Class
