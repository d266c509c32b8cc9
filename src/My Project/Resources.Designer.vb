Option Strict On
Option Explicit On

Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleName()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("jalraTix.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property amex() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("amex", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property doSearch() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("doSearch", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property help() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("help", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property noPicture() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("noPicture", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property printerOffline() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("printerOffline", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property printerOnline() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("printerOnline", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property sampleProduct() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("sampleProduct", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
