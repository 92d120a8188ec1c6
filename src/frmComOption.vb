Imports System.IO.Ports

''' <summary>
''' 通信ポートの設定 dialog. Form1 puts its SerialPort in Tag before ShowDialog; OK sets that
''' port's PortName, Cancel leaves it as it was.
''' </summary>
Public Class frmComOption

    '
    ' 表示されるたびに現在のポート名を表示
    '
    Private Sub frmComOption_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        Dim port As SerialPort = Me.Tag

        If (Me.Visible = False) Then
            Exit Sub
        End If

        ComboBox1.Items.Clear()
        ComboBox1.Items.AddRange(SerialPort.GetPortNames())
        ComboBox1.Text = port.PortName
    End Sub

    '
    ' OK ボタン
    '
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim port As SerialPort = Me.Tag
        Dim exp As Exception

        ' A name the port refuses keeps the dialog open.
        Try
            port.PortName = ComboBox1.Text
        Catch exp
            MsgBox("通信ポート「" & ComboBox1.Text & "」は設定できません。" & vbCrLf & exp.Message, MsgBoxStyle.OkOnly, Me.Text)
            Exit Sub
        End Try

        Me.DialogResult = DialogResult.OK
    End Sub

End Class
