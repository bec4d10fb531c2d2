Namespace My.Resources

    'The project's resources: the logo and banner of the main form (blank placeholders, the art
    'being missing), read from My Project/Resources.resx.
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("NAND_GaveSave_Restore.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property banner1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("banner1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property hdlogo() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("hdlogo"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
