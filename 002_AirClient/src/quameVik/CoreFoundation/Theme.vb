Namespace Global.quameVik.CoreFoundation

    ''' <summary>
    ''' Shared skin images.
    ''' </summary>
    Public NotInheritable Class Theme

        ''' <summary>
        ''' Each mark is built on first read and then shared; every caller gets the same Image, so
        ''' disposing it affects all users.
        ''' </summary>
        Private Shared mRadioChecked As Image
        Private Shared mRadioUnChecked As Image

        ''' <summary>
        ''' Radio mark, checked: a ring with a dot.
        ''' </summary>
        Public Shared ReadOnly Property DRadioButtonChecked As Image
            Get
                If mRadioChecked Is Nothing Then mRadioChecked = CreateRadioImage(True)
                Return mRadioChecked
            End Get
        End Property

        ''' <summary>
        ''' Radio mark, unchecked: an empty ring.
        ''' </summary>
        Public Shared ReadOnly Property DRadioButtonUnChecked As Image
            Get
                If mRadioUnChecked Is Nothing Then mRadioUnChecked = CreateRadioImage(False)
                Return mRadioUnChecked
            End Get
        End Property

        Private Shared Function CreateRadioImage(ByVal blnChecked As Boolean) As Image
            ' The marks are 16x16. The ring spans 1.5 to 13.5, and with a 1.5 pen it stays inside
            ' the bitmap.
            Dim bmp As New Bitmap(16, 16)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.SmoothingMode = SmoothingMode.AntiAlias
                ' Green for the checked mark, grey for the unchecked one.
                Dim clr As Color = If(blnChecked, Color.FromArgb(35, 167, 124), Color.FromArgb(180, 180, 180))
                Using pen As New Pen(clr, 1.5F)
                    g.DrawEllipse(pen, 1.5F, 1.5F, 12.0F, 12.0F)
                End Using
                If blnChecked Then
                    Using brush As New SolidBrush(clr)
                        ' The 6-pixel dot at 4.5 is centred at 7.5, the same centre as the ring
                        ' (1.5 + 12/2).
                        g.FillEllipse(brush, 4.5F, 4.5F, 6.0F, 6.0F)
                    End Using
                End If
            End Using
            ' The bitmap is not disposed here; the property that stores it keeps it.
            Return bmp
        End Function

    End Class

End Namespace
