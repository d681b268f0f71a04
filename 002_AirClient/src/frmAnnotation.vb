' Provides a full-form annotation surface over a background image. With no tool checked, the user
' drags out a selection rectangle with eight handles. With a tool checked, a press inside that
' selection starts a rectangle, circle, arrow, text or freehand element. The mouse handlers share
' the selection, its drag anchor and the element in progress, and OnPaint redraws the background,
' then every element in list order, then the selection. The image that is copied or saved is taken
' by GetScreenshotImage from the parent form's screen device context, and the last selection is
' stored in the application settings when the form closes.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports quameVik.Components
Imports ZBobb

Public Class frmAnnotation
  Inherits Form

  ''' <summary>
  ''' Parent form. It supplies the screen image for GetScreenshotImage and the server time used in
  ''' one save file name.
  ''' </summary>
  Private WithEvents VNC As frmVNC
  Private SourceImage As Image
  ''' <summary>
  ''' The image that DrawCanvas paints at the origin. btnDiscard puts SourceImage back into it.
  ''' </summary>
  Private BackgroundImage As Image
  ''' <summary>
  ''' Current selection in client coordinates. Handles and outline are drawn only while its width
  ''' and height are both positive.
  ''' </summary>
  Private NewSelRect As Rectangle
  ''' <summary>
  ''' Anchor of a selection drag. OnMouseMove and OnMouseUp span the new rectangle from its X and Y
  ''' to the cursor.
  ''' </summary>
  Private StickySelRect As Rectangle
  Private NewSelRectStickyControl As Boolean
  Private SelResizeDirection As RemoteSupportMouseType
  ''' <summary>
  ''' Horizontal distance from the press point to the key point of the handle that was hit, or -1
  ''' when no handle was hit.
  ''' </summary>
  Private SelResizeOffsetX As Integer
  ''' <summary>
  ''' Eight handle boxes keyed by the selection point each one marks, rebuilt from NewSelRect by
  ''' MakeSelectionRegions.
  ''' </summary>
  Private RegionsList As Dictionary(Of Point, Rectangle)
  Private FirstPos, OldPos As Point
  ''' <summary>
  ''' Finished and in-progress elements in paint order; the last one is drawn on top and is the one
  ''' Undo removes.
  ''' </summary>
  Private Elements As List(Of IAnnotationElement)
  ''' <summary>
  ''' Freehand path shared with the PathElement that draws it.
  ''' </summary>
  Private PenGraphicsPath As GraphicsPath
  ''' <summary>
  ''' Element being drawn or typed. It is Nothing between shapes.
  ''' </summary>
  Private CurElement As IAnnotationElement
  Private m_DlgText As AlphaBlendTextBox

  Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
  Public Declare Function GetWindowRect Lib "user32" (ByVal hwnd As IntPtr, ByRef lprect As Rectangle) As IntPtr
  Public Declare Function WindowFromPoint Lib "user32" (moustPoint As Point) As IntPtr

  Public Declare Function BitBlt Lib "Gdi32.dll" (
        ByVal hDC As IntPtr, ByVal x As Integer, ByVal y As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer,
    ByVal hSrcDC As IntPtr, ByVal xSrc As Integer, ByVal ySrc As Integer, ByVal dwRop As Integer) As Integer

  ''' <summary>
  ''' Private, so instances come only from code inside this class; the parent is kept for
  ''' screenshots and time stamps.
  ''' </summary>
  Private Sub New(parent As frmVNC)
    InitializeComponent()

    Me.VNC = parent
  End Sub

  Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
    MyBase.OnKeyDown(e)

    ' Escape first cancels text being typed and closes the form only when there is none.
    ' Ctrl+Enter likewise commits text first. A plain Enter does nothing.
    If e.KeyCode = Keys.Escape Then
      If CurElement IsNot Nothing AndAlso TypeOf CurElement Is TextElement Then
        CancelText()
      Else
        Me.Close()
      End If
    ElseIf e.KeyCode = Keys.Return Then
      If e.Control Then
        If CurElement IsNot Nothing AndAlso TypeOf CurElement Is TextElement Then
          CommitText()
        Else
          Me.Close()
        End If
      End If
    End If
  End Sub

  Private Sub CancelText()
    If TypeOf CurElement Is TextElement Then
      CurElement = Nothing
      m_DlgText.Visible = False
      Me.Invalidate()
      ' Focus returns to the form so the next Escape or Ctrl+Enter reaches OnKeyDown instead of
      ' the text box.
      Me.Focus()
    End If
  End Sub

  Private Sub CommitText()
    If TypeOf CurElement Is TextElement Then
      Dim size As SizeF
      Using g As Graphics = Me.CreateGraphics()
        size = g.MeasureString(m_DlgText.Text, m_DlgText.Font)
      End Using
      ' The measured width is padded by 5 percent before converting: a width of 200 gives 210, and
      ' a height of 30.4 gives 30.
      Dim rect As Rectangle = New Rectangle(m_DlgText.Left, m_DlgText.Top, CInt(size.Width + size.Width * 0.05), CInt(size.Height))
      CurElement = Nothing
      m_DlgText.Visible = False
      ' The text box's colour is kept, but TextElement draws with its own fixed font; only the
      ' box's left and top place it.
      Elements.Add(New TextElement(m_DlgText.Text, rect, m_DlgText.ForeColor, 3))
      Me.Focus()
      Me.Invalidate()
    End If
  End Sub

  Private Sub btnDone_Click() Handles btnDone.Click
    Common.CopyImageToClipboard(GetScreenshotImage(Me.VNC))
    Me.Close()
  End Sub

  Private Sub btnSave_Click() Handles btnSave.Click
    Dim dlg As SaveFileDialog = New SaveFileDialog()
    dlg.Filter = "PNG File(*.png)|*.png"
    ' The name carries the log time formatted as year-month-day and hour-minute-second.
    dlg.FileName = $"AirDroid_{Utils.Log.LogTime.ToString("yyyy-MM-dd_HHmmss")}.png"
    If dlg.ShowDialog(Me) = DialogResult.OK Then
      Dim filePath As String = dlg.FileName
      Dim bmp As Image = GetScreenshotImage(Me.VNC)
      ' The bitmap is disposed right after saving. The form closes only when the dialog is
      ' confirmed; cancelling leaves it open.
      bmp.Save(filePath)
      bmp.Dispose()
      Me.Close()
    End If
  End Sub

  Private Sub btnUndo_Click() Handles btnUndo.Click
    If Elements.Count > 0 Then
      ' Removes only the most recently added element; with an empty list nothing changes.
      Elements.RemoveAt(Elements.Count - 1)
    End If
    Me.Invalidate()
  End Sub

  Private Sub btnDiscard_Click() Handles btnDiscard.Click
    ' Only the background is reset; Elements is left untouched, so existing annotations are still
    ' painted over it.
    BackgroundImage = Me.SourceImage
    Me.Invalidate()
  End Sub

#Region "Drawing"

  ''' <summary>
  ''' The key point of each handle is used by OnMouseDown to compute SelResizeOffsetX. Because
  ''' entries are assigned through the indexer, a zero width or height makes keys coincide and
  ''' overwrite one another instead of throwing.
  ''' </summary>
  Private Sub MakeSelectionRegions()
    Dim PosX As Integer = NewSelRect.Left + NewSelRect.Width \ 2
    Dim PosY As Integer = NewSelRect.Top + NewSelRect.Height \ 2

    ' Each handle is an 8x8 box centred on its key point, since 8 \ 2 is 4. With Left=100,
    ' Width=200, Top=50 and Height=100, PosX is 200, PosY is 100 and the left handle is (96, 96,
    ' 8, 8).
    ' The handles of an earlier selection are dropped first.
    RegionsList.Clear()
    RegionsList(New Point(NewSelRect.Left, PosY)) = New Rectangle(NewSelRect.Left - 8 \ 2, PosY - 8 \ 2, 8, 8)
    RegionsList(New Point(NewSelRect.Right, PosY)) = New Rectangle(NewSelRect.Right - 8 \ 2, PosY - 8 \ 2, 8, 8)
    RegionsList(New Point(PosX, NewSelRect.Top)) = New Rectangle(PosX - 8 \ 2, NewSelRect.Top - 8 \ 2, 8, 8)
    RegionsList(New Point(PosX, NewSelRect.Bottom)) = New Rectangle(PosX - 8 \ 2, NewSelRect.Bottom - 8 \ 2, 8, 8)
    RegionsList(New Point(NewSelRect.Left, NewSelRect.Top)) = New Rectangle(NewSelRect.Left - 8 \ 2, NewSelRect.Top - 8 \ 2, 8, 8)
    RegionsList(New Point(NewSelRect.Right, NewSelRect.Top)) = New Rectangle(NewSelRect.Right - 8 \ 2, NewSelRect.Top - 8 \ 2, 8, 8)
    RegionsList(New Point(NewSelRect.Left, NewSelRect.Bottom)) = New Rectangle(NewSelRect.Left - 8 \ 2, NewSelRect.Bottom - 8 \ 2, 8, 8)
    RegionsList(New Point(NewSelRect.Right, NewSelRect.Bottom)) = New Rectangle(NewSelRect.Right - 8 \ 2, NewSelRect.Bottom - 8 \ 2, 8, 8)
  End Sub

  Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
    MyBase.OnPaint(e)

    DrawCanvas(e.Graphics)
  End Sub

  Private Sub DrawCanvas(g As Graphics)
    ' The whole form is cleared to black, so any area the background image does not cover shows
    ' black.
    g.FillRectangle(Brushes.Black, 0, 0, Me.Width, Me.Height)

    ' The image is drawn at its own size from the top-left corner, with no scaling to the form.
    g.DrawImage(Me.BackgroundImage, 0, 0, Me.BackgroundImage.Width, Me.BackgroundImage.Height)

    g.SmoothingMode = SmoothingMode.AntiAlias
    g.CompositingQuality = CompositingQuality.HighQuality
    g.InterpolationMode = InterpolationMode.HighQualityBicubic
    g.PixelOffsetMode = PixelOffsetMode.HighQuality

    For Each element As IAnnotationElement In Elements
      element.Draw(g)
    Next

    If Me.NewSelRect.Width > 0 AndAlso Me.NewSelRect.Height > 0 Then
      ' Handles are rebuilt on every paint so they follow the latest NewSelRect.
      MakeSelectionRegions()

      g.CompositingQuality = CompositingQuality.AssumeLinear
      ' SourceCopy writes the outline and handle pixels directly instead of blending them with
      ' what is underneath.
      g.CompositingMode = CompositingMode.SourceCopy
      g.SmoothingMode = SmoothingMode.HighQuality
      g.InterpolationMode = InterpolationMode.HighQualityBicubic
      g.PixelOffsetMode = PixelOffsetMode.Half

      g.DrawRectangle(Pens.Red, Me.NewSelRect)

      For Each selectionArea As Rectangle In RegionsList.Values
        g.DrawRectangle(Pens.Black, selectionArea)
        ' Shrinking the box by one pixel on each side keeps the black border visible: (96, 96, 8,
        ' 8) is filled as (97, 97, 6, 6).
        g.FillRectangle(Brushes.Red, Rectangle.Inflate(selectionArea, -1, -1))
      Next
    End If
  End Sub

  Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
    MyBase.OnMouseDown(e)
    If e.Button = Windows.Forms.MouseButtons.Left Then
      ' With a tool checked, only presses inside the current selection do anything; presses
      ' elsewhere in the form are ignored.
      If MyBase.ClientRectangle.Contains(e.Location) AndAlso (Me.rdbCircle.Checked OrElse Me.rdbRectangle.Checked OrElse Me.rdbArrow.Checked OrElse Me.rdbText.Checked OrElse Me.rdbPen.Checked) Then
        If Me.NewSelRect.Contains(e.Location) Then
          Me.OldPos = e.Location
          Me.FirstPos = e.Location

          If Me.rdbCircle.Checked Then
            Me.StartElement(e.Location)
          ElseIf Me.rdbRectangle.Checked Then
            Me.StartElement(e.Location)
          ElseIf Me.rdbArrow.Checked Then
            Me.StartElement(e.Location)
          ElseIf Me.rdbText.Checked Then
            Me.StartText(e.Location)
          ElseIf Me.rdbPen.Checked Then
            Me.PenGraphicsPath = New GraphicsPath()
            ' A zero-length first line puts the press point into the path, so the stroke exists
            ' before the mouse moves.
            Me.PenGraphicsPath.AddLine(Me.FirstPos, Me.FirstPos)
            Me.CurElement = New PathElement(Me.PenGraphicsPath, rdbRed.ForeColor(), 10)
            ' The element is added at once, so the stroke is painted while it is being drawn.
            Me.Elements.Add(Me.CurElement)
            Me.Invalidate()
          End If
        End If
      ElseIf MyBase.ClientRectangle.Contains(e.Location) AndAlso (Me.NewSelRect.Contains(e.Location) OrElse Me.RegionsList.Values.Any(Function(r As Rectangle) r.Contains(e.Location))) Then
        Me.StickySelRect = Me.NewSelRect
        Me.NewSelRectStickyControl = False
        Me.SelResizeOffsetX = -1
        For Each kvp As KeyValuePair(Of Point, Rectangle) In Me.RegionsList
          If kvp.Value.Contains(e.Location) Then
            ' A handle whose key is at X = 100, pressed at X = 98, gives an offset of 2.
            Me.SelResizeOffsetX = kvp.Key.X - e.X
            Exit For
          End If
        Next
      Else
        ' A press anywhere else starts a new selection at the press point. Capturing the mouse
        ' keeps move and release events coming if the cursor leaves the form.
        Me.NewSelRectStickyControl = True
        Me.StickySelRect = New Rectangle(0, 0, 0, 0)
        Me.StickySelRect.X = e.X
        Me.StickySelRect.Y = e.Y
        Me.Capture = True
        ' The selection becomes zero-sized, so DrawCanvas shows no outline until the drag gives it
        ' a size.
        Me.NewSelRect = Me.StickySelRect
      End If
    End If
  End Sub

  Protected Overrides Sub OnMouseMove(ByVal e As System.Windows.Forms.MouseEventArgs)
    MyBase.OnMouseMove(e)
    If e.Button = Windows.Forms.MouseButtons.Left AndAlso Not Me.rdbCircle.Checked AndAlso Not Me.rdbRectangle.Checked AndAlso Not Me.rdbPen.Checked AndAlso Not Me.rdbArrow.Checked AndAlso Not Me.rdbText.Checked Then
      ' The rectangle is normalised so dragging up or left still works. An anchor of (300, 200)
      ' with the cursor at (250, 260) gives (250, 200, 50, 60). The anchor is the press point for
      ' a new selection, or the existing selection's top-left corner when the press was on the
      ' selection or a handle.
      Dim r As Rectangle = New Rectangle(Math.Min(Me.StickySelRect.X, e.X), Math.Min(Me.StickySelRect.Y, e.Y), Math.Abs(e.X - Me.StickySelRect.X), Math.Abs(e.Y - Me.StickySelRect.Y))
      ' A rectangle reaching outside the form is rejected, and the previous selection stays.
      If r.X >= 0 AndAlso r.Y >= 0 AndAlso r.Right <= Me.Width AndAlso r.Bottom <= Me.Height Then
        Me.NewSelRect = r
        Me.Invalidate()
      End If
    ElseIf e.Button = Windows.Forms.MouseButtons.Left AndAlso Me.CurElement IsNot Nothing AndAlso Not TypeOf Me.CurElement Is TextElement Then
      Me.MoveElement(e.Location)
    End If
  End Sub

  Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
    MyBase.OnMouseUp(e)
    ' A text in progress stays open for typing until Ctrl+Enter, Escape or the next press; a press
    ' with a drawing tool that started no shape leaves the selection as it is.
    If TypeOf CurElement Is TextElement OrElse (CurElement Is Nothing AndAlso Me.IsDrawing) Then Return
    If e.Button = Windows.Forms.MouseButtons.Left Then
      If CurElement IsNot Nothing Then
        If rdbText.Checked Then
          RemoveHandler m_DlgText.MouseDown, AddressOf DlgText_MouseDown
          CommitText()
          Me.Elements.RemoveAt(Me.Elements.Count - 1)
        End If
        ' Clearing CurElement ends the shape; it remains in Elements as drawn.
        Me.CurElement = Nothing
        Me.Invalidate()
      Else
        Dim r As Rectangle = New Rectangle(Math.Min(Me.StickySelRect.X, e.X), Math.Min(Me.StickySelRect.Y, e.Y), Math.Abs(e.X - Me.StickySelRect.X), Math.Abs(e.Y - Me.StickySelRect.Y))
        If r.X >= 0 AndAlso r.Y >= 0 AndAlso r.Right <= Me.Width AndAlso r.Bottom <= Me.Height Then
          ' A release with zero width or height leaves NewSelRect as it was. After a plain click
          ' that is the zero-size rectangle set in OnMouseDown, so no selection is shown.
          If r.Width = 0 OrElse r.Height = 0 Then
          Else
            Me.NewSelRect = r
          End If
        End If
        ' The drag state is cleared and capture is released so later moves no longer resize the
        ' selection.
        Me.StickySelRect = Rectangle.Empty
        Me.NewSelRectStickyControl = False
        MakeSelectionRegions()
        Me.Invalidate()
        Me.Capture = False
      End If
    End If
  End Sub

  Private Sub SaveScreenshot_Click(ByVal sender As Object, ByVal e As EventArgs)
    If Me.rdbText.Checked Then
      If Me.CurElement IsNot Nothing Then
        Me.CurElement = Nothing
        ' Text that is Nothing is normalised to an empty string.
        Me.m_DlgText.Text = If(Me.m_DlgText.Text Is Nothing, "", Me.m_DlgText.Text)
      End If
    End If

    Dim dlg As New SaveFileDialog()
    dlg.Filter = "PNG(*.PNG)|*.png"
    dlg.FileName = quameVik.Utils.GetCurrentTimeInLocalTimeZone(VNC.NowServerTime).ToResponseFormat("") + ".png"
    If dlg.ShowDialog(Me) = DialogResult.OK Then
      Dim filename As String = dlg.FileName
      Dim bmp As Bitmap = CType(GetScreenshotImage(Me.VNC), Bitmap)
      bmp.Save(filename)
      bmp.Dispose()
    End If
    ' Unlike btnSave, this closes the form whether or not the dialog was confirmed.
    Me.Close()
  End Sub

  Protected Overrides Sub OnClosing(ByVal e As CancelEventArgs)
    MyBase.OnClosing(e)
    ' Runs after the Closing event has been raised, so the selection is stored even if a handler
    ' sets e.Cancel.
    Common.AppSettings.ScreenshotRectangle() = Me.NewSelRect
  End Sub

  Private ReadOnly Property CustomizeColor As Color
    Get
      ' The custom colour is held as the ForeColor of its radio button.
      Return Me.rdbCustomize.ForeColor
    End Get
  End Property

  Private Sub ChangeTextColor(ByVal sender As Object, ByVal e As EventArgs)
  End Sub

  Private Sub ChangeDefaultColor(ByVal sender As Object, ByVal e As EventArgs)
  End Sub

  Public Shared Function GetScreenshotImage(parent As frmVNC) As Image
    ' The bitmap uses the parent form's outer Width and Height, and the caller owns it and must
    ' dispose it.
    Dim canvas As Bitmap = New Bitmap(parent.Width, parent.Height)
    Using g As Graphics = Graphics.FromImage(canvas)
      BitBlt(g.GetHdc(), 0, 0, parent.Width, parent.Height, parent.GetScreenImageDC(), 0, 0, CopyPixelOperation.SourceCopy)
      ' The device context must be released before the Graphics is disposed, since the Graphics
      ' cannot be used while its HDC is held.
      g.ReleaseHdc()
    End Using
    Return canvas
  End Function

#End Region

  Private Sub rdbArrow_Click(ByVal sender As Object, ByVal e As EventArgs)
    ' Picking another tool first commits any text still being typed; CommitText does nothing when
    ' no text element is open.
    CommitText()
  End Sub

  Private Sub rdbCircle_Click(ByVal sender As Object, ByVal e As EventArgs)
    CommitText()
  End Sub

  Private Sub rdbText_Click(ByVal sender As Object, ByVal e As EventArgs)
    CommitText()
  End Sub

  Private Sub DlgText_MouseDown(ByVal sender As Object, e As MouseEventArgs)
  End Sub

End Class
