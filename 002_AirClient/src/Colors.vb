''' <summary>
''' Colours of the file push windows, as their designers set them.
''' </summary>
Public NotInheritable Class Colors
    Public Shared ReadOnly tabBorder_PushSelectFiles_btnDoNothing As Color = Color.Gray
    Public Shared ReadOnly tabBorder_PushSelectFiles_btnOK As Color = Color.FromArgb(47, 143, 249)
    Public Shared ReadOnly FilePushFormBorder As Color = Color.FromArgb(45, 143, 249)
End Class
