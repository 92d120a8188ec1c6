''' <summary>
''' The grid of 0/1 cells, indexed (x, y) from the top-left.
''' </summary>
Public Class PatternData

    '
    ' メンバ
    '

    Dim m_Width As Integer
    Dim m_Height As Integer
    Dim m_Pattern(,) As Integer

    Public Sub New(ByVal width As Integer, ByVal height As Integer)
        m_Width = width
        m_Height = height
        m_Pattern = New Integer(width - 1, height - 1) {}
    End Sub

    Public Function getWidth() As Integer
        Return m_Width
    End Function

    Public Function getHeight() As Integer
        Return m_Height
    End Function

    Public Function getPattern(ByVal x As Integer, ByVal y As Integer) As Integer
        Return m_Pattern(x, y)
    End Function

    Public Sub setPattern(ByVal value As Integer, ByVal x As Integer, ByVal y As Integer)
        m_Pattern(x, y) = value
    End Sub

    '
    ' 他のパターンの内容を複写
    '
    Public Sub duplicatePattern(ByVal source As PatternData)
        Array.Copy(source.m_Pattern, m_Pattern, m_Pattern.Length)
    End Sub

    '
    ' 矩形範囲(x1..x2, y1..y2)を1セル移動　flag=True で押し出された列（行）を反対側へ回す
    '
    Public Sub scrollUp(ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer, ByVal flag As Boolean)
        scroll(x1, y1, x2, y2, 0, 1, flag)
    End Sub

    Public Sub scrollDown(ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer, ByVal flag As Boolean)
        scroll(x1, y1, x2, y2, 0, -1, flag)
    End Sub

    Public Sub scrollLeft(ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer, ByVal flag As Boolean)
        scroll(x1, y1, x2, y2, 1, 0, flag)
    End Sub

    Public Sub scrollRight(ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer, ByVal flag As Boolean)
        scroll(x1, y1, x2, y2, -1, 0, flag)
    End Sub

    ''' <summary>
    ''' Each cell of the rectangle takes the value of the cell (dx, dy) away from it. A source past
    ''' the rectangle's edge is the opposite edge when flag is True, and 0 when it is False.
    ''' </summary>
    Private Sub scroll(ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer, _
                       ByVal dx As Integer, ByVal dy As Integer, ByVal flag As Boolean)
        Dim buf(,) As Integer = m_Pattern.Clone()
        Dim loopX, loopY As Integer
        Dim srcX, srcY As Integer

        For loopX = x1 To x2
            For loopY = y1 To y2
                srcX = loopX + dx
                srcY = loopY + dy

                If (srcX < x1 Or srcX > x2 Or srcY < y1 Or srcY > y2) And flag = False Then
                    m_Pattern(loopX, loopY) = 0
                Else
                    If srcX < x1 Then srcX = x2
                    If srcX > x2 Then srcX = x1
                    If srcY < y1 Then srcY = y2
                    If srcY > y2 Then srcY = y1
                    m_Pattern(loopX, loopY) = buf(srcX, srcY)
                End If
            Next
        Next
    End Sub

End Class
