Imports System.Drawing.Drawing2D
Imports quameVik.Android

Public Class frmEmoji
    ''' <summary>
    ''' Subscribers receive the emoji as a String. The internal panel event below carries an Integer
    ''' instead.
    ''' </summary>
    Public Event EmojiSelected As EventHandler(Of AirEventArgs(Of String))

    Public Sub New()
        InitializeComponent()
        InitCustomComponents()
    End Sub

    Private Sub initEmojiPanels()

    End Sub

    Private Sub SetEmojiGroupLayout(emojiGroup As EmojiGroupType)

    End Sub

    Private Sub emojiPanels_EmojiSelected(c As Object, e As AirEventArgs(Of Integer))

    End Sub

    Private Sub SetEmojiButtonBackColor(group As EmojiGroupType)

    End Sub


    Private Sub btnNature_Click(c As Object, e As EventArgs) Handles btnNature.Click
    End Sub

    Private Sub btnPeople_Click(c As Object, e As EventArgs) Handles btnPeople.Click
    End Sub

    Private Sub btnObjects_Click(c As Object, e As EventArgs) Handles btnObjects.Click
    End Sub

    Private Sub btnTravel_Click(c As Object, e As EventArgs) Handles btnTravel.Click
    End Sub

    Private Sub btnActivity_Click(c As Object, e As EventArgs) Handles btnActivity.Click
    End Sub

    Private Sub btnCelebration_Click(c As Object, e As EventArgs) Handles btnCelebration.Click
    End Sub

    Private Sub btnFood_Click(c As Object, e As EventArgs) Handles btnFood.Click
    End Sub

End Class
