''' <summary>
''' Declares contracts that forms and controls implement, so other code can reach them without
''' knowing their concrete class. They cover a read-only list of file arguments, a mirror host's
''' close request, button text, parent location and record/VoIP time labels, and a tip popup's text,
''' placement, size, visibility, click event and message state. They also cover an element that
''' paints itself onto a supplied Graphics, and the application object with its language, alerts,
''' utilities, navigation and device events.
''' </summary>
Public Interface IAddPushDeletePathFrm
    ReadOnly Property Paths As List(Of quameVik.Android.AirFileArgs)
End Interface

Public Interface IAirMirrorHost
    Sub OnCloseMe()
    Sub RefreshButtonText(strText As String)
    Event OnParentLocationChanged As EventHandler
    Property ParentLocation As Point
    Property RecordTime As String
    Property RecordTimeVisible As Boolean
    Property VoIPTime As String
    Property VoIPTimeVisible As Boolean
End Interface

Public Interface IAirMirrorTip
    Property TipLocation As Point
    Property TipDock As DockStyle
    Sub SetText(strText As String)
    ReadOnly Property IsTipDisposed As Boolean
    ReadOnly Property TipText As String
    Sub CloseTip()
    Sub BringTipToFront()
    Property TipSize As Size
    Property TipWidth As Integer
    Property TipHeight As Integer
    Property TipCursor As Cursor
    Property TipVisible As Boolean
    Event OnTipClicked As EventHandler
    Property MsgState As PromptMessageState
    Sub RefreshTip()
End Interface

Public Interface IAnnotationElement
    Sub Draw(g As Graphics)
End Interface

''' <summary>
''' Because IApplication inherits IServiceContainer, every implementer must also add, remove and
''' look up services by Type, on top of the members declared here.
''' </summary>
Public Interface IApplication
    Inherits System.ComponentModel.Design.IServiceContainer

    ReadOnly Property Language As quameVik.CoreFoundation.LanguageInterface
    Event OnMiniToNormal As EventHandler(Of EventArgs)
    Event OnCloseMainForm As EventHandler(Of EventArgs)
    Function GetClickedItem() As quameVik.Components.tbRadioButton
    Function GetClickedItemName() As String
    Sub GotoSettings()
    Sub ExitApp()
    Event DeviceChanged As EventHandler(Of quameVik.Android.AirEventArgs)
    Event OnDeviceDisconnected As EventHandler(Of quameVik.Android.AirEventArgs)
    Event AIRDeviceOnlineStatusChanged As EventHandler(Of quameVik.Android.AirDeviceOnlineStatusArgs)
    ReadOnly Property Alert As App.AppAlert
    ReadOnly Property Utilities As App.AppUtilities
End Interface
