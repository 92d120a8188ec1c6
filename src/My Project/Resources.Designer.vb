'------------------------------------------------------------------------------
' The project's resources: the logo that Form1's designer puts on PictureBox2.
'------------------------------------------------------------------------------

Namespace My.Resources

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("wellarex.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property gartatix_edu_logo() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("gartatix_edu_logo"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
