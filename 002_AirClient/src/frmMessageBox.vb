Imports System.Drawing.Drawing2D

Public Class frmMessageBox : Inherits frmPngBase
#Region "属性"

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


        Private Sub OnCloseButtonClick(c As Object, e As EventArgs) Handles btnClose.Click
            ' Dispose skips FormClosing and FormClosed, so nothing can cancel this path.
            ' OnCloseClick uses Close, which raises both events.
            Me.Dispose()
        End Sub

        Private Sub OnMinimizeButtonClick(c As Object, e As EventArgs) Handles btnMini.Click
            ' Minimizes whatever tbMinimizeBox holds.
            Me.WindowState = FormWindowState.Minimized
        End Sub

        Private Sub OnCloseClick(c As Object, e As EventArgs)
            Me.Close()
        End Sub


        Private Sub DisposeForm()
            Me.Dispose()
        End Sub

        Private Sub OnTopMouseDown(c As Object, e As MouseEventArgs) Handles pnlTop.MouseDown
            Me.frm_MouseDown(c, e)
        End Sub

        Private Sub OnMouseClose(c As Object, e As MouseEventArgs)
            Me.Dispose()
        End Sub

        Private Sub OnTopMouseMove(c As Object, e As MouseEventArgs) Handles pnlTop.MouseMove
            Me.frm_MouseMove(c, e)
        End Sub

#End Region

#Region "初始化"
    Public Sub New()
        InitializeComponent()
    End Sub

#End Region


End Class
