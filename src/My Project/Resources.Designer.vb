Namespace My.Resources

    ' The program's resources (Resources.resx).
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property intro_spinlogic() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("intro_spinlogic"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
