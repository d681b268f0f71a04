' Loads a fixed set of images from the project resources once, in the shared constructor, and
' exposes them through public shared fields so every caller reads the same Image objects. Nothing
' is loaded until the class is first used. One field, ImgNotExpand, is not a resource of its own
' but a rotated copy of ImgExpand.
Imports System.Drawing

Public Class DataGridViewDefaultResources
	Public Shared DeleteImage As Image
	Public Shared SelectDeleteImage As Image
	Public Shared OpenFileImage As Image
	Public Shared SelectOpenFileImage As Image
	Public Shared SelectIconTop As Image
	Public Shared IconTop As Image
	Public Shared NoConnectedIcon As Image
	Public Shared WanDataIcon As Image
	Public Shared PCIconRemark As Image
	Public Shared PhoneIconRemart As Image
	Public Shared ProgressImage As Image
	Public Shared ProgressImageNoConnected As Image
	Public Shared ProcessRowDeleteImage As Image
	Public Shared ProcessRowSelectDeleteImage As Image
	Public Shared ProcessRowProgressBackground As Image
	Public Shared ProcessRowProgressValue As Image
	Public Shared InfoImg As Image
	Public Shared ImgBackup As Image
	Public Shared ImgExpand As Image
	Public Shared ImgNotExpand As Image
	Public Shared ImgBattery As Image
	Public Shared ImgCharging As Image
	Public Shared AddDevice As Image
	Shared Sub New()
		DeleteImage = My.Resources.deletepic
		SelectDeleteImage = My.Resources.deletepic_select
		OpenFileImage = My.Resources.openimg
		SelectOpenFileImage = My.Resources.openimg_select
		SelectIconTop = My.Resources.topimg_select
		IconTop = My.Resources.topimg
		NoConnectedIcon = My.Resources.notconnect
		' The wan_connect resource is converted with ToBitmap so that it fits a field typed as
		' Image.
		WanDataIcon = My.Resources.wan_connect.ToBitmap()
		PCIconRemark = My.Resources.PC_icon_remark
		PhoneIconRemart = My.Resources.phone_icon_remark
		ProgressImage = My.Resources.progress
		ProgressImageNoConnected = My.Resources.progress_noConnected
		ProcessRowDeleteImage = My.Resources.delete_device
		ProcessRowSelectDeleteImage = My.Resources.delete_device_select
		ProcessRowProgressBackground = My.Resources.progress_background_fix
		ProcessRowProgressValue = My.Resources.progress_value_fix
		InfoImg = My.Resources.device_list
		ImgBackup = My.Resources.backup
		ImgExpand = My.Resources.expand_normal
		' Cloning gives ImgNotExpand its own bitmap, so the in-place rotation below turns only the
		' copy and leaves ImgExpand upright.
		ImgNotExpand = CType(ImgExpand.Clone(), Image)
		ImgBattery = My.Resources.battery
		ImgCharging = My.Resources.power_charging_pic
		AddDevice = My.Resources.AddDevice
		' RotateFlip changes the image in place, so it has to run after the clone.
		ImgNotExpand.RotateFlip(RotateFlipType.Rotate270FlipNone)
	End Sub
End Class
