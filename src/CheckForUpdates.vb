''' <summary>
''' Shows a newer version's number and release notes; Yes downloads and installs it.
''' </summary>
Public Class CheckForUpdates

End Class
