Imports System.Threading

Namespace Global.quameVik.CoreFoundation

    Public NotInheritable Class ThreadMgr

        ''' <summary>
        ''' Starts ts on a new thread with the given name, background flag and apartment
        ''' (Unknown keeps the default); intMaxStackSize of 0 or less keeps the default stack.
        ''' </summary>
        Public Shared Function Start(ByVal ts As ThreadStart, ByVal strName As String, ByVal blnIsBackground As Boolean, ByVal apartment As ApartmentState, ByVal intMaxStackSize As Integer) As Thread
            Dim thd As Thread = If(intMaxStackSize > 0, New Thread(ts, intMaxStackSize), New Thread(ts))
            If Not String.IsNullOrEmpty(strName) Then thd.Name = strName
            thd.IsBackground = blnIsBackground
            If apartment <> ApartmentState.Unknown Then thd.SetApartmentState(apartment)
            thd.Start()
            Return thd
        End Function

    End Class

End Namespace
