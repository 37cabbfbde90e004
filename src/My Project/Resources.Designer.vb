Namespace My.Resources

    ''' <summary>The project's images, read from Resources.resx.</summary>
    <Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("GalaxyTrack.AIM.LabelPrinter.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property BTN_Rounded_Medium() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("BTN_Rounded_Medium"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property BTN_Metro() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("BTN_Metro"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Printer_String_32() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Printer_String_32"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bee_1_80() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bee_1_80"), Global.System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
