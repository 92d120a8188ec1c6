Imports System.IO

''' <summary>
''' Downloads to the stand-in board of stubs/: the editor is pointed at its pseudo-terminal through
''' patterneditor.ini. The test command preloads stubs/ptyioctl.so into Mono, without which the
''' port does not open.
''' </summary>
Public Class DownloadTests
    Inherits EditorTest

    Private ReadOnly m_Board As Process
    ''' <summary>
    ''' The file in which the board script records the bytes it receives on the port.
    ''' </summary>
    Private ReadOnly m_Received As String = Path.Combine(WorkDir, "ledboard.bin")

    Public Sub New()
        MyBase.New(False)
        ' A path inside WorkDir for the pseudo-terminal, which the script creates.
        Dim port As String = Path.Combine(WorkDir, "ledboard")
        Dim stubs As String = AppDomain.CurrentDomain.BaseDirectory
        ' Climbs from the test assembly's directory until a parent holds stubs/, so the test finds
        ' the script from any build output depth.
        Do Until Directory.Exists(Path.Combine(stubs, "stubs"))
            stubs = Path.GetDirectoryName(stubs.TrimEnd("/"c))
        Loop

        m_Board = Process.Start("bash", String.Format("""{0}"" ""{1}"" ""{2}""", Path.Combine(stubs, "stubs", "ledboard.sh"), port, m_Received))
        ' The editor reads patterneditor.ini only at start, so the port and the file must both
        ' exist before StartEditor.
        WaitFor(Function() File.Exists(port))
        File.WriteAllLines("patterneditor.ini", {"gartatix.edu rakuhoku campus workshop2008.8 conf v1", "[PORT_NAME]", port})
        StartEditor()
    End Sub

    Private Shared Sub WaitFor(ByVal condition As Func(Of Boolean))
        ' Polls every 50 ms for up to ten seconds and returns either way, leaving the assertion
        ' that follows to report a timeout.
        Dim deadline As Date = Now.AddSeconds(10)
        Do Until condition() OrElse Now > deadline
            Threading.Thread.Sleep(50)
        Loop
    End Sub

    Private Function Received(ByVal count As Integer) As Byte()
        ' Returns the whole file once it has at least count bytes, so the second check sees both
        ' transfers together.
        WaitFor(Function() File.Exists(m_Received) AndAlso New FileInfo(m_Received).Length >= count)
        Return File.ReadAllBytes(m_Received)
    End Function

    <Fact>
    Public Sub TheButtonAndTheMenuSendTheHeaderThenOneByteAColumn()
        OnWindowThread(
            Sub()
                Slide("TrackBar1", 1)
                Slide("TrackBar2", 100)
                CType(Part(Editor, "RadioButton2"), RadioButton).PerformClick()
                ' (8, 0) lies past the eight columns that TrackBar1 at 1 sends, so it never shows
                ' in the bytes.
                For Each c As Point In {New Point(0, 0), New Point(0, 7), New Point(3, 1), New Point(7, 7), New Point(8, 0)}
                    Press(MouseButtons.Left, c.X, c.Y)
                Next
                ' Mode 1 (スクロール), 256 - 100, 8 columns, five zeros, then columns 0 to 7, row 0 in bit 7.
                Dim sent As Byte() = {1, 156, 8, 0, 0, 0, 0, 0, &H81, 0, 0, &H40, 0, 0, 0, 1}

                ' Column 0 lit at rows 0 and 7 gives &H80 + &H01 = &H81, (3, 1) gives &H40 and (7,
                ' 7) gives 1.
                Assert.Equal({"転送終了しました。"}, Run(Sub() CType(Part(Editor, "Button1"), Button).PerformClick()))
                Assert.Equal(sent, Received(16))
                ' Form2's log has one index:hex line per byte, without leading zeros, each ended
                ' by CRLF, hence the empty last element.
                Assert.Equal(String.Join(vbCrLf, {"download", "0:1", "1:9C", "2:8", "3:0", "4:0", "5:0", "6:0", "7:0",
                                                  "8:81", "9:0", "10:0", "11:40", "12:0", "13:0", "14:0", "15:1", ""}),
                             DefaultForm("Form2").Controls("TextBox1").Text)

                ' The menu's message lacks the final 。 of the button's, so the two paths are told
                ' apart by their text.
                Assert.Equal({"転送終了しました"}, Run(Sub() Click(Editor, "DownloadToolStripMenuItem")))
                ' The received file accumulates, so after the menu download it holds the same 16
                ' bytes twice.
                Assert.Equal(sent.Concat(sent), Received(32))
            End Sub)
    End Sub

    Public Overrides Sub Dispose()
        MyBase.Dispose()
        ' The board is killed only after the editor is closed and WorkDir removed. WaitForExit
        ' keeps the script from outliving the test.
        m_Board.Kill()
        m_Board.WaitForExit()
    End Sub

End Class
