Namespace Global.quameVik.Android

    Public Class AirNotify
    End Class

    Public Class AirKeyboardInputSend
    End Class

    ''' <summary>
    ''' A button the service defines for an error message.
    ''' </summary>
    Public Class AirServerDefinedErrMsgButtonEvent
    End Class

    ''' <summary>
    ''' An entry of the store config: its type ("banner") and its image bytes.
    ''' </summary>
    Public Class AirStoreConfig
        Public Property type As String
        Public Property data As Byte()
    End Class

    ''' <summary>
    ''' A remote support code the user shared, with the id of the device it was connected from and
    ''' the user's remark on it.
    ''' </summary>
    Public Class AirRemoteSupportHistory
        Public Property Code As String
        Public Property Device As String
        Public Property Remark As String
    End Class

    Public Class ScreenShot
        ''' <summary>
        ''' The image held in the bytes; Nothing for no bytes or bytes that are no image.
        ''' </summary>
        Public Shared Function GetImage(ByVal arrData As Byte()) As System.Drawing.Image
            If arrData Is Nothing OrElse arrData.Length = 0 Then Return Nothing
            Try
                Using ms As New IO.MemoryStream(arrData)
                    Return New System.Drawing.Bitmap(System.Drawing.Image.FromStream(ms))
                End Using
            Catch ex As ArgumentException
                Return Nothing
            End Try
        End Function
    End Class

    Public Class Feature
        ''' <summary>
        ''' The functions the service offers this client; the DeviceHost offers all of them.
        ''' </summary>
        Public Shared Function IsSupport(ByVal func As CheckFunc) As Boolean
            Return True
        End Function
    End Class

End Namespace
