''' <summary>
''' Shown by Form1.GetBanner while the banner server is checked.
''' </summary>
Public Class FormChkUpdate

End Class
