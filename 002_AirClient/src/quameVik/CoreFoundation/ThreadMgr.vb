Namespace Global.quameVik.CoreFoundation

    Public NotInheritable Class ThreadMgr

        ''' <summary>
        ''' Starts ts on a new thread with the given name, background flag and apartment
        ''' (Unknown keeps the default); intMaxStackSize of 0 or less keeps the default stack.
        ''' </summary>
        Public Shared Function Start(ByVal ts As Threading.ThreadStart, ByVal strName As String, ByVal blnIsBackground As Boolean, ByVal apartment As Threading.ApartmentState, ByVal intMaxStackSize As Integer) As Threading.Thread
            Dim thd As Threading.Thread = If(intMaxStackSize > 0, New Threading.Thread(ts, intMaxStackSize), New Threading.Thread(ts))
            If Not String.IsNullOrEmpty(strName) Then thd.Name = strName
            thd.IsBackground = blnIsBackground
            If apartment <> Threading.ApartmentState.Unknown Then thd.SetApartmentState(apartment)
            thd.Start()
            Return thd
        End Function

    End Class

End Namespace
