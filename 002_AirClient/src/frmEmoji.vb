Imports System.Drawing.Drawing2D
Imports quameVik.Android

''' <summary>
''' Shows one group of emoji at a time as a clickable grid and reports the chosen emoji to
''' subscribers. initEmojiPanels tags each group button with its group, labels it and opens the
''' People group. SetEmojiGroupLayout rebuilds the panel with one label per code point in that
''' group's range. A label click goes through emojiPanels_EmojiSelected, which turns the code point
''' into a string, raises EmojiSelected and hides the form when auto-close is checked. The button
''' tags set at start-up are what the highlighting of the active group compares against.
''' </summary>
Public Class frmEmoji
    ''' <summary>
    ''' Subscribers receive the emoji as a String. The internal panel event below carries an Integer
    ''' instead.
    ''' </summary>
    Public Event EmojiSelected As EventHandler(Of AirEventArgs(Of String))

    ''' <summary>
    ''' First code point and count of each group's emoji.
    ''' </summary>
    Private Shared ReadOnly dicEmojiRanges As New Dictionary(Of EmojiGroupType, Integer()) From {
        {EmojiGroupType.People, {&H1F600, 80}}, {EmojiGroupType.Nature, {&H1F400, 64}},
        {EmojiGroupType.FoodAndDrink, {&H1F345, 59}}, {EmojiGroupType.Celebration, {&H1F380, 20}},
        {EmojiGroupType.Activity, {&H1F3A0, 43}}, {EmojiGroupType.TravelAndPlaces, {&H1F680, 70}},
        {EmojiGroupType.ObjectsSymbols, {&H1F4A0, 93}}}

    Public Sub New()
        InitializeComponent()
        InitCustomComponents()
    End Sub

    Protected Overrides Sub InitControls()
        Me.initEmojiPanels()
    End Sub

    ''' <summary>
    ''' Each group button shows its group's first emoji; the People group opens first.
    ''' </summary>
    Private Sub initEmojiPanels()
        ' The button and group arrays pair up by index, so reordering one without the other gives
        ' a button the wrong group.
        Dim arrButtons As Control() = {btnPeople, btnNature, btnFood, btnCelebration, btnActivity, btnTravel, btnObjects}
        Dim arrGroups As EmojiGroupType() = {EmojiGroupType.People, EmojiGroupType.Nature, EmojiGroupType.FoodAndDrink, EmojiGroupType.Celebration, EmojiGroupType.Activity, EmojiGroupType.TravelAndPlaces, EmojiGroupType.ObjectsSymbols}
        For i As Integer = 0 To arrButtons.Length - 1
            arrButtons(i).Tag = arrGroups(i)
            ' Uses the group's first code point; a code point above U+FFFF becomes a two-char
            ' surrogate pair.
            arrButtons(i).Text = Char.ConvertFromUtf32(dicEmojiRanges(arrGroups(i))(0))
        Next
        ' Runs after every tag is set, because the highlighting step casts each button's Tag to a
        ' group.
        Me.SetEmojiGroupLayout(EmojiGroupType.People)
    End Sub

    ''' <summary>
    ''' Fills the emoji panel with the group's emoji, ten a row; clicking one selects it.
    ''' </summary>
    Private Sub SetEmojiGroupLayout(emojiGroup As EmojiGroupType)
        ' Removes the previous group's labels so groups do not pile up in the panel.
        Me.pnlEmojiGroup.Controls.Clear()
        Dim arrRange As Integer() = dicEmojiRanges(emojiGroup)
        For i As Integer = 0 To arrRange(1) - 1
            ' Ten 30-pixel cells per row, for example i = 23 gives column 3 and row 2, at (90,
            ' 60). The Tag keeps the integer code point.
            Dim lbl As New Label() With {.Text = Char.ConvertFromUtf32(arrRange(0) + i), .Tag = arrRange(0) + i, .Size = New Size(30, 30),
                                         .Location = New Point((i Mod 10) * 30, (i \ 10) * 30), .TextAlign = ContentAlignment.MiddleCenter, .Cursor = Cursors.Hand}
            ' Reads the code point from the clicked label's Tag rather than from the loop
            ' variable.
            AddHandler lbl.Click, Sub(c, e) Me.emojiPanels_EmojiSelected(c, New AirEventArgs(Of Integer)(CInt(DirectCast(c, Control).Tag)))
            Me.pnlEmojiGroup.Controls.Add(lbl)
        Next
        Me.SetEmojiButtonBackColor(emojiGroup)
    End Sub

    Private Sub emojiPanels_EmojiSelected(sender As Object, e As AirEventArgs(Of Integer))
        RaiseEvent EmojiSelected(Me, New AirEventArgs(Of String)(Char.ConvertFromUtf32(e.Value)))
        If Me.cbAutoClose.Checked Then Me.Hide()
    End Sub

    Private Sub SetEmojiButtonBackColor(group As EmojiGroupType)
        ' Checks only these buttons placed directly on the form. Each must carry a group Tag for
        ' the cast to hold.
        For Each btn As tbMiddleCenterIconButton In Me.Controls.OfType(Of tbMiddleCenterIconButton)()
            btn.BackColor = If(CType(btn.Tag, EmojiGroupType) = group, Color.Gainsboro, Color.White)
        Next
    End Sub


    Private Sub btnNature_Click(sender As Object, e As EventArgs) Handles btnNature.Click
        Me.SetEmojiGroupLayout(EmojiGroupType.Nature)
    End Sub

    Private Sub btnPeople_Click(sender As Object, e As EventArgs) Handles btnPeople.Click
        Me.SetEmojiGroupLayout(EmojiGroupType.People)
    End Sub

    Private Sub btnObjects_Click(sender As Object, e As EventArgs) Handles btnObjects.Click
        Me.SetEmojiGroupLayout(EmojiGroupType.ObjectsSymbols)
    End Sub

    Private Sub btnTravel_Click(sender As Object, e As EventArgs) Handles btnTravel.Click
        Me.SetEmojiGroupLayout(EmojiGroupType.TravelAndPlaces)
    End Sub

    Private Sub btnActivity_Click(sender As Object, e As EventArgs) Handles btnActivity.Click
        Me.SetEmojiGroupLayout(EmojiGroupType.Activity)
    End Sub

    Private Sub btnCelebration_Click(sender As Object, e As EventArgs) Handles btnCelebration.Click
        Me.SetEmojiGroupLayout(EmojiGroupType.Celebration)
    End Sub

    Private Sub btnFood_Click(sender As Object, e As EventArgs) Handles btnFood.Click
        Me.SetEmojiGroupLayout(EmojiGroupType.FoodAndDrink)
    End Sub

End Class
