''' <summary>
''' What the window tests share: waiting for the message loop, raising a control's protected
''' On... method, and finding a control by type and name.
''' </summary>
Public Module TestUi

    ''' <summary>
    ''' Pumps messages until the condition holds or the time is up; returns the condition.
    ''' </summary>
    Public Function WaitFor(ByVal cond As Func(Of Boolean), Optional ByVal dblSeconds As Double = 8) As Boolean
        Dim dtEnd As DateTime = DateTime.Now.AddSeconds(dblSeconds)
        While Not cond() AndAlso DateTime.Now < dtEnd
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Return cond()
    End Function

    Public Sub Raise(ByVal o As Object, ByVal strMethod As String, ByVal e As EventArgs)
        o.GetType().GetMethod(strMethod, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(o, {e})
    End Sub

    Public Function Find(Of T As Control)(ByVal parent As Control, Optional ByVal strName As String = Nothing) As T
        Return Descendants(parent).OfType(Of T)().FirstOrDefault(Function(c) strName Is Nothing OrElse c.Name = strName)
    End Function

    Public Function Descendants(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(Descendants(c)))
    End Function

End Module
