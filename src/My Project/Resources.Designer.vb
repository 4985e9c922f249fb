Namespace My.Resources

    ' The project's own resources (My Project\Resources.resx).
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("Update.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property checkmark_for_verification() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("checkmark_for_verification"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
