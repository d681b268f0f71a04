''' <summary>
''' Details that go with a USB ADB state report to the web page.
''' </summary>
Public Class USBADBStateInfo
End Class
