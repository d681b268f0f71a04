Partial Class frmAnnotation

  ''' <summary>
  ''' Opens the annotation over the remote-control window's screen, with the last selection.
  ''' </summary>
  Public Shared Function ShowAnnotation(parent As frmVNC) As frmAnnotation
    Dim frm As New frmAnnotation(parent)
    frm.SourceImage = parent.ScreenImage
    frm.BackgroundImage = frm.SourceImage
    frm.Elements = New List(Of IAnnotationElement)
    frm.RegionsList = New Dictionary(Of Point, Rectangle)
    frm.NewSelRect = Common.AppSettings.ScreenshotRectangle
    frm.m_DlgText = New ZBobb.AlphaBlendTextBox() With {.Visible = False, .Width = 200, .ForeColor = frm.rdbRed.ForeColor}
    frm.Controls.Add(frm.m_DlgText)
    frm.Bounds = parent.RectangleToScreen(parent.ClientRectangle)
    frm.Show(parent)
    Return frm
  End Function

  Private ReadOnly Property IsDrawing As Boolean
    Get
      Return rdbPen.Checked OrElse rdbRectangle.Checked OrElse rdbCircle.Checked OrElse rdbArrow.Checked OrElse rdbText.Checked
    End Get
  End Property

  ''' <summary>
  ''' The shape from the press to pt in the chosen tool; the pen adds pt to its path.
  ''' </summary>
  Private Function MakeElement(pt As Point) As IAnnotationElement
    Dim r As New Rectangle(Math.Min(FirstPos.X, pt.X), Math.Min(FirstPos.Y, pt.Y), Math.Abs(pt.X - FirstPos.X), Math.Abs(pt.Y - FirstPos.Y))
    If rdbRectangle.Checked Then Return New RectangleElement(r, rdbRed.ForeColor, 3)
    If rdbCircle.Checked Then Return New CircleElement(r, rdbRed.ForeColor, 3)
    If rdbArrow.Checked Then Return New ArrowElement(New Rectangle(FirstPos.X, FirstPos.Y, pt.X - FirstPos.X, pt.Y - FirstPos.Y), rdbRed.ForeColor, 3)
    PenGraphicsPath.AddLine(OldPos, pt)
    Return CurElement
  End Function

  Private Sub StartElement(pt As Point)
    CurElement = MakeElement(pt)
    Elements.Add(CurElement)
    Me.Invalidate()
  End Sub

  Private Sub MoveElement(pt As Point)
    CurElement = MakeElement(pt)
    Elements(Elements.Count - 1) = CurElement
    OldPos = pt
    Me.Invalidate()
  End Sub

  ''' <summary>
  ''' Commits the text in progress, then opens the text box at pt for a new one.
  ''' </summary>
  Private Sub StartText(pt As Point)
    CommitText()
    CurElement = New TextElement("", New Rectangle(pt, Size.Empty), m_DlgText.ForeColor, 3)
    m_DlgText.Text = ""
    m_DlgText.Location = pt
    m_DlgText.Visible = True
    m_DlgText.Focus()
  End Sub

End Class
