''' <summary>
''' The program's WebBrowser; AirWebHelper has overloads that take it.
''' </summary>
Public Class tbWebBrowserEx
    Inherits WebBrowser
End Class
