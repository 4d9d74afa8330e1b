Namespace My.Resources

    'The program's own resources: the Bitmaps that main's picture boxes show.
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("System_Restore_Manager.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property donatebutton() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("donatebutton"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property srm() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("srm"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property srmlogo() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("srmlogo"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
