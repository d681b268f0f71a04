Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Imaging

Partial Public Class frmNeighborInfo
	Inherits frmAirBase

	Public Event OnBonjourInstallerExited(isInstall As Boolean)
	''' <summary>
	''' The constructor parameter of the same name hides this field; inside New, write
	''' Me.blnIsInFloating to reach it.
	''' </summary>
	Dim blnIsInFloating As Boolean
	''' <summary>
	''' Holds the kind of information the form was built for; New sets it and InfoType exposes it.
	''' </summary>
	Dim mInfoType As NeighborInfoType

	Public Property InfoType As NeighborInfoType
		Get
			Return mInfoType
		End Get
		Set(value As NeighborInfoType)
			' Only stores the value and calls nothing else, so changing the type after
			' construction leaves every control as it was.
			mInfoType = value
		End Set
	End Property

	Public Property MainIcon As Image
		Get
			Return Nothing
		End Get
		Set
		End Set
	End Property

	Dim myMainIcon As Image

       Public Sub New(type As NeighborInfoType, blnIsInFloating As Boolean)
           '此调用是 Windows 窗体设计器所必需的。
           InitializeComponent()
           ' These assignments come after InitializeComponent, so designer-generated code still
           ' sees both fields at their defaults, zero and False.
           mInfoType = type
           Me.blnIsInFloating = blnIsInFloating
       End Sub

	Private Sub ResetInterface(type As NeighborInfoType)
	End Sub

	Private Sub btnClose_Click(sender As Object, e As EventArgs)
	End Sub

	Private Sub OnCloseTimerTick(sender As Object, e As EventArgs)
	End Sub

	Private Sub lblHowToStart_Click(sender As Object, e As EventArgs)
	End Sub

	Private Sub lblLinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
	End Sub

End Class
