''' <summary>
''' Draws a PatternData into a Graphics, one cell per cellWidth × cellHeight pixels, lit red and
''' unlit black, and holds the selection frame with the cells it carries.
''' </summary>
Public Class Canvus

    '
    ' メンバ
    '

    Dim m_Graphics As Graphics
    ''' <summary>
    ''' The grid is held by reference and shared with the caller: putADot, clear, delete and paste
    ''' write into it, and paint reads it back, so every holder of the same PatternData sees these
    ''' edits.
    ''' </summary>
    Dim m_PatternData As PatternData
    ''' <summary>
    ''' The pixel size of one cell, gap included. drawCell fills width−1 by height−1, so with 14 a
    ''' cell covers pixels 0 to 12 and pixel 13 shows the DimGray background as a grid line.
    ''' </summary>
    Dim m_CellWidth As Integer
    Dim m_CellHeight As Integer

    ' 選択枠の状態（0:なし 1:作成中 2:確定 3:掴んでいる）
    Dim m_SelectionState As Integer = 0
    ' 選択枠（セル単位）と作成開始点
    Dim m_Frame As Rectangle
    ''' <summary>
    ''' The fixed corner of the frame being drawn. setEndPoint always spans from here to the clamped
    ''' pointer cell, so a drag may go in any direction.
    ''' </summary>
    Dim m_StartPoint As Point
    ' 枠が運んでいるセル（なければ Nothing）
    Dim m_Carried(,) As Integer
    ' コピーしたセル
    Dim m_Clipbord(,) As Integer
    ' 掴んだときのポインタのセルと枠の位置
    Dim m_GrabCell As Point
    ''' <summary>
    ''' Together with m_GrabCell, this records the state at the grab, so moveSelectionFrame shifts
    ''' the frame by the pointer's movement in cells and not to the pointer's absolute cell.
    ''' </summary>
    Dim m_GrabFrame As Point

    Public Sub New(ByVal gr As Graphics, ByVal patternData As PatternData, _
                   ByVal cellWidth As Integer, ByVal cellHeight As Integer)
        m_Graphics = gr
        m_PatternData = patternData
        m_CellWidth = cellWidth
        m_CellHeight = cellHeight
    End Sub

    '
    ' 全体の再描画（セル，選択枠と枠が運んでいるセル）
    '
    Public Sub paint()
        Dim loopX, loopY As Integer

        ' 背景色がセルの間の線になる
        m_Graphics.Clear(Color.DimGray)

        ' Grid cells are drawn first, so the carried cells and the yellow outline end up on top of
        ' them.
        For loopX = 0 To m_PatternData.getWidth() - 1
            For loopY = 0 To m_PatternData.getHeight() - 1
                drawCell(m_PatternData.getPattern(loopX, loopY), loopX, loopY)
            Next
        Next

        If (m_SelectionState = 0) Then
            Exit Sub
        End If

        ' Carried cells are drawn at the frame's position without touching m_PatternData. They
        ' reach the grid only through paste.
        If (m_Carried IsNot Nothing) Then
            For loopX = 0 To m_Frame.Width - 1
                For loopY = 0 To m_Frame.Height - 1
                    drawCell(m_Carried(loopX, loopY), m_Frame.X + loopX, m_Frame.Y + loopY)
                Next
            Next
        End If

        ' The −1 keeps the outline on the frame's own cells. A 2×2 frame at (1, 1) with 14-pixel
        ' cells is drawn from (14, 14) with width and height 27.
        m_Graphics.DrawRectangle(Pens.Yellow, m_Frame.X * m_CellWidth, m_Frame.Y * m_CellHeight, _
                                 m_Frame.Width * m_CellWidth - 1, m_Frame.Height * m_CellHeight - 1)
    End Sub

    '
    ' 1ドット描画（範囲外は無視）
    '
    Public Sub putADot(ByVal value As Integer, ByVal x As Integer, ByVal y As Integer)
        ' Dots outside the grid are dropped here. This lets paste and delete run over a frame that
        ' has been moved partly off the grid.
        If (isInGrid(x, y) = False) Then
            Exit Sub
        End If

        m_PatternData.setPattern(value, x, y)
        drawCell(value, x, y)
    End Sub

    '
    ' 全セルを 0 にする
    '
    Public Sub clear()
        Dim loopX, loopY As Integer

        For loopX = 0 To m_PatternData.getWidth() - 1
            For loopY = 0 To m_PatternData.getHeight() - 1
                m_PatternData.setPattern(0, loopX, loopY)
            Next
        Next
    End Sub

    Public Function getSelectionState() As Integer
        Return m_SelectionState
    End Function

    '
    ' 選択枠の作成開始（セル座標）
    '
    Public Sub setStartPoint(ByVal x As Integer, ByVal y As Integer)
        ' Clamped so that a drag starting past the grid's edge still begins on a real cell. A new
        ' frame drops any cells the previous one carried.
        m_StartPoint = clampToGrid(x, y)
        m_Frame = New Rectangle(m_StartPoint, New Size(1, 1))
        m_Carried = Nothing
        m_SelectionState = 1
    End Sub

    '
    ' 選択枠の対角の移動（セル座標）
    '
    Public Sub setEndPoint(ByVal x As Integer, ByVal y As Integer)
        Dim p As Point = clampToGrid(x, y)

        ' The +1 makes the frame include both corner cells in either drag direction. Start (5, 2)
        ' and pointer (3, 4) give X=3, Y=2, Width=3, Height=3.
        m_Frame = Rectangle.FromLTRB(Math.Min(m_StartPoint.X, p.X), Math.Min(m_StartPoint.Y, p.Y), _
                                     Math.Max(m_StartPoint.X, p.X) + 1, Math.Max(m_StartPoint.Y, p.Y) + 1)
    End Sub

    Public Sub fixSelectionFrame()
        m_SelectionState = 2
    End Sub

    '
    ' ポインタ（ピクセル座標）が選択枠内にあるか
    '
    Public Function isCursorInSelectionFrame(ByVal x As Integer, ByVal y As Integer) As Boolean
        ' Int floors the quotient to a cell, so pixel 20 with 14-pixel cells is cell 1. Contains
        ' excludes the right and bottom edges, which matches the +1 in setEndPoint.
        Return m_Frame.Contains(Int(x / m_CellWidth), Int(y / m_CellHeight))
    End Function

    '
    ' 選択枠を掴む（ピクセル座標）　枠内のセルを持ち上げる
    '
    Public Sub holdSelectionFrame(ByVal x As Integer, ByVal y As Integer)
        m_GrabCell = New Point(Int(x / m_CellWidth), Int(y / m_CellHeight))
        m_GrabFrame = m_Frame.Location

        ' 貼り付け待ちの枠はすでにセルを運んでいる
        If (m_Carried Is Nothing) Then
            ' The cells are read before delete zeroes them in the grid. In the other order the
            ' frame would carry only zeros.
            m_Carried = cellsInFrame()
            delete()
        End If

        m_SelectionState = 3
    End Sub

    '
    ' 掴んだ選択枠の移動（ピクセル座標）
    '
    Public Sub moveSelectionFrame(ByVal x As Integer, ByVal y As Integer)
        ' The location may go negative or past the grid. paint draws the carried cells there
        ' anyway, and paste later drops those that fall outside.
        m_Frame.Location = New Point(m_GrabFrame.X + Int(x / m_CellWidth) - m_GrabCell.X, _
                                     m_GrabFrame.Y + Int(y / m_CellHeight) - m_GrabCell.Y)
    End Sub

    '
    ' 運んでいるセルを枠の位置に書き込む（範囲外は捨てる）
    '
    Public Sub paste()
        Dim loopX, loopY As Integer

        If (m_Carried Is Nothing) Then
            Exit Sub
        End If

        For loopX = 0 To m_Frame.Width - 1
            For loopY = 0 To m_Frame.Height - 1
                ' Writing through putADot draws each cell at once and discards cells outside the
                ' grid.
                putADot(m_Carried(loopX, loopY), m_Frame.X + loopX, m_Frame.Y + loopY)
            Next
        Next

        ' Only the carried cells are dropped; m_SelectionState keeps its value until
        ' clearSelectionFrame resets it to 0.
        m_Carried = Nothing
    End Sub

    Public Sub clearSelectionFrame()
        m_Carried = Nothing
        m_SelectionState = 0
    End Sub

    '
    ' 枠内のセルを覚える
    '
    Public Sub copy()
        ' This reads the grid under the frame, not m_Carried.
        m_Clipbord = cellsInFrame()
    End Sub

    '
    ' 枠内のセルを消す
    '
    Public Sub delete()
        Dim loopX, loopY As Integer

        For loopX = 0 To m_Frame.Width - 1
            For loopY = 0 To m_Frame.Height - 1
                ' Zeros are written through putADot, so the erased cells are redrawn black at once
                ' and cells outside the grid are skipped.
                putADot(0, m_Frame.X + loopX, m_Frame.Y + loopY)
            Next
        Next
    End Sub

    '
    ' 覚えたセルを確定した枠に入れて（セル座標）に置く
    '
    Public Sub pasteFromClipbord(ByVal x As Integer, ByVal y As Integer)
        If (m_Clipbord Is Nothing) Then
            Exit Sub
        End If

        ' Clone gives the frame its own array, so pasting or clearing it leaves the clipboard free
        ' for later pastes.
        m_Carried = m_Clipbord.Clone()
        ' The frame takes the clipboard's size, with dimension 0 as width and dimension 1 as
        ' height, matching cellsInFrame's (x, y) order. x and y are not clamped.
        m_Frame = New Rectangle(x, y, m_Clipbord.GetLength(0), m_Clipbord.GetLength(1))
        ' State 2 with m_Carried already set means a later holdSelectionFrame skips lifting and
        ' moves these cells instead.
        m_SelectionState = 2
    End Sub

    Private Function cellsInFrame() As Integer(,)
        ' VB array bounds are upper bounds, so Width − 1 gives exactly Width columns.
        Dim cells(m_Frame.Width - 1, m_Frame.Height - 1) As Integer
        Dim loopX, loopY As Integer

        For loopX = 0 To m_Frame.Width - 1
            For loopY = 0 To m_Frame.Height - 1
                ' Cells of the frame that lie outside the grid keep the array's default of 0.
                If (isInGrid(m_Frame.X + loopX, m_Frame.Y + loopY)) Then
                    cells(loopX, loopY) = m_PatternData.getPattern(m_Frame.X + loopX, m_Frame.Y + loopY)
                End If
            Next
        Next

        Return cells
    End Function

    Private Sub drawCell(ByVal value As Integer, ByVal x As Integer, ByVal y As Integer)
        Dim brush As Brush = Brushes.Black

        ' Any value other than 1 is drawn black.
        If (value = 1) Then
            brush = Brushes.Red
        End If

        m_Graphics.FillRectangle(brush, x * m_CellWidth, y * m_CellHeight, m_CellWidth - 1, m_CellHeight - 1)
    End Sub

    Private Function isInGrid(ByVal x As Integer, ByVal y As Integer) As Boolean
        Return x >= 0 And y >= 0 And x < m_PatternData.getWidth() And y < m_PatternData.getHeight()
    End Function

    Private Function clampToGrid(ByVal x As Integer, ByVal y As Integer) As Point
        ' Each axis is pinned to the grid. On a 240-wide grid, x = 250 becomes 239 and x = −3
        ' becomes 0.
        Return New Point(Math.Max(0, Math.Min(x, m_PatternData.getWidth() - 1)), _
                         Math.Max(0, Math.Min(y, m_PatternData.getHeight() - 1)))
    End Function

End Class
