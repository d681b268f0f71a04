Imports System.Drawing.Drawing2D

''' <summary>
''' A message box form built on frmPngBase. The close button disposes the form outright, and the
''' minimize button minimizes it. Mouse-down and mouse-move on the top panel are passed to the
''' inherited frm_MouseDown and frm_MouseMove handlers.
''' </summary>
Public Class frmMessageBox : Inherits frmPngBase
#Region "属性"

        ''' <summary>
        ''' Defaults to True; tbMinimizeBox only stores and returns this value.
        ''' </summary>
        Private mMinimizeBox As Boolean = True
        Public Property tbMinimizeBox() As Boolean
            Get
                Return mMinimizeBox
            End Get
            Set(ByVal value As Boolean)
                mMinimizeBox = value
            End Set
        End Property

#End Region


#Region "事件"


        Private Sub OnCloseButtonClick(sender As Object, e As EventArgs) Handles btnClose.Click
            ' Dispose skips FormClosing and FormClosed, so nothing can cancel this path.
            ' OnCloseClick uses Close, which raises both events.
            Me.Dispose()
        End Sub

        Private Sub OnMinimizeButtonClick(sender As Object, e As EventArgs) Handles btnMini.Click
            ' Minimizes whatever tbMinimizeBox holds.
            Me.WindowState = FormWindowState.Minimized
        End Sub

        Private Sub OnCloseClick(sender As Object, e As EventArgs)
            Me.Close()
        End Sub


        Private Sub DisposeForm()
            Me.Dispose()
        End Sub

        ''' <summary>
        ''' The panel's sender and arguments go through unchanged, so the base handler sees pnlTop
        ''' as the source.
        ''' </summary>
        Private Sub OnTopMouseDown(sender As Object, e As MouseEventArgs) Handles pnlTop.MouseDown
            Me.frm_MouseDown(sender, e)
        End Sub

        ''' <summary>
        ''' Has the same effect as the close button, but takes a MouseEventArgs signature.
        ''' </summary>
        Private Sub OnMouseClose(sender As Object, e As MouseEventArgs)
            Me.Dispose()
        End Sub

        Private Sub OnTopMouseMove(sender As Object, e As MouseEventArgs) Handles pnlTop.MouseMove
            Me.frm_MouseMove(sender, e)
        End Sub

#End Region

#Region "初始化"
    ''' <summary>
    ''' The Handles clauses attach only when InitializeComponent assigns btnClose, btnMini and
    ''' pnlTop.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

#End Region


End Class
