Namespace My.Resources

    ''' <summary>
    ''' The project's images, read from Resources.resx.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleName()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("PCOLCK.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property P_ColChk() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("P_ColChk"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SC001() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SC001"), Global.System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
