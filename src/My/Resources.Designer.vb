Namespace My.Resources

    ' Strongly typed access to the images in My/Resources.resx.
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Speedometer.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Folder_icon() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Folder_icon"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Shield16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Shield16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Workgroup_icon1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Workgroup_icon1"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
