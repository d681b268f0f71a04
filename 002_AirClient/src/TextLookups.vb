' Thin names over the one language file; each passes its key to LanguageInterface.Instance.

Namespace ClientLanguage.Config
    ''' <summary>
    ''' Returns the shared LanguageInterface.Instance itself rather than a copy, so code under this
    ''' namespace calls GetString or T on the same object as the other lookups in this file.
    ''' </summary>
    Public NotInheritable Class quameVik
        Public Shared ReadOnly Property LanguageItem As LanguageInterface
            Get
                Return LanguageInterface.Instance
            End Get
        End Property
    End Class
End Namespace

''' <summary>
''' Forwards to LanguageInterface.Instance.T, not to GetString. Any difference between the two
''' results comes from LanguageInterface.
''' </summary>
Public NotInheritable Class Lang
    Public Shared Function T(ByVal key As String) As String
        Return LanguageInterface.Instance.T(key)
    End Function
End Class

''' <summary>
''' Passes the key straight to LanguageInterface.Instance.GetString.
''' </summary>
Public NotInheritable Class IMUtil
    Public Shared Function GetResourceString(ByVal key As String) As String
        Return LanguageInterface.Instance.GetString(key)
    End Function
End Class

''' <summary>
''' These read-only fields are filled once, when ResStrings is first touched. A language switch
''' after that point does not change them.
''' </summary>
Public NotInheritable Class ResStrings
    Public Shared ReadOnly AirPushFiles As String = LanguageInterface.Instance.GetString("AirPushFiles")
    Public Shared ReadOnly AirCancel As String = LanguageInterface.Instance.GetString("AirCancel")
End Class

''' <summary>Texts of the add-path window; the key is the member's name.</summary>
Public NotInheritable Class AuxLang
    ''' <summary>
    ''' The key looked up is the member's name from Enum.ToString; for example, mOK looks up "mOK".
    ''' Renaming a member therefore changes which text it finds.
    ''' </summary>
    Public Enum Strings
        addFiles
        affectOn
        fromTask
        fromDevice
        mOK
        cancel
        isFolder
        recursive
        onlyCurrent
    End Enum

    Public Shared Function GetString(ByVal key As Strings) As String
        Return LanguageInterface.Instance.GetString(key.ToString())
    End Function
End Class

''' <summary>Texts of the push-delete windows; the key is "Group._Name".</summary>
Public NotInheritable Class Translations

    ''' <summary>English reads left to right.</summary>
    Public Shared Sub UpdateFormRtl(ByVal frm As Form)
        ' Sets left-to-right on the form whatever language is loaded.
        frm.RightToLeft = RightToLeft.No
    End Sub

    Private Shared Function T(ByVal key As String) As String
        Return LanguageInterface.Instance.GetString(key)
    End Function

    ''' <summary>
    ''' Each nested class reads its fields once, the first time that class is touched. The key is
    ''' the class name, a dot and the field name; for example, TransferMessage._to reads
    ''' "TransferMessage._to".
    ''' </summary>
    Public NotInheritable Class Strings
        Public NotInheritable Class BasicFunction
            Public Shared ReadOnly _Btn_Cancel As String = T("BasicFunction._Btn_Cancel")
            Public Shared ReadOnly _Btn_Pause As String = T("BasicFunction._Btn_Pause")
            Public Shared ReadOnly _Btn_Search As String = T("BasicFunction._Btn_Search")
            Public Shared ReadOnly _Btn_Start As String = T("BasicFunction._Btn_Start")
            Public Shared ReadOnly _Delete_File As String = T("BasicFunction._Delete_File")
        End Class

        Public NotInheritable Class ManageFileDialog
            Public Shared ReadOnly _Add_Files As String = T("ManageFileDialog._Add_Files")
            Public Shared ReadOnly _Confirm_Delete As String = T("ManageFileDialog._Confirm_Delete")
            Public Shared ReadOnly _Files_To_Be_Deleted As String = T("ManageFileDialog._Files_To_Be_Deleted")
            Public Shared ReadOnly _LoadingFiles As String = T("ManageFileDialog._LoadingFiles")
            Public Shared ReadOnly _Select_Device As String = T("ManageFileDialog._Select_Device")
        End Class

        Public NotInheritable Class ManagePhotoDialog
            Public Shared ReadOnly _Confirm As String = T("ManagePhotoDialog._Confirm")
            Public Shared ReadOnly _Delete As String = T("ManagePhotoDialog._Delete")
            Public Shared ReadOnly _Deleting As String = T("ManagePhotoDialog._Deleting")
            Public Shared ReadOnly _Deleteing_1_2 As String = T("ManagePhotoDialog._Deleteing_1_2")
            Public Shared ReadOnly _Deleteing_Processing_1_2 As String = T("ManagePhotoDialog._Deleteing_Processing_1_2")
            Public Shared ReadOnly _Select_Files As String = T("ManagePhotoDialog._Select_Files")
        End Class

        Public NotInheritable Class TransferMessage
            Public Shared ReadOnly _AllDevices As String = T("TransferMessage._AllDevices")
            Public Shared ReadOnly _Push As String = T("TransferMessage._Push")
            Public Shared ReadOnly _to As String = T("TransferMessage._to")
        End Class
    End Class

End Class
