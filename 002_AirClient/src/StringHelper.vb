' Shared string utilities: middle-ellipsis shortening, removing or unifying line breaks, and regex
' handling of double-quoted segments. GetNoLinksString deletes every quoted segment.
' LinkLabelAddLinks goes through SetLinks, which turns only the first quoted segment into a
' LinkLabel link and drops its quotes.
Imports System.Text.RegularExpressions

''' <summary>
''' 字符串辅助方法
''' </summary>
''' <remarks></remarks>
Public Class StringHelper
#Region "获取中间省略字符串"
    ''' <summary>
    ''' 获取中间省略字符串
    ''' </summary>
    ''' <param name="strText">源字符串</param>
    ''' <param name="inMaxLenght">最大长度</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetEllipsisString(strText As String, inMaxLenght As Integer) As String
        ' In Visual Basic, Nothing = String.Empty is True, so a Nothing input also returns an
        ' empty string.
        If (strText = String.Empty) Then
            Return String.Empty
        End If

        Dim intLenght As Integer = strText.Length
        If (intLenght <= inMaxLenght) Then
            Return strText
        End If

        ' Four characters are reserved although "..." takes three, so the result is one shorter
        ' than the limit. For example, "abcdefghijkl" with limit 10 gives 3 and 3, producing
        ' "abc...jkl".
        Dim intFirst As Integer = (inMaxLenght - 4) \ 2
        Dim intLast As Integer = (inMaxLenght - 4) - intFirst

        Return strText.Substring(0, intFirst) + "..." + strText.Substring(intLenght - intLast)
    End Function
#End Region

#Region "清理换行符"
    ''' <summary>
    ''' 清理换行符
    ''' </summary>
    ''' <param name="strOld">原字符串</param>
    ''' <returns></returns>
    Public Shared Function ClearvbCrLf(strOld As String) As String
        Return strOld.Replace(vbCrLf, String.Empty).Replace(vbCr, String.Empty).Replace(vbLf, String.Empty)
    End Function
#End Region

#Region "统一换行符"
    ''' <summary>
    ''' 统一换行符
    ''' </summary>
    ''' <param name="strOld">原字符串</param>
    ''' <returns></returns>
    Public Shared Function StandardvbCrLf(strOld As String) As String
        ' CRLF must become CR before lone LF is replaced; otherwise each CRLF would turn into two
        ' CRs.
        Return strOld.Replace(vbCrLf, vbCr).Replace(vbLf, vbCr)
    End Function
#End Region

#Region "获取不带连接字符串"
    ''' <summary>
    ''' 获取不带连接字符串
    ''' </summary>
    ''' <param name="strLink">源字符串</param>
    ''' <returns></returns>
    Public Shared Function GetNoLinksString(strLink As String) As String
        ' Removes each quoted segment together with its quotes. The lazy match handles segments
        ' separately, so 'see "a" and "b"' loses both.
        Return Regex.Replace(strLink, """(.+?)""", String.Empty)
    End Function
#End Region

#Region "获取中间的字符串"
    ''' <summary>
    ''' 截取指定字符串中间的部分，返回截取后的字符串
    ''' </summary>
    ''' <param name="strString">源字符串</param>
    ''' <param name="strStart">开始标记字符串</param>
    ''' <param name="strEnd">结束标记字符串</param>
    ''' <returns></returns>
    Public Shared Function GetMiddleString(strString As String, strStart As String, strEnd As String)
        Dim regStr As String
        ' The markers are inserted unescaped, so regex metacharacters in them act as pattern
        ' syntax. The lookarounds keep the markers out of Value, and an empty string is returned
        ' when nothing matches.
        regStr = "(?<=(" & strStart & "))(.+?)(?=(" & strEnd & "))"
        Return Regex.Match(strString, regStr).Value
    End Function
#End Region

#Region "LinkLabel设置超链接"
    ''' <summary>
    ''' LinkLabel设置超链接
    ''' </summary>
    ''' <param name="llLinkLabel"></param>
    ''' <param name="strLink"></param>
    Public Shared Sub LinkLabelAddLinks(llLinkLabel As LinkLabel, strLink As String)
        SetLinks(llLinkLabel, strLink, True)
    End Sub
#End Region

#Region "设置超链接"
    ''' <summary>
    ''' 设置超链接
    ''' </summary>
    ''' <param name="linkLabel"></param>
    ''' <param name="strLink"></param>
    ''' <param name="setLinkData"></param>
    Private Shared Sub SetLinks(linkLabel As LinkLabel, strLink As String, setLinkData As Boolean)
        ' Clearing first stops repeated calls from piling up link ranges that point into earlier
        ' text.
        linkLabel.Links.Clear()

        Dim matchLink As Match = Regex.Match(strLink, """(.+?)""")
        If Not matchLink.Success Then
            linkLabel.Text = strLink
            Return
        End If

        Dim groupLink As Group = matchLink.Groups(1)
        ' Only the first quoted segment is unwrapped, so the link starts at the match index in the
        ' new text. For example, 'Click "here" now' becomes 'Click here now' with a link at 6,
        ' length 4.
        linkLabel.Text = strLink.Remove(matchLink.Index, matchLink.Length).Insert(matchLink.Index, groupLink.Value)
        linkLabel.Links.Add(matchLink.Index, groupLink.Length, If(setLinkData, groupLink.Value, Nothing))
    End Sub
#End Region
End Class
