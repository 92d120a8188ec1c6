''' <summary>
''' Transfer log. download writes each byte it sends into TextBox1 through the default instance.
''' </summary>
Public Class Form2

End Class
