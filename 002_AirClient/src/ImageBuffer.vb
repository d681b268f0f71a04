''' <summary>
''' Keeps images made from banner data, keyed by the data object, for the life of the program.
''' </summary>
Public Class ImageBuffer

    Private Shared ReadOnly mDictImages As New Dictionary(Of Object, Image)
    Private Shared ReadOnly mLocker As New Object()

    Public Function imageExisted(ByVal key As Object) As Boolean
        SyncLock mLocker
            Return key IsNot Nothing AndAlso mDictImages.ContainsKey(key)
        End SyncLock
    End Function

    Public Function ImageFromCache(ByVal key As Object) As Image
        Dim img As Image = Nothing
        SyncLock mLocker
            mDictImages.TryGetValue(key, img)
        End SyncLock
        Return img
    End Function

    Public Sub SaveImage(ByVal key As Object, ByVal img As Image)
        If key Is Nothing OrElse img Is Nothing Then Return
        SyncLock mLocker
            mDictImages(key) = img
        End SyncLock
    End Sub

End Class
