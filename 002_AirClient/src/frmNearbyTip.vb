' A small tip form whose close button shows a 16-pixel glyph and closes it.
Imports System.Windows.Forms

Public Class frmNearbyTip
	Inherits quameVik.Components.tbBaseGuiForm

	Protected Overrides Sub InitControls()
		MyBase.InitControls()


		' A click on the label text raises the form's own Click event, so handlers of the form's
		' Click also react to it.
		AddHandler Me.lblTip.Click, Sub(sender As Object, args As EventArgs) OnClick(args)

		AddHandler btnclose.Click, AddressOf btnClose_Click
		btnclose.Image = frmPngBase.DrawGlyph("close", 16)
	End Sub

	Private Sub btnClose_Click(sender As Object, e As EventArgs)
		Me.Close()
	End Sub
End Class
