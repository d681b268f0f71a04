' Overrides two drawing hooks of DeviceRendererBase. RenderItem returns True for each item without
' painting anything, and DrawBackground draws nothing.
Imports System.Drawing
Imports System.Windows.Forms

Public Class NearbyDeviceRender
	Inherits DeviceRendererBase

	Public Sub New()

	End Sub


	Private imgWifiBack As Image
	Private imgScanning As Image
	Private conectingImg As Image
	Private enableWifiHostTimer As Integer
	Private pointtmp As Point
	Private imageLottery As Image
	Private fontLottery As Font
	Private imgLotteryView As Image

	Public Overrides Function RenderItem(e As DrawListViewItemEventArgs, g As Graphics, itemBounds As Rectangle,
										 rowObject As Object) As Boolean
		Return True
	End Function

	''' <summary>
	''' 绘制背景图
	''' </summary>
	''' <param name="g"></param>
	''' <param name="r"></param>
	''' <remarks></remarks>
	Protected Overrides Sub DrawBackground(g As Graphics, r As Rectangle)
	End Sub

End Class
