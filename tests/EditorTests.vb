Imports System.IO

''' <summary>
''' One test a job, through Form1 as the program joins it: menu items are clicked, the grid gets
''' the mouse events a user's pointer raises, and message boxes and dialogs are answered.
''' </summary>
Public Class EditorTests
    Inherits EditorTest

    ''' <summary>
    ''' Reads the editor's private grid through Part, so these assertions check the data rather than
    ''' the drawing.
    ''' </summary>
    Private Function LitCells() As List(Of Point)
        Return PatternDataTests.Lit(Part(Editor, "m_PatternData"))
    End Function

    Private Function Shown(ByVal x As Integer, ByVal y As Integer) As Color
        ' Samples the drawn bitmap at the middle pixel of a cell, P(x), so it checks what the user
        ' sees.
        Return CType(CType(Part(Editor, "PictureBox1"), PictureBox).Image, Bitmap).GetPixel(P(x), P(y))
    End Function

    Private Function FileDialogAnswer(ByVal dialog As String, ByVal fileName As String) As Action(Of Form)
        ' Made into a dialog answer for Run. The form handed in is ignored, and the dialog is
        ' reached through the editor's FileDialog component.
        Return Sub(f As Form) PickFile(Part(Editor, dialog), fileName)
    End Function

    ''' <summary>Types a file's full path into the file dialog and presses its open/save button.</summary>
    Private Shared Sub PickFile(ByVal dialog As FileDialog, ByVal fileName As String)
        ' fileNameComboBox and openSaveButton are private parts of Mono's file dialog, reached by
        ' reflection. A full path makes the answer independent of the folder the dialog opens in.
        CType(Part(dialog, "fileNameComboBox"), ComboBox).Text = fileName
        CType(Part(dialog, "openSaveButton"), Button).PerformClick()
    End Sub

    <Fact>
    Public Sub StartsWithAnEmptyGridOfTheBoardsSize()
        OnWindowThread(
            Sub()
                Dim data As wellarex.PatternData = Part(Editor, "m_PatternData")
                ' A grid of 240 × 8 cells; 240 × 8 = 1920, the length of the pattern line in the
                ' files used below.
                Assert.Equal(240, data.getWidth())
                Assert.Equal(8, data.getHeight())
                Assert.Empty(LitCells())
                Assert.Equal("新規ファイル - パターンエディタ GARTATIX WORKSHOP 2008.8", Editor.Text)
                Assert.Equal(6, CType(Part(Editor, "TrackBar1"), TrackBar).Value)
                ' 672 = 6 × 8 × 14: TrackBar1 at 6, eight cells per step, 14 pixels per cell, the
                ' same rule the slider test checks at 3.
                Assert.Equal(672, CType(Part(Editor, "PictureBox1"), PictureBox).Width)
                Assert.NotNull(CType(Part(Editor, "PictureBox2"), PictureBox).Image)
            End Sub)
    End Sub

    <Fact>
    Public Sub LeftButtonLightsRightButtonClearsAndADragDrawsALineToThePointer()
        OnWindowThread(
            Sub()
                ' Press sends MouseDown then MouseUp at the middle pixel of the cell.
                Press(MouseButtons.Left, 2, 3)
                Assert.Equal(1, Cell(Editor, 2, 3))
                Assert.Equal(Color.Red.ToArgb(), Shown(2, 3).ToArgb())

                Press(MouseButtons.Right, 2, 3)
                Assert.Equal(0, Cell(Editor, 2, 3))
                Assert.Equal(Color.Black.ToArgb(), Shown(2, 3).ToArgb())

                ' One fast move from (10, 0) to (20, 5): a cell in each column, ending under the pointer.
                Mouse(Editor, "MouseDown", MouseButtons.Left, P(10), P(0))
                ' A single MouseMove jumps ten columns, yet 11 cells must light, one for each
                ' column from 10 to 20, with the first at the press and the last under the
                ' pointer.
                Mouse(Editor, "MouseMove", MouseButtons.Left, P(20), P(5))
                Mouse(Editor, "MouseUp", MouseButtons.Left, P(20), P(5))
                Dim cells As List(Of Point) = LitCells()
                Assert.Equal(11, cells.Count)
                Assert.Equal(New Point(10, 0), cells(0))
                Assert.Equal(New Point(20, 5), cells(10))

                ' A diagonal move from (0, 1) to (3, 4) steps one column each row.
                Click(Editor, "ClearToolStripMenuItem")
                Mouse(Editor, "MouseDown", MouseButtons.Left, P(0), P(1))
                Mouse(Editor, "MouseMove", MouseButtons.Left, P(3), P(4))
                Mouse(Editor, "MouseUp", MouseButtons.Left, P(3), P(4))
                ' A move of three columns and three rows lights exactly the four diagonal cells.
                Assert.Equal({New Point(0, 1), New Point(1, 2), New Point(2, 3), New Point(3, 4)}, LitCells())
            End Sub)
    End Sub

    <Fact>
    Public Sub ASelectedFrameIsGrabbedMovedAndReleasedWithItsCells()
        OnWindowThread(
            Sub()
                Press(MouseButtons.Left, 1, 1)
                Press(MouseButtons.Left, 2, 2)
                ' RadioButton4 selects the frame tool; after the frame is released, the editor is
                ' expected to return to RadioButton3.
                CType(Part(Editor, "RadioButton4"), RadioButton).PerformClick()

                ' Dragging from cell (0, 0) to (3, 3) builds a 4×4 frame, which MouseUp fixes in
                ' state 2.
                Mouse(Editor, "MouseDown", MouseButtons.Left, P(0), P(0))
                Mouse(Editor, "MouseMove", MouseButtons.Left, P(3), P(3))
                Mouse(Editor, "MouseUp", MouseButtons.Left, P(3), P(3))
                Dim canvus As wellarex.Canvus = Part(Editor, "m_Canvus")
                Assert.Equal(2, canvus.getSelectionState())

                ' A press inside the fixed frame grabs it (state 3) and lifts cells (1, 1) and (2,
                ' 2) out of the grid.
                Mouse(Editor, "MouseDown", MouseButtons.Left, P(1), P(1))
                Assert.Equal(3, canvus.getSelectionState())
                ' The pointer moves from cell (1, 1) to (11, 2), so the frame shifts by (10, 1)
                ' and the lifted cell (1, 1) is drawn at (11, 2) before release.
                Mouse(Editor, "MouseMove", MouseButtons.Left, P(11), P(2))
                Assert.Equal(Color.Red.ToArgb(), Shown(11, 2).ToArgb())
                Mouse(Editor, "MouseUp", MouseButtons.Left, P(11), P(2))

                ' Both cells have moved by (10, 1), and their old places stay empty because
                ' lifting deleted them.
                Assert.Equal({New Point(11, 2), New Point(12, 3)}, LitCells())
                Assert.Equal(0, canvus.getSelectionState())
                Assert.True(CType(Part(Editor, "RadioButton3"), RadioButton).Checked)
            End Sub)
    End Sub

    <Fact>
    Public Sub NewClearsTheGridAndTheFileName()
        OnWindowThread(
            Sub()
                ' A header line followed by 1920 ones lights every cell of the 240 × 8 grid.
                File.WriteAllText("a.ptn", "gartatix.edu rakuhoku campus workshop2008.8 v1" & vbLf & New String("1"c, 1920))
                Run(Sub() Click(Editor, "OpenToolStripMenuItem"), FileDialogAnswer("OpenFileDialog1", Path.Combine(WorkDir, "a.ptn")))
                Assert.Equal(1920, LitCells().Count)

                Click(Editor, "NewToolStripMenuItem")

                Assert.Empty(LitCells())
                Assert.Equal("新規ファイル - パターンエディタ GARTATIX WORKSHOP 2008.8", Editor.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub SaveAsksForANameOnceThenOverwritesThatFile()
        OnWindowThread(
            Sub()
                Dim fileName As String = Path.Combine(WorkDir, "b.ptn")
                Press(MouseButtons.Left, 0, 1)

                ' The first save has no file name, so the save dialog must open and is answered
                ' here.
                Run(Sub() Click(Editor, "SaveToolStripMenuItem"), FileDialogAnswer("SaveFileDialog1", fileName))
                Dim lines As String() = File.ReadAllLines(fileName)
                Assert.Equal("gartatix.edu rakuhoku campus workshop2008.8 v1", lines(0))
                ' Cell (0, 1) is the second character: the line gives column 0's eight rows first,
                ' then column 1, and so on.
                Assert.Equal("01000000" & New String("0"c, 1912), lines(1))
                Assert.Equal(fileName & " - パターンエディタ GARTATIX WORKSHOP 2008.8", Editor.Text)

                Press(MouseButtons.Left, 1, 7)
                ' No dialog answer is given, so a dialog opening on this second save would make
                ' Run fail as an unexpected window.
                Run(Sub() Click(Editor, "SaveToolStripMenuItem"))
                ' (1, 7) is the 16th character: column 1 starts at index 8, and row 7 adds 7.
                Assert.Equal("0100000000000001" & New String("0"c, 1904), File.ReadAllLines(fileName)(1))
            End Sub)
    End Sub

    <Fact>
    Public Sub OpenReadsASavedFileAndRefusesAForeignOne()
        OnWindowThread(
            Sub()
                Dim fileName As String = Path.Combine(WorkDir, "c.ptn")
                ' (239, 7) is the grid's last cell and so the pattern line's last character.
                Press(MouseButtons.Left, 239, 7)
                Run(Sub() Click(Editor, "SaveAsToolStripMenuItem"), FileDialogAnswer("SaveFileDialog1", fileName))
                Click(Editor, "NewToolStripMenuItem")

                Run(Sub() Click(Editor, "OpenToolStripMenuItem"), FileDialogAnswer("OpenFileDialog1", fileName))
                Assert.Equal({New Point(239, 7)}, LitCells())
                Assert.Equal(fileName & " - パターンエディタ GARTATIX WORKSHOP 2008.8", Editor.Text)

                ' A file with a different header line must be refused with one message, leaving
                ' the grid and the title as they were.
                File.WriteAllText("foreign.ptn", "something else" & vbLf & New String("0"c, 1920))
                Dim messages As List(Of String) = Run(Sub() Click(Editor, "OpenToolStripMenuItem"), FileDialogAnswer("OpenFileDialog1", Path.Combine(WorkDir, "foreign.ptn")))
                Assert.Equal({"このファイルはKCG WORKSHOPパターンファイルではありません。"}, messages)
                Assert.Equal({New Point(239, 7)}, LitCells())
                Assert.Equal(fileName & " - パターンエディタ GARTATIX WORKSHOP 2008.8", Editor.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub EachShiftMovesThePatternAndWrapsAtTheEdge()
        OnWindowThread(
            Sub()
                Press(MouseButtons.Left, 0, 0)

                ' Up moves (0, 0) to (0, 7) and Left moves it to (239, 0), so each shift covers
                ' the whole grid and wraps at its edge.
                Click(Editor, "ScrollUpToolStripMenuItem")
                Assert.Equal({New Point(0, 7)}, LitCells())
                Click(Editor, "ScrollDownToolStripMenuItem")
                Assert.Equal({New Point(0, 0)}, LitCells())
                Click(Editor, "ScrollLeftToolStripMenuItem")
                Assert.Equal({New Point(239, 0)}, LitCells())
                Click(Editor, "ScrollRightToolStripMenuItem")
                Assert.Equal({New Point(0, 0)}, LitCells())

                Assert.Equal("全体を左へ移動(&L)", CType(Part(Editor, "ScrollLeftToolStripMenuItem"), ToolStripItem).Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub ClearTurnsEveryCellOff()
        OnWindowThread(
            Sub()
                Press(MouseButtons.Left, 5, 5)
                Press(MouseButtons.Left, 100, 0)

                Click(Editor, "ClearToolStripMenuItem")

                Assert.Empty(LitCells())
            End Sub)
    End Sub

    <Fact>
    Public Sub UndoSwapsTheLastActionOutAndBackIn()
        OnWindowThread(
            Sub()
                ' The item is looked up by its Japanese name as it stands; it must sit in the Edit
                ' menu and have Ctrl+Z as its shortcut.
                Dim undo As ToolStripMenuItem = Part(Editor, "やり直しUToolStripMenuItem")
                Assert.Contains(undo, CType(Part(Editor, "EditToolStripMenuItem"), ToolStripMenuItem).DropDownItems.Cast(Of ToolStripItem)())
                Assert.Equal(Keys.Control Or Keys.Z, undo.ShortcutKeys)

                Press(MouseButtons.Left, 3, 3)
                Click(Editor, "ScrollRightToolStripMenuItem")

                ' The first undo restores (3, 3) from before the shift. The second brings back (4,
                ' 3), so undo toggles between two states and does not step further back.
                Click(Editor, "やり直しUToolStripMenuItem")
                Assert.Equal({New Point(3, 3)}, LitCells())
                Click(Editor, "やり直しUToolStripMenuItem")
                Assert.Equal({New Point(4, 3)}, LitCells())
            End Sub)
    End Sub

    <Fact>
    Public Sub TheSlidersShowTheirValuesAndTheSizeSetsTheGridsWidth()
        OnWindowThread(
            Sub()
                ' Slide sets Value and then raises Scroll itself, because setting Value from code
                ' does not raise Scroll.
                Slide("TrackBar1", 3)
                Slide("TrackBar2", 100)

                Assert.Equal("3", CType(Part(Editor, "Label7"), Label).Text)
                ' Width is TrackBar1 × 8 cells × 14 pixels, which is 336 at 3, for both picture
                ' boxes.
                Assert.Equal(3 * 8 * 14, CType(Part(Editor, "PictureBox1"), PictureBox).Width)
                Assert.Equal(3 * 8 * 14, CType(Part(Editor, "PictureBox3"), PictureBox).Width)
                ' Label8 shows 256 − 100 = 156, the same value the download sends as its second
                ' byte.
                Assert.Equal("156", CType(Part(Editor, "Label8"), Label).Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub ThePortDialogSetsTheNameOnOkOnlyAndRefusesAnEmptyOne()
        OnWindowThread(
            Sub()
                ' Form1's own SerialPort, the one frmComOption receives through Tag and changes on
                ' OK.
                Dim port As IO.Ports.SerialPort = Part(Editor, "m_ComPort")
                Dim shownName As String = Nothing
                Dim stillOpen As Boolean
                Dim messages As List(Of String)

                Run(Sub() Click(Editor, "OptionToolStripMenuItem"),
                    Sub(f)
                        shownName = CType(Part(f, "ComboBox1"), ComboBox).Text
                        CType(Part(f, "ComboBox1"), ComboBox).Text = "/dev/ttyUSB0"
                        CType(Part(f, "Button1"), Button).PerformClick()
                    End Sub)
                ' A fresh editor with no patterneditor.ini shows COM1.
                Assert.Equal("COM1", shownName)
                Assert.Equal("/dev/ttyUSB0", port.PortName)

                Run(Sub() Click(Editor, "OptionToolStripMenuItem"),
                    Sub(f)
                        shownName = CType(Part(f, "ComboBox1"), ComboBox).Text
                        CType(Part(f, "ComboBox1"), ComboBox).Text = "/dev/ttyS9"
                        ' Button2 cancels: the typed name is dropped and the port keeps the name
                        ' from the previous OK.
                        CType(Part(f, "Button2"), Button).PerformClick()
                    End Sub)
                Assert.Equal("/dev/ttyUSB0", shownName)
                Assert.Equal("/dev/ttyUSB0", port.PortName)

                messages = Run(Sub() Click(Editor, "OptionToolStripMenuItem"),
                               Sub(f)
                                   ' An empty name makes the PortName setter throw, so the dialog
                                   ' must show exactly one message and stay open. stillOpen
                                   ' records that before Button2 closes the dialog.
                                   CType(Part(f, "ComboBox1"), ComboBox).Text = ""
                                   CType(Part(f, "Button1"), Button).PerformClick()
                                   stillOpen = f.Visible
                                   CType(Part(f, "Button2"), Button).PerformClick()
                               End Sub)
                Assert.Equal(1, messages.Count)
                Assert.True(stillOpen)
                Assert.Equal("/dev/ttyUSB0", port.PortName)
            End Sub)
    End Sub

    <Fact>
    Public Sub ADownloadToAPortThatCannotBeOpenedNamesThePortAndEndsThere()
        OnWindowThread(
            Sub()
                ' With no patterneditor.ini the port is COM1. The test expects one message naming
                ' that port, and Button1 enabled again afterwards.
                Dim messages As List(Of String) = Run(Sub() CType(Part(Editor, "Button1"), Button).PerformClick())

                Assert.Equal(1, messages.Count)
                Assert.StartsWith("通信ポート「COM1」で通信を開始できませんでした。", messages(0))
                Assert.True(CType(Part(Editor, "Button1"), Button).Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub TheAboutDialogShowsTheVersionAndCloses()
        OnWindowThread(
            Sub()
                Dim text As String = Nothing
                Dim dialog As Form = Nothing

                Run(Sub() Click(Editor, "AboutToolStripMenuItem"),
                    Sub(f)
                        dialog = f
                        text = CType(Part(f, "Label1"), Label).Text
                        CType(Part(f, "Button1"), Button).PerformClick()
                    End Sub)

                ' Label1 must contain the assembly's version, which frmAbout reads from
                ' My.Application.Info.
                Assert.Contains(GetType(wellarex.Form1).Assembly.GetName().Version.ToString(), text)
                ' Button1 must close the dialog.
                Assert.False(dialog.Visible)
            End Sub)
    End Sub

End Class

''' <summary>
''' patterneditor.ini in the directory the editor starts in: written when closing is confirmed,
''' read at the next start.
''' </summary>
Public Class SettingsTests
    Inherits EditorTest

    Public Sub New()
        ' False keeps the base class from starting the editor, so the test controls what
        ' patterneditor.ini holds before each StartEditor.
        MyBase.New(False)
    End Sub

    <Fact>
    Public Sub ThePortNameIsWrittenAtCloseAndReadAtStart()
        OnWindowThread(
            Sub()
                StartEditor()
                Run(Sub() Click(Editor, "OptionToolStripMenuItem"),
                    Sub(f)
                        CType(Part(f, "ComboBox1"), ComboBox).Text = "/dev/ttyUSB1"
                        CType(Part(f, "Button1"), Button).PerformClick()
                    End Sub)

                ' Cancel on the closing confirmation keeps the editor open and writes no settings
                ' file.
                Assert.Equal({"アプリケーションを終了します。"}, CloseEditor(DialogResult.Cancel))
                Assert.True(Editor.Visible)
                Assert.False(File.Exists("patterneditor.ini"))

                CloseEditor(DialogResult.OK)
                Assert.Equal({"gartatix.edu rakuhoku campus workshop2008.8 conf v1", "[PORT_NAME]", "/dev/ttyUSB1"},
                             File.ReadAllLines("patterneditor.ini"))

                ' Rewriting the file between runs shows that the port name is read again at each
                ' start.
                File.WriteAllLines("patterneditor.ini", {"gartatix.edu rakuhoku campus workshop2008.8 conf v1", "[PORT_NAME]", "/dev/ttyACM3"})
                StartEditor()
                Assert.Equal("/dev/ttyACM3", CType(Part(Editor, "m_ComPort"), IO.Ports.SerialPort).PortName)
                CloseEditor(DialogResult.OK)

                ' A file without the port's name starts on COM1 and is written anew at close.
                File.WriteAllLines("patterneditor.ini", {"gartatix.edu rakuhoku campus workshop2008.8 conf v1", "[PORT_NAME]"})
                ' A file that lacks the third line falls back to COM1, and closing writes COM1
                ' into that line.
                StartEditor()
                Assert.Equal("COM1", CType(Part(Editor, "m_ComPort"), IO.Ports.SerialPort).PortName)
                CloseEditor(DialogResult.OK)
                Assert.Equal({"gartatix.edu rakuhoku campus workshop2008.8 conf v1", "[PORT_NAME]", "COM1"},
                             File.ReadAllLines("patterneditor.ini"))
            End Sub)
    End Sub

End Class
