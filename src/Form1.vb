' An on/off grid of 240 by 8 cells is edited with the mouse, saved to and loaded from a text file,
' and sent byte by byte over a serial port. Mouse handlers turn pixel positions into cells by
' dividing by 14 and pass them to Canvus, which draws the shared PatternData into PictureBox1's
' bitmap. Save, load, the shift commands and download all read or change that same PatternData.
' Mouse-down, clear, shift and file load first copy the grid into a single undo buffer. The serial
' port name is read from the settings file at load and written back only when closing is
' confirmed.
Imports System.IO.Ports
Imports System.Threading.Thread

Public Class Form1

    '
    ' 定数
    '

    ''' <summary>
    ''' 240 columns and 8 rows. Each cell is drawn 14 px square throughout this form.
    ''' </summary>
    Const PATTERN_WIDTH As Integer = 240
    Const PATTERN_HEIGHT As Integer = 8

    ''' <summary>
    ''' A relative name, so the file is looked up in the process's current working directory.
    ''' </summary>
    Const FILENAME_SETTING As String = "patterneditor.ini"

    ''' <summary>
    ''' Milliseconds slept after each byte in download, so 56 bytes take at least about 1.1 seconds.
    ''' </summary>
    Const COM_WAIT As Integer = 20

    Const FORM_CAPTION As String = "パターンエディタ GARTATIX WORKSHOP 2008.8"

    '
    ' メンバ
    '

    Dim m_Canvus As Canvus
    ''' <summary>
    ''' The one grid that Canvus draws and that every file, shift and download operation reads or
    ''' writes.
    ''' </summary>
    Dim m_PatternData As PatternData
    ''' <summary>
    ''' Holds one earlier copy of the grid; undo swaps it with m_PatternData, so there is a single
    ''' level of undo.
    ''' </summary>
    Dim m_PatternDataUndobuf As PatternData
    ''' <summary>
    ''' Set only after a successful save or load; an empty name makes Save ask for a file and the
    ''' caption read as a new file.
    ''' </summary>
    Dim m_FileName As String
    ''' <summary>
    ''' Starts as COM1, 9600 baud, 8N1; loadSettingFile or the port option dialog may replace the
    ''' name later.
    ''' </summary>
    Dim m_ComPort As SerialPort

    Dim m_flagUpdate As Boolean = False

    ''' <summary>
    ''' Last pointer position in pixels; MouseMove draws a line from here to the new position, then
    ''' moves it forward.
    ''' </summary>
    Dim mm_old_x As Integer
    Dim mm_old_y As Integer

    ''' <summary>
    ''' Compared in MouseUp to tell a click without movement from a drag.
    ''' </summary>
    Dim m_mousedown_point As Point


    Public Sub New()

        ' この呼び出しはデザイナで必要です。
        InitializeComponent()

        '
        ' 初期化
        '

        ' 図形発生、操作オブジェクト作成
        m_PatternData = New PatternData(PATTERN_WIDTH, PATTERN_HEIGHT)
        ' The undo buffer starts equal to the grid, so an undo before any edit changes nothing.
        m_PatternDataUndobuf = New PatternData(PATTERN_WIDTH, PATTERN_HEIGHT)
        m_PatternDataUndobuf.duplicatePattern(m_PatternData)

        ' Canvus 作成
        PictureBox1.Width = PATTERN_WIDTH * 14
        ' 240 * 14 = 3360 px by 8 * 14 = 112 px; the bitmaps made below take this full size before
        ' the width is narrowed.
        PictureBox1.Height = PATTERN_HEIGHT * 14

        PictureBox3.Left = PictureBox1.Left
        PictureBox3.Top = PictureBox1.Bottom
        PictureBox3.Width = PictureBox1.Width

        ' PictureBox と Canvus を関連付け
        PictureBox1.Image = New Bitmap(PictureBox1.Size.Width, PictureBox1.Size.Height)
        PictureBox3.Image = New Bitmap(PictureBox3.Size.Width, PictureBox3.Size.Height)
        ' Canvus draws into the bitmap through this Graphics, so the bitmap must exist first and
        ' PictureBox1.Image must not be replaced later.
        m_Canvus = New Canvus(Graphics.FromImage(PictureBox1.Image), _
                              m_PatternData, 14, 14)

        ' ComPort オブジェクト作成
        m_ComPort = New SerialPort("COM1", 9600, Parity.None, 8, StopBits.One)

        ' 672 = 6 * 8 * 14, the width TrackBar1_Scroll gives for the value 6 set below; the 3360
        ' px bitmap keeps its size, and only its left part is shown.
        PictureBox1.Width = 672
        PictureBox3.Width = 672
        TrackBar1.Value = 6

    End Sub

    '
    ' パターンエディタ画面　マウスダウン時のハンドラ
    '
    Private Sub PictureBox1_MouseDown(ByVal sender As System.Object, _
                                      ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        m_mousedown_point.X = e.X
        m_mousedown_point.Y = e.Y

        ' Saved before any change this press makes, so one undo reverts a whole stroke or a whole
        ' frame move.
        writeUndobuf()

        ' As this form uses the states, 1 means a frame is being dragged out, 2 a finished frame
        ' and 3 a frame that is held and moving.
        If (m_Canvus.getSelectionState = 2 AndAlso _
            m_Canvus.isCursorInSelectionFrame(e.X, e.Y)) Then

            ' コピー枠が存在し、クリックポインタが枠内にいる
            m_Canvus.holdSelectionFrame(e.X, e.Y)

        ElseIf (RadioButton4.Checked = True) Then

            ' 選択モード中
            m_Canvus.setStartPoint(Int(e.X / 14), Int(e.Y / 14))
            PictureBox1.Refresh()

        ElseIf (RadioButton3.Checked = True) Then

            ' 描画モード中
            putDotAtPicturebox(e.X, e.Y, e.Button)

            ' Sets the start of the first line segment that MouseMove draws.
            mm_old_x = e.X
            mm_old_y = e.Y

            PictureBox1.Refresh()

        End If
    End Sub

    '
    ' パターンエディタ画面　マウスの移動時のハンドラ
    '
    Private Sub PictureBox1_MouseMove(ByVal sender As System.Object, _
                                      ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
        ' Moves with no button held change nothing, so hovering neither draws nor scrolls.
        If e.Button = MouseButtons.None Then
            Exit Sub
        End If

        ' AutoScrollPosition reads back as negative offsets but is set with positive ones, so -p.X
        ' is the current scroll offset in pixels.
        Dim p As Point = Panel1.AutoScrollPosition

        ' A pointer past the visible right edge scrolls one cell (14 px) to the right; at offset
        ' 140 in a 600 px panel, e.X above 740 sets the offset to 154.
        If e.X > -p.X + Panel1.Width Then
            p.X = -p.X + 14
            Panel1.AutoScrollPosition = p
        End If
        If e.X < -p.X Then
            p.X = -p.X - 14
            Panel1.AutoScrollPosition = p
        End If

        ' A held frame follows the pointer and is redrawn on each move.
        If m_Canvus.getSelectionState() = 3 Then

            ' コピー枠が存在し、コピー枠を掴んでいる
            m_Canvus.moveSelectionFrame(e.X, e.Y)
            m_Canvus.paint()
            PictureBox1.Refresh()

        ElseIf (m_Canvus.getSelectionState() = 1 And _
                RadioButton4.Checked = True) Then

            ' 選択モード中
            m_Canvus.setEndPoint(Int(e.X / 14), Int(e.Y / 14))
            m_Canvus.paint()
            PictureBox1.Refresh()

        Else

            ' In every other case a line is drawn from the previous pointer position, so a fast
            ' drag leaves no gaps between cells.
            drawLineAtPicturebox(mm_old_x, mm_old_y, e.X, e.Y, e.Button)

            mm_old_x = e.X
            mm_old_y = e.Y

            PictureBox1.Refresh()

        End If
    End Sub

    '
    ' パターンエディタ画面　マウスアップ時のハンドラ
    '
    Private Sub PictureBox1_MouseUp(ByVal sender As System.Object, _
                                    ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp

        ' And binds tighter than Or, so this is true for a release at the press point or for any
        ' release while a frame is held; the frame's content is then pasted and the form returns
        ' to draw mode.
        If m_mousedown_point.X = e.X And _
            m_mousedown_point.Y = e.Y Or _
            m_Canvus.getSelectionState() = 3 Then

            m_Canvus.paste()
            m_Canvus.clearSelectionFrame()

            RadioButton3.Checked = True

            m_Canvus.paint()
            PictureBox1.Refresh()
        ElseIf (m_Canvus.getSelectionState() = 1) Then

            ' A frame dragged out in select mode becomes fixed (state 2), ready to be grabbed,
            ' copied or deleted.
            m_Canvus.fixSelectionFrame()

            m_Canvus.paint()
            PictureBox1.Refresh()
        End If
    End Sub

    '
    ' パターンエディタ　座標指定描画　1dot
    '
    Private Sub putDotAtPicturebox(ByVal x As Integer, ByVal y As Integer, ByVal button As Integer)
        ' Pixel to cell, as in the mouse handlers; the left button sets the cell to 1, the right
        ' button to 0, and any other button does nothing.
        x = Int(x / 14)
        y = Int(y / 14)

        If (button = MouseButtons.Left) Then
            m_Canvus.putADot(1, x, y)
        ElseIf (button = MouseButtons.Right) Then
            m_Canvus.putADot(0, x, y)
        End If
    End Sub

    '
    ' 線描画関数（始点，終点，button=1lineを作成）
    '
    Private Sub drawLineAtPicturebox(ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer, ByVal button As Integer)


        Dim dx, sx As Integer
        Dim dy, sy As Integer

        Dim loopX As Integer
        Dim loopY As Integer
        Dim loopC As Integer

        sx = 1
        sy = 1
        loopC = 0

        ' Both ends become cells first, so all later distances are counted in cells.
        x1 = Int(x1 / 14)
        y1 = Int(y1 / 14)
        x2 = Int(x2 / 14)
        y2 = Int(y2 / 14)


        ' Equal coordinates take the Else branch with step -1 and distance 0; a For loop from x1
        ' to x1 still runs once, so nothing is lost.
        If (x2 > x1) Then
            dx = x2 - x1
            sx = 1
        Else
            dx = x1 - x2
            sx = -1
        End If

        If (y2 > y1) Then
            dy = y2 - y1
            sy = 1
        Else
            dy = y1 - y2
            sy = -1
        End If

        loopX = x1
        loopY = y1
        loopC = 0

        ' The axis with the larger distance is walked cell by cell, start and end inclusive; ties
        ' walk y. The other axis moves one cell each time the accumulated distance exceeds the
        ' walked distance, which is then taken off the accumulator, so the line ends at the end cell.
        If (dx > dy) Then
            ' From (0,0) to (4,1): dx = 4, dy = 1, and loopC goes 1, 2, 3, 4, 5; only at x = 4
            ' does it pass 4, so the dots are (0,0), (1,0), (2,0), (3,0) and (4,1).
            For loopX = x1 To x2 Step sx
                loopC += dy
                If (loopC > dx) Then
                    loopY += sy
                    loopC -= dx
                End If

                If (button = MouseButtons.Left) Then
                    m_Canvus.putADot(1, loopX, loopY)
                ElseIf (button = MouseButtons.Right) Then
                    m_Canvus.putADot(0, loopX, loopY)
                End If
            Next
        Else
            ' From (0,0) to (2,2) the tie walks y; loopC reaches 2, then 4, which moves x, so the
            ' dots are (0,0), (1,1) and (2,2).
            For loopY = y1 To y2 Step sy
                loopC += dx
                If (loopC > dy) Then
                    loopX += sx
                    loopC -= dy
                End If

                If (button = MouseButtons.Left) Then
                    m_Canvus.putADot(1, loopX, loopY)
                ElseIf (button = MouseButtons.Right) Then
                    m_Canvus.putADot(0, loopX, loopY)
                End If
            Next
        End If
    End Sub

    '
    ' パターンエディタ画像　再描画処理
    '
    Private Sub PictureBox1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox1.Paint
        ' The Refresh calls in the handlers raise this event, so the bitmap is redrawn from the
        ' grid before the box shows it again.
        m_Canvus.paint()
    End Sub

    '
    ' フォームを閉じようとする　
    '　注：ファイルを閉じる事ではなく，プログラム終了
    '
    Private Sub Form1_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim answer As Integer

        ' Close from the Quit menu comes through here as well, so every exit asks first.
        answer = MsgBox("アプリケーションを終了します。", MsgBoxStyle.OkCancel, FORM_CAPTION)

        If (answer = MsgBoxResult.Cancel) Then
            ' Cancelling keeps the form open and skips saving the settings.
            e.Cancel = True
        Else

            '
            ' 設定ファイルの保存
            '
            saveSettingFile(FILENAME_SETTING)
        End If
    End Sub

    '
    ' フォームが読み込まれる
    '
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim portNames As String()
        Dim portName As String

        ' 設定ファイルの読み込み
        loadSettingFile(FILENAME_SETTING)

        ' フォームのキャプションに書き込む
        setFormCaption()

        ' ファイルダイアログフィルタ設定
        SaveFileDialog1.Filter = "パターンファイル(*.ptn)|*.ptn"
        OpenFileDialog1.Filter = "パターンファイル(*.ptn)|*.ptn"

        m_Canvus.paint()
        PictureBox1.Refresh()

        '
        ' シリアルポートの設定
        '
        portName = m_ComPort.PortName

        Try
            ' Having no ports and failing to list them show the same message; loading goes on in
            ' both cases, and download reports a failure later.
            portNames = SerialPort.GetPortNames()

            If (portNames.Length < 1) Then
                MsgBox("このＰＣの通信ポート（シリアルポート/RS-232Cポート）を認識できません。" & vbCrLf & _
                          "ＰＣに通信ポートが付いているか確認してください。" & vbCrLf & _
                          "（通信ポートがあるにもかかわらずこのメッセージが出ている場合通信ポートのドライバがインストールされていない可能性があります。）", MsgBoxStyle.OkOnly, FORM_CAPTION)
            End If
        Catch exp As Exception
            MsgBox("このＰＣの通信ポート（シリアルポート/RS-232Cポート）を認識できません。" & vbCrLf & _
                          "ＰＣに通信ポートが付いているか確認してください。" & vbCrLf & _
                          "（通信ポートがあるにもかかわらずこのメッセージが出ている場合通信ポートのドライバがインストールされていない可能性があります。）", MsgBoxStyle.OkOnly, FORM_CAPTION)
        End Try


    End Sub

    '
    ' フォームのキャプションに書き込む
    '
    Private Sub setFormCaption()
        ' VB's string "=" treats Nothing as "", so the field as first declared also reads as a new
        ' file.
        If (m_FileName = "") Then
            Me.Text = "新規ファイル"
        Else
            Me.Text = m_FileName
        End If

        If (m_flagUpdate = True) Then
            Me.Text = Me.Text + "*"
        End If

        ' Gives "name*" or "name", then " - " and the fixed caption.
        Me.Text = Me.Text + " - " + FORM_CAPTION
    End Sub

    '
    ' ダウンロード
    '
    Private Function download() As Boolean
        ' New Byte(n) has upper bound n, so 240 columns give 249 bytes: an 8-byte header and then
        ' one byte per column.
        Dim data() As Byte = New Byte(m_PatternData.getWidth + 8) {}
        Dim port As SerialPort
        Dim mode As Integer = 0
        Dim transmitCount As Integer
        Dim loopC As Integer
        Dim loopX, loopY As Integer
        Dim pattern As Integer
        Dim exp As Exception

        ' Only the header and the first TrackBar1.Value * 8 columns are sent; a value of 6 sends 8
        ' + 48 = 56 bytes.
        transmitCount = 8 + TrackBar1.Value * 8


        '
        ' ダウンロード用文字列設定
        '

        ' 動作モード
        If (RadioButton1.Checked = True) Then
            mode = 0
        ElseIf (RadioButton2.Checked = True) Then
            mode = 1
        End If
        ' Mode 0 or 1 from the radio buttons; it stays 0 if neither is checked.
        data(0) = mode

        ' 速度
        data(1) = 256 - TrackBar2.Value

        ' 縦ドッド数
        data(2) = TrackBar1.Value * 8

        ' PIO B（未接続）
        data(3) = 0
        ' PIO A（未接続）
        data(4) = 0

        ' CTC0(TCP0)を使用不能（未接続）
        data(5) = 0
        ' CTC1(TCP1)を使用不能（未接続）
        data(6) = 0

        ' SIO (未接続)
        data(7) = 0

        '
        ' パターン作成
        '

        For loopX = 0 To TrackBar1.Value * 8 - 1
            ' In each column the bottom row (7) becomes bit 0 and row 0 becomes bit 7; with cells
            ' 0 or 1, a column with only rows 0 and 7 set gives 128 + 1 = 129 (hex 81). With 8
            ' rows the sum fits in a byte.
            pattern = 1

            For loopY = m_PatternData.getHeight() - 1 To 0 Step -1
                ' 材料用PICのLEDと点灯方向が逆のため，点灯方向を反転します
                data(loopX + 8) = data(loopX + 8) Or _
                    (m_PatternData.getPattern(loopX, loopY) * pattern)
                pattern *= 2
            Next
        Next

        '
        ' 通信開始
        '
        port = m_ComPort
        Try

            ' The port is opened only for this transfer and closed at the end, so a name changed
            ' in the option dialog takes effect on the next download.
            If (port.IsOpen = False) Then
                port.Open()
            End If

            Form2.TextBox1.Text = "download" & vbCrLf

            ' One byte per Write with a pause after each; every byte is also logged by index and
            ' in hex in Form2's text box.
            For loopC = 0 To transmitCount - 1
                port.Write(data, loopC, 1)
                Form2.TextBox1.Text = Form2.TextBox1.Text & loopC & ":" & Hex(data(loopC)) & vbCrLf
                Sleep(COM_WAIT)
            Next

            If (port.IsOpen = True) Then
                port.Close()
            End If
        Catch exp
            ' A port left open by a failed write would refuse the next name change.
            If (port.IsOpen = True) Then
                port.Close()
            End If
            MsgBox("通信ポート「" & port.PortName & "」で通信を開始できませんでした。" & vbCrLf & _
                      "通信ポートが使用中か，ポートの設定が正しくない可能性があります。" & vbCrLf & _
                      vbCrLf & _
                      "通信ポートはメニューの「設定(S)」→「通信ポートの設定(P)」で正しく設定できます。", MsgBoxStyle.OkOnly, FORM_CAPTION)
            ' False makes the callers skip the completion message.
            download = False
            Exit Function
        End Try

        Return True
    End Function

    '
    ' パターンファイル保存
    '
    Private Sub saveFile(ByVal fileName As String)
        Dim fileStream As System.IO.TextWriter
        Dim exp As Exception
        Dim loopX As Integer
        Dim loopY As Integer

        Try
            ' Passing False overwrites any existing file instead of appending.
            fileStream = My.Computer.FileSystem.OpenTextFileWriter(fileName, False, System.Text.Encoding.ASCII)

            fileStream.WriteLine("gartatix.edu rakuhoku campus workshop2008.8 v1")


            ' The layout is the header line, then width * height digits with no separators, column
            ' by column with rows 0 to 7 in each; 240 * 8 = 1920 digits. loadFile reads them in
            ' the same order.
            For loopX = 0 To m_PatternData.getWidth() - 1
                For loopY = 0 To m_PatternData.getHeight() - 1
                    fileStream.Write(m_PatternData.getPattern(loopX, loopY))

                Next
            Next
            ' Set only after every digit is written, so a failed write leaves the old name and
            ' caption.
            m_FileName = fileName
            setFormCaption()

            fileStream.Close()
        Catch exp
            If (fileStream IsNot Nothing) Then
                fileStream.Close()
            End If
            MsgBox(exp.Message, MsgBoxStyle.OkOnly, FORM_CAPTION)
            Exit Sub
        End Try

    End Sub

    '
    ' パターンファイルを開く
    '
    Private Sub loadFile(ByVal fileName As String)
        Dim fileStream As System.IO.TextReader
        Dim readStr As String
        Dim exp As Exception
        Dim loopX As Integer
        Dim loopY As Integer
        Dim readChar As Integer

        ' The grid before loading is kept both for undo and for the restore in the Catch below.
        writeUndobuf()

        Try
            fileStream = My.Computer.FileSystem.OpenTextFileReader(fileName, System.Text.Encoding.ASCII)

            readStr = fileStream.ReadLine()

            ' Any header other than this exact line stops the load before any cell changes.
            If (readStr <> "gartatix.edu rakuhoku campus workshop2008.8 v1") Then
                MsgBox("このファイルはKCG WORKSHOPパターンファイルではありません。", MsgBoxStyle.OkOnly, FORM_CAPTION)
                fileStream.Close()
                Exit Sub
            End If

            For loopX = 0 To m_PatternData.getWidth() - 1
                For loopY = 0 To m_PatternData.getHeight() - 1
                    ' Read returns one character code; "1" sets the cell, and any other character,
                    ' "0" included, clears it.
                    readChar = fileStream.Read()

                    If (Chr(readChar) = "1") Then
                        m_PatternData.setPattern(1, loopX, loopY)
                    Else
                        m_PatternData.setPattern(0, loopX, loopY)
                    End If
                Next
            Next

            m_FileName = fileName
            setFormCaption()

            fileStream.Close()

        Catch exp
            ' A file that ends early or fails to read gets back the grid saved before it was
            ' opened, and the file name stays as it was.
            m_PatternData.duplicatePattern(m_PatternDataUndobuf)
            If (fileStream IsNot Nothing) Then
                fileStream.Close()
            End If
            MsgBox(exp.Message, MsgBoxStyle.OkOnly, FORM_CAPTION)
            Exit Sub
        End Try
    End Sub

    '
    ' 設定ファイルを開く
    '
    Private Sub loadSettingFile(ByVal fileName As String)
        Dim fileStream As System.IO.TextReader
        Dim readStr As String
        Dim exp As Exception

        Try
            fileStream = My.Computer.FileSystem.OpenTextFileReader(fileName, System.Text.Encoding.ASCII)

            ' ファイル名読み飛ばし
            readStr = fileStream.ReadLine()

            ' [PORT_NAME]
            readStr = fileStream.ReadLine()

            ' The settings layout is a header line that is skipped, then "[PORT_NAME]", then the
            ' port name; if the second line differs, the port keeps its current name.
            If (readStr = "[PORT_NAME]") Then
                readStr = fileStream.ReadLine()
                m_ComPort.PortName = readStr
            End If

            ' 通信ポート設定
            m_ComPort.BaudRate = 9600

            fileStream.Close()

        Catch exp
            ' A reader left open would keep saveSettingFile from writing the file at close.
            If (fileStream IsNot Nothing) Then
                fileStream.Close()
            End If
            ' つぎにファイルを読み込まれたときにファイルが存在する場合に備えて，デフォルト設定です
            m_ComPort.PortName = "COM1"
            m_ComPort.BaudRate = 9600

            Exit Sub
        End Try
    End Sub

    '
    ' 設定ファイルの保存
    '
    Private Sub saveSettingFile(ByVal fileName As String)
        Dim fileStream As System.IO.TextWriter
        Dim exp As Exception

        Try
            ' Writes the three-line layout that loadSettingFile reads; failures are silent, so the
            ' next start falls back to COM1.
            fileStream = My.Computer.FileSystem.OpenTextFileWriter(fileName, False, System.Text.Encoding.ASCII)

            fileStream.WriteLine("gartatix.edu rakuhoku campus workshop2008.8 conf v1")

            ' 通信ポート名
            fileStream.WriteLine("[PORT_NAME]")
            fileStream.WriteLine(m_ComPort.PortName)

            fileStream.Close()
        Catch exp
            If (fileStream IsNot Nothing) Then
                fileStream.Close()
            End If
            Exit Sub
        End Try
    End Sub

    '
    ' やり直し
    '
    Private Sub undo()
        ' Swaps the grid and the undo buffer through a temporary copy, so a second undo brings
        ' back what the first one removed.
        Dim buf As PatternData = New PatternData(m_PatternData.getWidth, m_PatternData.getHeight)
        buf.duplicatePattern(m_PatternData)

        m_PatternData.duplicatePattern(m_PatternDataUndobuf)

        m_PatternDataUndobuf.duplicatePattern(buf)

        m_Canvus.paint()
        PictureBox1.Refresh()
    End Sub

    '
    ' やり直しバッファに書き込み
    '
    Private Sub writeUndobuf()
        m_PatternDataUndobuf.duplicatePattern(m_PatternData)
    End Sub

    '
    ' パターンのダウンロードボタン
    '
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' 二度押し制御
        Button1.Enabled = False

        If (download() = True) Then
            Sleep(50)
            MsgBox("転送終了しました。", MsgBoxStyle.OkOnly, FORM_CAPTION)
        End If

        Button1.Enabled = True
    End Sub

    '
    ' クリアボタン（全クリア）
    '
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Saved before clearing, so the clear can be undone.
        writeUndobuf()

        m_Canvus.clear()

        m_Canvus.paint()
        PictureBox1.Refresh()
    End Sub

    '
    ' 左へシフトボタン
    '
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        writeUndobuf()

        ' The whole grid is passed as the region, from (0,0) to (width-1, height-1).
        m_PatternData.scrollLeft(0, 0, m_PatternData.getWidth() - 1, m_PatternData.getHeight() - 1, True)

        m_Canvus.paint()
        PictureBox1.Refresh()
    End Sub

    '
    ' 右へシフトボタン
    '
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        writeUndobuf()

        m_PatternData.scrollRight(0, 0, m_PatternData.getWidth() - 1, m_PatternData.getHeight() - 1, True)

        m_Canvus.paint()
        PictureBox1.Refresh()
    End Sub

    '
    ' 下へシフトボタン
    '
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        writeUndobuf()

        m_PatternData.scrollDown(0, 0, m_PatternData.getWidth() - 1, m_PatternData.getHeight() - 1, True)

        m_Canvus.paint()
        PictureBox1.Refresh()
    End Sub

    '
    ' 上へシフトボタン
    '
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        writeUndobuf()

        m_PatternData.scrollUp(0, 0, m_PatternData.getWidth() - 1, m_PatternData.getHeight() - 1, True)

        m_Canvus.paint()
        PictureBox1.Refresh()
    End Sub

    '
    ' '新規作成'メニュー
    '
    Private Sub NewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripMenuItem.Click
        ' The grid is cleared before the undo buffer is written, so both end up empty and the old
        ' picture cannot be restored by undo.
        m_Canvus.clear()
        writeUndobuf()

        m_Canvus.paint()
        PictureBox1.Refresh()

        m_FileName = ""
        setFormCaption()
    End Sub

    '
    ' 'ファイルを開く'メニュー
    '
    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        Dim result As DialogResult
        Dim fileName As String

        result = OpenFileDialog1.ShowDialog()

        If result = DialogResult.OK Then
            fileName = OpenFileDialog1.FileName
            loadFile(fileName)

            m_Canvus.paint()
        End If

        ' Runs after loading, or after a cancelled dialog, and makes the undo buffer equal the
        ' grid now shown; this replaces the copy loadFile made before loading.
        writeUndobuf()
        PictureBox1.Refresh()
    End Sub

    '
    ' '上書き保存'メニュー
    '
    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        Dim result As DialogResult
        Dim fileName As String

        ' A file that was already saved or loaded is overwritten without a dialog; otherwise this
        ' works like Save As.
        If m_FileName <> "" Then
            saveFile(m_FileName)
        Else
            result = SaveFileDialog1.ShowDialog()

            If result = DialogResult.OK Then
                fileName = SaveFileDialog1.FileName
                saveFile(fileName)

            End If
        End If
    End Sub

    '
    ' '名前を付けて保存'メニュー
    '
    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
        Dim result As DialogResult
        Dim fileName As String

        result = SaveFileDialog1.ShowDialog()

        If result = DialogResult.OK Then
            fileName = SaveFileDialog1.FileName
            saveFile(fileName)
        End If
    End Sub

    '
    ' 'ダウンロード'メニュー
    '
    Private Sub DownloadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownloadToolStripMenuItem.Click

        Dim result As Boolean

        ' 二度押し防止
        Button1.Enabled = False

        result = download()

        If result = True Then
            Sleep(50)
            MsgBox("転送終了しました", MsgBoxStyle.OkOnly, FORM_CAPTION)
        End If

        Button1.Enabled = True
    End Sub

    '
    ' 'アプリケーションを閉じる'メニュー
    '
    Private Sub QuitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QuitToolStripMenuItem.Click
        ' Raises FormClosing, so the confirmation and the settings save apply here too.
        Close()
    End Sub

    '
    ' 'やり直し'メニュー
    '
    Private Sub UndoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles やり直しUToolStripMenuItem.Click
        undo()
    End Sub

    '
    ' 'クリア'メニュー
    '
    Private Sub ClearToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearToolStripMenuItem.Click
        writeUndobuf()

        m_Canvus.clear()

        m_Canvus.paint()
        PictureBox1.Refresh()

    End Sub

    '
    ' '上へシフト'メニュー
    '
    Private Sub ScrollUpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScrollUpToolStripMenuItem.Click
        writeUndobuf()

        m_PatternData.scrollUp(0, 0, m_PatternData.getWidth() - 1, m_PatternData.getHeight() - 1, True)

        m_Canvus.paint()
        PictureBox1.Refresh()
    End Sub

    '
    ' '下へシフト'メニュー
    '
    Private Sub ScrollDownToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScrollDownToolStripMenuItem.Click
        writeUndobuf()

        m_PatternData.scrollDown(0, 0, m_PatternData.getWidth() - 1, m_PatternData.getHeight() - 1, True)

        m_Canvus.paint()
        PictureBox1.Refresh()
    End Sub

    '
    ' '左へシフト'メニュー
    '
    Private Sub ScrollLeftToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScrollLeftToolStripMenuItem.Click
        writeUndobuf()

        m_PatternData.scrollLeft(0, 0, m_PatternData.getWidth() - 1, m_PatternData.getHeight() - 1, True)

        m_Canvus.paint()
        PictureBox1.Refresh()
    End Sub

    '
    ' '右へシフト'メニュー
    '
    Private Sub ScrollRightToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScrollRightToolStripMenuItem.Click
        writeUndobuf()

        m_PatternData.scrollRight(0, 0, m_PatternData.getWidth() - 1, m_PatternData.getHeight() - 1, True)

        m_Canvus.paint()
        PictureBox1.Refresh()
    End Sub

    '
    ' '通信ポートの設定'メニュー
    '
    Private Sub OptionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionToolStripMenuItem.Click

        ' SerialPort is a class, so the dialog gets the same object through Tag, and any change it
        ' makes is used by the next download and saved at close.
        frmComOption.Tag = m_ComPort

        frmComOption.ShowDialog()
    End Sub

    '
    ' 'バージョン情報'メニュー
    '
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        frmAbout.ShowDialog()
    End Sub

    '
    ' GARTATIX ロゴのダブルクリック
    '
    Private Sub PictureBox2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.DoubleClick
        ' Opens a web page through the shell's default handler.
        System.Diagnostics.Process.Start("http://www.school.example/")
    End Sub

    '
    ' パターンサイズ変更
    '
    Private Sub TrackBar1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.Scroll
        ' The visible width is Value * 8 columns of 14 px each; a value of 6 gives 672 px, and
        ' download sends the same Value * 8 columns.
        PictureBox1.Width = TrackBar1.Value * 14 * 8
        PictureBox3.Width = TrackBar1.Value * 14 * 8
        Label7.Text = TrackBar1.Value
    End Sub

    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MsgBox("デバッグ！")
    End Sub

    Private Sub RadioButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.Click
        ' Switching to draw mode drops any selection frame.
        If RadioButton3.Checked = True Then
            m_Canvus.clearSelectionFrame()
            m_Canvus.paint()
            PictureBox1.Refresh()
        End If
    End Sub

    Private Sub Button5_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Copies only a finished frame (state 2), then removes the frame and leaves the cells
        ' unchanged.
        If (m_Canvus.getSelectionState() = 2) Then
            m_Canvus.copy()
            m_Canvus.clearSelectionFrame()
            m_Canvus.paint()
            PictureBox1.Refresh()
        End If
    End Sub

    Private Sub Button6_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If (m_Canvus.getSelectionState() = 2) Then
            ' Copy followed by delete, which cuts the frame's cells.
            m_Canvus.copy()
            m_Canvus.delete()
            m_Canvus.clearSelectionFrame()
            m_Canvus.paint()
            PictureBox1.Refresh()
        End If
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim p As Point = Panel1.AutoScrollPosition

        RadioButton4.Checked = True
        ' Pastes at the first visible column and row 0; at a scroll offset of 280 px that is
        ' column 20. Select mode is turned on first.
        m_Canvus.pasteFromClipbord(Int((-p.X) / 14), 0)
        m_Canvus.paint()
        PictureBox1.Refresh()
    End Sub

    Private Sub Button2_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Deletes the frame's cells without copying them.
        If (m_Canvus.getSelectionState() = 2) Then
            m_Canvus.delete()
            m_Canvus.clearSelectionFrame()
            m_Canvus.paint()
            PictureBox1.Refresh()
        End If
    End Sub

    Private Sub Label7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label7.Click

    End Sub

    Private Sub TrackBar2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar2.Scroll
        ' Shows the same value that download sends as its speed byte, data(1).
        Label8.Text = 256 - TrackBar2.Value
    End Sub
End Class
