Option Strict On
Option Explicit On

Namespace My.Resources

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("garrarel.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property ImgBoxError_128() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ImgBoxError_128", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ImgBoxInfo_128() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ImgBoxInfo_128", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ImgBoxQuestion_128() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ImgBoxQuestion_128", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ImgBoxWarning_128() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ImgBoxWarning_128", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ImgDeliveryWhite_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ImgDeliveryWhite_32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ImgInfoLightWhite_64() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ImgInfoLightWhite_64", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ImgPickupWhite_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ImgPickupWhite_32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ImgReservationWhite_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ImgReservationWhite_32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ImgNoSmoke_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ImgNoSmoke_48", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ImgSmoke_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ImgSmoke_48", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ImgUser_24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ImgUser_24", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property chkNo_64() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("chkNo_64", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property chkYes_64() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("chkYes_64", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

    End Module
End Namespace
