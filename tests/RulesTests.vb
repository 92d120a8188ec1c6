''' <summary>
''' The rules of PatternData and Canvus that the editor's jobs rest on and that the tests of those
''' jobs leave out.
''' </summary>
Public Class PatternDataTests

    ''' <summary>
    ''' Builds a width by height grid with value 1 at each given cell; all other cells are left as
    ''' the constructor sets them.
    ''' </summary>
    Private Shared Function Grid(ByVal width As Integer, ByVal height As Integer, ByVal ParamArray lit() As Point) As wellarex.PatternData
        Dim data As New wellarex.PatternData(width, height)
        For Each c As Point In lit
            data.setPattern(1, c.X, c.Y)
        Next
        Return data
    End Function

    ''' <summary>
    ''' Scans x in the outer loop and y in the inner one, so cells come back ordered by column, then
    ''' row; the expected arrays in these tests are written in that order.
    ''' </summary>
    Friend Shared Function Lit(ByVal data As wellarex.PatternData) As List(Of Point)
        Dim cells As New List(Of Point)
        For x As Integer = 0 To data.getWidth() - 1
            For y As Integer = 0 To data.getHeight() - 1
                If data.getPattern(x, y) = 1 Then cells.Add(New Point(x, y))
            Next
        Next
        Return cells
    End Function

    <Fact>
    Public Sub AShiftWithoutWrapClearsTheEdgeThatIsLeft()
        Dim data As wellarex.PatternData = Grid(4, 3, New Point(0, 0), New Point(3, 2))

        ' The corners are inclusive: over the whole 4x3 grid, (0,0) is pushed off the left edge,
        ' (3,2) lands on (2,2) and nothing refills column 3.
        data.scrollLeft(0, 0, 3, 2, False)
        Assert.Equal({New Point(2, 2)}, Lit(data))
        ' (2,2) is already on the bottom row, so moving down drops it and the grid is empty.
        data.scrollDown(0, 0, 3, 2, False)
        Assert.Empty(Lit(data))
    End Sub

    <Fact>
    Public Sub AShiftMovesOnlyTheRectangleAndWrapsWithinIt()
        Dim data As wellarex.PatternData = Grid(5, 3, New Point(1, 1), New Point(4, 1), New Point(2, 0))

        ' Only x 1..3, y 1..2 moves: (1,1) goes to (2,1), while (4,1) and (2,0) lie outside and
        ' stay.
        data.scrollRight(1, 1, 3, 2, True)
        Assert.Equal({New Point(2, 0), New Point(2, 1), New Point(4, 1)}, Lit(data))
        data.scrollRight(1, 1, 3, 2, True)
        ' The rectangle is three columns wide, so the third shift wraps (3,1) back to (1,1).
        data.scrollRight(1, 1, 3, 2, True)
        Assert.Equal({New Point(1, 1), New Point(2, 0), New Point(4, 1)}, Lit(data))
    End Sub

    <Fact>
    Public Sub ADuplicateIsACopyNotTheSameCells()
        Dim source As wellarex.PatternData = Grid(3, 2, New Point(2, 1))
        Dim copy As New wellarex.PatternData(3, 2)

        copy.duplicatePattern(source)
        source.setPattern(0, 2, 1)

        Assert.Equal({New Point(2, 1)}, Lit(copy))
    End Sub

End Class

Public Class CanvusTests

    ''' <summary>
    ''' xUnit makes a new instance for each test, so each one starts on an empty 10x4 grid.
    ''' </summary>
    Private ReadOnly m_Data As New wellarex.PatternData(10, 4)
    ' Kept here, as Form1 keeps it in its PictureBox: a bitmap that is collected frees the pixels that the Graphics draws in.
    Private ReadOnly m_Image As New Bitmap(140, 56)
    Private ReadOnly m_Canvus As New wellarex.Canvus(Graphics.FromImage(m_Image), m_Data, 14, 14)

    ''' <summary>
    ''' Gives the pixel at the middle of a 14-pixel cell, e.g. cell 2 gives 35.
    ''' </summary>
    Private Shared Function P(ByVal cell As Integer) As Integer
        Return cell * 14 + 7
    End Function

    Private Function Lit() As List(Of Point)
        Return PatternDataTests.Lit(m_Data)
    End Function

    <Fact>
    Public Sub DotsOutsideTheGridAreIgnored()
        ' Each dot is one step past an edge: x = -1, x = 10 on a width of 10, y = 4 on a height of
        ' 4.
        m_Canvus.putADot(1, -1, 0)
        m_Canvus.putADot(1, 10, 3)
        m_Canvus.putADot(1, 0, 4)

        Assert.Empty(Lit())
    End Sub

    <Fact>
    Public Sub AFrameStaysInTheGridAndCellsMovedOutOfItAreDropped()
        m_Canvus.putADot(1, 0, 0)
        m_Canvus.putADot(1, 1, 1)

        m_Canvus.setStartPoint(1, 1)
        ' The end point is clamped, so the frame covers columns 1..9 and rows 0..1, as the three
        ' checks below show.
        m_Canvus.setEndPoint(50, -5)
        m_Canvus.fixSelectionFrame()
        Assert.True(m_Canvus.isCursorInSelectionFrame(P(9), P(0)))
        Assert.False(m_Canvus.isCursorInSelectionFrame(P(0), P(0)))
        Assert.False(m_Canvus.isCursorInSelectionFrame(P(1), P(2)))

        m_Canvus.holdSelectionFrame(P(1), P(1))
        Assert.Equal({New Point(0, 0)}, Lit())
        ' Nine columns right puts the held cell (1,1) at column 10, past the grid, so paste drops
        ' it.
        m_Canvus.moveSelectionFrame(P(10), P(1))
        m_Canvus.paste()

        Assert.Equal({New Point(0, 0)}, Lit())
    End Sub

    <Fact>
    Public Sub KeptCellsArePutInAFixedFrameAndWrittenWhereItIsReleased()
        m_Canvus.putADot(1, 2, 0)
        m_Canvus.putADot(1, 3, 1)
        m_Canvus.setStartPoint(3, 1)
        ' The corners are given in reverse, and the frame still spans (2,0) to (3,1).
        m_Canvus.setEndPoint(2, 0)
        m_Canvus.fixSelectionFrame()
        m_Canvus.copy()
        m_Canvus.delete()
        m_Canvus.clearSelectionFrame()
        Assert.Empty(Lit())

        m_Canvus.pasteFromClipbord(5, 2)
        Assert.Equal(2, m_Canvus.getSelectionState())
        m_Canvus.holdSelectionFrame(P(5), P(2))
        Assert.Empty(Lit())
        m_Canvus.paste()

        ' The cells keep their offsets, moving from (2,0) and (3,1) by (3,2).
        Assert.Equal({New Point(5, 2), New Point(6, 3)}, Lit())
    End Sub

End Class
