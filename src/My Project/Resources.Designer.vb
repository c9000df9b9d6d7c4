Namespace My.Resources

    ''' <summary>
    ''' The strongly typed resources of My Project/Resources.resx.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("WeltaLia.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Man_tearing_his_hair_out() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Man_tearing_his_hair_out"), System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
