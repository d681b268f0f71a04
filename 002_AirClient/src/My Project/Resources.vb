Namespace My.Resources

    ''' <summary>
    ''' The program's images, icons and sounds. The art is not part of the sources, so every name
    ''' holds a blank placeholder: a 16x16 plain light-grey PNG with a darker border (so a button
    ''' that has no text can be seen), a 16x16 transparent icon or 0.1 s of silent WAV, embedded in
    ''' the assembly. Each name holds its own instance, made when the module is first used.
    ''' </summary>
    Friend Module Resources

#Region "--- Embedded placeholder files ---"

        ''' <summary>
        ''' Builds the manifest name by prefixing "AirClient." to the file name, so
        ''' "placeholder.png" is looked up as "AirClient.placeholder.png". GetManifestResourceStream
        ''' gives Nothing when no embedded resource has exactly that name.
        ''' </summary>
        Private Function GetStream(ByVal strName As String) As Stream
            Return GetType(Resources).Assembly.GetManifestResourceStream("AirClient." & strName)
        End Function

        ''' <summary>
        ''' Image.FromStream needs its stream to stay open for as long as the image lives, and the
        ''' Using block closes the stream. Copying into a new Bitmap gives a result that no longer
        ''' depends on the stream. Each call decodes the file again, so every caller gets its own
        ''' Bitmap, and disposing one leaves the others intact.
        ''' </summary>
        Friend Function BlankImage() As Bitmap
            Using stmFile As Stream = GetStream("placeholder.png"), img As Image = Image.FromStream(stmFile)
                Return New Bitmap(img)
            End Using
        End Function

        ''' <summary>
        ''' The Icon constructor reads the stream's data when it is built, so the icon stays usable
        ''' after the Using block disposes the stream. Each call returns a separate Icon.
        ''' </summary>
        Friend Function BlankIcon() As Icon
            Using stmFile As Stream = GetStream("placeholder.ico")
                Return New Icon(stmFile)
            End Using
        End Function

        ''' <summary>
        ''' Copies the whole embedded WAV file, header included, into a new byte array. Each
        ''' property below therefore owns its own array, and changing one array's bytes does not
        ''' touch the others.
        ''' </summary>
        Friend Function SilentSound() As Byte()
            Using stmFile As Stream = GetStream("silence.wav"), ms As New MemoryStream()
                stmFile.CopyTo(ms)
                Return ms.ToArray()
            End Using
        End Function

#End Region

        ''' <summary>
        ''' Each initialiser runs once, when the module is first used, and calls BlankImage for its
        ''' own name. The first access to any of these 73 bitmaps therefore decodes all of them. The
        ''' properties are read-only, so a caller that disposes one leaves that name holding a
        ''' disposed bitmap for the rest of the run.
        ''' </summary>
        Friend ReadOnly Property AddDevice As Bitmap = BlankImage()
        Friend ReadOnly Property MoveCloudIcon As Bitmap = BlankImage()
        Friend ReadOnly Property NoDeviceTriangle As Bitmap = BlankImage()
        Friend ReadOnly Property NoDeviceTriangleUp As Bitmap = BlankImage()
        Friend ReadOnly Property PC_icon_remark As Bitmap = BlankImage()
        Friend ReadOnly Property SOSGuide As Bitmap = BlankImage()
        Friend ReadOnly Property _1 As Bitmap = BlankImage()
        Friend ReadOnly Property _2 As Bitmap = BlankImage()
        Friend ReadOnly Property _default As Bitmap = BlankImage()
        Friend ReadOnly Property ad_copy As Bitmap = BlankImage()
        Friend ReadOnly Property ad_download As Bitmap = BlankImage()
        Friend ReadOnly Property ad_qrcode As Bitmap = BlankImage()
        Friend ReadOnly Property add_device_static As Bitmap = BlankImage()
        Friend ReadOnly Property backup As Bitmap = BlankImage()
        Friend ReadOnly Property battery As Bitmap = BlankImage()
        Friend ReadOnly Property bt_join_cancel__normal As Bitmap = BlankImage()
        Friend ReadOnly Property bt_join_cancel_disabled As Bitmap = BlankImage()
        Friend ReadOnly Property bt_join_setting_disabled As Bitmap = BlankImage()
        Friend ReadOnly Property btn_bg_default_blue_hover As Bitmap = BlankImage()
        Friend ReadOnly Property btn_bg_default_blue_nomal As Bitmap = BlankImage()
        Friend ReadOnly Property btn_bg_default_blue_selected As Bitmap = BlankImage()
        Friend ReadOnly Property btn_bg_default_edit_hover As Bitmap = BlankImage()
        Friend ReadOnly Property btn_bg_default_gray_hover As Bitmap = BlankImage()
        Friend ReadOnly Property btn_download As Bitmap = BlankImage()
        Friend ReadOnly Property btn_scree_okadd As Bitmap = BlankImage()
        Friend ReadOnly Property button_Connect_devices As Bitmap = BlankImage()
        Friend ReadOnly Property button_Locate_Device As Bitmap = BlankImage()
        Friend ReadOnly Property button_try_again As Bitmap = BlankImage()
        Friend ReadOnly Property circle_no_operate As Bitmap = BlankImage()
        Friend ReadOnly Property circle_operate As Bitmap = BlankImage()
        Friend ReadOnly Property closeBtn As Bitmap = BlankImage()
        Friend ReadOnly Property connect_button As Bitmap = BlankImage()
        Friend ReadOnly Property delete_device As Bitmap = BlankImage()
        Friend ReadOnly Property delete_device_select As Bitmap = BlankImage()
        Friend ReadOnly Property deletepic As Bitmap = BlankImage()
        Friend ReadOnly Property deletepic_select As Bitmap = BlankImage()
        Friend ReadOnly Property device_line As Bitmap = BlankImage()
        Friend ReadOnly Property device_list As Bitmap = BlankImage()
        Friend ReadOnly Property dra_rename_device As Bitmap = BlankImage()
        Friend ReadOnly Property expand_normal As Bitmap = BlankImage()
        Friend ReadOnly Property hint_board_cancel As Bitmap = BlankImage()
        Friend ReadOnly Property icon_manage_device As Bitmap = BlankImage()
        Friend ReadOnly Property img_tip_clicked_large_can_swap_devices As Bitmap = BlankImage()
        Friend ReadOnly Property img_tip_clicked_multitask As Bitmap = BlankImage()
        Friend ReadOnly Property img_tip_clicked_multitask_close_all As Bitmap = BlankImage()
        Friend ReadOnly Property img_tip_multitask_press_arrow As Bitmap = BlankImage()
        Friend ReadOnly Property img_tip_replace_capture As Bitmap = BlankImage()
        Friend ReadOnly Property miniBtn As Bitmap = BlankImage()
        Friend ReadOnly Property mirroradddeviceubuntu_warnning As Bitmap = BlankImage()
        Friend ReadOnly Property nearby_scan As Bitmap = BlankImage()
        Friend ReadOnly Property notconnect As Bitmap = BlankImage()
        Friend ReadOnly Property nullImge As Bitmap = BlankImage()
        Friend ReadOnly Property openimg As Bitmap = BlankImage()
        Friend ReadOnly Property openimg_select As Bitmap = BlankImage()
        Friend ReadOnly Property operate_line As Bitmap = BlankImage()
        Friend ReadOnly Property page_next As Bitmap = BlankImage()
        Friend ReadOnly Property page_pre As Bitmap = BlankImage()
        Friend ReadOnly Property phone_icon_remark As Bitmap = BlankImage()
        Friend ReadOnly Property power_charging_pic As Bitmap = BlankImage()
        Friend ReadOnly Property progress As Bitmap = BlankImage()
        Friend ReadOnly Property progress_background_fix As Bitmap = BlankImage()
        Friend ReadOnly Property progress_noConnected As Bitmap = BlankImage()
        Friend ReadOnly Property progress_value_fix As Bitmap = BlankImage()
        Friend ReadOnly Property promptdialog_title_bg As Bitmap = BlankImage()
        Friend ReadOnly Property radiobtn_checked As Bitmap = BlankImage()
        Friend ReadOnly Property radiobtn_unchecked As Bitmap = BlankImage()
        Friend ReadOnly Property refresh As Bitmap = BlankImage()
        Friend ReadOnly Property remote_edit As Bitmap = BlankImage()
        Friend ReadOnly Property seperator As Bitmap = BlankImage()
        Friend ReadOnly Property top_empty_intro As Bitmap = BlankImage()
        Friend ReadOnly Property topimg As Bitmap = BlankImage()
        Friend ReadOnly Property topimg_select As Bitmap = BlankImage()
        Friend ReadOnly Property x_normal As Bitmap = BlankImage()

        ''' <summary>
        ''' The two icons are made the same way when the module is first used, one separate
        ''' BlankIcon result for each name.
        ''' </summary>
        Friend ReadOnly Property ICON緩存 As Icon = BlankIcon()
        Friend ReadOnly Property wan_connect As Icon = BlankIcon()

        ''' <summary>
        ''' Each of the four sounds holds its own copy of the same WAV bytes, read once when the
        ''' module is first used.
        ''' </summary>
        Friend ReadOnly Property file_transfer_end As Byte() = SilentSound()
        Friend ReadOnly Property file_transfer_start As Byte() = SilentSound()
        Friend ReadOnly Property inviting As Byte() = SilentSound()
        Friend ReadOnly Property message As Byte() = SilentSound()
    End Module

    ''' <summary>
    ''' These images are built from Resources.BlankImage when ResImages is first used. They are
    ''' separate instances from any image in Resources.
    ''' </summary>
    Friend Module ResImages
        Friend ReadOnly Property files As Bitmap = Resources.BlankImage()
        Friend ReadOnly Property transfer As Bitmap = Resources.BlankImage()
        Friend ReadOnly Property transfer_delete As Bitmap = Resources.BlankImage()
    End Module

    ''' <summary>
    ''' Made when ResourcesText is first used. device_line here is a different Bitmap from
    ''' Resources.device_line, even though the names match, so disposing or changing one does not
    ''' affect the other. quamevik_logo is an Icon made by Resources.BlankIcon.
    ''' </summary>
    Friend Module ResourcesText
        Friend ReadOnly Property device_computer_disconnect As Bitmap = Resources.BlankImage()
        Friend ReadOnly Property device_line As Bitmap = Resources.BlankImage()
        Friend ReadOnly Property device_phone As Bitmap = Resources.BlankImage()
        Friend ReadOnly Property status_45_finish As Bitmap = Resources.BlankImage()
        Friend ReadOnly Property status_45_unfinish As Bitmap = Resources.BlankImage()
        Friend ReadOnly Property status_46_finish As Bitmap = Resources.BlankImage()
        Friend ReadOnly Property status_46_unfinish As Bitmap = Resources.BlankImage()
        Friend ReadOnly Property status_47_finish As Bitmap = Resources.BlankImage()
        Friend ReadOnly Property status_47_unfinish As Bitmap = Resources.BlankImage()
        Friend ReadOnly Property usb_authorize_guide As Bitmap = Resources.BlankImage()
        Friend ReadOnly Property usb_error_guide As Bitmap = Resources.BlankImage()
        Friend ReadOnly Property quamevik_logo As Icon = Resources.BlankIcon()
    End Module

End Namespace
